''' <summary>
''' Checks startup. With saved setup and credentials, the main form fills the username, picks the
''' saved adapter and finishes all work. The downloaded list of four countries, in a fixed order,
''' replaces the built-in entries.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartRunsLoadToTheEndWithSavedSettings()
        OnUiThread(Sub()
                       SaveSetup("Australia")
                       Dim saved As New Settings()
                       saved.Username = "member"
                       saved.Password = "member-pass"
                       Dim main As frmMain = OpenMain()
                       Assert.Equal("member", Find(Of TextBox)(main, "txtUsername").Text)
                       ' Compared by Id, the value SaveSetup stored as DefaultAdapterId.
                       Assert.Equal(Adapter().Id, main.DnsSetting.Adapter.Id)
                       Assert.False(main.IsProcessing())
                       CloseMain(main)
                   End Sub)
    End Sub

    <Fact>
    Public Sub DownloadedServerListReplacesTheBuiltInEntries()
        OnUiThread(Sub()
                       Dim main As frmMain = OpenMain()
                       WaitFor(Function() main.ServerList.Count = 4)
                       ' The order matters: other tests take index 1 as Australia.
                       Assert.Equal({"United States", "Australia", "United Kingdom", "Germany"}, main.ServerList.ConvertAll(Function(server) server.friendly_name))
                       CloseMain(main)
                   End Sub)
    End Sub

End Class
