<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class about_form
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
        Me.lbName = New System.Windows.Forms.Label()
        Me.lbVersion = New System.Windows.Forms.Label()
        Me.lbBuild = New System.Windows.Forms.Label()
        Me.ok_button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbName
        '
        Me.lbName.AutoSize = True
        Me.lbName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbName.Location = New System.Drawing.Point(20, 15)
        Me.lbName.Name = "lbName"
        '
        'lbVersion
        '
        Me.lbVersion.AutoSize = True
        Me.lbVersion.Location = New System.Drawing.Point(20, 50)
        Me.lbVersion.Name = "lbVersion"
        '
        'lbBuild
        '
        Me.lbBuild.AutoSize = True
        Me.lbBuild.Location = New System.Drawing.Point(20, 72)
        Me.lbBuild.Name = "lbBuild"
        '
        'ok_button
        '
        Me.ok_button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ok_button.Location = New System.Drawing.Point(105, 105)
        Me.ok_button.Name = "ok_button"
        Me.ok_button.Size = New System.Drawing.Size(90, 26)
        Me.ok_button.Text = "OK"
        '
        'about_form
        '
        Me.AcceptButton = Me.ok_button
        Me.ClientSize = New System.Drawing.Size(300, 145)
        Me.Controls.Add(Me.lbName)
        Me.Controls.Add(Me.lbVersion)
        Me.Controls.Add(Me.lbBuild)
        Me.Controls.Add(Me.ok_button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "about_form"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "telraZo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbName As System.Windows.Forms.Label
    Friend WithEvents lbVersion As System.Windows.Forms.Label
    Friend WithEvents lbBuild As System.Windows.Forms.Label
    Friend WithEvents ok_button As System.Windows.Forms.Button
End Class
