''' <summary>
''' Runs a login page in a browser hosted on panel_main and applies the values it returns to
''' main_form.sets. Timer1 polls the browser on each tick. Once the browser's arr holds data,
''' set_setts applies it and the form closes. The panel appears only after the browser's address
''' contains "#vfx_applogin". The form ends with Abort when the server requires a newer version,
''' after a 600-tick timeout, or when the user skips.
''' </summary>
Public Class load_set_form
    Private server_settings_url As String
    Private login_browser As webform2
    Private cnt_timer As Int16

    Private Sub load_set_form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
        Timer2.Enabled = False

        login_browser = New webform2(main_form.sets.url_login, panel_main, False)
        ' Moved off-screen so the page loads unseen until Timer1 finds the marker in the address.
        panel_main.Location = New Point(-1000, -1000)
        cnt_timer = 0

    End Sub

    ''' <summary>
    ''' Reads fields by position: 0 is the account status, 1/2 and 3/4 are broker name/URL pairs, 5
    ''' is the required version, and 6 is a comma list of broker names. An exception is logged and
    ''' stops all later steps.
    ''' </summary>
    Private Sub set_setts(sarr() As String)
        Try
            If sarr.Length > 0 Then main_form.sets.acount_status = Int(sarr(0))
            If sarr.Length >= 3 Then
                ' The product is above zero only when both strings are non-empty, e.g. lengths 4
                ' and 0 give 0.
                If sarr(1).Length * sarr(2).Length > 0 Then
                    If Not main_form.sets.broker.ContainsKey(sarr(1)) Then
                        main_form.sets.broker.Add(sarr(1), sarr(2))
                        main_form.sets.url_default = sarr(2)
                    Else
                        ' If the "#1" key also exists, Add throws and the catch ends the method.
                        main_form.sets.broker.Add(sarr(1) & "#1", sarr(2))
                    End If
                End If

            End If
            If sarr.Length >= 5 Then
                If sarr(3).Length * sarr(4).Length > 0 Then
                    If Not main_form.sets.broker.ContainsKey(sarr(3)) Then
                        main_form.sets.broker.Add(sarr(3), sarr(4))

                    Else
                        main_form.sets.broker.Add(sarr(3) & "#2", sarr(4))
                    End If
                End If
                
            End If
            If sarr.Length >= 7 Then
                ' An empty name, or one already added, is skipped.
                For Each br As String In Split(sarr(6), ",")
                    If br.Length > 0 And Not main_form.sets.broker.ContainsKey(br) Then main_form.sets.broker.Add(br, main_form.sets.url_broker & "?vr=" & br)
                Next

            End If
            If sarr.Length >= 6 Then
                'check version
                Dim a_version As Double = My.Application.Info.Version.Major + My.Application.Info.Version.Minor / 100
                Dim dec_div As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
                ' Swaps the dot so "2.05" parses under comma-decimal cultures; a failed parse
                ' leaves 0, which never exceeds a_version.
                Dim set_ver As String = sarr(5).Replace(".", dec_div)
                Dim trs As Double

                Double.TryParse(set_ver, trs)
                If trs > a_version Then
                    MessageBox.Show(My.Resources.messages.error_old_version & trs.ToString.Replace(",", "."))
                    DialogResult = DialogResult.Abort
                End If
            End If
        Catch ex As Exception
            main_form.log(ex, "applogin")
        End Try

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        cnt_timer += 1
        If Not IsNothing(login_browser.arr) Then
            If login_browser.arr.Length > 0 Then
                Timer1.Enabled = False
                set_setts(login_browser.arr)
                Me.Close()
                Exit Sub
                
            End If
        End If
        Dim vf As Integer = InStr(login_browser.Browser.Address, "#vfx_applogin")
        ' The X check makes the panel move happen only once.
        If vf > 0 And panel_main.Location.X <> 0 Then
            panel_main.Location = New Point(0, 0)
            panel_main.Dock = DockStyle.Fill
            
        End If
        ' The thresholds count ticks, so elapsed time depends on Timer1's interval.
        If cnt_timer > 15 Then skip_login_button.Visible = True
        If cnt_timer > 600 Then
            Timer1.Enabled = False
            MessageBox.Show("{Connection timeout} " & My.Resources.messages.error_inet_connection)
            DialogResult = DialogResult.Abort
        End If

    End Sub

    Private Sub load_set_form_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Enabled = False
        Timer2.Enabled = False
    End Sub

    Private Sub skip_login_button_Click(sender As System.Object, e As System.EventArgs) Handles skip_login_button.Click
        Me.Close()
        DialogResult = DialogResult.Abort
    End Sub

    Private Sub panel_main_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles panel_main.Paint

    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        

    End Sub
End Class
