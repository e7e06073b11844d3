Imports Microsoft.Win32

Public Class NetworkTests

    ''' <summary>
    ''' Mimics a first run with one static DNS address and IsSetup cleared. The settings window must
    ''' preselect the saved country and adapter and list every adapter. Saving must store the new
    ''' country and mark setup done.
    ''' </summary>
    <Fact>
    Public Sub SettingsWindowPreselectsAndSavesAdapterDnsAndCountry()
        OnUiThread(Sub()
                       SaveSetup("Germany")
                       ' An empty secondary makes SetDNS set only the primary.
                       NetShHelper.SetDNS(Adapter().Name, "192.0.2.50", "")
                       ' Cleared so the final check can see that saving sets it back to True.
                       Global.RalleRa.My.MySettings.Default.IsSetup = False
                       Global.RalleRa.My.MySettings.Default.Save()
                       Dim main As frmMain = OpenMain()
                       Dim shown As String() = Nothing
                       WhenOpen(Function(form) TypeOf form Is frmSettings,
                                Sub(form)
                                    Dim settings As frmSettings = CType(form, frmSettings)
                                    ' Captured before any change, so these show what the window
                                    ' preselected.
                                    shown = {settings.lstLocation.Text, settings.lstAdapter.Text, settings.lstAdapter.Items.Count.ToString()}
                                    settings.lstLocation.SelectedItem = "United Kingdom"
                                    Click(settings.btnSaveAndClose)
                                End Sub)
                       Click(main.btnSettings)
                       Assert.Equal({"Germany", Adapter().Name, NetworkConfigurator.AdapterList().Count.ToString()}, shown)
                       With Global.RalleRa.My.MySettings.Default
                           ' Both saved original addresses are expected to equal the one address
                           ' set above, even though no secondary was configured.
                           Assert.Equal({"United Kingdom", Adapter().Name, Adapter().Id, "192.0.2.50", "192.0.2.50", "True"},
                                        { .Country, .DefaultAdapter, .DefaultAdapterId, .OriginalPrimaryDNS, .OriginalSecondaryDNS, .IsSetup.ToString()})
                       End With
                       CloseMain(main)
                   End Sub)
    End Sub

    ''' <summary>
    ''' The Google button is expected to point the saved adapter at Google's two public resolvers at
    ''' once, and the DHCP button to hand it back to DHCP.
    ''' </summary>
    <Fact>
    Public Sub ResetButtonsPointTheSelectedAdapterAtGoogleOrDhcp()
        OnUiThread(Sub()
                       SaveSetup("Australia")
                       ' SaveSetup has just switched to DHCP, so this records DHCP's primary for
                       ' the last check.
                       Dim dhcp As DnsEntry = CurrentDns()
                       Dim google As DnsEntry = Nothing
                       Dim main As frmMain = OpenMain()
                       WhenOpen(Function(form) TypeOf form Is frmSettings,
                                Sub(form)
                                    Dim settings As frmSettings = CType(form, frmSettings)
                                    Click(settings.btnResetGoogle)
                                    google = CurrentDns()
                                    Click(settings.btnResetDHCP)
                                    Click(settings.btnWindowExit)
                                End Sub)
                       Click(main.btnSettings)
                       Assert.Equal({"8.8.8.8", "8.8.4.4"}, {google.PrimaryDNS, google.SecondaryDNS})
                       Assert.Equal(dhcp.PrimaryDNS, CurrentDns().PrimaryDNS)
                       CloseMain(main)
                   End Sub)
    End Sub

    ''' <summary>
    ''' A paid member gets the Australia server's addresses and full account labels. A second Enable
    ''' click then disconnects and restores the earlier primary.
    ''' </summary>
    <Fact>
    Public Sub EnableForAPaidAccountThenDisableRestoresTheDns()
        OnUiThread(Sub()
                       Dim original As DnsEntry = Nothing
                       Dim main As frmMain = EnablePaid(original)
                       Assert.Equal({"198.51.100.20", "198.51.100.21"}, {CurrentDns().PrimaryDNS, CurrentDns().SecondaryDNS})
                       Assert.Equal("Australia", Find(Of Label)(main, "lblServerName").Text)
                       Assert.Equal("Premium", Find(Of Label)(main, "lblAccountName").Text)
                       Assert.Equal("30 Days", Find(Of Label)(main, "lblExpiry").Text)
                       Assert.Equal(Color.Black, Find(Of Label)(main, "lblAccountName").ForeColor)

                       Dim caption As String = Nothing
                       ' Any window other than main is closed as soon as it appears, after its
                       ' caption is read.
                       WhenOpen(Function(form) form IsNot main, Sub(form)
                                                                    caption = form.Text
                                                                    form.Close()
                                                                End Sub)
                       Click(main.btnSettings)
                       Assert.Equal("Smarter DNS", caption)

                       ' A second Enable click disconnects, so the form turns disabled and the DNS
                       ' returns to the pre-sign-in primary.
                       Click(main.btnEnable)
                       WaitFor(Function() Not main.Enabled AndAlso Not main.IsProcessing())
                       Assert.Equal(original.PrimaryDNS, CurrentDns().PrimaryDNS)
                       CloseMain(main)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Both ways out, closing and clicking Exit, must restore the DNS; a last window without the
    ''' cancel handler must really close and be disposed.
    ''' </summary>
    <Fact>
    Public Sub ClosingOrExitingWhileEnabledRestoresTheDns()
        OnUiThread(Sub()
                       For Each leave As Action(Of frmMain) In {Sub(main As frmMain) main.Close(), Sub(main As frmMain) Click(main.btnExit)}
                           Dim original As DnsEntry = Nothing
                           Dim main As frmMain = EnablePaid(original)
                           ' The window stays, so that Mono's message loop and the program's threads carry on.
                           AddHandler main.FormClosing, Sub(sender, e) e.Cancel = True
                           ' The form is expected to disconnect even though the close itself is
                           ' cancelled.
                           leave(main)
                           Assert.False(main.Enabled)
                           Assert.Equal(original.PrimaryDNS, CurrentDns().PrimaryDNS)
                           CloseMain(main)
                       Next
                       ' No original is needed here; this pass only checks disposal.
                       Dim closed As frmMain = EnablePaid(Nothing)
                       closed.Close()
                       Pause(1500)
                       Assert.True(closed.IsDisposed)
                   End Sub)
    End Sub

    ''' <summary>
    ''' A server address netsh refuses is expected to leave the status at Not Connected and netsh's
    ''' primary unchanged, while the DNS list is written to the registry.
    ''' </summary>
    <Fact>
    Public Sub RefusedDnsChangeFallsBackToTheRegistryAndShowsNotConnected()
        OnUiThread(Sub()
                       Dim original As DnsEntry = Nothing
                       Dim main As frmMain = OpenForPaidAccount(original)
                       ' Index 1 is Australia in the downloaded order, so its primary becomes one
                       ' netsh rejects.
                       main.ServerList(1).dns_config = "not-an-address"
                       SignIn(main, "member", "member-pass")
                       WaitFor(Function() main.Enabled AndAlso Not main.IsProcessing())
                       Assert.Equal("Not Connected", Find(Of Label)(main, "lblConnectionStatus").Text)
                       Assert.Equal(original.PrimaryDNS, CurrentDns().PrimaryDNS)
                       Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\Tcpip\Parameters\Interfaces\" & Adapter().Id)
                           ' The registry value keeps the bad primary, a comma and the entry's
                           ' untouched secondary.
                           Assert.Equal("not-an-address,203.0.113.3", key.GetValue("NameServer"))
                       End Using
                       CloseMain(main)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Neither an unknown adapter Id nor a server with no dns_config may leave the form stuck. When
    ''' netsh cannot start during disconnect, the form stays enabled with Enable shown again.
    ''' </summary>
    <Fact>
    Public Sub FailedConnectOrRestoreLeavesEnableReadyForAnotherTry()
        OnUiThread(Sub()
                       Dim original As DnsEntry = Nothing
                       Dim main As frmMain = OpenForPaidAccount(original)
                       Global.RalleRa.My.MySettings.Default.DefaultAdapterId = "gone"
                       SignIn(main, "member", "member-pass")
                       WaitFor(Function() Not main.IsProcessing() AndAlso main.btnEnable.Visible)
                       Assert.False(main.Enabled)
                       Global.RalleRa.My.MySettings.Default.DefaultAdapterId = Adapter().Id
                       ' With dns_config Nothing, ToDNSEntry cannot split it, so this attempt is
                       ' expected to fail too.
                       main.ServerList(1).dns_config = Nothing
                       Click(main.btnEnable)
                       WaitFor(Function() Not main.IsProcessing() AndAlso main.btnEnable.Visible)
                       Assert.False(main.Enabled)
                       CloseMain(main)

                       main = EnablePaid(original)
                       Dim path As String = Environment.GetEnvironmentVariable("PATH")
                       ' netsh can't be started
                       Environment.SetEnvironmentVariable("PATH", "/usr/bin:/bin")
                       Try
                           ' With netsh missing from PATH, the restore attempt cannot run, so the
                           ' form must stay enabled.
                           Click(main.btnEnable)
                           WaitFor(Function() Not main.IsProcessing() AndAlso main.btnEnable.Visible)
                           Assert.True(main.Enabled)
                       Finally
                           ' Restored even if an assertion fails, so later tests can start netsh.
                           Environment.SetEnvironmentVariable("PATH", path)
                       End Try
                       CloseMain(main)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Waits until the status reads Connected and all work is done; original receives the DNS read
    ''' before sign-in.
    ''' </summary>
    Private Function EnablePaid(ByRef original As DnsEntry) As frmMain
        Dim main As frmMain = OpenForPaidAccount(original)
        SignIn(main, "member", "member-pass")
        WaitFor(Function() Find(Of Label)(main, "lblConnectionStatus").Text = "Connected" AndAlso Not main.IsProcessing())
        Assert.True(main.Enabled)
        Return main
    End Function

    ''' <summary>
    ''' Australia saved on the adapter, the member marked paid, and the window open with the downloaded servers.
    ''' </summary>
    Private Function OpenForPaidAccount(ByRef original As DnsEntry) As frmMain
        SaveSetup("Australia")
        CallStandIn("test/paid", "days", "30")
        ' Read after SaveSetup, so these are the addresses DHCP gives.
        original = CurrentDns()
        Dim main As frmMain = OpenMain()
        ' The list reaches four entries once the downloaded servers replace the built-in ones.
        WaitFor(Function() main.ServerList.Count = 4)
        Return main
    End Function

End Class
