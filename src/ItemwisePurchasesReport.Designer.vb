<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemwisePurchasesReport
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemwisePurchasesReport))
        Me.SupplierCombo = New System.Windows.Forms.ComboBox()
        Me.SupplierLabel = New System.Windows.Forms.Label()
        Me.BrandCombo = New System.Windows.Forms.ComboBox()
        Me.BrandLabel = New System.Windows.Forms.Label()
        Me.GroupCombo = New System.Windows.Forms.ComboBox()
        Me.GroupLabel = New System.Windows.Forms.Label()
        Me.ItemLabel = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.UptoPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.UpToLabel = New System.Windows.Forms.Label()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.DataGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ResultGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TopBar = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.TypeCombo = New System.Windows.Forms.ComboBox()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.Last30DaysLabel = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.Last7DaysLabel = New System.Windows.Forms.Label()
        Me.TaxSummaryLabel = New System.Windows.Forms.Label()
        Me.AmountSummaryLabel = New System.Windows.Forms.Label()
        Me.ChartHeaderPanel = New System.Windows.Forms.Panel()
        Me.ChartTitleLabel = New System.Windows.Forms.Label()
        Me.ItemChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.FooterLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.PdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelButton = New System.Windows.Forms.PictureBox()
        Me.BottomBar = New System.Windows.Forms.Panel()
        Me.SuggestionList = New System.Windows.Forms.ListBox()
        Me.ItemTextBox = New System.Windows.Forms.TextBox()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.ChartHeaderPanel.SuspendLayout()
        CType(Me.ItemChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FooterPanel.SuspendLayout()
        Me.FooterLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfPanel.SuspendLayout()
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SupplierCombo
        '
        Me.SupplierCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SupplierCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SupplierCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SupplierCombo.FormattingEnabled = True
        Me.SupplierCombo.Location = New System.Drawing.Point(678, 30)
        Me.SupplierCombo.MaxLength = 50
        Me.SupplierCombo.Name = "cmbsupplier"
        Me.SupplierCombo.Size = New System.Drawing.Size(200, 23)
        Me.SupplierCombo.TabIndex = 3
        '
        'SupplierLabel
        '
        Me.SupplierLabel.AutoSize = True
        Me.SupplierLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SupplierLabel.Location = New System.Drawing.Point(675, 12)
        Me.SupplierLabel.Name = "Label5"
        Me.SupplierLabel.Size = New System.Drawing.Size(50, 15)
        Me.SupplierLabel.TabIndex = 181
        Me.SupplierLabel.Text = "Supplier"
        '
        'BrandCombo
        '
        Me.BrandCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BrandCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BrandCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandCombo.FormattingEnabled = True
        Me.BrandCombo.Location = New System.Drawing.Point(236, 30)
        Me.BrandCombo.MaxLength = 50
        Me.BrandCombo.Name = "cmbbrand"
        Me.BrandCombo.Size = New System.Drawing.Size(200, 23)
        Me.BrandCombo.TabIndex = 1
        '
        'BrandLabel
        '
        Me.BrandLabel.AutoSize = True
        Me.BrandLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandLabel.Location = New System.Drawing.Point(233, 12)
        Me.BrandLabel.Name = "Label4"
        Me.BrandLabel.Size = New System.Drawing.Size(38, 15)
        Me.BrandLabel.TabIndex = 179
        Me.BrandLabel.Text = "Brand"
        '
        'GroupCombo
        '
        Me.GroupCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GroupCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GroupCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupCombo.FormattingEnabled = True
        Me.GroupCombo.Location = New System.Drawing.Point(15, 30)
        Me.GroupCombo.MaxLength = 50
        Me.GroupCombo.Name = "cmbgroup"
        Me.GroupCombo.Size = New System.Drawing.Size(200, 23)
        Me.GroupCombo.TabIndex = 0
        '
        'GroupLabel
        '
        Me.GroupLabel.AutoSize = True
        Me.GroupLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupLabel.Location = New System.Drawing.Point(12, 12)
        Me.GroupLabel.Name = "Label3"
        Me.GroupLabel.Size = New System.Drawing.Size(40, 15)
        Me.GroupLabel.TabIndex = 177
        Me.GroupLabel.Text = "Group"
        '
        'ItemLabel
        '
        Me.ItemLabel.AutoSize = True
        Me.ItemLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemLabel.Location = New System.Drawing.Point(454, 12)
        Me.ItemLabel.Name = "Label2"
        Me.ItemLabel.Size = New System.Drawing.Size(31, 15)
        Me.ItemLabel.TabIndex = 149
        Me.ItemLabel.Text = "Item"
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = ImageResources.IconRestart24
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(798, 71)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 8
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(698, 71)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 7
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'UptoPicker
        '
        Me.UptoPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UptoPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UptoPicker.Location = New System.Drawing.Point(457, 78)
        Me.UptoPicker.Name = "dtpupto"
        Me.UptoPicker.Size = New System.Drawing.Size(200, 23)
        Me.UptoPicker.TabIndex = 148
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(236, 78)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(200, 23)
        Me.FromPicker.TabIndex = 5
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(233, 60)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 146
        Me.FromLabel.Text = "From"
        '
        'UpToLabel
        '
        Me.UpToLabel.AutoSize = True
        Me.UpToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabel.Location = New System.Drawing.Point(454, 60)
        Me.UpToLabel.Name = "Label24"
        Me.UpToLabel.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabel.TabIndex = 145
        Me.UpToLabel.Text = "Up to"
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'DataGroup
        '
        Me.DataGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroup.Controls.Add(Me.LoadingImage)
        Me.DataGroup.Controls.Add(Me.NoRecordsImage)
        Me.DataGroup.Controls.Add(Me.ResultGrid)
        Me.DataGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroup.Location = New System.Drawing.Point(12, 160)
        Me.DataGroup.Name = "GroupBoxData"
        Me.DataGroup.Size = New System.Drawing.Size(891, 509)
        Me.DataGroup.TabIndex = 172
        Me.DataGroup.TabStop = False
        Me.DataGroup.Text = "Search Result(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(420, 229)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 176
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(357, 199)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 175
        Me.NoRecordsImage.TabStop = False
        '
        'ResultGrid
        '
        Me.ResultGrid.AllowUserToAddRows = False
        Me.ResultGrid.AllowUserToDeleteRows = False
        Me.ResultGrid.AllowUserToResizeColumns = False
        Me.ResultGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ResultGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultGrid.CausesValidation = False
        Me.ResultGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ResultGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ResultGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ItemColumn, Me.QtyColumn, Me.AmountColumn, Me.TaxColumn, Me.TaxAmountColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ResultGrid.EnableHeadersVisualStyles = False
        Me.ResultGrid.Location = New System.Drawing.Point(6, 22)
        Me.ResultGrid.Name = "DataGridView1"
        Me.ResultGrid.ReadOnly = True
        Me.ResultGrid.RowHeadersVisible = False
        Me.ResultGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultGrid.ShowCellErrors = False
        Me.ResultGrid.ShowCellToolTips = False
        Me.ResultGrid.ShowEditingIcon = False
        Me.ResultGrid.ShowRowErrors = False
        Me.ResultGrid.Size = New System.Drawing.Size(879, 481)
        Me.ResultGrid.TabIndex = 162
        Me.ResultGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'ItemColumn
        '
        Me.ItemColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ItemColumn.HeaderText = "Item"
        Me.ItemColumn.Name = "IType"
        Me.ItemColumn.ReadOnly = True
        Me.ItemColumn.Width = 538
        '
        'QtyColumn
        '
        Me.QtyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QtyColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QtyColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.QtyColumn.HeaderText = "Qty."
        Me.QtyColumn.Name = "QtySold"
        Me.QtyColumn.ReadOnly = True
        Me.QtyColumn.Width = 110
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'TaxColumn
        '
        Me.TaxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxColumn.DataPropertyName = "Tax"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TaxColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.TaxColumn.HeaderText = "Tax (%)"
        Me.TaxColumn.Name = "Tax"
        Me.TaxColumn.ReadOnly = True
        Me.TaxColumn.Width = 125
        '
        'TaxAmountColumn
        '
        Me.TaxAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxAmountColumn.DataPropertyName = "TaxAmount"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.TaxAmountColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.TaxAmountColumn.HeaderText = "Tax Amount"
        Me.TaxAmountColumn.Name = "TaxAmt"
        Me.TaxAmountColumn.ReadOnly = True
        Me.TaxAmountColumn.Width = 125
        '
        'TopBar
        '
        Me.TopBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBar.Location = New System.Drawing.Point(-6, 0)
        Me.TopBar.Name = "Panel4"
        Me.TopBar.Size = New System.Drawing.Size(1200, 5)
        Me.TopBar.TabIndex = 187
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalPanel.Name = "Panel5"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 188
        '
        'TotalLabel
        '
        Me.TotalLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.TotalLabel.ForeColor = System.Drawing.Color.White
        Me.TotalLabel.Location = New System.Drawing.Point(3, -1)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(265, 25)
        Me.TotalLabel.TabIndex = 175
        Me.TotalLabel.Text = "0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TypeCombo
        '
        Me.TypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeCombo.FormattingEnabled = True
        Me.TypeCombo.Items.AddRange(New Object() {"All", "Non GST", "GST", "Bill of Supply"})
        Me.TypeCombo.Location = New System.Drawing.Point(15, 78)
        Me.TypeCombo.MaxLength = 50
        Me.TypeCombo.Name = "cmbtype"
        Me.TypeCombo.Size = New System.Drawing.Size(200, 23)
        Me.TypeCombo.TabIndex = 4
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeLabel.Location = New System.Drawing.Point(12, 60)
        Me.TypeLabel.Name = "Label10"
        Me.TypeLabel.Size = New System.Drawing.Size(31, 15)
        Me.TypeLabel.TabIndex = 190
        Me.TypeLabel.Text = "Type"
        '
        'Last30DaysLabel
        '
        Me.Last30DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysLabel.Location = New System.Drawing.Point(230, 122)
        Me.Last30DaysLabel.Name = "btn30days"
        Me.Last30DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysLabel.TabIndex = 206
        Me.Last30DaysLabel.Text = "30 day(s)"
        Me.Last30DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TodayLabel
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(14, 122)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 205
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YesterdayLabel
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(86, 122)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 204
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Last7DaysLabel
        '
        Me.Last7DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysLabel.Location = New System.Drawing.Point(158, 122)
        Me.Last7DaysLabel.Name = "btn7days"
        Me.Last7DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysLabel.TabIndex = 203
        Me.Last7DaysLabel.Text = "7 day(s)"
        Me.Last7DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TaxSummaryLabel
        '
        Me.TaxSummaryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TaxSummaryLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TaxSummaryLabel.Location = New System.Drawing.Point(921, 57)
        Me.TaxSummaryLabel.Name = "lblpaid2"
        Me.TaxSummaryLabel.Size = New System.Drawing.Size(261, 18)
        Me.TaxSummaryLabel.TabIndex = 208
        Me.TaxSummaryLabel.Text = "---"
        Me.TaxSummaryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AmountSummaryLabel
        '
        Me.AmountSummaryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AmountSummaryLabel.ForeColor = System.Drawing.Color.DimGray
        Me.AmountSummaryLabel.Location = New System.Drawing.Point(921, 38)
        Me.AmountSummaryLabel.Name = "lblpaid1"
        Me.AmountSummaryLabel.Size = New System.Drawing.Size(261, 19)
        Me.AmountSummaryLabel.TabIndex = 207
        Me.AmountSummaryLabel.Text = "---"
        Me.AmountSummaryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChartHeaderPanel
        '
        Me.ChartHeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ChartHeaderPanel.Controls.Add(Me.ChartTitleLabel)
        Me.ChartHeaderPanel.Location = New System.Drawing.Point(916, 168)
        Me.ChartHeaderPanel.Name = "Panel10"
        Me.ChartHeaderPanel.Size = New System.Drawing.Size(268, 30)
        Me.ChartHeaderPanel.TabIndex = 276
        '
        'ChartTitleLabel
        '
        Me.ChartTitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChartTitleLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartTitleLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChartTitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.ChartTitleLabel.Name = "btnmonth"
        Me.ChartTitleLabel.Size = New System.Drawing.Size(268, 30)
        Me.ChartTitleLabel.TabIndex = 150
        Me.ChartTitleLabel.Text = "TOP 10 ITEMS PURCHASED QUANTITYWISE"
        Me.ChartTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ItemChart
        '
        Me.ItemChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ItemChart.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.ItemChart.ChartAreas.Add(ChartArea1)
        Me.ItemChart.Location = New System.Drawing.Point(909, 186)
        Me.ItemChart.Name = "ChartClients"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.ItemChart.Series.Add(Series1)
        Me.ItemChart.Size = New System.Drawing.Size(281, 328)
        Me.ItemChart.TabIndex = 277
        Me.ItemChart.Text = "ChartClients"
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterPanel.Controls.Add(Me.FooterLayout)
        Me.FooterPanel.Location = New System.Drawing.Point(916, 645)
        Me.FooterPanel.Name = "Panel2"
        Me.FooterPanel.Size = New System.Drawing.Size(268, 31)
        Me.FooterPanel.TabIndex = 278
        '
        'FooterLayout
        '
        Me.FooterLayout.ColumnCount = 4
        Me.FooterLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.FooterLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.FooterLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.FooterLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.FooterLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.FooterLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.FooterLayout.Controls.Add(Me.PdfPanel, 1, 0)
        Me.FooterLayout.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.FooterLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FooterLayout.Location = New System.Drawing.Point(0, 0)
        Me.FooterLayout.Name = "TableLayoutPanel1"
        Me.FooterLayout.RowCount = 1
        Me.FooterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.FooterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FooterLayout.Size = New System.Drawing.Size(268, 31)
        Me.FooterLayout.TabIndex = 0
        '
        'PrintPanel
        '
        Me.PrintPanel.Controls.Add(Me.PrintButton)
        Me.PrintPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintPanel.Name = "Panel9"
        Me.PrintPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintPanel.TabIndex = 3
        '
        'PrintButton
        '
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.Image = ImageResources.IconPrintWhite241
        Me.PrintButton.Location = New System.Drawing.Point(19, 1)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(24, 24)
        Me.PrintButton.TabIndex = 194
        Me.PrintButton.TabStop = False
        '
        'EmailPanel
        '
        Me.EmailPanel.Controls.Add(Me.EmailButton)
        Me.EmailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailPanel.Name = "Panel8"
        Me.EmailPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailPanel.TabIndex = 2
        '
        'EmailButton
        '
        Me.EmailButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailButton.Image = ImageResources.IconEmail24
        Me.EmailButton.Location = New System.Drawing.Point(20, 1)
        Me.EmailButton.Name = "btnemail"
        Me.EmailButton.Size = New System.Drawing.Size(24, 24)
        Me.EmailButton.TabIndex = 197
        Me.EmailButton.TabStop = False
        '
        'PdfPanel
        '
        Me.PdfPanel.Controls.Add(Me.PdfButton)
        Me.PdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfPanel.Name = "Panel7"
        Me.PdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfPanel.TabIndex = 1
        '
        'PdfButton
        '
        Me.PdfButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfButton.Image = ImageResources.IconPdfWhite24
        Me.PdfButton.Location = New System.Drawing.Point(17, 1)
        Me.PdfButton.Name = "btnexportpdf"
        Me.PdfButton.Size = New System.Drawing.Size(24, 24)
        Me.PdfButton.TabIndex = 196
        Me.PdfButton.TabStop = False
        '
        'ExcelPanel
        '
        Me.ExcelPanel.Controls.Add(Me.ExcelButton)
        Me.ExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelPanel.Name = "Panel6"
        Me.ExcelPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelPanel.TabIndex = 0
        '
        'ExcelButton
        '
        Me.ExcelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelButton.Image = ImageResources.IconWhiteExcel24
        Me.ExcelButton.Location = New System.Drawing.Point(15, 1)
        Me.ExcelButton.Name = "btnexcelexport"
        Me.ExcelButton.Size = New System.Drawing.Size(24, 24)
        Me.ExcelButton.TabIndex = 195
        Me.ExcelButton.TabStop = False
        '
        'BottomBar
        '
        Me.BottomBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBar.Location = New System.Drawing.Point(-5, 676)
        Me.BottomBar.Name = "Panel1"
        Me.BottomBar.Size = New System.Drawing.Size(1200, 5)
        Me.BottomBar.TabIndex = 279
        '
        'SuggestionList
        '
        Me.SuggestionList.CausesValidation = False
        Me.SuggestionList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SuggestionList.ItemHeight = 15
        Me.SuggestionList.Location = New System.Drawing.Point(457, 52)
        Me.SuggestionList.Name = "listitems"
        Me.SuggestionList.Size = New System.Drawing.Size(200, 289)
        Me.SuggestionList.TabIndex = 315
        Me.SuggestionList.TabStop = False
        Me.SuggestionList.UseTabStops = False
        Me.SuggestionList.Visible = False
        '
        'ItemTextBox
        '
        Me.ItemTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemTextBox.Location = New System.Drawing.Point(457, 30)
        Me.ItemTextBox.MaxLength = 100
        Me.ItemTextBox.Name = "txtitems"
        Me.ItemTextBox.Size = New System.Drawing.Size(200, 23)
        Me.ItemTextBox.TabIndex = 2
        '
        'ItemwisePurchasesReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.SuggestionList)
        Me.Controls.Add(Me.ItemTextBox)
        Me.Controls.Add(Me.BottomBar)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.ChartHeaderPanel)
        Me.Controls.Add(Me.TaxSummaryLabel)
        Me.Controls.Add(Me.AmountSummaryLabel)
        Me.Controls.Add(Me.Last30DaysLabel)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.Last7DaysLabel)
        Me.Controls.Add(Me.TypeCombo)
        Me.Controls.Add(Me.TypeLabel)
        Me.Controls.Add(Me.SupplierCombo)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.SupplierLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.TopBar)
        Me.Controls.Add(Me.BrandCombo)
        Me.Controls.Add(Me.ItemLabel)
        Me.Controls.Add(Me.BrandLabel)
        Me.Controls.Add(Me.UptoPicker)
        Me.Controls.Add(Me.GroupCombo)
        Me.Controls.Add(Me.UpToLabel)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.GroupLabel)
        Me.Controls.Add(Me.DataGroup)
        Me.Controls.Add(Me.ItemChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportitemwisepurchases"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Itemwise Purchases - Report"
        Me.DataGroup.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.ChartHeaderPanel.ResumeLayout(False)
        CType(Me.ItemChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FooterPanel.ResumeLayout(False)
        Me.FooterLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SupplierCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SupplierLabel As System.Windows.Forms.Label
    Friend WithEvents BrandCombo As System.Windows.Forms.ComboBox
    Friend WithEvents BrandLabel As System.Windows.Forms.Label
    Friend WithEvents GroupCombo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupLabel As System.Windows.Forms.Label
    Friend WithEvents ItemLabel As System.Windows.Forms.Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents UptoPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents UpToLabel As System.Windows.Forms.Label
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents DataGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ResultGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TopBar As System.Windows.Forms.Panel
    Friend WithEvents TotalPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents TypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents Last30DaysLabel As System.Windows.Forms.Label
    Friend WithEvents TodayLabel As System.Windows.Forms.Label
    Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
    Friend WithEvents Last7DaysLabel As System.Windows.Forms.Label
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents TaxSummaryLabel As System.Windows.Forms.Label
    Friend WithEvents AmountSummaryLabel As System.Windows.Forms.Label
    Friend WithEvents ChartHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents ChartTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ItemChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents FooterLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents PdfPanel As System.Windows.Forms.Panel
    Friend WithEvents PdfButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelButton As System.Windows.Forms.PictureBox
    Friend WithEvents BottomBar As System.Windows.Forms.Panel
    Friend WithEvents SuggestionList As System.Windows.Forms.ListBox
    Friend WithEvents ItemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip
End Class
