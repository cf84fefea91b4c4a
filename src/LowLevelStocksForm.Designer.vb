<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LowLevelStocksForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LowLevelStocksForm))
        Me.BackgroundLoader = New System.ComponentModel.BackgroundWorker()
        Me.ProductGrid = New System.Windows.Forms.DataGridView()
        Me.StockGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductCodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReorderColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CurrentStockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StockGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundLoader
        '
        Me.BackgroundLoader.WorkerSupportsCancellation = True
        '
        'ProductGrid
        '
        Me.ProductGrid.AllowUserToAddRows = False
        Me.ProductGrid.AllowUserToDeleteRows = False
        Me.ProductGrid.AllowUserToResizeColumns = False
        Me.ProductGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ProductGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ProductGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ProductGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ProductGrid.CausesValidation = False
        Me.ProductGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ProductGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ProductGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ProductGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ProductNameColumn, Me.ProductCodeColumn, Me.ReorderColumn, Me.CurrentStockColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ProductGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ProductGrid.EnableHeadersVisualStyles = False
        Me.ProductGrid.Location = New System.Drawing.Point(6, 22)
        Me.ProductGrid.MultiSelect = False
        Me.ProductGrid.Name = "DataGridView1"
        Me.ProductGrid.ReadOnly = True
        Me.ProductGrid.RowHeadersVisible = False
        Me.ProductGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ProductGrid.ShowCellErrors = False
        Me.ProductGrid.ShowCellToolTips = False
        Me.ProductGrid.ShowEditingIcon = False
        Me.ProductGrid.ShowRowErrors = False
        Me.ProductGrid.Size = New System.Drawing.Size(819, 579)
        Me.ProductGrid.TabIndex = 151
        Me.ProductGrid.TabStop = False
        '
        'StockGroupBox
        '
        Me.StockGroupBox.Controls.Add(Me.LoadingImage)
        Me.StockGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.StockGroupBox.Controls.Add(Me.ProductGrid)
        Me.StockGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StockGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.StockGroupBox.Name = "GroupBox4"
        Me.StockGroupBox.Size = New System.Drawing.Size(831, 607)
        Me.StockGroupBox.TabIndex = 274
        Me.StockGroupBox.TabStop = False
        Me.StockGroupBox.Text = "Stocks at low level and requires reordering"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(390, 278)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 163
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(327, 248)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 162
        Me.NoRecordsImage.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.HeaderText = "S.No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'ProductNameColumn
        '
        Me.ProductNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductNameColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ProductNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ProductNameColumn.HeaderText = "Product Name"
        Me.ProductNameColumn.Name = "ProductName"
        Me.ProductNameColumn.ReadOnly = True
        Me.ProductNameColumn.Width = 350
        '
        'ProductCodeColumn
        '
        Me.ProductCodeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductCodeColumn.DataPropertyName = "ProductCode"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ProductCodeColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ProductCodeColumn.HeaderText = "Product Code"
        Me.ProductCodeColumn.Name = "ProductCode"
        Me.ProductCodeColumn.ReadOnly = True
        Me.ProductCodeColumn.Width = 125
        '
        'ReorderColumn
        '
        Me.ReorderColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReorderColumn.DataPropertyName = "Reorder"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ReorderColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.ReorderColumn.HeaderText = "Reorder Level"
        Me.ReorderColumn.Name = "Reorder"
        Me.ReorderColumn.ReadOnly = True
        Me.ReorderColumn.Width = 125
        '
        'CurrentStockColumn
        '
        Me.CurrentStockColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CurrentStockColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.CurrentStockColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.CurrentStockColumn.HeaderText = "Current Stock"
        Me.CurrentStockColumn.Name = "CurrentStock"
        Me.CurrentStockColumn.ReadOnly = True
        Me.CurrentStockColumn.Width = 152
        '
        'frmpolowstock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(855, 629)
        Me.Controls.Add(Me.StockGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpolowstock"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Low Level Stocks"
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StockGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BackgroundLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents ProductGrid As DataGridView
    Friend WithEvents StockGroupBox As GroupBox
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents ProductNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents ProductCodeColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReorderColumn As DataGridViewTextBoxColumn
    Friend WithEvents CurrentStockColumn As DataGridViewTextBoxColumn
End Class
