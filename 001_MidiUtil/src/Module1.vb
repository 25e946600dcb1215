' Shared state and Win32 declarations for the launcher. MyAppStr holds the registry application
' name that DoFirstRun builds: MUStr followed by ThisVersion formatted as 0000 gives MuX6V10Light
' 3438.
Option Strict Off
Option Explicit On
Module Module1

    Public MyAppStr As String
    ''' <summary>
    ''' Same text as the prefix that DoFirstRun builds into MyAppStr.
    ''' </summary>
    Public Const MUStr As String = "MuX" + "6" + "V10Light "
    Public Const ThisVersion As Short = 3438
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Long) As Integer
    Public Declare Function AddFontResource Lib "gdi32" Alias "AddFontResourceA" (ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' HWND_BROADCAST with WM_FONTCHANGE is the SendMessage pair that tells all top-level windows
    ''' the font table changed, as after AddFontResource.
    ''' </summary>
    Public Const HWND_BROADCAST As Integer = &HFFFF
    Public Const WM_FONTCHANGE As Integer = 29
    Public Declare Function GetDiskFreeSpace Lib "kernel32" Alias "GetDiskFreeSpaceA" (ByVal lpRootPathName As String, ByRef lpSectorsPerCluster As Integer, ByRef lpBytesPerSector As Integer, ByRef lpNumberOfFreeClusters As Integer, ByRef lpTotalNumberOfClusters As Integer) As Integer
    Public Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    Public Declare Function GetLogicalDrives Lib "kernel32" () As Integer
    ''' <summary>
    ''' The A aliases are the ANSI entry points, so String arguments are marshalled as ANSI text.
    ''' Buffer strings such as lpBuffer must already be sized by the caller.
    ''' </summary>
    Public Declare Function GetLogicalDriveStrings Lib "kernel32" Alias "GetLogicalDriveStringsA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
    Public Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

End Module
