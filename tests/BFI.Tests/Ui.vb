Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the tests' steps on one UI thread, where the program's default form instances live, and
''' answers the dialogs the program's code opens, as a user would.
''' </summary>
Public Module Ui

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Answers As New Queue(Of Object)
    Private WithEvents Clock As System.Windows.Forms.Timer

    ''' <summary>
    ''' The text of each message box shown since the last Run began.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>
    ''' The folder of the files the tests make, emptied at the start.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "bfi-tests")

    Sub New()
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        Dim t As New Thread(Sub()
                                For Each a As Action In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
    End Sub

    ''' <summary>
    ''' Runs the steps on the UI thread with a new main window, made as the start makes it, and fails
    ''' when a dialog went unanswered or an answer was left over.
    ''' </summary>
    Public Sub Run(ByVal steps As Action(Of BFI.Form1))
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         Answers.Clear()
                         Messages.Clear()
                         If Clock Is Nothing Then Clock = New System.Windows.Forms.Timer With {.Interval = 50}
                         Clock.Start()
                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                             f.Dispose()
                         Next
                         BFI.My.MyProject.Forms.Form1 = Nothing
                         BFI.My.MyProject.Forms.Form1.Show()
                         Application.DoEvents()
                         steps(BFI.My.MyProject.Forms.Form1)
                         Application.DoEvents()
                         If Messages.Any(Function(m) m.StartsWith("unanswered")) Then Throw New Exception(String.Join(", ", Messages))
                         If Answers.Count > 0 Then Throw New Exception(Answers.Count & " answer(s) not asked for: " & Answers.Peek().ToString)
                     Catch ex As Exception
                         failure = ex
                     Finally
                         Clock.Stop()
                         finished.Set()
                     End Try
                 End Sub)
        finished.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Queues the answers to the next dialogs, in order: a button's text ("Yes", "OK"); a button's
    ''' text after a colon and what is typed in the dialog's input field before it
    ''' ("/tmp/a.txt:Open"); or a step that handles the dialog itself.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray steps() As Object)
        For Each s As Object In steps
            Answers.Enqueue(s)
        Next
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse f.Tag IsNot Nothing Then Continue For
            ' A dialog object may show the same form again, so the mark goes when it hides.
            f.Tag = "answered"
            AddHandler f.VisibleChanged, Sub() If Not f.Visible Then f.Tag = Nothing
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(f)))
            If Answers.Count = 0 Then
                Messages.Add("unanswered dialog: " & f.Text)
                f.Close()
                Continue For
            End If
            Dim answer As Object = Answers.Dequeue()
            If TypeOf answer Is Action(Of Form) Then
                CType(answer, Action(Of Form))(f)
                Continue For
            End If
            Dim parts() As String = CStr(answer).Split(New String() {":"}, StringSplitOptions.None)
            If parts.Length > 1 Then Field(f).Text = String.Join(":", parts, 0, parts.Length - 1)
            Find(Of Button)(f, Function(b) b.Text.Replace("&", "") = parts(parts.Length - 1)).PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' A dialog's input field: an input box's text box, or a file dialog's file name box.
    ''' </summary>
    Private Function Field(ByVal f As Control) As Control
        Dim box As Control = Find(Of ComboBox)(f, Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        Return If(box, Find(Of TextBox)(f, Function(c) True))
    End Function

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal fits As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso fits(CType(c, T)) Then Return CType(c, T)
            Dim inner As T = Find(Of T)(c, fits)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Types a value into the entry shown under that name in a property grid, as a user edits it.
    ''' </summary>
    Public Sub Edit(ByVal grid As PropertyGrid, ByVal label As String, ByVal value As String)
        Dim entry As GridItem = Entries(grid).First(Function(g) g.Label = label)
        Dim args() As Object = {value, Nothing}
        entry.GetType().GetMethod("SetValue").Invoke(entry, args)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The names of the entries a property grid shows.
    ''' </summary>
    Public Function Shown(ByVal grid As PropertyGrid) As List(Of String)
        Return Entries(grid).Where(Function(g) g.GridItemType = GridItemType.Property).Select(Function(g) g.Label).ToList()
    End Function

    ''' <summary>
    ''' Every item a property grid shows, categories and entries, from its root down.
    ''' </summary>
    Private Function Entries(ByVal grid As PropertyGrid) As IEnumerable(Of GridItem)
        Dim root As GridItem = grid.SelectedGridItem
        While root.Parent IsNot Nothing
            root = root.Parent
        End While
        Return Below(root)
    End Function

    Private Function Below(ByVal item As GridItem) As IEnumerable(Of GridItem)
        Return item.GridItems.Cast(Of GridItem).SelectMany(Function(g) {g}.Concat(Below(g)))
    End Function

    ''' <summary>
    ''' Writes an input file: a header line, then a line a day from the first date with each discharge.
    ''' </summary>
    Public Function InputFile(ByVal name As String, ByVal first As Date, ByVal ParamArray discharge() As Decimal) As String
        Dim file As String = Path.Combine(Folder, name)
        Dim lines As New List(Of String) From {"Date" & vbTab & "Discharge"}
        For i As Integer = 0 To discharge.Length - 1
            lines.Add(first.AddDays(i).ToString("yyyy-MM-dd") & vbTab & discharge(i).ToString(Globalization.CultureInfo.InvariantCulture))
        Next
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ''' <summary>
    ''' A discharge series of the given length: a slow wave with a flood every 17 days.
    ''' </summary>
    Public Function Flow(ByVal days As Integer) As Decimal()
        Return Enumerable.Range(0, days).Select(Function(i) CDec(Math.Round(10 + 5 * Math.Sin(i / 5) + If(i Mod 17 = 3, 20, 0), 1))).ToArray()
    End Function
End Module
