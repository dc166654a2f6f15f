''' <summary>
''' Drives frmColorPicker through cColorACAD.LoadColorPicker with a ten-entry palette and ten
''' labels. The tests check what is copied back on OK or Cancel, how chart clicks pick colour
''' indexes, and the two questions asked on reset. Others cover saving and loading palette files,
''' INI reads and writes, the help viewer and the colour-code lookup. Each dialog test queues its
''' steps before the blocking LoadColorPicker call and calls Done after it returns, so a failing
''' step is thrown there. Besides each test's own Clr, the tests read the shared txtColor slots and
''' cClr that the picker works on.
''' </summary>
<Collection("UI")>
Public Class ColorPickerTests
    Private Const Palette As String = "255 65280 16711680 65535 16776960 16711935 0 8421504 12632256 16777215"
    Private Const Labels As String = "a b c d e f g h i j"

    ''' <summary>
    ''' The picker is looked up among the open forms each time, because it is on screen only while
    ''' LoadColorPicker's dialog runs.
    ''' </summary>
    Private Shared Function Picker() As frmColorPicker
        Return OpenForm(Of frmColorPicker)()
    End Function

    <Fact>
    Public Sub PicksPaletteColours()
        Dim Clr As New cColorACAD
        Steps(Sub()
                  Assert.Equal(Color.Red.ToArgb, Picker.txtColor_1.BackColor.ToArgb)
                  ' Clicking a slot makes its colour current and shows it in lblCurrentColor; text
                  ' typed into a slot is shown upper-cased.
                  Raise(Picker.txtColor_3, "Click")
                  Assert.Equal(ColorTranslator.FromOle(16711680), Picker.lblCurrentColor.BackColor)
                  Picker.txtColor_3.Text = "blue slot"
                  Assert.Equal("BLUE SLOT", Picker.txtColor_3.Text)
              End Sub,
              Sub() Picker.btnOk.PerformClick())
        ' This call blocks until btnOk ends the dialog; the two queued steps run meanwhile, 300 ms
        ' apart.
        Clr.LoadColorPicker(Color.Red, Palette, Labels)
        Done()
        ' OK copies the edited label, the untouched palette entries and the clicked slot's colour
        ' back into Clr.
        Assert.True(Clr.OkToChangeColor)
        Assert.Equal("BLUE SLOT", Clr.ColorPal_Label(3))
        Assert.Equal("j", Clr.ColorPal_Label(10))
        Assert.Equal(ColorTranslator.FromOle(16777215), Clr.ColorPal_Color(10))
        Assert.Equal(ColorTranslator.FromOle(16711680), Clr.ColorToChangeTo)
    End Sub

    <Fact>
    Public Sub CancelCopiesNothingBack()
        Dim Clr As New cColorACAD
        Steps(Sub()
                  ' Every kind of change is made before Cancel: widening the form, picking from
                  ' the full chart, adding to slot 2 and renaming slot 1.
                  Raise(Picker.txtColor_2, "DoubleClick")
                  Raise(Picker.picFullTop, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, 30, 5, 0))
                  Raise(Picker.picFullTop, "Click")
                  Picker.btnAdd.PerformClick()
                  Picker.txtColor_1.Text = "changed"
              End Sub,
              Sub() Picker.btnCancel.PerformClick())
        Clr.LoadColorPicker(Color.Red, Palette, Labels)
        Done()
        ' Cancel leaves Clr's labels and colours as they were loaded.
        Assert.False(Clr.OkToChangeColor)
        Assert.Equal("a", Clr.ColorPal_Label(1))
        Assert.Equal(ColorTranslator.FromOle(65280), Clr.ColorPal_Color(2))
        ' The slots and what Add stored in cClr are put back as well.
        Assert.Equal("a", txtColor(1).Text, ignoreCase:=True)
        Assert.Equal(ColorTranslator.FromOle(65280), txtColor(2).BackColor)
        Assert.Equal(ColorTranslator.FromOle(65280), cClr.ColorPal_Color(2))
    End Sub

    <Fact>
    Public Sub AddsACustomColourFromTheFullChart()
        Dim Clr As New cColorACAD
        Steps(Sub()
                  ' A double-click on slot 2 widens the form to 700 to show the full chart, and
                  ' slot 2's colour becomes PreviouseColor.
                  Raise(Picker.txtColor_2, "DoubleClick")
                  Assert.Equal(700, Picker.Width)
                  Assert.Equal(ColorTranslator.FromOle(65280), Clr.PreviouseColor)
                  ' The click takes its point from the last MouseMove: (30, 5) on picFullTop
                  ' selects index 38, which Add then puts into slot 2 as ACAD_Color(38).
                  Raise(Picker.picFullTop, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, 30, 5, 0))
                  Raise(Picker.picFullTop, "Click")
                  Assert.Equal("38", Picker.lblColorText.Text)
                  Picker.btnAdd.PerformClick()
                  Assert.Equal(ACAD_Color(38), Picker.txtColor_2.BackColor)
              End Sub,
              Sub() Picker.btnOk.PerformClick())
        Clr.LoadColorPicker(Color.Red, Palette, Labels)
        Done()
        Assert.Equal(ACAD_Color(38), Clr.ColorPal_Color(2))
    End Sub

    <Fact>
    Public Sub ChartPointsPickTheirIndexes()
        Dim Chart As New frmColorPicker
        ' The chart form is never shown; SetACADColors fills cClr's table first, then each point
        ' is a MouseMove and Click read back from lblColorText, for example (10, 5) on the
        ' standard chart giving the name red instead of a number.
        cClr.SetACADColors()
        ' chart, x, y, the index picked
        For Each Point In {({Chart.picStandardColors, 10, 5, "red"}), ({Chart.picStandardColors, 150, 5, "9"}),
                           ({Chart.picGrayShades, 40, 5, "252"}), ({Chart.picFullBottom, 30, 15, "33"}),
                           ({Chart.picFullTop, 170, 45, "140"}), ({Chart.picFullTop, 312, 0, "248"})}
            Raise(Point(0), "MouseMove", New MouseEventArgs(MouseButtons.None, 0, Point(1), Point(2), 0))
            Raise(Point(0), "Click")
            Assert.Equal(Point(3), Chart.lblColorText.Text)
        Next
        ' lblColor shows the colour of the last pick, index 248.
        Assert.Equal(ACAD_Color(248), Chart.lblColor.BackColor)
    End Sub

    <Fact>
    Public Sub DefaultColorResetsTheSlotsAndClearsCodesWhenAsked()
        Dim Clr As New cColorACAD
        Dim Captions As New List(Of String)
        ' A code is planted in slot 4 so the second question can be seen to clear it.
        cClr.ColorPal_Code(4) = "X1"
        ' Reset asks two questions, one for the colours and one for the codes; Yes to both sets
        ' labels FB1 to FB10, slot n to cClr.Color_n and the current colour to Color_1.
        Steps(Sub() Picker.btnReset.PerformClick(),
              Sub() Captions.Add(Answer(DialogResult.Yes)),
              Sub() Captions.Add(Answer(DialogResult.Yes)),
              Sub() Picker.btnOk.PerformClick())
        Clr.LoadColorPicker(Color.Red, Palette, Labels)
        Done()
        Assert.Equal({"  Confirm Color Reset", "  Confirm Color Code Clear"}, Captions)
        ' Index 0 of the label array is unused, so it is skipped.
        Assert.Equal({"FB1", "FB2", "FB3", "FB4", "FB5", "FB6", "FB7", "FB8", "FB9", "FB10"}, Clr.ColorPal_Label.Skip(1))
        Assert.Equal(cClr.Color_5, Clr.ColorPal_Color(5))
        Assert.Equal(cClr.Color_1, Clr.ColorToChangeTo)
        Assert.Equal("", cClr.ColorPal_Code(4))
    End Sub

    <Fact>
    Public Sub DefaultColorAnsweredNoKeepsTheSlots()
        Dim Clr As New cColorACAD
        ' Only one box is answered on this path; No to the reset question leaves slot 2's label
        ' and colour as loaded.
        Steps(Sub() Picker.btnReset.PerformClick(),
              Sub() Answer(DialogResult.No),
              Sub() Picker.btnOk.PerformClick())
        Clr.LoadColorPicker(Color.Red, Palette, Labels)
        Done()
        Assert.Equal("b", Clr.ColorPal_Label(2))
        Assert.Equal(ColorTranslator.FromOle(65280), Clr.ColorPal_Color(2))
    End Sub

    ''' <summary>
    ''' Saving and loading are private methods of the form, reached by reflection with the palette
    ''' file path as the only argument.
    ''' </summary>
    Private Shared Sub CallPrivate(ByVal Form As frmColorPicker, ByVal Name As String, ByVal Path As String)
        GetType(frmColorPicker).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form, {Path})
    End Sub

    <Fact>
    Public Sub SavedPaletteLoadsBackIntoAnotherPicker()
        Dim PaletteFile As String = IO.Path.GetTempFileName
        Dim i As Integer
        ' INIFileName is set because a palette file naming another program is refused on load, as
        ' the next test shows.
        mDeclare.INIFileName = "SelreBex Tests"
        Dim Saver As New frmColorPicker
        Saver.SetControlArray()
        For i = 1 To 10
            txtColor(i).BackColor = ColorTranslator.FromOle(i * 1000)
            txtColor(i).Text = "L" & i
            ' Slot 3 gets an empty code and the loader's codes are set to "old" first, so the
            ' asserts show that load writes each code, the empty one included.
            cClr.ColorPal_Code(i) = If(i = 3, "", "C" & i)
        Next
        CallPrivate(Saver, "SaveColorPalette", PaletteFile)
        Dim Loader As New frmColorPicker
        Loader.SetControlArray()
        For i = 1 To 10
            cClr.ColorPal_Code(i) = "old"
        Next
        CallPrivate(Loader, "LoadColorPalette", PaletteFile)
        For i = 1 To 10
            ' Colours are compared as OLE values, i * 1000, found through the Loader's own
            ' controls; text and codes are read through the shared txtColor and cClr.
            Assert.Equal(i * 1000, ColorTranslator.ToOle(Loader.Controls.Find("txtColor_" & i, True)(0).BackColor))
            Assert.Equal("L" & i, txtColor(i).Text)
            Assert.Equal(If(i = 3, "", "C" & i), cClr.ColorPal_Code(i))
        Next
    End Sub

    <Fact>
    Public Sub LoadRefusesAFileThatSaveDidNotWrite()
        Dim PaletteFile As String = IO.Path.GetTempFileName
        Dim Caption As String = Nothing
        mDeclare.INIFileName = "SelreBex Tests"
        ' The file's Program section names another program, so load shows a message box and slot 1
        ' keeps the blue set before it.
        IO.File.WriteAllLines(PaletteFile, {"[Program]", "Name=Another program", "[Palette Colors]", "Color_1=255"})
        Dim Loader As New frmColorPicker
        Loader.SetControlArray()
        txtColor(1).BackColor = Color.Blue
        Steps(Sub() Caption = Answer(DialogResult.OK))
        CallPrivate(Loader, "LoadColorPalette", PaletteFile)
        Done()
        Assert.Equal("  Invalid Color Palette File", Caption)
        Assert.Equal(Color.Blue, txtColor(1).BackColor)
    End Sub

    <Fact>
    Public Sub IniFilesKeepTheirOtherLinesAndIgnoreCase()
        Dim IniFile As String = IO.Path.GetTempFileName
        ' The section is written in lower case, after a comment and before a blank line. Writes
        ' find it regardless of case and rewrite color_1 in the given spelling. Color_2 goes in
        ' right after the section's last key line, ahead of the blank line, and the new section is
        ' added at the end.
        IO.File.WriteAllLines(IniFile, {"; palette", "[palette colors]", "color_1=5", "", "[Other]", "Key=1"})
        cmm.INI_Write("Palette Colors", "Color_1", "7", IniFile)
        cmm.INI_Write("Palette Colors", "Color_2", "8", IniFile)
        cmm.INI_Write("New", "Key", "9", IniFile)
        Assert.Equal({"; palette", "[palette colors]", "Color_1=7", "Color_2=8", "", "[Other]", "Key=1", "[New]", "Key=9"}, IO.File.ReadAllLines(IniFile))
        ' Reads ignore case; a key from another section and a missing file both give the default.
        Assert.Equal("8", cmm.INI_Read("PALETTE COLORS", "COLOR_2", IniFile, "none"))
        Assert.Equal("none", cmm.INI_Read("Other", "Color_2", IniFile, "none"))
        Assert.Equal("none", cmm.INI_Read("Other", "Key", IniFile & ".missing", "none"))
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpFileInTheViewer()
        Dim Received As String = IO.Path.GetTempFileName
        Dim Before As String = Environment.GetEnvironmentVariable("MONO_HELP_VIEWER")
        ' Help on Mono runs the viewer named in MONO_HELP_VIEWER, here a recorder script, so the
        ' help file path lands in Received.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", IO.Path.Combine(Recorder("viewer", Received), "viewer"))
        Dim HelpFile As String = IO.Path.Combine(Application.StartupPath, "ACADColr.hlp")
        ' cColorACAD shows the same picker form at each opening, so Help must work on the second too.
        Dim Clr As New cColorACAD
        For Opening As Integer = 1 To 2
            ' Received is deleted on each pass, so Recorded waits for this opening's own write.
            IO.File.Delete(Received)
            Steps(Sub()
                      ' Help lies inside the widened form only when the forms are not scaled to another font.
                      Raise(Picker.txtColor_1, "DoubleClick")
                      Assert.InRange(Picker.btnHelp.Right, 0, Picker.ClientSize.Width)
                      Picker.btnHelp.PerformClick()
                  End Sub,
                  Sub() Picker.btnCancel.PerformClick())
            Clr.LoadColorPicker(Color.Red, Palette, Labels)
            Done()
            Assert.Equal(HelpFile, Recorded(Received))
        Next
        ' The environment variable is put back only after both openings have been checked.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Before)
        Assert.True(IO.File.Exists(HelpFile))
    End Sub

    <Fact>
    Public Sub FindsTheAcadColourCode()
        Dim Clr As New cColorACAD
        Clr.SetACADColors()
        ' The code is three digits with leading zeros, and 999 is returned for a colour not in the
        ' table.
        Assert.Equal("036", Clr.FindACAD_Color(Color.FromArgb(128, 64, 0)))
        Assert.Equal("008", Clr.FindACAD_Color(ColorTranslator.FromOle(RGB(128, 128, 128))))
        Assert.Equal("157", Clr.FindACAD_Color(Color.FromArgb(64, 96, 128)))
        Assert.Equal("999", Clr.FindACAD_Color(Color.FromArgb(1, 2, 3)))
    End Sub
End Class
