' Part of the helper stand-ins (stubs/): reading a helper's command line. Every helper is given
' the program's window handle, to answer even a bad command line, and the fixed check number 3438.
' A bad argument is an ApplicationException, which each helper reports as its failure.
Public Module Args
    ''' <summary>The window handle args(i); 0 when it is missing or not a number.</summary>
    Public Function HwndArg(ByVal args As String(), ByVal i As Integer) As Long
        Dim h As Long = 0
        If i < args.Length Then Long.TryParse(args(i), h)
        Return h
    End Function

    ''' <summary>A whole number from lo to hi, else "Bad what &lt;text&gt;.".</summary>
    Public Function NumArg(ByVal text As String, ByVal lo As Long, ByVal hi As Long, ByVal what As String) As Long
        Dim v As Long
        If Not Long.TryParse(text, v) OrElse v < lo OrElse v > hi Then Throw New ApplicationException("Bad " & what & " <" & text & ">.")
        Return v
    End Function

    ''' <summary>The check number, exactly "3438".</summary>
    Public Sub CheckArg(ByVal text As String)
        If text <> "3438" Then Throw New ApplicationException("Bad check number <" & text & ">.")
    End Sub
End Module
