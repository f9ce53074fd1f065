' Hosts a Chromium browser from CefSharp inside a WinForms form that can stand alone or sit inside
' a Panel or TabPage. The form registers itself as the browser's life-span, menu, request and
' dialog handler, so CEF callbacks come back to the methods in this class. OnBeforeBrowse decides
' which navigations go ahead. It sends some to the system browser and some to main_form's
' one-click browser, and it decodes a "?cstt=" query value into arr for other code to read.
' Callbacks that change the UI go through BeginInvoke with a matching delegate.
Imports System
Imports System.Text
Imports System.Windows.Forms
Imports CefSharp
Imports CefSharp.WinForms

Public Class webform2
    Implements ILifeSpanHandler
    Implements IMenuHandler
    Implements IRequestHandler
    Implements IResponse
    Implements IJsDialogHandler

    ''' <summary>
    ''' When True, OnBeforeBrowse looks in each URL for a "?cstt=" payload. It is on by default.
    ''' </summary>
    Public is_check_settings As Boolean = True
    Public load_set_complite As Boolean = False
    Public Browser As ChromiumWebBrowser
    ''' <summary>
    ''' Cef.Initialize may run only once per process, so the IsInitialized guard lets several of
    ''' these forms share one engine. Settings, user agent and cookie are applied only by the first
    ''' form created.
    ''' </summary>
    Public Sub ChromiumCoreInit()
        If CefSharp.Cef.IsInitialized = False Then
            Dim settings As New CefSharp.CefSettings
            ' The cache and the cookie store share one folder under the user's temp directory, so
            ' they persist between runs.
            settings.CachePath = My.Computer.FileSystem.SpecialDirectories.Temp & "\cefvfx"
            ' The fixed user-agent string ends with main_form.version_type, so the server can tell
            ' the build type from the agent.
            settings.UserAgent = "Mozilla/5.0 (Windows NT 6.1; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/37.0.2062.94 Safari/537.36 telrazo/2.1" & main_form.version_type
            CefSharp.Cef.Initialize(settings)
            CefSharp.Cef.SetCookiePath(My.Computer.FileSystem.SpecialDirectories.Temp & "\cefvfx", True)
            CefSharp.Cef.SetCookie("http://telrazo.example/", "/", "zennezo", "sdgtfd", New DateTime(2100, 1, 1))
        End If
    End Sub
    ''' <summary>
    ''' Registers this form as every handler before the first load, so popups, navigations and
    ''' alerts from the first page already reach the methods below.
    ''' </summary>
    Private Sub CreateWebBrowser(ByVal url As String)
        Me.Browser = New ChromiumWebBrowser(url)
        Browser.Dock = DockStyle.Fill
        Me.panel_for_browser.Controls.Add(Me.Browser)

        Browser.BackColor = ColorTranslator.FromHtml("#F0F0F0")
        Browser.Visible = True
        Browser.LifeSpanHandler = Me
        Browser.MenuHandler = Me
        Browser.RequestHandler = Me
        Browser.JsDialogHandler = Me
        AddHandler Browser.TitleChanged, AddressOf OnBrowserTitleChanged

        Browser.Visible = True
    End Sub
    Public Sub New(ByVal url As String)
        InitializeComponent()
        ChromiumCoreInit()
        CreateWebBrowser(url)
    End Sub

    ''' <summary>
    ''' The form is embedded as a borderless child control that fills obj. When showmenu is False,
    ''' the navigation toolbar is hidden.
    ''' </summary>
    Public Sub New(ByVal url As String, ByRef obj As Panel, Optional ByVal showmenu As Boolean = True)
        InitializeComponent()
        ChromiumCoreInit()
        If showmenu = False Then browser_menu.Visible = False
        CreateWebBrowser(url)
        Me.Dock = DockStyle.Fill
        Me.TopLevel = False
        Me.Parent = obj
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        obj.Controls.Add(Me)
        Me.Show()
    End Sub
    ''' <summary>
    ''' The same embedding without a menu option. SetTitle writes tab captions only for this parent
    ''' type.
    ''' </summary>
    Public Sub New(ByVal url As String, ByRef obj As TabPage)
        ChromiumCoreInit()
        InitializeComponent()
        CreateWebBrowser(url)
        Me.Dock = DockStyle.Fill
        Me.TopLevel = False
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        obj.Controls.Add(Me)
        Me.Show()
    End Sub
    ''' <summary>
    ''' Stops any load in progress before starting a new one, so two loads never overlap.
    ''' </summary>
    Public Sub Navigate(url As String)
        If Browser.IsLoading Then
            Browser.Stop()
        End If
        Browser.Load(url)
    End Sub
    Delegate Sub SetTitle_dalegate(title As String)
    Public Sub SetTitle(title As String)
        ' Only a TabPage parent gets a caption, cut to 15 characters plus "...", so a 20-character
        ' title shows as 18 characters. A top-level form has no parent and gets none.
        If Me.Parent IsNot Nothing AndAlso Me.Parent.GetType.ToString = "System.Windows.Forms.TabPage" Then
            If title.Length > 15 Then
                Me.Parent.Text = Strings.Left(title, 15) & "..."
            Else
                Me.Parent.Text = title
            End If
        End If

    End Sub
    Private Sub OnBrowserTitleChanged(sender As Object, e As TitleChangedEventArgs)
        Dim title As String = e.Title
        ' The title arrives on a browser callback, not on the form's own thread. BeginInvoke
        ' queues SetTitle onto the form's thread without making the browser wait.
        Me.BeginInvoke(New SetTitle_dalegate(AddressOf SetTitle), New Object() {title})
    End Sub

    Public Sub OnBeforeClose(browser As IWebBrowser) Implements ILifeSpanHandler.OnBeforeClose
    End Sub

    Public Function OnBeforeContextMenu(ByVal browser As IWebBrowser) As Boolean Implements IMenuHandler.OnBeforeContextMenu
        'Return True to cancel context menu
        Return False
    End Function

    ''' <summary>
    ''' Instead of opening a new window, the popup's URL is loaded into this same browser, and
    ''' returning True cancels the popup.
    ''' </summary>
    Public Function OnBeforePopup(ByVal browser As IWebBrowser, ByVal url As String, ByRef x As Integer, ByRef y As Integer, ByRef width As Integer, ByRef height As Integer) As Boolean Implements ILifeSpanHandler.OnBeforePopup
        browser.Load(url)
        Return True
    End Function

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Browser.Forward()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Browser.Back()
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        Browser.Refresh()
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        Browser.Stop()
    End Sub
    Public Function ExecuteJavascriptWithResult(java_cmd As String) As String
        Return ""
    End Function

    Public Function GetAuthCredentials(browser As IWebBrowser, isProxy As Boolean, host As String, port As Integer, realm As String, scheme As String, ByRef username As String, ByRef password As String) As Boolean Implements IRequestHandler.GetAuthCredentials
        Return False
    End Function
    Delegate Sub SetAddress_dalegate(title As String)
    Public Sub SetAddres(title As String)
        main_form.Text = title
    End Sub
    Delegate Sub set_setts_dalegate(sarr() As String)
    Public Sub set_setts(ByVal sarr() As String)
        Try

            ' Needs at least five fields: an integer status, then two key/value pairs for broker.
            ' Too few fields, a non-numeric status or a failing Add is logged under "getset". Any
            ' field set before the failure stays set.
            main_form.sets.acount_status = CInt(sarr(0))
            main_form.sets.broker.Add(sarr(1), sarr(2))
            main_form.sets.broker.Add(sarr(3), sarr(4))

        Catch ex As Exception
            main_form.log(ex, "getset")
        End Try
    End Sub

    Public Function isContain(ByVal str As String, ByVal search_string As String) As Boolean
        ' InStr returns a 1-based position, or 0 when search_string is absent.
        If InStr(str, search_string) > 0 Then Return True
        Return False
    End Function

    Delegate Sub one_click_trade_dalegate(url As String)
    Public Sub one_click_trade(url As String)
        main_form.web_one_click.Navigate(url)
    End Sub

    Private Function IsWebUrl(ByVal url As String) As Boolean
        Dim parsed As Uri = Nothing
        ' Accepts only absolute http or https URLs, so Process.Start below is given web addresses
        ' and never other schemes or local paths.
        Return Uri.TryCreate(url, UriKind.Absolute, parsed) AndAlso (parsed.Scheme = Uri.UriSchemeHttp OrElse parsed.Scheme = Uri.UriSchemeHttps)
    End Function

    Public Function OnBeforeBrowse(browser As IWebBrowser, request As IRequest, isRedirect As Boolean) As Boolean Implements IRequestHandler.OnBeforeBrowse


        ' Explicit navigations whose URL contains "googleads" open in the system browser, and
        ' returning True cancels them here.
        If InStr(request.Url, "googleads") And request.TransitionType = TransitionType.Explicit Then
            If IsWebUrl(request.Url) Then Diagnostics.Process.Start(request.Url)
            Return True
        End If
        ' URLs with both "vfxaction" and "newwnd" are handled the same way: opened outside and
        ' cancelled here.
        If isContain(request.Url, "vfxaction") = True And _
            isContain(request.Url, "newwnd") = True And _
            request.TransitionType = TransitionType.Explicit _
            Then
            If IsWebUrl(request.Url) Then Diagnostics.Process.Start(request.Url)
            Return True
        End If
        If isContain(request.Url, "vfxaction") = True And _
            isContain(request.Url, "oneclick") = True And _
            request.TransitionType = TransitionType.Explicit _
            Then
            ' "oneclick" actions are rewritten from "vfxaction" to "finaction" and loaded in
            ' main_form's one-click browser, on the form's thread. This browser does not navigate.
            Dim url = request.Url.Replace("vfxaction", "finaction")
            Me.BeginInvoke(New one_click_trade_dalegate(AddressOf one_click_trade), New Object() {url})
            Return True
        End If



        If is_check_settings = True Then

            Dim tempr, decr As String
            Dim cstt As Integer
            Dim surl As String = request.Url

            ' InStr gives the position of "?" in "?cstt=", or 0 when the marker is missing.
            cstt = InStr(request.Url, "?cstt=")
            Try
                If cstt > 0 Then
                    tempr = Strings.Right(surl, surl.Length - cstt - 5)
                    Dim encode() As Byte = Convert.FromBase64String(tempr)
                    decr = System.Text.Encoding.UTF8.GetString(encode)

                    ' Fields are separated by "|". load_set_form reads them from arr and hands them
                    ' to its own set_setts.
                    arr = Split(decr, "|")
                End If
            Catch ex As Exception
                ' A value that is not valid Base64 ends in a message box. arr keeps its old
                ' contents, and the navigation still goes ahead.
                MessageBox.Show(ex.Message)
            End Try

        End If

        ' Returning False lets every navigation not cancelled above continue.
        Return False
    End Function
    ''' <summary>
    ''' Filled by OnBeforeBrowse. It is Nothing until a "?cstt=" URL is seen.
    ''' </summary>
    Public arr() As String
    Public applogin As Boolean = False

    Public Function OnBeforePluginLoad(browser As IWebBrowser, url As String, policyUrl As String, info As IWebPluginInfo) As Boolean Implements IRequestHandler.OnBeforePluginLoad
        Return False
    End Function

    Public Function OnBeforeResourceLoad(browser As IWebBrowser, request As IRequest, response As IResponse) As Boolean Implements IRequestHandler.OnBeforeResourceLoad
        Return False
    End Function

    Public Function OnCertificateError(browser As IWebBrowser, errorCode As CefErrorCode, requestUrl As String) As Boolean Implements IRequestHandler.OnCertificateError
        Return False
    End Function

    Public Sub OnPluginCrashed(browser As IWebBrowser, pluginPath As String) Implements IRequestHandler.OnPluginCrashed

    End Sub

    Public Sub OnRenderProcessTerminated(browser As IWebBrowser, status As CefTerminationStatus) Implements IRequestHandler.OnRenderProcessTerminated

    End Sub
    Private Sub get_java_result()
        ' The page height is taken as the largest of five body and document measurements.
        Dim task = Browser.EvaluateScriptAsync("(function() { var body = document.body, html = document.documentElement; return  Math.max( body.scrollHeight, body.offsetHeight, html.clientHeight, html.scrollHeight, html.offsetHeight ); })();")
        ' FromCurrentSynchronizationContext needs a synchronization context on the calling thread,
        ' so this method must be called from the form's UI thread.
        Dim continuation = task.ContinueWith(Sub(t)
                                                 If Not t.IsFaulted Then
                                                     Dim response As JavascriptResponse = t.Result
                                                 End If


                                             End Sub, TaskScheduler.FromCurrentSynchronizationContext())

    End Sub

    Public Sub Cancel() Implements IResponse.Cancel
    End Sub

    Public Sub Redirect(url As String) Implements IResponse.Redirect
    End Sub

    Private Sub panel_for_browser_Paint(sender As Object, e As PaintEventArgs) Handles panel_for_browser.Paint

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub webform2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


    Public Function OnJSAlert(browser As IWebBrowser, url As String, message As String) As Boolean Implements IJsDialogHandler.OnJSAlert
        ' Visual Basic has no escape sequences, so "\r\n" here is four literal characters, and the
        ' page's text versions of them become real line breaks. Returning True tells CEF the alert
        ' was handled, so it shows no dialog of its own.
        MessageBox.Show(message.Replace("\r\n", ControlChars.NewLine), "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return True
    End Function


    ''' <summary>
    ''' The empty body returns False, the default for a Boolean function, and leaves retval unset.
    ''' The same holds for OnJSPrompt below.
    ''' </summary>
    Public Function OnJSConfirm(browser As IWebBrowser, url As String, message As String, ByRef retval As Boolean) As Boolean Implements IJsDialogHandler.OnJSConfirm

    End Function


    Public Function OnJSPrompt(browser As IWebBrowser, url As String, message As String, defaultValue As String, ByRef retval As Boolean, ByRef result As String) As Boolean Implements IJsDialogHandler.OnJSPrompt

    End Function
End Class
