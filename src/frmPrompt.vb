Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Public Class frmPrompt
    Private Sub cmdCancel_Click(sender As Object, e As System.EventArgs) Handles cmdCancel.Click
        mDeclare.Cancel = True : Me.Close()
    End Sub
    Private Sub cmdOK_Click(sender As Object, e As System.EventArgs) Handles cmdOK.Click
        mDeclare.Cancel = False : Me.Close()
    End Sub
    Private Sub frmPrompt_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' On cancel, checkReplaceFile keeps whatever value it had before.
        If mDeclare.Cancel = False Then
            If Me.optReplace.Checked = True Then
                ' save file
                mDeclare.checkReplaceFile = True
            Else
                mDeclare.checkReplaceFile = False
            End If

        End If

    End Sub

    Private Sub frmPrompt_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = mDeclare.IconIcon
        ' disable close button to the form
        Dim disable As New cDisableCloseButton
        ' With the close box disabled, the OK and Cancel handlers set mDeclare.Cancel before
        ' closing, and FormClosed then reads it.
        disable.DisableCloseButton(Me.Handle)
        ' Cancel closes the form only through its handler, so that mDeclare.Cancel is set before
        ' FormClosed reads it: under Mono a button's DialogResult closes a modal form first.
        Me.cmdCancel.DialogResult = DialogResult.None

    End Sub
End Class
