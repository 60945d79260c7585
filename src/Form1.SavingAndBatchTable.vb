' Exports grid contents as tab-separated text and drives the batch table, where each row pairs an
' input file with an output folder, a result file name and the chosen filter's coefficients. Two
' menu exports write the date column plus one data column of DataGridView1, and a third writes
' every column. Changing the Filter in either property grid reshapes the UI: the first grid shows
' only that filter's parameter items, and the second rebuilds DataGridView2's columns and
' ComboBox3's bulk actions through BuildBatchTable. ComboBox3 and double-clicks then fill
' DataGridView2's rows, relying on the coefficient columns sharing their names with the ComboBox3
' items. Most handlers use On Error Resume Next, so a failing statement is skipped and the handler
' carries on.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes columns 0 and 2 of DataGridView1 as tab-separated lines under their header texts.
    ''' Under On Error Resume Next, a failing statement is skipped, so a write error does not stop
    ''' the cursor and title from being restored.
    ''' </summary>
    Private Sub BaseflowDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BaseflowDataToolStripMenuItem.Click
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim row As Integer
        ' The loop runs from 0 to Count - 1 inclusive, so it covers every row the grid holds. That
        ' includes an empty trailing new row when the grid shows one, which comes out as a line of
        ' two tabs.
        Dim rowcount As Integer = DataGridView1.Rows.Count - 1
        Dim sw As StreamWriter
        Dim SFD1 As SaveFileDialog
        Dim strWrite As String = ""
        SFD1 = New SaveFileDialog

        ' Set the Filter
        SFD1.Filter = "Text Files (*.txt)|*.txt|Excel files (*.xls)|*.xls|Word files (*.doc)|*.doc|Rich Text Files (*.rtf)|*.rtf "
        ' The chosen extension only names the file. The content is always plain tab-separated
        ' text.
        SFD1.CheckPathExists = True

        ' Show the Dialog

        SFD1.FileName = ""
        SFD1.Title = "Save Baseflow Data"
        ' The dialog result is not checked. Cancel leaves FileName as the empty string set just
        ' above, and the test below catches that.
        SFD1.ShowDialog()

        If SFD1.FileName <> "" Then
            Me.Text = "BFI+ 3.0 - Processing..."
            ' The old file is deleted first so that AppendText starts from an empty file and the
            ' export replaces it instead of adding to it.
            If File.Exists(SFD1.FileName) Then
                File.Delete(SFD1.FileName)
            End If
            sw = File.AppendText(SFD1.FileName)

            With Me.DataGridView1

                ' Each field, the last one included, is followed by a tab, so every line ends in a
                ' tab.
                strWrite = .Columns(0).HeaderText & vbTab
                strWrite = strWrite & .Columns(2).HeaderText & vbTab
                sw.WriteLine(strWrite)


                strWrite = ""
                For row = 0 To rowcount
                    ' write columnwise
                    strWrite = .Rows(row).Cells(0).Value & vbTab
                    strWrite = strWrite & .Rows(row).Cells(2).Value & vbTab

                    sw.WriteLine(strWrite)
                    strWrite = ""
                Next
            End With
            sw.Flush()
            sw.Close()
        End If
        ' The title is rebuilt from OpenFileDialog1 whether or not anything was saved. Batch
        ' import also uses that dialog, so the name is whichever file it last held.
        Me.Text = "BFI+ 3.0 - " + Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Same export as the baseflow one, but it pairs column 0 with column 3 instead of column 2.
    ''' </summary>
    Private Sub BFIIndexDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BFIIndexDataToolStripMenuItem.Click
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim row As Integer
        Dim rowcount As Integer = DataGridView1.Rows.Count - 1
        Dim sw As StreamWriter
        Dim SFD1 As SaveFileDialog
        Dim strWrite As String = ""
        SFD1 = New SaveFileDialog

        ' Set the Filter
        SFD1.Filter = "Text Files (*.txt)|*.txt|Excel files (*.xls)|*.xls|Word files (*.doc)|*.doc|Rich Text Files (*.rtf)|*.rtf "
        SFD1.CheckPathExists = True

        ' Show the Dialog

        SFD1.FileName = ""
        SFD1.Title = "Save Baseflow Data"
        SFD1.ShowDialog()

        If SFD1.FileName <> "" Then
            Me.Text = "BFI+ 3.0 - Processing..."
            If File.Exists(SFD1.FileName) Then
                File.Delete(SFD1.FileName)
            End If
            ' The file was deleted just above, so appending writes a fresh file.
            sw = File.AppendText(SFD1.FileName)

            With Me.DataGridView1

                strWrite = .Columns(0).HeaderText & vbTab
                strWrite = strWrite & .Columns(3).HeaderText & vbTab
                sw.WriteLine(strWrite)


                strWrite = ""
                For row = 0 To rowcount
                    ' write columnwise
                    strWrite = .Rows(row).Cells(0).Value & vbTab
                    strWrite = strWrite & .Rows(row).Cells(3).Value & vbTab

                    sw.WriteLine(strWrite)
                    strWrite = ""
                Next
            End With
            sw.Flush()
            sw.Close()
        End If
        Me.Text = "BFI+ 3.0 - " + Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Writes all four columns of DataGridView1 as a tab-separated text file, in the form of the two
    ''' exports above.
    ''' </summary>
    Private Sub SaveResultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveResultToolStripMenuItem.Click
        ' Only the text filter is offered here, matching the tab-separated content written below.
        SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt"
        SaveFileDialog1.Title = "Save Result"
        SaveFileDialog1.FileName = ""
        ' Cancel or close exits before any file is touched.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Append set to False truncates an existing file. Using closes the writer even if a write
        ' throws, and with no On Error here, that exception reaches the caller.
        Using sw As StreamWriter = New StreamWriter(SaveFileDialog1.FileName, False)
            With Me.DataGridView1
                ' Each header text is followed by a tab, so the header line ends in a tab, as in
                ' the two-column exports.
                For Each column As DataGridViewColumn In .Columns
                    sw.Write(column.HeaderText & vbTab)
                Next
                sw.WriteLine()
                ' Rows includes the trailing new row when the grid shows one, so the file may end
                ' with a line of tabs only.
                For Each row As DataGridViewRow In .Rows
                    For Each cell As DataGridViewCell In row.Cells
                        sw.Write(cell.Value & vbTab)
                    Next
                    sw.WriteLine()
                Next
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Puts a Decimals outside 0 to 10 back to the old value and, when Filter changes, shows the
    ''' filter in the status bar and only that filter's parameters in the grid.
    ''' </summary>
    Private Sub PropertyGridEx1_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGridEx1.PropertyValueChanged
        On Error Resume Next
        If e.ChangedItem.Label = "Decimals" Then
            ' Item(2) is the item this handler treats as Decimals. The comparisons work on the
            ' late-bound Value object, so a value such as 11 or -1 is swapped back to e.OldValue.
            If e.ChangedItem.Value > 10 Or e.ChangedItem.Value < 0 Then PropertyGridEx1.Item(2).Value = e.OldValue
        End If
        If e.ChangedItem.Label = "Filter" Then
            ToolStripStatusLabel3.Text = PropertyGridEx1.Item(0).Value
            ' The first parameter item of each filter, in the order of MyFunctions; the last filter's
            ' parameters end at item 21.
            Dim First() As Integer = {3, 5, 6, 7, 8, 10, 13, 14, 15, 19, 21, 22}
            ' Array.IndexOf gives the filter's position, which selects a window in First. If the
            ' value is not in MyFunctions, the index is -1, the First lookup fails, and Resume
            ' Next skips each Visible assignment, so visibility stays as it was.
            Dim f As Integer = Array.IndexOf(MyFunctions, PropertyGridEx1.Item(0).Value)
            For i As Integer = 3 To 21
                ' Item i is shown only when First(f) <= i < First(f + 1). For example, f = 0 shows
                ' items 3 and 4, f = 8 shows items 15 to 18, and f = 10 shows only item 21. The
                ' gaps between entries (2,1,1,1,2,3,1,1,4,2,1) equal the coefficient column counts
                ' of BuildBatchTable's cases, taken in order.
                PropertyGridEx1.Item(i).Visible = (i >= First(f) And i < First(f + 1))
            Next
        End If
        PropertyGridEx1.Refresh()
    End Sub

    ''' <summary>
    ''' Batch-side counterpart of the first property grid. A Decimals change outside 0 to 10 is
    ''' undone, and a Filter change rebuilds the batch table after confirming that existing rows may
    ''' be lost.
    ''' </summary>
    Private Sub PropertyGridEx2_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGridEx2.PropertyValueChanged
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor
        If e.ChangedItem.Label = "Decimals" Then
            If e.ChangedItem.Value > 10 Or e.ChangedItem.Value < 0 Then
                PropertyGridEx2.Item(2).Value = e.OldValue
            End If
        End If

        Dim ans As String
        If e.ChangedItem.Label = "Filter" Then
            ' More than one row means at least one row besides the trailing new row, so only then
            ' is the user asked before the table is rebuilt.
            If DataGridView2.Rows.Count > 1 Then
                ans = MsgBox("Can you really change filter (All data in table will be deleted).", MsgBoxStyle.YesNo)
            End If
            ' On No, the old filter is put back into the grid and the table is left untouched. The
            ' cursor is reset here because the early exit skips the reset at the end.
            If ans = vbNo Then
                Me.Cursor = Cursors.Default
                PropertyGridEx2.Item(0).Value = e.OldValue
                Exit Sub
            End If
            ' With only the new row present there is nothing to lose, so the rebuild goes ahead
            ' without a prompt.
            If DataGridView2.Rows.Count < 2 Or ans = vbYes Then
                ToolStripStatusLabel2.Text = PropertyGridEx2.Item(0).Value

                ' The new filter's text selects the matching case in BuildBatchTable. A text
                ' matching no case leaves the columns and actions as they were.
                Call BuildBatchTable(e.ChangedItem.Value.ToString)

            End If
        End If


        PropertyGridEx2.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the batch table's columns and the ComboBox3 actions for the chosen filter.
    ''' </summary>
    Sub BuildBatchTable(ByVal Filter As String)
        On Error Resume Next
        ' Each case lays out the same first three columns (input file 0, output path 1, result
        ' name 2), then adds the filter's coefficients from index 3 on. Each coefficient column's
        ' Name equals its header and its ComboBox3 item, which is how
        ' ComboBox3_SelectedIndexChanged finds the column to fill.
        Select Case Filter
            Case Is = "Local Minimum Method"

                ' Clearing the columns also drops all rows, which is the data loss the
                ' confirmation in PropertyGridEx2 warns about.
                DataGridView2.Columns.Clear()
                DataGridView2.Columns.Add("Input File", "Input File")
                DataGridView2.Columns.Add("Output Path", "Output Path")
                DataGridView2.Columns.Add("Result File Name", "Result File Name")
                ' The result name column is widened to 120, and each coefficient column below is
                ' narrowed to 50.
                DataGridView2.Columns(2).Width = 120
                DataGridView2.Columns.Add("N", "N")
                DataGridView2.Columns.Add("f", "f")
                DataGridView2.Columns(3).Width = 50
                DataGridView2.Columns(4).Width = 50

                ' The first three actions are the same for every filter. The rest name the
                ' coefficient columns one for one, and any item not among those three falls to the
                ' coefficient branch in ComboBox3_SelectedIndexChanged.
                ComboBox3.Items.Clear()
                ComboBox3.Items.Add("Import Input Files")
                ComboBox3.Items.Add("Set Result Files Path")
                ComboBox3.Items.Add("Set Result Files Name")
                ComboBox3.Items.Add("N")
                ComboBox3.Items.Add("f")


            Case Is = "Fixed Interval Method"

                DataGridView2.Columns.Clear()
                DataGridView2.Columns.Add("Input File", "Input File")
                DataGridView2.Columns.Add("Output Path", "Output Path")
                DataGridView2.Columns.Add("Result File Name", "Result File Name")
                DataGridView2.Columns(2).Width = 120
                DataGridView2.Columns.Add("N", "N")
                DataGridView2.Columns(3).Width = 50

                ComboBox3.Items.Clear()
                ComboBox3.Items.Add("Import Input Files")
                ComboBox3.Items.Add("Set Result Files Path")
                ComboBox3.Items.Add("Set Result Files Name")
                ComboBox3.Items.Add("N")


            Case Is = "Sliding Interval Method"

                DataGridView2.Columns.Clear()
                DataGridView2.Columns.Add("Input File", "Input File")
                DataGridView2.Columns.Add("Output Path", "Output Path")
                DataGridView2.Columns.Add("Result File Name", "Result File Name")
                DataGridView2.Columns(2).Width = 120
                DataGridView2.Columns.Add("N", "N")
                DataGridView2.Columns(3).Width = 50

                ComboBox3.Items.Clear()
                ComboBox3.Items.Add("Import Input Files")
                ComboBox3.Items.Add("Set Result Files Path")
                ComboBox3.Items.Add("Set Result Files Name")
                ComboBox3.Items.Add("N")

            Case Is = "RDF - One-Parameter Algorithm"

                DataGridView2.Columns.Clear()
                DataGridView2.Columns.Add("Input File", "Input File")
                DataGridView2.Columns.Add("Output Path", "Output Path")
                DataGridView2.Columns.Add("Result File Name", "Result File Name")
                DataGridView2.Columns(2).Width = 120
                DataGridView2.Columns.Add("k", "k")
                DataGridView2.Columns(3).Width = 50

                ComboBox3.Items.Clear()
                ComboBox3.Items.Add("Import Input Files")
                ComboBox3.Items.Add("Set Result Files Path")
                ComboBox3.Items.Add("Set Result Files Name")
                ComboBox3.Items.Add("k")

            Case Is = "RDF - Two-Parameter Algorithm"

                DataGridView2.Columns.Clear()
                DataGridView2.Columns.Add("Input File", "Input File")
                DataGridView2.Columns.Add("Output Path", "Output Path")
                DataGridView2.Columns.Add("Result File Name", "Result File Name")
                DataGridView2.Columns(2).Width = 120
                DataGridView2.Columns.Add("k", "k")
                DataGridView2.Columns.Add("C", "C")
                DataGridView2.Columns(3).Width = 50
                DataGridView2.Columns(4).Width = 50

                ComboBox3.Items.Clear()
                ComboBox3.Items.Add("Import Input Files")
                ComboBox3.Items.Add("Set Result Files Path")
                ComboBox3.Items.Add("Set Result Files Name")
                ComboBox3.Items.Add("k")
                ComboBox3.Items.Add("C")

            Case Is = "RDF - IHACRES"

                DataGridView2.Columns.Clear()
                DataGridView2.Columns.Add("Input File", "Input File")
                DataGridView2.Columns.Add("Output Path", "Output Path")
                DataGridView2.Columns.Add("Result File Name", "Result File Name")
                DataGridView2.Columns(2).Width = 120
                DataGridView2.Columns.Add("k", "k")
                DataGridView2.Columns.Add("C", "C")
                DataGridView2.Columns.Add("Alpha", "Alpha")
                DataGridView2.Columns(3).Width = 50
                DataGridView2.Columns(4).Width = 50
                DataGridView2.Columns(5).Width = 50

                ComboBox3.Items.Clear()
                ComboBox3.Items.Add("Import Input Files")
                ComboBox3.Items.Add("Set Result Files Path")
                ComboBox3.Items.Add("Set Result Files Name")
                ComboBox3.Items.Add("k")
                ComboBox3.Items.Add("C")
                ComboBox3.Items.Add("Alpha")


            Case Is = "RDF - BFLOW - Lynie & Holick Algorithm"

                DataGridView2.Columns.Clear()
                DataGridView2.Columns.Add("Input File", "Input File")
                DataGridView2.Columns.Add("Output Path", "Output Path")
                DataGridView2.Columns.Add("Result File Name", "Result File Name")
                DataGridView2.Columns(2).Width = 120
                DataGridView2.Columns.Add("Alpha", "Alpha")
                DataGridView2.Columns(3).Width = 50

                ComboBox3.Items.Clear()
                ComboBox3.Items.Add("Import Input Files")
                ComboBox3.Items.Add("Set Result Files Path")
                ComboBox3.Items.Add("Set Result Files Name")
                ComboBox3.Items.Add("Alpha")

            ' The case label must match the filter text exactly, spelling included, or no columns
            ' are built.
            Case Is = "RDF - Champman Algorithm"

                DataGridView2.Columns.Clear()
                DataGridView2.Columns.Add("Input File", "Input File")
                DataGridView2.Columns.Add("Output Path", "Output Path")
                DataGridView2.Columns.Add("Result File Name", "Result File Name")
                DataGridView2.Columns(2).Width = 120
                DataGridView2.Columns.Add("Alpha", "Alpha")
                DataGridView2.Columns(3).Width = 50


                ComboBox3.Items.Clear()
                ComboBox3.Items.Add("Import Input Files")
                ComboBox3.Items.Add("Set Result Files Path")
                ComboBox3.Items.Add("Set Result Files Name")
                ComboBox3.Items.Add("Alpha")


            Case Is = "RDF - Furey & Gupta Algorithm"

                DataGridView2.Columns.Clear()
                DataGridView2.Columns.Add("Input File", "Input File")
                DataGridView2.Columns.Add("Output Path", "Output Path")
                DataGridView2.Columns.Add("Result File Name", "Result File Name")
                DataGridView2.Columns(2).Width = 120
                DataGridView2.Columns.Add("Y", "Y")
                DataGridView2.Columns.Add("C1", "C1")
                DataGridView2.Columns.Add("C3", "C3")
                DataGridView2.Columns.Add("d", "d")
                DataGridView2.Columns(3).Width = 50
                DataGridView2.Columns(4).Width = 50
                DataGridView2.Columns(5).Width = 50
                DataGridView2.Columns(6).Width = 50

                ComboBox3.Items.Clear()
                ComboBox3.Items.Add("Import Input Files")
                ComboBox3.Items.Add("Set Result Files Path")
                ComboBox3.Items.Add("Set Result Files Name")
                ComboBox3.Items.Add("Y")
                ComboBox3.Items.Add("C1")
                ComboBox3.Items.Add("C3")
                ComboBox3.Items.Add("d")

            Case Is = "RDF - Eckhardt Algorithm"

                DataGridView2.Columns.Clear()
                DataGridView2.Columns.Add("Input File", "Input File")
                DataGridView2.Columns.Add("Output Path", "Output Path")
                DataGridView2.Columns.Add("Result File Name", "Result File Name")
                DataGridView2.Columns(2).Width = 120
                DataGridView2.Columns.Add("Alpha", "Alpha")
                DataGridView2.Columns.Add("BFI(max)", "BFI(max)")
                DataGridView2.Columns(3).Width = 50
                DataGridView2.Columns(4).Width = 50


                ComboBox3.Items.Clear()
                ComboBox3.Items.Add("Import Input Files")
                ComboBox3.Items.Add("Set Result Files Path")
                ComboBox3.Items.Add("Set Result Files Name")
                ComboBox3.Items.Add("Alpha")
                ComboBox3.Items.Add("BFI(max)")

            Case Is = "RDF - EWMA"

                DataGridView2.Columns.Clear()
                DataGridView2.Columns.Add("Input File", "Input File")
                DataGridView2.Columns.Add("Output Path", "Output Path")
                DataGridView2.Columns.Add("Result File Name", "Result File Name")
                DataGridView2.Columns(2).Width = 120

                DataGridView2.Columns.Add("Alpha", "Alpha")

                DataGridView2.Columns(3).Width = 50


                ComboBox3.Items.Clear()
                ComboBox3.Items.Add("Import Input Files")
                ComboBox3.Items.Add("Set Result Files Path")
                ComboBox3.Items.Add("Set Result Files Name")
                ComboBox3.Items.Add("Alpha")


        End Select

        Dim i As Integer

        ' Sorting is turned off on every column, whether built just now or left from before, so
        ' header clicks never reorder the rows.
        For i = 0 To DataGridView2.Columns.Count - 1
            DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next i

        ' Mono's grid loses its trailing new row when the columns are cleared, and the first
        ' Rows.Add brings it back, so the imports find their rows at Count - 2.
        If DataGridView2.Rows.Count = 0 Then DataGridView2.Rows.Add()
    End Sub

#Region "DataGridView2"
    ''' <summary>
    ''' Runs the picked bulk action on DataGridView2. Rows up to Count - 2 are treated as data,
    ''' leaving the trailing new row out, except in the coefficient branch. The box is cleared
    ''' afterwards so that the next pick is a fresh choice.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor
        ' The item picked, not the box's text: Mono raises this event again when the same action is
        ' picked twice, while the text is still blank.
        Dim ComboString As String = ComboBox3.GetItemText(ComboBox3.SelectedItem)
        Dim i, ii As Integer
        Select Case ComboString
            Case "Import Input Files"

                OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt"
                OpenFileDialog1.Title = "Import Input Files"

                ' Multiselect is on only for this import and is switched off again after the loop,
                ' because the double-click handler uses the same dialog for one file.
                OpenFileDialog1.Multiselect = True
                OpenFileDialog1.FileName = ""
                OpenFileDialog1.ShowDialog()

                ' FileName was reset to empty just before, so an empty value here means the dialog
                ' was cancelled.
                If OpenFileDialog1.FileName <> "" Then
                    Dim names As String()
                    names = OpenFileDialog1.FileNames
                    Dim rowIndex As Integer
                    For i = 0 To names.Length - 1
                        DataGridView2.Rows.Add()
                        rowIndex = DataGridView2.Rows.Count - 2

                        Dim inputFile, resultName As String
                        Dim nameParts As String()
                        DataGridView2.Rows(rowIndex).Cells(0).Value = names(i)


                        ' The last piece after splitting on the directory separator is the bare
                        ' file name. It gets the "Out_" prefix to form the default result name.
                        nameParts = Split(names(i), Path.DirectorySeparatorChar)
                        DataGridView2.Rows(rowIndex).Cells(2).Value = "Out_" + nameParts(UBound(nameParts))

                        resultName = DataGridView2.Rows(rowIndex).Cells(2).Value

                        inputFile = DataGridView2.Rows(rowIndex).Cells(0).Value
                        ' The result name is the file name plus four characters ("Out_"), so this
                        ' length leaves the folder part with its trailing separator. For example,
                        ' C:\data\a.txt (13 characters) gives Out_a.txt (9), and 13 - 9 + 4 = 8
                        ' gives C:\data\.
                        DataGridView2.Rows(rowIndex).Cells(1).Value = inputFile.Substring(0, inputFile.Length - resultName.Length + 4)

                        DataGridView2.Rows(rowIndex).Selected = True

                    Next

                End If

                ' This restores single selection for the double-click handler, which also uses
                ' OpenFileDialog1.
                OpenFileDialog1.Multiselect = False

            Case Is = "Set Result Files Path"

                Dim answer As DialogResult = FolderBrowserDialog1.ShowDialog()

                Dim folder As String
                ' On cancel, folder stays Nothing. In VB, Nothing compares equal to "", so the
                ' test below skips the update.
                If answer = DialogResult.OK Then folder = FolderBrowserDialog1.SelectedPath

                If folder <> "" Then
                    ' The loop stops at Count - 2 so that the trailing new row is not given a
                    ' path.
                    For ii = 0 To DataGridView2.Rows.Count - 2
                        DataGridView2.Rows(ii).Cells(1).Value = folder + "\"
                    Next
                    DataGridView2.SelectAll()

                End If

            Case Is = "Set Result Files Name"

                Dim outputName As String

                outputName = InputBox("Insert the Output File Name.")
                If outputName <> "" Then
                    For ii = 0 To DataGridView2.Rows.Count - 2
                        ' Names are prefixed with the 1-based row number to keep them distinct.
                        ' For example, "flow" gives 1_flow, 2_flow and so on.
                        DataGridView2.Rows(ii).Cells(2).Value = CStr(ii + 1) & "_" & outputName

                    Next
                    DataGridView2.SelectAll()
                End If

            Case Else

                Dim iii, coefficientColumn As Integer

                ' The coefficient column is found by matching the picked item against column
                ' Names, starting at column 3 past the three fixed columns.
                For iii = 3 To DataGridView2.Columns.Count - 1
                    If DataGridView2.Columns(iii).Name = ComboString Then
                        coefficientColumn = iii
                        Exit For
                    End If
                Next

                Dim coefficient As Decimal
                ' The typed text is converted to Decimal. Cancel or non-numeric text raises a
                ' conversion error that Resume Next skips, leaving coefficient at 0.
                coefficient = InputBox("Insert the value for selected coeficient.")

                ' Only positive values are written, so zero, negative or failed input changes
                ' nothing.
                If coefficient > 0 Then
                    ' Unlike the path and name actions, this loop runs to Count - 1, so every row
                    ' in Rows receives the value.
                    For iii = 0 To DataGridView2.Rows.Count - 1
                        DataGridView2.Rows(iii).Cells(coefficientColumn).Value = coefficient
                    Next

                    DataGridView2.SelectAll()

                End If

        End Select

        ' Clearing the text leaves the box showing no action once the pick has been handled.
        ComboBox3.Text = ""
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Double-clicking a cell in column 0 picks a new input file and refills that row's result name
    ''' and output path. Column 1 picks an output folder, and other columns change no data.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim rowx As Integer
        rowx = e.RowIndex
        Dim colx As Integer
        colx = e.ColumnIndex
        Dim selected As String
        ' The double-click may have put the cell in edit mode; ending it first keeps its old text
        ' from being written back over the file or folder picked below.
        DataGridView2.EndEdit()

        If colx = 0 Then

            OpenFileDialog1.Title = "Import Input File"
            OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt"
            OpenFileDialog1.Multiselect = False
            ' In a single-line If, both statements after Then are conditional, so the cursor is
            ' restored before the early exit on cancel.
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Me.Cursor = Cursors.Default : Exit Sub

            DataGridView2.Rows(rowx).Cells(0).Value = OpenFileDialog1.FileName

            Dim resultName As String
            Dim nameParts As String() = Split(OpenFileDialog1.FileName, Path.DirectorySeparatorChar)
            ' Same default as the bulk import: "Out_" plus the bare file name.
            DataGridView2.Rows(rowx).Cells(2).Value = "Out_" + nameParts(UBound(nameParts))

            selected = OpenFileDialog1.FileName
            resultName = DataGridView2.Rows(rowx).Cells(2).Value

            ' Same arithmetic as the bulk import: dropping the result name's length, minus the
            ' four prefix characters, leaves the folder with its separator.
            DataGridView2.Rows(rowx).Cells(1).Value = selected.Substring(0, selected.Length - resultName.Length + 4)

        ElseIf colx = 1 Then


            ' The browser opens at the row's current folder when one is set, so the user starts
            ' from the existing choice.
            If Not DataGridView2.Rows(rowx).Cells(1).Value = "" Then
                FolderBrowserDialog1.SelectedPath = DataGridView2.Rows(rowx).Cells(1).Value
            End If
            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Me.Cursor = Cursors.Default : Exit Sub

            selected = FolderBrowserDialog1.SelectedPath

            ' The trailing backslash matches the form that the bulk path action writes and the
            ' folder derived on import, which ends in a separator.
            DataGridView2.Rows(rowx).Cells(1).Value = selected + "\"

        End If

        ' Every row is selected and focus is returned to the grid, as after the bulk actions.
        DataGridView2.SelectAll()
        DataGridView2.Select()
        Me.Cursor = Cursors.Default

    End Sub
#End Region

End Class
