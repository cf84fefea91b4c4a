<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GstrReportForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GstrReportForm))
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExportLink = New System.Windows.Forms.LinkLabel()
        Me.EmailLink = New System.Windows.Forms.LinkLabel()
        Me.PurchaseWorker = New System.ComponentModel.BackgroundWorker()
        Me.SupplyWorker = New System.ComponentModel.BackgroundWorker()
        Me.SaleWorker = New System.ComponentModel.BackgroundWorker()
        Me.PurchaseTab = New System.Windows.Forms.TabPage()
        Me.PurchaseLoadingImage = New System.Windows.Forms.PictureBox()
        Me.PurchaseNoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.PurchaseGrid = New System.Windows.Forms.DataGridView()
        Me.PurchaseHeadColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchaseValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchaseTaxableColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchaseIgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchaseCgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchaseSgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchaseCessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchaseTotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaleGrid = New System.Windows.Forms.DataGridView()
        Me.SaleHeadColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaleValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaleTaxableColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaleIgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaleCgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaleSgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaleCessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaleTotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaleTab = New System.Windows.Forms.TabPage()
        Me.SaleLoadingImage = New System.Windows.Forms.PictureBox()
        Me.SaleNoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ReportTabs = New System.Windows.Forms.TabControl()
        Me.Table31Tab = New System.Windows.Forms.TabPage()
        Me.Table31LoadingImage = New System.Windows.Forms.PictureBox()
        Me.Table31NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.Table31Grid = New System.Windows.Forms.DataGridView()
        Me.Table31NatureColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table31TaxableColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table31IgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table31CgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table31SgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table31CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table4Tab = New System.Windows.Forms.TabPage()
        Me.Table4LoadingImage = New System.Windows.Forms.PictureBox()
        Me.Table4NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.Table4Grid = New System.Windows.Forms.DataGridView()
        Me.Table4DetailsColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table4IgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table4CgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table4SgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table4CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table5Tab = New System.Windows.Forms.TabPage()
        Me.Table5LoadingImage = New System.Windows.Forms.PictureBox()
        Me.Table5NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.Table5Grid = New System.Windows.Forms.DataGridView()
        Me.OutwardTab = New System.Windows.Forms.TabPage()
        Me.OutwardLoadingImage = New System.Windows.Forms.PictureBox()
        Me.OutwardNoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.OutwardGrid = New System.Windows.Forms.DataGridView()
        Me.OutwardStateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutwardSupplierTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutwardTaxableColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutwardIgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnregisteredNoticeLabel = New System.Windows.Forms.Label()
        Me.OutwardWorker = New System.ComponentModel.BackgroundWorker()
        Me.Table31Worker = New System.ComponentModel.BackgroundWorker()
        Me.Table4Worker = New System.ComponentModel.BackgroundWorker()
        Me.Table5Worker = New System.ComponentModel.BackgroundWorker()
        Me.Table5NatureColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table5InterStateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Table5IntraStateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchaseTab.SuspendLayout()
        CType(Me.PurchaseLoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchaseNoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchaseGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SaleGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaleTab.SuspendLayout()
        CType(Me.SaleLoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SaleNoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ReportTabs.SuspendLayout()
        Me.Table31Tab.SuspendLayout()
        CType(Me.Table31LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Table31NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Table31Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Table4Tab.SuspendLayout()
        CType(Me.Table4LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Table4NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Table4Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Table5Tab.SuspendLayout()
        CType(Me.Table5LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Table5NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Table5Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OutwardTab.SuspendLayout()
        CType(Me.OutwardLoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OutwardNoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OutwardGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExportLink
        '
        Me.ExportLink.AutoSize = True
        Me.ExportLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExportLink.Location = New System.Drawing.Point(1008, 593)
        Me.ExportLink.Name = "btnexport"
        Me.ExportLink.Size = New System.Drawing.Size(99, 19)
        Me.ExportLink.TabIndex = 30
        Me.ExportLink.TabStop = True
        Me.ExportLink.Text = "Export To Excel"
        Me.ToolTipHelper.SetToolTip(Me.ExportLink, "Export GSTR report in excel format")
        '
        'EmailLink
        '
        Me.EmailLink.AutoSize = True
        Me.EmailLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.EmailLink.Location = New System.Drawing.Point(892, 593)
        Me.EmailLink.Name = "btnemail"
        Me.EmailLink.Size = New System.Drawing.Size(75, 19)
        Me.EmailLink.TabIndex = 31
        Me.EmailLink.TabStop = True
        Me.EmailLink.Text = "Send Email"
        Me.ToolTipHelper.SetToolTip(Me.EmailLink, "Send GSTR report as email attachment")
        '
        'PurchaseWorker
        '
        Me.PurchaseWorker.WorkerSupportsCancellation = True
        '
        'SupplyWorker
        '
        Me.SupplyWorker.WorkerSupportsCancellation = True
        '
        'SaleWorker
        '
        Me.SaleWorker.WorkerSupportsCancellation = True
        '
        'PurchaseTab
        '
        Me.PurchaseTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PurchaseTab.Controls.Add(Me.PurchaseLoadingImage)
        Me.PurchaseTab.Controls.Add(Me.PurchaseNoRecordsImage)
        Me.PurchaseTab.Controls.Add(Me.PurchaseGrid)
        Me.PurchaseTab.Location = New System.Drawing.Point(4, 22)
        Me.PurchaseTab.Name = "TabPage2"
        Me.PurchaseTab.Padding = New System.Windows.Forms.Padding(3)
        Me.PurchaseTab.Size = New System.Drawing.Size(1087, 543)
        Me.PurchaseTab.TabIndex = 1
        Me.PurchaseTab.Text = "Purchase"
        '
        'PurchaseLoadingImage
        '
        Me.PurchaseLoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.PurchaseLoadingImage.Location = New System.Drawing.Point(518, 246)
        Me.PurchaseLoadingImage.Name = "ImageLoadingPurchase"
        Me.PurchaseLoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.PurchaseLoadingImage.TabIndex = 156
        Me.PurchaseLoadingImage.TabStop = False
        Me.PurchaseLoadingImage.Visible = False
        '
        'PurchaseNoRecordsImage
        '
        Me.PurchaseNoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.PurchaseNoRecordsImage.Location = New System.Drawing.Point(455, 216)
        Me.PurchaseNoRecordsImage.Name = "ImageNoRecordsPurchase"
        Me.PurchaseNoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.PurchaseNoRecordsImage.TabIndex = 155
        Me.PurchaseNoRecordsImage.TabStop = False
        '
        'PurchaseGrid
        '
        Me.PurchaseGrid.AllowUserToAddRows = False
        Me.PurchaseGrid.AllowUserToDeleteRows = False
        Me.PurchaseGrid.AllowUserToResizeColumns = False
        Me.PurchaseGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PurchaseGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.PurchaseGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.PurchaseGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PurchaseGrid.CausesValidation = False
        Me.PurchaseGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.PurchaseGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PurchaseGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.PurchaseGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PurchaseGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PurchaseHeadColumn, Me.PurchaseValueColumn, Me.PurchaseTaxableColumn, Me.PurchaseIgstColumn, Me.PurchaseCgstColumn, Me.PurchaseSgstColumn, Me.PurchaseCessColumn, Me.PurchaseTotalColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PurchaseGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.PurchaseGrid.EnableHeadersVisualStyles = False
        Me.PurchaseGrid.Location = New System.Drawing.Point(6, 6)
        Me.PurchaseGrid.Name = "DataGridViewPurchase"
        Me.PurchaseGrid.ReadOnly = True
        Me.PurchaseGrid.RowHeadersVisible = False
        Me.PurchaseGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.PurchaseGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.PurchaseGrid.ShowCellErrors = False
        Me.PurchaseGrid.ShowCellToolTips = False
        Me.PurchaseGrid.ShowEditingIcon = False
        Me.PurchaseGrid.ShowRowErrors = False
        Me.PurchaseGrid.Size = New System.Drawing.Size(1075, 531)
        Me.PurchaseGrid.TabIndex = 154
        Me.PurchaseGrid.TabStop = False
        '
        'PurchaseHeadColumn
        '
        Me.PurchaseHeadColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseHeadColumn.DataPropertyName = "Head"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PurchaseHeadColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.PurchaseHeadColumn.HeaderText = "Head"
        Me.PurchaseHeadColumn.Name = "DataGridViewTextBoxColumn1"
        Me.PurchaseHeadColumn.ReadOnly = True
        Me.PurchaseHeadColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchaseHeadColumn.Width = 275
        '
        'PurchaseValueColumn
        '
        Me.PurchaseValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseValueColumn.DataPropertyName = "ValuewithoutTax"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "c"
        Me.PurchaseValueColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.PurchaseValueColumn.HeaderText = "Value without Tax"
        Me.PurchaseValueColumn.Name = "DataGridViewTextBoxColumn2"
        Me.PurchaseValueColumn.ReadOnly = True
        Me.PurchaseValueColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchaseValueColumn.Width = 147
        '
        'PurchaseTaxableColumn
        '
        Me.PurchaseTaxableColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseTaxableColumn.DataPropertyName = "Taxable"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.PurchaseTaxableColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.PurchaseTaxableColumn.HeaderText = "Taxable"
        Me.PurchaseTaxableColumn.Name = "DataGridViewTextBoxColumn3"
        Me.PurchaseTaxableColumn.ReadOnly = True
        Me.PurchaseTaxableColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchaseTaxableColumn.Width = 125
        '
        'PurchaseIgstColumn
        '
        Me.PurchaseIgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseIgstColumn.DataPropertyName = "IGST"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        Me.PurchaseIgstColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.PurchaseIgstColumn.HeaderText = "IGST"
        Me.PurchaseIgstColumn.Name = "DataGridViewTextBoxColumn4"
        Me.PurchaseIgstColumn.ReadOnly = True
        Me.PurchaseIgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PurchaseCgstColumn
        '
        Me.PurchaseCgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseCgstColumn.DataPropertyName = "CGST"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "c"
        Me.PurchaseCgstColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.PurchaseCgstColumn.HeaderText = "CGST"
        Me.PurchaseCgstColumn.Name = "DataGridViewTextBoxColumn5"
        Me.PurchaseCgstColumn.ReadOnly = True
        Me.PurchaseCgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PurchaseSgstColumn
        '
        Me.PurchaseSgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseSgstColumn.DataPropertyName = "SGST"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "c"
        Me.PurchaseSgstColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.PurchaseSgstColumn.HeaderText = "SGST"
        Me.PurchaseSgstColumn.Name = "DataGridViewTextBoxColumn6"
        Me.PurchaseSgstColumn.ReadOnly = True
        Me.PurchaseSgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PurchaseCessColumn
        '
        Me.PurchaseCessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseCessColumn.DataPropertyName = "CESS"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "c"
        Me.PurchaseCessColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.PurchaseCessColumn.HeaderText = "CESS"
        Me.PurchaseCessColumn.Name = "DataGridViewTextBoxColumn7"
        Me.PurchaseCessColumn.ReadOnly = True
        Me.PurchaseCessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PurchaseTotalColumn
        '
        Me.PurchaseTotalColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseTotalColumn.DataPropertyName = "TotalValue"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "c"
        Me.PurchaseTotalColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.PurchaseTotalColumn.HeaderText = "Total Value"
        Me.PurchaseTotalColumn.Name = "DataGridViewTextBoxColumn8"
        Me.PurchaseTotalColumn.ReadOnly = True
        Me.PurchaseTotalColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchaseTotalColumn.Width = 125
        '
        'SaleGrid
        '
        Me.SaleGrid.AllowUserToAddRows = False
        Me.SaleGrid.AllowUserToDeleteRows = False
        Me.SaleGrid.AllowUserToResizeColumns = False
        Me.SaleGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SaleGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.SaleGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.SaleGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SaleGrid.CausesValidation = False
        Me.SaleGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.SaleGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SaleGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.SaleGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SaleGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SaleHeadColumn, Me.SaleValueColumn, Me.SaleTaxableColumn, Me.SaleIgstColumn, Me.SaleCgstColumn, Me.SaleSgstColumn, Me.SaleCessColumn, Me.SaleTotalColumn})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SaleGrid.DefaultCellStyle = DataGridViewCellStyle14
        Me.SaleGrid.EnableHeadersVisualStyles = False
        Me.SaleGrid.Location = New System.Drawing.Point(6, 6)
        Me.SaleGrid.Name = "DataGridViewSale"
        Me.SaleGrid.ReadOnly = True
        Me.SaleGrid.RowHeadersVisible = False
        Me.SaleGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.SaleGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.SaleGrid.ShowCellErrors = False
        Me.SaleGrid.ShowCellToolTips = False
        Me.SaleGrid.ShowEditingIcon = False
        Me.SaleGrid.ShowRowErrors = False
        Me.SaleGrid.Size = New System.Drawing.Size(1075, 531)
        Me.SaleGrid.TabIndex = 3
        Me.SaleGrid.TabStop = False
        '
        'SaleHeadColumn
        '
        Me.SaleHeadColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SaleHeadColumn.DataPropertyName = "Head"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SaleHeadColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.SaleHeadColumn.HeaderText = "Head"
        Me.SaleHeadColumn.Name = "Head"
        Me.SaleHeadColumn.ReadOnly = True
        Me.SaleHeadColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SaleHeadColumn.Width = 275
        '
        'SaleValueColumn
        '
        Me.SaleValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SaleValueColumn.DataPropertyName = "ValuewithoutTax"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "c"
        Me.SaleValueColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.SaleValueColumn.HeaderText = "Value without Tax"
        Me.SaleValueColumn.Name = "Valuewithouttax"
        Me.SaleValueColumn.ReadOnly = True
        Me.SaleValueColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SaleValueColumn.Width = 147
        '
        'SaleTaxableColumn
        '
        Me.SaleTaxableColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SaleTaxableColumn.DataPropertyName = "Taxable"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "c"
        Me.SaleTaxableColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.SaleTaxableColumn.HeaderText = "Taxable"
        Me.SaleTaxableColumn.Name = "Taxable"
        Me.SaleTaxableColumn.ReadOnly = True
        Me.SaleTaxableColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SaleTaxableColumn.Width = 125
        '
        'SaleIgstColumn
        '
        Me.SaleIgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SaleIgstColumn.DataPropertyName = "IGST"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "c"
        Me.SaleIgstColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.SaleIgstColumn.HeaderText = "IGST"
        Me.SaleIgstColumn.Name = "IGST"
        Me.SaleIgstColumn.ReadOnly = True
        Me.SaleIgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SaleCgstColumn
        '
        Me.SaleCgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SaleCgstColumn.DataPropertyName = "CGST"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "c"
        Me.SaleCgstColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.SaleCgstColumn.HeaderText = "CGST"
        Me.SaleCgstColumn.Name = "CGST"
        Me.SaleCgstColumn.ReadOnly = True
        Me.SaleCgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SaleSgstColumn
        '
        Me.SaleSgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SaleSgstColumn.DataPropertyName = "SGST"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "c"
        Me.SaleSgstColumn.DefaultCellStyle = DataGridViewCellStyle20
        Me.SaleSgstColumn.HeaderText = "SGST"
        Me.SaleSgstColumn.Name = "SGST"
        Me.SaleSgstColumn.ReadOnly = True
        Me.SaleSgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SaleCessColumn
        '
        Me.SaleCessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SaleCessColumn.DataPropertyName = "CESS"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "c"
        Me.SaleCessColumn.DefaultCellStyle = DataGridViewCellStyle21
        Me.SaleCessColumn.HeaderText = "CESS"
        Me.SaleCessColumn.Name = "CESS"
        Me.SaleCessColumn.ReadOnly = True
        Me.SaleCessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SaleTotalColumn
        '
        Me.SaleTotalColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SaleTotalColumn.DataPropertyName = "TotalValue"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "c"
        Me.SaleTotalColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.SaleTotalColumn.HeaderText = "Total Value"
        Me.SaleTotalColumn.Name = "TotalValue"
        Me.SaleTotalColumn.ReadOnly = True
        Me.SaleTotalColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SaleTotalColumn.Width = 125
        '
        'SaleTab
        '
        Me.SaleTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SaleTab.Controls.Add(Me.SaleLoadingImage)
        Me.SaleTab.Controls.Add(Me.SaleNoRecordsImage)
        Me.SaleTab.Controls.Add(Me.SaleGrid)
        Me.SaleTab.Location = New System.Drawing.Point(4, 22)
        Me.SaleTab.Name = "TabPage1"
        Me.SaleTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SaleTab.Size = New System.Drawing.Size(1087, 543)
        Me.SaleTab.TabIndex = 0
        Me.SaleTab.Text = "Sale"
        '
        'SaleLoadingImage
        '
        Me.SaleLoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.SaleLoadingImage.Location = New System.Drawing.Point(518, 246)
        Me.SaleLoadingImage.Name = "ImageLoadingSale"
        Me.SaleLoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.SaleLoadingImage.TabIndex = 153
        Me.SaleLoadingImage.TabStop = False
        Me.SaleLoadingImage.Visible = False
        '
        'SaleNoRecordsImage
        '
        Me.SaleNoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.SaleNoRecordsImage.Location = New System.Drawing.Point(455, 216)
        Me.SaleNoRecordsImage.Name = "ImageNoRecordsSale"
        Me.SaleNoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.SaleNoRecordsImage.TabIndex = 152
        Me.SaleNoRecordsImage.TabStop = False
        '
        'ReportTabs
        '
        Me.ReportTabs.Controls.Add(Me.Table31Tab)
        Me.ReportTabs.Controls.Add(Me.Table4Tab)
        Me.ReportTabs.Controls.Add(Me.Table5Tab)
        Me.ReportTabs.Controls.Add(Me.SaleTab)
        Me.ReportTabs.Controls.Add(Me.PurchaseTab)
        Me.ReportTabs.Controls.Add(Me.OutwardTab)
        Me.ReportTabs.Location = New System.Drawing.Point(12, 10)
        Me.ReportTabs.Name = "TabControl1"
        Me.ReportTabs.SelectedIndex = 0
        Me.ReportTabs.Size = New System.Drawing.Size(1095, 569)
        Me.ReportTabs.TabIndex = 28
        '
        'Table31Tab
        '
        Me.Table31Tab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Table31Tab.Controls.Add(Me.Table31LoadingImage)
        Me.Table31Tab.Controls.Add(Me.Table31NoRecordsImage)
        Me.Table31Tab.Controls.Add(Me.Table31Grid)
        Me.Table31Tab.Location = New System.Drawing.Point(4, 22)
        Me.Table31Tab.Name = "TabPage4"
        Me.Table31Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.Table31Tab.Size = New System.Drawing.Size(1087, 543)
        Me.Table31Tab.TabIndex = 3
        Me.Table31Tab.Text = "Table 3.1"
        '
        'Table31LoadingImage
        '
        Me.Table31LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.Table31LoadingImage.Location = New System.Drawing.Point(518, 246)
        Me.Table31LoadingImage.Name = "ImageLoading31"
        Me.Table31LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.Table31LoadingImage.TabIndex = 156
        Me.Table31LoadingImage.TabStop = False
        Me.Table31LoadingImage.Visible = False
        '
        'Table31NoRecordsImage
        '
        Me.Table31NoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.Table31NoRecordsImage.Location = New System.Drawing.Point(455, 216)
        Me.Table31NoRecordsImage.Name = "ImageNoRecords31"
        Me.Table31NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.Table31NoRecordsImage.TabIndex = 155
        Me.Table31NoRecordsImage.TabStop = False
        '
        'Table31Grid
        '
        Me.Table31Grid.AllowUserToAddRows = False
        Me.Table31Grid.AllowUserToDeleteRows = False
        Me.Table31Grid.AllowUserToResizeColumns = False
        Me.Table31Grid.AllowUserToResizeRows = False
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Table31Grid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
        Me.Table31Grid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Table31Grid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Table31Grid.CausesValidation = False
        Me.Table31Grid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.Table31Grid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle24.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Table31Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.Table31Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Table31Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Table31NatureColumn, Me.Table31TaxableColumn, Me.Table31IgstColumn, Me.Table31CgstColumn, Me.Table31SgstColumn, Me.Table31CessColumn})
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Table31Grid.DefaultCellStyle = DataGridViewCellStyle25
        Me.Table31Grid.EnableHeadersVisualStyles = False
        Me.Table31Grid.Location = New System.Drawing.Point(6, 6)
        Me.Table31Grid.Name = "DataGridView31"
        Me.Table31Grid.ReadOnly = True
        Me.Table31Grid.RowHeadersVisible = False
        Me.Table31Grid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Table31Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Table31Grid.ShowCellErrors = False
        Me.Table31Grid.ShowCellToolTips = False
        Me.Table31Grid.ShowEditingIcon = False
        Me.Table31Grid.ShowRowErrors = False
        Me.Table31Grid.Size = New System.Drawing.Size(1075, 531)
        Me.Table31Grid.TabIndex = 154
        Me.Table31Grid.TabStop = False
        '
        'Table31NatureColumn
        '
        Me.Table31NatureColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table31NatureColumn.DataPropertyName = "Head"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Table31NatureColumn.DefaultCellStyle = DataGridViewCellStyle26
        Me.Table31NatureColumn.HeaderText = "Nature of Supplies"
        Me.Table31NatureColumn.Name = "DataGridViewTextBoxColumn9"
        Me.Table31NatureColumn.ReadOnly = True
        Me.Table31NatureColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table31NatureColumn.Width = 324
        '
        'Table31TaxableColumn
        '
        Me.Table31TaxableColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table31TaxableColumn.DataPropertyName = "Taxable"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "c"
        Me.Table31TaxableColumn.DefaultCellStyle = DataGridViewCellStyle27
        Me.Table31TaxableColumn.HeaderText = "Total Taxable Value"
        Me.Table31TaxableColumn.Name = "DataGridViewTextBoxColumn11"
        Me.Table31TaxableColumn.ReadOnly = True
        Me.Table31TaxableColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table31TaxableColumn.Width = 150
        '
        'Table31IgstColumn
        '
        Me.Table31IgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table31IgstColumn.DataPropertyName = "IGST"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "c"
        Me.Table31IgstColumn.DefaultCellStyle = DataGridViewCellStyle28
        Me.Table31IgstColumn.HeaderText = "Integrated Tax"
        Me.Table31IgstColumn.Name = "DataGridViewTextBoxColumn12"
        Me.Table31IgstColumn.ReadOnly = True
        Me.Table31IgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table31IgstColumn.Width = 150
        '
        'Table31CgstColumn
        '
        Me.Table31CgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table31CgstColumn.DataPropertyName = "CGST"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "c"
        Me.Table31CgstColumn.DefaultCellStyle = DataGridViewCellStyle29
        Me.Table31CgstColumn.HeaderText = "Central Tax"
        Me.Table31CgstColumn.Name = "DataGridViewTextBoxColumn13"
        Me.Table31CgstColumn.ReadOnly = True
        Me.Table31CgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table31CgstColumn.Width = 150
        '
        'Table31SgstColumn
        '
        Me.Table31SgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table31SgstColumn.DataPropertyName = "SGST"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "c"
        Me.Table31SgstColumn.DefaultCellStyle = DataGridViewCellStyle30
        Me.Table31SgstColumn.HeaderText = "State/UT Tax"
        Me.Table31SgstColumn.Name = "DataGridViewTextBoxColumn14"
        Me.Table31SgstColumn.ReadOnly = True
        Me.Table31SgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table31SgstColumn.Width = 150
        '
        'Table31CessColumn
        '
        Me.Table31CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table31CessColumn.DataPropertyName = "CESS"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "c"
        Me.Table31CessColumn.DefaultCellStyle = DataGridViewCellStyle31
        Me.Table31CessColumn.HeaderText = "Cess"
        Me.Table31CessColumn.Name = "DataGridViewTextBoxColumn15"
        Me.Table31CessColumn.ReadOnly = True
        Me.Table31CessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table31CessColumn.Width = 150
        '
        'Table4Tab
        '
        Me.Table4Tab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Table4Tab.Controls.Add(Me.Table4LoadingImage)
        Me.Table4Tab.Controls.Add(Me.Table4NoRecordsImage)
        Me.Table4Tab.Controls.Add(Me.Table4Grid)
        Me.Table4Tab.Location = New System.Drawing.Point(4, 22)
        Me.Table4Tab.Name = "TabPage6"
        Me.Table4Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.Table4Tab.Size = New System.Drawing.Size(1087, 543)
        Me.Table4Tab.TabIndex = 5
        Me.Table4Tab.Text = "Table 4"
        '
        'Table4LoadingImage
        '
        Me.Table4LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.Table4LoadingImage.Location = New System.Drawing.Point(518, 246)
        Me.Table4LoadingImage.Name = "ImageLoading4"
        Me.Table4LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.Table4LoadingImage.TabIndex = 159
        Me.Table4LoadingImage.TabStop = False
        Me.Table4LoadingImage.Visible = False
        '
        'Table4NoRecordsImage
        '
        Me.Table4NoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.Table4NoRecordsImage.Location = New System.Drawing.Point(455, 216)
        Me.Table4NoRecordsImage.Name = "ImageNoRecords4"
        Me.Table4NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.Table4NoRecordsImage.TabIndex = 158
        Me.Table4NoRecordsImage.TabStop = False
        '
        'Table4Grid
        '
        Me.Table4Grid.AllowUserToAddRows = False
        Me.Table4Grid.AllowUserToDeleteRows = False
        Me.Table4Grid.AllowUserToResizeColumns = False
        Me.Table4Grid.AllowUserToResizeRows = False
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Table4Grid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle32
        Me.Table4Grid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Table4Grid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Table4Grid.CausesValidation = False
        Me.Table4Grid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.Table4Grid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle33.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Table4Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.Table4Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Table4Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Table4DetailsColumn, Me.Table4IgstColumn, Me.Table4CgstColumn, Me.Table4SgstColumn, Me.Table4CessColumn})
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Table4Grid.DefaultCellStyle = DataGridViewCellStyle34
        Me.Table4Grid.EnableHeadersVisualStyles = False
        Me.Table4Grid.Location = New System.Drawing.Point(6, 6)
        Me.Table4Grid.Name = "DataGridView4"
        Me.Table4Grid.ReadOnly = True
        Me.Table4Grid.RowHeadersVisible = False
        Me.Table4Grid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Table4Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Table4Grid.ShowCellErrors = False
        Me.Table4Grid.ShowCellToolTips = False
        Me.Table4Grid.ShowEditingIcon = False
        Me.Table4Grid.ShowRowErrors = False
        Me.Table4Grid.Size = New System.Drawing.Size(1075, 531)
        Me.Table4Grid.TabIndex = 157
        Me.Table4Grid.TabStop = False
        '
        'Table4DetailsColumn
        '
        Me.Table4DetailsColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table4DetailsColumn.DataPropertyName = "Head"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Table4DetailsColumn.DefaultCellStyle = DataGridViewCellStyle35
        Me.Table4DetailsColumn.HeaderText = "Details"
        Me.Table4DetailsColumn.Name = "DataGridViewTextBoxColumn19"
        Me.Table4DetailsColumn.ReadOnly = True
        Me.Table4DetailsColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table4DetailsColumn.Width = 457
        '
        'Table4IgstColumn
        '
        Me.Table4IgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table4IgstColumn.DataPropertyName = "IGST"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "c"
        Me.Table4IgstColumn.DefaultCellStyle = DataGridViewCellStyle36
        Me.Table4IgstColumn.HeaderText = "Integrated Tax"
        Me.Table4IgstColumn.Name = "DataGridViewTextBoxColumn21"
        Me.Table4IgstColumn.ReadOnly = True
        Me.Table4IgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table4IgstColumn.Width = 150
        '
        'Table4CgstColumn
        '
        Me.Table4CgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table4CgstColumn.DataPropertyName = "CGST"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "c"
        Me.Table4CgstColumn.DefaultCellStyle = DataGridViewCellStyle37
        Me.Table4CgstColumn.HeaderText = "Central Tax"
        Me.Table4CgstColumn.Name = "DataGridViewTextBoxColumn22"
        Me.Table4CgstColumn.ReadOnly = True
        Me.Table4CgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table4CgstColumn.Width = 150
        '
        'Table4SgstColumn
        '
        Me.Table4SgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table4SgstColumn.DataPropertyName = "SGST"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle38.Format = "c"
        Me.Table4SgstColumn.DefaultCellStyle = DataGridViewCellStyle38
        Me.Table4SgstColumn.HeaderText = "State/UT Tax"
        Me.Table4SgstColumn.Name = "DataGridViewTextBoxColumn23"
        Me.Table4SgstColumn.ReadOnly = True
        Me.Table4SgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table4SgstColumn.Width = 150
        '
        'Table4CessColumn
        '
        Me.Table4CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table4CessColumn.DataPropertyName = "CESS"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.Format = "c"
        Me.Table4CessColumn.DefaultCellStyle = DataGridViewCellStyle39
        Me.Table4CessColumn.HeaderText = "Cess"
        Me.Table4CessColumn.Name = "DataGridViewTextBoxColumn24"
        Me.Table4CessColumn.ReadOnly = True
        Me.Table4CessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table4CessColumn.Width = 150
        '
        'Table5Tab
        '
        Me.Table5Tab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Table5Tab.Controls.Add(Me.Table5LoadingImage)
        Me.Table5Tab.Controls.Add(Me.Table5NoRecordsImage)
        Me.Table5Tab.Controls.Add(Me.Table5Grid)
        Me.Table5Tab.Location = New System.Drawing.Point(4, 22)
        Me.Table5Tab.Name = "TabPage7"
        Me.Table5Tab.Padding = New System.Windows.Forms.Padding(3)
        Me.Table5Tab.Size = New System.Drawing.Size(1087, 543)
        Me.Table5Tab.TabIndex = 6
        Me.Table5Tab.Text = "Table 5"
        '
        'Table5LoadingImage
        '
        Me.Table5LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.Table5LoadingImage.Location = New System.Drawing.Point(518, 246)
        Me.Table5LoadingImage.Name = "ImageLoading5"
        Me.Table5LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.Table5LoadingImage.TabIndex = 163
        Me.Table5LoadingImage.TabStop = False
        Me.Table5LoadingImage.Visible = False
        '
        'Table5NoRecordsImage
        '
        Me.Table5NoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.Table5NoRecordsImage.Location = New System.Drawing.Point(455, 216)
        Me.Table5NoRecordsImage.Name = "ImageNoRecords5"
        Me.Table5NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.Table5NoRecordsImage.TabIndex = 162
        Me.Table5NoRecordsImage.TabStop = False
        '
        'Table5Grid
        '
        Me.Table5Grid.AllowUserToAddRows = False
        Me.Table5Grid.AllowUserToDeleteRows = False
        Me.Table5Grid.AllowUserToResizeColumns = False
        Me.Table5Grid.AllowUserToResizeRows = False
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Table5Grid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle40
        Me.Table5Grid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Table5Grid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Table5Grid.CausesValidation = False
        Me.Table5Grid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.Table5Grid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle41.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle41.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Table5Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.Table5Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Table5Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Table5NatureColumn, Me.Table5InterStateColumn, Me.Table5IntraStateColumn})
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Table5Grid.DefaultCellStyle = DataGridViewCellStyle42
        Me.Table5Grid.EnableHeadersVisualStyles = False
        Me.Table5Grid.Location = New System.Drawing.Point(6, 6)
        Me.Table5Grid.Name = "DataGridView5"
        Me.Table5Grid.ReadOnly = True
        Me.Table5Grid.RowHeadersVisible = False
        Me.Table5Grid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Table5Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Table5Grid.ShowCellErrors = False
        Me.Table5Grid.ShowCellToolTips = False
        Me.Table5Grid.ShowEditingIcon = False
        Me.Table5Grid.ShowRowErrors = False
        Me.Table5Grid.Size = New System.Drawing.Size(1075, 534)
        Me.Table5Grid.TabIndex = 161
        Me.Table5Grid.TabStop = False
        '
        'OutwardTab
        '
        Me.OutwardTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.OutwardTab.Controls.Add(Me.OutwardLoadingImage)
        Me.OutwardTab.Controls.Add(Me.OutwardNoRecordsImage)
        Me.OutwardTab.Controls.Add(Me.OutwardGrid)
        Me.OutwardTab.Location = New System.Drawing.Point(4, 22)
        Me.OutwardTab.Name = "TabPage3"
        Me.OutwardTab.Size = New System.Drawing.Size(1087, 543)
        Me.OutwardTab.TabIndex = 2
        Me.OutwardTab.Text = "Statewise Outward Supply"
        '
        'OutwardLoadingImage
        '
        Me.OutwardLoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.OutwardLoadingImage.Location = New System.Drawing.Point(518, 246)
        Me.OutwardLoadingImage.Name = "ImageLoadingOutward"
        Me.OutwardLoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.OutwardLoadingImage.TabIndex = 157
        Me.OutwardLoadingImage.TabStop = False
        Me.OutwardLoadingImage.Visible = False
        '
        'OutwardNoRecordsImage
        '
        Me.OutwardNoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.OutwardNoRecordsImage.Location = New System.Drawing.Point(455, 216)
        Me.OutwardNoRecordsImage.Name = "ImageNoRecordsOutward"
        Me.OutwardNoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.OutwardNoRecordsImage.TabIndex = 156
        Me.OutwardNoRecordsImage.TabStop = False
        '
        'OutwardGrid
        '
        Me.OutwardGrid.AllowUserToAddRows = False
        Me.OutwardGrid.AllowUserToDeleteRows = False
        Me.OutwardGrid.AllowUserToResizeColumns = False
        Me.OutwardGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.OutwardGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle43
        Me.OutwardGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.OutwardGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.OutwardGrid.CausesValidation = False
        Me.OutwardGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.OutwardGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle44.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle44.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle44.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.OutwardGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle44
        Me.OutwardGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.OutwardGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OutwardStateColumn, Me.OutwardSupplierTypeColumn, Me.OutwardTaxableColumn, Me.OutwardIgstColumn})
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle45.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OutwardGrid.DefaultCellStyle = DataGridViewCellStyle45
        Me.OutwardGrid.EnableHeadersVisualStyles = False
        Me.OutwardGrid.Location = New System.Drawing.Point(6, 6)
        Me.OutwardGrid.Name = "DataGridViewOutward"
        Me.OutwardGrid.ReadOnly = True
        Me.OutwardGrid.RowHeadersVisible = False
        Me.OutwardGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.OutwardGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.OutwardGrid.ShowCellErrors = False
        Me.OutwardGrid.ShowCellToolTips = False
        Me.OutwardGrid.ShowEditingIcon = False
        Me.OutwardGrid.ShowRowErrors = False
        Me.OutwardGrid.Size = New System.Drawing.Size(1075, 534)
        Me.OutwardGrid.TabIndex = 5
        Me.OutwardGrid.TabStop = False
        '
        'OutwardStateColumn
        '
        Me.OutwardStateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OutwardStateColumn.DataPropertyName = "ClientState"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.OutwardStateColumn.DefaultCellStyle = DataGridViewCellStyle46
        Me.OutwardStateColumn.HeaderText = "State"
        Me.OutwardStateColumn.Name = "State"
        Me.OutwardStateColumn.ReadOnly = True
        Me.OutwardStateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OutwardStateColumn.Width = 499
        '
        'OutwardSupplierTypeColumn
        '
        Me.OutwardSupplierTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OutwardSupplierTypeColumn.DataPropertyName = "Type"
        Me.OutwardSupplierTypeColumn.HeaderText = "Supplier Type"
        Me.OutwardSupplierTypeColumn.Name = "SupplierType"
        Me.OutwardSupplierTypeColumn.ReadOnly = True
        Me.OutwardSupplierTypeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OutwardSupplierTypeColumn.Width = 225
        '
        'OutwardTaxableColumn
        '
        Me.OutwardTaxableColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OutwardTaxableColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Format = "c"
        Me.OutwardTaxableColumn.DefaultCellStyle = DataGridViewCellStyle47
        Me.OutwardTaxableColumn.HeaderText = "Total Taxable Value"
        Me.OutwardTaxableColumn.Name = "TotalTaxable"
        Me.OutwardTaxableColumn.ReadOnly = True
        Me.OutwardTaxableColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OutwardTaxableColumn.Width = 225
        '
        'OutwardIgstColumn
        '
        Me.OutwardIgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OutwardIgstColumn.DataPropertyName = "IGSTRate"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.OutwardIgstColumn.DefaultCellStyle = DataGridViewCellStyle48
        Me.OutwardIgstColumn.HeaderText = "IGST"
        Me.OutwardIgstColumn.Name = "IGST1"
        Me.OutwardIgstColumn.ReadOnly = True
        Me.OutwardIgstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OutwardIgstColumn.Width = 125
        '
        'UnregisteredNoticeLabel
        '
        Me.UnregisteredNoticeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnregisteredNoticeLabel.Image = CType(ImageResources.IconInfoPopup24, System.Drawing.Image)
        Me.UnregisteredNoticeLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnregisteredNoticeLabel.Location = New System.Drawing.Point(13, 591)
        Me.UnregisteredNoticeLabel.Name = "Label1"
        Me.UnregisteredNoticeLabel.Size = New System.Drawing.Size(370, 23)
        Me.UnregisteredNoticeLabel.TabIndex = 29
        Me.UnregisteredNoticeLabel.Text = "Outside State Supplies to Unregistered, Composition or UIN holders"
        Me.UnregisteredNoticeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.UnregisteredNoticeLabel.Visible = False
        '
        'OutwardWorker
        '
        Me.OutwardWorker.WorkerSupportsCancellation = True
        '
        'Table31Worker
        '
        Me.Table31Worker.WorkerSupportsCancellation = True
        '
        'Table4Worker
        '
        Me.Table4Worker.WorkerSupportsCancellation = True
        '
        'Table5Worker
        '
        Me.Table5Worker.WorkerSupportsCancellation = True
        '
        'Table5NatureColumn
        '
        Me.Table5NatureColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table5NatureColumn.DataPropertyName = "Head"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Table5NatureColumn.DefaultCellStyle = DataGridViewCellStyle49
        Me.Table5NatureColumn.HeaderText = "Nature of Supplies"
        Me.Table5NatureColumn.Name = "DataGridViewTextBoxColumn20"
        Me.Table5NatureColumn.ReadOnly = True
        Me.Table5NatureColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table5NatureColumn.Width = 574
        '
        'Table5InterStateColumn
        '
        Me.Table5InterStateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table5InterStateColumn.DataPropertyName = "InterstateAmt"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle50.Format = "c"
        Me.Table5InterStateColumn.DefaultCellStyle = DataGridViewCellStyle50
        Me.Table5InterStateColumn.HeaderText = "Inter-State Supplies"
        Me.Table5InterStateColumn.Name = "DataGridViewTextBoxColumn25"
        Me.Table5InterStateColumn.ReadOnly = True
        Me.Table5InterStateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table5InterStateColumn.Width = 250
        '
        'Table5IntraStateColumn
        '
        Me.Table5IntraStateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Table5IntraStateColumn.DataPropertyName = "IntrastateAmt"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle51.Format = "c"
        Me.Table5IntraStateColumn.DefaultCellStyle = DataGridViewCellStyle51
        Me.Table5IntraStateColumn.HeaderText = "Intra-State Supplies"
        Me.Table5IntraStateColumn.Name = "DataGridViewTextBoxColumn26"
        Me.Table5IntraStateColumn.ReadOnly = True
        Me.Table5IntraStateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Table5IntraStateColumn.Width = 250
        '
        'GstrReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1119, 625)
        Me.Controls.Add(Me.UnregisteredNoticeLabel)
        Me.Controls.Add(Me.ExportLink)
        Me.Controls.Add(Me.ReportTabs)
        Me.Controls.Add(Me.EmailLink)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgstr3b"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GSTR-3B Returns"
        Me.PurchaseTab.ResumeLayout(False)
        CType(Me.PurchaseLoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PurchaseNoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PurchaseGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SaleGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaleTab.ResumeLayout(False)
        CType(Me.SaleLoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SaleNoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ReportTabs.ResumeLayout(False)
        Me.Table31Tab.ResumeLayout(False)
        CType(Me.Table31LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Table31NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Table31Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Table4Tab.ResumeLayout(False)
        CType(Me.Table4LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Table4NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Table4Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Table5Tab.ResumeLayout(False)
        CType(Me.Table5LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Table5NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Table5Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OutwardTab.ResumeLayout(False)
        CType(Me.OutwardLoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OutwardNoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OutwardGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTipHelper As ToolTip
    Friend WithEvents ExportLink As LinkLabel
    Friend WithEvents EmailLink As LinkLabel
    Friend WithEvents PurchaseWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SupplyWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SaleWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents UnregisteredNoticeLabel As Label
    Friend WithEvents PurchaseTab As TabPage
    Friend WithEvents SaleLoadingImage As PictureBox
    Friend WithEvents SaleNoRecordsImage As PictureBox
    Friend WithEvents SaleGrid As DataGridView
    Friend WithEvents SaleTab As TabPage
    Friend WithEvents ReportTabs As TabControl
    Friend WithEvents OutwardTab As TabPage
    Friend WithEvents OutwardLoadingImage As PictureBox
    Friend WithEvents OutwardNoRecordsImage As PictureBox
    Friend WithEvents OutwardGrid As DataGridView
    Friend WithEvents PurchaseLoadingImage As PictureBox
    Friend WithEvents PurchaseNoRecordsImage As PictureBox
    Friend WithEvents PurchaseGrid As DataGridView
    Friend WithEvents OutwardWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents PurchaseHeadColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchaseValueColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchaseTaxableColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchaseIgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchaseCgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchaseSgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchaseCessColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchaseTotalColumn As DataGridViewTextBoxColumn
    Friend WithEvents SaleHeadColumn As DataGridViewTextBoxColumn
    Friend WithEvents SaleValueColumn As DataGridViewTextBoxColumn
    Friend WithEvents SaleTaxableColumn As DataGridViewTextBoxColumn
    Friend WithEvents SaleIgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents SaleCgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents SaleSgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents SaleCessColumn As DataGridViewTextBoxColumn
    Friend WithEvents SaleTotalColumn As DataGridViewTextBoxColumn
    Friend WithEvents OutwardStateColumn As DataGridViewTextBoxColumn
    Friend WithEvents OutwardSupplierTypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents OutwardTaxableColumn As DataGridViewTextBoxColumn
    Friend WithEvents OutwardIgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table31Tab As TabPage
    Friend WithEvents Table31LoadingImage As PictureBox
    Friend WithEvents Table31NoRecordsImage As PictureBox
    Friend WithEvents Table31Grid As DataGridView
    Friend WithEvents Table31NatureColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table31TaxableColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table31IgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table31CgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table31SgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table31CessColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table4Tab As TabPage
    Friend WithEvents Table4LoadingImage As PictureBox
    Friend WithEvents Table4NoRecordsImage As PictureBox
    Friend WithEvents Table4Grid As DataGridView
    Friend WithEvents Table5Tab As TabPage
    Friend WithEvents Table5LoadingImage As PictureBox
    Friend WithEvents Table5NoRecordsImage As PictureBox
    Friend WithEvents Table5Grid As DataGridView
    Friend WithEvents Table31Worker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Table4Worker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Table4DetailsColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table4IgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table4CgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table4SgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table4CessColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table5Worker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Table5NatureColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table5InterStateColumn As DataGridViewTextBoxColumn
    Friend WithEvents Table5IntraStateColumn As DataGridViewTextBoxColumn
End Class
