Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The main window's caption before " - " names the program (an open file's name follows it);
        ' the version is the assembly's.
        Label1.Text = Split(Form1.Text, " - ")(0)
        Me.Text = "About " & Label1.Text
        Label2.Text = "Version " & My.Application.Info.Version.ToString
    End Sub
End Class
