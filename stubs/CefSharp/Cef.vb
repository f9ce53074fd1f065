' Stand-in for CefSharp, the Chromium browser control, which can't run here (a renderer). It holds
' only what webform2 uses. ChromiumWebBrowser renders no page: it fetches each address with
' HttpWebRequest through the system proxy (http_proxy), puts each navigation and redirect to its
' request handler, and paints its address and title as text. It runs no script, opens no popup and
' shows no context menu or script dialog, so those handlers are kept and never called.
Imports System.Net
Imports System.Text.RegularExpressions

Namespace CefSharp

    Public Class CefSettings
        Public Property CachePath As String
        Public Property UserAgent As String
    End Class

    Public NotInheritable Class Cef
        Private Shared settings As CefSettings
        ' The one cookie jar that every browser sends.
        Friend Shared ReadOnly Cookies As New CookieContainer

        Public Shared ReadOnly Property IsInitialized As Boolean
            Get
                Return settings IsNot Nothing
            End Get
        End Property

        Friend Shared ReadOnly Property UserAgent As String
            Get
                Return settings?.UserAgent
            End Get
        End Property

        ' The settings are kept; CachePath goes unused.
        Public Shared Sub Initialize(cefSettings As CefSettings)
            settings = cefSettings
        End Sub

        ' The path is accepted, and cookies stay in memory.
        Public Shared Function SetCookiePath(path As String, persistSessionCookies As Boolean) As Boolean
            Return True
        End Function

        Public Shared Function SetCookie(url As String, path As String, name As String, value As String, expires As DateTime) As Boolean
            Cookies.Add(New Uri(url), New Cookie(name, value, path) With {.Expires = expires})
            Return True
        End Function
    End Class

    Public Interface IWebBrowser
        Sub Load(url As String)
    End Interface

    Public Interface IRequest
        ReadOnly Property Url As String
        ReadOnly Property TransitionType As TransitionType
    End Interface

    Public Interface IResponse
        Sub Cancel()
        Sub Redirect(url As String)
    End Interface

    Public Interface IWebPluginInfo
    End Interface

    Public Enum TransitionType
        Explicit
    End Enum

    Public Enum CefErrorCode
        None
    End Enum

    Public Enum CefTerminationStatus
        AbnormalTermination
    End Enum

    Public Interface ILifeSpanHandler
        Function OnBeforePopup(browser As IWebBrowser, url As String, ByRef x As Integer, ByRef y As Integer, ByRef width As Integer, ByRef height As Integer) As Boolean
        Sub OnBeforeClose(browser As IWebBrowser)
    End Interface

    Public Interface IMenuHandler
        Function OnBeforeContextMenu(browser As IWebBrowser) As Boolean
    End Interface

    Public Interface IRequestHandler
        Function OnBeforeBrowse(browser As IWebBrowser, request As IRequest, isRedirect As Boolean) As Boolean
        Function OnBeforeResourceLoad(browser As IWebBrowser, request As IRequest, response As IResponse) As Boolean
        Function OnBeforePluginLoad(browser As IWebBrowser, url As String, policyUrl As String, info As IWebPluginInfo) As Boolean
        Function OnCertificateError(browser As IWebBrowser, errorCode As CefErrorCode, requestUrl As String) As Boolean
        Function GetAuthCredentials(browser As IWebBrowser, isProxy As Boolean, host As String, port As Integer, realm As String, scheme As String, ByRef username As String, ByRef password As String) As Boolean
        Sub OnPluginCrashed(browser As IWebBrowser, pluginPath As String)
        Sub OnRenderProcessTerminated(browser As IWebBrowser, status As CefTerminationStatus)
    End Interface

    Public Interface IJsDialogHandler
        Function OnJSAlert(browser As IWebBrowser, url As String, message As String) As Boolean
        Function OnJSConfirm(browser As IWebBrowser, url As String, message As String, ByRef retval As Boolean) As Boolean
        Function OnJSPrompt(browser As IWebBrowser, url As String, message As String, defaultValue As String, ByRef retval As Boolean, ByRef result As String) As Boolean
    End Interface

    Public Class TitleChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Title As String

        Public Sub New(pageTitle As String)
            Title = pageTitle
        End Sub
    End Class

    Public Class JavascriptResponse
    End Class

End Namespace

Namespace CefSharp.WinForms

    Public Class ChromiumWebBrowser
        Inherits Control
        Implements IWebBrowser

        Public Property LifeSpanHandler As ILifeSpanHandler
        Public Property MenuHandler As IMenuHandler
        Public Property RequestHandler As IRequestHandler
        Public Property JsDialogHandler As IJsDialogHandler
        Public Event TitleChanged As EventHandler(Of TitleChangedEventArgs)
        Public ReadOnly Property Address As String
        Public ReadOnly Property IsLoading As Boolean

        Private page_title As String
        Private pending_url As String
        ' Counts the navigations, so that a fetch which a newer navigation or Stop has overtaken is dropped.
        Private navigation As Integer
        Private ReadOnly history As New List(Of String)
        Private history_index As Integer = -1

        ' As in CEF, the address is known before the browser loads it.
        Public Sub New(url As String)
            pending_url = url
            _Address = url
        End Sub

        ' As in CEF, the first navigation starts once the handle exists, so the handlers set after
        ' construction take part.
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If pending_url IsNot Nothing Then
                Dim url As String = pending_url
                pending_url = Nothing
                Load(url)
            End If
        End Sub

        Public Sub Load(url As String) Implements IWebBrowser.Load
            If Not IsHandleCreated Then
                pending_url = url
            ElseIf Navigate(url) Then
                history.RemoveRange(history_index + 1, history.Count - history_index - 1)
                history.Add(url)
                history_index += 1
            End If
        End Sub

        Public Sub Back()
            If history_index > 0 AndAlso Navigate(history(history_index - 1)) Then history_index -= 1
        End Sub

        Public Sub Forward()
            If history_index < history.Count - 1 AndAlso Navigate(history(history_index + 1)) Then history_index += 1
        End Sub

        ' Reloads the address.
        Public Shadows Sub Refresh()
            If Address IsNot Nothing Then Navigate(Address)
        End Sub

        Public Sub [Stop]()
            navigation += 1
            _IsLoading = False
        End Sub

        ' There is no script engine, so the task fails.
        Public Function EvaluateScriptAsync(script As String) As Task(Of JavascriptResponse)
            Return Task.FromException(Of JavascriptResponse)(New NotSupportedException("The browser stand-in runs no script."))
        End Function

        ' Returns False when the request handler cancels the navigation.
        Private Function Navigate(url As String) As Boolean
            If RequestHandler IsNot Nothing AndAlso RequestHandler.OnBeforeBrowse(Me, New Request(url), False) Then Return False
            navigation += 1
            _Address = url
            _IsLoading = True
            Invalidate()
            Dim id As Integer = navigation
            If Regex.IsMatch(url, "^https?://", RegexOptions.IgnoreCase) Then
                Task.Run(Sub() Fetch(url, id))
            Else
                Finish(url, Nothing, id)
            End If
            Return True
        End Function

        ' Runs off the UI thread. Redirects are not followed by HttpWebRequest: each one is put to the
        ' request handler first, on the control's thread.
        Private Sub Fetch(url As String, id As Integer)
            Dim title As String = Nothing
            Try
                Do
                    Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
                    request.AllowAutoRedirect = False
                    request.UserAgent = Cef.UserAgent
                    request.CookieContainer = Cef.Cookies
                    Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                        Dim location As String = response.Headers("Location")
                        If CInt(response.StatusCode) \ 100 <> 3 OrElse location Is Nothing Then
                            Using reader As New IO.StreamReader(response.GetResponseStream())
                                Dim found As Match = Regex.Match(reader.ReadToEnd(), "<title>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                                If found.Success Then title = WebUtility.HtmlDecode(found.Groups(1).Value)
                            End Using
                            Exit Do
                        End If
                        Dim target As String = New Uri(New Uri(url), location).AbsoluteUri
                        Dim go As Boolean = CBool(Invoke(New Func(Of Boolean)(
                            Function() id = navigation AndAlso Not (RequestHandler IsNot Nothing AndAlso RequestHandler.OnBeforeBrowse(Me, New Request(target), True)))))
                        If Not go Then
                            BeginInvoke(New Action(Sub() If id = navigation Then _IsLoading = False))
                            Exit Sub
                        End If
                        ' A redirect that only adds a fragment would bring the same redirect again:
                        ' its address is taken as the page.
                        Dim same_page As Boolean = New Uri(target).GetLeftPart(UriPartial.Query) = New Uri(url).GetLeftPart(UriPartial.Query)
                        url = target
                        If same_page Then Exit Do
                    End Using
                Loop
            Catch ex As WebException
                ' The fetch failed: the address stands for the title.
            End Try
            BeginInvoke(New Action(Sub() Finish(url, title, id)))
        End Sub

        Private Sub Finish(url As String, title As String, id As Integer)
            If id <> navigation Then Exit Sub
            _Address = url
            _IsLoading = False
            page_title = If(title, url)
            Invalidate()
            RaiseEvent TitleChanged(Me, New TitleChangedEventArgs(page_title))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, page_title & vbCrLf & Address, Font, ClientRectangle, ForeColor, TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix)
        End Sub

        Private Class Request
            Implements IRequest

            Public ReadOnly Property Url As String Implements IRequest.Url

            Public Sub New(address As String)
                Url = address
            End Sub

            Public ReadOnly Property TransitionType As TransitionType Implements IRequest.TransitionType
                Get
                    Return TransitionType.Explicit
                End Get
            End Property
        End Class
    End Class

End Namespace
