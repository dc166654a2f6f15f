Option Strict Off
Option Explicit On

Public Class cWindows
    ''' <summary>
    ''' True on a 64-bit operating system, whatever the bitness of this process.
    ''' </summary>
    Public Shared Function Is64BitOperatingSystem() As Boolean
        Return Environment.Is64BitOperatingSystem
    End Function
End Class
