''' <summary>
''' Checks that saved credentials persist encrypted and come back into the main window. It then
''' drives the progress bar and the yes/no toggle directly and again inside a shown form, so showing
''' them must not reset their state.
''' </summary>
Public Class CredentialsAndControlsTests

    <Fact>
    Public Sub SavedCredentialsComeBackEncryptedOnTheNextStart()
        OnUiThread(Sub()
                       Dim saved As New Settings()
                       saved.Username = "member"
                       saved.Password = "a 32-character password, spaced "
                       ' Reload drops the in-memory copy so the stored text is compared, and that
                       ' text must differ from the plain password.
                       Global.RalleRa.My.MySettings.Default.Reload()
                       Assert.NotEqual("a 32-character password, spaced ", Global.RalleRa.My.MySettings.Default.Password)
                       Dim main As frmMain = OpenMain()
                       Assert.Equal("member", Find(Of TextBox)(main, "txtUsername").Text)
                       ' On start the main form is expected to decrypt the saved password into its
                       ' text box.
                       Assert.Equal("a 32-character password, spaced ", Find(Of TextBox)(main, "txtPassword").Text)
                       CloseMain(main)
                       saved.Password = "member-pass"
                       ' A fresh Settings instance reads the same decrypted value, because each
                       ' read goes back to My.Settings.
                       Assert.Equal("member-pass", New Settings().Password)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ProgressBarFillsThreePixelsAPercentUpToOneHundred()
        OnUiThread(Sub()
                       Dim bar As New ElneVoProgressBar()
                       bar.Value = 40
                       ' Width is three pixels per percent, so 40 gives 120.
                       Assert.Equal(120, bar.progIncrement.Width)
                       bar.Value = 101
                       ' A value above 100 is ignored and the earlier 40 stays.
                       Assert.Equal(40, bar.Value)
                       bar.Value = 100
                       bar.Increment()
                       ' Increment stops at 100, leaving the width at 300.
                       Assert.Equal(100, bar.Value)
                       Assert.Equal(300, bar.progIncrement.Width)
                       bar.Reset()
                       Assert.Equal(0, bar.progIncrement.Width)
                       bar.Increment()
                       ' After Reset, one Increment gives value 1 and width 3.
                       Assert.Equal({1, 3}, {bar.Value, bar.progIncrement.Width})
                       Using host As New Form()
                           host.Controls.Add(bar)
                           host.Show()
                           Assert.Equal(3, bar.progIncrement.Width)
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub ToggleFlipsOnClickAndKeepsItsStateWhenShown()
        OnUiThread(Sub()
                       Dim toggle As New QuaneVoYesNoToggle()
                       toggle.SetValue(QuaneVoYesNoToggle.ButtonToggleState.No)
                       Assert.Equal("No", toggle.Value)
                       ' Each click on the picture flips the value.
                       Click(toggle.picButton)
                       Assert.Equal("Yes", toggle.Value)
                       Click(toggle.picButton)
                       Assert.Equal("No", toggle.Value)
                       Dim untouched As New QuaneVoYesNoToggle()
                       Using host As New Form()
                           host.Controls.Add(toggle)
                           host.Controls.Add(untouched)
                           host.Show()
                           ' A new toggle is expected to start at Yes, and the one set to No keeps
                           ' it once shown.
                           Assert.Equal({"No", "Yes"}, {toggle.Value, untouched.Value})
                       End Using
                   End Sub)
    End Sub

End Class
