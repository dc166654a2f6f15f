''' <summary>
''' Uses each of the library's dialogs and helpers in turn, as a program that builds on it would.
''' </summary>
Module mExample
    Sub Main(ByVal Args() As String)
        Dim Clr As New cColorACAD
        Dim i As Integer

        mDeclare.strVersion = "Version: 1.0"
        mDeclare.strCopyright = "Copyright © SelreBex example"
        mDeclare.INIFileName = "SelreBex Example"
        mDeclare.strTheProjectPath = If(Args.Length > 0, Args(0), CurDir())

        ' Splash: closes itself after 2 seconds.
        mDeclare.ShowAsAbout = False
        Call New frmSplash().ShowDialog()

        ' Colour picker with a ten-colour palette.
        Clr.SetACADColors()
        Clr.LoadColorPicker(Color.Red, "255 65535 65280 16776960 16711680 16711935 16777215 8421504 12632256 16512", _
            "RED YELLOW GREEN CYAN BLUE MAGENTA WHITE GRAY SILVER WOOD")
        Console.WriteLine("OK pressed: " & Clr.OkToChangeColor & ", colour: " & Clr.ColorToChangeTo.ToString & _
            ", ACAD code: " & Clr.FindACAD_Color(Clr.ColorToChangeTo))

        ' A part of the sample catalog, then its price line for two options.
        Dim TempX As String = cCatalogReader.TmpFile, TempY As String = cCatalogReader.TmpFile
        cCatalogReader.GetCatalogReader("DEMO", "DESK-60", TempX, TempY)
        cCatalogReader.ReadCatalogTempFile(0, TempX, TempY, cCatalogReader.OptionCount(TempX), cCatalogReader.GTableCount(TempX))
        Console.WriteLine("PN: " & cCatalogReader.PN & ", PD: " & cCatalogReader.PD & ", PL: " & cCatalogReader.PL)
        For g As Integer = 1 To cCatalogReader.ON_G_Counter.Length - 1
            For i = 1 To cCatalogReader.ON_G_Counter(g)
                Console.WriteLine("  option " & cCatalogReader.ONs(g, i) & ": " & cCatalogReader.ODs(g, i) & " (" & cCatalogReader.OGs(g, i) & ")")
            Next
        Next
        cPriceLine.PriceLineInfo("DESK-60", "DEMO", "WAL|KNIFE EDGE", False)
        Dim Line As cPriceLineInfoStructure.PriceLine = cPriceLine.getPL()
        Console.WriteLine("Price line: " & Line.PD & ", " & Line.PL & ", options: " & Join(Line.ONs, ", "))

        ' Panel types to print from the project folder.
        Call New frmPrintSelection().ShowDialog()
        Console.WriteLine("Print: " & cPrint.bPrint & ", ticked: " & cPrint.SelectedListIndex)

        ' Replace or save as.
        Call New frmPrompt().ShowDialog()
        Console.WriteLine("Replace file: " & mDeclare.checkReplaceFile & ", cancelled: " & mDeclare.Cancel)

        Call New frmProjectExplorer().ShowDialog()

        ' About: closes on a click.
        mDeclare.ShowAsAbout = True
        Call New frmSplash().ShowDialog()
    End Sub
End Module
