Imports System.IO
Imports System.Reflection

''' <summary>
''' The Calculation Manager: batch settings, the batch table and the batch run.
''' </summary>
Public Class BatchTests

    ''' <summary>
    ''' Returns the batch table's column names in collection order, so each check below pins both
    ''' the set of columns and their order.
    ''' </summary>
    Private Shared Function Columns(ByVal f As BFI.Form1) As String()
        Return f.DataGridView2.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name).ToArray()
    End Function

    ''' <summary>
    ''' Setting SelectedItem raises the combo box's selection events, as a user's pick would;
    ''' DoEvents then lets queued window messages be handled before the test reads the table.
    ''' </summary>
    Private Shared Sub Act(ByVal f As BFI.Form1, ByVal action As String)
        f.ComboBox3.SelectedItem = action
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Imports the files through the action list, with the default result names and folders.
    ''' </summary>
    Private Shared Sub Import(ByVal f As BFI.Form1, ByVal ParamArray files() As String)
        ' Each path is put in double quotes and the quoted paths are joined with spaces, the form
        ' a multi-select file name box takes; files a and b give "a" "b":Open.
        Ui.Answer(String.Join(" ", files.Select(Function(n) """" & n & """")) & ":Open")
        Act(f, "Import Input Files")
    End Sub

    ''' <summary>
    ''' The first three checks pin the default layout: the two coefficient columns N and f are also
    ''' offered as actions after the three fixed ones. The Save entry at position 3 lists Save All
    ''' before the two Only choices, which is not alphabetical, so its choices were built unsorted.
    ''' </summary>
    <Fact> Sub BatchSettingsRebuildTheTableAndKeepDecimalsInRange()
        Ui.Run(Sub(f)
                   Assert.Equal({"Input File", "Output Path", "Result File Name", "N", "f"}, Columns(f))
                   Assert.Equal({"Import Input Files", "Set Result Files Path", "Set Result Files Name", "N", "f"}, f.ComboBox3.Items.Cast(Of String).ToArray())
                   Assert.Equal({"Save All", "Only Baseflow", "Only BFI Index"}, f.PropertyGridEx2.Item(3).Choices.Items)

                   ' One filter edit rebuilds the columns and the action list together and puts
                   ' the filter's name in the status bar.
                   Ui.Edit(f.PropertyGridEx2, "Filter", "RDF - Eckhardt Algorithm")
                   Assert.Equal({"Input File", "Output Path", "Result File Name", "Alpha", "BFI(max)"}, Columns(f))
                   Assert.Equal("Alpha", f.ComboBox3.Items(3))
                   Assert.Equal("RDF - Eckhardt Algorithm", f.ToolStripStatusLabel2.Text)

                   ' With rows in the table the change is asked first; No keeps the filter.
                   Import(f, Ui.InputFile("settings.txt", #1/1/2001#, Ui.Flow(10)))
                   ' The answer is queued before the edit so that it meets the confirmation the
                   ' edit raises; after No, entry 0 still holds the old filter and the table keeps
                   ' its five columns.
                   Ui.Answer("No")
                   Ui.Edit(f.PropertyGridEx2, "Filter", "RDF - EWMA")
                   Assert.Equal("RDF - Eckhardt Algorithm", f.PropertyGridEx2.Item(0).Value)
                   Assert.Equal(5, f.DataGridView2.Columns.Count)
                   Ui.Answer("Yes")
                   Ui.Edit(f.PropertyGridEx2, "Filter", "RDF - EWMA")
                   ' EWMA takes one coefficient, so the table drops to four columns.
                   Assert.Equal({"Input File", "Output Path", "Result File Name", "Alpha"}, Columns(f))

                   ' After entering 11, entry 2 still reads 2.
                   Ui.Edit(f.PropertyGridEx2, "Decimals", "11")
                   Assert.Equal(2, f.PropertyGridEx2.Item(2).Value)
               End Sub)
    End Sub

    ''' <summary>
    ''' Two imported files give a row count of three, so the count includes one row beyond the
    ''' imported files.
    ''' </summary>
    <Fact> Sub BatchTableIsFilledByTheActionsAndDoubleClicks()
        Dim a As String = Ui.InputFile("table-a.txt", #1/1/2001#, Ui.Flow(10))
        Dim b As String = Ui.InputFile("table-b.txt", #1/1/2001#, Ui.Flow(10))
        Dim output As String = Directory.CreateDirectory(Path.Combine(Ui.Folder, "table-out")).FullName
        Ui.Run(Sub(f)
                   Import(f, a, b)
                   Assert.Equal(3, f.DataGridView2.Rows.Count)
                   Assert.Equal(b, f.DataGridView2.Rows(1).Cells(0).Value)
                   ' The default output path is the input file's folder followed by the platform
                   ' separator, while a path set through the action ends in a literal backslash.
                   ' The default result name is Out_ followed by the input file's name.
                   Assert.Equal(Ui.Folder & Path.DirectorySeparatorChar, f.DataGridView2.Rows(1).Cells(1).Value)
                   Assert.Equal("Out_table-b.txt", f.DataGridView2.Rows(1).Cells(2).Value)

                   f.FolderBrowserDialog1.SelectedPath = output
                   Ui.Answer("OK")
                   Act(f, "Set Result Files Path")
                   Assert.Equal(output & "\", f.DataGridView2.Rows(0).Cells(1).Value)

                   ' The name action numbers the rows from 1, so res.txt becomes 1_res.txt and
                   ' 2_res.txt.
                   Ui.Answer("res.txt:OK")
                   Act(f, "Set Result Files Name")
                   Assert.Equal({"1_res.txt", "2_res.txt"}, {f.DataGridView2.Rows(0).Cells(2).Value, f.DataGridView2.Rows(1).Cells(2).Value})

                   ' The entered value is stored in column N as a Decimal, which is why the check
                   ' compares with 7D.
                   Ui.Answer("7:OK")
                   Act(f, "N")
                   Assert.Equal(7D, f.DataGridView2.Rows(1).Cells(3).Value)
                   ' A cancelled or negative value leaves the column as it was.
                   Ui.Answer("Cancel")
                   Act(f, "f")
                   Ui.Answer("-1:OK")
                   Act(f, "N")
                   Assert.Equal({7D, Nothing}, {f.DataGridView2.Rows(1).Cells(3).Value, f.DataGridView2.Rows(1).Cells(4).Value})
                   ' Mono raises the event again, with the box blank, when the same action is picked twice.
                   Ui.Answer("8:OK")
                   ' The protected OnSelectedIndexChanged is invoked by reflection to raise the
                   ' event again without changing the selection; the queued 8 then reaches column
                   ' N, and the row's input file stays as it was.
                   GetType(ComboBox).GetMethod("OnSelectedIndexChanged", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.ComboBox3, {EventArgs.Empty})
                   Assert.Equal({b, 8D}, {f.DataGridView2.Rows(1).Cells(0).Value, f.DataGridView2.Rows(1).Cells(3).Value})

                   ' A double-click on a row's input file, which leaves the cell in edit mode, picks
                   ' another one for that row alone.
                   Dim doubleClick As MethodInfo = GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)
                   ' The cell is made current and put in edit mode before the handler runs, the
                   ' state a real double-click leaves; EndEdit afterwards commits the picked file.
                   f.DataGridView2.CurrentCell = f.DataGridView2.Rows(1).Cells(0)
                   f.DataGridView2.BeginEdit(False)
                   Ui.Answer(a & ":Open")
                   doubleClick.Invoke(f.DataGridView2, {New DataGridViewCellEventArgs(0, 1)})
                   f.DataGridView2.EndEdit()
                   Assert.Equal(a, f.DataGridView2.Rows(1).Cells(0).Value)
                   ' A new input file also gives the row the default Out_ result name, while row 0
                   ' keeps its numbered name.
                   Assert.Equal("Out_table-a.txt", f.DataGridView2.Rows(1).Cells(2).Value)
                   Assert.Equal("1_res.txt", f.DataGridView2.Rows(0).Cells(2).Value)
                   ' Cancelling the pick leaves the row as it was.
                   Ui.Answer("Cancel")
                   ' After a cancelled pick, row 0's input file, output path and result name all
                   ' stay as they were.
                   doubleClick.Invoke(f.DataGridView2, {New DataGridViewCellEventArgs(0, 0)})
                   Assert.Equal({a, output & "\", "1_res.txt"}, Enumerable.Range(0, 3).Select(Function(c) f.DataGridView2.Rows(0).Cells(c).Value))

                   ' One on a row's output path picks another folder for that row alone.
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     f.FolderBrowserDialog1.SelectedPath = Ui.Folder
                                                     Ui.Find(Of Button)(d, Function(o) o.Text = "OK").PerformClick()
                                                 End Sub))
                   doubleClick.Invoke(f.DataGridView2, {New DataGridViewCellEventArgs(1, 0)})
                   ' Only row 0 gets the new folder; row 1 keeps its default path ending in the
                   ' platform separator.
                   Assert.Equal(Ui.Folder & "\", f.DataGridView2.Rows(0).Cells(1).Value)
                   Assert.Equal(Ui.Folder & Path.DirectorySeparatorChar, f.DataGridView2.Rows(1).Cells(1).Value)
                   ' Cancelling the folder pick leaves the output paths as they were.
                   Ui.Answer("Cancel")
                   Act(f, "Set Result Files Path")
                   Assert.Equal(Ui.Folder & "\", f.DataGridView2.Rows(0).Cells(1).Value)
                   Assert.Equal(Ui.Folder & Path.DirectorySeparatorChar, f.DataGridView2.Rows(1).Cells(1).Value)
               End Sub)
    End Sub

    ''' <summary>
    ''' Fills the table with two files, their result folder and names and the coefficients.
    ''' </summary>
    Private Shared Sub Fill(ByVal f As BFI.Form1, ByVal output As String, ByVal ParamArray coefficients() As String)
        f.ToolStripButton3.PerformClick()
        ' The second file holds the same series reversed, so the two rows give different results
        ' from one set of coefficients.
        Import(f, Ui.InputFile("batch-a.txt", #12/20/2000#, MainWindowTests.Minima), Ui.InputFile("batch-b.txt", #12/20/2000#, MainWindowTests.Minima.Reverse().ToArray()))
        f.FolderBrowserDialog1.SelectedPath = Directory.CreateDirectory(output).FullName
        Ui.Answer("OK")
        Act(f, "Set Result Files Path")
        Ui.Answer("out.txt:OK")
        Act(f, "Set Result Files Name")
        ' Coefficient c goes to column 3 + c, and the action carries that column's name; with "5"
        ' and "0.9", N gets 5 and f gets 0.9.
        For c As Integer = 0 To coefficients.Length - 1
            Ui.Answer(coefficients(c) & ":OK")
            Act(f, f.DataGridView2.Columns(3 + c).Name)
        Next
    End Sub

    <Fact> Sub RunWritesEveryFileInEachSaveMode()
        Dim output As String = Path.Combine(Ui.Folder, "batch-out")
        Dim read = Function(name As String) File.ReadAllLines(Path.Combine(output, name))
        Ui.Run(Sub(f)
                   Dim caption As String = f.Text
                   ' Row 1's input is replaced after Fill, so 2_out.txt comes from the FirstKept
                   ' series while 1_out.txt comes from Minima.
                   Fill(f, output, "5", "0.9")
                   f.DataGridView2.Rows(1).Cells(0).Value = Ui.InputFile("batch-first.txt", #1/1/2001#, MainWindowTests.FirstKept)
                   Ui.Answer("Yes")
                   ' Yes answers the start confirmation; the result files are written to the
                   ' folder set by Fill.
                   f.Button1.PerformClick()
                   ' The local minimum method gives what Run gives in the main window.
                   Assert.Equal("Date" & vbTab & "Discharge" & vbTab & "Baseflow" & vbTab & "BFI Index" & vbTab, read("1_out.txt")(0))
                   Assert.Equal("2000-12-22" & vbTab & "9" & vbTab & "7.9" & vbTab & "0.88" & vbTab, read("1_out.txt")(3))
                   Assert.Equal("2001-01-02" & vbTab & "10" & vbTab & "10" & vbTab & "1" & vbTab, read("2_out.txt")(2))
                   ' The output file has two lines more than the series has days, one of them
                   ' being the header.
                   Assert.Equal(MainWindowTests.FirstKept.Length + 2, read("2_out.txt").Length)
                   ' After the batch, the main window's table has a single row, its settings grid
                   ' holds 22 entries and the caption is back to what it was.
                   Assert.Equal(1, f.DataGridView1.Rows.Count)
                   Assert.Equal(22, f.PropertyGridEx1.Item.Count)
                   Assert.Equal(caption, f.Text)

                   ' The sliding interval takes the minimum of the 5 days around each day; the
                   ' first and last two days have no window, and rounding turns them to 0.
                   Ui.Answer("Yes")
                   Ui.Edit(f.PropertyGridEx2, "Filter", "Sliding Interval Method")
                   Ui.Edit(f.PropertyGridEx2, "Save", "Only Baseflow")
                   Fill(f, output, "5")
                   Ui.Answer("Yes", "OK", "OK")
                   f.Button1.PerformClick()
                   Dim q() As Decimal = MainWindowTests.Minima
                   Dim expected As New List(Of String) From {"Date" & vbTab & "Baseflow" & vbTab}
                   For d As Integer = 0 To q.Length - 1
                       ' For d = 2 the window is q(0) to q(4); any day with fewer than two
                       ' neighbours on either side expects "0". Or evaluates both sides, but
                       ' Skip(d - 2) is harmless for any d.
                       Dim b As String = If(d < 2 Or d > q.Length - 3, "0", q.Skip(d - 2).Take(5).Min().ToString)
                       expected.Add(#12/20/2000#.AddDays(d).ToString("yyyy-MM-dd") & vbTab & b & vbTab)
                   Next
                   Assert.Equal(expected, read("1_out.txt").Take(q.Length + 1))

                   ' The fixed interval gives each day its block's minimum; the last block holds 4 days.
                   Ui.Answer("Yes")
                   Ui.Edit(f.PropertyGridEx2, "Filter", "Fixed Interval Method")
                   Fill(f, output, "7")
                   Ui.Answer("Yes")
                   f.Button1.PerformClick()
                   expected = expected.Take(1).ToList()
                   For d As Integer = 0 To q.Length - 1
                       ' d - d Mod 7 is the first day of d's block: for d = 9 it is 7, so the day
                       ' takes the minimum of q(7) to q(13).
                       expected.Add(#12/20/2000#.AddDays(d).ToString("yyyy-MM-dd") & vbTab & q.Skip(d - d Mod 7).Take(7).Min().ToString & vbTab)
                   Next
                   Assert.Equal(expected, read("1_out.txt").Take(q.Length + 1))

                   ' Chapman's filter keeps baseflow within the discharge with trimming off too.
                   Ui.Answer("Yes")
                   Ui.Edit(f.PropertyGridEx2, "Filter", "RDF - Champman Algorithm")
                   Ui.Edit(f.PropertyGridEx2, "Trim", "False")
                   Fill(f, output, "0.925")
                   ' Ui.Flow(60) replaces row 0's input, and each day's baseflow is checked to lie
                   ' between 0 and that day's discharge.
                   Dim floods() As Decimal = Ui.Flow(60)
                   f.DataGridView2.Rows(0).Cells(0).Value = Ui.InputFile("batch-floods.txt", #1/1/2001#, floods)
                   Ui.Answer("Yes")
                   f.Button1.PerformClick()
                   For d As Integer = 0 To floods.Length - 1
                       ' Column 1 is baseflow because Save has stayed at Only Baseflow since it
                       ' was set for the sliding interval run.
                       Assert.InRange(CDec(read("1_out.txt")(d + 1).Split(CChar(vbTab))(1)), 0, floods(d))
                   Next

                   ' Eckhardt's filter: b = ((1 - BFImax) a b' + (1 - a) BFImax Q) / (1 - a BFImax),
                   ' then capped at Q.
                   Ui.Answer("Yes")
                   Ui.Edit(f.PropertyGridEx2, "Filter", "RDF - Eckhardt Algorithm")
                   Ui.Edit(f.PropertyGridEx2, "Save", "Only BFI Index")
                   ' Alpha is 0.98 and BFI(max) is 0.8; the save mode now writes only the BFI
                   ' column.
                   Fill(f, output, "0.98", "0.8")
                   Ui.Answer("Yes")
                   f.Button1.PerformClick()
                   Dim previous As Decimal = 0
                   Dim lines() As String = read("2_out.txt")
                   Assert.Equal("Date" & vbTab & "BFI Index" & vbTab, lines(0))
                   ' Row 2 was filled with Minima reversed, so the expected values are computed
                   ' over the reversed series.
                   q = q.Reverse().ToArray()
                   For d As Integer = 0 To q.Length - 1
                       ' The constants are 1 - BFImax = 0.2, 1 - a = 0.02 and a BFImax = 0.784,
                       ' and previous starts at 0 for the first day.
                       previous = (0.2D * 0.98D * previous + 0.02D * 0.8D * q(d)) / (1 - 0.98D * 0.8D)
                       ' The index is the capped baseflow divided by the discharge and rounded to
                       ' two places, so every day's discharge must be nonzero.
                       Assert.Equal(Math.Round(Math.Min(q(d), previous) / q(d), 2), CDec(lines(d + 1).Split(CChar(vbTab))(1)))
                   Next
               End Sub)
    End Sub

    <Fact> Sub IntegrityCheckStopsTheRunWithItsMessage()
        Dim output As String = Path.Combine(Ui.Folder, "check-out")
        Dim missing As String = Path.Combine(Ui.Folder, "missing")
        Ui.Run(Sub(f)
                   Fill(f, output, "5", "0.9")
                   Dim row As DataGridViewRow = f.DataGridView2.Rows(0)
                   ' An empty result name in row 0 is reported as row 1, column 3, so the message
                   ' counts rows and columns from 1.
                   row.Cells(2).Value = ""
                   Ui.Answer("Yes", "OK", "OK")
                   f.Button1.PerformClick()
                   row.Cells(2).Value = "out.txt"
                   row.Cells(0).Value = missing & ".txt"
                   Ui.Answer("Yes", "OK")
                   f.Button1.PerformClick()
                   ' Copying row 1's file into row 0 makes the input valid, so only the missing
                   ' output folder can fail this run.
                   row.Cells(0).Value = f.DataGridView2.Rows(1).Cells(0).Value
                   row.Cells(1).Value = missing & "\"
                   Ui.Answer("Yes", "OK")
                   f.Button1.PerformClick()
                   Assert.Equal({"Can you really start calculations?", "Computing Error: Empty cell (row: 1 ; column: 3).", "",
                                 "Can you really start calculations?", "Computing Error: Input file in row 1 is not exists (" & missing & ".txt).",
                                 "Can you really start calculations?", "Computing Error: The output path in row 1 is not exists (" & missing & "\)."}, Ui.Messages.ToArray())
                   ' Each check stops the run before row 2, so 2_out.txt is never written.
                   Assert.False(File.Exists(Path.Combine(output, "2_out.txt")))
               End Sub)
    End Sub

    <Fact> Sub ZeroCoefficientEndsTheBatchAndFreesTheWindow()
        Dim output As String = Path.Combine(Ui.Folder, "zero-out")
        Ui.Run(Sub(f)
                   ' EWMA takes one coefficient, so Fill's single "0" fills its only column.
                   Ui.Edit(f.PropertyGridEx2, "Filter", "RDF - EWMA")
                   Fill(f, output, "0")
                   Ui.Answer("Yes", "OK")
                   f.Button1.PerformClick()
                   Assert.Equal({"Can you really start calculations?", "Incorect value!"}, Ui.Messages.ToArray())
                   ' After the error message, the run button, the menu and the batch table are all
                   ' enabled again.
                   Assert.True(f.Button1.Enabled And f.MenuStrip1.Enabled And f.DataGridView2.Enabled)
                   Assert.False(File.Exists(Path.Combine(output, "1_out.txt")))
               End Sub)
    End Sub
End Class
