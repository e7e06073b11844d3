Imports System.Net.NetworkInformation
Imports Microsoft.Win32

Public Class NetworkConfigurator

    Public Shared Function AdapterList() As List(Of NetworkAdapter)
        Dim adapters As New List(Of NetworkAdapter)
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            ' Every interface but loopback is kept, in the order the system reports them,
            ' including ones that are down.
            If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                adapters.Add(New NetworkAdapter() With {.Id = nic.Id, .Name = nic.Name})
            End If
        Next
        Return adapters
    End Function

    Public Shared Function GetAdapterById(id As String) As NetworkAdapter
        ' Enumerates the interfaces again on each call and returns Nothing when no adapter has
        ' that Id.
        Return AdapterList().Find(Function(adapter) adapter.Id = id)
    End Function

    ''' <summary>
    ''' Writes the adapter's static DNS list to its TCP/IP interface key in the registry.
    ''' </summary>
    Public Shared Sub SetDNS(setting As DnsSetting, entry As DnsEntry)
        ' For example, "a" and "b" give "a,b"; with no secondary only the primary is written.
        Dim nameServer As String = entry.PrimaryDNS
        If entry.HasSecondary Then
            nameServer &= "," & entry.SecondaryDNS
        End If
        ' Writing under HKEY_LOCAL_MACHINE needs administrator rights, and CreateSubKey throws
        ' without them.
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey("SYSTEM\CurrentControlSet\Services\Tcpip\Parameters\Interfaces\" & setting.Adapter.Id)
            key.SetValue("NameServer", nameServer)
        End Using
    End Sub

End Class
