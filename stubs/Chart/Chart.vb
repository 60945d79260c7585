' Stand-in for the framework's chart control (System.Windows.Forms.DataVisualization.Charting),
' whose Mono build throws NotImplementedException. It holds only the types and members that BFI's
' forms use and draws plainly what it holds: each series' points in order across the chart area,
' an Area series filled and a Line series as a line, the axis titles and a legend. SaveImage writes
' the same drawing to a file. On Windows the project references the framework's chart instead.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum GradientStyle
        None
        TopBottom
    End Enum

    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    Public Enum LegendSeparatorStyle
        None
        ThickGradientLine
    End Enum

    Public Enum SeriesChartType
        Line = 3
        Area = 13
    End Enum

    Public Enum ChartValueType
        Auto
        [Double]
        [Date] = 9
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Solid = 5
    End Enum

    Public Enum StartFromZero
        Auto
        Yes
        No
    End Enum

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private oBorderlineColor As Color = Color.Empty
        Private oBorderlineDashStyle As ChartDashStyle

        Public Sub New()
            Series = New SeriesCollection(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        <Browsable(False)> Public ReadOnly Property ChartAreas() As New Collection(Of ChartArea)
        <Browsable(False)> Public ReadOnly Property Legends() As New Collection(Of Legend)
        <Browsable(False)> Public ReadOnly Property Series() As SeriesCollection

        Public Property BorderlineColor() As Color
            Get
                Return oBorderlineColor
            End Get
            Set(ByVal value As Color)
                oBorderlineColor = value
                Invalidate()
            End Set
        End Property

        Public Property BorderlineDashStyle() As ChartDashStyle
            Get
                Return oBorderlineDashStyle
            End Get
            Set(ByVal value As ChartDashStyle)
                oBorderlineDashStyle = value
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' Writes the chart as it is drawn on screen to an image file.
        ''' </summary>
        Public Sub SaveImage(ByVal imageFileName As String, ByVal format As ImageFormat)
            Using image As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g As Graphics = Graphics.FromImage(image)
                    Draw(g, New Rectangle(0, 0, image.Width, image.Height))
                End Using
                image.Save(imageFileName, format)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Private Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle)
            g.Clear(BackColor)
            If bounds.Width < 60 OrElse bounds.Height < 60 Then Return
            Dim font As Font = Me.Font
            Dim top As Integer = bounds.Top + 4

            ' The legend: one swatch and name a series, in a row across the top.
            If Legends.Count > 0 Then
                Dim x As Single = bounds.Left + 8
                For Each s As Series In Series
                    Using b As New SolidBrush(s.DrawColor)
                        g.FillRectangle(b, x, top + 3, 12, 8)
                    End Using
                    g.DrawString(s.Name, font, Brushes.Black, x + 16, top)
                    x += 28 + g.MeasureString(s.Name, font).Width
                Next
                top += font.Height + 6
            End If

            Dim area As ChartArea = If(ChartAreas.Count > 0, ChartAreas(0), New ChartArea)
            Dim plot As New Rectangle(bounds.Left + font.Height + 50, top + 4, bounds.Width - font.Height - 62, bounds.Bottom - top - 2 * font.Height - 16)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Using b As New SolidBrush(If(area.BackColor.IsEmpty, Color.White, area.BackColor))
                g.FillRectangle(b, plot)
            End Using

            ' The value scale covers every point, from zero unless the axis says otherwise.
            Dim count As Integer = 0
            Dim yMin As Double = Double.MaxValue
            Dim yMax As Double = Double.MinValue
            For Each s As Series In Series
                count = Math.Max(count, s.Points.Count)
                For Each p As DataPoint In s.Points
                    yMin = Math.Min(yMin, p.YValues(0))
                    yMax = Math.Max(yMax, p.YValues(0))
                Next
            Next
            If count > 0 Then
                If area.AxisY.ScaleBreakStyle.StartFromZero <> StartFromZero.No Then yMin = Math.Min(yMin, 0)
                If yMax <= yMin Then yMax = yMin + 1
                Dim stepX As Single = CSng(plot.Width / Math.Max(count - 1, 1))
                For Each s As Series In Series
                    If s.Points.Count = 0 Then Continue For
                    Dim pts(s.Points.Count - 1) As PointF
                    For i As Integer = 0 To s.Points.Count - 1
                        pts(i) = New PointF(plot.Left + i * stepX, CSng(plot.Bottom - (s.Points(i).YValues(0) - yMin) / (yMax - yMin) * plot.Height))
                    Next
                    If s.ChartType = SeriesChartType.Area AndAlso pts.Length > 1 Then
                        Dim poly As New List(Of PointF)(pts)
                        poly.Add(New PointF(pts(pts.Length - 1).X, plot.Bottom))
                        poly.Add(New PointF(pts(0).X, plot.Bottom))
                        Using b As New SolidBrush(s.DrawColor)
                            g.FillPolygon(b, poly.ToArray())
                        End Using
                    ElseIf pts.Length > 1 Then
                        Using p As New Pen(s.DrawColor, Math.Max(s.BorderWidth, 1))
                            g.DrawLines(p, pts)
                        End Using
                    End If
                Next
                g.DrawString(yMax.ToString("G5"), font, Brushes.Black, bounds.Left + font.Height + 2, plot.Top)
                g.DrawString(yMin.ToString("G5"), font, Brushes.Black, bounds.Left + font.Height + 2, plot.Bottom - font.Height)
                Dim first As String = Series(0).Points(0).AxisLabel
                Dim last As String = Series(0).Points(Series(0).Points.Count - 1).AxisLabel
                g.DrawString(first, font, Brushes.Black, plot.Left, plot.Bottom + 2)
                g.DrawString(last, font, Brushes.Black, plot.Right - g.MeasureString(last, font).Width, plot.Bottom + 2)
            End If
            g.DrawRectangle(Pens.Gray, plot)

            ' The axis titles: the X title under the area, the Y title turned beside it.
            Using b As New SolidBrush(area.AxisX.TitleForeColor)
                g.DrawString(area.AxisX.Title, font, b, plot.Left + (plot.Width - g.MeasureString(area.AxisX.Title, font).Width) / 2, bounds.Bottom - font.Height - 4)
            End Using
            Dim state = g.Save()
            g.TranslateTransform(bounds.Left + 2, plot.Top + (plot.Height + g.MeasureString(area.AxisY.Title, font).Width) / 2)
            g.RotateTransform(-90)
            Using b As New SolidBrush(area.AxisY.TitleForeColor)
                g.DrawString(area.AxisY.Title, font, b, 0, 0)
            End Using
            g.Restore(state)

            ' The border is drawn with a solid pen whatever the dash style, whereas the
            ' framework's chart draws it in the chosen dash style.
            If Not oBorderlineColor.IsEmpty AndAlso oBorderlineDashStyle <> ChartDashStyle.NotSet Then
                Using p As New Pen(oBorderlineColor)
                    g.DrawRectangle(p, bounds.Left, bounds.Top, bounds.Width - 1, bounds.Height - 1)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>
    ''' The chart's series; a change to their points redraws the chart.
    ''' </summary>
    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Private ReadOnly oChart As Chart

        Friend Sub New(ByVal Chart As Chart)
            oChart = Chart
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            MyBase.InsertItem(index, item)
            item.Points.Chart = oChart
            oChart.Invalidate()
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name() As String
        Public Property AxisX() As New Axis
        Public Property AxisY() As New Axis
        Public Property BackColor() As Color
        ''' <summary>
        ''' Neither the gradient style nor the secondary color is used when filling, unlike the
        ''' framework's chart, which blends the two colors.
        ''' </summary>
        Public Property BackGradientStyle() As GradientStyle
        Public Property BackSecondaryColor() As Color
    End Class

    Public Class Axis
        Public Property Title() As String = ""
        Public Property TitleForeColor() As Color = Color.Black
        ''' <summary>
        ''' Draw never reads this flag, only ScaleBreakStyle.StartFromZero, whereas in the
        ''' framework's chart this flag sets whether the value axis includes zero.
        ''' </summary>
        Public Property IsStartedFromZero() As Boolean = True
        ''' <summary>
        ''' Grid lines are never drawn in this stub, even when enabled, unlike the framework's
        ''' chart.
        ''' </summary>
        Public Property MajorGrid() As New Grid
        Public Property MinorGrid() As New Grid
        Public Property ScaleBreakStyle() As New AxisScaleBreakStyle
    End Class

    Public Class Grid
        Public Property Enabled() As Boolean
        Public Property LineColor() As Color
    End Class

    Public Class AxisScaleBreakStyle
        Public Property StartFromZero() As StartFromZero
    End Class

    Public Class Legend
        Public Property Name() As String
        Public Property Alignment() As StringAlignment
        Public Property BackColor() As Color
        Public Property BackGradientStyle() As GradientStyle
        Public Property Docking() As Docking
        Public Property Title() As String
        Public Property TitleForeColor() As Color
        Public Property TitleSeparator() As LegendSeparatorStyle
        Public Property TitleSeparatorColor() As Color
    End Class

    Public Class Series
        Public Property Name() As String = ""
        Public Property ChartArea() As String
        Public Property ChartType() As SeriesChartType = SeriesChartType.Line
        Public Property Legend() As String
        Public Property ToolTip() As String
        Public Property XValueType() As ChartValueType
        Public Property YValueType() As ChartValueType
        Public Property BorderWidth() As Integer = 1
        Public Property Color() As Color = Color.Empty
        Public ReadOnly Property Points() As New DataPointCollection

        ''' <summary>
        ''' The series' color, or a plain blue where none is set.
        ''' </summary>
        Friend ReadOnly Property DrawColor() As Color
            Get
                ' Every series without its own color gets this same blue, whereas the framework's
                ' default palette gives each such series the next palette color, starting with
                ' this one.
                Return If(Color.IsEmpty, Drawing.Color.FromArgb(65, 140, 240), Color)
            End Get
        End Property
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Friend Chart As Chart

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            MyBase.InsertItem(index, item)
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub

        ''' <summary>
        ''' Adds a point; the X value is kept as the point's label, the Y value as a number.
        ''' </summary>
        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            ' The X value always becomes a text label here, whereas the framework's AddXY keeps a
            ' number or date as the point's X value.
            Add(New DataPoint With {.AxisLabel = Convert.ToString(xValue), .YValues = New Double() {Convert.ToDouble(yValue)}})
            Return Count - 1
        End Function
    End Class

    Public Class DataPoint
        Public Property AxisLabel() As String
        Public Property YValues() As Double()
    End Class
End Namespace
