' Separates baseflow from discharge for one year of dated discharge at a time and lets the user
' tune each method's parameters. On load the form copies the year list and nineteen method
' parameters from Form1's combo box and property grid into its own list and text boxes. Choosing a
' year copies that year's date and discharge rows from Form1's grid into DataGridView1, charts
' them and shows minimum, maximum and mean. Button7 runs the method chosen in ListBox2 over that
' grid, writes baseflow to column 2 (column 3 holds intermediate values) and redraws Chart2.
' Button8 writes the chosen method's parameters back to the property grid. The method-name strings
' pick the tab page, the calculation and the saved items, so they must match ListBox2's items
' exactly.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Calibration

    ''' <summary>
    ''' Runs under On Error Resume Next, so a failing step is passed over and the rest still runs;
    ''' the wait cursor is put back before the first year is selected.
    ''' </summary>
    Private Sub Calibration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Cursor = Cursors.WaitCursor

        ListBox1.Items.Clear()
        Dim n As Integer
        ' Each combo-box entry of the main form becomes a ListBox1 item as text;
        ' ListBox1_SelectedIndexChanged later reads the selected one back with CInt as a year.
        With Form1.ToolStripComboBox1
            For n = 0 To (.Items.Count - 1)
                ListBox1.Items.Add(.Items.Item(n).ToString)
            Next
        End With

        ' Property-grid items 3 to 21 go into the parameter boxes in an order that Button8 mirrors
        ' when it writes them back; box numbers do not follow item numbers, e.g. item 7 goes to
        ' TextBox2 and item 20 to TextBox9.
        With Form1.PropertyGridEx1
            TextBox1.Text = .Item(3).Value
            TextBox3.Text = .Item(4).Value
            TextBox4.Text = .Item(5).Value
            TextBox5.Text = .Item(6).Value
            TextBox2.Text = .Item(7).Value
            TextBox13.Text = .Item(8).Value
            TextBox12.Text = .Item(9).Value
            TextBox14.Text = .Item(10).Value
            TextBox15.Text = .Item(11).Value
            TextBox6.Text = .Item(12).Value
            TextBox7.Text = .Item(13).Value
            TextBox8.Text = .Item(14).Value
            TextBox16.Text = .Item(15).Value
            TextBox17.Text = .Item(16).Value
            TextBox19.Text = .Item(17).Value
            TextBox18.Text = .Item(18).Value
            TextBox20.Text = .Item(19).Value
            TextBox9.Text = .Item(20).Value
            TextBox10.Text = .Item(21).Value
        End With
        Cursor = Cursors.Default


        ' Selecting the first year raises ListBox1_SelectedIndexChanged, which fills the grid and
        ' Chart1 before the form is shown; with an empty list the assignment fails and On Error
        ' Resume Next passes over it.
        ListBox1.SelectedIndex = 0

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Moves to the second page of TabControl1; Button9 moves back to the first.
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Button10 and Button1 both close the form without writing any parameter back to the property
    ''' grid.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click, Button1.Click
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the year view from Form1's grid, which holds a date in column 0 and a discharge in
    ''' column 1 per row. The title is kept in tx and restored at the end, with a progress text
    ''' shown meanwhile.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        Dim tx As String = Me.Text
        Me.Text = "BFI+ 3.0 - Graph Redrawing..."
        ' Chart and grid are emptied first, so a newly chosen year replaces the previous one
        ' instead of adding to it.
        Chart1.Series(0).Points.Clear()

        Dim dVal As Decimal
        Dim iYear As Integer = CInt(ListBox1.SelectedItem)
        Dim dDate As Date

        DataGridView1.Rows.Clear()
        With Form1.DataGridView1
            Dim counter As Integer

            ' Rows of earlier years are passed over and the scan stops at the first row of a later
            ' year, so this relies on the main grid being in date order.
            For counter = 0 To (.Rows.Count - 1)
                dDate = CDate(.Rows(counter).Cells(0).Value)
                If dDate.Year = iYear Then
                    dVal = CDec(.Rows(counter).Cells(1).Value)
                    Chart1.Series(0).Points.AddXY(dDate.ToShortDateString, dVal)
                    ' The code keeps the grid's empty new-entry row last, so after Rows.Add the
                    ' row just added sits at Count - 2; every later loop likewise ends at Count -
                    ' 2.
                    DataGridView1.Rows.Add()
                    DataGridView1.Rows.Item(DataGridView1.Rows.Count - 2).Cells(0).Value = dDate.ToShortDateString
                    DataGridView1.Rows.Item(DataGridView1.Rows.Count - 2).Cells(1).Value = dVal
                ElseIf dDate.Year > iYear Then
                    Exit For
                End If
            Next

        End With

        ' Minimum, maximum and mean start from row 0 and run to the last data row. The mean
        ' divides by Count - 1, the number of data rows: discharges 2, 4 and 6 give Count 4, a sum
        ' of 12 and 12 / 3 = 4.000.
        With DataGridView1
            Dim Qmax As Decimal = CDec(.Rows.Item(0).Cells(1).Value)
            Dim Qmin As Decimal = CDec(.Rows.Item(0).Cells(1).Value)
            Dim Qav As Decimal = CDec(.Rows.Item(0).Cells(1).Value)
            Dim counter As Integer
            For counter = 1 To (.Rows.Count - 2)
                If CDec(.Rows.Item(counter).Cells(1).Value) > Qmax Then
                    Qmax = CDec(.Rows.Item(counter).Cells(1).Value)
                End If

                If CDec(.Rows.Item(counter).Cells(1).Value) < Qmin Then
                    Qmin = CDec(.Rows.Item(counter).Cells(1).Value)
                End If
                Qav = Qav + .Rows.Item(counter).Cells(1).Value
            Next
            TextBox23.Text = Qmin
            TextBox21.Text = Qmax
            TextBox22.Text = Format((Qav / (.Rows.Count - 1)), "###0.000")
        End With
        Me.Text = tx
        Cursor = Cursors.Default
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        TabControl2.Visible = True
        ' Mono does not move an anchored control while it is hidden, so the page is put back at the
        ' bottom of its panel, where its anchor keeps it on Windows.
        TabControl2.Top = TabControl2.Parent.ClientSize.Height - TabControl2.Height - 3
        ' Page indexes follow this list's order, not the property-grid item order. Each string
        ' must equal a ListBox2 item exactly, and an item matching no case leaves the current page
        ' shown.
        Select Case ListBox2.SelectedItem
            Case "Local minimum method" : TabControl2.SelectedIndex = 0
            Case "Fixed interval method" : TabControl2.SelectedIndex = 1
            Case "Sliding interval method" : TabControl2.SelectedIndex = 2
            Case "RDF - One Parameter Algorithm" : TabControl2.SelectedIndex = 3
            Case "RDF - Two-Parameter Algorithm" : TabControl2.SelectedIndex = 4
            Case "RDF - IHACRES" : TabControl2.SelectedIndex = 5
            Case "RDF - BFOW - Lynie & Holick Algorithm" : TabControl2.SelectedIndex = 6
            Case "RDF - Chapman Algorithm" : TabControl2.SelectedIndex = 7
            Case "RDF - Furey & Gupta Filter" : TabControl2.SelectedIndex = 8
            Case "RDF - Eckhardt Filter" : TabControl2.SelectedIndex = 9
            Case "RDF - EWMA" : TabControl2.SelectedIndex = 10
        End Select
    End Sub

    ''' <summary>
    ''' Runs the chosen method over DataGridView1 and redraws Chart2. Each case checks its
    ''' parameters first; a zero or negative value restores cursor and title, shows a message and
    ''' returns. Under On Error Resume Next a parameter that fails conversion leaves its variable at
    ''' 0, so it gets the same message.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        Dim tx As String = Me.Text
        Me.Text = "BFI+ 3.0 - Calculating..."

        Dim Qn1 As Decimal
        Dim Qn2 As Decimal
        Dim Br As Decimal
        Dim counter As Integer
        ' CCount includes the grid's last, new-entry row, so loops that run to CCount - 1 also
        ' touch that row.
        Dim CCount As Integer = DataGridView1.Rows.Count

        ' Columns 2 and 3 are emptied first so values from an earlier run never mix with this one;
        ' the local-minimum steps treat an empty column-2 cell as a row with no minimum.
        For counter = 0 To (CCount - 1)
            DataGridView1.Rows.Item(counter).Cells(2).Value = ""
            DataGridView1.Rows.Item(counter).Cells(3).Value = ""
        Next

        ' Only the case whose string equals the selected item runs; with nothing selected no case
        ' matches, and only the cleared columns and the redraw take effect.
        Select Case ListBox2.SelectedItem

            Case "Local minimum method"

                Dim timecount As Integer = TextBox1.Text
                If timecount < 0 Or timecount = 0 Then
                    Cursor = Cursors.Default : Me.Text = tx
                    MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                    Exit Sub
                End If
                Dim QminLow As Integer
                Dim NoCount As Integer
                Dim s As Integer
                Dim Qmin As Decimal
                Dim QminHigh As Integer
                Dim Q As Decimal

                'lokalni minima
                With DataGridView1
                    ' Splits the rows into blocks of timecount rows and marks each block's
                    ' smallest discharge in column 2 at the row where it occurs. Only a strictly
                    ' smaller value replaces the running minimum, so ties keep the earliest row.
                    ' With timecount 3 and discharges 5, 3, 4, 6, 2, 7, row 1 gets 3 and row 4
                    ' gets 2.
                    QminLow = 0
                    NoCount = 0
                    Qmin = .Rows.Item(0).Cells(1).Value
                    For counter = 0 To (.Rows.Count - 1)
                        NoCount = NoCount + 1
                        If Qmin > .Rows.Item(counter).Cells(1).Value Then
                            Qmin = .Rows.Item(counter).Cells(1).Value
                            QminLow = counter
                        End If
                        ' NoCount reaches timecount at the block's last row, where the minimum is
                        ' written and the next row's discharge seeds the next block.
                        If (NoCount + 1) > timecount Then
                            NoCount = 0
                            .Rows.Item(QminLow).Cells(2).Value = Qmin
                            Qmin = .Rows.Item(counter + 1).Cells(1).Value
                            QminLow = counter + 1
                        End If
                    Next counter
                End With

                'filtr 1
                Dim f As Decimal = CDec(TextBox3.Text)
                ' The first marked minimum is kept only when f times it is below the second. With
                ' f = 0.9, 2.0 is kept against a next minimum of 2.1, since 1.8 < 2.1.
                With DataGridView1
                    ' s and QminHigh become the rows of the first and second marked minima; the
                    ' next filter starts from QminHigh.
                    Dim rr As Integer
                    For rr = 0 To (.Rows.Count - 1) 'proveri prvi
                        If .Rows.Item(rr).Cells(2).Value <> "" Then
                            s = rr
                            Exit For
                        End If
                    Next
                    For rr = (s + 1) To (.Rows.Count - 1) 'proveri vtori
                        If .Rows.Item(rr).Cells(2).Value <> "" Then
                            QminHigh = rr
                            Exit For
                        End If
                    Next
                    If (.Rows.Item(s).Cells(2).Value * f) < .Rows.Item(QminHigh).Cells(2).Value Then
                        .Rows.Item(s).Cells(3).Value = .Rows.Item(s).Cells(2).Value
                    End If
                End With


                'filtr2
                With DataGridView1
                    Dim z As Integer
                    ' From the second marked minimum on, each marked minimum Qn1 is copied to
                    ' column 3 only when f times it is below both nearest marked neighbours, Qn2
                    ' before and Q after. Neighbours come from column 2, so they include minima
                    ' that are not kept. With f = 0.9, 2.1 between 2.0 and 2.5 is kept, since 1.89
                    ' is below both.
                    For z = QminHigh To (.Rows.Count - 2)
                        If .Rows.Item(z).Cells(2).Value <> "" Then
                            Qn1 = CDec(.Rows.Item(z).Cells(2).Value)
                            For w = 1 To z
                                If .Rows.Item(z - w).Cells(2).Value <> "" Then
                                    Qn2 = CDec(.Rows.Item(z - w).Cells(2).Value)
                                    Exit For
                                End If
                            Next
                            For Z2 = 1 To (.Rows.Count - 2 - z) 'proveri vtori
                                If .Rows.Item(z + Z2).Cells(2).Value <> "" Then
                                    Q = CDec(.Rows.Item(z + Z2).Cells(2).Value)
                                    Exit For
                                Else
                                    ' When the forward search reaches the second-last grid row
                                    ' without a marked minimum, Q takes the marker value; the next
                                    ' test then clears the current row's column 3 and ends the
                                    ' pass with that row unkept.
                                    If z + Z2 >= .Rows.Count - 2 Then Q = -999999.9999998 : Exit For
                                End If
                            Next
                            If Q = -999999.9999998 Then .Rows.Item(z).Cells(3).Value = "" : Exit For
                            If ((Qn1 * f) < Qn2) And ((Qn1 * f) < Q) Then
                                .Rows.Item(z).Cells(3).Value = .Rows.Item(z).Cells(2).Value
                            End If
                        End If
                    Next
                End With

                'interpolacija
                With DataGridView1
                    ' Column 2 is replaced by column 3, so only kept minima remain as anchor
                    ' values and every other row is empty before the gaps are filled.
                    For counter = 0 To (.Rows.Count - 1)
                        .Rows.Item(counter).Cells(2).Value = .Rows.Item(counter).Cells(3).Value
                    Next
                    For counter = 0 To (.Rows.Count - 1)
                        If .Rows.Item(counter).Cells(2).Value <> "" Then
                            s = counter
                            Exit For
                        End If
                    Next
                    QminHigh = 0
                    ' Each empty row after the first anchor starts a gap: Br is the value of the
                    ' row before it, Q and QminHighI the next anchor, and the rows between are
                    ' filled on a straight line. Br = 2 at row 10 and Q = 5 at row 13 give 3 at
                    ' row 11 and 4 at row 12. Filled rows are no longer empty, so later iterations
                    ' skip them; rows before the first anchor get no value.
                    For counter = (s + 1) To (.Rows.Count - 2)
                        If .Rows.Item(counter).Cells(2).Value = "" Then
                            Dim QminLowI As Integer = (counter - 1)
                            Dim QminHighI As Integer
                            Br = .Rows.Item(QminLowI).Cells(2).Value
                            For i = counter To (.Rows.Count - 2)
                                If .Rows.Item(i).Cells(2).Value <> "" Then
                                    QminHighI = i
                                    Q = .Rows.Item(i).Cells(2).Value
                                    Exit For
                                Else
                                    If i >= .Rows.Count - 1 Then Q = -999999.9999998 : Exit For
                                End If
                            Next
                            If Q = -999999.9999998 Then Exit For
                            For i = (QminLowI + 1) To (QminHighI - 1)
                                Qn2 = Br + (((Q - Br) / (QminHighI - QminLowI)) * (i - QminLowI))
                                .Rows.Item(i).Cells(2).Value = Qn2
                            Next
                        End If
                    Next
                End With

            ' Baseflow b(n) = k/(2 − k)·b(n−1) + (1 − k)/(2 − k)·Q(n), with b in column 2 and Q in
            ' column 1. Qn1 is still 0 at row 0, so row 0 is (1 − k)/(2 − k)·Q(0): k = 0.925 and
            ' Q(0) = 10 give about 0.698, and Q(1) = 12 then gives about 0.860·0.698 + 0.070·12 ≈
            ' 1.44.
            Case "RDF - One Parameter Algorithm"

                With DataGridView1
                    Dim k As Decimal = CDec(TextBox2.Text)
                    If k < 0 Or k = 0 Then
                        Cursor = Cursors.Default : Me.Text = tx
                        MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                        Exit Sub
                    End If
                    Dim Qn As Decimal = CDec(.Rows.Item(0).Cells(1).Value)
                    .Rows.Item(0).Cells(2).Value = ((k / (2 - k)) * Qn1) + (((1 - k) / (2 - k)) * Qn)
                    For counter = 1 To (CCount - 1)
                        Qn = CDec(.Rows.Item(counter).Cells(1).Value)
                        Qn1 = CDec(.Rows.Item(counter - 1).Cells(2).Value)
                        .Rows.Item(counter).Cells(2).Value = ((k / (2 - k)) * Qn1) + (((1 - k) / (2 - k)) * Qn)
                    Next
                    ' Caps baseflow at discharge row by row; the * 1 makes each cell value numeric
                    ' before the comparison. The same cap follows the other recursive filters.
                    For counter = 0 To (CCount - 1)
                        If .Rows.Item(counter).Cells(2).Value * 1 > (.Rows.Item(counter).Cells(1).Value * 1) Then
                            .Rows.Item(counter).Cells(2).Value = .Rows.Item(counter).Cells(1).Value
                        End If
                    Next
                End With

            ' Baseflow b(n) = k/(1 + c)·b(n−1) + c/(1 + c)·Q(n). Qn1 is still 0 at row 0, so row 0
            ' is c/(1 + c)·Q(0), e.g. 0.5·10 = 5 with c = 1.
            Case "RDF - Two-Parameter Algorithm"

                With DataGridView1
                    Dim k As Decimal = CDec(TextBox13.Text)
                    Dim c As Decimal = CDec(TextBox12.Text)
                    If k < 0 Or k = 0 Or c < 0 Or c = 0 Then
                        Cursor = Cursors.Default : Me.Text = tx
                        MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                        Exit Sub
                    End If
                    Dim Qn As Decimal = CDec(.Rows.Item(0).Cells(1).Value)
                    .Rows.Item(0).Cells(2).Value = ((k / (1 + c)) * Qn1) + ((c / (1 + c)) * Qn)
                    For counter = 1 To (CCount - 1)
                        Qn = CDec(.Rows.Item(counter).Cells(1).Value)
                        Qn1 = CDec(.Rows.Item(counter - 1).Cells(2).Value)
                        .Rows.Item(counter).Cells(2).Value = ((k / (1 + c)) * Qn1) + ((c / (1 + c)) * Qn)
                    Next
                    For counter = 0 To (CCount - 1)
                        If .Rows.Item(counter).Cells(2).Value * 1 > (.Rows.Item(counter).Cells(1).Value * 1) Then
                            .Rows.Item(counter).Cells(2).Value = .Rows.Item(counter).Cells(1).Value
                        End If
                    Next
                End With

            ' Adds alfa times the previous discharge, read into Qn2, to the two-parameter form. At
            ' row 0 both previous terms use Qn1, which is still 0, so row 0 reduces to c/(1 +
            ' c)·Q(0).
            Case "RDF - IHACRES"

                With DataGridView1
                    Dim k As Decimal = CDec(TextBox14.Text)
                    Dim c As Decimal = CDec(TextBox15.Text)
                    Dim alfa As Decimal = CDec(TextBox6.Text)
                    If k < 0 Or k = 0 Or c < 0 Or c = 0 Or alfa < 0 Or alfa = 0 Then
                        Cursor = Cursors.Default : Me.Text = tx
                        MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                        Exit Sub
                    End If
                    Dim Qn As Decimal = CDec(.Rows.Item(0).Cells(1).Value)
                    .Rows.Item(0).Cells(2).Value = ((k / (1 + c)) * Qn1) + ((c / (1 + c)) * (Qn + (alfa * Qn1)))
                    For counter = 1 To (CCount - 1)
                        Qn = CDec(.Rows.Item(counter).Cells(1).Value)
                        Qn1 = CDec(.Rows.Item(counter - 1).Cells(2).Value)
                        Qn2 = CDec(.Rows.Item(counter - 1).Cells(1).Value)
                        .Rows.Item(counter).Cells(2).Value = ((k / (1 + c)) * Qn1) + ((c / (1 + c)) * (Qn + (alfa * Qn2)))
                    Next
                    For counter = 0 To (CCount - 1)
                        If .Rows.Item(counter).Cells(2).Value * 1 > (.Rows.Item(counter).Cells(1).Value * 1) Then
                            .Rows.Item(counter).Cells(2).Value = .Rows.Item(counter).Cells(1).Value
                        End If
                    Next
                End With

            ' Column 3 holds quickflow f(n) = k·f(n−1) + (Q(n) − Q(n−1))·(1 + k)/2, with both
            ' previous values written as 0 at row 0. Baseflow is Q − f where f is positive and the
            ' whole Q otherwise. With k = 0.9 and Q = 10 then 8, f is 9.5 then 8.55 − 1.9 = 6.65,
            ' so baseflow is 0.5 then 1.35.
            Case "RDF - BFOW - Lynie & Holick Algorithm"

                With DataGridView1
                    Dim k As Decimal = CDec(TextBox7.Text)
                    If k < 0 Or k = 0 Then
                        Cursor = Cursors.Default : Me.Text = tx
                        MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                        Exit Sub
                    End If
                    Dim Qn As Decimal = CDec(.Rows.Item(0).Cells(1).Value)
                    .Rows.Item(0).Cells(3).Value = (k * 0) + ((Qn - 0) * ((1 + k) / 2))
                    For counter = 1 To (CCount - 1)
                        Qn = CDec(.Rows.Item(counter).Cells(1).Value)
                        Br = CDec(.Rows.Item(counter - 1).Cells(3).Value)
                        Qn1 = CDec(.Rows.Item(counter - 1).Cells(1).Value)
                        .Rows.Item(counter).Cells(3).Value = (k * Br) + ((Qn - Qn1) * ((1 + k) / 2))
                    Next
                    For counter = 0 To (CCount - 1)
                        If .Rows.Item(counter).Cells(3).Value <= 0 Then
                            .Rows.Item(counter).Cells(2).Value = .Rows.Item(counter).Cells(1).Value
                        Else
                            .Rows.Item(counter).Cells(2).Value = .Rows.Item(counter).Cells(1).Value - .Rows.Item(counter).Cells(3).Value
                        End If

                    Next
                End With

            ' Column 3 holds quickflow f(n) = (3k − 1)/(3 − k)·f(n−1) + 2/(3 − k)·(Q(n) −
            ' k·Q(n−1)), with the terms before row 0 written as 0. With k = 0.925 and Q(0) = 10,
            ' row 0 gets f ≈ 9.64 and baseflow ≈ 0.36.
            Case "RDF - Chapman Algorithm"

                With DataGridView1
                    Dim k As Decimal = CDec(TextBox8.Text)
                    If k < 0 Or k = 0 Then
                        Cursor = Cursors.Default : Me.Text = tx
                        MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                        Exit Sub
                    End If
                    Dim Qn As Decimal = CDec(.Rows.Item(0).Cells(1).Value)
                    .Rows.Item(0).Cells(3).Value = ((((3 * k) - 1) / (3 - k)) * 0) + ((2 / (3 - k)) * (Qn - (k * 0)))
                    For counter = 1 To (CCount - 1)
                        Qn = CDec(.Rows.Item(counter).Cells(1).Value)
                        Br = CDec(.Rows.Item(counter - 1).Cells(3).Value)
                        Qn1 = CDec(.Rows.Item(counter - 1).Cells(1).Value)
                        .Rows.Item(counter).Cells(3).Value = ((((3 * k) - 1) / (3 - k)) * Br) + ((2 / (3 - k)) * (Qn - (k * Qn1)))
                    Next
                    For counter = 0 To (CCount - 1)
                        ' Where quickflow exceeds discharge or is negative the whole discharge is
                        ' taken as baseflow; otherwise baseflow is discharge minus quickflow.
                        If .Rows.Item(counter).Cells(3).Value * 1 > (.Rows.Item(counter).Cells(1).Value * 1) Or .Rows.Item(counter).Cells(3).Value * 1 < 0 Then .Rows.Item(counter).Cells(2).Value = .Rows.Item(counter).Cells(1).Value Else .Rows.Item(counter).Cells(2).Value = .Rows.Item(counter).Cells(1).Value - .Rows.Item(counter).Cells(3).Value
                    Next
                End With

            ' x is the TextBox18 entry minus one, so an entry of 1 or less is rejected. Baseflow
            ' b(n) = (1 − c)·b(n−1) + c·(c3/k)·(Q(n−x−1) − b(n−x−1)). Rows 0 to x have no lagged
            ' row and use zeros, so they come out 0 and are emptied at the end. With TextBox18 =
            ' 3, x = 2 and row 5 reads discharge and baseflow of row 2.
            Case "RDF - Furey & Gupta Filter"

                With DataGridView1
                    Dim c As Decimal = CDec(TextBox16.Text)
                    Dim k As Decimal = CDec(TextBox17.Text)
                    Dim c3 As Decimal = CDec(TextBox19.Text)
                    Dim x As Decimal = CDec(CDbl(TextBox18.Text) - 1)
                    If c < 0 Or c = 0 Or k < 0 Or k = 0 Or c3 < 0 Or c3 = 0 Or x < 0 Or x = 0 Then
                        Cursor = Cursors.Default : Me.Text = tx
                        MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                        Exit Sub
                    End If
                    Dim Qn As Decimal
                    Qn = Nothing
                    Qn1 = Nothing
                    Br = Nothing
                    .Rows.Item(0).Cells(2).Value = ((1 - c) * Qn1) + ((c * (c3 / k)) * (Qn - Br))
                    For counter = 1 To x
                        Qn = Nothing
                        Qn1 = .Rows.Item(counter - 1).Cells(2).Value
                        Br = Nothing
                        .Rows.Item(counter).Cells(2).Value = ((1 - c) * Qn1) + ((c * (c3 / k)) * (Qn - Br))
                    Next
                    For counter = (x + 1) To CCount
                        Qn = .Rows.Item(counter - 1 - (x)).Cells(1).Value
                        Qn1 = .Rows.Item(counter - 1).Cells(2).Value
                        Br = .Rows.Item(counter - 1 - (x)).Cells(2).Value
                        .Rows.Item(counter).Cells(2).Value = ((1 - c) * Qn1) + ((c * (c3 / k)) * (Qn - Br))
                    Next
                    For counter = 0 To (CCount - 1)
                        If .Rows.Item(counter).Cells(2).Value * 1 > (.Rows.Item(counter).Cells(1).Value * 1) Then .Rows.Item(counter).Cells(2).Value = .Rows.Item(counter).Cells(1).Value
                    Next
                    For counter = 0 To x
                        .Rows.Item(counter).Cells(2).Value = ""
                        .Rows.Item(counter).Cells(3).Value = ""
                    Next
                End With

            ' Baseflow b(n) = ((1 − BFImax)·k·b(n−1) + (1 − k)·BFImax·Q(n)) / (1 − k·BFImax), with
            ' b written as 0 before row 0. With k = 0.98, BFImax = 0.8 and Q(0) = 10, row 0 is
            ' 0.16 / 0.216 ≈ 0.741.
            Case "RDF - Eckhardt Filter"

                With DataGridView1
                    Dim k As Decimal = CDec(TextBox20.Text)
                    Dim BFImax As Decimal = CDec(TextBox9.Text)
                    If k < 0 Or k = 0 Or BFImax < 0 Or BFImax = 0 Then
                        Cursor = Cursors.Default : Me.Text = tx
                        MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                        Exit Sub
                    End If
                    Dim Qn As Decimal = CDec(.Rows.Item(0).Cells(1).Value)
                    Br = Nothing
                    .Rows.Item(0).Cells(2).Value = (((1 - BFImax) * k * Br) + ((1 - k) * BFImax * Qn)) / (1 - (k * BFImax))
                    For counter = 1 To CCount
                        Qn = CDec(.Rows.Item(counter).Cells(1).Value)
                        Br = CDec(.Rows.Item(counter - 1).Cells(2).Value)
                        .Rows.Item(counter).Cells(2).Value = (((1 - BFImax) * k * Br) + ((1 - k) * BFImax * Qn)) / (1 - (k * BFImax))
                    Next
                    For counter = 0 To (CCount - 1)
                        If .Rows.Item(counter).Cells(2).Value * 1 > (.Rows.Item(counter).Cells(1).Value * 1) Then
                            .Rows.Item(counter).Cells(2).Value = .Rows.Item(counter).Cells(1).Value
                        End If
                    Next
                End With

            Case "Fixed interval method"

                With DataGridView1
                    Dim Vreme As Integer = CInt(TextBox4.Text)
                    If Vreme < 0 Or Vreme = 0 Then
                        Cursor = Cursors.Default : Me.Text = tx
                        MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                        Exit Sub
                    End If
                    ' Qmin(1) to Qmin(Vreme) hold one block's discharges and Qmin(0) their
                    ' minimum.
                    Dim Qmin(Vreme) As Decimal
                    ' Blocks run up to the one holding the last data row, Count - 2: with 365 data
                    ' rows Count is 366, and 364 \ 5 = 72 gives blocks 0 to 72.
                    Dim MaxInterv As Integer = (.Rows.Count - 2) \ Vreme

                    ' Block counter covers rows counter × N to counter × N + N - 1; with N = 5,
                    ' block 2 is rows 10 to 14, and every row of a block gets the block minimum.
                    ' The last block ends at the last day, which stands in for its missing rows.
                    For counter = 0 To MaxInterv
                        For reading = 1 To Vreme
                            Qmin(reading) = .Rows.Item(Math.Min(reading - 1 + counter * Vreme, .Rows.Count - 2)).Cells(1).Value
                        Next
                        Qmin(0) = Qmin(1)
                        For reading = 2 To Vreme
                            If Qmin(reading) < Qmin(0) Then
                                Qmin(0) = Qmin(reading)
                            End If
                        Next
                        For reading = 1 To Vreme
                            .Rows.Item(Math.Min(reading - 1 + counter * Vreme, .Rows.Count - 2)).Cells(2).Value = Qmin(0)
                        Next
                    Next
                End With

            Case "Sliding interval method"

                With DataGridView1
                    Dim Vreme As Integer = CInt(TextBox5.Text)
                    If Vreme < 0 Or Vreme = 0 Then
                        Cursor = Cursors.Default : Me.Text = tx
                        MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                        Exit Sub
                    End If
                    Dim Qmin(Vreme) As Decimal
                    ' CInt rounds halves to the even number, so Vreme = 5 gives dVreme = 2 (window
                    ' rows n − 2 to n + 2), but Vreme = 7 gives 4 (rows n − 4 to n + 2).
                    Dim dVreme As Integer = CInt(Vreme / 2)


                    ' Qmin(1) to Qmin(N) hold the N days from dVreme days before the row on, and
                    ' Qmin(0) their minimum, which the row gets.
                    For reading = 1 To Vreme
                        Qmin(reading) = .Rows.Item(reading - 1 - dVreme + counter).Cells(1).Value
                    Next reading
                    Qmin(0) = Qmin(1)
                    For reading = 2 To Vreme
                        If Qmin(reading) < Qmin(0) Then
                            Qmin(0) = Qmin(reading)
                        End If
                    Next reading
                    .Rows.Item(counter).Cells(2).Value = Qmin(0)
                    ' Days whose window would reach past the first or the last day stay empty.
                    For counter = dVreme To CCount - 1 - Vreme + dVreme
                        For reading = 1 To Vreme
                            Qmin(reading) = .Rows.Item(reading - 1 - dVreme + counter).Cells(1).Value
                        Next reading
                        Qmin(0) = Qmin(1)
                        For reading = 2 To Vreme
                            If Qmin(reading) < Qmin(0) Then
                                Qmin(0) = Qmin(reading)
                            End If
                        Next reading
                        .Rows.Item(counter).Cells(2).Value = Qmin(0)
                    Next counter
                End With

            ' Baseflow b(n) = k·Q(n) + (1 − k)·b(n−1), with b written as 0 before row 0; k = 0.1
            ' and a steady discharge of 10 give 1, then 1.9, then 2.71.
            Case "RDF - EWMA"

                With DataGridView1
                    Dim k As Decimal = CDec(TextBox10.Text)
                    If k < 0 Or k = 0 Then
                        Cursor = Cursors.Default : Me.Text = tx
                        MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                        Exit Sub
                    End If
                    Dim Qn As Decimal = CDec(.Rows.Item(0).Cells(1).Value)
                    Br = Nothing
                    .Rows.Item(0).Cells(2).Value = (k * Qn) + ((1 - k) * Br)
                    For counter = 1 To (CCount - 1)
                        Qn = CDec(.Rows.Item(counter).Cells(1).Value)
                        Br = CDec(.Rows.Item(counter - 1).Cells(2).Value)
                        .Rows.Item(counter).Cells(2).Value = (k * Qn) + ((1 - k) * Br)
                    Next
                    For counter = 0 To (CCount - 1)
                        If .Rows.Item(counter).Cells(2).Value * 1 > (.Rows.Item(counter).Cells(1).Value * 1) Then
                            .Rows.Item(counter).Cells(2).Value = .Rows.Item(counter).Cells(1).Value
                        End If
                    Next
                End With


        End Select

        'Crtanje
        Me.Text = "BFI+ 3.0 - Graph Redrawing..."
        ' DoEvents lets the form repaint so the new title shows before the chart is rebuilt.
        Application.DoEvents()
        Chart2.Series(0).Points.Clear() : Chart2.Series(1).Points.Clear()
        With DataGridView1
            Dim dVal1 As Decimal
            Dim dVal2 As Decimal
            Dim dDate As Date
            ' Series 0 plots discharge from column 1 and series 1 baseflow from column 2, leaving
            ' out the last grid row. A row is drawn only when its date cell is not empty and its
            ' year is not 1, the year of a Date left at its default.
            For counter = 0 To (.Rows.Count - 2)
                dDate = CDate(.Rows(counter).Cells(0).Value)
                If (dDate.Year <> 1) And (.Rows(counter).Cells(0).Value <> "") Then
                    dVal1 = CDec(.Rows(counter).Cells(1).Value)
                    Chart2.Series(0).Points.AddXY(dDate.ToShortDateString, dVal1)
                    dVal2 = CDec(.Rows(counter).Cells(2).Value)
                    Chart2.Series(1).Points.AddXY(dDate.ToShortDateString, dVal2)
                    ' Resetting both values means that, under On Error Resume Next, a failed
                    ' conversion on a later row plots 0 instead of repeating this row's value.
                    dVal1 = Nothing : dVal2 = Nothing
                End If
            Next
        End With

        Me.Text = tx
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes only the chosen method's parameters to the same property-grid items Load read them
    ''' from, then refreshes that grid so the main form shows them. The one-parameter value is
    ''' stored as a Double; the others go in as text.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'contrpanel
        With Form1.PropertyGridEx1
            Select Case ListBox2.SelectedItem
                Case "Local minimum method" : .Item(3).Value = TextBox1.Text : .Item(4).Value = TextBox3.Text
                Case "Fixed interval method" : .Item(5).Value = TextBox4.Text
                Case "Sliding interval method" : .Item(6).Value = TextBox5.Text
                Case "RDF - One Parameter Algorithm" : .Item(7).Value = CDbl(TextBox2.Text)
                Case "RDF - Two-Parameter Algorithm" : .Item(8).Value = TextBox13.Text : .Item(9).Value = TextBox12.Text
                Case "RDF - IHACRES" : .Item(10).Value = TextBox14.Text : .Item(11).Value = TextBox15.Text : .Item(12).Value = TextBox6.Text
                Case "RDF - BFOW - Lynie & Holick Algorithm" : .Item(13).Value = TextBox7.Text
                Case "RDF - Chapman Algorithm" : .Item(14).Value = TextBox8.Text
                Case "RDF - Furey & Gupta Filter" : .Item(15).Value = TextBox16.Text : .Item(16).Value = TextBox17.Text : .Item(17).Value = TextBox19.Text : .Item(18).Value = TextBox18.Text
                Case "RDF - Eckhardt Filter" : .Item(19).Value = TextBox20.Text : .Item(20).Value = TextBox9.Text
                Case "RDF - EWMA" : .Item(21).Value = TextBox10.Text
            End Select
        End With

        Form1.PropertyGridEx1.Refresh()

    End Sub

    ''' <summary>
    ''' Enter in a parameter box runs the calculation through Button7.PerformClick; every box that
    ''' Load fills from the property grid has a handler like this one.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox10_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox10.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox12_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox12.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox13_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox13.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox14_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox14.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox15_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox15.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox16_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox16.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox17_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox17.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox18_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox18.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox19_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox19.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox20_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox20.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox8_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub

    Private Sub TextBox9_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then Button7.PerformClick()
    End Sub
End Class
