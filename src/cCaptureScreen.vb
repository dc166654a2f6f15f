' Copies the pixels currently on screen over a control's client area into a new Bitmap. Whatever
' is drawn on top of the control at that moment is captured too.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Public Class cCaptureScreen

    Public Function GetFormImage(ByVal Ctrl As Control) As Bitmap
        Dim FormImage As Bitmap
        Dim FormGraphics As Graphics

        ' A client area with zero width or height makes the Bitmap constructor throw.
        FormImage = New Bitmap(Ctrl.ClientSize.Width, Ctrl.ClientSize.Height)

        FormGraphics = Graphics.FromImage(FormImage)

        ' PointToScreen turns the client origin into screen coordinates, which serve as the copy
        ' source.
        FormGraphics.CopyFromScreen( _
            Ctrl.PointToScreen(New Point(Ctrl.ClientRectangle.X, Ctrl.ClientRectangle.Y)), _
            New Point(0, 0), _
            Ctrl.ClientSize)

        FormGraphics.Dispose()

        ' The caller owns the returned Bitmap and must dispose it.
        Return FormImage

    End Function

    Private Declare Auto Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, _
              ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, _
              ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    Private Const SRCCOPY As Integer = &HCC0020
End Class
