Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports zennezo

' Runs the program's forms as My.Application runs them, on one thread, with the signal hub stand-in
' as the HTTP proxy. My.Forms keeps default forms for each thread, so each Run is a new start.
Friend Module Ui
    Public Const good_account As String = "2|Alfa|http://alfa.example/|Beta|http://beta.example/open|2.1|Gamma,Delta"
    Public ReadOnly account_file As String = Path.Combine(Path.GetTempPath(), "telrazo-tests-account.txt")
    Public ReadOnly hub_urls As New List(Of String)   ' what the stand-in was asked for
    Public boxes As New List(Of String)               ' the texts of the message boxes shown
    Private hub As Process

    ' Each test run is a new user, whose settings Mono keeps under XDG_DATA_HOME.
    Sub New()
        Dim user_data As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(user_data)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", user_data)
    End Sub
    Private timers As List(Of System.Windows.Forms.Timer)

    ''' <summary>Runs body on a thread of its own, closing each message box that it opens.</summary>
    Public Sub Run(body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim ui_thread As New Thread(
            Sub()
                boxes = New List(Of String)
                timers = New List(Of System.Windows.Forms.Timer)
                Every(AddressOf CloseMessageBoxes)
                Try
                    body()
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                End Try
                timers.ForEach(Sub(t) t.Dispose())
                For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    open.Dispose()
                Next
            End Sub)
        ui_thread.SetApartmentState(ApartmentState.STA)
        ui_thread.Start()
        ui_thread.Join()
        failure?.Throw()
    End Sub

    ''' <summary>
    ''' Starts the program: main_form, with its login against the stand-in, on new settings or, with
    ''' saved, on the settings that the last start saved.
    ''' </summary>
    Public Function Start(Optional account As String = good_account, Optional saved As Boolean = False) As main_form
        StartHub()
        If account Is Nothing Then File.Delete(account_file) Else File.WriteAllText(account_file, account)
        If saved Then
            zennezo.My.MySettings.Default.Reload()
        Else
            With zennezo.My.MySettings.Default
                .language = ""
                .page_urls.Clear()
                .hm_panel_visible = False
                .signal_panel_visibility = False
                .main_form_location = New Point(0, 0)
            End With
        End If
        SyncLock hub_urls
            hub_urls.Clear()
        End SyncLock
        Dim form As main_form = zennezo.My.MyProject.Forms.main_form
        form.Show()
        Return form
    End Function

    ''' <summary>Calls action every 100 ms on this thread, within modal dialogs too.</summary>
    Public Sub Every(action As Action)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
        AddHandler t.Tick, Sub() action()
        timers.Add(t)
    End Sub

    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 10) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Function Asked(url As String) As Boolean
        Return WaitFor(Function()
                           SyncLock hub_urls
                               Return hub_urls.Contains(url)
                           End SyncLock
                       End Function)
    End Function

    Private Sub CloseMessageBoxes()
        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToArray()
            boxes.Add(CStr(box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            box.Close()
        Next
    End Sub

    Private Sub StartHub()
        If hub IsNot Nothing Then Exit Sub
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim exe As String = Path.Combine(Path.GetDirectoryName(GetType(Ui).Assembly.Location), "signalhub.exe")
        hub = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" {port} ""{account_file}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler hub.OutputDataReceived, Sub(sender, e)
                                               SyncLock hub_urls
                                                   hub_urls.Add(e.Data)
                                               End SyncLock
                                           End Sub
        hub.BeginOutputReadLine()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() hub.Kill()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
        WaitFor(Function()
                    Try
                        Using client As New Sockets.TcpClient("127.0.0.1", port)
                            Return True
                        End Using
                    Catch ex As Sockets.SocketException
                        Return False
                    End Try
                End Function)
    End Sub
End Module
