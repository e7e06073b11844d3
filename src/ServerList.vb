Imports Newtonsoft.Json

''' <summary>
''' A list of servers that fills itself from the API's serverlist.php.
''' </summary>
Public Class ServerList
    Inherits List(Of ServerListServerDetail)

    Public Sub Load()
        Dim webClient As New Net.WebClient()
        webClient.Proxy = New Net.WebProxy()
        Dim result As String = webClient.DownloadString(AppSettings.APILocationUrl & "serverlist.php")
        webClient.Dispose()
        ' Entries are appended, not replacing what the list holds; the reply must be a JSON array
        ' of server objects.
        Me.AddRange(JsonConvert.DeserializeObject(Of List(Of ServerListServerDetail))(result))
    End Sub

End Class

Public Class ServerListServerDetail

    Public Property dns_name As String
    Public Property friendly_name As String
    Public Property dns_config As String

    ''' <summary>
    ''' dns_config holds one address, or two separated by a comma: the primary, then the secondary.
    ''' </summary>
    Public Function ToDNSEntry() As DnsEntry
        ' Splitting "x, y" gives "x" and " y", hence the Trim; a third address is ignored, and a
        ' Nothing dns_config throws here.
        Dim addresses As String() = dns_config.Split(","c)
        Dim entry As New DnsEntry()
        entry.PrimaryDNS = Trim(addresses(0))
        If addresses.Length > 1 Then
            entry.SecondaryDNS = Trim(addresses(1))
        End If
        Return entry
    End Function

End Class
