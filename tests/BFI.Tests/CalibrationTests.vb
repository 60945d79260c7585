Imports System.Reflection

''' <summary>
''' The Parameters Calibration window on a two-year file opened in the main window.
''' </summary>
Public Class CalibrationTests

    ''' <summary>
    ''' Four hundred days of the synthetic flow from 1 December 2001 cover 31 days of 2001, all 365
    ''' of 2002 and 4 of 2003, which is why the year list holds three years. The wave never dips
    ''' below 10 − 5, so every discharge is at least 5.
    ''' </summary>
    Private Shared ReadOnly Days() As Decimal = Ui.Flow(400)

    ''' <summary>
    ''' The days of 2002, the year the tests pick second in step one.
    ''' </summary>
    Private Shared ReadOnly Year2002() As Decimal = Days.Skip(31).Take(365).ToArray()

    ''' <summary>
    ''' Opens a file from 1 December 2001 to 4 January 2003 and the calibration window on it.
    ''' </summary>
    Private Shared Function Open(ByVal f As BFI.Form1) As BFI.Calibration
        ' The answer is queued before the click because the file dialog is modal: the helper's
        ' timer types the path and presses Open while the menu click is still running. The toolbar
        ' button then opens the calibration window, which is read back as the project's default
        ' instance.
        Ui.Answer(Ui.InputFile("calibration.txt", #12/1/2001#, Days) & ":Open")
        f.OpenDataToolStripMenuItem.PerformClick()
        f.ToolStripButton11.PerformClick()
        Return BFI.My.MyProject.Forms.Calibration
    End Function

    ''' <summary>
    ''' Each method with working parameters, typed in its boxes.
    ''' </summary>
    Private Shared ReadOnly Methods As New Dictionary(Of String, String()) From {
        {"Local minimum method", {"TextBox1", "5", "TextBox3", "0.9"}}, {"Fixed interval method", {"TextBox4", "7"}},
        {"Sliding interval method", {"TextBox5", "5"}}, {"RDF - One Parameter Algorithm", {"TextBox2", "0.925"}},
        {"RDF - Two-Parameter Algorithm", {"TextBox13", "0.925", "TextBox12", "0.075"}},
        {"RDF - IHACRES", {"TextBox14", "0.925", "TextBox15", "0.075", "TextBox6", "0.5"}},
        {"RDF - BFOW - Lynie & Holick Algorithm", {"TextBox7", "0.925"}}, {"RDF - Chapman Algorithm", {"TextBox8", "0.925"}},
        {"RDF - Furey & Gupta Filter", {"TextBox16", "0.1", "TextBox17", "1", "TextBox19", "0.5", "TextBox18", "3"}},
        {"RDF - Eckhardt Filter", {"TextBox20", "0.98", "TextBox9", "0.8"}}, {"RDF - EWMA", {"TextBox10", "0.1"}}}

    ''' <summary>
    ''' Searches all nested controls depth first, so boxes on any tab page are found; it returns
    ''' Nothing when no text box has that name.
    ''' </summary>
    Private Shared Function Box(ByVal c As BFI.Calibration, ByVal name As String) As TextBox
        Return Ui.Find(Of TextBox)(c, Function(t) t.Name = name)
    End Function

    ''' <summary>
    ''' The OK answer dismisses the message box, and the helper records its text. The assertion
    ''' checks the wording and that exactly one message appeared. It also checks that no calibration
    ''' window reached the open forms.
    ''' </summary>
    <Fact> Sub WithoutDataItSaysSoAndOpensNothing()
        Ui.Run(Sub(f)
                   Ui.Answer("OK")
                   f.ParameterCalibrationToolStripMenuItem.PerformClick()
                   Assert.Equal({"No data for calibrations."}, Ui.Messages.ToArray())
                   Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(o) TypeOf o Is BFI.Calibration)
               End Sub)
    End Sub

    ''' <summary>
    ''' Selecting index 1 picks 2002. The grid holds its 365 days and one row more, and each
    ''' discharge is plotted on the first chart. The minimum and maximum appear as plain decimal
    ''' strings of the input. The mean appears with three decimals and at least one integer digit.
    ''' </summary>
    <Fact> Sub YearOverviewShowsTheYearsDischargeAndFigures()
        Ui.Run(Sub(f)
                   Dim c As BFI.Calibration = Open(f)
                   Assert.Equal({"2001", "2002", "2003"}, c.ListBox1.Items.Cast(Of String).ToArray())
                   c.ListBox1.SelectedIndex = 1
                   Assert.Equal(Year2002.Length + 1, c.DataGridView1.Rows.Count)
                   Assert.Equal(Year2002.Select(Function(q) CDbl(q)), c.Chart1.Series(0).Points.Select(Function(p) p.YValues(0)))
                   Assert.Equal(Year2002.Min().ToString, c.TextBox23.Text)
                   Assert.Equal(Year2002.Max().ToString, c.TextBox21.Text)
                   Assert.Equal(Format(Year2002.Average(), "###0.000"), c.TextBox22.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' The local minimum's first box starts at 5, and the second button moves to the calculation
    ''' tab. Each method's parameter tab must sit at the same position as the method sits in the
    ''' dictionary, so the dictionary must keep the list's order.
    ''' </summary>
    <Fact> Sub CalculateFillsBaseflowAndChartForEveryMethod()
        Ui.Run(Sub(f)
                   Dim c As BFI.Calibration = Open(f)
                   Assert.Equal("5", c.TextBox1.Text)
                   c.ListBox1.SelectedIndex = 1
                   c.Button2.PerformClick()
                   Assert.Equal(1, c.TabControl1.SelectedIndex)
                   For Each method In Methods
                       c.ListBox2.SelectedItem = method.Key
                       Assert.Equal(Array.IndexOf(Methods.Keys.ToArray(), method.Key), c.TabControl2.SelectedIndex)
                       For p As Integer = 0 To method.Value.Length - 1 Step 2
                           ' Parameters come in pairs of box name and text, hence the step of two.
                           Box(c, method.Value(p)).Text = method.Value(p + 1)
                       Next
                       ' Clearing the baseflow series first makes the count below depend on this
                       ' method alone, not on points left by the previous one.
                       c.Chart2.Series(1).Points.Clear()
                       ' Enter in a parameter box calculates, as the button does.
                       Dim enter As New KeyEventArgs(Keys.Enter)
                       ' OnKeyDown is protected, so it is fetched by reflection from Control and
                       ' invoked on the method's first parameter box with an Enter key.
                       GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Box(c, method.Value.FirstOrDefault()), {enter})
                       If method.Value.Length = 0 Then c.Button7.PerformClick()
                       ' Methods may leave some rows blank, so more than 300 of 365 is the pass
                       ' mark. The chart, however, must hold one baseflow point per day.
                       Dim filled As Integer = Enumerable.Range(0, 365).Count(Function(r) CStr(c.DataGridView1.Rows(r).Cells(2).Value) <> "")
                       Assert.True(filled > 300, method.Key & " filled " & filled)
                       Assert.Equal(365, c.Chart2.Series(1).Points.Count)
                       For r As Integer = 0 To 364
                           Dim b As String = CStr(c.DataGridView1.Rows(r).Cells(2).Value)
                           ' Only the local minimum's interpolation, which is not trimmed here, may pass the discharge.
                           If b <> "" Then Assert.True(CDec(b) > 0 And (CDec(b) <= Year2002(r) Or method.Key = "Local minimum method"), method.Key & " row " & r & ": " & b)
                       Next
                   Next
                   ' The sliding interval gives each day the minimum of the 5 days around it.
                   c.ListBox2.SelectedItem = "Sliding interval method"
                   ' This uses the 5 typed into the sliding box in the loop above. Only rows 2 to
                   ' 362 are compared, because rows 0, 1, 363 and 364 lack two neighbours on one
                   ' side. For row 2, the window is days 0 to 4 of 2002.
                   c.Button7.PerformClick()
                   Assert.Equal(Enumerable.Range(2, 361).Select(Function(r) Year2002.Skip(r - 2).Take(5).Min()), Enumerable.Range(2, 361).Select(Function(r) CDec(c.DataGridView1.Rows(r).Cells(2).Value)))

                   ' The first minimum, 10, is kept when 0.9 times it is below the next one, 10.5.
                   For r As Integer = 0 To 6
                       ' Rows 0 to 6 get 12, 10, 11, 13, 14, 15 and 10.5. The 5-day blocks then
                       ' find 10 at row 1 and, with 2002's higher values after it, 10.5 at row 6.
                       c.DataGridView1.Rows(r).Cells(1).Value = MainWindowTests.FirstKept(r)
                   Next
                   c.ListBox2.SelectedItem = "Local minimum method"
                   ' The first boxes still hold interval 5 and factor 0.9. The 0.5 rise from 10 to
                   ' 10.5 is spread over five rows, 0.1 a row.
                   c.Button7.PerformClick()
                   Assert.Equal({10D, 10.1D, 10.2D, 10.3D, 10.4D, 10.5D}, Enumerable.Range(1, 6).Select(Function(r) CDec(c.DataGridView1.Rows(r).Cells(2).Value)))
               End Sub)
    End Sub

    ''' <summary>
    ''' The calculation tab is opened without choosing a year. EWMA's zero factor raises the
    ''' message, and so does the fixed interval's non-numeric text.
    ''' </summary>
    <Fact> Sub ZeroParameterGivesItsMessageAndDrawsNothing()
        Ui.Run(Sub(f)
                   Dim c As BFI.Calibration = Open(f)
                   c.Button2.PerformClick()
                   c.ListBox2.SelectedItem = "RDF - EWMA"
                   c.TextBox10.Text = "0"
                   ' Each OK is queued just before its click, because every message box takes one
                   ' answer and a leftover answer fails the run.
                   Ui.Answer("OK")
                   c.Button7.PerformClick()
                   ' So does an interval that is not a number.
                   c.ListBox2.SelectedItem = "Fixed interval method"
                   c.TextBox4.Text = "x"
                   Ui.Answer("OK")
                   c.Button7.PerformClick()
                   Assert.Equal({"Incorect value!", "Incorect value!"}, Ui.Messages.ToArray())
                   ' Neither calculation puts a point on the second chart or changes the window's
                   ' title.
                   Assert.Equal(0, c.Chart2.Series(0).Points.Count)
                   Assert.Equal("Parameters Calibration", c.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Calculating with k = 0.9 and accepting writes 0.9 into the main grid's entry at index 7.
    ''' </summary>
    <Fact> Sub AcceptWritesParametersThatTheMainRunUses()
        Ui.Run(Sub(f)
                   Dim c As BFI.Calibration = Open(f)
                   c.Button2.PerformClick()
                   c.ListBox2.SelectedItem = "RDF - One Parameter Algorithm"
                   c.TextBox2.Text = "0.9"
                   c.Button7.PerformClick()
                   c.Button8.PerformClick()
                   Assert.Equal(0.9, f.PropertyGridEx1.Item(7).Value)
                   ' The next button returns to the first tab. After the calculation tab is
                   ' reopened, the following button hides the window. The toolbar shows it again,
                   ' it is read anew from the default instance, and its first button hides it too.
                   c.Button9.PerformClick()
                   Assert.Equal(0, c.TabControl1.SelectedIndex)
                   c.Button2.PerformClick()
                   c.Button10.PerformClick()
                   Assert.False(c.Visible)
                   f.ToolStripButton11.PerformClick()
                   c = BFI.My.MyProject.Forms.Calibration
                   c.Button1.PerformClick()
                   Assert.False(c.Visible)

                   Ui.Edit(f.PropertyGridEx1, "Filter", "RDF - One-Parameter Algorithm")
                   ' The main run uses the accepted k. The first day's discharge is 10, so the
                   ' baseflow is 10 × 0.1 / 1.1 ≈ 0.909, stored as 0.91.
                   f.RunToolStripMenuItem.PerformClick()
                   ' The first day's baseflow is (1 - k) / (2 - k) of its discharge.
                   Assert.Equal(Math.Round(Days(0) * 0.1D / 1.1D, 2), f.DataGridView1.Rows(0).Cells(2).Value)
               End Sub)
    End Sub
End Class
