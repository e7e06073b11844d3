Imports System.Collections.Specialized
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a person would, against the stand-ins that run.sh starts.
''' </summary>
Module Ui

    Private marshal As Control

    ''' <summary>
    ''' Runs a test on the one thread that plays the program's UI thread, with its message loop, and
    ''' rethrows what the test throws.
    ''' </summary>
    Sub OnUiThread(body As Action)
        If marshal Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim loopThread As New Thread(Sub()
                                             marshal = New Control()
                                             marshal.CreateControl()
                                             ready.Set()
                                             Application.Run()
                                         End Sub)
            loopThread.IsBackground = True
            loopThread.SetApartmentState(ApartmentState.STA)
            loopThread.Start()
            ready.WaitOne()
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        marshal.Invoke(New Action(Sub()
                                      Try
                                          body()
                                      Catch ex As Exception
                                          failure = ExceptionDispatchInfo.Capture(ex)
                                      End Try
                                  End Sub))
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Sub WaitFor(condition As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(20)
        While Not condition() AndAlso Date.Now < deadline
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Assert.True(condition(), "timed out")
    End Sub

    Sub Pause(milliseconds As Integer)
        Dim deadline As Date = Date.Now.AddMilliseconds(milliseconds)
        WaitFor(Function() Date.Now >= deadline)
    End Sub

    Function Find(Of T As Control)(parent As Control, name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Once a form that fits opens, as a modal dialog does, runs the action on it.
    ''' </summary>
    Sub WhenOpen(fits As Func(Of Form, Boolean), action As Action(Of Form))
        Dim timer As New Windows.Forms.Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms
                                       If form.Visible AndAlso fits(form) Then
                                           timer.Stop()
                                           action(form)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Function OpenMain() As frmMain
        Dim main As New frmMain()
        main.Show()
        Return main
    End Function

    ''' <summary>
    ''' Disposes the window once the program's threads are done with it.
    ''' </summary>
    Sub CloseMain(main As frmMain)
        WaitFor(Function() Not main.IsProcessing())
        Pause(700)
        main.Dispose()
    End Sub

    Sub SignIn(main As frmMain, username As String, password As String)
        Find(Of TextBox)(main, "txtUsername").Text = username
        Find(Of TextBox)(main, "txtPassword").Text = password
        Click(main.btnEnable)
    End Sub

    Function Adapter() As NetworkAdapter
        Return NetworkConfigurator.AdapterList()(0)
    End Function

    Function CurrentDns() As DnsEntry
        Return New DnsSetting(Adapter()).Entry
    End Function

    ''' <summary>
    ''' A fresh start: the adapter back on DHCP, the given country and the adapter saved as set up.
    ''' </summary>
    Sub SaveSetup(country As String)
        NetShHelper.SetDNSToDHCP(Adapter().Name)
        With Global.RalleRa.My.MySettings.Default
            .Country = country
            .DefaultAdapter = Adapter().Name
            .DefaultAdapterId = Adapter().Id
            .IsSetup = True
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' The API stand-in's test-only calls: /test/paid marks an account paid, /test/version publishes a version.
    ''' </summary>
    Sub CallStandIn(path As String, name As String, value As String)
        Using client As New Net.WebClient()
            client.UploadValues(AppSettings.APILocationUrl & path, New NameValueCollection() From {{"username", "member"}, {name, value}})
        End Using
    End Sub

End Module
