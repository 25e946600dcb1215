' Part of the helper stand-ins (stubs/): how every helper answers the program. On Windows a helper
' posts WM_KEYUP to the window handle it was given; under Mono that message crosses processes as
' an X ClientMessage with the _SWF_PostMessageAtom type, which Mono's message queue turns back
' into the posted message. The helpers also leave their messages in the Error*.msg files.
Imports System.Runtime.InteropServices

Public Module Reply
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByVal ev() As Long) As Integer
    Private Declare Function XFlush Lib "libX11.so.6" (ByVal display As IntPtr) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer

    Public Const WM_KEYUP As Integer = &H101
    Public Const ReplyFailed As Integer = &HBF

    ''' <summary>Posts WM_KEYUP with the reply code to the program's window.</summary>
    Public Sub PostReply(ByVal hwnd As Long, ByVal code As Integer)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        If display = IntPtr.Zero Then Exit Sub
        ' XClientMessageEvent on a 64-bit X library, as 24 longs (the size of XEvent):
        ' type, serial, send_event, display, window, message_type, format, data.l(0..4).
        Dim ev(23) As Long
        ev(0) = 33
        ev(3) = display.ToInt64()
        ev(4) = hwnd
        ev(5) = XInternAtom(display, "_SWF_PostMessageAtom", False).ToInt64()
        ev(6) = 32
        ev(7) = hwnd
        ev(8) = WM_KEYUP
        ev(9) = code
        ev(10) = 0
        XSendEvent(display, New IntPtr(hwnd), False, IntPtr.Zero, ev)
        XFlush(display)
        XCloseDisplay(display)
    End Sub

    ''' <summary>Writes a message file (Error1.msg …) in the program's ANSI code page.</summary>
    Public Sub WriteMsg(ByVal fileName As String, ByVal text As String)
        File.WriteAllBytes(fileName, Ansi.GetBytes(text))
    End Sub

    ''' <summary>Writes the failure message and replies 0xBF; gives the helper's exit code, 1.</summary>
    Public Function Fail(ByVal fileName As String, ByVal hwnd As Long, ByVal text As String) As Integer
        If text.Length > 120 Then text = text.Substring(0, 120)
        WriteMsg(fileName, text)
        PostReply(hwnd, ReplyFailed)
        Return 1
    End Function

    ''' <summary>One byte a char, the way the program's Chr/Asc read files.</summary>
    Public ReadOnly Property Ansi As System.Text.Encoding
        Get
            Return System.Text.Encoding.GetEncoding(1252)
        End Get
    End Property
End Module
