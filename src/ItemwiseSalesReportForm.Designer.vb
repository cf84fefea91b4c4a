<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemwiseSalesReportForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemwiseSalesReportForm))
        Me.GroupBoxData = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtySoldColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemLabel = New System.Windows.Forms.Label()
        Me.UptoPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.UptoLabel = New System.Windows.Forms.Label()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.StaffBox = New System.Windows.Forms.ComboBox()
        Me.StaffLabel = New System.Windows.Forms.Label()
        Me.CustomerLabel = New System.Windows.Forms.Label()
        Me.BrandBox = New System.Windows.Forms.ComboBox()
        Me.BrandLabel = New System.Windows.Forms.Label()
        Me.GroupBox = New System.Windows.Forms.ComboBox()
        Me.GroupLabel = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.TypeBox = New System.Windows.Forms.ComboBox()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.Last30DaysLabel = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.Last7DaysLabel = New System.Windows.Forms.Label()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.ExportPanel = New System.Windows.Forms.Panel()
        Me.ExportLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.PdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelButton = New System.Windows.Forms.PictureBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ChartPanel = New System.Windows.Forms.Panel()
        Me.ChartTitleLabel = New System.Windows.Forms.Label()
        Me.ItemChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ClientList = New System.Windows.Forms.ListBox()
        Me.ClientTextBox = New System.Windows.Forms.TextBox()
        Me.ItemList = New System.Windows.Forms.ListBox()
        Me.ItemTextBox = New System.Windows.Forms.TextBox()
        Me.TipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxData.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.ExportPanel.SuspendLayout()
        Me.ExportLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfPanel.SuspendLayout()
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ChartPanel.SuspendLayout()
        CType(Me.ItemChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxData
        '
        Me.GroupBoxData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxData.Controls.Add(Me.LoadingImage)
        Me.GroupBoxData.Controls.Add(Me.NoRecordsImage)
        Me.GroupBoxData.Controls.Add(Me.ResultsGrid)
        Me.GroupBoxData.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxData.Location = New System.Drawing.Point(12, 160)
        Me.GroupBoxData.Name = "GroupBoxData"
        Me.GroupBoxData.Size = New System.Drawing.Size(891, 509)
        Me.GroupBoxData.TabIndex = 163
        Me.GroupBoxData.TabStop = False
        Me.GroupBoxData.Text = "Search Result(s)"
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
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeColumns = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ResultsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultsGrid.CausesValidation = False
        Me.ResultsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ItemColumn, Me.QtySoldColumn, Me.AmountColumn, Me.TaxColumn, Me.TaxAmountColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 22)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(879, 481)
        Me.ResultsGrid.TabIndex = 162
        Me.ResultsGrid.TabStop = False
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
        Me.ItemColumn.Width = 298
        '
        'QtySoldColumn
        '
        Me.QtySoldColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QtySoldColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QtySoldColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.QtySoldColumn.HeaderText = "Qty Sold"
        Me.QtySoldColumn.Name = "QtySold"
        Me.QtySoldColumn.ReadOnly = True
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
        Me.AmountColumn.Width = 145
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
        Me.TaxAmountColumn.Width = 145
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
        'UptoPicker
        '
        Me.UptoPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UptoPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UptoPicker.Location = New System.Drawing.Point(678, 78)
        Me.UptoPicker.Name = "dtpupto"
        Me.UptoPicker.Size = New System.Drawing.Size(200, 23)
        Me.UptoPicker.TabIndex = 7
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(457, 78)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(200, 23)
        Me.FromPicker.TabIndex = 6
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(454, 60)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 146
        Me.FromLabel.Text = "From"
        '
        'UptoLabel
        '
        Me.UptoLabel.AutoSize = True
        Me.UptoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoLabel.Location = New System.Drawing.Point(675, 60)
        Me.UptoLabel.Name = "Label24"
        Me.UptoLabel.Size = New System.Drawing.Size(36, 15)
        Me.UptoLabel.TabIndex = 145
        Me.UptoLabel.Text = "Up to"
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'StaffBox
        '
        Me.StaffBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StaffBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StaffBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StaffBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StaffBox.FormattingEnabled = True
        Me.StaffBox.Location = New System.Drawing.Point(15, 78)
        Me.StaffBox.MaxLength = 50
        Me.StaffBox.Name = "cmbstaff"
        Me.StaffBox.Size = New System.Drawing.Size(200, 23)
        Me.StaffBox.TabIndex = 4
        '
        'StaffLabel
        '
        Me.StaffLabel.AutoSize = True
        Me.StaffLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StaffLabel.Location = New System.Drawing.Point(12, 60)
        Me.StaffLabel.Name = "Label6"
        Me.StaffLabel.Size = New System.Drawing.Size(31, 15)
        Me.StaffLabel.TabIndex = 183
        Me.StaffLabel.Text = "Staff"
        '
        'CustomerLabel
        '
        Me.CustomerLabel.AutoSize = True
        Me.CustomerLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CustomerLabel.Location = New System.Drawing.Point(675, 12)
        Me.CustomerLabel.Name = "Label5"
        Me.CustomerLabel.Size = New System.Drawing.Size(59, 15)
        Me.CustomerLabel.TabIndex = 181
        Me.CustomerLabel.Text = "Customer"
        '
        'BrandBox
        '
        Me.BrandBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BrandBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BrandBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandBox.FormattingEnabled = True
        Me.BrandBox.Location = New System.Drawing.Point(236, 30)
        Me.BrandBox.MaxLength = 50
        Me.BrandBox.Name = "cmbbrand"
        Me.BrandBox.Size = New System.Drawing.Size(200, 23)
        Me.BrandBox.TabIndex = 1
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
        'GroupBox
        '
        Me.GroupBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GroupBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox.FormattingEnabled = True
        Me.GroupBox.Location = New System.Drawing.Point(15, 30)
        Me.GroupBox.MaxLength = 50
        Me.GroupBox.Name = "cmbgroup"
        Me.GroupBox.Size = New System.Drawing.Size(200, 23)
        Me.GroupBox.TabIndex = 0
        '
        'GroupLabel
        '
        Me.GroupLabel.AutoSize = True
        Me.GroupLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupLabel.Location = New System.Drawing.Point(12, 12)
        Me.GroupLabel.Name = "Label3"
        Me.GroupLabel.Size = New System.Drawing.Size(40, 15)
        Me.GroupLabel.TabIndex = 177
        Me.GroupLabel.Text = "Group"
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
        Me.ResetButton.Location = New System.Drawing.Point(798, 117)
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
        Me.SearchButton.Location = New System.Drawing.Point(712, 117)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 7
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'TopPanel
        '
        Me.TopPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopPanel.Location = New System.Drawing.Point(-6, 0)
        Me.TopPanel.Name = "Panel4"
        Me.TopPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopPanel.TabIndex = 186
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 2)
        Me.TotalPanel.Name = "Panel5"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 187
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
        'TypeBox
        '
        Me.TypeBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeBox.FormattingEnabled = True
        Me.TypeBox.Items.AddRange(New Object() {"All", "Non GST", "GST", "Bill of Supply"})
        Me.TypeBox.Location = New System.Drawing.Point(236, 78)
        Me.TypeBox.MaxLength = 50
        Me.TypeBox.Name = "cmbtype"
        Me.TypeBox.Size = New System.Drawing.Size(200, 23)
        Me.TypeBox.TabIndex = 5
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeLabel.Location = New System.Drawing.Point(233, 60)
        Me.TypeLabel.Name = "Label10"
        Me.TypeLabel.Size = New System.Drawing.Size(31, 15)
        Me.TypeLabel.TabIndex = 188
        Me.TypeLabel.Text = "Type"
        '
        'Last30DaysLabel
        '
        Me.Last30DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysLabel.Location = New System.Drawing.Point(230, 125)
        Me.Last30DaysLabel.Name = "btn30days"
        Me.Last30DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysLabel.TabIndex = 202
        Me.Last30DaysLabel.Text = "30 day(s)"
        Me.Last30DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TodayLabel
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(14, 125)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 201
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YesterdayLabel
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(86, 125)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 200
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Last7DaysLabel
        '
        Me.Last7DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysLabel.Location = New System.Drawing.Point(158, 125)
        Me.Last7DaysLabel.Name = "btn7days"
        Me.Last7DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysLabel.TabIndex = 199
        Me.Last7DaysLabel.Text = "7 day(s)"
        Me.Last7DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterPanel.Location = New System.Drawing.Point(-6, 676)
        Me.FooterPanel.Name = "Panel1"
        Me.FooterPanel.Size = New System.Drawing.Size(1200, 5)
        Me.FooterPanel.TabIndex = 203
        '
        'ExportPanel
        '
        Me.ExportPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ExportPanel.Controls.Add(Me.ExportLayout)
        Me.ExportPanel.Location = New System.Drawing.Point(916, 645)
        Me.ExportPanel.Name = "Panel2"
        Me.ExportPanel.Size = New System.Drawing.Size(268, 31)
        Me.ExportPanel.TabIndex = 204
        '
        'ExportLayout
        '
        Me.ExportLayout.ColumnCount = 4
        Me.ExportLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ExportLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ExportLayout.Controls.Add(Me.PdfPanel, 1, 0)
        Me.ExportLayout.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.ExportLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportLayout.Location = New System.Drawing.Point(0, 0)
        Me.ExportLayout.Name = "TableLayoutPanel1"
        Me.ExportLayout.RowCount = 1
        Me.ExportLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ExportLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ExportLayout.Size = New System.Drawing.Size(268, 31)
        Me.ExportLayout.TabIndex = 0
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
        'TaxLabel
        '
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TaxLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TaxLabel.Location = New System.Drawing.Point(921, 54)
        Me.TaxLabel.Name = "lblpaid2"
        Me.TaxLabel.Size = New System.Drawing.Size(261, 18)
        Me.TaxLabel.TabIndex = 206
        Me.TaxLabel.Text = "---"
        Me.TaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AmountLabel
        '
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AmountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.AmountLabel.Location = New System.Drawing.Point(921, 35)
        Me.AmountLabel.Name = "lblpaid1"
        Me.AmountLabel.Size = New System.Drawing.Size(261, 19)
        Me.AmountLabel.TabIndex = 205
        Me.AmountLabel.Text = "---"
        Me.AmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChartPanel
        '
        Me.ChartPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ChartPanel.Controls.Add(Me.ChartTitleLabel)
        Me.ChartPanel.Location = New System.Drawing.Point(916, 168)
        Me.ChartPanel.Name = "Panel10"
        Me.ChartPanel.Size = New System.Drawing.Size(268, 30)
        Me.ChartPanel.TabIndex = 275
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
        Me.ChartTitleLabel.Text = "TOP 10 ITEMS SOLD QUANTITYWISE"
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
        Me.ItemChart.TabIndex = 276
        Me.ItemChart.Text = "ChartClients"
        '
        'ClientList
        '
        Me.ClientList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientList.FormattingEnabled = True
        Me.ClientList.ItemHeight = 15
        Me.ClientList.Location = New System.Drawing.Point(678, 53)
        Me.ClientList.Name = "listclients"
        Me.ClientList.Size = New System.Drawing.Size(200, 289)
        Me.ClientList.TabIndex = 311
        Me.ClientList.Visible = False
        '
        'ClientTextBox
        '
        Me.ClientTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ClientTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientTextBox.Location = New System.Drawing.Point(678, 30)
        Me.ClientTextBox.MaxLength = 100
        Me.ClientTextBox.Name = "txtclient"
        Me.ClientTextBox.Size = New System.Drawing.Size(200, 23)
        Me.ClientTextBox.TabIndex = 3
        '
        'ItemList
        '
        Me.ItemList.CausesValidation = False
        Me.ItemList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemList.ItemHeight = 15
        Me.ItemList.Location = New System.Drawing.Point(457, 52)
        Me.ItemList.Name = "listitems"
        Me.ItemList.Size = New System.Drawing.Size(200, 289)
        Me.ItemList.TabIndex = 313
        Me.ItemList.TabStop = False
        Me.ItemList.UseTabStops = False
        Me.ItemList.Visible = False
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
        'ItemwiseSalesReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.ItemList)
        Me.Controls.Add(Me.ItemTextBox)
        Me.Controls.Add(Me.ClientList)
        Me.Controls.Add(Me.ClientTextBox)
        Me.Controls.Add(Me.ChartPanel)
        Me.Controls.Add(Me.TaxLabel)
        Me.Controls.Add(Me.AmountLabel)
        Me.Controls.Add(Me.ExportPanel)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.Last30DaysLabel)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.Last7DaysLabel)
        Me.Controls.Add(Me.TypeBox)
        Me.Controls.Add(Me.TypeLabel)
        Me.Controls.Add(Me.StaffBox)
        Me.Controls.Add(Me.StaffLabel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.TopPanel)
        Me.Controls.Add(Me.UptoPicker)
        Me.Controls.Add(Me.UptoLabel)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.CustomerLabel)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.BrandBox)
        Me.Controls.Add(Me.BrandLabel)
        Me.Controls.Add(Me.GroupBox)
        Me.Controls.Add(Me.ItemLabel)
        Me.Controls.Add(Me.GroupLabel)
        Me.Controls.Add(Me.GroupBoxData)
        Me.Controls.Add(Me.ItemChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportitemwisesales"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Itemwise Sales - Report"
        Me.GroupBoxData.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.ExportPanel.ResumeLayout(False)
        Me.ExportLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ChartPanel.ResumeLayout(False)
        CType(Me.ItemChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBoxData As System.Windows.Forms.GroupBox
    Friend WithEvents ItemLabel As System.Windows.Forms.Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents UptoPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents UptoLabel As System.Windows.Forms.Label
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents BrandBox As System.Windows.Forms.ComboBox
    Friend WithEvents BrandLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel As System.Windows.Forms.Label
    Friend WithEvents StaffBox As System.Windows.Forms.ComboBox
    Friend WithEvents StaffLabel As System.Windows.Forms.Label
    Friend WithEvents TopPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents TypeBox As System.Windows.Forms.ComboBox
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents Last30DaysLabel As System.Windows.Forms.Label
    Friend WithEvents TodayLabel As System.Windows.Forms.Label
    Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
    Friend WithEvents Last7DaysLabel As System.Windows.Forms.Label
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents PdfPanel As System.Windows.Forms.Panel
    Friend WithEvents PdfButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelButton As System.Windows.Forms.PictureBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents ChartPanel As System.Windows.Forms.Panel
    Friend WithEvents ChartTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ItemChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ClientList As System.Windows.Forms.ListBox
    Friend WithEvents ClientTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemList As System.Windows.Forms.ListBox
    Friend WithEvents ItemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtySoldColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipHelper As System.Windows.Forms.ToolTip
End Class
