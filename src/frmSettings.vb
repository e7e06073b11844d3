' Runs a settings window where the user picks a network adapter and a location, records that
' adapter's current DNS servers when saving, and can switch the adapter's DNS to DHCP or to fixed
' servers. On load, saved settings choose the list entries, and the first item is used when
' nothing matches. Saving writes My.Settings and marks setup as done. A background thread fetches
' a location string from a web service while the form loads.
Imports System.Net
Imports System.Threading
Public Class frmSettings

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' Releasing the picture box's mouse capture before the message is sent lets the window
        ' itself handle the rest of the press.
        PictureBox1.Capture = False
        Dim msg As Message = Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero)
        Me.DefWndProc(msg)
    End Sub

    ''' <summary>
    ''' The adapter and its DNS are saved only when an adapter is selected, but the country and
    ''' IsSetup are saved either way, so closing with no adapter still marks setup complete.
    ''' </summary>
    Private Sub btnSaveAndClose_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveAndClose.Click
        If lstAdapter.SelectedItem IsNot Nothing Then
            Dim adapter As NetworkAdapter = DirectCast(lstAdapter.SelectedItem, NetworkAdapter)
            My.Settings.DefaultAdapter = adapter.Name
            My.Settings.DefaultAdapterId = adapter.Id

            'Store the original DNS for this Adapter 
            Dim dns As New DnsSetting(adapter)
            Dim entry As DnsEntry = dns.Entry
            ' A null entry keeps the previously stored original DNS values even though the adapter
            ' name and id have already been replaced.
            If entry IsNot Nothing Then
                If entry.HasPrimary Then
                    My.Settings.OriginalPrimaryDNS = entry.PrimaryDNS
                Else
                    My.Settings.OriginalPrimaryDNS = ""
                End If

                ' When the adapter has no secondary DNS, the primary is stored in both settings.
                ' If it has no primary either, both are emptied.
                If entry.HasSecondary Then
                    My.Settings.OriginalSecondaryDNS = entry.SecondaryDNS
                Else
                    'Else set the secondary DNS to the primary
                    My.Settings.OriginalSecondaryDNS = entry.PrimaryDNS
                End If
            End If
            My.Settings.Save()
        End If
        If lstLocation.SelectedItem IsNot Nothing Then
            My.Settings.Country = lstLocation.SelectedItem.ToString
        End If
        My.Settings.IsSetup = True
        My.Settings.Save()
        Me.Close()
    End Sub
    Private Sub btnWindowExit_Click(sender As System.Object, e As System.EventArgs) Handles btnWindowExit.Click
        Me.Close()
    End Sub
    Private Property Country As String

    Private Sub GetGeoAPIThread()
        Try
            Dim wClient As New System.Net.WebClient()
            ' The reply is split on pipe characters and the third field is kept. A reply with
            ' fewer than three fields throws an index error that the empty Catch swallows, leaving
            ' Country unchanged.
            Dim GEOAPI As String = wClient.DownloadString(AppSettings.APILocationUrl & "geo.php?key=YOUR_API_KEY")
            Dim GEOAPI_Split As String() = GEOAPI.Split("|"c)
            Me.Country = Trim(GEOAPI_Split(2))
        Catch ex As Exception

        End Try

    End Sub
    Private Sub CheckGetGeoAPI()
        Dim workerThread As New Thread(AddressOf Me.GetGeoAPIThread)
        ' A background thread does not keep the process alive after the window closes.
        workerThread.IsBackground = True
        workerThread.Start()
    End Sub


    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version: " & Me.ProductVersion
        ' Index 0 is the fallback when no saved country matches.
        lstLocation.SelectedIndex = 0
        CheckGetGeoAPI()

        If My.Settings.Country IsNot Nothing Then
            ' FindString returns the first item that starts with the saved text, ignoring case, or
            ' -1 when there is none.
            Dim i As Integer = lstLocation.FindString(My.Settings.Country)
            If (i >= 0) Then
                lstLocation.SelectedIndex = i
            End If
        End If
        Dim adapters As List(Of NetworkAdapter) = NetworkConfigurator.AdapterList()
        If adapters IsNot Nothing AndAlso adapters.Count > 0 Then
            lstAdapter.DataSource = adapters
            lstAdapter.SelectedIndex = 0
        Else
            ' With no adapters, both lists are disabled, so saving writes only the default
            ' location and the IsSetup flag.
            lstLocation.Enabled = False
            lstAdapter.Enabled = False
        End If

        If My.Settings.DefaultAdapter IsNot Nothing Then
            ' Unlike the country lookup, this needs an exact text match.
            Dim adapterIndex As Integer = lstAdapter.FindStringExact(My.Settings.DefaultAdapter)
            If (adapterIndex >= 0) Then
                lstAdapter.SelectedIndex = adapterIndex
            End If
        End If

    End Sub

    Private Sub btnResetDHCP_Click(sender As System.Object, e As System.EventArgs) Handles btnResetDHCP.Click
        If lstAdapter.SelectedItem IsNot Nothing Then
            Dim adapter As NetworkAdapter = DirectCast(lstAdapter.SelectedItem, NetworkAdapter)
            NetShHelper.SetDNSToDHCP(adapter.Name)
        End If
    End Sub

    Private Sub btnResetGoogle_Click(sender As System.Object, e As System.EventArgs) Handles btnResetGoogle.Click
        If lstAdapter.SelectedItem IsNot Nothing Then
            Dim adapter As NetworkAdapter = DirectCast(lstAdapter.SelectedItem, NetworkAdapter)
            ' The first address becomes the primary DNS server and the second becomes the
            ' secondary.
            NetShHelper.SetDNS(adapter.Name, "8.8.8.8", "8.8.4.4")
        End If
    End Sub
End Class
