Public Class frmSplash
    Private Sub frmSplash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        If mDeclare.ShowAsAbout Then
            Close()
        End If
    End Sub
    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = mDeclare.IconIcon
        lblVersion.Text = mDeclare.strVersion
        lblCopyright.Text = mDeclare.strCopyright
        ' ShowAsAbout is read here only once, so it must be set before the form loads to pick the
        ' closing mode.
        If mDeclare.ShowAsAbout = False Then
            tmTimer.Enabled = True
        Else
            tmTimer.Enabled = False
        End If
    End Sub
    Private Sub tmTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmTimer.Tick
        Close()
    End Sub

    Private Sub picPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPicture.Click
        If mDeclare.ShowAsAbout Then
            Close()
        End If
    End Sub
End Class
