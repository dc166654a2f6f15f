''' <summary>
''' Checks the catalog reader against the DEMO sample catalog and checks the price line built from a
''' part and a pipe-separated option string. For the reader, a part is fetched into two temp files
''' and read back into the reader's shared fields, whose option arrays are indexed by group and
''' position. Because each read overwrites those shared fields, every test asserts on them straight
''' after its own read. The UI collection keeps these tests from running in parallel with the other
''' UI-collection classes.
''' </summary>
<Collection("UI")>
Public Class CatalogTests

    ''' <summary>
    ''' Keeps the order the reader needs: GetCatalogReader fills X and Y, then OptionCount and
    ''' GTableCount are taken from X as arguments before ReadCatalogTempFile runs. The last assert
    ''' checks that both temp files are gone afterwards, so the part's data is left only in the
    ''' shared fields.
    ''' </summary>
    Private Shared Sub ReadPart(ByVal Part As String, Optional ByVal IsProjectSpec As Boolean = False)
        Dim X As String = cCatalogReader.TmpFile, Y As String = cCatalogReader.TmpFile
        cCatalogReader.GetCatalogReader("DEMO", Part, X, Y, IsProjectSpec)
        cCatalogReader.ReadCatalogTempFile(0, X, Y, cCatalogReader.OptionCount(X), cCatalogReader.GTableCount(X))
        Assert.False(IO.File.Exists(X) Or IO.File.Exists(Y))
    End Sub

    <Fact>
    Public Sub ReadsAPartWithItsOptionGroups()
        ReadPart("DESK-60")
        ' Every field is compared as a string, the price and weight included.
        Assert.Equal({"DESK-60", "Desk 60 inch", "450.00", "85", "1", "desk60.bmp", "Desks", "12.5"},
                     {cCatalogReader.PN, cCatalogReader.PD, cCatalogReader.PL, cCatalogReader.WT, cCatalogReader.PZ, cCatalogReader.IM, cCatalogReader.CG, cCatalogReader.VO})
        ' Index 0 of ON_G_Counter is unused; group 1 holds two options and group 2 one, so the
        ' (group, position) arrays below start at 1 in both indexes.
        Assert.Equal({0, 2, 1}, cCatalogReader.ON_G_Counter)
        ' POs, ONs, ODs, OGs and OLs share one (group, position) index; POs gives 2 here and 3 for
        ' group 2's first option, so it runs across groups rather than restarting in each.
        Assert.Equal({"2", "OAK", "Oak veneer", "Finish", "1"}, {cCatalogReader.POs(1, 2), cCatalogReader.ONs(1, 2), cCatalogReader.ODs(1, 2), cCatalogReader.OGs(1, 2), cCatalogReader.OLs(1, 2)})
        Assert.Equal({"3", "KNIFE EDGE", "Knife edge", "Edge", "2"}, {cCatalogReader.POs(2, 1), cCatalogReader.ONs(2, 1), cCatalogReader.ODs(2, 1), cCatalogReader.OGs(2, 1), cCatalogReader.OLs(2, 1)})
    End Sub

    <Fact>
    Public Sub OptionsWithoutAGroupLineGoIntoGroupOne()
        ' CHAIR-1 is read as a project spec, and its options are all counted in group 1, giving
        ' {0, 2}.
        ReadPart("CHAIR-1", True)
        Assert.Equal("Task chair", cCatalogReader.PD)
        Assert.Equal({0, 2}, cCatalogReader.ON_G_Counter)
        Assert.Equal("FAB2", cCatalogReader.ONs(1, 2))
    End Sub

    <Fact>
    Public Sub StringBuilderReadGoesThroughTheReader()
        Dim X As String = cCatalogReader.TmpFile, Y As String = cCatalogReader.TmpFile
        ' The StringBuilder overload takes the same four values wrapped and must write X the same
        ' way, with the PN line first; PANEL-48 has no options, so OptionCount reads 0.
        cCatalogReader.GetCatalogReaderStringBuilder(New Text.StringBuilder("DEMO"), New Text.StringBuilder("PANEL-48"), New Text.StringBuilder(X), New Text.StringBuilder(Y))
        Assert.Equal("PN=PANEL-48", IO.File.ReadAllLines(X)(0))
        Assert.Equal(0, cCatalogReader.OptionCount(X))
    End Sub

    <Fact>
    Public Sub UnknownPartLeavesTheTempFileEmpty()
        Dim X As String = cCatalogReader.TmpFile, Y As String = cCatalogReader.TmpFile
        ' X is filled first so the test shows that an unknown part empties the file rather than
        ' leaving the old line; both counts then read 0 from the empty file.
        IO.File.WriteAllText(X, "PN=OLD")
        cCatalogReader.GetCatalogReader("DEMO", "NO-SUCH-PART", X, Y)
        Assert.Equal(0, FileLen(X))
        Assert.Equal(0, cCatalogReader.OptionCount(X))
        Assert.Equal(0, cCatalogReader.GTableCount(X))
    End Sub

    <Fact>
    Public Sub WritesTheOptionLine()
        Dim Y As String = cCatalogReader.TmpFile
        cCatalogReader.WriteOptionToTempFile("WAL|OAK", Y)
        Assert.Equal("WAL|OAK", IO.File.ReadAllLines(Y)(0))
    End Sub

    <Fact>
    Public Sub PriceLineHoldsThePartAndTheChosenOptions()
        ' Two options are named, separated by a pipe; their descriptions, groups and levels come
        ' back in the same order, with ON_Count 2.
        cPriceLine.PriceLineInfo("DESK-60", "DEMO", "WAL|KNIFE EDGE", False)
        Dim Line As cPriceLineInfoStructure.PriceLine = cPriceLine.getPL()
        Assert.Equal("Desk 60 inch", Line.PD)
        Assert.Equal("450.00", Line.PL)
        Assert.Equal({"WAL", "KNIFE EDGE"}, Line.ONs)
        Assert.Equal({"Walnut veneer", "Knife edge"}, Line.ODs)
        Assert.Equal({"Finish", "Edge"}, Line.OGs)
        Assert.Equal({"1", "2"}, Line.OLs)
        Assert.Equal(2, Line.ON_Count)
    End Sub

    <Fact>
    Public Sub PriceLineWithoutOptionsIsEmpty()
        ' PANEL-48 has no options, and the line comes back with empty PD and PL and no options,
        ' even though WAL was passed.
        cPriceLine.PriceLineInfo("PANEL-48", "DEMO", "WAL", True)
        Dim Line As cPriceLineInfoStructure.PriceLine = cPriceLine.getPL()
        Assert.Equal("", Line.PD)
        Assert.Equal("", Line.PL)
        Assert.Equal(0, Line.ON_Count)
    End Sub

    <Fact>
    Public Sub OptionsAreCutAtTheQuestionMarks()
        ' Both arguments are changed in place: the string is cut before the first ?? and Count
        ' goes from 3 to 2.
        Dim Options As String = "A|B??C", Count As Integer = 3
        cPriceLine.OptionsPassIntoPriceLineInfo(Options, Count)
        Assert.Equal("A|B", Options)
        Assert.Equal(2, Count)
        ' With ?? at the very start nothing is cut, and Count keeps the 2 from the first call.
        Options = "??A"
        cPriceLine.OptionsPassIntoPriceLineInfo(Options, Count)
        Assert.Equal("??A", Options)
        Assert.Equal(2, Count)
    End Sub
End Class
