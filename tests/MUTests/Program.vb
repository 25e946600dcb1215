' Entry point of the test assembly when run as "mono MUTests.exe <scenario> <folder>": the
' program's paths that end the process (End) run here, in a child process, and print what they
' reached on standard output for the test that started them.
Imports MU2015

Public Module Program
    Public Function Main(ByVal args As String()) As Integer
        Directory.SetCurrentDirectory(args(1))
        Ui.Invoke(Sub() FrmMain.DefInstance.Show())
        Ui.WaitFor(Function() FrmMain.DefInstance.Visible AndAlso FrmAbout.DefInstance.Text <> "Loading, Please wait ...")
        Say("started")
        Select Case args(0)
            Case "exit"
                Ui.Post(Sub() Click(FrmMain.DefInstance._PictExit_0))
        End Select
        Threading.Thread.Sleep(60000)
        Say("still running")
        Return 1
    End Function

    Public Sub Say(ByVal text As String)
        Console.WriteLine(text)
        Console.Out.Flush()
    End Sub
End Module
