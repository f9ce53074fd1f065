Imports zennezo

' The broker page, the page tabs, the heatmap and signal panels, and the links inside pages.
Public Class PageTests

    <Fact>
    Public Sub Picking_a_broker_loads_its_page_in_the_broker_browser()
        Run(Sub()
                Dim form As main_form = Start()
                form.combo_broker.SelectedItem = "Beta"
                Assert.True(Asked("http://beta.example/open"))
                Assert.True(WaitFor(Function() form.webpage(0).Browser.Address = "http://beta.example/open"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Page_tabs_open_once_a_key_take_the_page_title_and_close_all_but_the_broker_page()
        Run(Sub()
                Dim form As main_form = Start()
                ' Read afresh on each call, so each assertion sees the tabs in their current
                ' order.
                Dim names As Func(Of IEnumerable(Of String)) = Function() form.tab_pages.TabPages.Cast(Of TabPage).Select(Function(tab) tab.Name)
                form.ToolStripButton1.PerformClick()
                form.ToolStripButton12.PerformClick()
                ' A second click on the same button adds no tab: home appears once in the expected
                ' list.
                form.ToolStripButton1.PerformClick()
                Assert.Equal({"broker_page", "home", "trends"}, names())
                Assert.Equal("home", form.tab_pages.SelectedTab.Name)
                Assert.True(WaitFor(Function() form.tab_pages.SelectedTab.Text = "//r/?vr=home"))

                ' Index 0 is set first so that the move to 8 is a change and raises
                ' SelectedIndexChanged even if 8 was already selected.
                form.combo_symbol.SelectedIndex = 0
                form.combo_symbol.SelectedIndex = 8
                Assert.True(Asked("http://signalhub.example/charts/nomenu?symb=GBPJPY"))
                Assert.Equal("vfxcharts", form.tab_pages.SelectedTab.Name)
                ' The page title "/charts/nomenu?symb=GBPJPY" is expected cut short after the
                ' question mark in the tab text.
                Assert.True(WaitFor(Function() form.tab_pages.SelectedTab.Text = "/charts/nomenu?..."))

                ' On the broker tab Button1 closes nothing; on trends it closes the tab and drops
                ' its entry from web_pages.
                form.tab_pages.SelectedIndex = 0
                form.Button1.PerformClick()
                form.tab_pages.SelectTab("trends")
                form.Button1.PerformClick()
                Assert.Equal({"broker_page", "home", "vfxcharts"}, names())
                Assert.False(form.web_pages.ContainsKey("trends"))

                ' A browser form of its own has no tab to take its page title.
                Dim window As New webform2("http://signalhub.example/window")
                ' Passes if SetTitle returns without an exception, since no assertion follows.
                window.SetTitle("/window")
            End Sub)
    End Sub

    <Fact>
    Public Sub Charts_open_a_new_tab_each_second()
        Run(Sub()
                Dim form As main_form = Start()
                form.ToolStripButton6.PerformClick()
                Dim first As String = TimeString
                ' TimeString changes once a second, so waiting for it places the second click in a
                ' new second; two pages at url_charts are then expected, not one reused.
                WaitFor(Function() TimeString <> first)
                form.ToolStripButton6.PerformClick()
                Assert.Equal(2, form.web_pages.Values.Where(Function(page) page.Browser.Address = form.sets.url_charts).Count())
            End Sub)
    End Sub

    <Fact>
    Public Sub The_heatmap_button_toggles_the_right_panel_and_makes_its_browser_once()
        Run(Sub()
                Dim form As main_form = Start()
                form.ToolStripButton3.PerformClick()
                Assert.False(form.second_cont.Panel2Collapsed)
                Assert.True(Asked("http://signalhub.example/heatmaps/hm/"))
                ' webpage(1) holds the heatmap browser; Assert.Same below shows that reopening the
                ' panel reuses it.
                Dim heatmap As webform2 = form.webpage(1)
                form.ToolStripButton3.PerformClick()
                Assert.True(form.second_cont.Panel2Collapsed)
                form.ToolStripButton3.PerformClick()
                Assert.Same(heatmap, form.webpage(1))
            End Sub)
    End Sub

    <Fact>
    Public Sub The_signal_panel_toggles_and_its_searches_ask_for_addresses_built_from_the_combos()
        Run(Sub()
                Dim form As main_form = Start()
                form.ToolStripButton4.PerformClick()
                Assert.True(form.panel_signals.Visible)
                Dim signals As find_signal_form = form.panel_signals.Controls.OfType(Of find_signal_form).Single()
                ' Each search takes the algorithm of its own tab.
                signals.combo_algoritm.SelectedIndex = 2
                signals.tab_pages.SelectTab("find_users")
                signals.combo_algF.SelectedIndex = 1
                signals.combo_hmindex_from.SelectedIndex = 0
                signals.combo_percent_from.SelectedIndex = 2
                signals.Button4.PerformClick()
                ' The values come from the combos set above, and the algorithm is RSI from
                ' combo_algF, not the index set on combo_algoritm.
                Assert.True(Asked("http://signalhub.example/r/?vr=fsignal&tp=1&ind=50&alg=RSI&pw=20"))
                signals.tab_pages.SelectTab("find_subscriptions")
                signals.Button1.PerformClick()
                ' The subscriptions search carries tp=3 and no other field.
                Assert.True(Asked("http://signalhub.example/r/?vr=fsignal&tp=3"))
                signals.tab_pages.SelectTab("find_signal")
                signals.symbol_combo.SelectedIndex = 3
                signals.findsignal_btn.PerformClick()
                ' Stochastic is the combo_algoritm choice made before the tab switches, kept while
                ' the other tabs searched.
                Assert.True(Asked("http://signalhub.example/r/?vr=fsignal&symb=USDJPY&alg=Stochastic&last=5"))
                ' After a find_signal search the tab strip is expected disabled.
                Assert.False(signals.tab_pages.Enabled)

                form.ToolStripButton4.PerformClick()
                Assert.False(form.panel_signals.Visible)
                ' Hiding the panel saves its visibility, which the restart in StartTests reads
                ' back.
                Assert.False(zennezo.My.MySettings.Default.signal_panel_visibility)
            End Sub)
    End Sub

    <Fact>
    Public Sub A_search_base_without_a_query_keeps_its_question_mark()
        Run(Sub()
                Dim form As main_form = Start()
                ' A base with no query at all; the expected address gains "?" before tp=3 rather
                ' than "&".
                form.sets.url_fsignal = "http://signalhub.example/fsignal"
                form.ToolStripButton4.PerformClick()
                Dim signals As find_signal_form = form.panel_signals.Controls.OfType(Of find_signal_form).Single()
                signals.tab_pages.SelectTab("find_subscriptions")
                signals.Button1.PerformClick()
                Assert.True(Asked("http://signalhub.example/fsignal?tp=3"))
            End Sub)
    End Sub

    ' Mono's Process.Start fails on an address, so reaching it shows in the log.
    <Fact>
    Public Sub Open_in_browser_hands_the_broker_or_the_tab_address_to_the_system_browser()
        Run(Sub()
                Dim form As main_form = Start()
                ' A failed Process.Start is logged with a number naming the call: #2 for the
                ' broker address, #1 for a tab's address.
                form.ToolStripButton7.PerformClick()
                Assert.Empty(boxes)
                form.combo_broker.SelectedItem = "Alfa"
                form.ToolStripButton7.PerformClick()
                Assert.Contains("OpenInBrowser#2", form.log_text_box.Text)
                form.sets.broker("Alfa") = "http://a/"
                form.ToolStripButton7.PerformClick()
                Assert.Single(boxes)
                form.ToolStripButton12.PerformClick()
                form.tab_pages.SelectTab("trends")
                form.ToolStripButton7.PerformClick()
                Assert.Contains("OpenInBrowser#1", form.log_text_box.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Ads_and_new_windows_are_cancelled_and_one_click_goes_through_the_hidden_browser()
        Run(Sub()
                Dim form As main_form = Start()
                Dim page As webform2 = form.webpage(0)
                Assert.True(WaitFor(Function() Not page.Browser.IsLoading))
                page.Browser.Load("ftp://googleads.example/banner")
                page.Browser.Load("ftp://signalhub.example/vfxaction?newwnd=1&oneclick=1")
                Application.DoEvents()
                ' Both loads are expected cancelled: the page stays on alfa and the hidden
                ' one-click browser has loaded nothing.
                Assert.Equal("http://alfa.example/", page.Browser.Address)
                Assert.Equal("", form.web_one_click.Browser.Address)

                page.Browser.Load("http://signalhub.example/vfxaction?oneclick=EURUSD")
                ' The vfxaction address is expected to reach the hub as finaction with the same
                ' query, while the visible page stays where it was.
                Assert.True(Asked("http://signalhub.example/finaction?oneclick=EURUSD"))
                Assert.Equal("http://alfa.example/", page.Browser.Address)
                page.Browser.Load("http://signalhub.example/r/?vr=help")
                Assert.True(Asked("http://signalhub.example/r/?vr=help"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Popups_load_in_the_same_browser_alerts_show_and_the_menu_walks_the_history()
        Run(Sub()
                Dim form As main_form = Start()
                Dim page As webform2 = form.webpage(0)
                Dim popup As String = "http://signalhub.example/popup"
                Assert.True(page.OnBeforePopup(page.Browser, popup, 0, 0, 0, 0))
                Assert.True(Asked(popup))
                ' The message holds a literal backslash-r backslash-n, since VB strings have no
                ' escapes; the alert is expected to show a real line break.
                Assert.True(page.OnJSAlert(page.Browser, popup, "one\r\ntwo"))
                Assert.Equal({"one" & vbCrLf & "two"}, boxes)

                ' ToolStripButton7 goes back to alfa, 8 stops loading, 6 goes forward to the
                ' popup.
                page.ToolStripButton7.PerformClick()
                Assert.Equal("http://alfa.example/", page.Browser.Address)
                page.ToolStripButton8.PerformClick()
                Assert.False(page.Browser.IsLoading)
                page.ToolStripButton6.PerformClick()
                Assert.Equal(popup, page.Browser.Address)
                ' Clearing the list makes the next Asked prove a new request from the refresh
                ' rather than the popup's first load.
                SyncLock hub_urls
                    hub_urls.Clear()
                End SyncLock
                page.ToolStripButton9.PerformClick()
                Assert.True(Asked(popup))
            End Sub)
    End Sub
End Class
