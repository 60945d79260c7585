Public Class DrawSelectedPeriod

    Private Sub DrawSelectedPeriod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The period starts as the whole series: the first and the last date of the main grid.
        On Error Resume Next
        With Form1.DataGridView1
            DateTimePicker1.Value = CDate(.Rows(0).Cells(0).Value)
            DateTimePicker2.Value = CDate(.Rows(.Rows.Count - 2).Cells(0).Value)
        End With
    End Sub

    ''' <summary>
    ''' Puts discharge and baseflow of the rows inside the period on the main window's chart, as
    ''' Draw All does for every row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Dim DateX As Date
        Form1.Chart1.Series(0).Points.Clear()
        Form1.Chart1.Series(1).Points.Clear()
        With Form1.DataGridView1
            For t As Integer = 0 To .Rows.Count - 2
                DateX = .Rows(t).Cells(0).Value
                If DateX >= DateTimePicker1.Value.Date And DateX <= DateTimePicker2.Value.Date Then
                    Form1.Chart1.Series(0).Points.AddXY(DateX.ToShortDateString, Val(.Rows(t).Cells(1).Value))
                    Form1.Chart1.Series(1).Points.AddXY(DateX.ToShortDateString, Val(.Rows(t).Cells(2).Value))
                End If
            Next
        End With
        DialogResult = DialogResult.OK
    End Sub
End Class
