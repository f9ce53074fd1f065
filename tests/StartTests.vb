Imports zennezo

' The start, the login handshake, the language, the about dialog and the remembered layout.
Public Class StartTests

    <Fact>
    Public Sub Start_titles_the_window_with_version_and_build_and_runs_the_utc_clock()
        Run(Sub()
                Dim form As main_form = Start()
                ' The trailing space is part of the expected title; 2.1 equals the version field
                ' of good_account, so no newer-version message appears.
                Assert.Equal("telraZo 2.1 Build 0 ", form.Text)
                ' WaitFor allows for the clock timer's next tick before the UTC long time matches.
                Assert.True(WaitFor(Function() form.lbTime.Text = Date.UtcNow.ToLongTimeString))
            End Sub)
    End Sub

    <Fact>
    Public Sub The_login_takes_status_brokers_and_extra_names_from_the_account_line()
        Run(Sub()
                Dim form As main_form = Start()
                ' Status 2 is the first field of good_account.
                Assert.Equal(2, form.sets.acount_status)
                ' Alfa and Beta come from the name-address pairs, Gamma and Delta from the comma
                ' list in the last field.
                Assert.Equal({"Alfa", "Beta", "Gamma", "Delta"}, form.combo_broker.Items.Cast(Of String))
                Assert.Equal("http://beta.example/open", form.sets.broker("Beta"))
                ' A name with no address of its own gets a hub address built from that name.
                Assert.Equal("http://signalhub.example/r/?vr=Delta", form.sets.broker("Delta"))
                Assert.True(Asked("http://alfa.example/"))
                Assert.Equal("http://alfa.example/", form.webpage(0).Browser.Address)
                Assert.Empty(boxes)
            End Sub)
    End Sub

    <Fact>
    Public Sub A_newer_version_in_the_account_shows_the_message_and_closes_the_program()
        Run(Sub()
                ' Version 2.2 in the account is newer than 2.1, so the message is
                ' error_old_version followed by that version.
                Dim form As main_form = Start("1|Alfa|http://alfa.example/|Beta|http://beta.example/|2.2")
                Assert.Equal({zennezo.My.Resources.messages.error_old_version & "2.2"}, boxes)
                Assert.True(form.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub A_cstt_value_that_is_not_Base64_shows_the_error_and_gives_no_settings()
        Run(Sub()
                Dim form As main_form = Start()
                ' The asterisk is outside the Base64 alphabet; one message box is expected and arr
                ' stays Nothing.
                form.webpage(0).Navigate("http://signalhub.example/ru/app/login?cstt=not*base64")
                Assert.Single(boxes)
                Assert.Null(form.webpage(0).arr)
            End Sub)
    End Sub

    <Fact>
    Public Sub Without_an_account_the_sign_in_panel_shows_and_the_skip_button_closes_the_program()
        Run(Sub()
                Dim panel_shown As Boolean
                ' The timer keeps firing inside the modal sign-in dialog, recording that its panel
                ' fills the form and clicking skip once it shows.
                Every(Sub()
                          Dim login As load_set_form = Application.OpenForms.OfType(Of load_set_form).FirstOrDefault()
                          If login Is Nothing Then Exit Sub
                          If login.panel_main.Dock = DockStyle.Fill Then panel_shown = True
                          If login.skip_login_button.Visible Then login.skip_login_button.PerformClick()
                      End Sub)
                ' With no account file the hub redirects the login page to #vfx_applogin, the
                ' sign-in form.
                Dim form As main_form = Start(Nothing)
                Assert.True(panel_shown)
                Assert.True(form.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub English_takes_effect_at_the_next_start_and_hides_forum_and_blog()
        Run(Sub()
                Dim form As main_form = Start()
                Assert.True(Asked("http://signalhub.example/ru/app/login"))
                Assert.True(form.ForumBtn.Available)
                form.EnglishBtn.PerformClick()
                Assert.Equal("en", zennezo.My.MySettings.Default.language)
                ' The message text is compared exactly as the program shows it.
                Assert.Equal({"Language chanded. Please restart telraZo."}, boxes)
                ' The broker tab keeps its Russian text until the next start.
                Assert.Equal("Брокер", form.broker_page.Text)
                form.Close()
            End Sub)
        Run(Sub()
                ' saved:=True reloads the settings that the first run saved on closing.
                Dim form As main_form = Start(saved:=True)
                Assert.True(Asked("http://signalhub.example/en/app/login"))
                Assert.Equal("Broker", form.broker_page.Text)
                Assert.False(form.ForumBtn.Available)
                Assert.False(form.BlogBtn.Available)
            End Sub)
    End Sub

    <Fact>
    Public Sub About_shows_the_name_version_and_build()
        Run(Sub()
                Dim form As main_form = Start()
                Dim shown As String = Nothing
                ' ShowDialog blocks the click below, so the timer reads the labels and closes each
                ' about dialog while it is open.
                Every(Sub()
                          For Each about As about_form In Application.OpenForms.OfType(Of about_form).ToArray()
                              shown = about.lbName.Text & " " & about.lbVersion.Text & " " & about.lbBuild.Text
                              about.ok_button.PerformClick()
                          Next
                      End Sub)
                form.ToolStripButton8.PerformClick()
                Assert.Equal("telraZo Version 2.1 Build 0", shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub Tabs_panels_and_position_come_back_at_the_next_start()
        Run(Sub()
                Dim form As main_form = Start()
                form.ToolStripButton1.PerformClick()
                form.ToolStripButton12.PerformClick()
                form.ToolStripButton3.PerformClick()
                form.ToolStripButton4.PerformClick()
                form.Location = New Point(40, 50)
                form.Close()
            End Sub)
        Run(Sub()
                Dim form As main_form = Start(saved:=True)
                ' Reopened tabs are keyed by their position; the home address keeps its double
                ' slash.
                Assert.Equal({"0", "1"}, form.web_pages.Keys)
                Assert.Equal({"http://signalhub.example//r/?vr=home", "http://signalhub.example/r/?vr=trends"},
                             form.web_pages.Values.Select(Function(page) page.Browser.Address))
                Assert.False(form.second_cont.Panel2Collapsed)
                Assert.True(form.panel_signals.Visible)
                Assert.Equal(New Point(40, 50), form.Location)
            End Sub)
    End Sub
End Class
