<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class webform2
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(webform2))
        Me.panel_for_browser = New System.Windows.Forms.Panel()
        Me.browser_menu = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.bookmark_textbox = New System.Windows.Forms.ToolStripTextBox()
        Me.bookmark_save_button = New System.Windows.Forms.ToolStripButton()
        Me.bookmark_separator = New System.Windows.Forms.ToolStripSeparator()
        Me.browser_menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'panel_for_browser
        '
        Me.panel_for_browser.BackColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.panel_for_browser, "panel_for_browser")
        Me.panel_for_browser.Name = "panel_for_browser"
        '
        'browser_menu
        '
        Me.browser_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton7, Me.ToolStripButton6, Me.ToolStripButton9, Me.ToolStripButton8, Me.ToolStripSeparator1})
        Me.browser_menu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        resources.ApplyResources(Me.browser_menu, "browser_menu")
        Me.browser_menu.Name = "browser_menu"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = My.Resources.res_images.back
        resources.ApplyResources(Me.ToolStripButton7, "ToolStripButton7")
        Me.ToolStripButton7.Name = "ToolStripButton7"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton6, "ToolStripButton6")
        Me.ToolStripButton6.Name = "ToolStripButton6"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton9, "ToolStripButton9")
        Me.ToolStripButton9.Name = "ToolStripButton9"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = My.Resources.res_images.cross
        resources.ApplyResources(Me.ToolStripButton8, "ToolStripButton8")
        Me.ToolStripButton8.Name = "ToolStripButton8"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'bookmark_textbox
        '
        resources.ApplyResources(Me.bookmark_textbox, "bookmark_textbox")
        Me.bookmark_textbox.Name = "bookmark_textbox"
        '
        'bookmark_save_button
        '
        Me.bookmark_save_button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bookmark_save_button, "bookmark_save_button")
        Me.bookmark_save_button.Name = "bookmark_save_button"
        '
        'bookmark_separator
        '
        Me.bookmark_separator.Name = "bookmark_separator"
        resources.ApplyResources(Me.bookmark_separator, "bookmark_separator")
        '
        'webform2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panel_for_browser)
        Me.Controls.Add(Me.browser_menu)
        Me.Name = "webform2"
        Me.browser_menu.ResumeLayout(False)
        Me.browser_menu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panel_for_browser As System.Windows.Forms.Panel
    Friend WithEvents browser_menu As System.Windows.Forms.ToolStrip
    Friend WithEvents bookmark_textbox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents bookmark_save_button As System.Windows.Forms.ToolStripButton
    Friend WithEvents bookmark_separator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
