''' <summary>
''' Fetches a version text file from the configured API location and reports whether it names a
''' newer version than the running application; only on a true result does RequiresUpdate fill
''' UpdateVersion and build UpdateDownloadURL from that text, so read those properties after a true
''' result.
''' </summary>
Public Class Update

    Public Property UpdateVersion As String = ""
    Public Property UpdateDownloadURL As String = ""

    Public Function RequiresUpdate() As Boolean
        Dim ResultDownload As String = "False"
        Try
            Dim webClient As New Net.WebClient()
            Dim url As String = AppSettings.APILocationUrl & "version_dns.txt"
            webClient.Proxy = New Net.WebProxy()
            ResultDownload = webClient.DownloadString(url)
            webClient.Dispose()
        Catch ex As Net.WebException
            ResultDownload = "False"
            Return False
        End Try

        ' Line breaks and spaces are removed so text such as "1.2.3" followed by a line break
        ' parses as a Version; unparseable text throws and the Catch below reports no update.
        ResultDownload = ResultDownload.Replace(vbCr, "")
        ResultDownload = ResultDownload.Replace(vbLf, "")
        ResultDownload = Trim(ResultDownload.Replace(" ", ""))

        Try
            Dim webver As New Version(ResultDownload)
            If My.Application.Info.Version < webver Then
                Me.UpdateVersion = ResultDownload
                Me.UpdateDownloadURL = "https://downloads.example/files/Smarter_DNS_" & Me.UpdateVersion & ".exe"
                Return True
            ElseIf My.Application.Info.Version >= webver Then
                Return False
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
