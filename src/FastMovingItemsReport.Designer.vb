<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FastMovingItemsReport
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FastMovingItemsReport))
        Me.GridGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ReportGrid = New System.Windows.Forms.DataGridView()
        Me.ProductNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AvailableStockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalSoldColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BackgroundLoader = New System.ComponentModel.BackgroundWorker()
        Me.TopBarPanel = New System.Windows.Forms.Panel()
        Me.BottomBarPanel = New System.Windows.Forms.Panel()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.ToolbarLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintButtonPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailButtonPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfButtonPanel = New System.Windows.Forms.Panel()
        Me.PdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelButtonPanel = New System.Windows.Forms.Panel()
        Me.ExcelButton = New System.Windows.Forms.PictureBox()
        Me.HoverTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.GridGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FooterPanel.SuspendLayout()
        Me.ToolbarLayout.SuspendLayout()
        Me.PrintButtonPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailButtonPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfButtonPanel.SuspendLayout()
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelButtonPanel.SuspendLayout()
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridGroupBox
        '
        Me.GridGroupBox.Controls.Add(Me.LoadingImage)
        Me.GridGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.GridGroupBox.Controls.Add(Me.ReportGrid)
        Me.GridGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GridGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.GridGroupBox.Name = "GroupBox4"
        Me.GridGroupBox.Size = New System.Drawing.Size(831, 571)
        Me.GridGroupBox.TabIndex = 136
        Me.GridGroupBox.TabStop = False
        Me.GridGroupBox.Text = "Showing fastest moving 20 items with their available stock (based on last 3 month" &
    "s sale)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingImage.Location = New System.Drawing.Point(390, 260)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 165
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsImage.Location = New System.Drawing.Point(327, 230)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 164
        Me.NoRecordsImage.TabStop = False
        '
        'ReportGrid
        '
        Me.ReportGrid.AllowUserToAddRows = False
        Me.ReportGrid.AllowUserToDeleteRows = False
        Me.ReportGrid.AllowUserToResizeColumns = False
        Me.ReportGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ReportGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.ReportGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ReportGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReportGrid.CausesValidation = False
        Me.ReportGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.ReportGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReportGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ProductNameColumn, Me.AvailableStockColumn, Me.TotalSoldColumn})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ReportGrid.DefaultCellStyle = DataGridViewCellStyle13
        Me.ReportGrid.EnableHeadersVisualStyles = False
        Me.ReportGrid.Location = New System.Drawing.Point(6, 20)
        Me.ReportGrid.Name = "DataGridView1"
        Me.ReportGrid.ReadOnly = True
        Me.ReportGrid.RowHeadersVisible = False
        Me.ReportGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReportGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ReportGrid.ShowCellErrors = False
        Me.ReportGrid.ShowCellToolTips = False
        Me.ReportGrid.ShowEditingIcon = False
        Me.ReportGrid.ShowRowErrors = False
        Me.ReportGrid.Size = New System.Drawing.Size(819, 545)
        Me.ReportGrid.TabIndex = 151
        Me.ReportGrid.TabStop = False
        '
        'ProductNameColumn
        '
        Me.ProductNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductNameColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ProductNameColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.ProductNameColumn.HeaderText = "Item Name"
        Me.ProductNameColumn.Name = "ProductName"
        Me.ProductNameColumn.ReadOnly = True
        Me.ProductNameColumn.Width = 520
        '
        'AvailableStockColumn
        '
        Me.AvailableStockColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AvailableStockColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(0, 0, 25, 0)
        Me.AvailableStockColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.AvailableStockColumn.HeaderText = "Available Stock"
        Me.AvailableStockColumn.Name = "ProductCode"
        Me.AvailableStockColumn.ReadOnly = True
        Me.AvailableStockColumn.Width = 149
        '
        'TotalSoldColumn
        '
        Me.TotalSoldColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalSoldColumn.DataPropertyName = "Sold"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TotalSoldColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.TotalSoldColumn.HeaderText = "Total Sold"
        Me.TotalSoldColumn.Name = "CurrentStock"
        Me.TotalSoldColumn.ReadOnly = True
        Me.TotalSoldColumn.Width = 149
        '
        'BackgroundLoader
        '
        Me.BackgroundLoader.WorkerSupportsCancellation = True
        '
        'TopBarPanel
        '
        Me.TopBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBarPanel.Location = New System.Drawing.Point(-173, 0)
        Me.TopBarPanel.Name = "Panel2"
        Me.TopBarPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopBarPanel.TabIndex = 251
        '
        'BottomBarPanel
        '
        Me.BottomBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBarPanel.Location = New System.Drawing.Point(-59, 620)
        Me.BottomBarPanel.Name = "Panel4"
        Me.BottomBarPanel.Size = New System.Drawing.Size(973, 5)
        Me.BottomBarPanel.TabIndex = 272
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterPanel.Controls.Add(Me.ToolbarLayout)
        Me.FooterPanel.Location = New System.Drawing.Point(587, 589)
        Me.FooterPanel.Name = "Panel5"
        Me.FooterPanel.Size = New System.Drawing.Size(268, 31)
        Me.FooterPanel.TabIndex = 274
        '
        'ToolbarLayout
        '
        Me.ToolbarLayout.ColumnCount = 4
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.Controls.Add(Me.PrintButtonPanel, 3, 0)
        Me.ToolbarLayout.Controls.Add(Me.EmailButtonPanel, 2, 0)
        Me.ToolbarLayout.Controls.Add(Me.PdfButtonPanel, 1, 0)
        Me.ToolbarLayout.Controls.Add(Me.ExcelButtonPanel, 0, 0)
        Me.ToolbarLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolbarLayout.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarLayout.Name = "TableLayoutPanel1"
        Me.ToolbarLayout.RowCount = 1
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ToolbarLayout.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarLayout.TabIndex = 0
        '
        'PrintButtonPanel
        '
        Me.PrintButtonPanel.Controls.Add(Me.PrintButton)
        Me.PrintButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintButtonPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintButtonPanel.Name = "Panel9"
        Me.PrintButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintButtonPanel.TabIndex = 3
        '
        'PrintButton
        '
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.Image = CType(ImageResources.IconPrintWhite241, System.Drawing.Image)
        Me.PrintButton.Location = New System.Drawing.Point(19, 1)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(24, 24)
        Me.PrintButton.TabIndex = 194
        Me.PrintButton.TabStop = False
        '
        'EmailButtonPanel
        '
        Me.EmailButtonPanel.Controls.Add(Me.EmailButton)
        Me.EmailButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailButtonPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailButtonPanel.Name = "Panel8"
        Me.EmailButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailButtonPanel.TabIndex = 2
        '
        'EmailButton
        '
        Me.EmailButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailButton.Image = CType(ImageResources.IconEmail24, System.Drawing.Image)
        Me.EmailButton.Location = New System.Drawing.Point(20, 1)
        Me.EmailButton.Name = "btnemail"
        Me.EmailButton.Size = New System.Drawing.Size(24, 24)
        Me.EmailButton.TabIndex = 197
        Me.EmailButton.TabStop = False
        '
        'PdfButtonPanel
        '
        Me.PdfButtonPanel.Controls.Add(Me.PdfButton)
        Me.PdfButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfButtonPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfButtonPanel.Name = "Panel7"
        Me.PdfButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfButtonPanel.TabIndex = 1
        '
        'PdfButton
        '
        Me.PdfButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfButton.Image = CType(ImageResources.IconPdfWhite24, System.Drawing.Image)
        Me.PdfButton.Location = New System.Drawing.Point(17, 1)
        Me.PdfButton.Name = "btnexportpdf"
        Me.PdfButton.Size = New System.Drawing.Size(24, 24)
        Me.PdfButton.TabIndex = 196
        Me.PdfButton.TabStop = False
        '
        'ExcelButtonPanel
        '
        Me.ExcelButtonPanel.Controls.Add(Me.ExcelButton)
        Me.ExcelButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelButtonPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelButtonPanel.Name = "Panel6"
        Me.ExcelButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelButtonPanel.TabIndex = 0
        '
        'ExcelButton
        '
        Me.ExcelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelButton.Image = CType(ImageResources.IconWhiteExcel24, System.Drawing.Image)
        Me.ExcelButton.Location = New System.Drawing.Point(15, 1)
        Me.ExcelButton.Name = "btnexcelexport"
        Me.ExcelButton.Size = New System.Drawing.Size(24, 24)
        Me.ExcelButton.TabIndex = 195
        Me.ExcelButton.TabStop = False
        '
        'FastMovingItemsReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(855, 625)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.BottomBarPanel)
        Me.Controls.Add(Me.TopBarPanel)
        Me.Controls.Add(Me.GridGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportfastmovingitems"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fast Moving Items - Report"
        Me.GridGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FooterPanel.ResumeLayout(False)
        Me.ToolbarLayout.ResumeLayout(False)
        Me.PrintButtonPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailButtonPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfButtonPanel.ResumeLayout(False)
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelButtonPanel.ResumeLayout(False)
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ReportGrid As System.Windows.Forms.DataGridView
    Friend WithEvents BackgroundLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents TopBarPanel As System.Windows.Forms.Panel
    Friend WithEvents BottomBarPanel As System.Windows.Forms.Panel
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents ToolbarLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents PdfButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents PdfButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelButton As System.Windows.Forms.PictureBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ProductNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents AvailableStockColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalSoldColumn As DataGridViewTextBoxColumn
    Friend WithEvents HoverTips As ToolTip
End Class
