Public Class open_pos_form
    Private webbrowser As webform2

    ''' <summary>
    ''' OpenPosBtn's symbol items open this dialog, titled with the symbol, on the trade platform
    ''' page for that symbol. The browser is created once and reused.
    ''' </summary>
    Public Overloads Function ShowDialog(symbol As String) As DialogResult
        Text = symbol
        Dim url_str As String = main_form.sets.url_trade & "&symb=" & symbol
        If IsNothing(webbrowser) Then
            webbrowser = New webform2(url_str, panel_trade, False)
        Else
            webbrowser.Navigate(url_str)
        End If
        Return ShowDialog()
    End Function
End Class
