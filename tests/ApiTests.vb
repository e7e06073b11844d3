Public Class ApiTests

    <Fact>
    Public Sub WrongPasswordShowsInvalidAndConnectsNothing()
        ' A wrong password is expected to show the API's error text and "-" as expiry.
        SignInIsTurnedAway("member", "wrong-pass", "Invalid username or password.", "-")
    End Sub

    <Fact>
    Public Sub UnpaidAccountShowsItsPlanAndLeavesDnsAlone()
        ' A Basic plan with no days left is refused just like a bad password.
        SignInIsTurnedAway("trial", "trial-pass", "Basic", "0 Days")
    End Sub

    <Fact>
    Public Sub TooShortUsernameStartsNoSignInAndLeavesEnableInPlace()
        OnUiThread(Sub()
                       Dim main As frmMain = OpenMain()
                       Dim account As Label = Find(Of Label)(main, "lblAccountName")
                       Dim before As String = account.Text
                       ' A one-letter username is expected to be rejected before any request
                       ' starts, so the label and the Enable button stay as they were.
                       SignIn(main, "m", "member-pass")
                       Pause(500)
                       Assert.Equal(before, account.Text)
                       Assert.False(main.IsProcessing())
                       Assert.True(main.btnEnable.Visible AndAlso main.btnEnable.Enabled)
                       CloseMain(main)
                   End Sub)
    End Sub

    Private Sub SignInIsTurnedAway(username As String, password As String, accountText As String, expiryText As String)
        OnUiThread(Sub()
                       SaveSetup("Australia")
                       Dim before As String = CurrentDns().PrimaryDNS
                       Dim main As frmMain = OpenMain()
                       SignIn(main, username, password)
                       Dim account As Label = Find(Of Label)(main, "lblAccountName")
                       Dim expiry As Label = Find(Of Label)(main, "lblExpiry")
                       ' The labels change asynchronously, so the test polls until the account
                       ' text appears.
                       WaitFor(Function() account.Text = accountText)
                       Assert.Equal(expiryText, expiry.Text)
                       Assert.Equal({Color.OrangeRed, Color.OrangeRed}, {account.ForeColor, expiry.ForeColor})
                       Assert.False(main.Enabled)
                       Assert.Equal(before, CurrentDns().PrimaryDNS)
                       CloseMain(main)
                   End Sub)
    End Sub

    <Fact>
    Public Sub UpdateIsOfferedOnlyWhenThePublishedVersionIsNewer()
        Assert.False(New Update().RequiresUpdate())
        CallStandIn("test/version", "version", "1.2.0.0")
        Try
            Dim update As New Update()
            Assert.True(update.RequiresUpdate())
            Assert.Equal("1.2.0.0", update.UpdateVersion)
            Assert.StartsWith("https://", update.UpdateDownloadURL)
            Assert.EndsWith("_1.2.0.0.exe", update.UpdateDownloadURL)
            OnUiThread(Sub()
                           Dim message As String = Nothing
                           ' The update dialog is modal and blocks, so the handler is registered
                           ' first and a timer runs it once the window shows.
                           WhenOpen(Function(form) TypeOf form Is frmUpdateMessage,
                                    Sub(form)
                                        message = CType(form, frmUpdateMessage).lblMessage.Text
                                        CType(form, frmUpdateMessage).btnClose.PerformClick()
                                    End Sub)
                           ' Opening the main form triggers the update check, which shows the
                           ' dialog until the handler clicks Close.
                           CloseMain(OpenMain())
                           Assert.Equal("Version 1.2.0.0 is available.", message)
                       End Sub)
        Finally
            CallStandIn("test/version", "version", "1.0.0.0")
        End Try
    End Sub

    <Fact>
    Public Sub NoUpdateWhenTheApiCannotBeReached()
        ' A second AppDomain reads a copy of the config whose API address is a closed local port,
        ' so only that domain cannot reach the API.
        Dim setup As AppDomainSetup = AppDomain.CurrentDomain.SetupInformation
        Dim config As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(config, IO.File.ReadAllText(setup.ConfigurationFile).Replace(AppSettings.APILocationUrl, "http://127.0.0.1:1/"))
        setup.ConfigurationFile = config
        Dim unreachable As AppDomain = AppDomain.CreateDomain("unreachable", Nothing, setup)
        CallStandIn("test/version", "version", "1.2.0.0")
        Try
            ' Even with a newer version published, an unreachable API must report no update rather
            ' than throw.
            unreachable.DoCallBack(AddressOf CheckForUpdate)
            Assert.False(CBool(unreachable.GetData("RequiresUpdate")))
        Finally
            CallStandIn("test/version", "version", "1.0.0.0")
            AppDomain.Unload(unreachable)
            IO.File.Delete(config)
        End Try
    End Sub

    Private Shared Sub CheckForUpdate()
        ' The result crosses back to the test as AppDomain data, since this runs inside the other
        ' domain.
        AppDomain.CurrentDomain.SetData("RequiresUpdate", New Update().RequiresUpdate())
    End Sub

End Class
