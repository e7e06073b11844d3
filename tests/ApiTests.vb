Public Class ApiTests

    <Fact>
    Public Sub WrongPasswordShowsInvalidAndConnectsNothing()
        OnUiThread(Sub()
                       SaveSetup("Australia")
                       Dim main As frmMain = OpenMain()
                       SignIn(main, "member", "wrong-pass")
                       Dim account As Label = Find(Of Label)(main, "lblAccountName")
                       WaitFor(Function() account.Text = "Invalid username or password.")
                       Assert.Equal(Color.OrangeRed, account.ForeColor)
                       Assert.False(main.Enabled)
                       Assert.Equal("10.255.255.53", CurrentDns().PrimaryDNS)
                       CloseMain(main)
                   End Sub)
    End Sub

    <Fact>
    Public Sub UnpaidAccountShowsItsPlanAndLeavesDnsAlone()
        OnUiThread(Sub()
                       SaveSetup("Australia")
                       Dim before As String = CurrentDns().PrimaryDNS
                       Dim main As frmMain = OpenMain()
                       SignIn(main, "trial", "trial-pass")
                       Dim account As Label = Find(Of Label)(main, "lblAccountName")
                       WaitFor(Function() account.Text = "Basic")
                       Assert.Equal("0 Days", Find(Of Label)(main, "lblExpiry").Text)
                       Assert.Equal(Color.OrangeRed, account.ForeColor)
                       Assert.False(main.Enabled)
                       Assert.Equal(before, CurrentDns().PrimaryDNS)
                       CloseMain(main)
                   End Sub)
    End Sub

End Class
