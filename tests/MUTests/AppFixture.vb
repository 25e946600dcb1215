' One main program per test process: a temp working folder with the styles installed and
' MUmain.exe stamped, the current directory set to it, FrmMain shown on the UI thread.

Public Class AppFixture
    Public ReadOnly Dir As String
    Public ReadOnly MidiLog As String

    Public Sub New()
        Dir = NewWorkFolder()
        MidiLog = Path.Combine(Dir, "midi.log")
        Environment.SetEnvironmentVariable("MU_MIDI_LOG", MidiLog)
        ' Mono's file dialog goes back to the Desktop folder, and says so when it does not exist.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Dir)
        Directory.SetCurrentDirectory(Dir)
        Try
            DeleteSetting("MuX6V10Light 3438")
        Catch
        End Try
        ShowMain()
    End Sub
End Class

<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of AppFixture)
End Class
