Public Class about_form
    ' The program's name, version and build, as main_form_Load puts them into the title.
    Private Sub about_form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbName.Text = My.Application.Info.ProductName
        lbVersion.Text = "Version " + My.Resources.version
        lbBuild.Text = "Build " + My.Application.Info.Version.Build.ToString
    End Sub
End Class
