' A plain stand-in for the DevExpress controls that the forms use, built on Windows Forms: only the
' types and members that the program calls. This file holds the grid control, its columns and the
' plain grid view, shown as a read-only DataGridView of the data source.

Imports System.ComponentModel
Imports DevExpress.Internal
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid

    ''' <summary>Shows its DataSource through its MainView.</summary>
    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize

        Private _dataSource As Object
        Private _mainView As BaseView
        Private _list As IList = New Object() {}

        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                Dim old = TryCast(_list, IBindingList)
                If old IsNot Nothing Then RemoveHandler old.ListChanged, AddressOf OnListChanged
                _dataSource = value
                _list = BoundList.Rows(value)
                Dim bound = TryCast(_list, IBindingList)
                If bound IsNot Nothing Then AddHandler bound.ListChanged, AddressOf OnListChanged
                If _mainView IsNot Nothing Then _mainView.OnDataSourceChanged()
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                If _mainView IsNot Nothing Then _mainView.Detach()
                _mainView = value
                If value IsNot Nothing Then
                    value.GridControl = Me
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.Attach()
                End If
            End Set
        End Property

        ''' <summary>The rows of the data source, in the order the views show them.</summary>
        Friend ReadOnly Property Rows As IList
            Get
                Return _list
            End Get
        End Property

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If _mainView Is Nothing Then Return
            If InvokeRequired Then
                BeginInvoke(New Action(AddressOf _mainView.OnDataChanged))
            Else
                _mainView.OnDataChanged()
            End If
        End Sub

        ''' <summary>
        ''' Empty in this stub, so each property change takes effect at once; the real GridControl
        ''' holds back layout and painting between BeginInit and EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>A way of showing a GridControl's rows; the main view puts its display in the grid.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _display As Control

        Public Property Name As String
        Public Property BorderStyle As BorderStyles
        Public Property GridControl As GridControl
        Public ReadOnly Property Columns As New List(Of GridColumn)

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            If GridControl Is Nothing Then Return Nothing
            Return BoundList.Value(GridControl.Rows, rowHandle, fieldName)
        End Function

        Protected MustOverride Function CreateDisplay() As Control

        Friend Sub Attach()
            _display = CreateDisplay()
            _display.Dock = DockStyle.Fill
            GridControl.Controls.Add(_display)
            OnDataSourceChanged()
        End Sub

        Friend Sub Detach()
            If _display Is Nothing Then Return
            GridControl.Controls.Remove(_display)
            _display.Dispose()
            _display = Nothing
        End Sub

        Friend Overridable Sub OnDataSourceChanged()
            OnDataChanged()
        End Sub

        Friend Overridable Sub OnDataChanged()
            If _display IsNot Nothing Then _display.Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowShowHide As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property FixedWidth As Boolean
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property ShowInExpressionEditor As Boolean = True
        Public Property TabStop As Boolean = True
    End Class

    ''' <summary>A column of a view, bound to the field FieldName of the data source.</summary>
    Public Class GridColumn
        Public Property Name As String
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public Property MaxWidth As Integer
        ''' <summary>
        ''' Only a hyperlink item changes what this stub shows: the column becomes a link column
        ''' with the item's caption. Other items are ignored, while the real grid shows and edits
        ''' the cells with whatever item is assigned.
        ''' </summary>
        Public Property ColumnEdit As RepositoryItem
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
    End Class

    Public Class TileViewColumn
        Inherits GridColumn
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        [Default]
        None
    End Enum

    Public Class GridOptionsView
        Public Property ShowColumnHeaders As Boolean = True
        ''' <summary>
        ''' ShowGroupPanel is only stored, so the stub never draws the grouping area that the real
        ''' GridView shows by default. ShowPreviewRowLines is likewise not read.
        ''' </summary>
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowPreview As Boolean
        Public Property ShowHorizontalLines As DefaultBoolean
        Public Property ShowVerticalLines As DefaultBoolean
        Public Property ShowPreviewRowLines As DefaultBoolean
    End Class

    ''' <summary>
    ''' Of these, the stub reads only AllowColumnResizing and AllowSort. Users of the real GridView
    ''' can also move, filter, group and quickly hide columns, and none of that is offered here.
    ''' </summary>
    Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowSort As Boolean = True
    End Class

    Public Class GridOptionsBehavior
        Public Property AllowAddRows As DefaultBoolean
        ''' <summary>
        ''' Ignored: the stub's table is always read-only, whereas the real GridView lets cells be
        ''' edited while Editable is true, its default.
        ''' </summary>
        Public Property Editable As Boolean = True
    End Class

    ''' <summary>
    ''' In this stub the menu, clipboard, hint and selection options, like FocusRectStyle, are only
    ''' stored and change nothing on screen.
    ''' </summary>
    Public Class GridOptionsMenu
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property ShowAutoFilterRowItem As Boolean = True
    End Class

    Public Class GridOptionsClipboard
        Public Property AllowCopy As DefaultBoolean
    End Class

    Public Class GridOptionsHint
        Public Property ShowColumnHeaderHints As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceHideSelection As Boolean = True
    End Class

    ''' <summary>A read-only table of the rows: the visible columns in VisibleIndex order, and under each row
    ''' the PreviewFieldName text when ShowPreview is on.</summary>
    Public Class GridView
        Inherits BaseView

        Private _table As DataGridView

        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsClipboard As New GridOptionsClipboard
        Public ReadOnly Property OptionsHint As New GridOptionsHint
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property PreviewIndent As Integer
        Public Property RowHeight As Integer
        Public Property PreviewFieldName As String = ""

        Protected Overrides Function CreateDisplay() As Control
            _table = New DataGridView With {
                .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .BackgroundColor = Color.White,
                .BorderStyle = System.Windows.Forms.BorderStyle.None}
            AddHandler _table.RowPostPaint, AddressOf PaintPreview
            AddHandler _table.CellFormatting, AddressOf ShowLinkCaption
            Return _table
        End Function

        ''' <summary>A column edited by a hyperlink item shows the item's Caption as its link text.</summary>
        Private Sub ShowLinkCaption(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.ColumnIndex < 0 Then Return
            Dim link = TryCast(_table.Columns(e.ColumnIndex).Tag, RepositoryItemHyperLinkEdit)
            If link Is Nothing OrElse link.Caption = "" Then Return
            e.Value = link.Caption
            e.FormattingApplied = True
        End Sub

        Friend Overrides Sub OnDataSourceChanged()
            If _table Is Nothing Then Return
            _table.DataSource = Nothing
            _table.Columns.Clear()
            _table.AutoGenerateColumns = (Columns.Count = 0)
            For Each column In Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
                Dim link = TryCast(column.ColumnEdit, RepositoryItemHyperLinkEdit)
                Dim shown As DataGridViewColumn = If(link Is Nothing, New DataGridViewTextBoxColumn(), CType(New DataGridViewLinkColumn(), DataGridViewColumn))
                _table.Columns.Add(shown)
                If link IsNot Nothing Then DirectCast(shown, DataGridViewLinkColumn).LinkColor = link.LinkColor
                shown.Tag = link
                shown.DataPropertyName = column.FieldName
                shown.HeaderText = If(column.Caption <> "", column.Caption, column.FieldName)
                shown.Width = column.Width
                shown.Resizable = If(OptionsCustomization.AllowColumnResizing AndAlso column.OptionsColumn.AllowSize, DataGridViewTriState.True, DataGridViewTriState.False)
                If Not OptionsCustomization.AllowSort Then shown.SortMode = DataGridViewColumnSortMode.NotSortable
                shown.DefaultCellStyle.Font = column.AppearanceCell.Font
                If Not column.AppearanceCell.ForeColor.IsEmpty Then shown.DefaultCellStyle.ForeColor = column.AppearanceCell.ForeColor
                shown.DefaultCellStyle.Format = column.DisplayFormat.FormatString
            Next
            _table.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
            _table.RowHeadersVisible = OptionsView.ShowIndicator
            _table.CellBorderStyle = If(OptionsView.ShowHorizontalLines = DefaultBoolean.False,
                If(OptionsView.ShowVerticalLines = DefaultBoolean.False, DataGridViewCellBorderStyle.None, DataGridViewCellBorderStyle.SingleVertical),
                If(OptionsView.ShowVerticalLines = DefaultBoolean.False, DataGridViewCellBorderStyle.SingleHorizontal, DataGridViewCellBorderStyle.Single))
            Dim preview = PreviewHeight()
            _table.RowTemplate.Height = If(RowHeight > 0, RowHeight, _table.Font.Height + 9) + preview
            _table.DefaultCellStyle.Padding = New Padding(0, 0, 0, preview)
            _table.DataSource = GridControl.DataSource
        End Sub

        Private Function PreviewHeight() As Integer
            If Not OptionsView.ShowPreview OrElse PreviewFieldName = "" Then Return 0
            Return _table.Font.Height + 6
        End Function

        Private Sub PaintPreview(sender As Object, e As DataGridViewRowPostPaintEventArgs)
            Dim height = PreviewHeight()
            If height = 0 Then Return
            Dim text = Convert.ToString(GetRowCellValue(e.RowIndex, PreviewFieldName))
            Dim left = e.RowBounds.Left + If(_table.RowHeadersVisible, _table.RowHeadersWidth, 0) + PreviewIndent + 4
            Dim area As New Rectangle(left, e.RowBounds.Bottom - height, e.RowBounds.Right - left, height)
            TextRenderer.DrawText(e.Graphics, text, _table.Font, area, Color.DimGray, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

End Namespace
