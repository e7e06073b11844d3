' Two buttons open support web pages in the default browser; each click handler swallows any
' exception from Process.Start, so a failed launch shows nothing to the user.
Imports System.Windows.Forms

Public Class QuaneVoSupportLinks
    Private Sub btnForgotPassword_Click(sender As System.Object, e As System.EventArgs) Handles btnForgotPassword.Click
        Try
            System.Diagnostics.Process.Start("http://www.provider.example/members/index.php?do=recover")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnLiveSupportLauncher_Click(sender As System.Object, e As System.EventArgs) Handles btnLiveSupportLauncher.Click
        Try
            System.Diagnostics.Process.Start("http://www.provider.example/support")
        Catch ex As Exception

        End Try
    End Sub

End Class
