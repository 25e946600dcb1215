' Stand-in for Microsoft.VisualBasic's CurDir(Drive): Mono has no drive letters and throws
' "Drive 'C' not found", so this one, compiled into each program's root namespace, gives the
' current directory whatever drive is asked for.
Module CurDirStub
    Public Function CurDir(ByVal Drive As Char) As String
        Return System.IO.Directory.GetCurrentDirectory()
    End Function
End Module
