''' <summary>
''' Changes an adapter's DNS servers by starting netsh and treating exit code 0 as success. The
''' two-address SetDNS first replaces the list with the primary as a static address. Only if that
''' succeeded and a secondary is given does it add the secondary at index 2, so a failed first step
''' returns False without a second call. SetDNSToDHCP hands the list back to DHCP. Adapter names are
''' quoted inside the argument string, addresses are not.
''' </summary>
Public Class NetShHelper

    Public Shared Function SetDNS(setting As DnsSetting, entry As DnsEntry) As Boolean
        Return SetDNS(setting.Adapter.Name, entry.PrimaryDNS, entry.SecondaryDNS)
    End Function

    Public Shared Function SetDNS(adapterName As String, primary As String, secondary As String) As Boolean
        Dim result As Boolean = Run("interface ip set dns name=""" & adapterName & """ source=static addr=" & primary)
        If result AndAlso Not String.IsNullOrEmpty(secondary) Then
            result = Run("interface ip add dns name=""" & adapterName & """ addr=" & secondary & " index=2")
        End If
        Return result
    End Function

    Public Shared Function SetDNSToDHCP(adapterName As String) As Boolean
        Return Run("interface ip set dns name=""" & adapterName & """ source=dhcp")
    End Function

    ''' <summary>
    ''' Runs netsh with the arguments and returns True when it exits with 0.
    ''' </summary>
    Friend Shared Function Run(arguments As String, Optional ByRef output As String = Nothing) As Boolean
        Dim startInfo As New ProcessStartInfo("netsh", arguments)
        startInfo.UseShellExecute = False
        startInfo.CreateNoWindow = True
        startInfo.RedirectStandardOutput = True
        Using netsh As Process = Process.Start(startInfo)
            output = netsh.StandardOutput.ReadToEnd()
            netsh.WaitForExit()
            Return netsh.ExitCode = 0
        End Using
    End Function

End Class
