' Builds query strings from the form's controls, appends them to the configured signal URL and
' shows the result in a webform2 held in the webbrowser field. The first request creates that
' webform2 and later ones reuse it through Navigate. Show must be called with the host panel
' before the form appears. At load, the algorithm list from a resource fills both algorithm
' combos.
Imports zennezo.webform2
Public Class find_signal_form
    Public is_find_signal = True
    Public time_frame As Short = 60
    Public alg_type As String = ""
    ''' <summary>
    ''' Sent as the last= value of the symbol query. Nothing in this form changes it.
    ''' </summary>
    Public show_last_cnt As Short = 5
    Public webbrowser As webform2

    Private Property FlowLayoutPanel
    Public Shadows Sub Show(ByRef obj As Panel)
        Me.Dock = DockStyle.Fill
        ' TopLevel must be False before the panel adds the form, since WinForms refuses a
        ' top-level form as a child control.
        Me.TopLevel = False
        Me.Parent = obj
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        obj.Controls.Add(Me)

        DoubleBuffered = True
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)

        MyBase.Show()
    End Sub

    Private Sub findsignal_btn_Click_1(sender As Object, e As EventArgs) Handles findsignal_btn.Click
        Dim url_str As String = main_form.sets.url_fsignal
        ' The algorithm is this tab's own choice, and is empty until one is made.
        Dim par_str As String = "?symb=" & symbol_combo.Text.Trim & "&alg=" & combo_algoritm.Text & "&last=" & show_last_cnt.ToString

        ' When the base URL already has a query, the leading ? becomes &. With base ...?k=1 the
        ' result is ...?k=1&symb=....
        If (InStr(main_form.sets.url_fsignal, "?") > 0) Then
            par_str = Replace(par_str, "?", "&")
        End If
        url_str = url_str & par_str


        ' All three queries share this field, so whichever runs first creates the webform2.
        If (IsNothing(webbrowser)) Then
            webbrowser = New webform2(url_str, panel_for_webb, False)
        Else
            webbrowser.Navigate(url_str)
        End If

        ' Tabs stay locked until Timer1 ticks once. FormClosed stops the timer.
        tab_pages.Enabled = False
        Timer1.Enabled = True
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tab_pages.SelectedIndexChanged
        If (tab_pages.SelectedTab.Name = "find_users") Then
        End If
        If (tab_pages.SelectedTab.Name = "find_signal") Then
            is_find_signal = True
        End If
    End Sub

    Private Sub find_signal_form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This throws if symbol_combo has no items.
        symbol_combo.SelectedIndex = 0

        Dim str As String
        ' Each CRLF-separated line becomes one item in both combos, so a trailing line break adds
        ' an empty item.
        For Each str In Split(My.Resources.messages.items_alghoritm, vbCrLf)
            combo_algoritm.Items.Add(str)
            combo_algF.Items.Add(str)
        Next
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim url_str As String = main_form.sets.url_fsignal

        ' alg_type holds combo_algF's last selection and stays empty until one is made.
        Dim par_str As String = "?tp=1&ind=" & combo_hmindex_from.Text & "&alg=" & alg_type
        par_str = par_str & "&pw=" & combo_percent_from.Text


        If (InStr(main_form.sets.url_fsignal, "?") > 0) Then
            par_str = Replace(par_str, "?", "&")
        End If
        url_str = url_str & par_str

        If (IsNothing(webbrowser)) Then
            webbrowser = New webform2(url_str, panel_for_webb, False)
        Else
            webbrowser.Navigate(url_str)
        End If


    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        tab_pages.Enabled = True
    End Sub

    Private Sub find_signal_form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Timer1.Enabled = False

    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub panel_for_webb_Paint(sender As Object, e As PaintEventArgs) Handles panel_for_webb.Paint

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combo_algF.SelectedIndexChanged
        alg_type = combo_algF.Text

    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim url_str As String = main_form.sets.url_fsignal
        ' This query carries only tp=3, with the same ?-to-& rule as the others.
        Dim par_str As String = "?tp=3"
        If (InStr(main_form.sets.url_fsignal, "?") > 0) Then
            par_str = Replace(par_str, "?", "&")
        End If
        url_str = url_str & par_str

        If (IsNothing(webbrowser)) Then
            webbrowser = New webform2(url_str, panel_for_webb, False)
        Else
            webbrowser.Navigate(url_str)
        End If

    End Sub
End Class
