<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductTileForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TileColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileColumnDefinition2 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileRowDefinition3 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileSpan1 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TileSpan2 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement3 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement4 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement5 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.ImageColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.NameColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.SalePriceColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.MrpColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.DiscountColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.SearchComboBox = New System.Windows.Forms.ComboBox()
        Me.FilterComboBox = New System.Windows.Forms.ComboBox()
        Me.ProductGrid = New DevExpress.XtraGrid.GridControl()
        Me.ProductTileView = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.IdColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.ProductListView = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductTileView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductListView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageColumn
        '
        Me.ImageColumn.FieldName = "ItemImage"
        Me.ImageColumn.Name = "TileViewColumnImage"
        Me.ImageColumn.Visible = True
        Me.ImageColumn.VisibleIndex = 3
        '
        'NameColumn
        '
        Me.NameColumn.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameColumn.AppearanceCell.Options.UseFont = True
        Me.NameColumn.AppearanceHeader.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameColumn.AppearanceHeader.Options.UseFont = True
        Me.NameColumn.FieldName = "ProductName"
        Me.NameColumn.Name = "TileViewColumnName"
        Me.NameColumn.Visible = True
        Me.NameColumn.VisibleIndex = 1
        '
        'SalePriceColumn
        '
        Me.SalePriceColumn.DisplayFormat.FormatString = "c2"
        Me.SalePriceColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SalePriceColumn.FieldName = "SalePrice"
        Me.SalePriceColumn.Name = "TileViewColumnSalePrice"
        Me.SalePriceColumn.Visible = True
        Me.SalePriceColumn.VisibleIndex = 2
        '
        'MrpColumn
        '
        Me.MrpColumn.DisplayFormat.FormatString = "c2"
        Me.MrpColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.MrpColumn.FieldName = "MRP"
        Me.MrpColumn.Name = "TileViewColumnMRP"
        Me.MrpColumn.Visible = True
        Me.MrpColumn.VisibleIndex = 4
        '
        'DiscountColumn
        '
        Me.DiscountColumn.FieldName = "SaleDiscount"
        Me.DiscountColumn.Name = "TileViewColumnDiscount"
        Me.DiscountColumn.Visible = True
        Me.DiscountColumn.VisibleIndex = 5
        '
        'SearchComboBox
        '
        Me.SearchComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SearchComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.SearchComboBox.FormattingEnabled = True
        Me.SearchComboBox.Location = New System.Drawing.Point(825, 64)
        Me.SearchComboBox.Name = "ComboBox1"
        Me.SearchComboBox.Size = New System.Drawing.Size(311, 21)
        Me.SearchComboBox.TabIndex = 0
        '
        'FilterComboBox
        '
        Me.FilterComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.FilterComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.FilterComboBox.FormattingEnabled = True
        Me.FilterComboBox.Location = New System.Drawing.Point(835, 27)
        Me.FilterComboBox.Name = "ComboBox2"
        Me.FilterComboBox.Size = New System.Drawing.Size(311, 21)
        Me.FilterComboBox.TabIndex = 1
        '
        'ProductGrid
        '
        Me.ProductGrid.Location = New System.Drawing.Point(12, 165)
        Me.ProductGrid.MainView = Me.ProductTileView
        Me.ProductGrid.Name = "GridControl1"
        Me.ProductGrid.Size = New System.Drawing.Size(378, 372)
        Me.ProductGrid.TabIndex = 2
        Me.ProductGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProductTileView, Me.ProductListView})
        '
        'ProductTileView
        '
        Me.ProductTileView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ProductTileView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdColumn, Me.NameColumn, Me.SalePriceColumn, Me.ImageColumn, Me.MrpColumn, Me.DiscountColumn})
        Me.ProductTileView.GridControl = Me.ProductGrid
        Me.ProductTileView.Name = "TileView1"
        Me.ProductTileView.OptionsTiles.ItemPadding = New System.Windows.Forms.Padding(0)
        Me.ProductTileView.OptionsTiles.ItemSize = New System.Drawing.Size(220, 192)
        Me.ProductTileView.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.ProductTileView.OptionsTiles.RowCount = 0
        TileColumnDefinition1.Length.Value = 108.0R
        TileColumnDefinition2.Length.Value = 80.0R
        Me.ProductTileView.TileColumns.Add(TileColumnDefinition1)
        Me.ProductTileView.TileColumns.Add(TileColumnDefinition2)
        TileRowDefinition1.Length.Value = 111.0R
        TileRowDefinition2.Length.Value = 38.0R
        TileRowDefinition3.Length.Value = 43.0R
        Me.ProductTileView.TileRows.Add(TileRowDefinition1)
        Me.ProductTileView.TileRows.Add(TileRowDefinition2)
        Me.ProductTileView.TileRows.Add(TileRowDefinition3)
        TileSpan1.ColumnSpan = 2
        TileSpan1.RowIndex = 1
        TileSpan2.ColumnSpan = 2
        Me.ProductTileView.TileSpans.Add(TileSpan1)
        Me.ProductTileView.TileSpans.Add(TileSpan2)
        TileViewItemElement1.Column = Me.ImageColumn
        TileViewItemElement1.Height = 90
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement1.StretchHorizontal = True
        TileViewItemElement1.StretchVertical = True
        TileViewItemElement1.Text = "TileViewColumnImage"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        TileViewItemElement1.Width = 200
        TileViewItemElement2.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement2.Appearance.Normal.ForeColor = System.Drawing.Color.Gray
        TileViewItemElement2.Appearance.Normal.Options.UseFont = True
        TileViewItemElement2.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement2.Column = Me.NameColumn
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomOutside
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "TileViewColumnName"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        TileViewItemElement2.TextLocation = New System.Drawing.Point(5, 5)
        TileViewItemElement3.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement3.Appearance.Normal.Options.UseFont = True
        TileViewItemElement3.Column = Me.SalePriceColumn
        TileViewItemElement3.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomOutside
        TileViewItemElement3.RowIndex = 2
        TileViewItemElement3.Text = "TileViewColumnSalePrice"
        TileViewItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomLeft
        TileViewItemElement3.TextLocation = New System.Drawing.Point(5, -5)
        TileViewItemElement4.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement4.Appearance.Normal.ForeColor = System.Drawing.Color.Gray
        TileViewItemElement4.Appearance.Normal.Options.UseFont = True
        TileViewItemElement4.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement4.Column = Me.MrpColumn
        TileViewItemElement4.ColumnIndex = 1
        TileViewItemElement4.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomOutside
        TileViewItemElement4.RowIndex = 2
        TileViewItemElement4.Text = "TileViewColumnMRP"
        TileViewItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomRight
        TileViewItemElement4.TextLocation = New System.Drawing.Point(-5, -5)
        TileViewItemElement5.Appearance.Normal.BackColor = System.Drawing.SystemColors.Highlight
        TileViewItemElement5.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        TileViewItemElement5.Appearance.Normal.ForeColor = System.Drawing.Color.White
        TileViewItemElement5.Appearance.Normal.Options.UseBackColor = True
        TileViewItemElement5.Appearance.Normal.Options.UseFont = True
        TileViewItemElement5.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement5.Column = Me.DiscountColumn
        TileViewItemElement5.Height = 20
        TileViewItemElement5.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement5.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomOutside
        TileViewItemElement5.Text = "TileViewColumnDiscount"
        TileViewItemElement5.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        Me.ProductTileView.TileTemplate.Add(TileViewItemElement1)
        Me.ProductTileView.TileTemplate.Add(TileViewItemElement2)
        Me.ProductTileView.TileTemplate.Add(TileViewItemElement3)
        Me.ProductTileView.TileTemplate.Add(TileViewItemElement4)
        Me.ProductTileView.TileTemplate.Add(TileViewItemElement5)
        '
        'IdColumn
        '
        Me.IdColumn.FieldName = "Id"
        Me.IdColumn.Name = "TileViewColumnId"
        Me.IdColumn.Visible = True
        Me.IdColumn.VisibleIndex = 0
        '
        'ProductListView
        '
        Me.ProductListView.GridControl = Me.ProductGrid
        Me.ProductListView.Name = "GridView1"
        '
        'ProductTileForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1168, 549)
        Me.Controls.Add(Me.ProductGrid)
        Me.Controls.Add(Me.FilterComboBox)
        Me.Controls.Add(Me.SearchComboBox)
        Me.Name = "frmcombotest"
        Me.Text = "frmcombotest"
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductTileView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductListView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SearchComboBox As ComboBox
    Friend WithEvents FilterComboBox As ComboBox
    Friend WithEvents ProductGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents ProductListView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ProductTileView As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents IdColumn As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents NameColumn As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents SalePriceColumn As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents ImageColumn As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents MrpColumn As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents DiscountColumn As DevExpress.XtraGrid.Columns.TileViewColumn
End Class
