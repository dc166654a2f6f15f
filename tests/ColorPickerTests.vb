<Collection("UI")>
Public Class ColorPickerTests
    Private Const Palette As String = "255 65280 16711680 65535 16776960 16711935 0 8421504 12632256 16777215"

    <Fact>
    Public Sub PicksPaletteColours()
        Dim Clr As New cColorACAD
        Steps(Sub()
                  Dim Picker = OpenForm(Of frmColorPicker)()
                  Assert.Equal(Color.Red.ToArgb, Picker.txtColor_1.BackColor.ToArgb)
                  Raise(Picker.txtColor_3, "Click")
                  Assert.Equal(ColorTranslator.FromOle(16711680), Picker.lblCurrentColor.BackColor)
                  Picker.txtColor_3.Text = "blue slot"
                  Assert.Equal("BLUE SLOT", Picker.txtColor_3.Text)
              End Sub,
              Sub() OpenForm(Of frmColorPicker)().btnOk.PerformClick())
        Clr.LoadColorPicker(Color.Red, Palette, "a b c d e f g h i j")
        Done()
        Assert.True(Clr.OkToChangeColor)
        Assert.Equal("BLUE SLOT", Clr.ColorPal_Label(3))
        Assert.Equal("j", Clr.ColorPal_Label(10))
        Assert.Equal(ColorTranslator.FromOle(16711680), Clr.ColorToChangeTo)
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpFileInTheViewer()
        Dim Received As String = IO.Path.GetTempFileName
        Dim Viewer As String = IO.Path.GetTempFileName
        IO.File.WriteAllText(Viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > " & Received & vbLf)
        Shell("chmod +x " & Viewer, AppWinStyle.Hide, True)
        Dim Before As String = Environment.GetEnvironmentVariable("MONO_HELP_VIEWER")
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Viewer)
        Dim Clr As New cColorACAD
        Steps(Sub() OpenForm(Of frmColorPicker)().btnHelp.PerformClick(),
              Sub() OpenForm(Of frmColorPicker)().btnCancel.PerformClick())
        Clr.LoadColorPicker(Color.Red, Palette, "a b c d e f g h i j")
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Before)
        Done()
        For Wait As Integer = 1 To 50
            If FileLen(Received) > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim HelpFile As String = IO.Path.Combine(Application.StartupPath, "ACADColr.hlp")
        Assert.Equal(HelpFile, IO.File.ReadAllText(Received).Trim)
        Assert.True(IO.File.Exists(HelpFile))
    End Sub
End Class
