' Shows the project folder path as a label that turns blue under the mouse and black again when
' the mouse leaves. Pressing the label opens that folder in Windows Explorer and closes the form.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Public Class frmProjectExplorer

    Private Sub lblProjectPath_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblProjectPath.MouseMove

        Me.lblProjectPath.ForeColor = Color.Blue

    End Sub

    Private Sub lblProjectPath_MouseLeave(sender As Object, e As System.EventArgs) Handles lblProjectPath.MouseLeave

        Me.lblProjectPath.ForeColor = Color.Black

    End Sub

    Private Sub frmProjectExplorer_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = mDeclare.IconIcon
        Me.lblProjectPath.Text = mDeclare.strTheProjectPath
        ' Width is taken from the label after its text is set, with 20 pixels added beyond the
        ' label.
        Me.Width = Me.lblProjectPath.Width + 20

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub lblProjectPath_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblProjectPath.MouseDown

        ' The folder path is passed as the argument to explorer.exe.
        System.Diagnostics.Process.Start("explorer.exe", mDeclare.strTheProjectPath)
        Me.Close()

    End Sub

End Class
