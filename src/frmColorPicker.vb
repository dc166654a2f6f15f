' Runs a dialog that edits a ten-slot color palette: each slot is a text box whose back color is
' the palette color and whose text is its label, with a separate code kept in cClr.ColorPal_Code.
' Load snapshots every slot so Cancel can restore it, while OK just closes. Hovering over a picker
' image stores a candidate index and color in ColorText and ColorColor, a click on that image
' copies them into lblColor and lblColorText, and Add writes that color into the slot named by
' ColorIndex. Palettes are saved to and loaded from INI-style files through cmm.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.IO

Public Class frmColorPicker
    Dim cHelpACADColor As New cHelp
    ''' <summary>
    ''' 1-based number of the slot last clicked, focused or double-clicked, read from its Tag; Add
    ''' and the custom view act on this slot. It stays 0 until Load runs.
    ''' </summary>
    Dim ColorIndex As Integer

    ''' <summary>
    ''' Sized (10) so indices 1 to 10 match the slot numbers and element 0 is never used. These
    ''' arrays are filled by Load and read only by Cancel.
    ''' </summary>
    Dim PreviousColor(10) As Color
    Dim PreviousText(10) As String
    Dim PreviousCode(10) As String

    ''' <summary>
    ''' Read only by SetColorDefault: while False, a reset also offers to clear the codes.
    ''' </summary>
    Dim StartingDefault As Boolean
    ''' <summary>
    ''' ColorText and ColorColor hold the index or name and the color under the mouse. Each picker's
    ''' MouseMove sets them and its Click copies them to lblColorText and lblColor, so a click takes
    ''' whatever the last mouse move computed.
    ''' </summary>
    Dim ColorText As String
    Dim ColorColor As Color

    ''' <summary>
    ''' True after OK and False after Cancel. Load does not reset it, so closing the form any other
    ''' way leaves its earlier value.
    ''' </summary>
    Public ColorOk As Boolean
    ''' <summary>
    ''' Color of the double-clicked slot, which CustomColorForm matches against the indexed colors.
    ''' </summary>
    Public PreColor As Color

    ''' <summary>
    ''' Maps txtColor(1..10) onto the designer text boxes so loops can address slots by number;
    ''' every loop here that uses txtColor(a) needs this mapping in place first.
    ''' </summary>
    Public Sub SetControlArray()

        txtColor(1) = txtColor_1
        txtColor(2) = txtColor_2
        txtColor(3) = txtColor_3
        txtColor(4) = txtColor_4
        txtColor(5) = txtColor_5
        txtColor(6) = txtColor_6
        txtColor(7) = txtColor_7
        txtColor(8) = txtColor_8
        txtColor(9) = txtColor_9
        txtColor(10) = txtColor_10
    End Sub

    Private Sub frmColorPicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim a As Short
        TopMost = True
        AcceptButton = btnOk
        CancelButton = btnCancel
        Icon = IconIcon

        ColorIndex = 1
        ' Closed releases the help object, and the same form is shown again at the next opening.
        cHelpACADColor = New cHelp

        cClr.SetACADColors()
        For a = 1 To 10
            ' Records each slot's label, colour and code as they were when the dialog opened.
            PreviousText(a) = txtColor(a).Text
            PreviousColor(a) = txtColor(a).BackColor
            PreviousCode(a) = cClr.ColorPal_Code(a)
        Next
        ' Starts in the narrow layout, without the custom color panel.
        Call CustomColorForm(False)
    End Sub

    Private Sub frmColorPicker_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        TopMost = False
        cHelpACADColor = Nothing
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Keeps the slots and cClr as edited; nothing is rolled back.
        ColorOk = True
        Me.Close()
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim a As Short

        ' Puts back each slot, and what Add, Load Color or Default Color stored in cClr, as it was
        ' when the dialog opened.
        For a = 1 To 10
            txtColor(a).Text = PreviousText(a)
            txtColor(a).BackColor = PreviousColor(a)
            cClr.ColorPal_Color(a) = PreviousColor(a)
            cClr.ColorPal_Code(a) = PreviousCode(a)
        Next
        ColorOk = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets slot colors from cClr.Color_1 to Color_10 and labels to FB1 to FB10, then offers to
    ''' clear the codes only if at least one slot has a nonempty code. It changes the text boxes and
    ''' codes but not cClr.ColorPal_Color.
    ''' </summary>
    Private Sub SetColorDefault()
        Dim a As Integer
        txtColor_1.BackColor = cClr.Color_1
        txtColor_2.BackColor = cClr.Color_2
        txtColor_3.BackColor = cClr.Color_3
        txtColor_4.BackColor = cClr.Color_4
        txtColor_5.BackColor = cClr.Color_5
        txtColor_6.BackColor = cClr.Color_6
        txtColor_7.BackColor = cClr.Color_7
        txtColor_8.BackColor = cClr.Color_8
        txtColor_9.BackColor = cClr.Color_9
        txtColor_10.BackColor = cClr.Color_10

        txtColor(1).Text = "FB1"
        txtColor(2).Text = "FB2"
        txtColor(3).Text = "FB3"
        txtColor(4).Text = "FB4"
        txtColor(5).Text = "FB5"
        txtColor(6).Text = "FB6"
        txtColor(7).Text = "FB7"
        txtColor(8).Text = "FB8"
        txtColor(9).Text = "FB9"
        txtColor(10).Text = "FB10"

        If StartingDefault = False Then
            If cClr.ColorPal_Code(1) <> "" Or cClr.ColorPal_Code(2) <> "" Or cClr.ColorPal_Code(3) <> "" Or cClr.ColorPal_Code(4) <> "" Or cClr.ColorPal_Code(5) <> "" Or cClr.ColorPal_Code(6) <> "" Or cClr.ColorPal_Code(7) <> "" Or cClr.ColorPal_Code(8) <> "" Or cClr.ColorPal_Code(9) <> "" Or cClr.ColorPal_Code(10) <> "" Then
                Dim RetVal As Integer
                ' Answering No keeps the codes, while the colors and labels have already been
                ' reset.
                RetVal = MsgBox("Clear current color codes too ?", vbYesNo + vbQuestion, "  Confirm Color Code Clear")
                If RetVal = vbYes Then
                    For a = 1 To 10
                        cClr.ColorPal_Code(a) = ""
                    Next
                End If
            End If
        End If
        lblCurrentColor.BackColor = cClr.Color_1
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim RetVal As Integer
        ' vbDefaultButton2 makes No the default, so pressing Enter leaves the palette unchanged.
        RetVal = MsgBox("Clear current colors and labels and reset to the defaults?", vbYesNo + vbQuestion + vbDefaultButton2, "  Confirm Color Reset")
        If RetVal = vbNo Then Exit Sub
        Call SetColorDefault()
    End Sub
    ''' <summary>
    ''' Reads a palette written by SaveColorPalette. INI_Read takes section, key, file path and then
    ''' a default value, while INI_Write takes the value before the path.
    ''' </summary>
    Private Sub LoadColorPalette(ByVal LoadPath As String)
        Dim ColorItem As Integer
        Dim ReadValue As String


        ReadValue = cmm.INI_Read("Program", "Name", LoadPath, "")

        ' The Program/Name entry must equal INIFileName; otherwise the message shows and no slot
        ' is touched.
        If ReadValue <> INIFileName Then
            MsgBox("This file is not a valid color palette file.", vbExclamation + vbOKOnly, "  Invalid Color Palette File")
            Exit Sub
        End If

        For ColorItem = 1 To 10
            ' Colors are stored as OLE color integers, so 255 comes back as red (R=255, G=0, B=0).
            ' Slot colors and labels change here but cClr.ColorPal_Color does not, while codes go
            ' straight into cClr.
            txtColor(ColorItem).BackColor = ColorTranslator.FromOle(CInt(cmm.INI_Read("Palette Colors", "Color_" & ColorItem, LoadPath, "")))
            txtColor(ColorItem).Text = cmm.INI_Read("Palette Labels", "Label_" & ColorItem, LoadPath, "")
            cClr.ColorPal_Code(ColorItem) = cmm.INI_Read("Palette Codes", "Code_" & ColorItem, LoadPath, "")
        Next
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim filedialog As New OpenFileDialog
        Dim Filestream As Stream
        With filedialog
            .Title = "Open color"
            .Filter = "Panel Builder Color Palette File (*.pbp)|*.pbp|All Files  (*.*)|*.*"
            .InitialDirectory = CurDir()
            .DefaultExt = ".pbp"
            If .ShowDialog() = DialogResult.OK Then
                ' Opening the stream only confirms the file can be opened. It is closed before
                ' the palette is read by file name.
                Filestream = .OpenFile
                If Filestream IsNot Nothing Then
                    Filestream.Close()
                    Call LoadColorPalette(.FileName)
                End If
            End If
        End With
        filedialog = Nothing
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim dlgSave As New SaveFileDialog
        With dlgSave
            .Title = "Save color "
            .Filter = "Panel Builder Color Palette File (*.pbp)|*.pbp|All Files  (*.*)|*.*"
            .InitialDirectory = CurDir()
            .DefaultExt = ".pbp"
            If .ShowDialog() = DialogResult.OK Then
                Call SaveColorPalette(.FileName)
            End If
        End With
        dlgSave = Nothing
    End Sub
    ''' <summary>
    ''' Writes the Program/Name marker that LoadColorPalette checks, then each slot's color, label
    ''' and code under Color_n, Label_n and Code_n for n from 1 to 10.
    ''' </summary>
    Private Sub SaveColorPalette(ByVal SavePath As String)
        Dim ColorItem As Integer

        cmm.INI_Write("Program", "Name", INIFileName, SavePath)

        For ColorItem = 1 To 10
            ' ToOle packs the color as red + green*256 + blue*65536, so pure blue is written as
            ' 16711680.
            cmm.INI_Write("Palette Colors", "Color_" & ColorItem, CStr(ColorTranslator.ToOle(txtColor(ColorItem).BackColor)), SavePath)
            cmm.INI_Write("Palette Labels", "Label_" & ColorItem, txtColor(ColorItem).Text, SavePath)
            cmm.INI_Write("Palette Codes", "Code_" & ColorItem, cClr.ColorPal_Code(ColorItem), SavePath)
        Next
    End Sub

    ''' <summary>
    ''' True widens the form to show the custom panel for the slot in ColorIndex; False narrows it
    ''' back.
    ''' </summary>
    Private Sub CustomColorForm(ByVal CustomColor As Boolean)
        Dim Index As Short
        If CustomColor = True Then
            Me.Width = 700
            For Index = 8 To 255
                ' Compares colors by their string form and stops at the first match from index 8
                ' upward; if none matches, lblColorText and lblColor keep their earlier contents.
                If PreColor.ToString = ACAD_Color(Index).ToString Then
                    lblColorText.Text = CStr(Index)
                    lblColor.BackColor = ACAD_Color(Index)
                    Exit For
                End If
            Next
            Me.Text = "Customize Color"
            txtColorCode.Text = cClr.ColorPal_Code(ColorIndex)
        Else
            Me.Width = 340
        End If
        ' In either layout, Add is enabled only once an index or name is shown.
        If lblColorText.Text <> "" Then
            btnAdd.Enabled = True
        Else
            btnAdd.Enabled = False
        End If
    End Sub

    Private Sub txtColor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtColor_1.DoubleClick, txtColor_2.DoubleClick, txtColor_3.DoubleClick, txtColor_4.DoubleClick, _
    txtColor_5.DoubleClick, txtColor_6.DoubleClick, txtColor_7.DoubleClick, txtColor_8.DoubleClick, _
    txtColor_9.DoubleClick, txtColor_10.DoubleClick

        ' Tag must hold the slot number 1 to 10 so it lines up with txtColor.
        ColorIndex = CInt(CType(sender, TextBox).Tag)
        PreColor = txtColor(ColorIndex).BackColor
        Call CustomColorForm(True)
    End Sub

    Private Sub txtColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtColor_1.Click, txtColor_2.Click, txtColor_3.Click, _
    txtColor_4.Click, txtColor_5.Click, txtColor_6.Click, _
    txtColor_7.Click, txtColor_8.Click, txtColor_9.Click, txtColor_10.Click

        ' A single click only previews the slot's color and makes it the target of Add.
        ColorIndex = CInt(CType(sender, TextBox).Tag)
        lblCurrentColor.BackColor = txtColor(ColorIndex).BackColor
    End Sub

    Private Sub txtColor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtColor_1.GotFocus, txtColor_2.GotFocus, txtColor_3.GotFocus, _
    txtColor_4.GotFocus, txtColor_5.GotFocus, txtColor_6.GotFocus, _
    txtColor_7.GotFocus, txtColor_8.GotFocus, txtColor_9.GotFocus, txtColor_10.GotFocus

        ' Tabbing into a slot does the same as clicking it.
        ColorIndex = CInt(CType(sender, TextBox).Tag)
        lblCurrentColor.BackColor = txtColor(ColorIndex).BackColor
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Same test as btnAdd.Enabled, so nothing is written before a color has been picked.
        If lblColorText.Text <> "" Then
            cClr.ColorPal_Color(ColorIndex) = lblColor.BackColor
            ' Writing to cClr first and reading it back keeps the slot and the palette store in
            ' step.
            txtColor(ColorIndex).BackColor = cClr.ColorPal_Color(ColorIndex)
            ' Focusing the slot fires GotFocus, which sets ColorIndex to the same slot and
            ' previews it.
            txtColor(ColorIndex).Focus()
            lblCurrentColor.BackColor = lblColor.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Maps an X pixel to a column from 1 to 24 in 13-pixel bands: X=30 is not below 26 but is
    ''' below 39, giving column 3. From column 14 the tests use &lt;=, so column 14 spans 169 to
    ''' 182, and X over 312 leaves the result at Integer's default of 0.
    ''' </summary>
    Private Function FindCol(ByVal X As Integer) As Integer
        If X < 13 Then
            FindCol = 1
        ElseIf X < 26 Then
            FindCol = 2
        ElseIf X < 39 Then
            FindCol = 3
        ElseIf X < 52 Then
            FindCol = 4
        ElseIf X < 65 Then
            FindCol = 5
        ElseIf X < 78 Then
            FindCol = 6
        ElseIf X < 91 Then
            FindCol = 7
        ElseIf X < 104 Then
            FindCol = 8
        ElseIf X < 117 Then
            FindCol = 9
        ElseIf X < 130 Then
            FindCol = 10
        ElseIf X < 143 Then
            FindCol = 11
        ElseIf X < 156 Then
            FindCol = 12
        ElseIf X < 169 Then
            FindCol = 13
        ElseIf X <= 182 Then
            FindCol = 14
        ElseIf X <= 195 Then
            FindCol = 15
        ElseIf X <= 208 Then
            FindCol = 16
        ElseIf X <= 221 Then
            FindCol = 17
        ElseIf X <= 234 Then
            FindCol = 18
        ElseIf X <= 247 Then
            FindCol = 19
        ElseIf X <= 260 Then
            FindCol = 20
        ElseIf X <= 273 Then
            FindCol = 21
        ElseIf X <= 286 Then
            FindCol = 22
        ElseIf X <= 299 Then
            FindCol = 23
        ElseIf X <= 312 Then
            FindCol = 24
        End If
    End Function

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        cHelpACADColor.CallingHandle = Me.Handle
        ' The help file is looked for in the program's startup folder.
        cHelpACADColor.HelpFile = Application.StartupPath & "\ACADColr.hlp"
        cHelpACADColor.OpenHelp()
    End Sub

    ''' <summary>
    ''' Commits the color last computed by picFullTop_MouseMove.
    ''' </summary>
    Private Sub picFullTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picFullTop.Click

        lblColor.BackColor = ColorColor
        lblColorText.Text = ColorText
    End Sub

    Private Sub picFullBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picFullBottom.Click

        lblColor.BackColor = ColorColor
        lblColorText.Text = ColorText
    End Sub

    ''' <summary>
    ''' The bottom image holds the odd rows 1, 3, 5, 7, 9 from top to bottom, and the index is
    ''' column*10 + row: X=30, Y=20 gives column 3, row 5, index 35. A Y outside 0 to 48 leaves
    ''' column and row at 0, so index 0 is used.
    ''' </summary>
    Private Sub picFullBottom_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFullBottom.MouseMove
        Dim Column As Integer
        Dim Row As Integer

        If e.Y >= 0 And e.Y <= 9 Then
            Column = FindCol(e.X)
            Row = 1
        ElseIf e.Y > 9 And e.Y <= 18 Then
            Column = FindCol(e.X)
            Row = 3
        ElseIf e.Y > 18 And e.Y <= 28 Then
            Column = FindCol(e.X)
            Row = 5
        ElseIf e.Y > 28 And e.Y <= 38 Then
            Column = FindCol(e.X)
            Row = 7
        ElseIf e.Y > 38 And e.Y <= 48 Then
            Column = FindCol(e.X)
            Row = 9
        End If

        ColorText = CStr((Column * 10) + Row)
        ColorColor = ACAD_Color((Column * 10) + Row)

    End Sub

    ''' <summary>
    ''' The top image holds the even rows 8, 6, 4, 2, 0 from top to bottom, mirroring the bottom
    ''' image: X=5, Y=5 gives column 1, row 8, index 18.
    ''' </summary>
    Private Sub picFullTop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picFullTop.MouseMove
        Dim Column As Integer
        Dim Row As Integer

        If e.Y >= 0 And e.Y <= 9 Then
            Column = FindCol(e.X)
            Row = 8
        ElseIf e.Y > 9 And e.Y <= 18 Then
            Column = FindCol(e.X)
            Row = 6
        ElseIf e.Y > 18 And e.Y <= 28 Then
            Column = FindCol(e.X)
            Row = 4
        ElseIf e.Y > 28 And e.Y <= 38 Then
            Column = FindCol(e.X)
            Row = 2
        ElseIf e.Y > 38 And e.Y <= 48 Then
            Column = FindCol(e.X)
            Row = 0
        End If

        ColorText = CStr((Column * 10) + Row)
        ColorColor = ACAD_Color((Column * 10) + Row)
    End Sub

    Private Sub picStandardColors_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStandardColors.Click

        lblColor.BackColor = ColorColor
        lblColorText.Text = ColorText
    End Sub

    Private Sub picStandardColors_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStandardColors.MouseMove
        ' Nine 18-pixel bands. The first seven take named constants and put the name, not a
        ' number, into ColorText; anything past 144 is index 9.
        Select Case e.X
            Case Is <= 18
                ColorText = "red"
                ColorColor = ACAD_Color_Red
            Case Is <= 36
                ColorText = "yellow"
                ColorColor = ACAD_Color_Yellow
            Case Is <= 54
                ColorText = "green"
                ColorColor = ACAD_Color_Green
            Case Is <= 72
                ColorText = "cyan"
                ColorColor = ACAD_Color_Cyan
            Case Is <= 90
                ColorText = "blue"
                ColorColor = ACAD_Color_Blue
            Case Is <= 108
                ColorText = "magenta"
                ColorColor = ACAD_Color_Magenta
            Case Is <= 126
                ColorText = "white"
                ColorColor = ACAD_Color_White
            Case Is <= 144
                ColorText = "8"
                ColorColor = ACAD_Color(8)
            Case Is > 144
                ColorText = "9"
                ColorColor = ACAD_Color(9)

        End Select
    End Sub

    Private Sub picGrayShades_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picGrayShades.Click

        lblColor.BackColor = ColorColor
        lblColorText.Text = ColorText
    End Sub

    Private Sub picGrayShades_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picGrayShades.MouseMove
        ' Six 18-pixel bands for indices 250 to 255; an X past 108 matches no case, so the
        ' previous ColorText and ColorColor stay.
        Select Case e.X
            Case Is <= 18
                ColorText = "250"
                ColorColor = ACAD_Color(250)
            Case Is <= 36
                ColorText = "251"
                ColorColor = ACAD_Color(251)
            Case Is <= 54
                ColorText = "252"
                ColorColor = ACAD_Color(252)
            Case Is <= 72
                ColorText = "253"
                ColorColor = ACAD_Color(253)
            Case Is <= 90
                ColorText = "254"
                ColorColor = ACAD_Color(254)
            Case Is <= 108
                ColorText = "255"
                ColorColor = ACAD_Color(255)
        End Select
    End Sub

    Private Sub txtColorCode_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtColorCode.MouseMove
        ToolTip.SetToolTip(txtColorCode, "Color's Equivelant Color Code")
    End Sub

    Private Sub txtColor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtColor_1.TextChanged, txtColor_2.TextChanged, _
    txtColor_3.TextChanged, txtColor_4.TextChanged, _
    txtColor_5.TextChanged, txtColor_6.TextChanged, _
    txtColor_7.TextChanged, txtColor_8.TextChanged, _
    txtColor_9.TextChanged, txtColor_10.TextChanged
        'Texts can only be in uppercase
        If ColorIndex > 0 Then
            ' This acts on the slot whose text changed. Before Load sets ColorIndex to 1, it is 0,
            ' so text set during construction is left as it is.
            Dim Slot As TextBox = CType(sender, TextBox)
            ' UCase rewrites the whole text, so typing fb1 leaves FB1.
            Slot.Text = UCase(Slot.Text)
            ' Replacing Text moves the caret to the start, so this puts it back at the end and
            ' typing continues in order.
            Slot.SelectionStart = Len(Slot.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keeps Add in step whenever a picker click or CustomColorForm changes the shown index.
    ''' </summary>
    Private Sub lblColorText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblColorText.TextChanged
        If lblColorText.Text <> "" Then
            btnAdd.Enabled = True
        Else
            btnAdd.Enabled = False
        End If
    End Sub
End Class
