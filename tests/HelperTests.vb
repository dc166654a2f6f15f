Imports Microsoft.Win32

<Collection("UI")>
Public Class HelperTests

    <Fact>
    Public Sub CapturesAControlsPicture()
        ' A red form holds a blue panel; the capture must be the panel's size and blue at both
        ' corners, so nothing of the form is taken in.
        Dim Form As New Form With {.BackColor = Color.Red, .ClientSize = New Size(200, 100)}
        Dim Panel As New Panel With {.BackColor = Color.Blue, .Location = New Point(20, 20), .Size = New Size(50, 30)}
        Dim Picture As Bitmap = Nothing
        Form.Controls.Add(Panel)
        Steps(Sub()
                  ' Captured inside a step, while the form is on screen.
                  Picture = New cCaptureScreen().GetFormImage(Panel)
                  Form.Close()
              End Sub)
        Form.ShowDialog()
        Done()
        Assert.Equal(New Size(50, 30), Picture.Size)
        Assert.Equal(Color.Blue.ToArgb, Picture.GetPixel(0, 0).ToArgb)
        Assert.Equal(Color.Blue.ToArgb, Picture.GetPixel(49, 29).ToArgb)
    End Sub

    <Fact>
    Public Sub KeyStateIsNegativeWhileTheKeyIsDown()
        Dim Keys As New cCaptureKey
        ' After Initialize, kbByte holds 256 entries.
        Keys.kbArray.Initialize()
        Assert.Equal(256, Keys.kbArray.kbByte.Length)
        ' xdotool holds Shift and A down; GetAsyncKeyState is negative for a held key and 0 for
        ' one not held, and Finally releases both keys so a failed assert cannot leave them down.
        Shell("xdotool keydown Shift_L a", AppWinStyle.Hide, True)
        Try
            Assert.True(cCaptureKey.GetAsyncKeyState(cCaptureKey.KEY_SHIFT) < 0)
            Assert.True(cCaptureKey.GetAsyncKeyState(Asc("A")) < 0)
            Assert.Equal(0S, cCaptureKey.GetAsyncKeyState(cCaptureKey.KEY_CONTROL))
        Finally
            Shell("xdotool keyup Shift_L a", AppWinStyle.Hide, True)
        End Try
        Assert.Equal(0S, cCaptureKey.GetAsyncKeyState(cCaptureKey.KEY_SHIFT))
    End Sub

    <Fact>
    Public Sub ReadsARegistryString()
        Dim Key As String = "HKEY_CURRENT_USER\Software\SelreBexTests"
        ' The empty value name sets the key's default value, which GetString returns; a subkey
        ' with no default value gives an empty string.
        Registry.SetValue(Key, "", "stored")
        Registry.CurrentUser.CreateSubKey("Software\SelreBexTests\NoDefault").Close()
        Assert.Equal("stored", mRegister.GetString(Key))
        Assert.Equal("", mRegister.GetString(Key & "\NoDefault"))
    End Sub
End Class
