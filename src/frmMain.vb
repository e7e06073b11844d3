' A window that signs a user in, checks their membership, and then points one network adapter at
' the DNS servers of a chosen server entry, putting the adapter's earlier DNS entry back on
' disable or exit. Load fills a two-entry fallback server list, restores saved credentials, starts
' a background refresh of the server list and captures the adapter's current DNS entry through
' Setup. The Enable button either authenticates on AuthenticationWorker, whose completion handler
' starts Connect on a foreground thread, or starts Disconnect. A processing flag, read and written
' behind memory barriers, blocks re-entry while a thread runs. Worker threads marshal UI changes
' with Invoke and finish through RefreshInterface.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Newtonsoft.Json

Public Class frmMain
    ''' <summary>
    ''' Snapshot of the adapter's DNS entry taken by Setup and again by Connect just before the
    ''' change. Disconnect writes it back only when both it and DnsSetting are set.
    ''' </summary>
    Public Property OriginalDnsEntry As DnsEntry
    ''' <summary>
    ''' Holds the applied entry after Connect and the original entry after Disconnect.
    ''' </summary>
    Public Property CurrentDnsEntry As DnsEntry

    Public Property DefaultAdapterId As String

    ''' <summary>
    ''' Wraps the chosen adapter and is the target passed to both NetShHelper.SetDNS and
    ''' NetworkConfigurator.SetDNS.
    ''' </summary>
    Public Property DnsSetting As DnsSetting

    ''' <summary>
    ''' Declared on the form, this hides the inherited Control.Enabled, so Me.Enabled here tracks
    ''' whether the replacement DNS entry is applied and does not disable the form's controls.
    ''' TryEnable, RefreshInterface and the Settings button all branch on it.
    ''' </summary>
    Public Property Enabled As Boolean
    Public Property EnabledDtm As Date?


    ''' <summary>
    ''' Set by the authentication completion handler. RefreshInterface reads Membership and daysleft
    ''' from it when Enabled is True.
    ''' </summary>
    Public Property Membership As MembershipResponseData
    ''' <summary>
    ''' Connect picks from this list by friendly_name and falls back to index 0. Load seeds two
    ''' entries, and GetServerListThread replaces the contents only when loading succeeds.
    ''' </summary>
    Public Property ServerList As New List(Of ServerListServerDetail)


    ''' <summary>
    ''' DoWork runs on a pool thread; RunWorkerCompleted is raised back on the UI thread because
    ''' RunWorkerAsync is called from it. Calling RunWorkerAsync while it is still busy throws
    ''' InvalidOperationException, which the catch in TryEnable swallows.
    ''' </summary>
    Public WithEvents AuthenticationWorker As New BackgroundWorker()


    ''' <summary>
    ''' Disconnect runs first so the adapter gets its original DNS entry back before the process
    ''' ends; any error is ignored so the exit still happens. Application.Exit then raises
    ''' FormClosing, whose second Disconnect finds Enabled already False and only resets the flag
    ''' and interface.
    ''' </summary>
    Public Sub GracefullExit()
        Try
            Disconnect()
        Catch ex As Exception

        End Try

        Application.Exit()
    End Sub


    ''' <summary>
    ''' Checked in Load because changing an adapter's DNS servers needs administrator rights.
    ''' </summary>
    <DllImport("shell32.dll")>
    Public Shared Function IsUserAnAdmin() As Boolean
    End Function
    Private Sub btnWindowMin_Click(sender As Object, e As EventArgs) Handles btnWindowMin.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnWindowExit_Click(sender As Object, e As EventArgs) Handles btnWindowExit.Click
        Try
            GracefullExit()
            System.Windows.Forms.Application.Exit()
        Catch ex As Exception
            System.Windows.Forms.Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Releasing the picture box's mouse capture first lets the message built with the form's own
    ''' handle be handled by the form's default window procedure instead of the picture box.
    ''' </summary>
    Private Sub PictureBox1_Down(sender As Object, e As EventArgs) Handles PictureBox1.MouseDown
        PictureBox1.Capture = False
        Dim msg As Message
        msg = Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero)
        Me.DefWndProc(msg)
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Try
            GracefullExit()
        Catch ex As Exception
            System.Windows.Forms.Application.Exit()
        End Try
    End Sub

    Private Sub btnEnable_Click(sender As Object, e As EventArgs) Handles btnEnable.Click
        TryEnable()
    End Sub


    ''' <summary>
    ''' Toggles between connecting and disconnecting, but only while no Connect or Disconnect is
    ''' running. When disabled, it runs Setup, hides the panels, shows the loading picture and
    ''' starts authentication. When enabled, it starts Disconnect on its own thread so the DNS write
    ''' and its 500 ms wait do not block the UI thread.
    ''' </summary>
    Public Sub TryEnable()
        Try

            If IsProcessing() = False Then
                btnEnable.Enabled = False
                btnEnable.Hide()

                ' The image is first set from the current state; each branch below then overwrites
                ' it as its outcome needs.
                If (Me.Enabled) Then
                    btnEnable.BackgroundImage = My.Resources.Resources.enable

                Else
                    btnEnable.BackgroundImage = My.Resources.Resources.disable

                End If


                If Me.Enabled = False Then

                    ' Each field needs at least two characters; for example, "ab" passes and "a"
                    ' sends control to the Else branch, which just shows the Enable button again.
                    If txtPassword.Text.Length > 1 AndAlso txtUsername.Text.Length > 1 Then
                        Setup()

                        If Me.ServerList Is Nothing Then
                            GetServerListThread()
                        End If


                        pnlAccountDetails.Hide()
                        pnlConnectionDetails.Hide()

                        btnEnable.Enabled = False
                        btnEnable.Hide()
                        picLoading.Show()
                        ' Pumping messages here lets the loading picture paint before the worker
                        ' starts.
                        Application.DoEvents()
                        lblStatus.Text = "Authenticating"
                        lblStatus.Show()
                        ' The request object reaches DoWork as e.Argument and comes back to the
                        ' completion handler as e.Result.
                        AuthenticationWorker.RunWorkerAsync(New AuthenticationRequest(txtUsername.Text, txtPassword.Text))

                    Else
                        btnEnable.BackgroundImage = My.Resources.Resources.enable
                        btnEnable.Enabled = True
                        btnEnable.Show()
                    End If


                Else

                    ' The flag is set before the thread starts so a second click during the
                    ' disconnect is ignored by the IsProcessing check.
                    SetAsProcessing(True)
                    pnlAccountDetails.Hide()
                    pnlConnectionDetails.Hide()

                    btnEnable.Enabled = True
                    RunInThread(Sub() Disconnect())

                End If

            End If
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Closing by any route, including the title bar, tries to restore the original DNS entry;
    ''' failures do not block the close.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            Disconnect()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Runs only when not enabled and the IsSetup setting is True. It scans every adapter for the
    ''' Id saved in My.Settings.DefaultAdapterId; with duplicate Ids the last match wins. When
    ''' nothing matches, the earlier snapshot and DnsSetting stay as they were. An empty or missing
    ''' adapter list ends the application after the message.
    ''' </summary>
    Private Sub Setup()
        If Me.Enabled = False AndAlso My.Settings.IsSetup Then
            Dim found As Boolean = False
            Dim adapter As NetworkAdapter

            Dim adapterList As List(Of NetworkAdapter) = NetworkConfigurator.AdapterList()

            If adapterList IsNot Nothing AndAlso adapterList.Count > 0 Then
                Dim validAdapterId As String = My.Settings.DefaultAdapterId
                ' get all the adapters regardless

                For Each candidate As NetworkAdapter In adapterList
                    If candidate.Id = validAdapterId Then
                        ' get the adapter

                        adapter = candidate
                        found = True
                    End If

                Next

                If found Then
                    ' grab a copy of the current DNS settings

                    Dim dnssettings As New DnsSetting(adapter)
                    Me.OriginalDnsEntry = dnssettings.Entry
                    Me.DnsSetting = dnssettings

                End If
            Else
                MessageBox.Show("It appears you do not have any available network adapters for this application to use. Please check Network settings and relaunch.")
                Application.Exit()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Any failure while checking for an update is ignored, so the check never stops startup.
    ''' </summary>
    Public Function CheckForUpdate()
        Try
            Dim update As New Update()
            If (update.RequiresUpdate()) Then
                Dim frmMessage As New frmUpdateMessage()
                frmMessage.ShowDialog(update.UpdateVersion, update.UpdateDownloadURL)
            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Startup order matters here. The admin check comes first, then window placement and fallback
    ''' servers, then saved credentials. Enabled is cleared before Setup so Setup's condition can
    ''' pass.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If IsUserAnAdmin() = False Then
            MessageBox.Show("SmarterDNS requires you to be an administrator of your local computer. You can run SmarterDNS as 'Administrator' by right clicking on the SmarterDNS shortcut and selecting 'Run As Admin'.", "Administrator privegles required.")
            Application.Exit()
        End If

        RunInThread(CheckForUpdate())

        My.Settings.Upgrade()

        ' Places the window in the bottom-right corner of the screen's working area. For example,
        ' with a working area ending at 1920 by 1040 and a 300 by 500 form, Location becomes
        ' (1620, 540).
        Me.Location = New Point(Screen.GetWorkingArea(Me).Right - Me.Size.Width, Screen.GetWorkingArea(Me).Bottom - Me.Size.Height)
        ' Built-in entries give Connect a server to use even if the remote list never loads.
        ServerList.Add(New ServerListServerDetail() With {
                             .dns_name = "au1",
                             .friendly_name = "Australia",
                             .dns_config = "203.0.113.2"
                             })

        ServerList.Add(New ServerListServerDetail() With {
                             .dns_name = "uk1",
                             .friendly_name = "United Kingdom",
                             .dns_config = "203.0.113.3"
                             })

        Dim settings As New Settings()

        ' Saved values are used only when they have at least two characters, matching the check in
        ' TryEnable.
        If settings.Username.Length > 1 Then
            txtUsername.Text = settings.Username
        End If

        If settings.Password.Length > 1 Then
            txtPassword.Text = settings.Password
        End If

        Me.Enabled = False

        Try
            ' GetServerList only starts a thread; loading errors are swallowed inside that thread,
            ' so this catch covers only starting the thread.
            GetServerList()
        Catch ex As Exception

        End Try

        Setup()
        ' Clears the processing flag so the first Enable click is accepted.
        SetAsProcessing(False)
    End Sub

    ''' <summary>
    ''' Settings open only when idle and disabled, so a changed adapter or country applies at the
    ''' next Setup or Connect rather than mid-connection.
    ''' </summary>
    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        If IsProcessing() = False Then
            If Me.Enabled = False Then
                Dim settings As New frmSettings()
                settings.ShowDialog()

            Else
                MessageBox.Show("You can only change the settings when you have disabled Smarter DNS. Click 'Disable' to open settings.", "Smarter DNS")
            End If

        End If

    End Sub

    Private Sub btnSupport_Click(sender As Object, e As EventArgs) Handles btnSupport.Click
        Try
            System.Diagnostics.Process.Start("https://www.vendor.example/support/")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changes the UI only when called off the UI thread, which is how every caller reaches it
    ''' through RunInThread; on the UI thread it just returns True. The Enabled state picks between
    ''' the connected view with account details and the idle view with the Enable image.
    ''' </summary>
    Public Function RefreshInterface() As Boolean


        If Me.Enabled Then

            If Me.InvokeRequired Then
                Me.Invoke(New Action(Sub()

                                         ' Toggle so that the Disable button appears

                                         btnEnable.BackgroundImage = My.Resources.Resources.disable
                                         ' Update UI
                                         lblAccountName.Text = Membership.Membership
                                         lblExpiry.Text = Membership.daysleft

                                         ' Set text colour
                                         lblAccountName.ForeColor = Color.Black
                                         lblExpiry.ForeColor = Color.Black
                                         ' Hide elements

                                         picLoading.Hide()
                                         lblStatus.Hide()
                                         pnlAccountDetails.Show()
                                         btnEnable.Enabled = True
                                         btnEnable.Show()
                                     End Sub))
            End If

        Else

            If Me.InvokeRequired Then
                Me.Invoke(New Action(Sub()
                                         btnEnable.BackgroundImage = My.Resources.Resources.enable

                                         lblStatus.Hide()


                                         pnlAccountDetails.Hide()
                                         pnlConnectionDetails.Hide()

                                         picLoading.Hide()
                                         btnEnable.Enabled = True
                                         btnEnable.Show()
                                     End Sub))
            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' Shows the loading state when called from a worker thread, then marks processing. It restores
    ''' OriginalDnsEntry only when enabled and both snapshot fields exist. It returns True only for
    ''' that restore path; otherwise it clears Enabled and returns False. On an exception, Enabled
    ''' is left as it was while the flag and interface are reset.
    ''' </summary>
    Public Function Disconnect() As Boolean
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New Action(Sub()
                                         picLoading.Show()
                                         pnlAccountDetails.Hide()
                                         pnlConnectionDetails.Hide()
                                         btnEnable.Enabled = True
                                         btnEnable.Hide()
                                         btnEnable.BackgroundImage = My.Resources.Resources.enable
                                     End Sub))
            End If
            SetAsProcessing(True)


            If Me.Enabled AndAlso Me.DnsSetting IsNot Nothing AndAlso Me.OriginalDnsEntry IsNot Nothing Then


                ' reset

                If NetShHelper.SetDNS(Me.DnsSetting, Me.OriginalDnsEntry) = False Then
                    ' The NetworkConfigurator write is used only when the NetShHelper attempt
                    ' reports False.
                    NetworkConfigurator.SetDNS(Me.DnsSetting, Me.OriginalDnsEntry)
                End If

                ' Gives the adapter time to take the restored setting before the interface reports
                ' disabled.
                Thread.Sleep(500)

                Me.Enabled = False
                Me.CurrentDnsEntry = Me.OriginalDnsEntry

                If btnEnable.InvokeRequired Then
                    btnEnable.Invoke(New Action(Sub()
                                                    btnEnable.Show()
                                                End Sub))

                End If

                ' Running RefreshInterface on another thread means its InvokeRequired test passes
                ' even when Disconnect itself ran on the UI thread, as it does from GracefullExit
                ' and FormClosing.
                RunInThread(Sub() RefreshInterface())

                SetAsProcessing(False)

                Return True

            End If

            If btnEnable.InvokeRequired Then
                btnEnable.Invoke(New Action(Sub()
                                                btnEnable.Enabled = True
                                                btnEnable.Show()

                                            End Sub))

            End If

            RunInThread(Sub() RefreshInterface())

            SetAsProcessing(False)
            Me.Enabled = False
            Return False

        Catch ex As Exception
            SetAsProcessing(False)
            RunInThread(Sub() RefreshInterface())
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Does work only when not enabled; otherwise the Try falls through and the function returns
    ''' the default False. It re-reads the adapter, snapshots its DNS entry, picks a server, writes
    ''' the new entry, waits, and checks the result.
    ''' </summary>
    Public Function Connect() As Boolean
        Try
            SetAsProcessing(True)
            If Me.Enabled = False Then
                If Me.InvokeRequired Then
                    Me.Invoke(New Action(Sub()
                                             btnEnable.BackgroundImage = My.Resources.Resources.disable
                                             picLoading.Show()
                                             btnEnable.Hide()
                                         End Sub))
                End If

                ' Taking the snapshot right before the change means Disconnect restores what was
                ' in place just before this connection, not what Setup saw at startup.
                Dim adapter As NetworkAdapter = NetworkConfigurator.GetAdapterById(My.Settings.DefaultAdapterId)

                If adapter IsNot Nothing Then
                    ' grab a copy of the current DNS settings

                    Dim dnssettings As New DnsSetting(adapter)
                    Me.OriginalDnsEntry = dnssettings.Entry
                    Me.DnsSetting = dnssettings

                    Dim selectedCountry As String = My.Settings.Country

                    If Me.ServerList IsNot Nothing AndAlso Me.ServerList.Count >= 1 Then
                        ' The match is exact. For example, Country "United Kingdom" picks the uk1
                        ' entry, while an unmatched or empty value falls back to the first list
                        ' item.
                        Dim serverDetail As ServerListServerDetail = Me.ServerList.Find(Function(detail) detail.friendly_name = selectedCountry)

                        If serverDetail Is Nothing Then
                            serverDetail = Me.ServerList(0)
                        End If

                        Dim dnsEntry As DnsEntry = serverDetail.ToDNSEntry()

                        ' A server entry missing either address gets a fixed fallback, so both DNS
                        ' slots are always written.
                        If dnsEntry.HasPrimary = False Then
                            dnsEntry.PrimaryDNS = "203.0.113.2"
                        End If

                        If dnsEntry.HasSecondary = False Then
                            dnsEntry.SecondaryDNS = "203.0.113.3"
                        End If


                        If Me.DnsSetting IsNot Nothing AndAlso Me.OriginalDnsEntry IsNot Nothing Then

                            ' Set the dns settings to the selected entry
                            If NetShHelper.SetDNS(Me.DnsSetting, dnsEntry) = False Then
                                NetworkConfigurator.SetDNS(Me.DnsSetting, dnsEntry)
                            End If

                            ' set that we are enabled

                            Me.Enabled = True
                            Me.CurrentDnsEntry = dnsEntry

                            ' Wait for the setting to refresh

                            Thread.Sleep(500)
                            'Validate DNS Settings

                            adapter = NetworkConfigurator.GetAdapterById(My.Settings.DefaultAdapterId)
                            ' The adapter is read again after the wait. Success is judged only by
                            ' its primary DNS equalling the one just written; the secondary is not
                            ' compared.
                            Dim validationDnsSettings As New DnsSetting(adapter)

                            If validationDnsSettings.Entry.PrimaryDNS = dnsEntry.PrimaryDNS Then
                                ' has successfully enabled. Everything is proper

                                SetAsProcessing(False)


                                If Me.InvokeRequired Then
                                    Me.Invoke(New Action(Sub()
                                                             lblServerName.Text = serverDetail.friendly_name
                                                             lblConnectionStatus.Text = "Connected"

                                                             pnlConnectionDetails.Show()
                                                             picLoading.Hide()
                                                             btnEnable.Enabled = True
                                                             btnEnable.Show()
                                                         End Sub))

                                End If

                                ' Lets RefreshInterface, now seeing Enabled True, show the Disable
                                ' image and account details.
                                RunInThread(Sub() RefreshInterface())

                                Return True

                            Else
                                ' has failed

                                SetAsProcessing(False)


                                If Me.InvokeRequired Then
                                    Me.Invoke(New Action(Sub()
                                                             lblConnectionStatus.Text = "Not Connected"

                                                             pnlConnectionDetails.Hide()
                                                             pnlAccountDetails.Hide()

                                                             btnEnable.Enabled = True
                                                             btnEnable.Show()
                                                             picLoading.Hide()

                                                         End Sub))
                                End If


                                RunInThread(Sub() RefreshInterface())

                                Return False
                            End If
                        End If
                    End If

                End If

                ' Reached when the saved adapter is not found or the server list is empty; the
                ' interface returns to idle and Enabled is cleared.
                If btnEnable.InvokeRequired Then
                    btnEnable.Invoke(New Action(Sub()
                                                    picLoading.Hide()
                                                    btnEnable.Enabled = True
                                                    btnEnable.Show()
                                                End Sub))
                End If


                RunInThread(Sub() RefreshInterface())

                SetAsProcessing(False)
                Me.Enabled = False
                Return False
            End If
        Catch ex As Exception
            SetAsProcessing(False)
            RunInThread(Sub() RefreshInterface())
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Runs on the worker thread. It asks for membership only when login reports status "1", and
    ''' fills the request with both responses before marking it Completed. A missing membership
    ''' response leaves the request unchanged, and an exception sets Completed to False; either way
    ''' the request is handed back through e.Result.
    ''' </summary>
    Private Sub AuthenticationWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles AuthenticationWorker.DoWork
        Dim request As AuthenticationRequest = CType(e.Argument, AuthenticationRequest)

        Try
            Dim response As LoginResponse = Authentication.Authenticate(txtUsername.Text, txtPassword.Text)

            ' The status is compared as the string "1"; a null response takes the
            ' invalid-credentials branch.
            If response IsNot Nothing AndAlso response.data.status = "1" Then
                Dim membershipResponse As MembershipResponse = MembershipLookup.GetMembership(txtUsername.Text, txtPassword.Text)

                If membershipResponse IsNot Nothing Then
                    request.LoginResponse = response
                    request.MembershipResponse = membershipResponse
                    request.Completed = True
                End If
            Else
                request.Message = "Invalid username or password."
                request.Completed = False
            End If


        Catch ex As Exception
            request.Completed = False

        End Try

        e.Result = request
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. A completed request with a valid membership starts Connect and saves
    ''' the credentials. An invalid membership shows the account in orange-red. Any other outcome
    ''' shows the request's message.
    ''' </summary>
    Private Sub AuthenticationWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles AuthenticationWorker.RunWorkerCompleted

        lblStatus.Text = "Enabling Access"
        lblStatus.Show()
        Application.DoEvents()


        Dim request As AuthenticationRequest = CType(e.Result, AuthenticationRequest)

        If request.Completed AndAlso
           request.MembershipResponse IsNot Nothing Then
            Me.Membership = request.MembershipResponse.data


            If Me.Membership.IsValid Then
                ' Valid membership has been found

                SetAsProcessing(True)
                RunInThread(Sub() Connect())

                ' Save credentials so they are not required for the next connection
                Dim settings As New Settings()
                settings.Password = txtPassword.Text
                settings.Username = txtUsername.Text

                ' set the enable button image to disable
                btnEnable.BackgroundImage = My.Resources.Resources.disable

                ' Update UI
                lblAccountName.Text = Me.Membership.Membership
                lblExpiry.Text = Me.Membership.daysleft

                ' Set text colour
                lblAccountName.ForeColor = Color.Black
                lblExpiry.ForeColor = Color.Black
                ' Hide elements

                lblStatus.Hide()

                ' Revert back to account details 
                pnlAccountDetails.Show()
                btnEnable.Enabled = False
                btnEnable.Show()


            Else
                ' has a membership however not valid

                ' set the button image to enable
                btnEnable.BackgroundImage = My.Resources.Resources.enable

                ' Update UI
                lblAccountName.Text = Me.Membership.Membership
                lblExpiry.Text = Me.Membership.daysleft

                ' Set text colour
                lblAccountName.ForeColor = Color.OrangeRed
                lblExpiry.ForeColor = Color.OrangeRed
                ' Hide elements

                lblStatus.Hide()


                ' Revert back to account details 
                pnlAccountDetails.Show()
                ' No connection starts in this branch, so the flag is cleared here.
                SetAsProcessing(False)
            End If

        Else

            ' set the button image to enable
            btnEnable.BackgroundImage = My.Resources.Resources.enable

            ' Update UI
            lblAccountName.Text = request.Message
            lblExpiry.Text = "-"

            ' Set text colour
            lblAccountName.ForeColor = Color.OrangeRed
            lblExpiry.ForeColor = Color.OrangeRed
            ' Hide elements

            lblStatus.Hide()


            ' Revert back to account details 
            pnlAccountDetails.Show()
            SetAsProcessing(False)
        End If

        ' Reset elements
        lblStatus.Hide()
        ' This reset runs for every outcome, re-enabling the button after the branch-specific
        ' changes above.
        btnEnable.Show()
        picLoading.Hide()
        btnEnable.Enabled = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Replaces the list only after a successful load. An exception leaves the earlier entries,
    ''' including the fallbacks from Load, in place.
    ''' </summary>
    Private Sub GetServerListThread()
        Try
            Dim loadedList As New ServerList()
            loadedList.Load()

            If loadedList IsNot Nothing Then
                Me.ServerList.Clear()
                Me.ServerList.AddRange(loadedList)

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Unlike RunInThread, this thread is a background thread and does not keep the process alive
    ''' at exit.
    ''' </summary>
    Private Sub GetServerList()
        Dim workerThread As New Thread(AddressOf GetServerListThread)
        workerThread.IsBackground = True
        workerThread.Start()
    End Sub

    ''' <summary>
    ''' The threads are foreground threads, so the process stays alive until a pending Connect or
    ''' Disconnect finishes, even after the form has closed. What a thread throws, such as an Invoke
    ''' on the closed form, is ignored.
    ''' </summary>
    Private Sub RunInThread(ByVal subroutine As ParameterizedThreadStart)
        Try
            Dim workerThread As New Thread(Sub(state)
                                               Try
                                                   subroutine(state)
                                               Catch ex As Exception

                                               End Try
                                           End Sub)
            workerThread.IsBackground = False
            workerThread.Start()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the loading state only while the processing flag is set; otherwise nothing changes.
    ''' </summary>
    Public Sub DisplayLoadingIfProcessing()
        If IsProcessing() Then
            ' disable interface until processing has completed

            btnEnable.Enabled = False
            btnEnable.Hide()

            ' display loading 
            picLoading.Show()
            Application.DoEvents()
            lblStatus.Text = "Loading"
            lblStatus.Show()

        End If
    End Sub
    ''' <summary>
    ''' Shared between the UI thread and the Connect, Disconnect and authentication paths; reach it
    ''' only through IsProcessing and SetAsProcessing.
    ''' </summary>
    Private Property _isProcessing As Boolean
    Public Function IsProcessing() As Boolean

        Return VolatileRead(_isProcessing)
    End Function

    Public Sub SetAsProcessing(val As Boolean)
        VolatileWrite(_isProcessing, val)
    End Sub


    ''' <summary>
    ''' The value is read before the full fence, so later reads and writes cannot move ahead of this
    ''' read.
    ''' </summary>
    Public Function VolatileRead(Of T)(ByRef address As T) As T
        Dim value As T = address
        Thread.MemoryBarrier()
        Return value
    End Function




    ''' <summary>
    ''' The full fence comes before the store, so writes made earlier on this thread become visible
    ''' before the new flag value.
    ''' </summary>
    Public Sub VolatileWrite(Of T)(ByRef address As T, value As T)
        Thread.MemoryBarrier()
        address = value
    End Sub

    ''' <summary>
    ''' Enter in the password box takes the same path as clicking Enable.
    ''' </summary>
    Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPassword.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then  'the 13 is the ASCII Code for retun.
            TryEnable()
        End If
    End Sub
End Class
