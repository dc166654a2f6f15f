' Lets the user choose which panel type files (*.pty) in the project folder to print and hands
' that choice to cPrint. On load, every .pty file name in the project path becomes a checkbox
' entry, and the entry matching cPrint.PanelTypeName is pre-checked, or the first entry if no name
' is set. OK requires at least one checked entry, then fills cPrint's selection fields and sets
' bPrint to True. Cancel sets bPrint to False, so callers read cPrint once the form has closed.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Public Class frmPrintSelection
    Private Sub frmPrintSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strFileName As String
        Dim I As Integer
        Me.Icon = mDeclare.IconIcon

        With Me.chklstPanelType
            ' Dir with a pattern starts a search and returns only the first matching file name,
            ' without its folder, or "" when nothing matches; Dir() with no argument continues the
            ' same search.
            strFileName = Dir(mDeclare.strTheProjectPath & "\*.pty")
            Do Until strFileName = ""
                .Items.Add(strFileName, False)

                ' Continue looking for more files.
                strFileName = Dir()
                Application.DoEvents()
            Loop
            ' Entries are file names, so ".pty" is appended before comparing: PanelTypeName "A"
            ' checks the entry "A.pty".
            For I = 0 To .Items.Count - 1
                If cPrint.PanelTypeName <> "" Then
                    If CStr(.Items(I)) = cPrint.PanelTypeName + ".pty" Then .SetItemChecked(I, True)
                Else
                    .SetItemChecked(0, True)
                End If
            Next I
        End With

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim bChecked As Boolean
        Dim ret As MsgBoxResult
        Dim I As Integer

        For I = 0 To Me.chklstPanelType.Items.Count - 1
            If Me.chklstPanelType.GetItemChecked(I) = True Then
                bChecked = True
                Exit For
            End If
        Next I

        If bChecked = False Then
            ' Choosing OK returns to the form so the user can select again; Cancel closes it
            ' without touching bPrint.
            ret = MsgBox("Please select panel type to print.", MsgBoxStyle.OkCancel, "Print panel type...")
            If ret = MsgBoxResult.Cancel Then
                Me.Visible = False : Me.Close()
            End If
            Return
        Else
            ' SelectedTypes is indexed by list position and unchecked positions stay Nothing. With
            ' three entries and only the last one checked, SelectedTypes(2) holds its name and
            ' SelectedListIndex ends at 1.
            ReDim cPrint.SelectedTypes(0 To Me.chklstPanelType.Items.Count - 1)
            cPrint.SelectedListIndex = 0
            With Me.chklstPanelType

                For I = 0 To .Items.Count - 1
                    If .GetItemCheckState(I) = CheckState.Checked Then
                        cPrint.SelectedListIndex = cPrint.SelectedListIndex + 1
                        cPrint.SelectedTypes(I) = .Items(I)

                    End If
                Next I

            End With
            ' TotalPanelType holds the highest list index rather than the count, so three entries
            ' give 2.
            cPrint.TotalPanelType = Me.chklstPanelType.Items.Count - 1
            cPrint.bPrint = True
            Me.Visible = False : Me.Close()
        End If

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        cPrint.bPrint = False
        Me.Visible = False : Me.Close()
        Return
    End Sub

    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click
        Dim I As Integer

        For I = 0 To Me.chklstPanelType.Items.Count - 1
            Me.chklstPanelType.SetItemChecked(I, False)
        Next I

    End Sub

    Private Sub btnCheckAll_Click(sender As System.Object, e As System.EventArgs) Handles btnCheckAll.Click
        Dim I As Integer

        For I = 0 To Me.chklstPanelType.Items.Count - 1
            Me.chklstPanelType.SetItemChecked(I, True)
        Next I

    End Sub

End Class
