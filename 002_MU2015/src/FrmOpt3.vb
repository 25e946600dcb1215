' A popup that lets the user choose mode 0–3 for one parameter of the current section, plus a
' sustained flag that is only kept for mode 0. When activated it reads its Tag: character 1 is the
' mode, character 3 the parameter index and character 5 the sustained flag, so Tag must be set
' before the form is shown. OK writes the choice into InstM and InstS at GlSectNo and Idx_Para,
' then refreshes labels on FrmMain. Cancel, Escape, deactivation, losing focus and closing all
' just hide the form, so the same instance is reused.
Option Strict Off
Option Explicit On
Friend Class FrmOpt3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mode parsed from Tag when the form is activated.
    ''' </summary>
    Dim ModePara As Short
    ''' <summary>
    ''' Parameter index from Tag, used by OK as the second subscript into InstM and InstS.
    ''' </summary>
    Dim Idx_Para As Short

    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        Me.Hide()
    End Sub

    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        Dim Idx_ModePara As Short
        Dim Idx_Sustained As Short
        Idx_ModePara = 0
        Idx_Sustained = 0
        If OptMode0.Checked = True Then
            Idx_ModePara = 0
            ' Only mode 0 can record sustained; modes 1–3 always store 0 in InstS.
            If ChkSustained.CheckState = System.Windows.Forms.CheckState.Checked Then Idx_Sustained = 1
        End If
        If OptMode1.Checked = True Then Idx_ModePara = 1
        If OptMode2.Checked = True Then Idx_ModePara = 2
        If OptMode3.Checked = True Then Idx_ModePara = 3
        DefInstance.Hide()
        ' Example: mode 2 for parameter 1 stores InstM(GlSectNo,1)=2 and InstS(GlSectNo,1)=0, and
        ' sets _LblInstM_1 to "2".
        InstM(GlSectNo, Idx_Para) = Idx_ModePara
        LblInstM(Idx_Para) = Format(Idx_ModePara, "0")
        InstS(GlSectNo, Idx_Para) = Idx_Sustained
        FrmMain.DefInstance.DisplaySusSetting(GlSectNo)
        ' Only indexes 0–3 have matching FrmMain labels; any other index updates none of them.
        If Idx_Para = 0 Then FrmMain.DefInstance._LblInstM_0.Text = Format(Idx_ModePara, "0")
        If Idx_Para = 1 Then FrmMain.DefInstance._LblInstM_1.Text = Format(Idx_ModePara, "0")
        If Idx_Para = 2 Then FrmMain.DefInstance._LblInstM_2.Text = Format(Idx_ModePara, "0")
        If Idx_Para = 3 Then FrmMain.DefInstance._LblInstM_3.Text = Format(Idx_ModePara, "0")
    End Sub

    Private Sub FrmOpt3_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Dim PartStr As String
        Dim ModeStr As String
        Dim SusStr As String
        Dim tmpStr As String
        ' Example: Tag "2 1 1" gives mode 2, parameter 1, sustained on. A shorter Tag such as "3"
        ' gives mode 3, parameter 0 and sustained off.
        tmpStr = DefInstance.Tag
        If Len(tmpStr) > 0 Then
            ModeStr = Microsoft.VisualBasic.Left(tmpStr, 1)
            ModeStr = Trim(ModeStr)
        Else
            ModeStr = ""
        End If
        If Len(tmpStr) > 2 Then
            PartStr = Mid(tmpStr, 3, 1)
            PartStr = Trim(PartStr)
        Else
            PartStr = ""
        End If
        If Len(tmpStr) > 4 Then
            SusStr = Mid(tmpStr, 5, 1)
            SusStr = Trim(SusStr)
        Else
            SusStr = ""
        End If
        If PartStr <> "" Then
            Idx_Para = CShort(PartStr)
        Else
            Idx_Para = 0
        End If
        If ModeStr <> "" Then
            ' A mode character that will not convert is skipped rather than raised. A value
            ' outside 0–3 checks no option button.
            On Error Resume Next
            ModePara = CShort(ModeStr)
            If ModePara = 0 Then
                OptMode0.Checked = True
                OptMode0.Focus()
            End If
            If ModePara = 1 Then
                OptMode1.Checked = True
                OptMode1.Focus()
            End If
            If ModePara = 2 Then
                OptMode2.Checked = True
                OptMode2.Focus()
            End If
            If ModePara = 3 Then
                OptMode3.Checked = True
                OptMode3.Focus()
            End If
            On Error GoTo 0
        Else
            ModePara = 0
        End If
        ' Only the exact character "1" turns sustained on; anything else clears it.
        If SusStr = "1" Then
            ChkSustained.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            ChkSustained.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub

    Private Sub FrmOpt3_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Deactivate
        Me.Hide()
    End Sub

    Private Sub FrmOpt3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Return (13) and Keys.Escape (27) equal the character codes of Enter and Esc, so
        ' Enter follows the OK path and Esc acts as Cancel.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            CmdOk_Click(CmdOk, New System.EventArgs())
        ElseIf KeyAscii = System.Windows.Forms.Keys.Escape Then
            Me.Hide()
        End If
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub FrmOpt3_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
        Me.Hide()
    End Sub

    Private Sub FrmOpt3_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Cancel As Short = eventArgs.Cancel
        ' -1 converts to True, which cancels the close so the form is hidden instead of disposed.
        Cancel = -1
        Me.Hide()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub OptMode0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMode0.CheckedChanged
        ' Changes are ignored until Load clears Opt3DangInit. After that, choosing mode 0 enables
        ' the sustained box, and choosing any of modes 1–3 disables it.
        If Opt3DangInit = True Then Exit Sub
        If eventSender.Checked Then
            ChkSustained.Enabled = True
        End If
    End Sub

    Private Sub OptMode1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMode1.CheckedChanged
        If Opt3DangInit = True Then Exit Sub
        If eventSender.Checked Then
            ChkSustained.Enabled = False
        End If
    End Sub

    Private Sub OptMode2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMode2.CheckedChanged
        If Opt3DangInit = True Then Exit Sub
        If eventSender.Checked Then
            ChkSustained.Enabled = False
        End If
    End Sub

    Private Sub OptMode3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMode3.CheckedChanged
        If Opt3DangInit = True Then Exit Sub
        If eventSender.Checked Then
            ChkSustained.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Starts True so CheckedChanged events raised while the form is being built do not touch
    ''' ChkSustained.
    ''' </summary>
    Dim Opt3DangInit As Boolean = True

    Private Sub FrmOpt3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Opt3DangInit = False
    End Sub

    Private Sub ChkSustained_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSustained.CheckedChanged

    End Sub
End Class
