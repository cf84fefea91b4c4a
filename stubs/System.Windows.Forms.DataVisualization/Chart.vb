' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono build draws nothing: a chart of bar and
' spline series with point labels, axes and tooltips, drawn with GDI+.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Bar
        Spline
    End Enum

    Public Enum ChartDashStyle
        NotSet
    End Enum

    Public Enum MarkerStyle
        None
        Circle
    End Enum

    Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class TickMark
        Inherits Grid
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property IsEndLabelVisible As Boolean = True
        Public Property ForeColor As Color = Color.Black
    End Class

    Public Class Axis
        Public Property MajorGrid As New Grid
        Public Property MinorGrid As New Grid With {.Enabled = False}
        Public Property MajorTickMark As New TickMark
        Public Property MinorTickMark As New TickMark With {.Enabled = False}
        Public Property LabelStyle As New LabelStyle
        Public Property LineWidth As Integer = 1
        ''' <summary>NaN: taken from the points.</summary>
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double = Double.NaN
        Public Property Title As String = ""
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property BackColor As Color = Color.Empty
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
    End Class

    Public Class DataPoint
        Friend XValue As Double
        Friend YValue As Double
        Public Property Label As String = ""
        Public Property ToolTip As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>Takes the first Y value; text is read as a number of the current culture.</summary>
        Public Function AddXY(ByVal xValue As Object, ByVal ParamArray yValue As Object()) As Integer
            ' A text X value, such as a category name, throws here when converted to a number,
            ' while the library's AddXY keeps the text as the point's axis label.
            Add(New DataPoint With {.XValue = CDbl(xValue), .YValue = CDbl(yValue(0))})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        ''' <summary>
        ''' With no Column member in the enum, a new series defaults to Bar here (the enum's first
        ''' value), while the library's Series defaults to Column.
        ''' </summary>
        Public Property ChartType As SeriesChartType
        Public Property Points As New DataPointCollection
        ''' <summary>
        ''' Only stored: nothing here reads it or binds data, while the library fills the points
        ''' from this member when the chart is bound to a data source.
        ''' </summary>
        Public Property YValueMembers As String = ""
        ''' <summary>#VALY stands for the point's Y value.</summary>
        Public Property ToolTip As String = ""
        Public Property Color As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer = 5
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Series
            Get
                ' A name that matches no series throws InvalidOperationException from First, while
                ' the library's indexer throws ArgumentException.
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Const LabelRoom As Integer = 48
        Private ReadOnly _tips As New ToolTip
        Private ReadOnly _spots As New List(Of KeyValuePair(Of RectangleF, String))
        Private _tip As String

        Public Property ChartAreas As New Collection(Of ChartArea)
        Public Property Series As New SeriesCollection
        Public Property BorderlineWidth As Integer = 1

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        ''' <summary>Draws again with the axes taken anew from the points.</summary>
        Public Sub ResetAutoValues()
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            _spots.Clear()
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            For Each area In ChartAreas
                Dim shown = Series.Where(Function(s) ChartAreas.Count = 1 OrElse s.ChartArea = area.Name).ToList()
                DrawArea(e.Graphics, area, shown)
            Next
        End Sub

        Private Sub DrawArea(ByVal g As Graphics, ByVal area As ChartArea, ByVal shown As List(Of Series))
            Dim points = shown.SelectMany(Function(s) s.Points).ToList()
            Dim bars As Boolean = shown.Count > 0 AndAlso shown(0).ChartType = SeriesChartType.Bar
            ' A bar chart lays its X axis upright and its Y axis across.
            Dim across As Axis = If(bars, area.AxisY, area.AxisX)
            Dim upright As Axis = If(bars, area.AxisX, area.AxisY)
            Dim plot As New RectangleF(8, 8, Width - 16, Height - 16)
            If upright.LabelStyle.Enabled Then plot = New RectangleF(plot.X + LabelRoom, plot.Y, plot.Width - LabelRoom, plot.Height)
            If upright.Title <> "" Then plot = New RectangleF(plot.X + Font.Height, plot.Y, plot.Width - Font.Height, plot.Height)
            If across.LabelStyle.Enabled Then plot.Height -= Font.Height + 4
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Exit Sub
            If Not area.BackColor.IsEmpty Then
                Using brush As New SolidBrush(area.BackColor)
                    g.FillRectangle(brush, plot)
                End Using
            End If

            Dim yMin As Double = Range(area.AxisY.Minimum, Math.Min(0, If(points.Count = 0, 0, points.Min(Function(p) p.YValue))))
            Dim yMax As Double = Range(area.AxisY.Maximum, If(points.Count = 0, 1, points.Max(Function(p) p.YValue)))
            If yMax <= yMin Then yMax = yMin + 1
            Dim yStep As Double = NiceStep(yMax - yMin)
            If Double.IsNaN(area.AxisY.Maximum) Then yMax = Math.Ceiling(yMax / yStep) * yStep
            If Double.IsNaN(area.AxisY.Minimum) Then yMin = Math.Floor(yMin / yStep) * yStep
            Dim xMin As Double = 0, xMax As Double = 1
            If bars Then
                xMax = Math.Max(1, shown.Max(Function(s) s.Points.Count))
            ElseIf points.Count > 0 Then
                xMin = Range(area.AxisX.Minimum, points.Min(Function(p) p.XValue))
                xMax = Range(area.AxisX.Maximum, points.Max(Function(p) p.XValue))
                If xMax <= xMin Then xMax = xMin + 1
            End If

            ' Where a value falls: across the plot for the axis laid across, up it for the upright one.
            Dim acrossMin As Double = If(bars, yMin, xMin), acrossMax As Double = If(bars, yMax, xMax)
            Dim uprightMin As Double = If(bars, xMin, yMin), uprightMax As Double = If(bars, xMax, yMax)
            Dim toX As Func(Of Double, Single) = Function(v) CSng(plot.Left + (v - acrossMin) / (acrossMax - acrossMin) * plot.Width)
            Dim toY As Func(Of Double, Single) = Function(v) CSng(plot.Bottom - (v - uprightMin) / (uprightMax - uprightMin) * plot.Height)

            DrawAxis(g, across, acrossMin, acrossMax, plot, False, toX)
            DrawAxis(g, upright, uprightMin, uprightMax, plot, True, toY)

            For Each s In shown
                Dim color As Color = If(s.Color.IsEmpty, Color.FromArgb(65, 140, 240), s.Color)
                If s.ChartType = SeriesChartType.Bar Then
                    DrawBars(g, s, color, toX, toY)
                Else
                    DrawSpline(g, s, color, toX, toY)
                End If
            Next
        End Sub

        ''' <summary>A round step that cuts the range in about five.</summary>
        Private Shared Function NiceStep(ByVal range As Double) As Double
            Dim unit As Double = Math.Pow(10, Math.Floor(Math.Log10(range / 5)))
            For Each factor As Double In {1, 2, 5}
                If unit * factor >= range / 5 Then Return unit * factor
            Next
            Return unit * 10
        End Function

        Private Shared Function Range(ByVal setting As Double, ByVal fromPoints As Double) As Double
            Return If(Double.IsNaN(setting), fromPoints, setting)
        End Function

        Private Sub DrawAxis(ByVal g As Graphics, ByVal axis As Axis, ByVal min As Double, ByVal max As Double, ByVal plot As RectangleF, ByVal upright As Boolean, ByVal place As Func(Of Double, Single))
            If axis.LineWidth > 0 Then
                Using pen As New Pen(Color.Black, axis.LineWidth)
                    If upright Then g.DrawLine(pen, plot.Left, plot.Top, plot.Left, plot.Bottom) Else g.DrawLine(pen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                End Using
            End If
            If axis.Title <> "" AndAlso upright Then
                Dim state = g.Save()
                g.TranslateTransform(plot.Left - If(axis.LabelStyle.Enabled, LabelRoom, 0) - Font.Height, plot.Top + plot.Height / 2)
                g.RotateTransform(-90)
                TextRenderer.DrawText(g, axis.Title, Font, New Point(-TextRenderer.MeasureText(axis.Title, Font).Width \ 2, 0), ForeColor)
                g.Restore(state)
            ElseIf axis.Title <> "" Then
                TextRenderer.DrawText(g, axis.Title, Font, New Point(CInt(plot.Right) - TextRenderer.MeasureText(axis.Title, Font).Width, CInt(plot.Bottom) - Font.Height), ForeColor)
            End If
            Dim interval As Double = If(Double.IsNaN(axis.Interval) OrElse axis.Interval <= 0, NiceStep(max - min), axis.Interval)
            Dim count As Integer = CInt(Math.Floor((max - min) / interval + 0.000001))
            For i As Integer = 0 To count
                Dim value As Double = min + i * interval
                Dim at As Single = place(value)
                If axis.MajorGrid.Enabled Then
                    If upright Then g.DrawLine(Pens.LightGray, plot.Left, at, plot.Right, at) Else g.DrawLine(Pens.LightGray, at, plot.Top, at, plot.Bottom)
                End If
                If axis.MajorTickMark.Enabled Then
                    If upright Then g.DrawLine(Pens.Black, plot.Left - 4, at, plot.Left, at) Else g.DrawLine(Pens.Black, at, plot.Bottom, at, plot.Bottom + 4)
                End If
                If axis.LabelStyle.Enabled AndAlso (axis.LabelStyle.IsEndLabelVisible OrElse (i > 0 AndAlso i < count)) Then
                    Dim text As String = value.ToString("0.##")
                    Dim size As Size = TextRenderer.MeasureText(text, Font)
                    Dim spot As Point = If(upright, New Point(CInt(plot.Left) - size.Width - 4, CInt(at) - size.Height \ 2), New Point(CInt(at) - size.Width \ 2, CInt(plot.Bottom) + 4))
                    TextRenderer.DrawText(g, text, Font, spot, axis.LabelStyle.ForeColor)
                End If
            Next
        End Sub

        Private Sub DrawBars(ByVal g As Graphics, ByVal s As Series, ByVal color As Color, ByVal toX As Func(Of Double, Single), ByVal toY As Func(Of Double, Single))
            Using brush As New SolidBrush(color)
                For i As Integer = 0 To s.Points.Count - 1
                    Dim p As DataPoint = s.Points(i)
                    ' Every bar series puts point i in the same band, from i + 0.15 to i + 0.85,
                    ' so several bar series overlap, while the library sets them side by side
                    ' within each category.
                    Dim top As Single = toY(i + 0.85), bottom As Single = toY(i + 0.15)
                    Dim zero As Single = toX(0), tip As Single = toX(p.YValue)
                    Dim bar As New RectangleF(Math.Min(zero, tip), top, Math.Abs(tip - zero), bottom - top)
                    g.FillRectangle(brush, bar)
                    If p.Label <> "" Then
                        TextRenderer.DrawText(g, p.Label, Font, New Rectangle(CInt(Math.Min(zero, tip)) + 2, CInt(top), Width, CInt(bottom - top)), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
                    End If
                    Remember(New RectangleF(bar.X, top, Math.Max(bar.Width, 4), bar.Height), s, p)
                Next
            End Using
        End Sub

        Private Sub DrawSpline(ByVal g As Graphics, ByVal s As Series, ByVal color As Color, ByVal toX As Func(Of Double, Single), ByVal toY As Func(Of Double, Single))
            Dim spots = s.Points.Select(Function(p) New PointF(toX(p.XValue), toY(p.YValue))).ToArray()
            Using pen As New Pen(color, s.BorderWidth), brush As New SolidBrush(color)
                If spots.Length > 1 Then g.DrawCurve(pen, spots)
                For i As Integer = 0 To spots.Length - 1
                    Dim size As Single = s.MarkerSize
                    If s.MarkerStyle = MarkerStyle.Circle Then g.FillEllipse(brush, spots(i).X - size / 2, spots(i).Y - size / 2, size, size)
                    If s.Points(i).Label <> "" Then TextRenderer.DrawText(g, s.Points(i).Label, Font, New Point(CInt(spots(i).X), CInt(spots(i).Y) - Font.Height - 2), ForeColor)
                    Remember(New RectangleF(spots(i).X - 5, spots(i).Y - 5, 10, 10), s, s.Points(i))
                Next
            End Using
        End Sub

        Private Sub Remember(ByVal spot As RectangleF, ByVal s As Series, ByVal p As DataPoint)
            Dim tip As String = If(p.ToolTip <> "", p.ToolTip, s.ToolTip)
            ' Only #VALY is expanded, in the current culture's default number format; other
            ' keywords that the library expands, such as #VALX or #SERIESNAME, stay as plain text.
            If tip <> "" Then _spots.Add(New KeyValuePair(Of RectangleF, String)(spot, tip.Replace("#VALY", p.YValue.ToString())))
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim tip As String = _spots.Where(Function(s) s.Key.Contains(e.Location)).Select(Function(s) s.Value).LastOrDefault()
            If tip <> _tip Then
                _tip = tip
                _tips.SetToolTip(Me, tip)
            End If
        End Sub
    End Class

End Namespace
