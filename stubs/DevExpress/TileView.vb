' A plain stand-in for the DevExpress controls that the forms use, built on Windows Forms: only the
' types and members that the program calls. This file holds the tile view: one tile per row of the
' grid's data source, laid out from the tile template (its rows, columns and spans), showing the bound
' columns' text and images, with ItemClick for the tile clicked.

Imports System.Drawing.Drawing2D
Imports DevExpress.Internal
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.TableLayout
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Tile.ViewInfo

Namespace DevExpress.XtraEditors

    Public Enum TileItemContentAlignment
        [Default]
        TopLeft
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomRight
    End Enum

    Public Enum TileItemImageScaleMode
        [Default]
        NoScale
        Squeeze
        ZoomInside
        ZoomOutside
    End Enum

    Public Enum TileItemBorderVisibility
        Auto
        Never
    End Enum

    ''' <summary>An element of a tile as laid out; Bounds are in the grid control's client coordinates.</summary>
    Public Class TileItemElementViewInfo
        Friend Sub New(element As XtraGrid.Views.Tile.TileViewItemElement, bounds As Rectangle)
            Me.Element = element
            Me.Bounds = bounds
        End Sub

        Public ReadOnly Property Element As XtraGrid.Views.Tile.TileViewItemElement
        Public ReadOnly Property Bounds As Rectangle
    End Class

End Namespace

Namespace DevExpress.XtraEditors.TableLayout

    ''' <summary>A share of the tile: the lengths of a template's columns (or rows) split its width (or height).</summary>
    Public Class TableDefinitionLength
        Public Property Value As Double = 1
    End Class

    Public Class TableColumnDefinition
        Public ReadOnly Property Length As New TableDefinitionLength
    End Class

    Public Class TableRowDefinition
        Public ReadOnly Property Length As New TableDefinitionLength
    End Class

    Public Class TableSpan
        Public Property RowIndex As Integer
        Public Property ColumnIndex As Integer
        Public Property RowSpan As Integer = 1
        Public Property ColumnSpan As Integer = 1
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Tile.ViewInfo

    Public Class TileViewItemInfo
        Friend Sub New(elements As List(Of TileItemElementViewInfo))
            Me.Elements = elements
        End Sub

        Public ReadOnly Property Elements As List(Of TileItemElementViewInfo)
    End Class

    ''' <summary>What lies under a point: the tile's row and its laid-out elements, or no item.</summary>
    Public Class TileViewHitInfo
        Friend Sub New(rowHandle As Integer, itemInfo As TileViewItemInfo)
            Me.RowHandle = rowHandle
            Me.ItemInfo = itemInfo
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property ItemInfo As TileViewItemInfo
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Tile

    Public Enum HighlightFocusedTileStyle
        [Auto]
    End Enum

    Public Enum TileViewLayoutMode
        [Default]
        List
    End Enum

    Public Class TileViewOptionsTiles
        Public Property ItemSize As Size = New Size(248, 120)
        Public Property IndentBetweenItems As Integer = 8
        ''' <summary>
        ''' IndentBetweenGroups and GroupTextPadding are not read. The stub draws no groups, while
        ''' the real TileView can group tiles by a column.
        ''' </summary>
        Public Property IndentBetweenGroups As Integer
        Public Property ItemPadding As Padding = New Padding(8)
        Public Property Padding As Padding = New Padding(8)
        Public Property GroupTextPadding As Padding
        Public Property Orientation As Orientation = Orientation.Horizontal
        Public Property RowCount As Integer
        Public Property LayoutMode As TileViewLayoutMode
        ''' <summary>
        ''' Only stored: the focused tile here always gets a border two pixels wide, in
        ''' ItemFocused's border color or else the system highlight color.
        ''' </summary>
        Public Property HighlightFocusedTileStyle As HighlightFocusedTileStyle
        Public Property ItemBackgroundImageScaleMode As TileItemImageScaleMode
        Public Property ItemBorderVisibility As TileItemBorderVisibility
    End Class

    Public Class TileViewAppearances
        Public ReadOnly Property ItemNormal As New AppearanceObject
        ''' <summary>
        ''' The stub reads only BorderColor from ItemFocused. The real view also applies the other
        ''' settings of this appearance to the focused tile.
        ''' </summary>
        Public ReadOnly Property ItemFocused As New AppearanceObject
        Public ReadOnly Property EmptySpace As New AppearanceObject
    End Class

    Public Class TileItemElementAppearances
        Public ReadOnly Property Normal As New AppearanceObject
    End Class

    Public Class TileItemImageOptions
        Public Property ImageAlignment As TileItemContentAlignment
        Public Property ImageScaleMode As TileItemImageScaleMode
    End Class

    ''' <summary>A part of the tile template: its Column's value (text or image), or Text when it has no column,
    ''' in the template cell at RowIndex and ColumnIndex.</summary>
    Public Class TileViewItemElement
        Public ReadOnly Property Appearance As New TileItemElementAppearances
        Public ReadOnly Property ImageOptions As New TileItemImageOptions
        Public Property Column As GridColumn
        Public Property Text As String = ""
        Public Property TextAlignment As TileItemContentAlignment
        Public Property TextLocation As Point
        Public Property RowIndex As Integer
        Public Property ColumnIndex As Integer
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property StretchHorizontal As Boolean
        Public Property StretchVertical As Boolean
    End Class

    ''' <summary>
    ''' Carries nothing in this stub, unlike the real arguments, which name the tile clicked.
    ''' Handlers here can read the view's FocusedRowHandle instead, which ClickTile sets before
    ''' raising ItemClick.
    ''' </summary>
    Public Class TileViewItemClickEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>Shows one tile per row of the grid's data source.</summary>
    Public Class TileView
        Inherits BaseView

        Private _canvas As TileCanvas
        Private _focused As Integer = -1

        Public Event ItemClick(sender As Object, e As TileViewItemClickEventArgs)

        Public ReadOnly Property OptionsTiles As New TileViewOptionsTiles
        Public ReadOnly Property Appearance As New TileViewAppearances
        Public ReadOnly Property TileTemplate As New List(Of TileViewItemElement)
        Public ReadOnly Property TileColumns As New List(Of TableColumnDefinition)
        Public ReadOnly Property TileRows As New List(Of TableRowDefinition)
        Public ReadOnly Property TileSpans As New List(Of TableSpan)
        ''' <summary>
        ''' Not read: the stub applies no filter and draws a tile for every row of the list.
        ''' </summary>
        Public Property ActiveFilterEnabled As Boolean = True

        ''' <summary>The row of the tile last clicked (the first row once there are rows).</summary>
        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                _focused = value
                If _canvas IsNot Nothing Then _canvas.Invalidate()
            End Set
        End Property

        ''' <summary>How far the tiles are scrolled, in pixels along the orientation.</summary>
        Public Property Position As Integer
            Get
                If _canvas Is Nothing Then Return 0
                Return If(Vertical, -_canvas.AutoScrollPosition.Y, -_canvas.AutoScrollPosition.X)
            End Get
            Set(value As Integer)
                If _canvas Is Nothing Then Return
                _canvas.UpdateExtent()
                _canvas.AutoScrollPosition = If(Vertical, New Point(0, value), New Point(value, 0))
            End Set
        End Property

        Public Function CalcHitInfo(pt As Point) As TileViewHitInfo
            For row = 0 To RowCount() - 1
                Dim tile = TileBounds(row)
                If tile.Contains(pt) Then Return New TileViewHitInfo(row, New TileViewItemInfo(LayOut(tile)))
            Next
            Return New TileViewHitInfo(-1, Nothing)
        End Function

        Protected Overrides Function CreateDisplay() As Control
            _canvas = New TileCanvas(Me)
            Return _canvas
        End Function

        Friend Overrides Sub OnDataChanged()
            Dim count = RowCount()
            If _focused >= count Then _focused = count - 1
            If _focused < 0 AndAlso count > 0 Then _focused = 0
            If _canvas Is Nothing Then Return
            _canvas.UpdateExtent()
            _canvas.Invalidate()
        End Sub

        Private ReadOnly Property Vertical As Boolean
            Get
                Return OptionsTiles.Orientation = Orientation.Vertical
            End Get
        End Property

        Private Function RowCount() As Integer
            If GridControl Is Nothing OrElse _canvas Is Nothing Then Return 0
            Return GridControl.Rows.Count
        End Function

        ''' <summary>How many tiles stand side by side across the scrolling direction.</summary>
        Private Function PerLine() As Integer
            If OptionsTiles.LayoutMode = TileViewLayoutMode.List Then Return 1
            Dim size = OptionsTiles.ItemSize, gap = OptionsTiles.IndentBetweenItems, pad = OptionsTiles.Padding
            If Vertical Then Return Math.Max(1, (_canvas.ClientSize.Width - pad.Horizontal + gap) \ (size.Width + gap))
            If OptionsTiles.RowCount > 0 Then Return OptionsTiles.RowCount
            Return Math.Max(1, (_canvas.ClientSize.Height - pad.Vertical + gap) \ (size.Height + gap))
        End Function

        Private Function ContentLength() As Integer
            Dim lines = (RowCount() + PerLine() - 1) \ PerLine()
            Dim size = OptionsTiles.ItemSize, gap = OptionsTiles.IndentBetweenItems, pad = OptionsTiles.Padding
            If Vertical Then Return pad.Vertical + lines * (size.Height + gap) - gap
            Return pad.Horizontal + lines * (size.Width + gap) - gap
        End Function

        ''' <summary>A row's tile in the canvas (and grid) client coordinates, scrolling included.</summary>
        Private Function TileBounds(row As Integer) As Rectangle
            Dim per = PerLine(), line = row \ per, place = row Mod per
            Dim size = OptionsTiles.ItemSize, gap = OptionsTiles.IndentBetweenItems, pad = OptionsTiles.Padding
            Dim x = pad.Left + If(Vertical, place, line) * (size.Width + gap)
            Dim y = pad.Top + If(Vertical, line, place) * (size.Height + gap)
            Return New Rectangle(x + _canvas.AutoScrollPosition.X, y + _canvas.AutoScrollPosition.Y, size.Width, size.Height)
        End Function

        ''' <summary>Places the template's elements in a tile: each in its cell (spans included), sized by its
        ''' Width and Height unless stretched.</summary>
        Private Function LayOut(tile As Rectangle) As List(Of TileItemElementViewInfo)
            Dim inner = tile
            Dim pad = OptionsTiles.ItemPadding
            inner = New Rectangle(inner.Left + pad.Left, inner.Top + pad.Top, Math.Max(0, inner.Width - pad.Horizontal), Math.Max(0, inner.Height - pad.Vertical))
            Dim xs = Edges(TileColumns.Select(Function(c) c.Length.Value).ToList(), inner.Left, inner.Width)
            Dim ys = Edges(TileRows.Select(Function(r) r.Length.Value).ToList(), inner.Top, inner.Height)
            Dim result As New List(Of TileItemElementViewInfo)
            For Each element In TileTemplate
                Dim c = Math.Min(element.ColumnIndex, xs.Length - 2), r = Math.Min(element.RowIndex, ys.Length - 2)
                Dim c2 = c + 1, r2 = r + 1
                Dim span = TileSpans.FirstOrDefault(Function(s) s.RowIndex = r AndAlso s.ColumnIndex = c)
                If span IsNot Nothing Then
                    c2 = Math.Min(c + Math.Max(1, span.ColumnSpan), xs.Length - 1)
                    r2 = Math.Min(r + Math.Max(1, span.RowSpan), ys.Length - 1)
                End If
                Dim cell = Rectangle.FromLTRB(xs(c), ys(r), xs(c2), ys(r2))
                Dim box = cell.Size
                If element.Width > 0 AndAlso Not element.StretchHorizontal Then box.Width = Math.Min(element.Width, cell.Width)
                If element.Height > 0 AndAlso Not element.StretchVertical Then box.Height = Math.Min(element.Height, cell.Height)
                result.Add(New TileItemElementViewInfo(element, Align(box, cell, element.ImageOptions.ImageAlignment)))
            Next
            Return result
        End Function

        Private Shared Function Edges(lengths As List(Of Double), start As Integer, total As Integer) As Integer()
            If lengths.Count = 0 OrElse lengths.Sum() <= 0 Then Return {start, start + total}
            Dim result(lengths.Count) As Integer
            Dim sum = lengths.Sum(), done As Double = 0
            result(0) = start
            For i = 0 To lengths.Count - 1
                done += lengths(i)
                result(i + 1) = start + CInt(total * done / sum)
            Next
            Return result
        End Function

        Private Shared Function Align(size As Size, area As Rectangle, alignment As TileItemContentAlignment) As Rectangle
            Dim name = alignment.ToString()
            Dim x = area.Left, y = area.Top
            If name.EndsWith("Center") Then x += (area.Width - size.Width) \ 2
            If name.EndsWith("Right") Then x += area.Width - size.Width
            If name.StartsWith("Middle") Then y += (area.Height - size.Height) \ 2
            If name.StartsWith("Bottom") Then y += area.Height - size.Height
            Return New Rectangle(New Point(x, y), size)
        End Function

        Private Sub ClickTile(row As Integer)
            FocusedRowHandle = row
            RaiseEvent ItemClick(Me, New TileViewItemClickEventArgs())
        End Sub

        Private Sub PaintTiles(g As Graphics)
            Dim visible = Rectangle.Round(g.ClipBounds)
            Using empty As New SolidBrush(If(Appearance.EmptySpace.BackColor.IsEmpty, Color.White, Appearance.EmptySpace.BackColor))
                g.FillRectangle(empty, visible)
            End Using
            For row = 0 To RowCount() - 1
                Dim tile = TileBounds(row)
                If tile.IntersectsWith(visible) Then PaintTile(g, row, tile)
            Next
        End Sub

        Private Sub PaintTile(g As Graphics, row As Integer, tile As Rectangle)
            Dim normal = Appearance.ItemNormal
            Using back As New SolidBrush(If(normal.BackColor.IsEmpty, Color.White, normal.BackColor))
                g.FillRectangle(back, tile)
            End Using
            If normal.Image IsNot Nothing Then DrawImage(g, normal.Image, tile, TileItemContentAlignment.MiddleCenter, OptionsTiles.ItemBackgroundImageScaleMode)
            For Each info In LayOut(tile)
                Dim element = info.Element, look = element.Appearance.Normal
                Dim value As Object = If(element.Column Is Nothing, element.Text, GetRowCellValue(row, element.Column.FieldName))
                If Not look.BackColor.IsEmpty Then
                    Using fill As New SolidBrush(look.BackColor)
                        g.FillRectangle(fill, info.Bounds)
                    End Using
                End If
                Dim picture = BoundList.AsImage(value)
                If picture IsNot Nothing Then
                    DrawImage(g, picture, info.Bounds, element.ImageOptions.ImageAlignment, element.ImageOptions.ImageScaleMode)
                    Continue For
                End If
                Dim text = If(element.Column Is Nothing, element.Text, element.Column.DisplayFormat.GetDisplayText(value))
                Dim font = If(look.Font, If(If(element.Column Is Nothing, Nothing, element.Column.AppearanceCell.Font), GridControl.Font))
                Dim area = info.Bounds
                area.Offset(element.TextLocation)
                Using brush As New SolidBrush(If(look.ForeColor.IsEmpty, Color.Black, look.ForeColor)), format = TextFormat(element.TextAlignment, look.TextOptions.WordWrap)
                    g.DrawString(text, font, brush, area, format)
                End Using
            Next
            Dim border = normal.BorderColor
            If row = _focused Then
                border = If(Appearance.ItemFocused.BorderColor.IsEmpty, SystemColors.Highlight, Appearance.ItemFocused.BorderColor)
            ElseIf OptionsTiles.ItemBorderVisibility = TileItemBorderVisibility.Never Then
                Return
            End If
            Using pen As New Pen(If(border.IsEmpty, Color.LightGray, border), If(row = _focused, 2, 1))
                g.DrawRectangle(pen, tile.X, tile.Y, tile.Width - 1, tile.Height - 1)
            End Using
        End Sub

        Private Shared Function TextFormat(alignment As TileItemContentAlignment, wrap As WordWrap) As StringFormat
            Dim name = alignment.ToString()
            Dim format As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter}
            format.Alignment = If(name.EndsWith("Center"), StringAlignment.Center, If(name.EndsWith("Right"), StringAlignment.Far, StringAlignment.Near))
            format.LineAlignment = If(name.StartsWith("Middle"), StringAlignment.Center, If(name.StartsWith("Bottom"), StringAlignment.Far, StringAlignment.Near))
            If wrap = WordWrap.NoWrap Then format.FormatFlags = StringFormatFlags.NoWrap
            Return format
        End Function

        Private Shared Sub DrawImage(g As Graphics, picture As Image, box As Rectangle, alignment As TileItemContentAlignment, mode As TileItemImageScaleMode)
            If box.Width <= 0 OrElse box.Height <= 0 Then Return
            Dim width As Double = picture.Width, height As Double = picture.Height
            Dim inside = Math.Min(box.Width / width, box.Height / height)
            Dim scale As Double = 1
            Select Case mode
                Case TileItemImageScaleMode.ZoomOutside
                    scale = Math.Max(box.Width / width, box.Height / height)
                Case TileItemImageScaleMode.Squeeze
                    scale = Math.Min(1, inside)
                Case TileItemImageScaleMode.NoScale
                Case Else
                    scale = inside
            End Select
            Dim target = Align(New Size(CInt(width * scale), CInt(height * scale)), box, alignment)
            Dim state = g.Save()
            g.SetClip(box, CombineMode.Intersect)
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.DrawImage(picture, target)
            g.Restore(state)
        End Sub

        ''' <summary>The scrolling surface the tiles are painted on; it fills the grid control.</summary>
        Private Class TileCanvas
            Inherits ScrollableControl

            Private ReadOnly _view As TileView
            Private _pressed As Integer = -1

            Public Sub New(view As TileView)
                _view = view
                AutoScroll = True
                SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            End Sub

            Friend Sub UpdateExtent()
                Dim length = _view.ContentLength()
                AutoScrollMinSize = If(_view.Vertical, New Size(0, length), New Size(length, 0))
            End Sub

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                _view.PaintTiles(e.Graphics)
            End Sub

            Protected Overrides Sub OnResize(e As EventArgs)
                MyBase.OnResize(e)
                UpdateExtent()
            End Sub

            Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
                MyBase.OnMouseDown(e)
                Focus()
                If e.Button = MouseButtons.Left Then _pressed = _view.CalcHitInfo(e.Location).RowHandle
            End Sub

            Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
                MyBase.OnMouseUp(e)
                If e.Button = MouseButtons.Left AndAlso _pressed >= 0 AndAlso _view.CalcHitInfo(e.Location).RowHandle = _pressed Then _view.ClickTile(_pressed)
                _pressed = -1
            End Sub

            Protected Overrides Sub OnScroll(se As ScrollEventArgs)
                MyBase.OnScroll(se)
                Invalidate()
            End Sub
        End Class
    End Class

End Namespace
