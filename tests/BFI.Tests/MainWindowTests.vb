Imports System.IO

''' <summary>
''' The main window's jobs, each through its own menu item or toolbar button.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Reads a cell as a number. Both Nothing and empty text count as missing, so rows without
    ''' baseflow compare equal to Nothing.
    ''' </summary>
    Private Shared Function Cell(ByVal f As BFI.Form1, ByVal row As Integer, ByVal column As Integer) As Decimal?
        Dim v As Object = f.DataGridView1.Rows(row).Cells(column).Value
        If v Is Nothing OrElse v.ToString = "" Then Return Nothing
        Return CDec(v)
    End Function

    ''' <summary>
    ''' Queued before the click, because the modal file dialog is filled in by the helper's timer
    ''' while the click is still running.
    ''' </summary>
    Private Shared Sub Open(ByVal f As BFI.Form1, ByVal file As String)
        Ui.Answer(file & ":Open")
        f.OpenDataToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' OnCreateMainForm is protected, so reflection calls it. It must pick the Form1 default
    ''' instance that Run already showed, and reflection also reads the protected MainForm back.
    ''' </summary>
    <Fact> Sub StartShowsMainWindowWithMenuChartAndGrids()
        Ui.Run(Sub(f)
                   Dim app As New BFI.My.MyApplication
                   app.GetType().GetMethod("OnCreateMainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(app, Nothing)
                   Assert.Same(f, app.GetType().GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(app))
                   Assert.True(f.Visible)
                   Assert.Equal({"&Menu", "&Processing", "&Graph", "&Window", "&Help"}, f.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
                   Assert.Equal(3, f.TabControl1.TabPages.Count)
                   Assert.Equal({"Discharge", "Baseflow"}, f.Chart1.Series.Select(Function(s) s.Name).ToArray())
                   ' With the starting filter, only five of the grid's 22 entries are shown. The
                   ' second grid lists its four entries in this order.
                   Assert.Equal({"Filter", "Decimals", "Trim", "f", "N"}, Ui.Shown(f.PropertyGridEx1).ToArray())
                   Assert.Equal(22, f.PropertyGridEx1.Item.Count)
                   Assert.Equal({"Filter", "Trim", "Decimals", "Save"}, f.PropertyGridEx2.Item.Select(Function(i) i.Name).ToArray())
               End Sub)
    End Sub

    ''' <summary>
    ''' Five days from 30 December 2001 span two years, so the year list holds 2001 and 2002 with
    ''' the first selected. Row 2 is 1 January 2002 with discharge 3, kept as text as the file wrote
    ''' it.
    ''' </summary>
    <Fact> Sub OpenDataFillsGridYearsAndCaptionAndCancelKeepsThem()
        Dim file As String = Ui.InputFile("open.txt", #12/30/2001#, 5, 4, 3, 6)
        Ui.Run(Sub(f)
                   Dim caption As String = f.Text
                   Ui.Answer(file & ":Open")
                   f.ToolStripButton4.PerformClick()
                   Assert.Equal(5, f.DataGridView1.Rows.Count)
                   Assert.Equal("2002-01-01", f.DataGridView1.Rows(2).Cells(0).Value)
                   Assert.Equal("3", f.DataGridView1.Rows(2).Cells(1).Value)
                   Assert.Equal({2001, 2002}, f.ToolStripComboBox1.Items.Cast(Of Integer).ToArray())
                   Assert.Equal("2001", f.ToolStripComboBox1.Text)
                   ' The caption gains the file name without its extension.
                   Assert.Equal(caption & " - open", f.Text)

                   ' Cancelling a second open leaves the grid and caption as they were.
                   Ui.Answer("Cancel")
                   f.OpenDataToolStripMenuItem.PerformClick()
                   Assert.Equal(5, f.DataGridView1.Rows.Count)
                   Assert.Equal(caption & " - open", f.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' After opening and running, closing leaves a single grid row, an empty discharge series, an
    ''' empty year list and the bare caption.
    ''' </summary>
    <Fact> Sub CloseDataEmptiesGridChartAndYears()
        Dim file As String = Ui.InputFile("close.txt", #1/1/2001#, Ui.Flow(20))
        Ui.Run(Sub(f)
                   Dim caption As String = f.Text
                   Open(f, file)
                   f.RunToolStripMenuItem.PerformClick()
                   f.ToolStripButton6.PerformClick()
                   Assert.Equal(1, f.DataGridView1.Rows.Count)
                   Assert.Equal(0, f.Chart1.Series(0).Points.Count)
                   Assert.Equal(0, f.ToolStripComboBox1.Items.Count)
                   Assert.Equal(caption, f.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' From 20 December 2000, rows 0 to 11 fall in 2000 and rows 12 to 24 in 2001. Other tests
    ''' reuse these days for their known baseflow.
    ''' </summary>
    Friend Shared ReadOnly Minima() As Decimal = {10, 8, 9, 12, 11, 14, 13, 15, 16, 14, 9, 7, 10, 12, 11, 15, 14, 12, 16, 18, 8, 6, 9, 10, 11}

    <Fact> Sub RunSeparatesByLocalMinimumAndDrawsChosenYear()
        Dim file As String = Ui.InputFile("run.txt", #12/20/2000#, Minima)
        Ui.Run(Sub(f)
                   Open(f, file)
                   ' Index 1 selects 2001 before the toolbar run. The chart shows that year, while
                   ' the grid is computed for all 25 rows.
                   f.ToolStripComboBox1.SelectedIndex = 1
                   f.ToolStripButton10.PerformClick()
                   ' Blocks of 5 days have their minima at rows 1, 6, 11, 17 and 21; rows 1 and 11
                   ' pass the turning point test, and the rows between them are interpolated.
                   Dim expected As Decimal?() = {Nothing, 8, 7.9D, 7.8D, 7.7D, 7.6D, 7.5D, 7.4D, 7.3D, 7.2D, 7.1D, 7}
                   ' With factor 0.9: 0.9 × 8 = 7.2 and 0.9 × 7 = 6.3 are below the neighbouring
                   ' minima, while 0.9 × 13 = 11.7 is not below 8. From 8 to 7, ten rows apart,
                   ' the baseflow drops 0.1 a row. Row 0 and rows 12 onwards stay empty.
                   For r As Integer = 0 To Minima.Length - 1
                       Assert.Equal(If(r < expected.Length, expected(r), Nothing), Cell(f, r, 2))
                   Next
                   ' The index is baseflow over discharge. Row 1 gives 8 / 8 = 1, and row 2 gives
                   ' 7.9 / 9 ≈ 0.878, shown as 0.88. Row 12 has no baseflow, so it has no index.
                   Assert.Equal(1D, Cell(f, 1, 3))
                   Assert.Equal(0.88D, Cell(f, 2, 3))
                   Assert.Equal(Nothing, Cell(f, 12, 3))
                   ' The chart holds 2001, the year chosen: rows 12 to 24.
                   Assert.Equal(13, f.Chart1.Series(0).Points.Count)
                   Assert.Equal(10.0, f.Chart1.Series(0).Points(0).YValues(0))
                   Assert.Equal(#1/1/2001#.ToShortDateString, f.Chart1.Series(0).Points(0).AxisLabel)

                   ' The first minimum, 10, is kept when 0.9 times it is below the next one, 10.5.
                   Open(f, Ui.InputFile("first.txt", #1/1/2001#, FirstKept))
                   ' Opening replaces the grid. The menu run uses the same starting parameters as
                   ' the toolbar run above.
                   f.RunToolStripMenuItem.PerformClick()
                   Assert.Equal(New Decimal?() {10D, 10.1D, 10.2D, 10.3D, 10.4D, 10.5D}, Enumerable.Range(1, 6).Select(Function(r) Cell(f, r, 2)))
               End Sub)
    End Sub

    ''' <summary>
    ''' From 1 January 2001, the first two 5-day blocks have minima 10 at row 1 and 10.5 at row 6.
    ''' The calibration tests copy the first seven values into their own grid.
    ''' </summary>
    Friend Shared ReadOnly FirstKept() As Decimal = {12, 10, 11, 13, 14, 15, 10.5D, 12, 13, 14, 16, 12, 13, 15, 14, 13, 14, 15, 16, 17}

    ''' <summary>
    ''' Choosing a filter shows its name in the status bar and only its own parameter entries.
    ''' </summary>
    <Fact> Sub FilterChoiceShowsItsParametersAndDecimalsStayInRange()
        Ui.Run(Sub(f)
                   Ui.Edit(f.PropertyGridEx1, "Filter", "RDF - IHACRES")
                   Assert.Equal("RDF - IHACRES", f.ToolStripStatusLabel3.Text)
                   Assert.Equal({"Filter", "Decimals", "Trim", "Alpha", "C", "k"}, Ui.Shown(f.PropertyGridEx1).ToArray())
                   Ui.Edit(f.PropertyGridEx1, "Filter", "RDF - EWMA")
                   Assert.Equal({"Filter", "Decimals", "Trim", "Alpha"}, Ui.Shown(f.PropertyGridEx1).ToArray())
                   ' Decimals accepts 10. Both 11 and −1 are refused, leaving the entry at index 2
                   ' at 10.
                   Ui.Edit(f.PropertyGridEx1, "Decimals", "10")
                   Assert.Equal(10, f.PropertyGridEx1.Item(2).Value)
                   Ui.Edit(f.PropertyGridEx1, "Decimals", "11")
                   Assert.Equal(10, f.PropertyGridEx1.Item(2).Value)
                   Ui.Edit(f.PropertyGridEx1, "Decimals", "-1")
                   Assert.Equal(10, f.PropertyGridEx1.Item(2).Value)
               End Sub)
    End Sub

    ''' <summary>
    ''' Each filter with working parameters, typed in its entries; from Chapman's on, trimming is off.
    ''' </summary>
    Public Shared ReadOnly Filters As New Dictionary(Of String, String()) From {
        {"Local Minimum Method", {}}, {"Fixed Interval Method", {"N", "7"}}, {"Sliding Interval Method", {}},
        {"RDF - One-Parameter Algorithm", {"k", "0.925"}},
        {"RDF - Two-Parameter Algorithm", {"k", "0.925", "C", "0.075"}},
        {"RDF - IHACRES", {"k", "0.925", "C", "0.075", "Alpha", "0.5"}},
        {"RDF - BFLOW - Lynie & Holick Algorithm", {"Alpha", "0.925"}},
        {"RDF - Champman Algorithm", {"Alpha", "0.925", "Trim", "False"}},
        {"RDF - Furey & Gupta Algorithm", {"Y", "0.1", "C1", "1", "C3", "0.5", "d", "3"}},
        {"RDF - Eckhardt Algorithm", {"Alpha", "0.98", "BFI(max)", "0.8"}},
        {"RDF - EWMA", {"Alpha", "0.1"}}}

    ''' <summary>
    ''' Each filter is chosen by its exact list text, which in places differs from the calibration
    ''' window's names. Its entries are typed one pair at a time, and a run is made over the 60
    ''' days.
    ''' </summary>
    <Fact> Sub EveryFilterKeepsBaseflowUnderDischargeWithIndexTheirRatio()
        Dim file As String = Ui.InputFile("filters.txt", #1/1/2001#, Ui.Flow(60))
        Ui.Run(Sub(f)
                   Open(f, file)
                   For Each entry In Filters
                       Ui.Edit(f.PropertyGridEx1, "Filter", entry.Key)
                       For p As Integer = 0 To entry.Value.Length - 1 Step 2
                           Ui.Edit(f.PropertyGridEx1, entry.Value(p), entry.Value(p + 1))
                       Next
                       f.RunToolStripMenuItem.PerformClick()
                       Dim filled As Integer = 0
                       For r As Integer = 0 To 59
                           ' The discharge is always present. The baseflow may be blank, and blank
                           ' rows are skipped.
                           Dim q As Decimal = Cell(f, r, 1).Value
                           Dim b As Decimal? = Cell(f, r, 2)
                           If Not b.HasValue Then Continue For
                           filled += 1
                           Assert.True(b <= q And b > 0, entry.Key & " row " & r & ": " & b)
                           ' Both baseflow and index are rounded, so the index may differ from
                           ' baseflow over discharge by up to 0.011.
                           If b > 0 Then Assert.InRange(Math.Abs(b.Value / q - Cell(f, r, 3).Value), 0, 0.011D)
                       Next
                       ' More than half of the 60 days must be filled for each filter.
                       Assert.True(filled > 30, entry.Key & " filled " & filled)
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' Only the filter is switched, and its parameter keeps the grid's starting value. The run
    ''' shows the message once and leaves baseflow cells as empty text rather than Nothing. The
    ''' caption keeps the file name.
    ''' </summary>
    <Fact> Sub ZeroParameterStopsRecursiveFilterWithItsMessage()
        Dim file As String = Ui.InputFile("zero.txt", #1/1/2001#, Ui.Flow(20))
        Ui.Run(Sub(f)
                   Dim caption As String = f.Text
                   Open(f, file)
                   Ui.Edit(f.PropertyGridEx1, "Filter", "RDF - One-Parameter Algorithm")
                   Ui.Answer("OK")
                   f.RunToolStripMenuItem.PerformClick()
                   Assert.Equal({"Incorect value!"}, Ui.Messages.ToArray())
                   Assert.Equal("", f.DataGridView1.Rows(5).Cells(2).Value)
                   Assert.Equal(caption & " - zero", f.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Without an open file, the run shows only its message.
    ''' </summary>
    <Fact> Sub RunWithoutDataSaysSo()
        Ui.Run(Sub(f)
                   Ui.Answer("OK")
                   f.RunToolStripMenuItem.PerformClick()
                   Assert.Equal({"No data for calculations."}, Ui.Messages.ToArray())
               End Sub)
    End Sub

    <Fact> Sub SaveResultWritesAllColumns()
        Dim file As String = Ui.InputFile("save.txt", #12/20/2000#, Minima)
        Dim result As String = Path.Combine(Ui.Folder, "save-result.txt")
        Ui.Run(Sub(f)
                   Open(f, file)
                   f.RunToolStripMenuItem.PerformClick()
                   Ui.Answer(result & ":Save")
                   f.ToolStripButton5.PerformClick()
               End Sub)
        Dim lines() As String = IO.File.ReadAllLines(result)
        Assert.Equal("Date" & vbTab & "Discharge" & vbTab & "Baseflow" & vbTab & "BFI Index" & vbTab, lines(0))
        Assert.Equal("2000-12-22" & vbTab & "9" & vbTab & "7.9" & vbTab & "0.88" & vbTab, lines(3))
        ' The file has 27 lines: the header, the 25 days and one line more.
        Assert.Equal(Minima.Length + 2, lines.Length)
    End Sub

    <Fact> Sub SaveOnlyWritesDateAndOneColumn()
        Dim file As String = Ui.InputFile("only.txt", #12/20/2000#, Minima)
        Dim baseflow As String = Path.Combine(Ui.Folder, "only-baseflow.txt")
        Dim index As String = Path.Combine(Ui.Folder, "only-index.txt")
        Ui.Run(Sub(f)
                   Open(f, file)
                   f.RunToolStripMenuItem.PerformClick()
                   ' Both answers are queued together and used in order: the baseflow save dialog
                   ' takes the first, the index save dialog the second.
                   Ui.Answer(baseflow & ":Save", index & ":Save")
                   f.BaseflowDataToolStripMenuItem.PerformClick()
                   f.BFIIndexDataToolStripMenuItem.PerformClick()
               End Sub)
        ' Row 0 has no baseflow, so its line is the date followed by two tabs.
        Assert.Equal({"Date" & vbTab & "Baseflow" & vbTab, "2000-12-20" & vbTab & vbTab, "2000-12-21" & vbTab & "8" & vbTab}, IO.File.ReadAllLines(baseflow).Take(3).ToArray())
        Assert.Equal({"Date" & vbTab & "BFI Index" & vbTab, "2000-12-20" & vbTab & vbTab, "2000-12-21" & vbTab & "1" & vbTab}, IO.File.ReadAllLines(index).Take(3).ToArray())
    End Sub

    <Fact> Sub LongTermStatisticShowsMinMeanMax()
        Dim file As String = Ui.InputFile("stat.txt", #12/20/2000#, Minima)
        Ui.Run(Sub(f)
                   Open(f, file)
                   f.RunToolStripMenuItem.PerformClick()
                   f.LongtermStatisticToolStripMenuItem.PerformClick()
                   Dim grid As DataGridView = BFI.My.MyProject.Forms.Long_term_Statistic.DataGridView1
                   Assert.True(grid.Visible)
                   Dim row = Function(r As Integer) Enumerable.Range(0, 4).Select(Function(c) CStr(grid.Rows(r).Cells(c).Value)).ToArray()
                   ' Discharge spans all 25 days, with its mean rounded to four places.
                   Assert.Equal({"Discharge", "6", Math.Round(Minima.Average(), 4).ToString, "18"}, row(0))
                   ' Baseflow covers only rows 1 to 11, from 8 down to 7, so its mean is 7.5.
                   Assert.Equal({"Baseflow", "7", "7.5", "8"}, row(1))
                   ' The index minimum 0.46 comes from row 8, 7.3 / 16. The maximum 1 comes from
                   ' rows 1 and 11. The mean is taken over the grid's rounded cells.
                   Assert.Equal({"BFI Index", "0.46", Math.Round(Enumerable.Range(1, 11).Average(Function(r) CDec(f.DataGridView1.Rows(r).Cells(3).Value)), 4).ToString, "1"}, row(2))
               End Sub)
    End Sub

    <Fact> Sub EndClosesTheMainWindow()
        Ui.Run(Sub(f)
                   ' The toolbar's end button closes the main window, which leaves it disposed.
                   f.ToolStripButton2.PerformClick()
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub

    <Fact> Sub UsersManualOpensTheShippedManualInTheViewer()
        ' A viewer that notes the file it is asked to open stands first on the path.
        Dim bin As String = Path.Combine(Ui.Folder, "viewer")
        Directory.CreateDirectory(bin)
        Dim opened As String = Path.Combine(bin, "opened")
        ' The script writes its argument to a .part file and then renames it, so the polling below
        ' never reads a half-written path. It needs a Unix shell, chmod and a colon-separated
        ' PATH.
        IO.File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & ".part && mv " & opened & ".part " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Ui.Run(Sub(f) f.ToolStripButton1.PerformClick())
        ' The viewer runs as its own process, so the check waits up to 50 × 100 ms, five seconds,
        ' for the file to appear.
        For i As Integer = 1 To 50
            If IO.File.Exists(opened) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim manual As String = IO.File.ReadAllText(opened).Trim()
        ' The path must name an existing README.md.
        Assert.Equal("README.md", Path.GetFileName(manual))
        Assert.True(IO.File.Exists(manual))
    End Sub

    <Fact> Sub WindowMenuSwitchesViewsAndAboutNamesTheVersion()
        Ui.Run(Sub(f)
                   Dim caption As String = f.Text
                   ' The file name gives the caption its " - flow" suffix.
                   Open(f, Ui.InputFile("flow.txt", #1/1/2001#, 12.5D, 11.8D))
                   Assert.Equal(caption & " - flow", f.Text)
                   ' The third toolbar button shows the third tab and ticks the calculation
                   ' manager item. The result graph item moves to the second tab and clears the
                   ' tick.
                   f.ToolStripButton3.PerformClick()
                   Assert.Equal(2, f.TabControl1.SelectedIndex)
                   Assert.True(f.CalculationManagerToolStripMenuItem.Checked)
                   f.ResultGraphToolStripMenuItem.PerformClick()
                   Assert.Equal(1, f.TabControl1.SelectedIndex)
                   Assert.False(f.CalculationManagerToolStripMenuItem.Checked)
                   f.InputDataToolStripMenuItem.PerformClick()
                   Assert.Equal(0, f.TabControl1.SelectedIndex)
                   Dim about As String = ""
                   ' The About dialog is modal, so the step that reads its title, first label and
                   ' version label must also close it, or the click would never return.
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     about = d.Text & "|" & Ui.Find(Of Label)(d, Function(l) l.Name = "Label1").Text & "|" & Ui.Find(Of Label)(d, Function(l) l.Text.StartsWith("Version")).Text
                                                     d.Close()
                                                 End Sub))
                   f.AboutAMn10ToolStripMenuItem.PerformClick()
                   ' The version shown must be the program assembly's own version.
                   Assert.Equal("About " & caption & "|" & caption & "|Version " & GetType(BFI.Form1).Assembly.GetName().Version.ToString, about)
               End Sub)
    End Sub
End Class
