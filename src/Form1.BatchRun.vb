' Runs one chosen baseflow separation filter over a list of discharge files, one after another,
' and writes a tab-separated result file for each. Button1_Click walks the rows of DataGridView2
' and loads each existing input into DataGridView1 through ReadInputFile. It then copies that
' row's parameters into PropertyGridEx1 and filters, trims, computes the BFI ratio, rounds and
' saves, in fixed numbered stages. DataGridView1 is the shared work area: column 0 holds the date,
' column 1 the flow, column 2 the baseflow, and column 3 a helper value that the BFI stage
' overwrites with the ratio where it can. The filter, trim flag, decimals and save layout are read
' by position from PropertyGridEx2, and the parameters from PropertyGridEx1, whose positions are
' fixed by FillParameters, which also resets it after the batch.
Imports System.IO
Imports PropertyGridEx

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each row of DataGridView2 is one job: column 0 the input path, columns 1 and 2 the output
    ''' folder and file name, and columns 3 to 6 the filter parameters in the order the chosen
    ''' filter uses them.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Under On Error Resume Next, a statement that raises an error is skipped and the next one
        ' runs, so the file loop keeps going past bad cells and the failed statement's assignment
        ' simply does not happen.
        On Error Resume Next
        Dim response_start As String
        ' Only a Yes answer starts the run; any other answer leaves the form as it was.
        response_start = MsgBox("Can you really start calculations?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If response_start = vbYes Then
            ' KontrolaIntegrity runs before any control is disabled, so a False Kontrola leaves
            ' the form usable with nothing to restore.
            Call KontrolaIntegrity()
            If Kontrola = False Then
                Me.Cursor = Cursors.Default : Exit Sub
            End If

            ' Application.DoEvents below lets the form handle input between stages, so everything
            ' that could change the grids or settings is disabled for the whole run and enabled
            ' again after the file loop.
            Me.DataGridView2.Enabled = False
            Me.Button1.Enabled = False
            Me.PropertyGridEx2.Enabled = False
            Me.ComboBox3.Enabled = False
            Me.SplitContainer1.Enabled = False
            Me.Chart1.Enabled = False
            Me.MenuStrip1.Enabled = False
            Me.ToolStrip1.Enabled = False
            Me.StatusStrip1.Enabled = False
            ' The 89-pixel shrink is undone by the matching growth after the loop; change both
            ' together or the grid changes size with every run.
            Me.DataGridView2.Height = DataGridView2.Height - 89
            Me.DataGridView2.Enabled = False

            ' These variables are shared by all filter branches with different meanings; for
            ' example, ymin is a running minimum in the local minimum method but the Y coefficient
            ' in Furey & Gupta.
            Dim A, j, k, N, q, p, N_hodnota, N_hodnota1 As Int32
            Dim X1, X3, D, alfa, beta, cosec, ymin, fun, yn, delta, y, f As Decimal
            Dim i, pocet As Integer
            Dim pomoc As Decimal

            Dim start As Integer
            Dim den As Integer
            Dim list As List(Of Decimal)

            Dim sw As IO.StreamWriter

            Dim c As Integer

            ' The file loop stops at Rows.Count - 2 and leaves out the last row, so the job count
            ' is Rows.Count - 1; with Rows.Count = 4, c runs 0 to 2 and ProgressBar1 reaches its
            ' maximum of 3 on the last job.
            ProgressBar1.Maximum = DataGridView2.Rows.Count - 1

            Application.DoEvents()

            ' Gates every later stage and is set anew for each row, so a missing input skips all
            ' stages for that row only.
            Dim Result_Existence_input As Boolean = False

            For c = 0 To DataGridView2.Rows.Count - 2

                Me.Label2.Text = c + 1
                Label5.Text = DataGridView2.Rows.Count - 1

                ' ProgressBar1 follows the jobs, while ProgressBar2 and Label10 follow the stage,
                ' 1 to 7, within the current job; DoEvents lets them repaint because all the work
                ' runs on the form's thread.
                ProgressBar1.Value = c + 1
                Me.ProgressBar1.Refresh()
                Application.DoEvents()

                ' A path that does not exist on disk skips the row with no message and no output
                ' file.
                If IO.File.Exists(DataGridView2.Rows(c).Cells(0).Value.ToString) = True Then
                    Me.Label10.Text = "1"
                    Me.Label13.Text = System.IO.Path.GetFileNameWithoutExtension(DataGridView2.Rows(c).Cells(0).Value.ToString)
                    Me.ProgressBar2.Value = 1
                    Me.Label12.Text = "Input File Opening..."
                    Me.Text = "BFI+ 3.0 - Input File Opening..."

                    Application.DoEvents()

                    ' ReadInputFile clears DataGridView1 first, so each job works only on its own
                    ' data.
                    Call ReadInputFile(DataGridView2.Rows(c).Cells(0).Value.ToString)

                    Result_Existence_input = True

                Else
                    Result_Existence_input = False
                End If

                If Result_Existence_input = True Then
                    Me.Label10.Text = "2"
                    Me.ProgressBar2.Value = 2
                    Me.Label12.Text = "Filter Setting..."
                    Me.Text = "BFI+ 3.0 - Filter Setting..."

                    Application.DoEvents()

                    With Me.PropertyGridEx1
                        ' The Case labels here and in the calculation stage must match the
                        ' MyFunctions strings exactly, spelling included; an unmatched name copies
                        ' and computes nothing. Each .Item index is a position fixed by the order
                        ' of the Add calls in FillParameters.
                        Select Case Me.PropertyGridEx2.Item(0).Value.ToString
                            Case "Local Minimum Method"
                                ' Batch column 3 feeds the chosen filter's first parameter, column
                                ' 4 its second, and so on up to column 6 for the fourth Furey &
                                ' Gupta value.
                                N = CInt(DataGridView2.Rows(c).Cells(3).Value)
                                .Item(3).Value = N

                                f = CDec(DataGridView2.Rows(c).Cells(4).Value)
                                .Item(4).Value = f

                            Case "Fixed Interval Method"
                                N = CInt(DataGridView2.Rows(c).Cells(3).Value)
                                .Item(5).Value = N

                            Case "Sliding Interval Method"
                                N = CInt(DataGridView2.Rows(c).Cells(3).Value)
                                .Item(6).Value = N

                            Case "RDF - One-Parameter Algorithm"
                                alfa = CDec(DataGridView2.Rows(c).Cells(3).Value)
                                .Item(7).Value = alfa

                            Case "RDF - Two-Parameter Algorithm"
                                alfa = CDec(DataGridView2.Rows(c).Cells(3).Value)
                                .Item(8).Value = alfa

                                beta = CDec(DataGridView2.Rows(c).Cells(4).Value)
                                .Item(9).Value = beta

                            ' Column 3 goes to item 10 and column 4 to item 11, the same items the
                            ' IHACRES calculation later reads back, although it loads them into
                            ' the opposite variables.
                            Case "RDF - IHACRES"
                                alfa = CDec(DataGridView2.Rows(c).Cells(3).Value)
                                .Item(10).Value = alfa

                                beta = CDec(DataGridView2.Rows(c).Cells(4).Value)
                                .Item(11).Value = beta

                                cosec = CDec(DataGridView2.Rows(c).Cells(5).Value)
                                .Item(12).Value = cosec

                            Case "RDF - BFLOW - Lynie & Holick Algorithm"
                                alfa = CDec(DataGridView2.Rows(c).Cells(3).Value)
                                .Item(13).Value = alfa

                            Case "RDF - Champman Algorithm"
                                alfa = CDec(DataGridView2.Rows(c).Cells(3).Value)
                                .Item(14).Value = alfa

                            Case "RDF - Furey & Gupta Algorithm"
                                ymin = CDec(DataGridView2.Rows(c).Cells(3).Value)
                                .Item(15).Value = ymin

                                fun = CDec(DataGridView2.Rows(c).Cells(4).Value)
                                .Item(16).Value = fun

                                yn = CDec(DataGridView2.Rows(c).Cells(5).Value)
                                .Item(17).Value = yn

                                delta = CDec(DataGridView2.Rows(c).Cells(6).Value)
                                .Item(18).Value = delta

                            Case "RDF - Eckhardt Algorithm"
                                alfa = CDec(DataGridView2.Rows(c).Cells(3).Value)
                                .Item(19).Value = alfa

                                beta = CDec(DataGridView2.Rows(c).Cells(4).Value)
                                .Item(20).Value = beta

                            Case "RDF - EWMA"
                                alfa = CDec(DataGridView2.Rows(c).Cells(3).Value)
                                .Item(21).Value = alfa

                        End Select

                        ' Refresh shows the copied values before the calculation stage reads them
                        ' back from the same items.
                        .Refresh()
                    End With
                End If

                If Result_Existence_input = True Then
                    Me.Label10.Text = "3"
                    Me.ProgressBar2.Value = 3
                    Me.Label12.Text = "Baseflow Calculating..."
                    Me.Text = "BFI+ 3.0 - Baseflow Calculating..."
                    Application.DoEvents()


                    ' Taken once for all branches; the Fixed Interval branch overwrites it with a
                    ' block count.
                    pocet = DataGridView1.Rows.Count

                    Select Case Me.PropertyGridEx2.Item(0).Value.ToString
                        Case "Local Minimum Method"
                            ' First pass: the rows are cut into blocks of N days, and each block's
                            ' smallest flow is written in column 2 at the row where it occurs. A
                            ' counts rows in the block and q holds the row of the current minimum.
                            ' With N = 5, the first block's minimum is written at j = 4 and ymin
                            ' restarts from row 5.
                            N = PropertyGridEx1.Item(3).Value
                            q = 0
                            A = 0
                            With Me.DataGridView1
                                ymin = CDec(.Rows(0).Cells(1).Value)


                                For j = 0 To .Rows.Count - 1
                                    A = A + 1

                                    ' The strict comparison keeps the earliest row when a block
                                    ' holds the same minimum twice.
                                    If ymin > .Rows(j).Cells(1).Value Then
                                        ymin = CDec(.Rows(j).Cells(1).Value)
                                        q = j
                                    End If
                                    ' A final block shorter than N rows never reaches this test,
                                    ' so it gets no minimum.
                                    If A + 1 > N Then
                                        A = 0
                                        .Rows(q).Cells(2).Value = ymin
                                        ymin = CDec(.Rows(j + 1).Cells(1).Value)
                                        q = j + 1

                                    End If
                                Next
                            End With

                            ' Second pass, the turning-point test: a block minimum is kept in
                            ' column 3 only when f times it is below both neighbouring minima.
                            ' With f = 0.9 and minima 10, 8, 12, the middle gives 7.2 and is kept;
                            ' with 8, 10, 12, the middle gives 9, not below 8, so it is dropped.
                            f = Me.PropertyGridEx1.Item(4).Value

                            With Me.DataGridView1

                                For j = 0 To .Rows.Count - 1
                                    ' A cell holding Nothing compares equal to "" in Visual Basic,
                                    ' so these tests treat unset cells as empty.
                                    If .Rows(j).Cells(2).Value <> "" Then 'I need to identify the first f*qmi 
                                        N_hodnota1 = j
                                        Exit For
                                    End If
                                Next

                                For j = N_hodnota1 + 1 To .Rows.Count - 1
                                    If .Rows(j).Cells(2).Value <> "" Then
                                        p = j
                                        Exit For
                                    End If
                                Next

                                ' The first minimum has no earlier neighbour, so it is tested only
                                ' against the next one, found at row p.
                                If (.Rows(N_hodnota1).Cells(2).Value * f) < .Rows(p).Cells(2).Value Then
                                    .Rows(N_hodnota1).Cells(3).Value = .Rows(N_hodnota1).Cells(2).Value
                                End If

                                ' For each later minimum, X3 is the nearest earlier one and D the
                                ' nearest later one, both found by scanning column 2 outward from
                                ' j.
                                For j = p To .Rows.Count - 2
                                    If .Rows(j).Cells(2).Value <> "" Then
                                        X1 = CDec(.Rows(j).Cells(2).Value)

                                        For i = 1 To j
                                            If .Rows(j - i).Cells(2).Value <> "" Then
                                                X3 = CDec(.Rows(j - i).Cells(2).Value)
                                                Exit For
                                            End If
                                        Next
                                        For i = 1 To .Rows.Count - 2 - j
                                            If .Rows(j + i).Cells(2).Value <> "" Then
                                                D = CDec(.Rows(j + i).Cells(2).Value)
                                                Exit For
                                            Else
                                                If j + i >= .Rows.Count - 2 Then
                                                    ' This sentinel marks that no later minimum exists
                                                    ' before the last rows.
                                                    D = CDec(-999999.9999998) '(pokrivam, kdyz pro cele N_hodnota 
                                                    Exit For
                                                End If
                                            End If
                                        Next

                                        ' A minimum with no later neighbour is not kept, and Exit
                                        ' For ends the whole scan because no minima follow it.
                                        If D = CDec(-999999.9999998) Then .Rows(j).Cells(3).Value = "" : Exit For

                                        'pokud Xj před daty, zpetne
                                        If (X1 * f) < X3 And (X1 * f) < D Then
                                            .Rows(j).Cells(3).Value = .Rows(j).Cells(2).Value 'top
                                        End If
                                    End If
                                Next

                                ' Column 2 now holds only the kept turning points, and every other
                                ' row becomes empty.
                                For j = 0 To .Rows.Count - 1
                                    .Rows(j).Cells(2).Value = .Rows(j).Cells(3).Value 'top
                                Next

                                For j = 0 To .Rows.Count - 1
                                    If .Rows(j).Cells(2).Value <> "" Then
                                        N_hodnota = j
                                        Exit For
                                    End If
                                Next


                                ' Third pass, linear interpolation: at each empty row after a
                                ' turning point, q is the last filled row and p the next turning
                                ' point. Every row between them gets X1 + (X3 - X1) / (p - q) * (k
                                ' - q), so with 4 at row 10 and 8 at row 14, rows 11 to 13 get 5,
                                ' 6 and 7. Rows before the first turning point stay empty.
                                p = 0
                                For j = N_hodnota + 1 To .Rows.Count - 2
                                    If .Rows(j).Cells(2).Value = "" Then 'top 
                                        q = j - 1 'top
                                        X1 = CDec(.Rows(q).Cells(2).Value)
                                        For k = j To .Rows.Count - 2
                                            If .Rows(k).Cells(2).Value <> "" Then
                                                p = k
                                                X3 = CDec(.Rows(k).Cells(2).Value)
                                                Exit For
                                            Else
                                                If k >= .Rows.Count - 1 Then
                                                    X3 = CDec(-999999.9999998) '(pokrivam, kdyz pro cele N_hodnota 
                                                    Exit For
                                                End If
                                            End If
                                        Next
                                        If X3 = CDec(-999999.9999998) Then Exit For
                                        For k = q + 1 To p - 1
                                            D = X1 + ((X3 - X1) / (p - q)) * (k - q)
                                            .Rows(k).Cells(2).Value = D
                                        Next
                                    End If
                                Next

                            End With

                        Case "RDF - One-Parameter Algorithm"

                            With Me.DataGridView1
                                alfa = CDec(Me.PropertyGridEx1.Item(7).Value)
                                ' A zero or negative coefficient ends the whole batch here. Files
                                ' already written for earlier rows remain, and the controls are
                                ' enabled again after the file loop.
                                If alfa < 0 Or alfa = 0 Then
                                    Me.Cursor = Cursors.Default
                                    MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                                    Exit For
                                End If
                                X3 = CDec(.Rows(0).Cells(1).Value)

                                ' b(i) = k/(2-k) * b(i-1) + (1-k)/(2-k) * Q(i), starting from
                                ' b(-1) = 0. With k = 0.925, the weights are about 0.8605 and
                                ' 0.0698, so a first flow of 10 gives a baseflow of about 0.698.
                                .Rows(0).Cells(2).Value = ((alfa / (2 - alfa)) * 0) + (((1 - alfa) / (2 - alfa)) * X3)

                                For i = 1 To pocet - 1
                                    X3 = CDec(.Rows(i).Cells(1).Value)
                                    ' The previous baseflow is read back from the grid, so each
                                    ' row depends on the one just written.
                                    X1 = CDec(.Rows(i - 1).Cells(2).Value)
                                    .Rows(i).Cells(2).Value = ((alfa / (2 - alfa)) * X1) + (((1 - alfa) / (2 - alfa)) * X3)
                                Next

                                ' The cap keeps baseflow at or below the flow, and it runs after
                                ' the recursion has finished, so the recursion works on uncapped
                                ' values; * 1 makes both cells compare as numbers even when they
                                ' hold text from the input file.
                                For i = 0 To pocet - 1
                                    If (.Rows(i).Cells(2).Value * 1) > (.Rows(i).Cells(1).Value * 1) Then
                                        .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                                    End If
                                Next 'i

                            End With

                        Case "RDF - Two-Parameter Algorithm"
                            With Me.DataGridView1
                                ' b(i) = k/(1+C) * b(i-1) + C/(1+C) * Q(i) with b(-1) = 0, k from
                                ' item 8 and C from item 9; with k = 0.95 and C = 0.05, the
                                ' weights are about 0.9048 and 0.0476.
                                alfa = CDec(Me.PropertyGridEx1.Item(8).Value)
                                beta = CDec(Me.PropertyGridEx1.Item(9).Value)
                                ' Any zero or negative value ends the batch in the same way as in
                                ' the one-parameter branch.
                                If alfa < 0 Or alfa = 0 Or beta < 0 Or beta = 0 Then
                                    Me.Cursor = Cursors.Default
                                    MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                                    Exit For
                                End If
                                pomoc = CDec(.Rows(0).Cells(1).Value)

                                .Rows(0).Cells(2).Value = ((alfa / (1 + beta)) * 0) + ((beta / (1 + beta)) * pomoc)

                                For i = 1 To pocet - 1
                                    pomoc = CDec(.Rows(i).Cells(1).Value)
                                    X1 = CDec(.Rows(i - 1).Cells(2).Value)
                                    .Rows(i).Cells(2).Value = ((alfa / (1 + beta)) * X1) + ((beta / (1 + beta)) * pomoc)
                                Next

                                For i = 0 To pocet - 1
                                    If (.Rows(i).Cells(2).Value * 1) > (.Rows(i).Cells(1).Value * 1) Then
                                        .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                                    End If
                                Next

                            End With

                        Case "RDF - IHACRES"
                            With Me.DataGridView1
                                ' beta takes item 10 (k) and alfa item 11 (C), so b(i) = k/(1+C) *
                                ' b(i-1) + C/(1+C) * (Q(i) + Alpha * Q(i-1)), with b(-1) and Q(-1)
                                ' taken as 0.
                                beta = CDec(Me.PropertyGridEx1.Item(10).Value)
                                alfa = CDec(Me.PropertyGridEx1.Item(11).Value)
                                cosec = CDec(Me.PropertyGridEx1.Item(12).Value)
                                If alfa < 0 Or alfa = 0 Or beta < 0 Or beta = 0 Or cosec < 0 Or cosec = 0 Then
                                    Me.Cursor = Cursors.Default
                                    MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                                    Exit For
                                End If

                                X3 = CDec(.Rows(0).Cells(1).Value)

                                .Rows(0).Cells(2).Value = ((beta / (1 + alfa)) * 0) + ((alfa / (1 + alfa)) * (X3 + (cosec * 0)))

                                For i = 1 To pocet - 1
                                    X3 = CDec(.Rows(i).Cells(1).Value)
                                    X1 = CDec(.Rows(i - 1).Cells(2).Value)
                                    ' D is the previous day's flow, the lagged term scaled by the
                                    ' item 12 Alpha.
                                    D = CDec(.Rows(i - 1).Cells(1).Value)
                                    .Rows(i).Cells(2).Value = ((beta / (1 + alfa)) * X1) + ((alfa / (1 + alfa)) * (X3 + (cosec * D)))
                                Next

                                For i = 0 To pocet - 1
                                    If (.Rows(i).Cells(2).Value * 1) > (.Rows(i).Cells(1).Value * 1) Then
                                        .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                                    End If
                                Next

                            End With

                        Case "RDF - BFLOW - Lynie & Holick Algorithm"
                            With Me.DataGridView1
                                alfa = CDec(Me.PropertyGridEx1.Item(13).Value)
                                If alfa < 0 Or alfa = 0 Then
                                    Me.Cursor = Cursors.Default
                                    MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                                    Exit For
                                End If
                                X3 = CDec(.Rows(0).Cells(1).Value)

                                ' Column 3 holds the quick part: q(i) = a * q(i-1) + (Q(i) -
                                ' Q(i-1)) * (1+a)/2, starting from zero. With a = 0.925 and a
                                ' first flow of 10, q(0) = 9.625 and the baseflow below becomes
                                ' 0.375.
                                .Rows(0).Cells(3).Value = ((alfa * 0) + ((X3 - 0) * ((1 + alfa) / 2)))

                                For i = 1 To pocet - 1
                                    X3 = CDec(.Rows(i).Cells(1).Value)
                                    X1 = CDec(.Rows(i - 1).Cells(3).Value)
                                    y = CDec(.Rows(i - 1).Cells(1).Value)
                                    .Rows(i).Cells(3).Value = (alfa * X1) + ((X3 - y) * ((1 + alfa) / 2))
                                Next

                                ' Baseflow is the flow minus the quick part where that part is
                                ' positive, and the whole flow otherwise; column 3 keeps the quick
                                ' part wherever the BFI stage writes no ratio.
                                For i = 0 To pocet - 1
                                    If .Rows(i).Cells(3).Value <= 0 Then
                                        .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                                    Else
                                        .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value - .Rows(i).Cells(3).Value
                                    End If
                                Next

                            End With

                        Case "RDF - Champman Algorithm"
                            With Me.DataGridView1
                                alfa = CDec(Me.PropertyGridEx1.Item(14).Value)
                                If alfa < 0 Or alfa = 0 Then
                                    Me.Cursor = Cursors.Default
                                    MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                                    Exit For
                                End If
                                X3 = CDec(.Rows(0).Cells(1).Value)

                                ' q(i) = (3a-1)/(3-a) * q(i-1) + 2/(3-a) * (Q(i) - a * Q(i-1)),
                                ' starting from zero. With a = 0.925, the weights are about 0.8554
                                ' and 0.9639, so a first flow of 10 gives q(0) of about 9.639 and
                                ' a baseflow of about 0.361.
                                .Rows(0).Cells(3).Value = (((((3 * alfa) - 1) / (3 - alfa)) * 0) + ((2 / (3 - alfa)) * (X3 - (alfa * 0))))

                                For i = 1 To pocet - 1
                                    X3 = CDec(.Rows(i).Cells(1).Value)
                                    X1 = CDec(.Rows(i - 1).Cells(3).Value)
                                    y = CDec(.Rows(i - 1).Cells(1).Value)
                                    .Rows(i).Cells(3).Value = (((((3 * alfa) - 1) / (3 - alfa)) * X1) + ((2 / (3 - alfa)) * (X3 - (alfa * y))))
                                Next

                                For i = 0 To pocet - 1
                                    ' When the term exceeds flow or is negative, baseflow is set to
                                    ' flow.
                                    If (.Rows(i).Cells(3).Value * 1) > (.Rows(i).Cells(1).Value * 1) Or (.Rows(i).Cells(3).Value * 1) < 0 Then
                                        .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                                    Else
                                        .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value - .Rows(i).Cells(3).Value
                                    End If
                                Next

                            End With

                        Case "RDF - Furey & Gupta Algorithm"
                            With Me.DataGridView1
                                ' ymin, fun, yn and delta hold Y, C1, C3 and d - 1, and the
                                ' recursion is b(j) = (1 - Y) * b(j-1) + Y * (C3/C1) * (Q(j-d) -
                                ' b(j-d)), so the lag in rows equals d.
                                ymin = CDec(Me.PropertyGridEx1.Item(15).Value)
                                fun = CDec(Me.PropertyGridEx1.Item(16).Value)
                                yn = CDec(Me.PropertyGridEx1.Item(17).Value)
                                delta = CDec(Me.PropertyGridEx1.Item(18).Value - 1)
                                ' Because delta is d - 1 and must be positive, d has to exceed 1;
                                ' d = 1 ends the batch.
                                If ymin < 0 Or ymin = 0 Or fun < 0 Or fun = 0 Or yn < 0 Or yn = 0 Or delta < 0 Or delta = 0 Then
                                    Me.Cursor = Cursors.Default : MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+") : Exit For
                                End If

                                ' Rows 0 to delta have no lagged row to read, so they are seeded
                                ' with zero inputs; row 0 is 0, and each later seeded row is (1 -
                                ' Y) times 0, so all of them are 0.
                                X1 = 0
                                X3 = 0
                                y = 0
                                .Rows(0).Cells(2).Value = ((1 - ymin) * X3) + ((ymin * (yn / fun)) * (X1 - y))


                                For j = 1 To Convert.ToInt32(delta)
                                    X1 = 0
                                    X3 = CDec(.Rows(j - 1).Cells(2).Value)
                                    y = 0
                                    .Rows(j).Cells(2).Value = ((1 - ymin) * X3) + ((ymin * (yn / fun)) * (X1 - y))
                                Next

                                ' From row delta + 1, the lagged flow and baseflow come from row j
                                ' - 1 - delta; with d = 3, delta is 2 and row 3 reads row 0.
                                For j = Convert.ToInt32(delta + 1) To pocet
                                    X1 = CDec(.Rows(j - 1 - delta).Cells(1).Value)
                                    X3 = CDec(.Rows(j - 1).Cells(2).Value) 'recession model
                                    y = CDec(.Rows(j - 1 - delta).Cells(2).Value)
                                    .Rows(j).Cells(2).Value = ((1 - ymin) * X3) + ((ymin * (yn / fun)) * (X1 - y))
                                Next

                                For j = 0 To pocet - 1 'Dalsi cyklus, kterym vyresit omezeni solverem - na zaver , con: -0.9 <= solver 
                                    'Kdyz D je pod data   
                                    If (.Rows(j).Cells(2).Value * 1) > (.Rows(j).Cells(1).Value * 1) Then
                                        .Rows(j).Cells(2).Value = .Rows(j).Cells(1).Value
                                    End If
                                Next

                                ' The seeded rows hold no real result, so both columns are emptied
                                ' there, and the trim and BFI stages skip empty cells.
                                For j = 0 To Convert.ToInt32(delta)
                                    .Rows(j).Cells(2).Value = ""
                                    .Rows(j).Cells(3).Value = ""
                                Next

                            End With

                        Case "RDF - Eckhardt Algorithm"
                            With Me.DataGridView1
                                alfa = CDec(Me.PropertyGridEx1.Item(19).Value)
                                beta = CDec(Me.PropertyGridEx1.Item(20).Value)
                                If alfa < 0 Or alfa = 0 Or beta < 0 Or beta = 0 Then
                                    Me.Cursor = Cursors.Default
                                    MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                                    Exit For
                                End If
                                X3 = CDec(.Rows(0).Cells(1).Value)
                                X1 = 0

                                ' b(i) = ((1 - BFImax) * a * b(i-1) + (1 - a) * BFImax * Q(i)) /
                                ' (1 - a * BFImax) with b(-1) = 0. With a = 0.98 and BFImax = 0.8,
                                ' the denominator is 0.216 and the weights are about 0.9074 and
                                ' 0.0741.
                                .Rows(0).Cells(2).Value = ((((1 - beta) * alfa * X1) + ((1 - alfa) * beta * X3)) / (1 - (alfa * beta)))

                                For j = 1 To pocet
                                    X3 = CDec(.Rows(j).Cells(1).Value)
                                    X1 = CDec(.Rows(j - 1).Cells(2).Value)
                                    .Rows(j).Cells(2).Value = ((((1 - beta) * alfa * X1) + ((1 - alfa) * beta * X3)) / (1 - (alfa * beta)))
                                Next

                                For j = 0 To pocet - 1
                                    If (.Rows(j).Cells(2).Value * 1) > (.Rows(j).Cells(1).Value * 1) Then
                                        .Rows(j).Cells(2).Value = .Rows(j).Cells(1).Value
                                    End If
                                Next

                            End With

                        Case "Fixed Interval Method"
                            With Me.DataGridView1
                                ' Every row of a block of N rows gets the block's smallest flow.
                                ' values(1..N) holds the block's flows and values(0) its running
                                ' minimum, so the array needs N + 1 slots.
                                N = CInt(Me.PropertyGridEx1.Item(5).Value)
                                Dim values(N) As Decimal
                                ' Reused here as the index of the last N-row block. That block
                                ' ends at the last day, which stands in for its missing rows.
                                pocet = (DataGridView1.Rows.Count - 2) \ N

                                ' With Rows.Count = 12 and N = 5, pocet is 10 \ 5 = 2, so k runs 0
                                ' to 2 over rows 0-4, rows 5-9, and then row 10 repeated.
                                For k = 0 To pocet
                                    For den = 1 To N
                                        ' The cell text is converted to Decimal on assignment into
                                        ' values.
                                        values(den) = DataGridView1.Rows(Math.Min(den - 1 + (k * N), DataGridView1.Rows.Count - 2)).Cells(1).Value
                                    Next den

                                    values(0) = values(1)
                                    For den = 2 To N
                                        If values(den) < values(0) Then
                                            values(0) = values(den)
                                        End If
                                    Next den
                                    For den = 1 To N
                                        DataGridView1.Rows(Math.Min(den - 1 + (k * N), DataGridView1.Rows.Count - 2)).Cells(2).Value = values(0)
                                    Next den

                                Next k

                            End With

                        Case "Sliding Interval Method"

                            With Me.DataGridView1
                                N = CInt(Me.PropertyGridEx1.Item(6).Value)
                                ' The message box shows N and waits for the user once per file,
                                ' before the window loop runs.
                                MessageBox.Show(CStr(N))
                                ' Each day gets the minimum of the rows from N/2 before it to N/2
                                ' after it. pocet counts the grid's new row, so the last window
                                ' ends at the last day.
                                For start = 0 + CInt((N / 2)) To pocet - 1 - CInt((N / 2)) Step 1

                                    ' A new list for each row keeps one window's values out of the
                                    ' next.
                                    list = New List(Of Decimal)

                                    For i = start - CInt((N / 2)) To start + CInt((N / 2)) Step 1
                                        list.Add(CDec(.Rows(i).Cells(1).Value))
                                    Next

                                    ' After sorting, element 0 is the window's minimum.
                                    list.Sort()
                                    .Rows(start).Cells(2).Value = list(0) 'nasla se spravna hodnota 

                                Next
                            End With

                        Case "RDF - EWMA"
                            Dim Xt, C1, pomocna As Decimal
                            With Me.DataGridView1
                                C1 = CDec(Me.PropertyGridEx1.Item(21).Value)
                                If C1 < 0 Or C1 = 0 Then
                                    Me.Cursor = Cursors.Default
                                    MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+")
                                    Exit For
                                End If
                                Xt = CDec(.Rows(0).Cells(1).Value)
                                pomocna = 0
                                ' b(j) = C * Q(j) + (1 - C) * b(j-1) with b(-1) = 0; with C = 0.1
                                ' and a steady flow of 10, the baseflow rises 1, 1.9, 2.71 toward
                                ' 10.
                                .Rows(0).Cells(2).Value = (C1 * Xt) + ((1 - C1) * pomocna)


                                For j = 1 To pocet - 1
                                    Xt = CDec(.Rows(j).Cells(1).Value)
                                    pomocna = CDec(.Rows(j - 1).Cells(2).Value)
                                    .Rows(j).Cells(2).Value = (C1 * Xt) + ((1 - C1) * pomocna)
                                Next

                                ' As in the other recursive branches, the cap runs after the
                                ' recursion, so capped values never feed back into it.
                                For j = 0 To pocet - 1
                                    If (.Rows(j).Cells(2).Value * 1) > (.Rows(j).Cells(1).Value * 1) Then
                                        .Rows(j).Cells(2).Value = .Rows(j).Cells(1).Value
                                    End If
                                Next
                            End With


                    End Select

                End If


                If Result_Existence_input = True Then

                    Me.Label10.Text = "4"
                    Me.ProgressBar2.Value = 4
                    Me.Label12.Text = "Results trimming..."
                    Me.Text = "BFI+ 3.0 - Results trimming..."
                    Application.DoEvents()

                    With Me.DataGridView1

                        ' Branches that already cap at flow are unaffected. This step matters for
                        ' the local minimum interpolation, which does not cap. Only non-empty
                        ' baseflow cells are compared.
                        If Me.PropertyGridEx2.Item(1).Value = True Then
                            ' Rows.Count - 2 leaves out the grid's last row, as the later stages
                            ' do.
                            For j = 0 To .Rows.Count - 2

                                If .Rows(j).Cells(2).Value <> "" Then
                                    If (.Rows(j).Cells(2).Value * 1) > (.Rows(j).Cells(1).Value * 1) Then
                                        .Rows(j).Cells(2).Value = .Rows(j).Cells(1).Value
                                    End If
                                End If

                            Next
                        End If

                    End With

                    Me.Label10.Text = "5"
                    Me.ProgressBar2.Value = 5
                    Me.Label12.Text = "BFI index calculating..."
                    Me.Text = "BFI+ 3.0 - BFI index calculating..."
                    Application.DoEvents()

                    With Me.DataGridView1
                        ' Column 3 becomes baseflow divided by flow; for flow 10 and baseflow 2.5,
                        ' that is 0.25. Rows with empty flow, empty baseflow or zero baseflow are
                        ' skipped and keep whatever column 3 held after the filter.
                        For j = 0 To .Rows.Count - 2

                            If .Rows(j).Cells(1).Value <> "" And .Rows(j).Cells(2).Value <> "" And .Rows(j).Cells(2).Value <> 0 Then
                                .Rows(j).Cells(3).Value = (.Rows(j).Cells(2).Value / .Rows(j).Cells(1).Value)
                            End If
                        Next
                    End With

                End If


                If Result_Existence_input = True Then

                    Me.Label10.Text = "6"
                    Me.ProgressBar2.Value = 6
                    Me.Label12.Text = "Results Rounding..."
                    Me.Text = "BFI+ 3.0 - Results Rounding..."
                    Application.DoEvents()

                    Dim decimal_counting As Integer
                    ' Rounding uses Math.Round's default half-to-even rule, so 0.125 at two places
                    ' becomes 0.12. It runs after the BFI stage, so the ratio is computed from
                    ' unrounded values.
                    decimal_counting = CInt(Me.PropertyGridEx2.Item(2).Value)

                    With Me.DataGridView1

                        For i = 0 To .Rows.Count - 2
                            .Rows(i).Cells(2).Value = Math.Round(.Rows(i).Cells(2).Value, decimal_counting) 'zaokrouhleni na x mist
                            .Rows(i).Cells(3).Value = Math.Round(.Rows(i).Cells(3).Value, decimal_counting)
                        Next i

                    End With

                End If


                If Result_Existence_input = True Then

                    Me.Label10.Text = "7"
                    Me.ProgressBar2.Value = 7
                    Me.Label12.Text = "Results Saving..."
                    Me.Text = "BFI+ 3.0 - Results Saving..."
                    Application.DoEvents()

                    Dim lRows As Int32
                    Dim lColumns As Int32
                    ' Rows.Count - 1 is the last index, so the row loops below write every row of
                    ' DataGridView1, the last one included.
                    lRows = DataGridView1.Rows.Count - 1
                    lColumns = DataGridView1.Columns.Count - 1

                    Dim strLine As String
                    Dim soubor1 As String


                    strLine = ""
                    ' The folder and file name cells are joined with no separator added, so the
                    ' folder cell has to end with one: "out\" and "a.txt" give "out\a.txt". An
                    ' empty result skips saving for this job.
                    soubor1 = DataGridView2.Rows(c).Cells(1).Value & DataGridView2.Rows(c).Cells(2).Value

                    If soubor1 <> "" Then
                        ' An existing file is deleted first, so AppendText starts an empty file
                        ' and old results are replaced, not extended.
                        If System.IO.File.Exists(soubor1) Then System.IO.File.Delete(soubor1)
                        sw = IO.File.AppendText(soubor1)

                        ' The layout comes from PropertyGridEx2 item 3. A value that matches none
                        ' of the three cases leaves the new file empty, and every written line,
                        ' header included, ends with a tab.
                        Select Case Me.PropertyGridEx2.Item(3).Value.ToString
                            Case "Save All"

                                With Me.DataGridView1
                                    For i = 0 To lColumns
                                        strLine = strLine & .Columns(i).HeaderText & vbTab
                                    Next
                                    sw.WriteLine(strLine)
                                    strLine = ""

                                    For r = 0 To lRows
                                        For i = 0 To lColumns
                                            strLine = strLine & .Rows(r).Cells(i).Value & vbTab
                                        Next
                                        sw.WriteLine(strLine)
                                        strLine = ""
                                    Next
                                End With


                            Case "Only Baseflow"

                                With Me.DataGridView1
                                    strLine = .Columns(0).HeaderText & vbTab
                                    strLine = strLine & .Columns(2).HeaderText & vbTab
                                    sw.WriteLine(strLine)
                                    strLine = ""
                                    For r = 0 To lRows
                                        strLine = .Rows(r).Cells(0).Value & vbTab
                                        strLine = strLine & .Rows(r).Cells(2).Value & vbTab
                                        sw.WriteLine(strLine)
                                        strLine = ""
                                    Next

                                End With

                            Case "Only BFI Index"

                                With Me.DataGridView1
                                    strLine = .Columns(0).HeaderText & vbTab
                                    strLine = strLine & .Columns(3).HeaderText & vbTab
                                    sw.WriteLine(strLine)
                                    strLine = ""

                                    For r = 0 To lRows
                                        strLine = .Rows(r).Cells(0).Value & vbTab
                                        strLine = strLine & .Rows(r).Cells(3).Value & vbTab
                                        sw.WriteLine(strLine)
                                        strLine = ""

                                    Next
                                End With

                        End Select

                        ' Flush and Close run for every layout, so the file is released before a
                        ' later job can write a file of the same name.
                        sw.Flush()
                        sw.Close()

                    End If
                End If

            Next

            Me.DataGridView2.Enabled = True
            Me.PropertyGridEx2.Enabled = True
            Me.ComboBox3.Enabled = True
            Me.Button1.Enabled = True
            Me.SplitContainer1.Enabled = True
            Me.Chart1.Enabled = True
            Me.MenuStrip1.Enabled = True
            Me.ToolStrip1.Enabled = True
            Me.StatusStrip1.Enabled = True
            Me.DataGridView2.Height = DataGridView2.Height + 89
            Me.DataGridView2.Enabled = True
            ' The work grid and both chart series are cleared, and FillParameters puts
            ' PropertyGridEx1 back to its defaults, dropping the parameters copied from the last
            ' batch row.
            DataGridView1.Rows.Clear()
            Call FillParameters()
            Me.Chart1.Series(0).Points.Clear()
            Me.Chart1.Series(1).Points.Clear()
            Me.Text = "BFI+ 3.0"
        End If
    End Sub

    ''' <summary>
    ''' The eleven filters, offered as the choices of both Filter entries.
    ''' </summary>
    Private MyFunctions() As String = _
    { _
    "Local Minimum Method", _
    "Fixed Interval Method", _
    "Sliding Interval Method", _
    "RDF - One-Parameter Algorithm", _
    "RDF - Two-Parameter Algorithm", _
    "RDF - IHACRES", _
    "RDF - BFLOW - Lynie & Holick Algorithm", _
    "RDF - Champman Algorithm", _
    "RDF - Furey & Gupta Algorithm", _
    "RDF - Eckhardt Algorithm", _
    "RDF - EWMA" _
    }

    ''' <summary>
    ''' Reads an input file into DataGridView1: a header line, then one line a day with the date and
    ''' the discharge separated by a tab, both kept as the text read.
    ''' </summary>
    Sub ReadInputFile(ByVal FileName As String)
        ' Errors are skipped statement by statement; a line with no tab leaves its flow cell
        ' empty, because the text(1) assignment fails and is skipped.
        On Error Resume Next
        Dim sr = New StreamReader(FileName)
        Dim line As String = ""
        Dim text() As String
        ' Only this first line is dropped; the second read supplies the first line that the loop
        ' stores.
        line = sr.ReadLine() 'skip first line 
        line = sr.ReadLine() 'skip second line 
        With DataGridView1
            .Rows.Clear()
            While Not (line Is Nothing)
                ' Chr(9) is the tab character.
                text = line.Split(Chr(9))
                .Rows.Add()
                ' Rows.Add inserts before the grid's new row, which stays last, so the row just
                ' added sits at Rows.Count - 2.
                .Rows(.Rows.Count - 2).Cells(0).Value = text(0) 'alokace prvnimu prvku
                ' Both values stay as text, and the batch converts them later with CDec or by
                ' multiplying by 1.
                .Rows(.Rows.Count - 2).Cells(1).Value = text(1)  'alokace druhemu prvku
                line = sr.ReadLine()
            End While
        End With
        ' Closing the reader releases the file before the batch goes on to the next one.
        sr.Close()
    End Sub

    ''' <summary>
    ''' Fills PropertyGridEx1 with the filter choice, the result settings and the parameters of every
    ''' filter, at start and after a batch.
    ''' </summary>
    Sub FillParameters()
        With PropertyGridEx1
            ' Clear and the Adds that follow fix the positions Button1_Click reads by index: 0
            ' filter, 1 trim, 2 decimals, 3-4 local minimum, 5 fixed interval, 6 sliding interval,
            ' 7 one-parameter, 8-9 two-parameter, 10-12 IHACRES, 13 BFLOW, 14 Champman, 15-18
            ' Furey & Gupta, 19-20 Eckhardt, 21 EWMA. Names repeat, so only the position tells
            ' entries apart, and inserting or reordering an Add shifts every later index.
            .Item.Clear()

            .Item.Add("Filter", "Local Minimum Method", False, "1. Filter Selection", "Select the filter for baseflow separation.", True)
            ' Choices limits the filter to the MyFunctions names, the same strings the batch's
            ' Case labels test.
            .Item(.Item.Count - 1).Choices = (New PropertyGridEx.CustomChoices(MyFunctions, False))

            ' Only the first five Adds pass True as the last argument; the entries of every other
            ' filter pass False.
            .Item.Add("Trim", New Boolean, False, "2. Results Processing", "Parameter for setting of results trimming by real measured data.", True)
            .Item(.Item.Count - 1).Value = True

            .Item.Add("Decimals", New Integer, False, "2. Results Processing", "Parameter for setting of decimal places in results (from 0 to 10).", True)
            ' Decimals becomes the digit count given to Math.Round in the rounding stage.
            .Item(.Item.Count - 1).Value = 2

            .Item.Add("N", New Integer, False, "3. Filter", "Local Minimum Method - Number of Days", True)
            .Item(.Item.Count - 1).Value = 5

            .Item.Add("f", New Decimal, False, "3. Filter", "Local Minimum Method - Turning Point Test Factor", True)
            ' The turning-point factor f, used in the local minimum test.
            .Item(.Item.Count - 1).Value = 0.9

            .Item.Add("N", New Integer, False, "3. Filter", "Fixed Interval Method - Number of Days", False)
            .Item(.Item.Count - 1).Value = 5

            .Item.Add("N", New Integer, False, "3. Filter", "Sliding Interval Method - Number of Days", False)
            .Item(.Item.Count - 1).Value = 5

            ' The recursive-filter entries keep New Decimal, which is zero, and the batch rejects
            ' zero as a coefficient, so batch rows have to supply these values.
            .Item.Add("k", New Decimal, False, "3. Filter", "Recursive Digital Filter - One-Parameter Algorithm - Filter coeficient", False)
            .Item.Add("k", New Decimal, False, "3. Filter", "Recursive Digital Filter - Two-Parameter Algorithm - Filter coeficient", False)
            .Item.Add("C", New Decimal, False, "3. Filter", "Recursive Digital Filter - Two-Parameter Algorithm - Filter coeficient", False)
            .Item.Add("k", New Decimal, False, "3. Filter", "Recursive Digital Filter - IHACRES - Filter coeficient", False)
            .Item.Add("C", New Decimal, False, "3. Filter", "Recursive Digital Filter - IHACRES - Filter coeficient", False)
            .Item.Add("Alpha", New Decimal, False, "3. Filter", "Recursive Digital Filter - IHACRES - Filter coeficient", False)
            .Item.Add("Alpha", New Decimal, False, "3. Filter", "Recursive Digital Filter - BFLOW - Lynie & Holick Algorithm - Filter coeficient", False)
            .Item.Add("Alpha", New Decimal, False, "3. Filter", "Recursive Digital Filter - Champman Algorithm - Filter coeficient", False)
            .Item.Add("Y", New Decimal, False, "3. Filter", "Recursive Digital Filter - Furey & Gupta Algorithm - Filter coeficient", False)
            .Item.Add("C1", New Decimal, False, "3. Filter", "Recursive Digital Filter - Furey & Gupta Algorithm - Filter coeficient", False)
            .Item.Add("C3", New Decimal, False, "3. Filter", "Recursive Digital Filter - Furey & Gupta Algorithm - Filter coeficient", False)
            .Item.Add("d", New Decimal, False, "3. Filter", "Recursive Digital Filter - Furey & Gupta Algorithm - Filter coeficient", False)

            .Item.Add("Alpha", New Decimal, False, "3. Filter", "Recursive Digital Filter - Eckhardt Algorithm - Filter coeficient", False)
            .Item.Add("BFI(max)", New Decimal, False, "3. Filter", "Recursive Digital Filter - Eckhardt Algorithm - Filter coeficient", False)

            .Item.Add("Alpha", New Decimal, False, "3. Filter", "Recursive Digital Filter - EWMA - Filter coeficient", False)

            ' Refresh shows the rebuilt entries in the grid.
            .Refresh()
        End With
    End Sub

End Class
