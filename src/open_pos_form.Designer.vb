<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class open_pos_form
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panel_trade = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'panel_trade
        '
        Me.panel_trade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_trade.Name = "panel_trade"
        '
        'open_pos_form
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.panel_trade)
        Me.Name = "open_pos_form"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panel_trade As System.Windows.Forms.Panel
End Class
