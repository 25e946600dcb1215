' M7 the Style Manager (FrmSections): search, "--> 1..5", Ok, Cancel, List.
Imports MU2015

<Collection("App")>
Public Class StyleTests
    Implements IDisposable
    Private ReadOnly App As AppFixture
    ''' <summary>
    ''' These are the style names of the five sections, read through LstSectIdx, whose items index
    ''' LstStyles. xUnit builds a new instance for each test, so they are read before every test and
    ''' put back by Dispose after it.
    ''' </summary>
    Private ReadOnly StartStyles As String()

    Public Sub New(ByVal app As AppFixture)
        Me.App = app
        StartStyles = Ui.Get(Function() FrmSections.DefInstance.LstSectIdx.Items.Cast(Of Object)().Select(Function(x) CStr(FrmSections.DefInstance.LstStyles.Items(CInt(x))).Trim()).ToArray())
    End Sub

    ''' <summary>Puts the sections' styles back as the test found them (other tests share the main window).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        PutStyles(StartStyles)
    End Sub

    ''' <summary>Clicks Styles; the event is set once the Style Manager's ShowDialog has returned.</summary>
    Private Shared Function OpenStyles() As Threading.ManualResetEvent
        ' The click runs the Style Manager's ShowDialog, which does not return until the dialog
        ' closes. So the click is posted rather than invoked, and the event set after it tells the
        ' test when the dialog has returned.
        Dim closed As New Threading.ManualResetEvent(False)
        Ui.Post(Sub()
                    Click(FrmMain.DefInstance.CmdStyles)
                    closed.Set()
                End Sub)
        ' Waiting until the dialog is visible keeps the test from reaching its controls before
        ' ShowDialog has shown them.
        Assert.True(Ui.WaitFor(Function() FrmSections.DefInstance.Visible, 10000), "the Style Manager did not open")
        Return closed
    End Function

    ''' <summary>Types the text into the search box and clicks Search (on the UI thread).</summary>
    Private Shared Sub Search(ByVal text As String)
        FrmSections.DefInstance.TxtFind.Text = text
        FrmSections.DefInstance.CmdFind.PerformClick()
    End Sub

    <Fact> Public Sub SearchPutIntoSectionsAndOkShowsTheNamesOnTheMainWindow()
        PickSection(1)
        Dim closed As Threading.ManualResetEvent = OpenStyles()
        Ui.Invoke(Sub()
                      Dim f As FrmSections = FrmSections.DefInstance
                      Search("jig")
                      ' The first match is highlighted, and the found box repeats the search text.
                      Assert.Equal(" 6/8 Irish Jig", f.LstStyles.SelectedItem)
                      Assert.Equal("jig", f.TxtFound.Text)
                      ' Pick button 1 fills section 1, which is row 0 of LstSectStyles.
                      f.CmdGetSty1.PerformClick()
                      ' Enter in the search box searches too; past the last row it starts again at the top.
                      f.TxtFind.Text = "waltz"
                      Raise(f.TxtFind, "KeyPress", New KeyPressEventArgs(ChrW(13)))
                      Assert.Equal(" 3/4 Country Waltz", f.LstStyles.SelectedItem)
                      f.CmdGetSty3.PerformClick()
                      ' The next search goes on after the highlighted row.
                      Search("waltz")
                      ' Searching "waltz" again skips Country Waltz, the highlighted row, and
                      ' lands on the next waltz.
                      Assert.Equal(" 3/4 Vienna Waltz", f.LstStyles.SelectedItem)
                      f.CmdGetSty5.PerformClick()
                      ' Nothing found: the found box empties and the highlight stays.
                      Search("zzz")
                      Assert.Equal("", f.TxtFound.Text)
                      Assert.Equal(" 3/4 Vienna Waltz", f.LstStyles.SelectedItem)
                      ' With no row highlighted the pick buttons put nothing into the sections.
                      f.LstStyles.SelectedIndex = -1
                      For Each b As Button In {f.CmdGetSty1, f.CmdGetSty2, f.CmdGetSty3, f.CmdGetSty4, f.CmdGetSty5}
                          b.PerformClick()
                      Next
                      ' Sections 1, 3 and 5 kept the styles picked earlier, since the clicks with
                      ' no highlighted row changed nothing.
                      Assert.Equal({" 6/8 Irish Jig", " 3/4 Country Waltz", " 3/4 Vienna Waltz"}, {f.LstSectStyles.Items(0), f.LstSectStyles.Items(2), f.LstSectStyles.Items(4)})
                      f.CmdOk.PerformClick()
                  End Sub)
        Assert.True(closed.WaitOne(10000), "the Style Manager did not return")
        Ui.Invoke(Sub()
                      Dim m As FrmMain = FrmMain.DefInstance
                      Assert.True(m.Enabled, "the main window stays disabled after the Style Manager")
                      ' The main window's labels show each name without its first four characters,
                      ' the time signature.
                      Assert.Equal({" Irish Jig", " Country Waltz", " Vienna Waltz"}, {m._LblStyle_0.Text, m._LblStyle_2.Text, m._LblStyle_4.Text})
                      Assert.Equal(" Irish Jig", m.LblViewStyName.Text)
                      Assert.Equal({" 6/8 Irish Jig", " 3/4 Country Waltz", " 3/4 Vienna Waltz"}, {Sect1StySele, Sect3StySele, Sect5StySele})
                      ' The style files Make passes to Compose.exe.
                      Assert.EndsWith("Irish Jig", File.ReadLines(BngStyF(StyIdxF1)).First())
                      Assert.EndsWith("Vienna Waltz", File.ReadLines(BngStyF(StyIdxF5)).First())
                  End Sub)
    End Sub

    <Fact> Public Sub CancelRestoresTheSectionsOfTheLastOk()
        Dim closed As Threading.ManualResetEvent = OpenStyles()
        Ui.Invoke(Sub()
                      ' This first Ok fixes Pop Beat into section 2, and that is the state Cancel
                      ' must come back to.
                      Search("pop")
                      FrmSections.DefInstance.CmdGetSty2.PerformClick()
                      FrmSections.DefInstance.CmdOk.PerformClick()
                  End Sub)
        Assert.True(closed.WaitOne(10000))
        closed = OpenStyles()
        Ui.Invoke(Sub()
                      Search("march")
                      FrmSections.DefInstance.CmdGetSty2.PerformClick()
                      ' Before Cancel, the dialog's list shows March, so the restore below is
                      ' real.
                      Assert.Equal(" 2/4 March", FrmSections.DefInstance.LstSectStyles.Items(1))
                      FrmSections.DefInstance.CmdCancel.PerformClick()
                  End Sub)
        Assert.True(closed.WaitOne(10000), "the Style Manager did not return")
        Ui.Invoke(Sub()
                      Assert.True(FrmMain.DefInstance.Enabled, "the main window stays disabled after the Style Manager")
                      ' Cancel restores all three places that hold section 2's style: the dialog's
                      ' list, Sect2StySele and the main window's label.
                      Assert.Equal(" 4/4 Pop Beat", FrmSections.DefInstance.LstSectStyles.Items(1))
                      Assert.Equal(" 4/4 Pop Beat", Sect2StySele)
                      Assert.Equal(" Pop Beat", FrmMain.DefInstance._LblStyle_1.Text)
                  End Sub)
    End Sub

    <Fact> Public Sub ListWritesEveryLoadedStyleToStyleListTxt()
        Dim listFile As String = Path.Combine(App.Dir, "StyleList.txt")
        ' The file is deleted first, so the test only passes if List writes it again.
        File.Delete(listFile)
        Dim closed As Threading.ManualResetEvent = OpenStyles()
        ' The List button alone is enough to close the dialog; the wait below depends on that.
        Ui.Invoke(Sub() FrmSections.DefInstance.CmdListStys.PerformClick())
        Assert.True(closed.WaitOne(10000), "the Style Manager did not return")
        Assert.Contains("StyleList.txt", Ui.LastMessage())
        Assert.True(Ui.Get(Function() FrmMain.DefInstance.Enabled), "the main window stays disabled after the Style Manager")
        Dim styles As String() = Directory.GetFiles(App.Dir, "??????.sty")
        ' Each expected line is the file name, " =  " and the text after "Style:" on the file's
        ' first line. Both sides are sorted, so the order of the lines is not checked.
        Dim expected As IEnumerable(Of String) = styles.Select(Function(f) Path.GetFileName(f) & " =  " & File.ReadLines(f).First().Split({"Style:"}, StringSplitOptions.None)(1))
        Dim lines As String() = File.ReadAllLines(listFile)
        Assert.Equal(expected.OrderBy(Function(x) x), lines.Take(styles.Length).OrderBy(Function(x) x))
        ' After one line per style, only the total line may follow.
        Assert.Equal({"Total = " & styles.Length & " styles."}, lines.Skip(styles.Length))
    End Sub

    ''' <summary>A loaded setting's name (shown by Make instead of "Style switch points") is kept by an
    ''' Ok that changes nothing and forgotten once a section gets another style.</summary>
    <Fact> Public Sub OkForgetsTheLoadedSettingNameOnlyWhenASectionChanges()
        Dim closed As Threading.ManualResetEvent = OpenStyles()
        ' An Ok before anything else gives the sections a known state before the setting is saved.
        Ui.Invoke(Sub() FrmSections.DefInstance.CmdOk.PerformClick())
        Assert.True(closed.WaitOne(10000))
        Dim setFile As String = Path.Combine(App.Dir, "mine.set")
        File.Delete(setFile)
        Ui.Invoke(Sub()
                      ' Save Set, then Load Set as its button does once the file dialog gave the name.
                      FrmSaveSetting.DefInstance.TxtSettingPathName.Text = setFile
                      Click(FrmSaveSetting.DefInstance.CmdSave)
                      ' LoadStySetting is called directly with the path and name that the file
                      ' dialog would give.
                      FrmSaveSetting.DefInstance.LoadStySetting(setFile, "mine.set")
                  End Sub)
        Assert.Equal("mine.set", UserStyleLoad)
        closed = OpenStyles()
        Ui.Invoke(Sub() FrmSections.DefInstance.CmdOk.PerformClick())
        Assert.True(closed.WaitOne(10000))
        Assert.Equal("mine.set", UserStyleLoad)
        closed = OpenStyles()
        Ui.Invoke(Sub()
                      ' March is searched if section 4 already holds a Polka, and Polka otherwise.
                      ' This way the pick always changes the section's style.
                      Search(If(CStr(FrmSections.DefInstance.LstSectStyles.Items(3)).Contains("Polka"), "march", "polka"))
                      FrmSections.DefInstance.CmdGetSty4.PerformClick()
                      FrmSections.DefInstance.CmdOk.PerformClick()
                  End Sub)
        Assert.True(closed.WaitOne(10000))
        ' Changing a section's style empties the loaded setting name.
        Assert.Equal("", UserStyleLoad)
    End Sub
End Class
