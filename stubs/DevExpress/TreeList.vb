' A plain stand-in for the DevExpress controls that the forms use, built on Windows Forms: only the
' types and members that the program calls. This file holds the tree list: the rows of its DataSource
' as a tree (KeyFieldName and ParentFieldName), shown in a read-only DataGridView with expandable
' nodes, column formats and the NodeCellStyle event. A column made from a field is captioned with the
' words of its name ("ItemCount" gives "Item Count").

Imports System.ComponentModel
Imports DevExpress.Internal
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Columns

Namespace DevExpress.XtraTreeList.Columns

    Public Class TreeListColumn
        Friend Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub

        Public ReadOnly Property FieldName As String
        Public Property Caption As String
        Public ReadOnly Property Format As New FormatInfo
    End Class

    Public Class TreeListColumnCollection
        Inherits List(Of TreeListColumn)

        Default Public Overloads ReadOnly Property Item(fieldName As String) As TreeListColumn
            Get
                Return Find(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraTreeList

    Public Enum TreeListBestFitMode
        [Default]
        Fast
        Smart
    End Enum

    Public Enum LineStyle
        [Default]
        None
        DotDot
    End Enum

    Public Class TreeListOptionsView
        Public Property BestFitMode As TreeListBestFitMode
        Public Property ShowIndicator As Boolean = True
        ''' <summary>
        ''' ShowTreeLines and TreeLineStyle are only stored here, and this stub draws no tree lines
        ''' at all; DevExpress draws lines between nodes when they are turned on.
        ''' </summary>
        Public Property ShowTreeLines As DefaultBoolean
        Public Property TreeLineStyle As LineStyle
    End Class

    Public Class TreeListOptionsBehavior
        Public Property AutoNodeHeight As Boolean = True
        ''' <summary>
        ''' This flag is ignored, because the grid is always read-only. A DevExpress tree list with
        ''' Editable set lets its cells be edited.
        ''' </summary>
        Public Property Editable As Boolean = True
        Public Property ResizeNodes As Boolean = True
    End Class

    Public Class TreeListOptionsCustomization
        Public Property AllowFilter As Boolean = True
        ''' <summary>
        ''' AllowSort is only stored here, since every column is made not sortable; DevExpress sorts
        ''' the nodes on a header click when sorting is allowed.
        ''' </summary>
        Public Property AllowSort As Boolean = True
    End Class

    Public Class TreeListOptionsClipboard
        Public Property AllowCopy As DefaultBoolean
    End Class

    Public Class TreeListOptionsLayout
        Public Property AddNewColumns As Boolean = True
    End Class

    Public Class TreeListAppearances
        Public ReadOnly Property TreeLine As New AppearanceObject
    End Class

    ''' <summary>A row of the data source in the tree; Item reads its fields.</summary>
    Public Class TreeListNode
        Private ReadOnly _rows As IList

        Friend Sub New(rows As IList, row As Integer, level As Integer)
            _rows = rows
            Me.Row = row
            Me.Level = level
        End Sub

        Friend ReadOnly Property Row As Integer
        Friend Property Level As Integer
        Friend Property Expanded As Boolean
        Friend ReadOnly Property Nodes As New List(Of TreeListNode)

        Default Public ReadOnly Property Item(fieldName As String) As Object
            Get
                Return BoundList.Value(_rows, Row, fieldName)
            End Get
        End Property
    End Class

    Public Class GetCustomNodeCellStyleEventArgs
        Inherits EventArgs

        Friend Sub New(node As TreeListNode, column As TreeListColumn)
            Me.Node = node
            Me.Column = column
        End Sub

        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property Column As TreeListColumn
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Class RowCellClickEventArgs
        Inherits EventArgs

        Friend Sub New(node As TreeListNode, column As TreeListColumn)
            Me.Node = node
            Me.Column = column
        End Sub

        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property Column As TreeListColumn
    End Class

    ''' <summary>Shows the rows of DataSource as a tree: a row whose ParentFieldName value is another row's
    ''' KeyFieldName value stands under it. The key and parent fields are not shown; nodes start collapsed.</summary>
    Public Class TreeList
        Inherits Control
        Implements ISupportInitialize

        Private Const Indent As Integer = 16
        Private ReadOnly _table As New DataGridView With {
            .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
            .AllowUserToResizeRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = Color.White}
        Private ReadOnly _roots As New List(Of TreeListNode)
        Private ReadOnly _fonts As New Dictionary(Of FontStyle, Font)
        Private _dataSource As Object
        Private _rows As IList = New Object() {}
        Private _rowHeight As Integer

        Public Event NodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs)
        Public Event RowCellClick(sender As Object, e As RowCellClickEventArgs)

        Public Sub New()
            Controls.Add(_table)
            AddHandler _table.CellFormatting, AddressOf OnCellFormatting
            AddHandler _table.CellPainting, AddressOf OnCellPainting
            AddHandler _table.CellMouseClick, AddressOf OnCellMouseClick
        End Sub

        Public Property KeyFieldName As String = "ID"
        Public Property ParentFieldName As String = "ParentID"
        Public ReadOnly Property Columns As New TreeListColumnCollection
        Public ReadOnly Property OptionsView As New TreeListOptionsView
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New TreeListOptionsCustomization
        Public ReadOnly Property OptionsClipboard As New TreeListOptionsClipboard
        Public ReadOnly Property OptionsLayout As New TreeListOptionsLayout
        Public ReadOnly Property Appearance As New TreeListAppearances
        ''' <summary>
        ''' The border style is only stored in this stub and changes nothing on screen, unlike
        ''' DevExpress, which draws the chosen border.
        ''' </summary>
        Public Property BorderStyle As XtraEditors.Controls.BorderStyles

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Build()
            End Set
        End Property

        Public Property RowHeight As Integer
            Get
                Return _rowHeight
            End Get
            Set(value As Integer)
                _rowHeight = value
                ShowNodes()
            End Set
        End Property

        ''' <summary>Makes the columns and the tree from the data source.</summary>
        Private Sub Build()
            _rows = BoundList.Rows(_dataSource)
            Dim fields = ListBindingHelper.GetListItemProperties(_rows)
            Columns.Clear()
            For Each field As PropertyDescriptor In fields
                If Not String.Equals(field.Name, KeyFieldName, StringComparison.OrdinalIgnoreCase) AndAlso
                   Not String.Equals(field.Name, ParentFieldName, StringComparison.OrdinalIgnoreCase) Then Columns.Add(New TreeListColumn(field.Name, System.Text.RegularExpressions.Regex.Replace(field.DisplayName, "(?<=[a-z])(?=[A-Z])", " ")))
            Next
            Dim nodes As New Dictionary(Of String, TreeListNode)
            Dim all As New List(Of TreeListNode)
            For row = 0 To _rows.Count - 1
                Dim node As New TreeListNode(_rows, row, 0)
                all.Add(node)
                Dim key = Convert.ToString(node(KeyFieldName))
                If Not nodes.ContainsKey(key) Then nodes.Add(key, node)
            Next
            _roots.Clear()
            For Each node In all
                Dim parentValue = node(ParentFieldName)
                Dim parent As TreeListNode = Nothing
                If parentValue IsNot Nothing AndAlso parentValue IsNot DBNull.Value Then nodes.TryGetValue(Convert.ToString(parentValue), parent)
                If parent Is Nothing OrElse parent Is node Then _roots.Add(node) Else parent.Nodes.Add(node)
            Next
            SetLevels(_roots, 0)
            _table.Columns.Clear()
            For Each column In Columns
                _table.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = column.Caption, .Tag = column, .SortMode = DataGridViewColumnSortMode.NotSortable})
            Next
            ShowNodes()
        End Sub

        Private Shared Sub SetLevels(nodes As List(Of TreeListNode), level As Integer)
            For Each node In nodes
                node.Level = level
                SetLevels(node.Nodes, level + 1)
            Next
        End Sub

        ''' <summary>Lists the roots and, under each expanded node, its children.</summary>
        Private Sub ShowNodes()
            _table.RowHeadersVisible = OptionsView.ShowIndicator
            _table.Rows.Clear()
            If _rowHeight > 0 Then _table.RowTemplate.Height = _rowHeight
            AddRows(_roots)
        End Sub

        Private Sub AddRows(nodes As List(Of TreeListNode))
            For Each node In nodes
                Dim index = _table.Rows.Add(_table.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) node(DirectCast(c.Tag, TreeListColumn).FieldName)).ToArray())
                _table.Rows(index).Tag = node
                If node.Expanded Then AddRows(node.Nodes)
            Next
        End Sub

        Private Function StyleFont(style As FontStyle) As Font
            If style = _table.Font.Style Then Return _table.Font
            If Not _fonts.ContainsKey(style) Then _fonts(style) = New Font(_table.Font, style)
            Return _fonts(style)
        End Function

        Private Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim node = DirectCast(_table.Rows(e.RowIndex).Tag, TreeListNode)
            Dim column = DirectCast(_table.Columns(e.ColumnIndex).Tag, TreeListColumn)
            If node Is Nothing Then Return
            e.Value = column.Format.GetDisplayText(e.Value)
            e.FormattingApplied = True
            If e.ColumnIndex = 0 Then e.CellStyle.Padding = New Padding((node.Level + 1) * Indent, 0, 0, 0)
            Dim style As New GetCustomNodeCellStyleEventArgs(node, column)
            RaiseEvent NodeCellStyle(Me, style)
            e.CellStyle.Font = If(style.Appearance.Font, StyleFont(style.Appearance.FontStyleDelta))
            If Not style.Appearance.ForeColor.IsEmpty Then e.CellStyle.ForeColor = style.Appearance.ForeColor
            If Not style.Appearance.BackColor.IsEmpty Then e.CellStyle.BackColor = style.Appearance.BackColor
        End Sub

        ''' <summary>Draws the expand box of a node with children before its first cell's text.</summary>
        Private Sub OnCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex <> 0 Then Return
            Dim node = DirectCast(_table.Rows(e.RowIndex).Tag, TreeListNode)
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Handled = True
            If node Is Nothing OrElse node.Nodes.Count = 0 Then Return
            Dim box As New Rectangle(e.CellBounds.X + node.Level * Indent + 3, e.CellBounds.Y + (e.CellBounds.Height - 9) \ 2, 9, 9)
            e.Graphics.FillRectangle(Brushes.White, box)
            e.Graphics.DrawRectangle(Pens.Gray, box)
            e.Graphics.DrawLine(Pens.Black, box.Left + 2, box.Top + 4, box.Right - 2, box.Top + 4)
            If Not node.Expanded Then e.Graphics.DrawLine(Pens.Black, box.Left + 4, box.Top + 2, box.Left + 4, box.Bottom - 2)
        End Sub

        Private Sub OnCellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim node = DirectCast(_table.Rows(e.RowIndex).Tag, TreeListNode)
            If e.ColumnIndex = 0 AndAlso node.Nodes.Count > 0 AndAlso e.X < (node.Level + 1) * Indent Then
                node.Expanded = Not node.Expanded
                Dim first = _table.FirstDisplayedScrollingRowIndex
                ShowNodes()
                If first >= 0 AndAlso first < _table.Rows.Count Then _table.FirstDisplayedScrollingRowIndex = first
                Return
            End If
            RaiseEvent RowCellClick(Me, New RowCellClickEventArgs(node, DirectCast(_table.Columns(e.ColumnIndex).Tag, TreeListColumn)))
        End Sub

        ''' <summary>
        ''' This does nothing here, so setting DataSource during initialization builds the tree at
        ''' once; DevExpress holds such updates until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
