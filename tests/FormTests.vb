''' <summary>
''' Drives the print selection, replace-or-save-as prompt, project explorer and splash forms with
''' timed steps, then checks the shared fields each leaves in cPrint and mDeclare. ProjectFolder
''' builds a fresh folder holding three .pty files and one text file, and strTheProjectPath points
''' the forms at it. An external program is replaced by a recorder script placed first on PATH, so
''' the test can read what the form passed it.
''' </summary>
<Collection("UI")>
Public Class FormTests

    Private Shared Function ProjectFolder() As String
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
        IO.Directory.CreateDirectory(Folder)
        For Each Name As String In {"a.pty", "b.pty", "c.pty", "notes.txt"}
            IO.File.WriteAllText(IO.Path.Combine(Folder, Name), "")
        Next
        Return Folder
    End Function

    Private Shared Function Selection() As frmPrintSelection
        Return OpenForm(Of frmPrintSelection)()
    End Function

    <Fact>
    Public Sub PrintSelectionListsThePanelTypesAndPrintsTheTicked()
        mDeclare.strTheProjectPath = ProjectFolder()
        ' With no panel type name preset, only the first item starts ticked.
        cPrint.PanelTypeName = ""
        cPrint.bPrint = False
        Steps(Sub()
                  ' The items are sorted before comparing, so the list order is not tested;
                  ' notes.txt is not listed.
                  Assert.Equal({"a.pty", "b.pty", "c.pty"}, Selection.chklstPanelType.Items.Cast(Of String).OrderBy(Function(s) s))
                  Assert.Equal({0}, Selection.chklstPanelType.CheckedIndices.Cast(Of Integer))
                  Selection.btnCheckAll.PerformClick()
              End Sub,
              Sub() Selection.btnOK.PerformClick())
        Call New frmPrintSelection().ShowDialog()
        Done()
        Assert.True(cPrint.bPrint)
        ' With all three ticked, SelectedListIndex counts them as 3, while TotalPanelType is 2,
        ' one below the number listed.
        Assert.Equal(3, cPrint.SelectedListIndex)
        Assert.Equal(2, cPrint.TotalPanelType)
        Assert.Equal({"a.pty", "b.pty", "c.pty"}, cPrint.SelectedTypes.OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub PrintSelectionAsksWhenNoneIsTickedAndCancelStopsPrinting()
        Dim Caption As String = Nothing
        mDeclare.strTheProjectPath = ProjectFolder()
        ' A name without its extension is enough to start b.pty ticked.
        cPrint.PanelTypeName = "b"
        cPrint.bPrint = True
        Steps(Sub()
                  Assert.Equal({"b.pty"}, Selection.chklstPanelType.CheckedItems.Cast(Of String))
                  ' Reset unticks everything, so OK finds nothing ticked and asks; the dialog
                  ' stays open after the box until Cancel, which turns bPrint from True to False.
                  Selection.btnReset.PerformClick()
                  Selection.btnOK.PerformClick()
              End Sub,
              Sub() Caption = Answer(DialogResult.OK),
              Sub() Selection.btnCancel.PerformClick())
        Call New frmPrintSelection().ShowDialog()
        Done()
        Assert.Equal("Print panel type...", Caption)
        Assert.False(cPrint.bPrint)
    End Sub

    ''' <summary>
    ''' The prompt has no close box, so it can end only through OK or Cancel.
    ''' </summary>
    Private Shared Sub Prompt(ByVal ChooseSaveAs As Boolean, ByVal PressCancel As Boolean)
        Steps(Sub()
                  Dim Form As frmPrompt = OpenForm(Of frmPrompt)()
                  Assert.False(Form.ControlBox)
                  Form.optSaveAs.Checked = ChooseSaveAs
                  If PressCancel Then Form.cmdCancel.PerformClick() Else Form.cmdOK.PerformClick()
              End Sub)
        Call New frmPrompt().ShowDialog()
        Done()
    End Sub

    <Fact>
    Public Sub PromptAnswersReplaceSaveAsOrCancel()
        Prompt(False, False)
        Assert.True(mDeclare.checkReplaceFile)
        Assert.False(mDeclare.Cancel)
        Prompt(True, False)
        Assert.False(mDeclare.checkReplaceFile)
        ' checkReplaceFile is set True before the cancelled prompt, so the last assert shows that
        ' Cancel leaves it as it was even with Save as chosen.
        mDeclare.checkReplaceFile = True
        Prompt(True, True)
        Assert.True(mDeclare.Cancel)
        Assert.True(mDeclare.checkReplaceFile)
    End Sub

    <Fact>
    Public Sub ProjectFolderOpensInExplorerAndCloses()
        Dim Received As String = IO.Path.GetTempFileName
        Dim Before As String = Environment.GetEnvironmentVariable("PATH")
        ' A recorder named explorer.exe goes first on PATH, so a left MouseDown on the path label
        ' runs it with the folder as its first argument.
        Environment.SetEnvironmentVariable("PATH", Recorder("explorer.exe", Received) & ":" & Before)
        mDeclare.strTheProjectPath = ProjectFolder()
        Dim Form As New frmProjectExplorer
        Steps(Sub()
                  Assert.Equal(mDeclare.strTheProjectPath, Form.lblProjectPath.Text)
                  Raise(Form.lblProjectPath, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
              End Sub)
        Form.ShowDialog()
        ' PATH is restored as soon as the dialog closes, before any assert can fail.
        Environment.SetEnvironmentVariable("PATH", Before)
        Done()
        Assert.False(Form.Visible)
        Assert.Equal(mDeclare.strTheProjectPath, Recorded(Received))
    End Sub

    <Fact>
    Public Sub SplashShowsVersionAndClosesAfterTwoSeconds()
        mDeclare.strVersion = "Version: 9.9"
        mDeclare.strCopyright = "Copyright test"
        mDeclare.ShowAsAbout = False
        Dim Form As New frmSplash
        Steps(Sub()
                  Assert.Equal("Version: 9.9", Form.lblVersion.Text)
                  Assert.Equal("Copyright test", Form.lblCopyright.Text)
              End Sub)
        ' Timing starts just before ShowDialog; 1900 to 5000 ms leaves room for timer slack around
        ' the two-second close.
        Dim Clock As Stopwatch = Stopwatch.StartNew
        Form.ShowDialog()
        Done()
        Assert.InRange(Clock.ElapsedMilliseconds, 1900, 5000)
    End Sub

    <Fact>
    Public Sub AboutStaysUntilClicked()
        mDeclare.ShowAsAbout = True
        Dim Form As New frmSplash
        ' The step comes at 2.5 s, past the splash delay, so a form still visible then shows that
        ' About mode does not close by itself; the click closes it.
        StepsEvery(2500, Sub()
                             Assert.True(Form.Visible)
                             Raise(Form.picPicture, "Click")
                         End Sub)
        Form.ShowDialog()
        Done()
        Assert.False(Form.Visible)
    End Sub
End Class
