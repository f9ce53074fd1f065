<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main_form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main_form))
        Me.second_cont = New System.Windows.Forms.SplitContainer()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tab_pages = New System.Windows.Forms.TabControl()
        Me.broker_page = New System.Windows.Forms.TabPage()
        Me.broker_panel = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.log_text_box = New System.Windows.Forms.RichTextBox()
        Me.panel_browser_off = New System.Windows.Forms.Panel()
        Me.panel_heatmaps = New System.Windows.Forms.Panel()
        Me.panel_signals = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.main_menu = New System.Windows.Forms.ToolStrip()
        Me.OpenPosBtn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EURUSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GBPUSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.USDCHFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.USDJPYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AUDUSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.USDCADToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EURJPYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EURGBPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GBPGPYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NZDUSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.combo_broker = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ForumBtn = New System.Windows.Forms.ToolStripButton()
        Me.BlogBtn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.combo_symbol = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbTime = New System.Windows.Forms.ToolStripLabel()
        Me.languageBtn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EnglishBtn = New System.Windows.Forms.ToolStripMenuItem()
        Me.RussianBtn = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.second_cont, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.second_cont.Panel1.SuspendLayout()
        Me.second_cont.Panel2.SuspendLayout()
        Me.second_cont.SuspendLayout()
        Me.tab_pages.SuspendLayout()
        Me.broker_page.SuspendLayout()
        Me.broker_panel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.main_menu.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'second_cont
        '
        resources.ApplyResources(Me.second_cont, "second_cont")
        Me.second_cont.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.second_cont.Name = "second_cont"
        '
        'second_cont.Panel1
        '
        Me.second_cont.Panel1.Controls.Add(Me.Button1)
        Me.second_cont.Panel1.Controls.Add(Me.tab_pages)
        resources.ApplyResources(Me.second_cont.Panel1, "second_cont.Panel1")
        '
        'second_cont.Panel2
        '
        Me.second_cont.Panel2.Controls.Add(Me.panel_heatmaps)
        resources.ApplyResources(Me.second_cont.Panel2, "second_cont.Panel2")
        Me.second_cont.Panel2Collapsed = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseCompatibleTextRendering = True
        Me.Button1.UseVisualStyleBackColor = True
        '
        'tab_pages
        '
        Me.tab_pages.Controls.Add(Me.broker_page)
        resources.ApplyResources(Me.tab_pages, "tab_pages")
        Me.tab_pages.Name = "tab_pages"
        Me.tab_pages.SelectedIndex = 0
        Me.tab_pages.TabStop = False
        '
        'broker_page
        '
        Me.broker_page.Controls.Add(Me.broker_panel)
        Me.broker_page.Controls.Add(Me.panel_browser_off)
        resources.ApplyResources(Me.broker_page, "broker_page")
        Me.broker_page.Name = "broker_page"
        Me.broker_page.Tag = ""
        Me.broker_page.UseVisualStyleBackColor = True
        '
        'broker_panel
        '
        Me.broker_panel.Controls.Add(Me.Panel1)
        Me.broker_panel.Controls.Add(Me.log_text_box)
        resources.ApplyResources(Me.broker_panel, "broker_panel")
        Me.broker_panel.Name = "broker_panel"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Name = "Label1"
        '
        'log_text_box
        '
        resources.ApplyResources(Me.log_text_box, "log_text_box")
        Me.log_text_box.Name = "log_text_box"
        '
        'panel_browser_off
        '
        resources.ApplyResources(Me.panel_browser_off, "panel_browser_off")
        Me.panel_browser_off.Name = "panel_browser_off"
        '
        'panel_heatmaps
        '
        resources.ApplyResources(Me.panel_heatmaps, "panel_heatmaps")
        Me.panel_heatmaps.Name = "panel_heatmaps"
        '
        'panel_signals
        '
        resources.ApplyResources(Me.panel_signals, "panel_signals")
        Me.panel_signals.Name = "panel_signals"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'main_menu
        '
        Me.main_menu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.main_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenPosBtn, Me.combo_broker, Me.ToolStripSeparator1, Me.ToolStripButton7, Me.ForumBtn, Me.BlogBtn, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.ToolStripButton12, Me.ToolStripButton11, Me.combo_symbol, Me.ToolStripButton6, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripButton3, Me.ToolStripButton8, Me.ToolStripSeparator4, Me.lbTime, Me.languageBtn})
        resources.ApplyResources(Me.main_menu, "main_menu")
        Me.main_menu.Name = "main_menu"
        '
        'OpenPosBtn
        '
        Me.OpenPosBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenPosBtn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EURUSDToolStripMenuItem, Me.GBPUSDToolStripMenuItem, Me.USDCHFToolStripMenuItem, Me.USDJPYToolStripMenuItem, Me.AUDUSDToolStripMenuItem, Me.USDCADToolStripMenuItem, Me.EURJPYToolStripMenuItem, Me.EURGBPToolStripMenuItem, Me.GBPGPYToolStripMenuItem, Me.NZDUSDToolStripMenuItem})
        resources.ApplyResources(Me.OpenPosBtn, "OpenPosBtn")
        Me.OpenPosBtn.Name = "OpenPosBtn"
        '
        'EURUSDToolStripMenuItem
        '
        Me.EURUSDToolStripMenuItem.Name = "EURUSDToolStripMenuItem"
        resources.ApplyResources(Me.EURUSDToolStripMenuItem, "EURUSDToolStripMenuItem")
        '
        'GBPUSDToolStripMenuItem
        '
        Me.GBPUSDToolStripMenuItem.Name = "GBPUSDToolStripMenuItem"
        resources.ApplyResources(Me.GBPUSDToolStripMenuItem, "GBPUSDToolStripMenuItem")
        '
        'USDCHFToolStripMenuItem
        '
        Me.USDCHFToolStripMenuItem.Name = "USDCHFToolStripMenuItem"
        resources.ApplyResources(Me.USDCHFToolStripMenuItem, "USDCHFToolStripMenuItem")
        '
        'USDJPYToolStripMenuItem
        '
        Me.USDJPYToolStripMenuItem.Name = "USDJPYToolStripMenuItem"
        resources.ApplyResources(Me.USDJPYToolStripMenuItem, "USDJPYToolStripMenuItem")
        '
        'AUDUSDToolStripMenuItem
        '
        Me.AUDUSDToolStripMenuItem.Name = "AUDUSDToolStripMenuItem"
        resources.ApplyResources(Me.AUDUSDToolStripMenuItem, "AUDUSDToolStripMenuItem")
        '
        'USDCADToolStripMenuItem
        '
        Me.USDCADToolStripMenuItem.Name = "USDCADToolStripMenuItem"
        resources.ApplyResources(Me.USDCADToolStripMenuItem, "USDCADToolStripMenuItem")
        '
        'EURJPYToolStripMenuItem
        '
        Me.EURJPYToolStripMenuItem.Name = "EURJPYToolStripMenuItem"
        resources.ApplyResources(Me.EURJPYToolStripMenuItem, "EURJPYToolStripMenuItem")
        '
        'EURGBPToolStripMenuItem
        '
        Me.EURGBPToolStripMenuItem.Name = "EURGBPToolStripMenuItem"
        resources.ApplyResources(Me.EURGBPToolStripMenuItem, "EURGBPToolStripMenuItem")
        '
        'GBPGPYToolStripMenuItem
        '
        Me.GBPGPYToolStripMenuItem.Name = "GBPGPYToolStripMenuItem"
        resources.ApplyResources(Me.GBPGPYToolStripMenuItem, "GBPGPYToolStripMenuItem")
        '
        'NZDUSDToolStripMenuItem
        '
        Me.NZDUSDToolStripMenuItem.Name = "NZDUSDToolStripMenuItem"
        resources.ApplyResources(Me.NZDUSDToolStripMenuItem, "NZDUSDToolStripMenuItem")
        '
        'combo_broker
        '
        Me.combo_broker.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.combo_broker, "combo_broker")
        Me.combo_broker.Name = "combo_broker"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton7, "ToolStripButton7")
        Me.ToolStripButton7.Name = "ToolStripButton7"
        '
        'ForumBtn
        '
        Me.ForumBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ForumBtn, "ForumBtn")
        Me.ForumBtn.Name = "ForumBtn"
        '
        'BlogBtn
        '
        Me.BlogBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.BlogBtn, "BlogBtn")
        Me.BlogBtn.Name = "BlogBtn"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton12, "ToolStripButton12")
        Me.ToolStripButton12.Name = "ToolStripButton12"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton11, "ToolStripButton11")
        Me.ToolStripButton11.Name = "ToolStripButton11"
        '
        'combo_symbol
        '
        Me.combo_symbol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_symbol.DropDownWidth = 65
        resources.ApplyResources(Me.combo_symbol, "combo_symbol")
        Me.combo_symbol.Items.AddRange(New Object() {resources.GetString("combo_symbol.Items"), resources.GetString("combo_symbol.Items1"), resources.GetString("combo_symbol.Items2"), resources.GetString("combo_symbol.Items3"), resources.GetString("combo_symbol.Items4"), resources.GetString("combo_symbol.Items5"), resources.GetString("combo_symbol.Items6"), resources.GetString("combo_symbol.Items7"), resources.GetString("combo_symbol.Items8"), resources.GetString("combo_symbol.Items9")})
        Me.combo_symbol.Margin = New System.Windows.Forms.Padding(1, 5, 1, 5)
        Me.combo_symbol.Name = "combo_symbol"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton6, "ToolStripButton6")
        Me.ToolStripButton6.Name = "ToolStripButton6"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton4, "ToolStripButton4")
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton8, "ToolStripButton8")
        Me.ToolStripButton8.Name = "ToolStripButton8"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'lbTime
        '
        Me.lbTime.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lbTime.Name = "lbTime"
        resources.ApplyResources(Me.lbTime, "lbTime")
        '
        'languageBtn
        '
        Me.languageBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.languageBtn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishBtn, Me.RussianBtn})
        Me.languageBtn.Image = My.Resources.Resources.en
        resources.ApplyResources(Me.languageBtn, "languageBtn")
        Me.languageBtn.Name = "languageBtn"
        '
        'EnglishBtn
        '
        Me.EnglishBtn.Image = My.Resources.Resources.en
        Me.EnglishBtn.Name = "EnglishBtn"
        resources.ApplyResources(Me.EnglishBtn, "EnglishBtn")
        '
        'RussianBtn
        '
        Me.RussianBtn.Image = My.Resources.Resources.ru
        Me.RussianBtn.Name = "RussianBtn"
        resources.ApplyResources(Me.RussianBtn, "RussianBtn")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.second_cont)
        Me.Panel2.Controls.Add(Me.main_menu)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'main_form
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.panel_signals)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "main_form_location", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Location = My.MySettings.Default.main_form_location
        Me.Name = "main_form"
        Me.second_cont.Panel1.ResumeLayout(False)
        Me.second_cont.Panel2.ResumeLayout(False)
        CType(Me.second_cont, System.ComponentModel.ISupportInitialize).EndInit()
        Me.second_cont.ResumeLayout(False)
        Me.tab_pages.ResumeLayout(False)
        Me.broker_page.ResumeLayout(False)
        Me.broker_panel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.main_menu.ResumeLayout(False)
        Me.main_menu.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents panel_signals As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents main_menu As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenPosBtn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EURUSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GBPUSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USDCHFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USDJPYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AUDUSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USDCADToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EURJPYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EURGBPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GBPGPYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NZDUSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents combo_broker As System.Windows.Forms.ToolStripComboBox
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ForumBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents BlogBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents combo_symbol As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbTime As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents second_cont As System.Windows.Forms.SplitContainer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tab_pages As System.Windows.Forms.TabControl
    Friend WithEvents broker_page As System.Windows.Forms.TabPage
    Friend WithEvents broker_panel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents log_text_box As System.Windows.Forms.RichTextBox
    Friend WithEvents panel_browser_off As System.Windows.Forms.Panel
    Friend WithEvents panel_heatmaps As System.Windows.Forms.Panel
    Friend WithEvents languageBtn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EnglishBtn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RussianBtn As System.Windows.Forms.ToolStripMenuItem

End Class
