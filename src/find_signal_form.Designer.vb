<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class find_signal_form
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(find_signal_form))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tab_pages = New System.Windows.Forms.TabControl()
        Me.find_signal = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.combo_algoritm = New System.Windows.Forms.ComboBox()
        Me.findsignal_btn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.symbol_combo = New System.Windows.Forms.ComboBox()
        Me.find_users = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.combo_algF = New System.Windows.Forms.ComboBox()
        Me.combo_percent_from = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.combo_hmindex_from = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.find_subscriptions = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.panel_for_webb = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.tab_pages.SuspendLayout()
        Me.find_signal.SuspendLayout()
        Me.find_users.SuspendLayout()
        Me.find_subscriptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.tab_pages)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Name = "Panel1"
        '
        'tab_pages
        '
        resources.ApplyResources(Me.tab_pages, "tab_pages")
        Me.tab_pages.Controls.Add(Me.find_signal)
        Me.tab_pages.Controls.Add(Me.find_users)
        Me.tab_pages.Controls.Add(Me.find_subscriptions)
        Me.tab_pages.Name = "tab_pages"
        Me.tab_pages.SelectedIndex = 0
        '
        'find_signal
        '
        resources.ApplyResources(Me.find_signal, "find_signal")
        Me.find_signal.Controls.Add(Me.Label2)
        Me.find_signal.Controls.Add(Me.combo_algoritm)
        Me.find_signal.Controls.Add(Me.findsignal_btn)
        Me.find_signal.Controls.Add(Me.Label1)
        Me.find_signal.Controls.Add(Me.symbol_combo)
        Me.find_signal.Name = "find_signal"
        Me.find_signal.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Name = "Label2"
        '
        'combo_algoritm
        '
        resources.ApplyResources(Me.combo_algoritm, "combo_algoritm")
        Me.combo_algoritm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_algoritm.FormattingEnabled = True
        Me.combo_algoritm.Name = "combo_algoritm"
        '
        'findsignal_btn
        '
        resources.ApplyResources(Me.findsignal_btn, "findsignal_btn")
        Me.findsignal_btn.Name = "findsignal_btn"
        Me.findsignal_btn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Name = "Label1"
        '
        'symbol_combo
        '
        resources.ApplyResources(Me.symbol_combo, "symbol_combo")
        Me.symbol_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.symbol_combo.FormattingEnabled = True
        Me.symbol_combo.Items.AddRange(New Object() {resources.GetString("symbol_combo.Items"), resources.GetString("symbol_combo.Items1"), resources.GetString("symbol_combo.Items2"), resources.GetString("symbol_combo.Items3"), resources.GetString("symbol_combo.Items4"), resources.GetString("symbol_combo.Items5"), resources.GetString("symbol_combo.Items6"), resources.GetString("symbol_combo.Items7"), resources.GetString("symbol_combo.Items8"), resources.GetString("symbol_combo.Items9")})
        Me.symbol_combo.Name = "symbol_combo"
        '
        'find_users
        '
        resources.ApplyResources(Me.find_users, "find_users")
        Me.find_users.Controls.Add(Me.Label4)
        Me.find_users.Controls.Add(Me.combo_algF)
        Me.find_users.Controls.Add(Me.combo_percent_from)
        Me.find_users.Controls.Add(Me.Label7)
        Me.find_users.Controls.Add(Me.Label6)
        Me.find_users.Controls.Add(Me.combo_hmindex_from)
        Me.find_users.Controls.Add(Me.Label5)
        Me.find_users.Controls.Add(Me.Button4)
        Me.find_users.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.find_users.Name = "find_users"
        Me.find_users.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Name = "Label4"
        '
        'combo_algF
        '
        resources.ApplyResources(Me.combo_algF, "combo_algF")
        Me.combo_algF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_algF.FormattingEnabled = True
        Me.combo_algF.Name = "combo_algF"
        '
        'combo_percent_from
        '
        resources.ApplyResources(Me.combo_percent_from, "combo_percent_from")
        Me.combo_percent_from.FormatString = "N0"
        Me.combo_percent_from.FormattingEnabled = True
        Me.combo_percent_from.Items.AddRange(New Object() {resources.GetString("combo_percent_from.Items"), resources.GetString("combo_percent_from.Items1"), resources.GetString("combo_percent_from.Items2"), resources.GetString("combo_percent_from.Items3"), resources.GetString("combo_percent_from.Items4"), resources.GetString("combo_percent_from.Items5"), resources.GetString("combo_percent_from.Items6")})
        Me.combo_percent_from.Name = "combo_percent_from"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'combo_hmindex_from
        '
        resources.ApplyResources(Me.combo_hmindex_from, "combo_hmindex_from")
        Me.combo_hmindex_from.FormatString = "N0"
        Me.combo_hmindex_from.FormattingEnabled = True
        Me.combo_hmindex_from.Items.AddRange(New Object() {resources.GetString("combo_hmindex_from.Items"), resources.GetString("combo_hmindex_from.Items1"), resources.GetString("combo_hmindex_from.Items2"), resources.GetString("combo_hmindex_from.Items3"), resources.GetString("combo_hmindex_from.Items4")})
        Me.combo_hmindex_from.Name = "combo_hmindex_from"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'find_subscriptions
        '
        resources.ApplyResources(Me.find_subscriptions, "find_subscriptions")
        Me.find_subscriptions.Controls.Add(Me.Label10)
        Me.find_subscriptions.Controls.Add(Me.Label9)
        Me.find_subscriptions.Controls.Add(Me.Button1)
        Me.find_subscriptions.Controls.Add(Me.Label8)
        Me.find_subscriptions.Name = "find_subscriptions"
        Me.find_subscriptions.UseVisualStyleBackColor = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Name = "Label3"
        '
        'panel_for_webb
        '
        resources.ApplyResources(Me.panel_for_webb, "panel_for_webb")
        Me.panel_for_webb.Name = "panel_for_webb"
        '
        'Timer1
        '
        Me.Timer1.Interval = 15000
        '
        'find_signal_form
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panel_for_webb)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "find_signal_form"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tab_pages.ResumeLayout(False)
        Me.find_signal.ResumeLayout(False)
        Me.find_signal.PerformLayout()
        Me.find_users.ResumeLayout(False)
        Me.find_users.PerformLayout()
        Me.find_subscriptions.ResumeLayout(False)
        Me.find_subscriptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents findsignal_btn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents symbol_combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tab_pages As System.Windows.Forms.TabControl
    Friend WithEvents find_signal As System.Windows.Forms.TabPage
    Friend WithEvents find_users As System.Windows.Forms.TabPage
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents combo_percent_from As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents combo_hmindex_from As System.Windows.Forms.ComboBox
    Friend WithEvents panel_for_webb As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents combo_algoritm As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents combo_algF As System.Windows.Forms.ComboBox
    Friend WithEvents find_subscriptions As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
