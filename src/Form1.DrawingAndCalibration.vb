' Menu handlers for the main form: one replots both chart series from the grid's rows, and the
' other two open a period-drawing dialog or a calibration window only when the grid holds at least
' two data rows.
Imports System.Math
Imports System.Threading.Thread
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub DrawAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawAllToolStripMenuItem.Click
        ' If a cell fails to convert, the error is skipped and the variable keeps its previous
        ' value, so that point is still plotted.
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        Dim DateX As Date
        Dim t As Integer
        Dim Value1 As Decimal
        Dim Value2 As Decimal
        ' The caption is saved here and restored after the loop.
        Dim TextCacher As String = Text
        Text = "BFI+ 3.0 - Graph Redrawing..."
        ' Both series are emptied first so that a redraw replaces the old points instead of
        ' appending to them.
        Chart1.Series(0).Points.Clear()
        Chart1.Series(1).Points.Clear()
        With DataGridView1
            ' The grid's trailing new row holds no day, so it is left out.
            For t = 0 To .Rows.Count - 2
                DateX = .Rows(t).Cells(0).Value
                Value1 = .Rows(t).Cells(1).Value
                Value2 = .Rows(t).Cells(2).Value
                ' X is passed as a short date string, so each day becomes a text label rather than
                ' a numeric date axis.
                Chart1.Series(0).Points.AddXY(DateX.ToShortDateString, Value1)
                Chart1.Series(1).Points.AddXY(DateX.ToShortDateString, Value2)
                ' Resetting to zero means a failed conversion in the next row's third cell plots
                ' 0, not this row's value.
                Value2 = Nothing
            Next
        End With
        Text = TextCacher
        Cursor = Cursors.Default
    End Sub

    Private Sub DrawPeriodToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawPeriodToolStripMenuItem.Click
        ' The count includes the trailing new row, so a grid with one day plus the new row (2
        ' rows) gets the message.
        If DataGridView1.Rows.Count < 3 Then
            MsgBox("No data for drawing.", MsgBoxStyle.Exclamation)
        Else
            DrawSelectedPeriod.ShowDialog()
        End If
    End Sub

    Private Sub ParameterCalibrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParameterCalibrationToolStripMenuItem.Click
        ' The same rule as for drawing: fewer than two data rows plus the trailing new row shows
        ' the message.
        If DataGridView1.Rows.Count < 3 Then
            MsgBox("No data for calibrations.", MsgBoxStyle.Exclamation)
        Else
            Calibration.Show()
        End If
    End Sub

End Class
