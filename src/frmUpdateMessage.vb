''' <summary>
''' Dialog announcing a newer version: the ShowDialog overload sets the message and keeps the link,
''' and the download button opens that link, ignores any failure and closes.
''' </summary>
Public Class frmUpdateMessage

    Private Property DownloadUrl As String

    Public Overloads Function ShowDialog(version As String, downloadUrl As String) As DialogResult
        lblMessage.Text = "Version " & version & " is available."
        Me.DownloadUrl = downloadUrl
        Return MyBase.ShowDialog()
    End Function

    Private Sub btnDownload_Click(sender As System.Object, e As System.EventArgs) Handles btnDownload.Click
        Try
            System.Diagnostics.Process.Start(Me.DownloadUrl)
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub

End Class
