' Hosts the main window of a CefSharp-based browser shell. On load it checks two installed
' products, shows a login dialog, fills the broker list and restores saved tabs and panels; on
' close it writes the open tab addresses back to user settings. Pages are webform2 instances held
' in three places: the webpage array (slot 0 for the broker panel, slot 1 for the heatmap panel),
' web_one_click, and web_pages, which maps each tab key to its browser. Open_New_Tab keeps tab
' keys, tab Tags and web_pages keys equal, so the close and open-in-browser buttons can find a
' tab's browser from its Tag. The constructor decides the language before the components are
' built, and Load then sets the login URL to match.
Imports CefSharp.WinForms

Public Class main_form
    ''' <summary>
    ''' Appended to the window title in Load and compared there to decide whether broker.txt is
    ''' read; while it is empty, no file is read.
    ''' </summary>
    Public version_type As String = ""
    ''' <summary>
    ''' Lowercasing and stripping the executable name leaves the directory with its trailing
    ''' backslash, e.g. "C:\Apps\TelraZo.exe" becomes "c:\apps\". The result is the directory only
    ''' while the file is named telrazo.exe, in any case.
    ''' </summary>
    Public exe_path As String = Application.ExecutablePath.ToLower.Replace("telrazo.exe", "")
    Public url_current As String
    ''' <summary>
    ''' Holds "ru" or "en". The constructor sets it from user settings and the language buttons
    ''' change it; settings.New and Load read it to pick the login URL.
    ''' </summary>
    Public lang_current As String = "ru"
    Public isFormClosing As Boolean = True
    Public sets As settings
    ''' <summary>
    ''' VB array bounds give four slots, 0 to 3. FormClosed treats an empty slot 0 as the sign that
    ''' Load exited before finishing.
    ''' </summary>
    Public webpage(3) As webform2  ' array of browsers: broker page, heatmap panel
    ''' <summary>
    ''' Created in Load on panel_browser_off with an empty start address.
    ''' </summary>
    Public web_one_click As webform2
    ''' <summary>
    ''' Keyed by the same string used as the tab key and TabPage.Tag. FormClosed saves each value's
    ''' address, and the close button removes the entry together with its tab.
    ''' </summary>
    Public web_pages As New Dictionary(Of String, webform2)
    Private conn_count As Int16 = 0
    Private LastWindowState As Int16
    ''' <summary>
    ''' Windows Installer API call that returns the install state of the product whose code is
    ''' passed in.
    ''' </summary>
    Public Declare Function MsiQueryProductState _
            Lib "msi.dll" (ByVal szProduct As String) As Integer


    ''' <summary>
    ''' URL set and broker/signal lists for the session. A single instance is created in Load after
    ''' the product check and before the login dialog, so nothing may read sets earlier.
    ''' </summary>
    Public Class settings

        Public isdefault As Boolean = False
        Public version As Double
        Public build As Integer
        Public acount_status As Integer = 1      ' 1=free 2=pro, 3=prolong

        'Signalparameters
        Public url_jsignal As String = "http://signalhub.example/r/?vr=j-tr-signal"
        Public url_fsignal As String = "http://signalhub.example/r/?vr=fsignal"

        ' urls
        Public url_default As String = "http://signalhub.example/app/default"
        Public url_broker As String = "http://signalhub.example/r/"
        Public url_trade As String = "http://signalhub.example/r/?vr=vfxplatrorm"
        Public url_home As String = "http://signalhub.example//r/?vr=home"
        Public url_blog As String = "http://tradeblog.example/"
        Public url_help As String = "http://signalhub.example/r/?vr=help"
        Public url_charts As String = "http://signalhub.example/r/?vr=charts"
        Public url_calendar As String = "http://signalhub.example/r/?vr=calendar"
        Public url_trends As String = "http://signalhub.example/r/?vr=trends"
        Public url_vfxcharts As String = "http://signalhub.example/charts/nomenu"
        Public url_heatmap As String = "http://signalhub.example/heatmaps/hm/"
        Public url_login As String = " http://signalhub.example/app/login"
        Public url_forum As String = "http://signalhub.example/r/?vr=forum"
        Public url_addbroker As String = "http://signalhub.example/ru/user/addsetting"

        ' dependencies
        Public broker As New Dictionary(Of String, String)
        Public signals As New Dictionary(Of String, String)

        ''' <summary>
        ''' Switches url_login to the English path when the language is "en". Load then overwrites
        ''' url_login for both languages anyway.
        ''' </summary>
        Public Sub New()
            If main_form.lang_current = "en" Then
                url_login = "http://signalhub.example/en/app/login"
            End If
        End Sub

        ''' <summary>
        ''' Sets only the isdefault flag; any exception goes to log with the place name.
        ''' </summary>
        Public Sub default_sets()
            Try
                isdefault = True

            Catch ex As Exception
                main_form.log(ex, "default_sets")
            End Try
        End Sub

    End Class

    ''' <summary>
    ''' Runs before InitializeComponent so the thread cultures are already set when localized form
    ''' resources load. On a first start (no saved language) with lang.ini present, the language
    ''' becomes "ru", or "en" if the file text contains "default=english" (case-sensitive). A later
    ''' start with "en" saved sets the cultures directly.
    ''' </summary>
    Public Sub New()
        ' read default language from ini file on first start
        Dim file As String
        ' Used only to read the ini file as plain text.
        Dim lb As New RichTextBox
        file = exe_path + "lang.ini"
        If My.Computer.FileSystem.FileExists(file) And My.Settings.language = "" Then
            lb.LoadFile(file, RichTextBoxStreamType.PlainText)
            lang_current = "ru"
            My.Settings.language = "ru"
            If lb.Text.IndexOf("default=english") > -1 Then
                lang_current = "en"
                My.Settings.language = "en"
                System.Threading.Thread.CurrentThread.CurrentUICulture = System.Globalization.CultureInfo.GetCultureInfo("en")
                System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.GetCultureInfo("en")
            End If
        ElseIf My.Settings.language = "en" Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = System.Globalization.CultureInfo.GetCultureInfo("en")
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.GetCultureInfo("en")
        End If
        ' With no ini file and no saved language, lang_current keeps its "ru" default and the
        ' setting stays empty.
        If My.Settings.language <> "" Then
            lang_current = My.Settings.language
        End If

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Succeeds when both product codes report state 5, the Windows Installer installed state.
    ''' Otherwise it warns the user, launches the installer from the net folder under the startup
    ''' directory, and returns False so Load closes the form.
    ''' </summary>
    Private Function CheckCPlus() As Boolean
        Dim CrtLib1 As Integer = MsiQueryProductState("{BD95A8CD-1D9F-35AD-981A-3E7925026EBB}") '2008
        Dim CrtLib2 As Integer = MsiQueryProductState("{B175520C-86A2-35A7-8619-86DC379688B9}")  '2013

        Dim CplusExeFullPath As String = Application.StartupPath & "\net\vcredist_x86.exe"

        If CrtLib1 = 5 And CrtLib2 = 5 Then
            Return True
        Else
            MessageBox.Show(My.Resources.messages.error_cplus, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            System.Diagnostics.Process.Start(CplusExeFullPath)
            Return False
        End If
    End Function

    ''' <summary>
    ''' The order matters: product check, title, settings, language UI, login, optional extra
    ''' broker, broker list, saved tabs, and last the broker browser.
    ''' </summary>
    Private Sub main_form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & My.Settings.language
        If Not CheckCPlus() Then
            Me.Close()
            Exit Sub
        End If
        ' For example, a resource version "1.2", build 345 and an empty version_type give the
        ' fixed prefix + "1.2 Build 345 " with a trailing space.
        Me.Text = "telraZo " + My.Resources.version + " Build " + My.Application.Info.Version.Build.ToString + " " + version_type

        sets = New settings

        OpenPosBtn.Visible = False
        If lang_current = "en" Then
            languageBtn.Image = My.Resources.en
            sets.url_login = "http://signalhub.example/en/app/login"
            ForumBtn.Visible = False
            BlogBtn.Visible = False
        Else
            sets.url_login = "http://signalhub.example/ru/app/login"   ' rewrite default login by russian one
            languageBtn.Image = My.Resources.ru
        End If
        ' login form
        ' main_form is disabled under the dialog, and Mono drops its Close there, so the login ends
        ' with Abort where it closes the program (an old version, the skip button, the timeout).
        If load_set_form.ShowDialog() = DialogResult.Abort Then
            Me.Close()
            Exit Sub
        End If

        ' load additional (cracked) brokers
        Dim lb As New RichTextBox    ' load from file
        Dim file As String
        file = exe_path + "broker.txt"
        ' When version_type has this value and broker.txt exists, the whole file text becomes the
        ' URL of one entry named "Broker". It is added before fill_combo_brokers so it appears in
        ' the combo box.
        If version_type = "cracked" Then
            If My.Computer.FileSystem.FileExists(file) Then
                lb.Clear()

                lb.LoadFile(file, RichTextBoxStreamType.PlainText)
                sets.broker.Add("Broker", lb.Text)
            End If
        End If

        log_text_box.Visible = False 'hide log text box

        ' default sets and fill broker combobox
        sets.default_sets()
        fill_combo_brokers()
        load_settings()

        ' create main browser page and fullscreen page by default
        webpage(0) = New webform2(sets.url_default, broker_panel, True)   ' broker
        web_one_click = New webform2("", panel_browser_off, False)
        tab_pages.SelectTab(tab_pages.TabPages.Item(0))

        ' A saved position with a negative coordinate is reset to the screen origin so the window
        ' opens visible.
        If My.Settings.main_form_location.X < 0 Or My.Settings.main_form_location.Y < 0 Then
            My.Settings.main_form_location = New Point(0, 0)
            Location = New Point(0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the saved address list from web_pages in dictionary enumeration order. The heatmap
    ''' setting is stored as the inverse of the collapsed state.
    ''' </summary>
    Private Sub main_form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' A Load that closed the program before it restored the saved tabs and panels leaves them
        ' as they were saved.
        If IsNothing(webpage(0)) Then Exit Sub

        My.Settings.page_urls.Clear()
        For Each item As webform2 In web_pages.Values
            If Not IsNothing(item) Then
                My.Settings.page_urls.Add(item.Browser.Address)
            End If
        Next
        ' Mono saves a collection that was changed in place only once it is set again.
        My.Settings.page_urls = My.Settings.page_urls

        My.Settings.hm_panel_visible = Not (second_cont.Panel2Collapsed)

        My.Settings.Save()
    End Sub

    ' Load form settings from user
    Sub load_settings()
        If My.Settings.signal_panel_visibility = True Then show_signals(True)
        For j As Int16 = 0 To My.Settings.page_urls.Count - 1
            Open_New_Tab(My.Settings.page_urls(j), j.ToString(), True)
            Application.DoEvents()
        Next
        ' When the panel starts collapsed, the heatmap browser is not built until the first
        ' toggle.
        If My.Settings.hm_panel_visible = True Then
            second_cont.Panel2Collapsed = False
            show_heatmap()
        Else
            second_cont.Panel2Collapsed = True
        End If
    End Sub

    ''' <summary>
    ''' Writes to log_text_box, which Load hides.
    ''' </summary>
    Public Sub log(ByVal message As String)
        log_text_box.AppendText(Now.ToLongTimeString + " : " + message + vbNewLine)
    End Sub

    ''' <summary>
    ''' Shows the full exception text in a message box first, then appends "place | message" or only
    ''' the message.
    ''' </summary>
    Public Sub log(ByVal e As Exception, Optional place As String = "")   ' log error
        MessageBox.Show(e.ToString)
        If place.Length > 0 Then
            log_text_box.AppendText(Now.ToLongTimeString + " : " + place + " | " + e.Message + vbNewLine)
        Else
            log_text_box.AppendText(Now.ToLongTimeString + " : " + e.Message + vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' Appends without clearing, so a second call would list every name twice.
    ''' </summary>
    Public Sub fill_combo_brokers()
        For j As Int16 = 0 To sets.broker.Count - 1
            combo_broker.Items.Add(sets.broker.Keys(j))
        Next
        log("brokers filled, count =  " + sets.broker.Count.ToString)
    End Sub


    ''' <summary>
    ''' Builds the heatmap browser on the first call only. Callers control whether it is shown
    ''' through Panel2Collapsed.
    ''' </summary>
    Public Sub show_heatmap(Optional visible As Boolean = False)
        If webpage(1) Is Nothing Then
            webpage(1) = New webform2(sets.url_heatmap, panel_heatmaps, False)
        End If

    End Sub

    ''' <summary>
    ''' Toggles the signal panel; flag forces it to show. Hidden becomes shown, and shown with flag
    ''' False becomes hidden and closes find_signal_form. The state is saved for load_settings on
    ''' the next start.
    ''' </summary>
    Sub show_signals(Optional flag As Boolean = False)
        If Not panel_signals.Visible Or flag Then
            panel_signals.Visible = True
            find_signal_form.Show(panel_signals)
            My.Settings.signal_panel_visibility = True
        Else
            If panel_signals.Visible = True Then
                panel_signals.Visible = False
                My.Settings.signal_panel_visibility = False
                find_signal_form.Close()
            End If
        End If
    End Sub


    ''' <summary>
    ''' An index above the tab count is clamped to the count and a page is added there. For example,
    ''' with 2 tabs, index 5 becomes 2 and a page named "page2" is added. An existing browser in
    ''' that slot is reused by navigating it.
    ''' </summary>
    Private Sub OpenOnTab(ByVal url As String, index As Integer, Optional isNew As Boolean = False)  ' old-style routine, not used anymore 

        If tab_pages.TabCount < index Then
            index = tab_pages.TabCount
            tab_pages.TabPages.Add("page" + index.ToString, "")
        End If

        If webpage(index) Is Nothing Then
            webpage(index) = New webform2(url, tab_pages.TabPages(index))
        Else
            webpage(index).Navigate(url)
        End If

    End Sub

    ''' <summary>
    ''' An existing key selects the tab and navigates only when isnavigate is set. A new key adds a
    ''' tab, registers its browser in web_pages and sets its Tag; the tab is brought forward only
    ''' when select_page is set. The ContainsKey check keeps web_pages.Add from meeting a repeated
    ''' key, as long as tabs and entries are removed together.
    ''' </summary>
    Private Sub Open_New_Tab(ByVal url As String, ByVal key As String, Optional select_page As Boolean = False, Optional isnavigate As Boolean = False)

        ' tab pages have 
        ' key = string for tabpages collection
        ' tag = key, used to find the page's browser
        ' page title = "..."

        If tab_pages.TabPages.ContainsKey(key) Then
            tab_pages.SelectTab(tab_pages.TabPages(key))
            If isnavigate Then
                web_pages(key).Navigate(url)
            End If
        Else
            tab_pages.TabPages.Add(key, "...")      ' key = new tag, text - label 
            web_pages.Add(key, New webform2(url, tab_pages.TabPages(key)))
            tab_pages.TabPages(key).Tag = key
            If select_page Then
                tab_pages.SelectTab(tab_pages.TabPages(key))    ' select tab by key
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects an existing tab by key or adds one. The browser it creates is not stored in
    ''' web_pages.
    ''' </summary>
    Private Sub Open_New_Tab_old(ByVal url As String, ByVal key As String)
        Try
            ' if page already open select it
            If tab_pages.TabPages.ContainsKey(key) Then
                tab_pages.SelectTab(tab_pages.TabPages(key))
                Exit Sub
            End If
            ' else create new page
            tab_pages.TabPages.Add(key, "...")      ' key = new tag, text - label 
            Dim wp As New webform2(url, tab_pages.TabPages(key))
        Catch ex As Exception
            log(ex, "mainform:open_new_tab")
        End Try
    End Sub

    ''' <summary>
    ''' Builds webpage(0) on the first tab page if it is missing, then navigates it to the selected
    ''' broker's URL.
    ''' </summary>
    Private Sub combo_broker_Click(sender As Object, e As EventArgs)
        Dim selected_broker = combo_broker.Text
        If selected_broker.Length > 0 Then
            If webpage(0) Is Nothing Then
                webpage(0) = New webform2(sets.broker(selected_broker), tab_pages.TabPages(0))
            End If
            webpage(0).Navigate(sets.broker(selected_broker))
        End If
    End Sub

    ''' <summary>
    ''' Uses the fixed "home" key, so a second call selects the existing tab.
    ''' </summary>
    Public Sub Open_home()
        Dim tag As String = "ya.ru"
        Try
            If tab_pages.TabPages.ContainsKey("home") Then
                tab_pages.SelectTab(tab_pages.TabPages("home"))
                Exit Sub
            End If
            tab_pages.TabPages.Add("home", "...")      ' key = new tag, text - label 
            Dim wp As New webform2(tag, tab_pages.TabPages("home"))
        Catch ex As Exception
            log(ex, "mainform:open_gome")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the chosen name's URL and either builds the broker panel browser or navigates the
    ''' existing one.
    ''' </summary>
    Private Sub combo_broker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combo_broker.SelectedIndexChanged  ' open new broker page
        Dim selected_broker = combo_broker.Text
        If selected_broker.Length > 0 Then
            Dim url As String = sets.broker(selected_broker)
            If webpage(0) Is Nothing Then
                webpage(0) = New webform2(url, broker_panel, True)
            Else
                webpage(0).Navigate(url)
            End If
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Open_New_Tab(sets.url_home, "home")
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        about_form.ShowDialog()
    End Sub

    ''' <summary>
    ''' For an ordinary tab, the browser is found through the tab's Tag and its current address is
    ''' handed to the shell. For the broker tab, the combo box's URL is used and opened only when it
    ''' is longer than 10 characters. Failures are logged with a place tag.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click    ' open current page in browser
        If Not tab_pages.SelectedTab.Name = "broker_page" Then
            Try
                Dim tab As webform2 = web_pages.Item(tab_pages.SelectedTab.Tag)
                Dim current_url As String = tab.Browser.Address
                System.Diagnostics.Process.Start(current_url)
            Catch ex As Exception
                log(ex, "OpenInBrowser#1")
            End Try
        Else
            Try
                Dim selected_broker = combo_broker.Text
                If selected_broker.Length = 0 Then
                    Exit Sub
                End If
                Dim selected_url As String = sets.broker(selected_broker)
                If selected_url.Length > 10 Then System.Diagnostics.Process.Start(selected_url)
            Catch ex As Exception
                log(ex, "OpenInBrowser#2")
            End Try
        End If
    End Sub


    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Flips the heatmap panel; show_heatmap builds its browser the first time.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click   ' Show/hide heatmap 
        If second_cont.Panel2Collapsed Then
            second_cont.Panel2Collapsed = False
        Else
            second_cont.Panel2Collapsed = True
        End If

        show_heatmap()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        ' The key is the current time as HH:mm:ss, so each click opens a new charts tab. Two
        ' clicks in the same second, e.g. both at 14:05:09, share a key, and the second click
        ' selects the first tab.
        Dim tag As String = TimeString

        Open_New_Tab(sets.url_charts, tag)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles BlogBtn.Click       ' blog 
        Open_New_Tab(sets.url_blog, "blog")
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click   ' show/hide signal panel
        show_signals()
    End Sub

    Private Sub panel_signals_Paint(sender As Object, e As PaintEventArgs) Handles panel_signals.Paint

    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub combo_symbol_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combo_symbol.SelectedIndexChanged
        ' For example, choosing EURUSD appends "?symb=EURUSD". The fixed key reuses one tab and
        ' navigates it to each new symbol.
        Dim additional As String = "?symb=" + combo_symbol.Text
        Open_New_Tab(sets.url_vfxcharts + additional, "vfxcharts", True, True)
    End Sub

    Private Sub find_signal_panel_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ForumBtn.Click      ' forum open
        Open_New_Tab(sets.url_forum, "forum")
    End Sub

    ' close panel
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        ' The broker and log tabs cannot be closed. For other tabs the web_pages entry is removed
        ' by Tag before the tab is disposed, which frees the key so the same page can be opened
        ' again.
        If tab_pages.SelectedTab.Name = "broker_page" Or tab_pages.SelectedTab.Name = "log_page" Then
            Exit Sub
        End If

        web_pages.Remove(tab_pages.SelectedTab.Tag)
        tab_pages.SelectedTab.Dispose()
    End Sub

    ' trend page load
    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        Open_New_Tab(sets.url_trends, "trends")
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        Open_New_Tab(sets.url_calendar, "news")
    End Sub

    Private Sub ToolStripDropDownButton1_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles OpenPosBtn.DropDownItemClicked
        open_pos_form.ShowDialog(e.ClickedItem.Text)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Shows UTC time, formatted by the culture set in the constructor.
        Dim t As Date = Date.UtcNow()
        lbTime.Text = t.ToLongTimeString
    End Sub

    Private Sub ToolStripDropDownButton2_Click(sender As Object, e As EventArgs) Handles languageBtn.Click         ' lang selector eng/rus

    End Sub

    ''' <summary>
    ''' Only the stored choice changes here; the UI language follows at the next start, because the
    ''' constructor sets the cultures and FormClosed saves the setting.
    ''' </summary>
    Private Sub EnglishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishBtn.Click
        lang_current = "en"
        languageBtn.Image = My.Resources.en
        My.Settings.language = "en"
        MessageBox.Show("Language chanded. Please restart telraZo.")

    End Sub

    ''' <summary>
    ''' Same as the English handler, with "ru" and the Russian icon.
    ''' </summary>
    Private Sub RussianBtn_Click(sender As Object, e As EventArgs) Handles RussianBtn.Click
        lang_current = "ru"
        languageBtn.Image = My.Resources.ru
        My.Settings.language = "ru"
        MessageBox.Show("Язык изменен. Пожалуйста перезапустите telraZo")
    End Sub

    Private Sub main_menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles main_menu.ItemClicked

    End Sub
End Class
