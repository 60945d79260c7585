Imports System.Drawing
Imports System.IO

''' <summary>
''' The Graph menu's jobs on data opened and run in the main window.
''' </summary>
Public Class GraphTests

    ''' <summary>
    ''' Opens the 25 days from 20 December 2000 and runs them with the starting filter. That run
    ''' leaves 20 December blank and gives baseflow 8 on 21 December, falling 0.1 a day.
    ''' </summary>
    Private Shared Sub OpenAndRun(ByVal f As BFI.Form1)
        Ui.Answer(Ui.InputFile("graph.txt", #12/20/2000#, MainWindowTests.Minima) & ":Open")
        f.OpenDataToolStripMenuItem.PerformClick()
        f.RunToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Drawing all plots every day, not only the chosen year. The baseflow series still has a point
    ''' for the blank 20 December, so its point at index 1 is the 8 of 21 December.
    ''' </summary>
    <Fact> Sub DrawAllPutsEveryRowOnTheChart()
        Ui.Run(Sub(f)
                   OpenAndRun(f)
                   f.DrawAllToolStripMenuItem.PerformClick()
                   Assert.Equal(MainWindowTests.Minima.Select(Function(q) CDbl(q)), f.Chart1.Series(0).Points.Select(Function(p) p.YValues(0)))
                   Assert.Equal(8.0, f.Chart1.Series(1).Points(1).YValues(0))
                   Assert.Equal(#12/20/2000#.ToShortDateString, f.Chart1.Series(1).Points(0).AxisLabel)
               End Sub)
    End Sub

    <Fact> Sub DrawSelectedPeriodPutsItsRowsOnTheChart()
        Ui.Run(Sub(f)
                   ' Before any data is open, the item only shows its message.
                   Ui.Answer("OK")
                   f.DrawPeriodToolStripMenuItem.PerformClick()
                   Assert.Equal({"No data for drawing."}, Ui.Messages.ToArray())

                   OpenAndRun(f)
                   Dim first As Date
                   ' This step handles the period dialog itself. It reads the start picker's
                   ' initial value, the file's first date, then sets 22 to 25 December and presses
                   ' Draw.
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     Dim pickers = {"DateTimePicker1", "DateTimePicker2"}.Select(Function(n) Ui.Find(Of DateTimePicker)(d, Function(p) p.Name = n)).ToArray()
                                                     first = pickers(0).Value
                                                     pickers(0).Value = #12/22/2000#
                                                     pickers(1).Value = #12/25/2000#
                                                     Ui.Find(Of Button)(d, Function(b) b.Text = "&Draw").PerformClick()
                                                 End Sub))
                   f.DrawPeriodToolStripMenuItem.PerformClick()
                   Assert.Equal(#12/20/2000#, first)
                   ' Both ends are included, giving rows 2 to 5: discharge 9, 12, 11, 14 and
                   ' baseflow 7.9 down to 7.6.
                   Assert.Equal({9.0, 12, 11, 14}, f.Chart1.Series(0).Points.Select(Function(p) p.YValues(0)))
                   Assert.Equal({7.9, 7.8, 7.7, 7.6}, f.Chart1.Series(1).Points.Select(Function(p) p.YValues(0)))
               End Sub)
    End Sub

    <Fact> Sub SaveGraphWritesTheChartAsAnImage()
        Dim image As String = Path.Combine(Ui.Folder, "graph.png")
        Ui.Run(Sub(f)
                   OpenAndRun(f)
                   ' Cancel must write nothing. The second answer types the path and presses Save.
                   Ui.Answer("Cancel")
                   f.SaveGraphToolStripMenuItem.PerformClick()
                   Assert.False(File.Exists(image))
                   Ui.Answer(image & ":Save")
                   f.SaveGraphToolStripMenuItem.PerformClick()
               End Sub)
        ' The image is read only after Run has returned, when the UI thread's work is done.
        Using saved As New Bitmap(image)
            Assert.Equal(Imaging.ImageFormat.Png, saved.RawFormat)
            ' The baseflow line is drawn in red.
            Dim red As Boolean = False
            ' Samples every second column and row for a pixel exactly equal to pure red.
            For x As Integer = 0 To saved.Width - 1 Step 2
                For y As Integer = 0 To saved.Height - 1 Step 2
                    If saved.GetPixel(x, y).ToArgb = Color.Red.ToArgb Then red = True
                Next
            Next
            Assert.True(red)
        End Using
    End Sub

    ''' <summary>
    ''' The settings grid holds the main chart object itself, so an edit there shows at once on
    ''' Chart1. The window's first button hides it.
    ''' </summary>
    <Fact> Sub GraphSettingsEditsTheChart()
        Ui.Run(Sub(f)
                   f.SettingsToolStripMenuItem.PerformClick()
                   Dim settings As BFI.GraphSettings = BFI.My.MyProject.Forms.GraphSettings
                   Assert.True(settings.Visible)
                   Assert.Same(f.Chart1, settings.PropertyGridEx1.SelectedObject)
                   Ui.Edit(settings.PropertyGridEx1, "BorderlineColor", "Green")
                   Assert.Equal(Color.Green, f.Chart1.BorderlineColor)
                   settings.Button1.PerformClick()
                   Assert.False(settings.Visible)
               End Sub)
    End Sub
End Class
