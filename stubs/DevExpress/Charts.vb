' A plain stand-in for the DevExpress controls that the forms use, built on Windows Forms: only the
' types and members that the program calls. This file holds the chart control: line and pie series
' drawn from their points with GDI+, with titles, legend, axis labels and point labels; animation
' settings are kept and do nothing.

Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D
Imports System.Text.RegularExpressions
Imports DevExpress.Utils

Namespace DevExpress.XtraCharts

    Public Enum ViewType
        Line
        Pie
    End Enum

    ''' <summary>In the order of System.Drawing.Drawing2D.DashStyle, which draws the lines.</summary>
    Public Enum DashStyle
        Solid
        Dash
        Dot
        DashDot
    End Enum

    Public Enum MarkerKind
        Diamond
        Triangle
        Pentagon
        Plus
    End Enum

    Public Enum ChartAnimationMode
        OnLoad
        OnDataChanged
        Manual
    End Enum

    Public Enum PointAnimationOrder
        Normal
        Straight
    End Enum

    Public Enum DateTimeMeasureUnit
        Day
    End Enum

    Public Enum DateTimeGridAlignment
        Week
    End Enum

    Public Enum SortingMode
        None
        Ascending
    End Enum

    Public Enum SeriesPointKey
        Argument
    End Enum

    Public Enum PieSeriesLabelPosition
        TwoColumns
    End Enum

    Public Enum ResolveOverlappingMode
        None
        [Default]
    End Enum

    Public Enum PieExplodeMode
        None
        All
    End Enum

    Public Enum PieSweepDirection
        Clockwise
    End Enum

    ''' <summary>A point: its argument (text or date) and its value.</summary>
    Public Class SeriesPoint
        Public Sub New(argument As Object, ParamArray values As Double())
            Me.Argument = argument
            Me.Values = values
        End Sub

        Public ReadOnly Property Argument As Object
        Public ReadOnly Property Values As Double()

        Friend ReadOnly Property Value As Double
            Get
                Return If(Values.Length = 0, 0, Values(0))
            End Get
        End Property
    End Class

    Public Class SeriesPointCollection
        Inherits Collection(Of SeriesPoint)

        Private ReadOnly _series As Series

        Friend Sub New(series As Series)
            _series = series
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SeriesPoint)
            MyBase.InsertItem(index, item)
            _series.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _series.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _series.Changed()
        End Sub
    End Class

    Public MustInherit Class SeriesAnimation
        Public Property PointOrder As PointAnimationOrder
        Public Property Enabled As Boolean
    End Class

    Public Class XYMarkerSlideAnimation
        Inherits SeriesAnimation
    End Class

    Public Class PieFlyInAnimation
        Inherits SeriesAnimation
    End Class

    Public MustInherit Class SeriesViewBase
    End Class

    Public Class MarkerOptions
        Public Property Kind As MarkerKind
        Public Property Size As Integer = 8
    End Class

    Public Class ChartLineStyle
        Public Property DashStyle As DashStyle
    End Class

    Public Class LineSeriesView
        Inherits SeriesViewBase

        Public ReadOnly Property LineMarkerOptions As New MarkerOptions
        Public ReadOnly Property LineStyle As New ChartLineStyle
        Public Property MarkerVisibility As DefaultBoolean
        Public Property SeriesPointAnimation As SeriesAnimation
    End Class

    Public Class PieSeriesView
        Inherits SeriesViewBase

        Public ReadOnly Property ExplodedPoints As New List(Of SeriesPoint)
        Public Property ExplodedDistancePercentage As Double = 10
        Public Property ExplodeMode As PieExplodeMode
        Public Property SweepDirection As PieSweepDirection
        Public Property Animation As SeriesAnimation
    End Class

    Public Class SeriesLabelBase
        Public Property TextPattern As String = ""
        Public Property Font As Font
    End Class

    Public Class PieSeriesLabel
        Inherits SeriesLabelBase

        Public Property Position As PieSeriesLabelPosition
        Public Property ResolveOverlappingMode As ResolveOverlappingMode
        Public Property ResolveOverlappingMinIndent As Integer
    End Class

    ''' <summary>A named set of points drawn as a line or as a pie.</summary>
    Public Class Series
        Friend Chart As ChartControl

        Public Sub New(name As String, viewType As ViewType)
            Me.Name = name
            Points = New SeriesPointCollection(Me)
            If viewType = ViewType.Pie Then
                View = New PieSeriesView()
                Label = New PieSeriesLabel()
            Else
                View = New LineSeriesView()
                Label = New SeriesLabelBase()
            End If
        End Sub

        Public Property Name As String
        Public ReadOnly Property Points As SeriesPointCollection
        Public ReadOnly Property View As SeriesViewBase
        Public ReadOnly Property Label As SeriesLabelBase
        Public Property CrosshairLabelPattern As String = ""
        Public Property SeriesPointsSorting As SortingMode
        Public Property SeriesPointsSortingKey As SeriesPointKey
        Public Property LabelsVisibility As DefaultBoolean

        Friend Sub Changed()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub

        ''' <summary>The points in the order they are drawn.</summary>
        Friend Function SortedPoints() As List(Of SeriesPoint)
            Dim key As Func(Of SeriesPoint, Object) = Function(p) If(SeriesPointsSortingKey = SeriesPointKey.Argument, p.Argument, CObj(p.Value))
            Select Case SeriesPointsSorting
                Case SortingMode.Ascending
                    Return Points.OrderBy(key, Comparer(Of Object).Default).ToList()
            End Select
            Return Points.ToList()
        End Function

        Friend Function Format(pattern As String, point As SeriesPoint) As String
            Return Patterns.Fill(pattern, Name, point)
        End Function
    End Class

    Friend Module Patterns
        ''' <summary>Fills a pattern such as "{A:dd MMM yy} : {V:n2}" with the argument (A), value (V) and
        ''' series name (S).</summary>
        Public Function Fill(pattern As String, seriesName As String, point As SeriesPoint) As String
            ' Only {A}, {V} and {S} are replaced; any other placeholder that DevExpress patterns
            ' accept, such as {VP} for a pie share, stays in the text as written.
            Return Regex.Replace(pattern, "\{([ASV])(?::([^}]*))?\}",
                Function(m)
                    Dim value As Object = If(m.Groups(1).Value = "A", point.Argument, If(m.Groups(1).Value = "V", CObj(point.Value), seriesName))
                    Dim formattable = TryCast(value, IFormattable)
                    If m.Groups(2).Success AndAlso formattable IsNot Nothing Then Return formattable.ToString(m.Groups(2).Value, Nothing)
                    Return Convert.ToString(value)
                End Function)
        End Function
    End Module

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Private ReadOnly _chart As ChartControl

        Friend Sub New(chart As ChartControl)
            _chart = chart
        End Sub

        ''' <summary>
        ''' There is no ClearItems override, so Series.Clear() neither detaches the series from the
        ''' chart nor repaints it, unlike DevExpress, which redraws the chart when its series are
        ''' cleared.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            MyBase.InsertItem(index, item)
            item.Chart = _chart
            _chart.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Chart = Nothing
            MyBase.RemoveItem(index)
            _chart.Invalidate()
        End Sub
    End Class

    Public Class ChartTitle
        Public Property Text As String = ""
        Public Property Visibility As DefaultBoolean
    End Class

    Public Class ChartLegend
        Public Property Visibility As DefaultBoolean
        Public Property Font As Font
    End Class

    Public Class ChartBorderOptions
        Public Property Visibility As DefaultBoolean
    End Class

    Public Class AxisLabel
        Public Property TextPattern As String = ""
    End Class

    Public Class AxisTitle
        Public Property Text As String = ""
        Public Property Visibility As DefaultBoolean
    End Class

    Public Class DateTimeScaleOptions
        ''' <summary>
        ''' Both settings are ignored: dated points are placed by their exact ticks and are not
        ''' grouped per day as DevExpress does with MeasureUnit Day.
        ''' </summary>
        Public Property MeasureUnit As DateTimeMeasureUnit
        Public Property GridAlignment As DateTimeGridAlignment
    End Class

    Public MustInherit Class AxisBase
        Public ReadOnly Property Label As New AxisLabel
        ''' <summary>
        ''' Axis titles are never drawn by this stub, whatever their Text or Visibility, unlike
        ''' DevExpress, which shows a title whose Visibility is True.
        ''' </summary>
        Public ReadOnly Property Title As New AxisTitle
        Public ReadOnly Property DateTimeScaleOptions As New DateTimeScaleOptions
    End Class

    Public Class AxisX
        Inherits AxisBase
    End Class

    Public Class AxisY
        Inherits AxisBase
    End Class

    Public MustInherit Class Diagram
    End Class

    ''' <summary>The diagram of pie series; Dimension is how many pies stand in a row.</summary>
    Public Class SimpleDiagram
        Inherits Diagram

        Public Property Dimension As Integer = 3
    End Class

    Public Class XYDiagram2D
        Inherits Diagram

        ''' <summary>
        ''' Kept and never read: this stub has no zooming, while DevExpress lets the user zoom the
        ''' argument axis when this is True.
        ''' </summary>
        Public Property EnableAxisXZooming As Boolean
    End Class

    ''' <summary>The diagram of line series: an argument axis (dates or categories) and a value axis.</summary>
    Public Class XYDiagram
        Inherits XYDiagram2D

        Public ReadOnly Property AxisX As New AxisX
        Public ReadOnly Property AxisY As New AxisY
    End Class

    ''' <summary>Draws its series: pies when the first series added was a pie, lines otherwise.</summary>
    Public Class ChartControl
        Inherits Control

        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(79, 129, 189), Color.FromArgb(192, 80, 77), Color.FromArgb(155, 187, 89),
            Color.FromArgb(128, 100, 162), Color.FromArgb(75, 172, 198), Color.FromArgb(247, 150, 70), Color.FromArgb(44, 77, 117), Color.FromArgb(119, 44, 42)}
        Private _diagram As Diagram
        Private ReadOnly _hotSpots As New List(Of Tuple(Of PointF, Series, SeriesPoint))
        Private ReadOnly _tip As New ToolTip()
        Private _tipText As String

        Public Sub New()
            Series = New SeriesCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Titles As New List(Of ChartTitle)
        Public ReadOnly Property Legend As New ChartLegend
        Public ReadOnly Property BorderOptions As New ChartBorderOptions
        Public Property AnimationStartMode As ChartAnimationMode

        ''' <summary>Made from the first series added: a SimpleDiagram for pies, an XYDiagram otherwise.</summary>
        Public ReadOnly Property Diagram As Diagram
            Get
                ' Once made, the diagram stays even if every series is removed and series of the
                ' other kind are added later, so lines added after pies would fail the cast in
                ' DrawLines.
                If _diagram Is Nothing AndAlso Series.Count > 0 Then
                    _diagram = If(TypeOf Series(0).View Is PieSeriesView, CType(New SimpleDiagram(), Diagram), New XYDiagram())
                End If
                Return _diagram
            End Get
        End Property

        Public Sub Animate()
            Invalidate()
        End Sub

        Public Sub RefreshData()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            _hotSpots.Clear()
            Dim area = Rectangle.Inflate(ClientRectangle, -8, -8)
            For Each title In Titles.Where(Function(t) t.Visibility <> DefaultBoolean.False AndAlso t.Text <> "")
                Using titleFont As New Font(Font.FontFamily, Font.Size * 1.5F, FontStyle.Bold)
                    TextRenderer.DrawText(g, title.Text, titleFont, New Rectangle(area.X, area.Y, area.Width, titleFont.Height), ForeColor, TextFormatFlags.HorizontalCenter)
                    area = Rectangle.FromLTRB(area.Left, area.Top + titleFont.Height + 4, area.Right, area.Bottom)
                End Using
            Next
            Dim pies = TypeOf Diagram Is SimpleDiagram
            If Legend.Visibility <> DefaultBoolean.False Then area = DrawLegend(g, area, pies)
            If area.Width < 20 OrElse area.Height < 20 OrElse Diagram Is Nothing Then Return
            If pies Then DrawPies(g, area) Else DrawLines(g, area)
            If BorderOptions.Visibility <> DefaultBoolean.False Then ControlPaint.DrawBorder(g, ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
        End Sub

        ''' <summary>Series names for lines, point arguments for pies, down the right side.</summary>
        Private Function DrawLegend(g As Graphics, area As Rectangle, pies As Boolean) As Rectangle
            Dim entries As New List(Of Tuple(Of String, Color))
            If pies Then
                For Each line In Series
                    Dim points = line.SortedPoints()
                    For i = 0 To points.Count - 1
                        entries.Add(Tuple.Create(Convert.ToString(points(i).Argument), Palette(i Mod Palette.Length)))
                    Next
                Next
            Else
                For i = 0 To Series.Count - 1
                    entries.Add(Tuple.Create(Series(i).Name, Palette(i Mod Palette.Length)))
                Next
            End If
            If entries.Count = 0 Then Return area
            Dim font = If(Legend.Font, Me.Font)
            Dim width = entries.Max(Function(en) TextRenderer.MeasureText(en.Item1, font).Width) + font.Height + 12
            Dim y = area.Top
            For Each entry In entries
                Using brush As New SolidBrush(entry.Item2)
                    g.FillRectangle(brush, area.Right - width + 4, y + 3, font.Height - 6, font.Height - 6)
                End Using
                TextRenderer.DrawText(g, entry.Item1, font, New Point(area.Right - width + font.Height, y), ForeColor)
                y += font.Height + 2
            Next
            Return Rectangle.FromLTRB(area.Left, area.Top, area.Right - width, area.Bottom)
        End Function

        Private Sub DrawPies(g As Graphics, area As Rectangle)
            Dim perRow = Math.Max(1, CType(Diagram, SimpleDiagram).Dimension)
            Dim columns = Math.Min(perRow, Math.Max(1, Series.Count)), rows = (Series.Count + perRow - 1) \ perRow
            For s = 0 To Series.Count - 1
                Dim cell As New Rectangle(area.X + (s Mod perRow) * area.Width \ columns, area.Y + (s \ perRow) * area.Height \ Math.Max(1, rows), area.Width \ columns, area.Height \ Math.Max(1, rows))
                DrawPie(g, Series(s), cell)
            Next
        End Sub

        Private Sub DrawPie(g As Graphics, pie As Series, cell As Rectangle)
            Dim view = TryCast(pie.View, PieSeriesView)
            Dim points = pie.SortedPoints().Where(Function(p) p.Value > 0).ToList()
            Dim total = points.Sum(Function(p) p.Value)
            If view Is Nothing OrElse total <= 0 Then Return
            Dim font = If(pie.Label.Font, Me.Font)
            Dim labels = points.Select(Function(p) If(pie.LabelsVisibility = DefaultBoolean.True, pie.Format(If(pie.Label.TextPattern = "", "{A}", pie.Label.TextPattern), p), "")).ToList()
            Dim labelWidth = labels.Max(Function(t) If(t = "", 0, TextRenderer.MeasureText(t, font).Width))
            Dim explode = view.ExplodedDistancePercentage / 100
            Dim radius = Math.Max(5, Math.Min((cell.Width - 2 * labelWidth - 32) / 2, cell.Height / 2 - font.Height) / (1 + explode))
            Dim center As New PointF(cell.X + cell.Width / 2.0F, cell.Y + cell.Height / 2.0F)
            Dim start As Double = -90
            For i = 0 To points.Count - 1
                Dim sweep = 360 * points(i).Value / total
                Dim middle = (start + sweep / 2) * Math.PI / 180
                Dim apart = If(view.ExplodeMode = PieExplodeMode.All OrElse view.ExplodedPoints.Contains(points(i)), radius * explode, 0)
                Dim x = center.X + Math.Cos(middle) * apart, y = center.Y + Math.Sin(middle) * apart
                Using brush As New SolidBrush(Palette(i Mod Palette.Length))
                    g.FillPie(brush, CSng(x - radius), CSng(y - radius), CSng(2 * radius), CSng(2 * radius), CSng(start), CSng(sweep))
                End Using
                _hotSpots.Add(Tuple.Create(New PointF(CSng(x + Math.Cos(middle) * radius / 2), CSng(y + Math.Sin(middle) * radius / 2)), pie, points(i)))
                If labels(i) <> "" Then
                    Dim edge As New PointF(CSng(x + Math.Cos(middle) * radius), CSng(y + Math.Sin(middle) * radius))
                    Dim size = TextRenderer.MeasureText(labels(i), font)
                    ' Each label goes to the left or right edge of the cell, level with its
                    ' slice's edge; ResolveOverlappingMode and its indent are ignored, so labels
                    ' of thin neighbouring slices can overlap, unlike DevExpress with Default.
                    Dim left = If(Math.Cos(middle) < 0, cell.Left + 4, cell.Right - 4 - size.Width)
                    Dim top = CInt(edge.Y - size.Height / 2)
                    g.DrawLine(Pens.Gray, edge, New PointF(If(Math.Cos(middle) < 0, left + size.Width, left), top + size.Height / 2.0F))
                    TextRenderer.DrawText(g, labels(i), font, New Point(left, top), ForeColor)
                End If
                start += sweep
            Next
        End Sub

        Private Sub DrawLines(g As Graphics, area As Rectangle)
            Dim diagram = CType(Me.Diagram, XYDiagram)
            Dim all = Series.SelectMany(Function(s) s.Points).ToList()
            Dim dates = all.Count > 0 AndAlso all.All(Function(p) TypeOf p.Argument Is Date)
            Dim categories = all.Select(Function(p) Convert.ToString(p.Argument)).Distinct().ToList()
            Dim place As Func(Of SeriesPoint, Double) = Function(p) If(dates, CDate(p.Argument).Ticks, categories.IndexOf(Convert.ToString(p.Argument)))
            Dim xMin = If(all.Count = 0, 0, all.Min(place)), xMax = If(all.Count = 0, 1, all.Max(place))
            If xMax <= xMin Then xMax = xMin + If(dates, TimeSpan.TicksPerDay, 1)
            Dim yMin = Math.Min(0, If(all.Count = 0, 0, all.Min(Function(p) p.Value))), yMax = If(all.Count = 0, 1, all.Max(Function(p) p.Value))
            If yMax <= yMin Then yMax = yMin + 1
            Dim stepY = NiceStep((yMax - yMin) / 5)
            yMin = Math.Floor(yMin / stepY) * stepY : yMax = Math.Ceiling(yMax / stepY) * stepY
            Dim yPattern = If(diagram.AxisY.Label.TextPattern = "", "{V}", diagram.AxisY.Label.TextPattern)
            Dim ticks As New List(Of Double)
            For v = yMin To yMax + stepY / 2 Step stepY
                ticks.Add(v)
            Next
            Dim yLabel As Func(Of Double, String) = Function(v) Patterns.Fill(yPattern, "", New SeriesPoint("", v))
            Dim left = area.Left + ticks.Max(Function(v) TextRenderer.MeasureText(yLabel(v), Font).Width) + 6
            Dim plot = Rectangle.FromLTRB(left, area.Top + Font.Height \ 2, area.Right - 8, area.Bottom - Font.Height - 6)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim toX As Func(Of Double, Single) = Function(x) CSng(plot.Left + (x - xMin) / (xMax - xMin) * plot.Width)
            Dim toY As Func(Of Double, Single) = Function(v) CSng(plot.Bottom - (v - yMin) / (yMax - yMin) * plot.Height)
            For Each v In ticks
                g.DrawLine(Pens.Gainsboro, plot.Left, toY(v), plot.Right, toY(v))
                Dim text = yLabel(v), size = TextRenderer.MeasureText(text, Font)
                TextRenderer.DrawText(g, text, Font, New Point(plot.Left - size.Width - 4, CInt(toY(v) - size.Height / 2)), ForeColor)
            Next
            g.DrawLine(Pens.Gray, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            g.DrawLine(Pens.Gray, plot.Left, plot.Top, plot.Left, plot.Bottom)
            DrawArguments(g, diagram.AxisX, plot, dates, categories, xMin, xMax, toX)
            For s = 0 To Series.Count - 1
                DrawSeries(g, Series(s), Palette(s Mod Palette.Length), Function(p) New PointF(toX(place(p)), toY(p.Value)))
            Next
        End Sub

        ''' <summary>Argument labels under the plot: each category, or dates a week apart (no overlaps).</summary>
        Private Sub DrawArguments(g As Graphics, axis As AxisX, plot As Rectangle, dates As Boolean, categories As List(Of String), xMin As Double, xMax As Double, toX As Func(Of Double, Single))
            Dim pattern = If(axis.Label.TextPattern = "", "{A}", axis.Label.TextPattern)
            Dim labels As New List(Of Tuple(Of Double, String))
            If dates Then
                Dim day = New Date(CLng(xMin)).Date
                While day.Ticks <= xMax
                    labels.Add(Tuple.Create(CDbl(day.Ticks), Patterns.Fill(pattern, "", New SeriesPoint(day))))
                    day = day.AddDays(7)
                End While
            Else
                For i = 0 To categories.Count - 1
                    labels.Add(Tuple.Create(CDbl(i), Patterns.Fill(pattern, "", New SeriesPoint(categories(i)))))
                Next
            End If
            Dim lastRight = Integer.MinValue
            For Each label In labels
                Dim size = TextRenderer.MeasureText(label.Item2, Font)
                Dim x = CInt(toX(label.Item1) - size.Width / 2)
                If x <= lastRight + 4 Then Continue For
                g.DrawLine(Pens.Gainsboro, toX(label.Item1), plot.Top, toX(label.Item1), plot.Bottom)
                TextRenderer.DrawText(g, label.Item2, Font, New Point(x, plot.Bottom + 3), ForeColor)
                lastRight = x + size.Width
            Next
        End Sub

        Private Sub DrawSeries(g As Graphics, line As Series, color As Color, position As Func(Of SeriesPoint, PointF))
            Dim view = TryCast(line.View, LineSeriesView)
            If view Is Nothing Then Return
            Dim points = line.Points.Select(Function(p) Tuple.Create(position(p), p)).OrderBy(Function(t) t.Item1.X).ToList()
            Using pen As New Pen(color, 2) With {.DashStyle = CType(CInt(view.LineStyle.DashStyle), Drawing2D.DashStyle)}
                If points.Count > 1 Then g.DrawLines(pen, points.Select(Function(t) t.Item1).ToArray())
            End Using
            Dim font = If(line.Label.Font, Me.Font)
            For Each point In points
                _hotSpots.Add(Tuple.Create(point.Item1, line, point.Item2))
                If view.MarkerVisibility = DefaultBoolean.True Then DrawMarker(g, view.LineMarkerOptions, color, point.Item1)
                If line.LabelsVisibility = DefaultBoolean.True Then
                    Dim text = line.Format(If(line.Label.TextPattern = "", "{V}", line.Label.TextPattern), point.Item2)
                    Dim size = TextRenderer.MeasureText(text, font)
                    TextRenderer.DrawText(g, text, font, New Point(CInt(point.Item1.X - size.Width / 2), CInt(point.Item1.Y - size.Height - 4)), ForeColor)
                End If
            Next
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, marker As MarkerOptions, color As Color, at As PointF)
            Dim r = marker.Size / 2.0F
            Dim corners As Integer = 0, turn As Double = -90
            Select Case marker.Kind
                Case MarkerKind.Triangle : corners = 3
                Case MarkerKind.Diamond : corners = 4
                Case MarkerKind.Pentagon : corners = 5
                Case MarkerKind.Plus
                    Using pen As New Pen(color, 2)
                        g.DrawLine(pen, at.X - r, at.Y, at.X + r, at.Y)
                        g.DrawLine(pen, at.X, at.Y - r, at.X, at.Y + r)
                    End Using
                    Return
            End Select
            Using brush As New SolidBrush(color)
                g.FillPolygon(brush, Enumerable.Range(0, corners).Select(Function(i) New PointF(CSng(at.X + r * Math.Cos((turn + 360.0 * i / corners) * Math.PI / 180)), CSng(at.Y + r * Math.Sin((turn + 360.0 * i / corners) * Math.PI / 180)))).ToArray())
            End Using
        End Sub

        Private Shared Function NiceStep(rough As Double) As Double
            Dim power = Math.Pow(10, Math.Floor(Math.Log10(rough)))
            For Each factor In {1, 2, 5, 10}
                If rough <= factor * power Then Return factor * power
            Next
            Return 10 * power
        End Function

        ''' <summary>Shows the crosshair text of the point nearest the mouse.</summary>
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            ' Shows a ToolTip only within 8 pixels of a drawn point, taking the first one found,
            ' while the DevExpress crosshair snaps to the nearest argument anywhere over the plot
            ' and draws its lines.
            Dim near = _hotSpots.Where(Function(h) Math.Abs(h.Item1.X - e.X) < 8 AndAlso Math.Abs(h.Item1.Y - e.Y) < 8).FirstOrDefault()
            Dim text = If(near Is Nothing, Nothing, near.Item2.Format(If(near.Item2.CrosshairLabelPattern = "", "{A}: {V}", near.Item2.CrosshairLabelPattern), near.Item3))
            If text = _tipText Then Return
            _tipText = text
            If text Is Nothing Then _tip.Hide(Me) Else _tip.Show(text, Me, e.X + 12, e.Y + 12)
        End Sub
    End Class

End Namespace
