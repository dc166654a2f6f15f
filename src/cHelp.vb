Option Strict Off
Option Explicit On

''' <summary>
''' Opens a help file for the window whose handle is CallingHandle.
''' </summary>
Public Class cHelp
    Public CallingHandle As IntPtr
    Public HelpFile As String

    Public Sub OpenHelp()
        Help.ShowHelp(Control.FromHandle(CallingHandle), HelpFile)
    End Sub
End Class
