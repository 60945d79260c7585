' Handles the main window's menus and toolbar: opening and closing a data file, switching among
' the three tabs, opening the manual, the about box and chart settings, checking the batch, and
' computing long-term statistics. Each toolbar button calls PerformClick on its matching menu
' item, so the menu handler holds the logic and both routes behave alike. Opening data fills
' DataGridView1 through ReadInputFile and lists its years in ToolStripComboBox1. Closing data
' clears that grid, both chart series and the year list. KontrolaIntegrity checks the batch grid
' DataGridView2 and leaves its verdict in the shared Kontrola field rather than returning it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills both parameter grids and builds the batch table for the default filter.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FillParameters()
        ' Button1_Click and PropertyGridEx2_PropertyValueChanged read these entries by position.
        With PropertyGridEx2
            ' Filter starts at the first name in MyFunctions, and its Choices limit it to that
            ' list, so the default shown matches the one passed to BuildBatchTable below.
            .Item.Add("Filter", MyFunctions(0), False, "1. Filter Selection", "Select the filter for baseflow separation.", True)
            .Item(0).Choices = New PropertyGridEx.CustomChoices(MyFunctions, False)
            .Item.Add("Trim", True, False, "2. Results Processing", "Parameter for setting of results trimming by real measured data.", True)
            .Item.Add("Decimals", 2, False, "2. Results Processing", "Parameter for setting of decimal places in results (from 0 to 10).", True)
            .Item.Add("Save", "Save All", False, "3. Results Saving", "Columns written to each result file.", True)
            ' Item(3) is Save, the fourth entry added (Filter 0, Trim 1, Decimals 2, Save 3), so
            ' adding or reordering entries above shifts this index and the positional reads
            ' elsewhere.
            .Item(3).Choices = New PropertyGridEx.CustomChoices(New String() {"Save All", "Only Baseflow", "Only BFI Index"}, False)
            .Refresh()
        End With
        ' Built for MyFunctions(0) so that at start the batch table agrees with the Filter
        ' default.
        Call BuildBatchTable(MyFunctions(0))
    End Sub

    ''' <summary>
    ''' Reads an input file into the grid, lists its years for the chart, the first one chosen, and
    ''' names the file in the caption. Cancelling the dialog leaves everything as it was.
    ''' </summary>
    Private Sub OpenDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenDataToolStripMenuItem.Click
        ' With errors resumed, a failure while reading or listing moves on to the next statement,
        ' so the cursor is still reset and no error dialog appears.
        On Error Resume Next
        OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt"
        OpenFileDialog1.Title = "Open Data"
        OpenFileDialog1.Multiselect = False
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Call ReadInputFile(OpenFileDialog1.FileName)
        ' The rows are in date order, so each year is listed once and in order.
        ToolStripComboBox1.Items.Clear()
        ' Stops at Count - 2, leaving out the last row, which this file treats everywhere as the
        ' empty entry row.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            Dim iYear As Integer = CDate(DataGridView1.Rows(i).Cells(0).Value).Year
            ' Contains compares boxed Integers, so each year enters once; e.g. daily rows from
            ' 1990 to 1992 list 1990, 1991, 1992.
            If Not ToolStripComboBox1.Items.Contains(iYear) Then ToolStripComboBox1.Items.Add(iYear)
        Next
        ' Index 0 is the earliest year; with no data rows the list is empty and this assignment
        ' raises an error, which is passed over.
        ToolStripComboBox1.SelectedIndex = 0
        ' The caption shows only the file name without folder or extension, e.g. river.txt gives
        ' "BFI+ 3.0 - river".
        Me.Text = "BFI+ 3.0 - " + System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Undoes what opening data set up (grid rows, both chart series, year list and caption) and
    ''' leaves the parameter grids and batch table untouched.
    ''' </summary>
    Private Sub CloseDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseDataToolStripMenuItem.Click
        DataGridView1.Rows.Clear()
        Chart1.Series(0).Points.Clear()
        Chart1.Series(1).Points.Clear()
        ToolStripComboBox1.Items.Clear()
        ToolStripComboBox1.Text = ""
        Me.Text = "BFI+ 3.0"
    End Sub

    ''' <summary>
    ''' Closing the main window ends the program.
    ''' </summary>
    Private Sub CloseAMn10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAMn10ToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the user's manual, shipped beside the program, in the system's viewer. Mono cannot open
    ''' a document by itself, so there xdg-open is asked for it.
    ''' </summary>
    Private Sub UsersManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsersManualToolStripMenuItem.Click
        ' BaseDirectory is the program's folder, so the path does not depend on the current
        ' working directory.
        Dim Manual As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "README.md")
        Try
            ' The quotes keep a path with spaces as one argument to xdg-open; elsewhere the file
            ' path goes straight to Process.Start.
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & Manual & """") Else Process.Start(Manual)
        Catch ex As Exception
            ' A missing file or viewer is shown as a warning and does not stop the program.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: a method chosen in PropertyGridEx1, at least one batch row, no
    ''' empty cell outside the last column, each input file in column 0 present, and each output
    ''' folder in column 1 present. The first failure shows a message, sets Kontrola to False,
    ''' restores the cursor and returns; Kontrola becomes True only after every check passes.
    ''' </summary>
    Sub KontrolaIntegrity()
        On Error Resume Next
        If PropertyGridEx1.Item(0).Value = "" Then
            MsgBox("Computing Error: Select any method for baseflow separation.", MsgBoxStyle.Critical)
            Kontrola = False
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf DataGridView2.Rows.Count < 2 Then
            MsgBox("Computing Error: No input data for processing.", MsgBoxStyle.Critical)
            Kontrola = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        For i As Integer = 0 To DataGridView2.Rows.Count - 2 Step 1
            ' Columns.Count - 2 leaves out the last column; e.g. with four columns only columns 1
            ' to 3 must be filled.
            For j As Integer = 0 To DataGridView2.Columns.Count - 2 Step 1
                If DataGridView2.Rows(i).Cells(j).Value.ToString = String.Empty Then
                    ' Row and column are reported from 1, e.g. i = 0 and j = 2 report row 1,
                    ' column 3.
                    MsgBox("Computing Error: Empty cell (row: " & i + 1 & " ; column: " & j + 1 & ").", MsgBoxStyle.Critical)
                    MsgBox(DataGridView2.Rows(i).Cells(j).Value)
                    Kontrola = False
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Next j
        Next i

        For i As Integer = 0 To DataGridView2.Rows.Count - 2 Step 1
            ' File.Exists is False both for a missing file and for a folder path, and both are
            ' reported here.
            If Not System.IO.File.Exists(DataGridView2.Rows(i).Cells(0).Value.ToString) Then
                MsgBox("Computing Error: Input file in row " & i + 1 & " is not exists (" & DataGridView2.Rows(i).Cells(0).Value.ToString & ").", MsgBoxStyle.Critical)
                Kontrola = False
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Next i

        For i As Integer = 0 To DataGridView2.Rows.Count - 2 Step 1
            ' The output folder must already exist; nothing here creates it.
            If Not System.IO.Directory.Exists(DataGridView2.Rows(i).Cells(1).Value.ToString) Then
                MsgBox("Computing Error: The output path in row " & i + 1 & " is not exists (" & DataGridView2.Rows(i).Cells(1).Value.ToString & ").", MsgBoxStyle.Critical)
                Kontrola = False
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Next i
        Kontrola = True
    End Sub

    ''' <summary>
    ''' Each view handler sets the tab, all three menu checks, the matching toolbar checks and every
    ''' visibility, so the result never depends on the view shown before. The input view shows
    ''' status labels 1 and 3 and the calibration and run buttons.
    ''' </summary>
    Private Sub InputDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputDataToolStripMenuItem.Click
        TabControl1.SelectedIndex = 0
        InputDataToolStripMenuItem.Checked = True
        ResultGraphToolStripMenuItem.Checked = False
        CalculationManagerToolStripMenuItem.Checked = False
        ToolStripButton7.Checked = True
        ToolStripButton9.Checked = False
        ToolStripButton3.Checked = False
        ToolStripStatusLabel3.Visible = True
        ToolStripStatusLabel1.Visible = True
        ToolStripStatusLabel2.Visible = False
        ToolStripStatusLabel4.Visible = False
        ToolStripButton11.Visible = True
        ToolStripButton10.Visible = True
        ToolStripComboBox1.Visible = False
    End Sub

    ''' <summary>
    ''' The graph view shows only the year selector and hides all four status labels and the
    ''' calibration and run buttons.
    ''' </summary>
    Private Sub ResultGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultGraphToolStripMenuItem.Click
        TabControl1.SelectedIndex = 1
        InputDataToolStripMenuItem.Checked = False
        ResultGraphToolStripMenuItem.Checked = True
        CalculationManagerToolStripMenuItem.Checked = False
        ToolStripButton7.Checked = False
        ToolStripButton9.Checked = True
        ToolStripButton3.Checked = False
        ToolStripStatusLabel3.Visible = False
        ToolStripStatusLabel1.Visible = False
        ToolStripStatusLabel2.Visible = False
        ToolStripStatusLabel4.Visible = False
        ToolStripButton11.Visible = False
        ToolStripButton10.Visible = False
        ToolStripComboBox1.Visible = True
    End Sub

    ''' <summary>
    ''' The manager view shows status labels 2 and 4 and hides the year selector and the calibration
    ''' and run buttons.
    ''' </summary>
    Private Sub CalculationManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculationManagerToolStripMenuItem.Click
        TabControl1.SelectedIndex = 2
        InputDataToolStripMenuItem.Checked = False
        ResultGraphToolStripMenuItem.Checked = False
        CalculationManagerToolStripMenuItem.Checked = True
        ToolStripButton7.Checked = False
        ToolStripButton9.Checked = False
        ToolStripButton3.Checked = True
        ToolStripStatusLabel3.Visible = False
        ToolStripStatusLabel1.Visible = False
        ToolStripStatusLabel2.Visible = True
        ToolStripStatusLabel4.Visible = True
        ToolStripButton11.Visible = False
        ToolStripButton10.Visible = False
        ToolStripComboBox1.Visible = False
    End Sub

    Private Sub AboutAMn10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutAMn10ToolStripMenuItem.Click
        ' ShowDialog blocks this window until About is closed.
        About.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opened modeless, from Graph > Graph Settings or a double-click on the chart, so the chart
    ''' stays usable while its settings are edited.
    ''' </summary>
    Private Sub Chart1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.DoubleClick, SettingsToolStripMenuItem.Click
        GraphSettings.Show()
    End Sub

    ''' <summary>
    ''' This handler and those below raise their menu item's Click through PerformClick, so the menu
    ''' code runs unchanged.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        UsersManualToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        CloseAMn10ToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        OpenDataToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        SaveResultToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        CloseDataToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        InputDataToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        ResultGraphToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        CalculationManagerToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        ParameterCalibrationToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        RunToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Computes the mean, minimum and maximum of columns 1 to 3 of DataGridView1, matching the
    ''' Discharge, Baseflow and BFI Index rows. They are written to Long_term_Statistic with the
    ''' minimum in column 1, the mean in column 2 and the maximum in column 3, each rounded to 4
    ''' places.
    ''' </summary>
    Private Sub LongtermStatisticToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LongtermStatisticToolStripMenuItem.Click
        ' Resuming after errors lets a bad cell skip its statement, so the method reaches its end
        ' and restores the caption and cursor.
        On Error Resume Next
        Dim TextCacher As String = Me.Text
        Me.Text = "BFI+ 3.0 - Processing..."
        Me.Cursor = Cursors.WaitCursor
        Long_term_Statistic.DataGridView1.Rows.Clear()
        Long_term_Statistic.DataGridView1.Rows.Add("Discharge")
        Long_term_Statistic.DataGridView1.Rows.Add("Baseflow")
        Long_term_Statistic.DataGridView1.Rows.Add("BFI Index")
        ' a holds one running value per column and b one count per column; ReDim to 2 gives
        ' indexes 0 to 2.
        Dim a() As Decimal, b() As Integer
        ReDim a(2)
        ReDim b(2)
        With DataGridView1
            ' Row 0 seeds the sums, and its count becomes 1 only if its cell is filled, which is
            ' why the loop starts at row 1.
            a(0) = .Rows(0).Cells(1).Value
            a(1) = .Rows(0).Cells(2).Value
            a(2) = .Rows(0).Cells(3).Value
            If .Rows(0).Cells(1).Value <> "" Then b(0) = 1
            If .Rows(0).Cells(2).Value <> "" Then b(1) = 1
            If .Rows(0).Cells(3).Value <> "" Then b(2) = 1
            For i As Integer = 1 To .Rows.Count - 2 Step 1
                ' Only filled cells add to the sum and the count, so a gap is left out of the
                ' mean; e.g. 2, empty and 4 give 6 / 2 = 3.
                If DataGridView1.Rows.Item(i).Cells(1).Value <> "" Then
                    a(0) += .Rows(i).Cells(1).Value
                    b(0) += 1
                End If
                If DataGridView1.Rows.Item(i).Cells(2).Value <> "" Then
                    a(1) += .Rows(i).Cells(2).Value
                    b(1) += 1
                End If
                If DataGridView1.Rows.Item(i).Cells(3).Value <> "" Then
                    a(2) += .Rows(i).Cells(3).Value
                    b(2) += 1
                End If
            Next i
            ' The mean is the sum over the count, rounded to 4 places, e.g. 10 / 3 gives 3.3333.
            Long_term_Statistic.DataGridView1.Rows(0).Cells(2).Value = Math.Round(a(0) / b(0), 4)
            Long_term_Statistic.DataGridView1.Rows(1).Cells(2).Value = Math.Round(a(1) / b(1), 4)
            Long_term_Statistic.DataGridView1.Rows(2).Cells(2).Value = Math.Round(a(2) / b(2), 4)

            ' a is reused and reset to row 0 before the minimum pass.
            a(0) = .Rows(0).Cells(1).Value
            a(1) = .Rows(0).Cells(2).Value
            a(2) = .Rows(0).Cells(3).Value
            For i As Integer = 1 To .Rows.Count - 2 Step 1
                ' A cell below the running value replaces it; e.g. 5, 3, 7 leave 3.
                If DataGridView1.Rows.Item(i).Cells(1).Value < a(0) Then a(0) = .Rows(i).Cells(1).Value
                If DataGridView1.Rows.Item(i).Cells(2).Value < a(1) Then a(1) = .Rows(i).Cells(2).Value
                If DataGridView1.Rows.Item(i).Cells(3).Value < a(2) Then a(2) = .Rows(i).Cells(3).Value
            Next i
            Long_term_Statistic.DataGridView1.Rows(0).Cells(1).Value = Math.Round(a(0), 4)
            Long_term_Statistic.DataGridView1.Rows(1).Cells(1).Value = Math.Round(a(1), 4)
            Long_term_Statistic.DataGridView1.Rows(2).Cells(1).Value = Math.Round(a(2), 4)

            ' Reset to row 0 again for the maximum pass, which mirrors the minimum one with the
            ' comparison reversed.
            a(0) = .Rows(0).Cells(1).Value
            a(1) = .Rows(0).Cells(2).Value
            a(2) = .Rows(0).Cells(3).Value
            For i As Integer = 1 To .Rows.Count - 2 Step 1
                If DataGridView1.Rows.Item(i).Cells(1).Value > a(0) Then a(0) = .Rows(i).Cells(1).Value
                If DataGridView1.Rows.Item(i).Cells(2).Value > a(1) Then a(1) = .Rows(i).Cells(2).Value
                If DataGridView1.Rows.Item(i).Cells(3).Value > a(2) Then a(2) = .Rows(i).Cells(3).Value
            Next i
            Long_term_Statistic.DataGridView1.Rows(0).Cells(3).Value = Math.Round(a(0), 4)
            Long_term_Statistic.DataGridView1.Rows(1).Cells(3).Value = Math.Round(a(1), 4)
            Long_term_Statistic.DataGridView1.Rows(2).Cells(3).Value = Math.Round(a(2), 4)
        End With
        ' Show is modeless, so the statistics window stays open beside the main one.
        Long_term_Statistic.Show()
        Me.Cursor = Cursors.Default
        ' Puts back the caption saved before the processing note replaced it.
        Me.Text = TextCacher
    End Sub
End Class
