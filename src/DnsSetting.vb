Imports System.Text.RegularExpressions

Public Class DnsSetting

    Public Property Adapter As NetworkAdapter
    Public Property Entry As DnsEntry

    ''' <summary>
    ''' Reads the adapter's current DNS servers from netsh: the first IPv4 address is the primary,
    ''' the second the secondary.
    ''' </summary>
    Public Sub New(adapter As NetworkAdapter)
        Me.Adapter = adapter
        Me.Entry = New DnsEntry()

        Dim output As String = ""
        NetShHelper.Run("interface ip show dns name=""" & adapter.Name & """", output)
        Dim addresses As MatchCollection = Regex.Matches(output, "\b\d{1,3}(\.\d{1,3}){3}\b")
        If addresses.Count > 0 Then
            Me.Entry.PrimaryDNS = addresses(0).Value
        End If
        If addresses.Count > 1 Then
            Me.Entry.SecondaryDNS = addresses(1).Value
        End If
    End Sub

End Class
