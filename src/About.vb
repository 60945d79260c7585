Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The main window's own caption names the program; the version is the assembly's.
        Me.Text = "About " & Form1.Text
        Label1.Text = Form1.Text
        Label2.Text = "Version " & My.Application.Info.Version.ToString
    End Sub
End Class
