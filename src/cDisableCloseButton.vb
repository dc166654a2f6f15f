Option Strict Off
Option Explicit On

Public Class cDisableCloseButton
    ''' <summary>
    ''' Takes the close box away from the form whose handle is given, so that it ends only through
    ''' its own buttons.
    ''' </summary>
    Public Sub DisableCloseButton(ByVal hWnd As IntPtr)
        CType(Control.FromHandle(hWnd), Form).ControlBox = False
    End Sub
End Class
