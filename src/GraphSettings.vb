' Binds a property grid straight to the main form's chart, so edits change Chart1 at once; the
' button closes the window.
Partial Public Class GraphSettings

    Private Sub GraphSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PropertyGridEx1.SelectedObject = Form1.Chart1
        PropertyGridEx1.Refresh()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
