' Turns a daily flow table in DataGridView1 into a baseflow series, a BFI ratio per day and a
' chart of one chosen year, and saves that chart as an image. Column 0 holds the date and column 1
' the flow. Column 2 receives the baseflow. Column 3 serves first as scratch space for some
' methods and then as the ratio column. The run handler picks a method by the text of
' PropertyGridEx1 item 0 and reads that method's parameters from other items of the grid. It then
' runs optional trimming, the ratio, rounding and charting in that order, each step reading what
' the previous one wrote. The save handler writes out whatever Chart1 currently shows, so it
' reflects the most recent run.
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Runs the whole pipeline on the grid's current contents, overwriting columns 2 and 3 and
    ''' refilling both chart series each time it is called.
    ''' </summary>
    Private Sub RunToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunToolStripMenuItem.Click

        ' With this in force, any statement that throws is skipped and the run carries on. A row
        ' whose cell cannot be converted keeps its previous contents instead of stopping the
        ' handler, and the handler still reaches the end where the title and cursor are restored.
        On Error Resume Next
        If DataGridView1.Rows.Count < 3 Then MsgBox("No data for calculations.", MsgBoxStyle.Exclamation): Exit Sub
        Dim i, k, l, n1, n As Integer
        Dim Mi, Mo As Decimal
        Dim MinN, BlockMin, TmpN, NextN As Decimal
        Dim BlockRows, BlockMinRow As Integer
        Dim Da As Date
        Dim Q, Q2 As Integer
        Dim StartN, EndN, W2, W2M As Integer
        Dim A, a1, a2 As Decimal
        Dim Cm, KO, Tau, MiMm, MoMm, Pm As Decimal
        Dim Casec, QCasec, QCasecPre, QCasecPreMin As Decimal
        Dim Du, Qo, Bq, Ndel, Qif, zeroQ, zeroQb As Decimal
        Dim Alpha, BFImax, mux, Muxb As Decimal
        Dim N2, Mn As Decimal
        Dim l1 As Integer
        Dim MinList As List(Of Decimal)
        Dim Qv, O As Decimal

        ' The title is saved in _Text so the end of the handler and every early parameter-check
        ' exit can put it back.
        Me.Cursor = Cursors.WaitCursor
        Dim _Text As String = Text
        Text = "BFI+ 3.0 - Calculating..."


        Dim f As Decimal

        n = DataGridView1.Rows.Count

        '***** Пустые клетки ********
        For i = 0 To n - 1
            ' Clearing both output columns first lets the later steps treat an empty string as "no
            ' value for this row".
            DataGridView1.Rows(i).Cells(2).Value = ""
            DataGridView1.Rows(i).Cells(3).Value = ""
        Next

        Select Case PropertyGridEx1.Item(0).Value.ToString
            Case "Local Minimum Method"
                ' Q2 is the block length in rows. This branch has no positivity check on it,
                ' unlike the filter branches.
                Q2 = CInt(PropertyGridEx1.Item(3).Value)
                BlockMinRow = 0
                BlockRows = 0
                With DataGridView1
                    ' BlockMin holds the running minimum of the current block of Q2 rows and
                    ' BlockMinRow holds its row. When a block ends, that minimum is written to column
                    ' 2 at the row where it occurred. With Q2 = 5, the rows 0-4 and 5-9 each leave
                    ' one value.
                    BlockMin = .Rows(0).Cells(1).Value
                    For i = 0 To .Rows.Count - 1
                        BlockRows += 1
                        If BlockMin > .Rows(i).Cells(1).Value Then BlockMin = .Rows(i).Cells(1).Value: BlockMinRow = i
                        If BlockRows + 1 > Q2 Then
                            BlockRows = 0
                            .Rows(BlockMinRow).Cells(2).Value = BlockMin
                            ' The next block starts from the row after the one that closed it, so
                            ' the minimum search resets there.
                            BlockMin = .Rows(i + 1).Cells(1).Value
                            BlockMinRow = i + 1
                        End If
                    Next
                End With

                ' A block minimum is kept as a turning point only when it times f is below both
                ' neighbouring minima. With f = 0.9, a minimum of 10 between 12 and 11 is kept,
                ' since 9 < 11 and 9 < 12.
                f = PropertyGridEx1.Item(4).Value
                ' StartN and EndN are the first two block minima left in column 2. The first one
                ' has no predecessor, so it is tested only against the one after it.
                With DataGridView1
                    For i = 0 To .Rows.Count - 1
                        If .Rows(i).Cells(2).Value <> "" Then StartN = i: Exit For
                    Next
                    For i = StartN + 1 To .Rows.Count - 1
                        If .Rows(i).Cells(2).Value <> "" Then EndN = i: Exit For
                    Next
                    If .Rows(StartN).Cells(2).Value * f < .Rows(EndN).Cells(2).Value Then .Rows(StartN).Cells(3).Value = .Rows(StartN).Cells(2).Value
                End With

                With DataGridView1
                    For i = EndN To .Rows.Count - 2
                        If .Rows(i).Cells(2).Value <> "" Then
                            MinN = .Rows(i).Cells(2).Value
                            ' Searches backwards for the nearest earlier block minimum to serve as
                            ' the left neighbour.
                            For n1 = 1 To i
                                If .Rows(i - n1).Cells(2).Value <> "" Then TmpN = .Rows(i - n1).Cells(2).Value: Exit For
                            Next
                            For l = 1 To .Rows.Count - 2 - i
                                If .Rows(i + l).Cells(2).Value <> "" Then NextN = .Rows(i + l).Cells(2).Value : Exit For
                                If i + l >= .Rows.Count - 2 Then NextN = -999999.9999998 : Exit For
                            Next
                            If NextN = -999999.9999998 Then .Rows(i).Cells(3).Value = "" : Exit For
                            If MinN * f < TmpN And MinN * f < NextN Then .Rows(i).Cells(3).Value = .Rows(i).Cells(2).Value
                        End If
                    Next
                End With
                With DataGridView1
                    ' Copying column 3 into column 2 leaves column 2 holding only the kept turning
                    ' points, with empty strings elsewhere, ready for interpolation.
                    For i = 0 To .Rows.Count - 1
                        .Rows(i).Cells(2).Value = .Rows(i).Cells(3).Value
                    Next


                    For i = 0 To .Rows.Count - 1
                        If .Rows(i).Cells(2).Value <> "" Then StartN = i: Exit For
                    Next
                    EndN = 0
                    ' Each empty row after a turning point starts a straight line from that point
                    ' (W2, MinN) to the next filled row (W2M, NextN). With 10 at row 3 and 16 at
                    ' row 6, rows 4 and 5 get 12 and 14. The filled rows are then skipped by the
                    ' outer loop. Rows before the first turning point stay empty.
                    For i = StartN + 1 To .Rows.Count - 2
                        If .Rows(i).Cells(2).Value = "" Then
                            W2 = i - 1
                            MinN = .Rows(W2).Cells(2).Value
                            For l = i To .Rows.Count - 2
                                If .Rows(l).Cells(2).Value <> "" Then W2M = l : NextN = .Rows(l).Cells(2).Value : Exit For
                                If l >= .Rows.Count - 1 Then NextN = -999999.9999998 : Exit For
                            Next
                            If NextN = -999999.9999998 Then Exit For
                            For l = W2 + 1 To W2M - 1
                                TmpN = MinN + ((NextN - MinN) / (W2M - W2)) * (l - W2)
                                .Rows(l).Cells(2).Value = TmpN
                            Next
                        End If
                    Next
                End With
            Case "RDF - One-Parameter Algorithm"
                With DataGridView1
                    ' Recursive filter with b(i) = A/(2-A)·b(i-1) + (1-A)/(2-A)·Q(i), starting
                    ' from b(-1) = 0. With A = 0.925 the weights are about 0.860 and 0.0698, so Q0
                    ' = 10 gives b0 ≈ 0.70.
                    A = CDec(PropertyGridEx1.Item(7).Value)
                    If A < 0 Or A = 0 Then Me.Cursor = Cursors.Default : Text = _Text : MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+") : Exit Sub
                    Mi = .Rows(0).Cells(1).Value
                    .Rows(0).Cells(2).Value = ((A / (2 - A)) * 0 + ((1 - A) / (2 - A)) * Mi)
                    For i = 1 To n - 1
                        Mi = .Rows(i).Cells(1).Value
                        Mo = .Rows(i - 1).Cells(2).Value
                        .Rows(i).Cells(2).Value = ((A / (2 - A)) * Mo + ((1 - A) / (2 - A)) * Mi)
                    Next
                    For i = 0 To n - 1
                        ' Multiplying by 1 forces a numeric comparison of the cell values. Any day
                        ' where the filter exceeds the flow is capped at the flow.
                        If .Rows(i).Cells(2).Value * 1 > .Rows(i).Cells(1).Value * 1 Then .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                    Next
                End With
            Case "RDF - Two-Parameter Algorithm"
                With DataGridView1
                    ' Item 8 feeds the weight on yesterday's baseflow and item 9 the weight on
                    ' today's flow: b(i) = a2/(1+a1)·b(i-1) + a1/(1+a1)·Q(i). For example, a2 =
                    ' 0.9 and a1 = 0.1 give weights 0.818 and 0.0909.
                    a2 = CDec(PropertyGridEx1.Item(8).Value)
                    a1 = CDec(PropertyGridEx1.Item(9).Value)
                    If a2 < 0 Or a2 = 0 Or a1 < 0 Or a1 = 0 Then Me.Cursor = Cursors.Default : Text = _Text : MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+") : Exit Sub
                    Mi = .Rows(0).Cells(1).Value
                    .Rows(0).Cells(2).Value = ((a2 / (1 + a1)) * 0 + (a1 / (1 + a1)) * Mi)
                    For i = 1 To n - 1
                        Mi = .Rows(i).Cells(1).Value
                        Mo = .Rows(i - 1).Cells(2).Value
                        .Rows(i).Cells(2).Value = ((a2 / (1 + a1)) * Mo + (a1 / (1 + a1)) * Mi)
                    Next
                    For i = 0 To n - 1
                        If .Rows(i).Cells(2).Value * 1 > .Rows(i).Cells(1).Value * 1 Then .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                    Next
                End With


            Case "RDF - IHACRES"
                With DataGridView1
                    ' b(i) = Cm/(1+KO)·b(i-1) + KO/(1+KO)·(Q(i) + Tau·Q(i-1)), where Pm is the
                    ' previous day's flow. Row 0 uses zero for both the previous baseflow and the
                    ' previous flow.
                    Cm = CDec(PropertyGridEx1.Item(10).Value)
                    KO = CDec(PropertyGridEx1.Item(11).Value)
                    Tau = CDec(PropertyGridEx1.Item(12).Value)
                    If Cm < 0 Or Cm = 0 Or KO < 0 Or KO = 0 Or Tau < 0 Or Tau = 0 Then Me.Cursor = Cursors.Default : Text = _Text : MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+") : Exit Sub
                    MiMm = .Rows(0).Cells(1).Value
                    .Rows(0).Cells(2).Value = (Cm / (1 + KO)) * 0 + KO / (1 + KO) * (MiMm + Tau * 0)
                    For i = 1 To n - 1
                        MiMm = .Rows(i).Cells(1).Value
                        MoMm = .Rows(i - 1).Cells(2).Value
                        Pm = .Rows(i - 1).Cells(1).Value
                        .Rows(i).Cells(2).Value = (Cm / (1 + KO)) * MoMm + KO / (1 + KO) * (MiMm + Tau * Pm)
                    Next
                    For i = 0 To n - 1
                        If .Rows(i).Cells(2).Value * 1 > .Rows(i).Cells(1).Value * 1 Then .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                    Next
                End With

            Case "RDF - BFLOW - Lynie & Holick Algorithm"
                With DataGridView1

                    ' Column 3 holds quickflow here: q(k) = Casec·q(k-1) + (Q(k) -
                    ' Q(k-1))·(1+Casec)/2, starting as q(0) = Q(0)·(1+Casec)/2. With Casec = 0.925
                    ' the flow-change factor is 0.9625.
                    Casec = PropertyGridEx1.Item(13).Value
                    If Casec < 0 Or Casec = 0 Then Me.Cursor = Cursors.Default : Text = _Text : MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+") : Exit Sub
                    QCasec = .Rows(0).Cells(1).Value
                    .Rows(0).Cells(3).Value = (Casec * 0) + (QCasec - 0) * ((1 + Casec) / 2)

                    For k = 1 To n - 1
                        QCasecPre = .Rows(k - 1).Cells(3).Value
                        QCasec = .Rows(k).Cells(1).Value
                        QCasecPreMin = .Rows(k - 1).Cells(1).Value
                        .Rows(k).Cells(3).Value = (Casec * QCasecPre) + (QCasec - QCasecPreMin) * ((1 + Casec) / 2)
                    Next

                    For k = 0 To n - 1
                        ' Non-positive quickflow means the whole flow is baseflow. Otherwise
                        ' baseflow is flow minus quickflow.
                        If .Rows(k).Cells(3).Value <= 0 Then
                            .Rows(k).Cells(2).Value = .Rows(k).Cells(1).Value
                        Else
                            .Rows(k).Cells(2).Value = .Rows(k).Cells(1).Value - .Rows(k).Cells(3).Value
                        End If
                    Next
                End With
            Case "RDF - Champman Algorithm"
                With DataGridView1
                    ' Quickflow again goes to column 3: q(k) = (3C-1)/(3-C)·q(k-1) + 2/(3-C)·(Q(k)
                    ' - C·Q(k-1)). With C = 0.925 the weights are about 0.855 and 0.964.
                    Casec = PropertyGridEx1.Item(14).Value
                    If Casec < 0 Or Casec = 0 Then Me.Cursor = Cursors.Default : Text = _Text : MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+") : Exit Sub
                    QCasec = .Rows(0).Cells(1).Value
                    .Rows(0).Cells(3).Value = ((((3 * Casec) - 1) / (3 - Casec)) * 0) + ((2 / (3 - Casec)) * (QCasec - (Casec * 0)))

                    For k = 1 To n - 1
                        QCasecPre = .Rows(k - 1).Cells(3).Value
                        QCasec = .Rows(k).Cells(1).Value
                        QCasecPreMin = .Rows(k - 1).Cells(1).Value
                        .Rows(k).Cells(3).Value = ((((3 * Casec) - 1) / (3 - Casec)) * QCasecPre) + ((2 / (3 - Casec)) * (QCasec - (Casec * QCasecPreMin)))
                    Next

                    For k = 0 To n - 1
                        ' Where quickflow exceeds total flow or is negative, baseflow is set to total
                        ' flow. Otherwise it is flow minus quickflow.
                        If .Rows(k).Cells(3).Value * 1 > .Rows(k).Cells(1).Value * 1 Or .Rows(k).Cells(3).Value * 1 < 0 Then
                            .Rows(k).Cells(2).Value = .Rows(k).Cells(1).Value
                        Else
                            .Rows(k).Cells(2).Value = .Rows(k).Cells(1).Value - .Rows(k).Cells(3).Value
                        End If
                    Next



                End With


            Case "RDF - Furey & Gupta Algorithm"

                With DataGridView1
                    Du = PropertyGridEx1.Item(15).Value
                    Qo = PropertyGridEx1.Item(16).Value
                    Bq = PropertyGridEx1.Item(17).Value
                    ' Ndel is the delay in rows, one less than the entered value. Because zero is
                    ' rejected below, the entered value must be at least 2.
                    Ndel = PropertyGridEx1.Item(18).Value - 1
                    If Du < 0 Or Du = 0 Or Qo < 0 Or Qo = 0 Or Bq < 0 Or Bq = 0 Or Ndel < 0 Or Ndel = 0 Then Me.Cursor = Cursors.Default : Text = _Text : MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+") : Exit Sub
                    Qif = 0
                    zeroQb = 0
                    zeroQ = 0

                    ' Rows 0 to Ndel have no delayed input, so with both terms starting at zero
                    ' they all come out as zero. They are blanked at the end.
                    .Rows(0).Cells(2).Value = ((1 - Du) * zeroQb) + (Du * (Bq / Qo) * (Qif - zeroQ))
                    For i = 1 To Ndel

                        Qif = 0
                        zeroQb = .Rows(i - 1).Cells(2).Value
                        zeroQ = 0
                        .Rows(i).Cells(2).Value = ((1 - Du) * zeroQb) + (Du * (Bq / Qo) * (Qif - zeroQ))
                    Next
                    For i = Ndel + 1 To n
                        ' b(i) = (1-Du)·b(i-1) + Du·(Bq/Qo)·(Q(i-1-Ndel) - b(i-1-Ndel)). The input
                        ' is the flow and baseflow Ndel+1 rows earlier.
                        Qif = .Rows(i - 1 - Ndel).Cells(1).Value
                        zeroQb = .Rows(i - 1).Cells(2).Value
                        zeroQ = .Rows(i - 1 - Ndel).Cells(2).Value
                        .Rows(i).Cells(2).Value = ((1 - Du) * zeroQb) + (Du * (Bq / Qo) * (Qif - zeroQ))
                    Next

                    For i = 0 To n - 1
                        If .Rows(i).Cells(2).Value * 1 > .Rows(i).Cells(1).Value * 1 Then .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                    Next

                    ' The warm-up rows are cleared in both columns, so they later get no ratio
                    ' and, being empty strings, fail to round and stay empty.
                    For i = 0 To Ndel
                        .Rows(i).Cells(2).Value = ""
                        .Rows(i).Cells(3).Value = ""
                    Next
                End With
            Case "RDF - Eckhardt Algorithm"
                With DataGridView1
                    Alpha = CDec(PropertyGridEx1.Item(19).Value)
                    BFImax = CDec(PropertyGridEx1.Item(20).Value)
                    If Alpha < 0 Or Alpha = 0 Or BFImax < 0 Or BFImax = 0 Then Me.Cursor = Cursors.Default : Text = _Text : MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+") : Exit Sub
                    ' Row 0 treats the previous baseflow Muxb as zero. Each later row feeds the
                    ' row above it back in as Muxb.
                    mux = .Rows(0).Cells(1).Value
                    Muxb = 0
                    ' Eckhardt's filter: Alpha 0.98 and BFI(max) 0.8 give b0 = 0.02*0.8*Q0/0.216 ≈ 0.074 * Q0.
                    .Rows(0).Cells(2).Value = (((1 - BFImax) * Alpha * Muxb) + ((1 - Alpha) * BFImax * mux)) / (1 - (Alpha * BFImax))
                    For i = 1 To n
                        mux = .Rows(i).Cells(1).Value
                        Muxb = .Rows(i - 1).Cells(2).Value
                        .Rows(i).Cells(2).Value = (((1 - BFImax) * Alpha * Muxb) + ((1 - Alpha) * BFImax * mux)) / (1 - (Alpha * BFImax))
                    Next
                    For i = 0 To n - 1
                        If .Rows(i).Cells(2).Value * 1 > .Rows(i).Cells(1).Value * 1 Then .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                    Next
                End With
            Case "Fixed Interval Method"
                With DataGridView1
                    N1 = PropertyGridEx1.Item(5).Value
                    Dim MinL(0 To N1) As Decimal
                    ' Every row of a block of N1 rows gets the block minimum. With N1 = 5, rows
                    ' 0-4 share one value and rows 5-9 the next. The last block ends at the last day,
                    ' which stands in for its missing rows.
                    Q2 = (.Rows.Count - 2) \ N1
                    For Q = 0 To Q2
                        For i = 1 To N1
                            ' MinL(1..N1) holds the block's flows, with row indexes clamped so the
                            ' final partial block reuses the last counted row. MinL(0) then
                            ' becomes their minimum.
                            MinL(i) = .Rows(Math.Min(i - 1 + Q * N1, .Rows.Count - 2)).Cells(1).Value
                        Next
                        MinL(0) = MinL(1)
                        For i = 2 To N1
                            If MinL(i) < MinL(0) Then MinL(0) = MinL(i)
                        Next
                        For i = 1 To N1
                            .Rows(Math.Min(i - 1 + Q * N1, .Rows.Count - 2)).Cells(2).Value = MinL(0)
                        Next
                    Next
                End With
            Case "Sliding Interval Method"
                With DataGridView1
                    ' Rows closer than Q to either end get no window, so their column 2 stays
                    ' empty.
                    Q2 = PropertyGridEx1.Item(6).Value
                    ' Assigning Q2/2 to an Integer rounds half to even. The window runs from i-Q+1
                    ' to i+Q-1, so Q2 = 5 gives Q = 2 and a 3-row window, and Q2 = 6 gives a 5-row
                    ' window. The last window ends at the last day.
                    Q = Q2 / 2
                    For i = 0 + Q To .Rows.Count - 1 - Q
                        MinList = New List(Of Decimal)
                        For l1 = (i - Q) + 1 To (i + Q) - 1
                            MinList.Add(.Rows(l1).Cells(1).Value)
                        Next
                        ' Sorting ascending puts the window minimum at index 0.
                        MinList.Sort()
                        .Rows(i).Cells(2).Value = MinList(0)
                    Next
                End With
            Case "RDF - EWMA"
                With DataGridView1
                    ' Exponential smoothing: b(i) = N2·Q(i) + (1-N2)·b(i-1), with b(-1) = 0. With
                    ' N2 = 0.1 and a flow of 10 on two days, b0 = 1 and b1 = 1.9.
                    N2 = PropertyGridEx1.Item(21).Value
                    If N2 < 0 Or N2 = 0 Then Me.Cursor = Cursors.Default : Text = _Text : MsgBox("Incorect value!", MsgBoxStyle.Critical, "BFI+") : Exit Sub

                    Mo = 0
                    Mn = .Rows(0).Cells(1).Value
                    .Rows(0).Cells(2).Value = (N2 * Mn) + ((1 - N2) * Mo)
                    For i = 1 To n - 1
                        Mn = .Rows(i).Cells(1).Value
                        Mo = .Rows(i - 1).Cells(2).Value
                        .Rows(i).Cells(2).Value = (N2 * Mn) + ((1 - N2) * Mo)
                    Next
                    For i = 0 To n - 1
                        If .Rows(i).Cells(2).Value * 1 > .Rows(i).Cells(1).Value * 1 Then .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                    Next
                End With
        End Select
        '*** Отчистка значений ***
        Text = "BFI+ 3.0 - Results trimming..."
        With DataGridView1
            ' When item 1 is True, every non-empty baseflow is capped at that day's flow,
            ' regardless of method.
            If PropertyGridEx1.Item(1).Value = True Then
                For i = 0 To .Rows.Count - 2
                    If .Rows(i).Cells(2).Value <> "" Then
                        If .Rows(i).Cells(2).Value > .Rows(i).Cells(1).Value Then .Rows(i).Cells(2).Value = .Rows(i).Cells(1).Value
                    End If
                Next
            End If

        End With

        '*** BFI index calculatiing ***
        Text = "BFI+ 3.0 - BFI index calculating..."
        With DataGridView1
            For i = 0 To .Rows.Count - 2
                ' The ratio is written only where flow and baseflow are present and baseflow is
                ' non-zero; 4 over 10 gives 0.4. Other rows keep whatever column 3 already held,
                ' including quickflow from the Lyne & Hollick or Chapman branch.
                If .Rows(i).Cells(1).Value <> "" And .Rows(i).Cells(2).Value <> "" And .Rows(i).Cells(2).Value <> 0 Then
                    .Rows(i).Cells(3).Value = .Rows(i).Cells(2).Value / .Rows(i).Cells(1).Value
                End If
            Next
        End With

        '*** Значения Q(%) и BFI(%) ***
        Text = "BFI+ 3.0 - Results rounding..."
        Dim P As Integer
        P = PropertyGridEx1.Item(2).Value
        With DataGridView1
            For i = 0 To .Rows.Count - 2
                ' Math.Round with P decimals uses round-half-to-even. Cells holding an empty
                ' string fail to convert, so under On Error Resume Next they are left as they are.
                .Rows(i).Cells(2).Value = Math.Round(.Rows(i).Cells(2).Value, P)
                .Rows(i).Cells(3).Value = Math.Round(.Rows(i).Cells(3).Value, P)
            Next
        End With


        '*** Отрисовка графика ***
        Text = "BFI+ 3.0 - Graph drawing..."
        ' Lets the form repaint so the new title shows before the chart is rebuilt.
        Application.DoEvents()
        Chart1.Series(0).Points.Clear()
        Chart1.Series(1).Points.Clear()
        ' The year comes from the combo box text. The loop stops at the first row with a later
        ' year, so rows must be in date order for every day of the year to be drawn.
        Dim iYear As Integer = ToolStripComboBox1.Text
        With DataGridView1
            For i = 0 To .Rows.Count - 1
                Da = .Rows(i).Cells(0).Value
                If Da.Year = iYear Then
                    Qv = .Rows(i).Cells(1).Value
                    O = .Rows(i).Cells(2).Value
                    Chart1.Series(0).Points.AddXY(Da.ToShortDateString, Qv)
                    Chart1.Series(1).Points.AddXY(Da.ToShortDateString, O)
                    ' Resetting both values matters when the next row's cells fail to convert
                    ' under On Error Resume Next. The point then gets zero instead of the previous
                    ' day's numbers.
                    O = 0 : Qv = 0
                ElseIf Da.Year > iYear Then
                    Exit For
                End If
            Next

        End With
        Text = _Text
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves Chart1 as an image file of the type chosen in the dialog.
    ''' </summary>
    Private Sub SaveGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveGraphToolStripMenuItem.Click
        Dim Formats() As ImageFormat = {ImageFormat.Png, ImageFormat.Jpeg, ImageFormat.Bmp}
        SaveFileDialog1.Filter = "PNG Image (*.png)|*.png|JPEG Image (*.jpg)|*.jpg|Bitmap Image (*.bmp)|*.bmp"
        SaveFileDialog1.Title = "Save Graph"
        SaveFileDialog1.FileName = ""
        ' Formats is in the same order as the filter entries and FilterIndex starts at 1. Choosing
        ' the JPEG entry gives index 2, which maps to Formats(1).
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then Chart1.SaveImage(SaveFileDialog1.FileName, Formats(SaveFileDialog1.FilterIndex - 1))
    End Sub

End Class
