<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseReportForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseReportForm))
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.UptoLabel = New System.Windows.Forms.Label()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BillNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResultsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPictureBox = New System.Windows.Forms.PictureBox()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.TopBarPanel = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.Last30DaysLabel = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.Last7DaysLabel = New System.Windows.Forms.Label()
        Me.BottomBarPanel = New System.Windows.Forms.Panel()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.ActionsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintPictureBox = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailPictureBox = New System.Windows.Forms.PictureBox()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.PdfPictureBox = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelPictureBox = New System.Windows.Forms.PictureBox()
        Me.SummaryChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.SearchKeywordLabel = New System.Windows.Forms.Label()
        Me.CategoryTabPanel = New System.Windows.Forms.Panel()
        Me.CategoryTab = New System.Windows.Forms.Label()
        Me.MonthTabPanel = New System.Windows.Forms.Panel()
        Me.MonthTab = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultsGroupBox.SuspendLayout()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.BottomPanel.SuspendLayout()
        Me.ActionsLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfPanel.SuspendLayout()
        CType(Me.PdfPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummaryChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryTabPanel.SuspendLayout()
        Me.MonthTabPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtkeyword
        '
        Me.KeywordTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeywordTextBox.Location = New System.Drawing.Point(678, 30)
        Me.KeywordTextBox.MaxLength = 30
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(200, 23)
        Me.KeywordTextBox.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.KeywordTextBox, "Search in Supplier Name, Purchase Bill No. and Item Name")
        '
        'btnreset
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = CType(ImageResources.IconRestart24, System.Drawing.Image)
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(798, 71)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 6
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'btnsearch
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = CType(ImageResources.IconSearch24, System.Drawing.Image)
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(698, 71)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 5
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'dtpupto
        '
        Me.ToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker.Location = New System.Drawing.Point(236, 30)
        Me.ToDatePicker.Name = "dtpupto"
        Me.ToDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.ToDatePicker.TabIndex = 1
        '
        'dtpfrom
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(15, 30)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.FromDatePicker.TabIndex = 0
        '
        'Label1
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromLabel.Location = New System.Drawing.Point(12, 12)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 146
        Me.FromLabel.Text = "From"
        '
        'Label24
        '
        Me.UptoLabel.AutoSize = True
        Me.UptoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoLabel.Location = New System.Drawing.Point(233, 12)
        Me.UptoLabel.Name = "Label24"
        Me.UptoLabel.Size = New System.Drawing.Size(33, 15)
        Me.UptoLabel.TabIndex = 145
        Me.UptoLabel.Text = "Upto"
        '
        'DataGridView1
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
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.TypeColumn, Me.DateColumn, Me.BillNoColumn, Me.SupplierColumn, Me.TotalAmountColumn, Me.RemarksColumn})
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
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(879, 522)
        Me.ResultsGrid.TabIndex = 162
        Me.ResultsGrid.TabStop = False
        '
        'SerialNo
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
        'Type
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "PurchaseType"
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 125
        '
        'PurchaseDate
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "PurchaseDate1"
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "PurchaseDate"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.Width = 105
        '
        'PBillNo
        '
        Me.BillNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BillNoColumn.DataPropertyName = "PBillNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BillNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.BillNoColumn.HeaderText = "Bill No."
        Me.BillNoColumn.Name = "PBillNo"
        Me.BillNoColumn.ReadOnly = True
        Me.BillNoColumn.Width = 105
        '
        'Supplier
        '
        Me.SupplierColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SupplierColumn.DataPropertyName = "CompanyName"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SupplierColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.SupplierColumn.HeaderText = "Supplier"
        Me.SupplierColumn.Name = "Supplier"
        Me.SupplierColumn.ReadOnly = True
        Me.SupplierColumn.Width = 300
        '
        'TotalAmt
        '
        Me.TotalAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalAmountColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "C2"
        Me.TotalAmountColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.TotalAmountColumn.HeaderText = "Total Amt"
        Me.TotalAmountColumn.Name = "TotalAmt"
        Me.TotalAmountColumn.ReadOnly = True
        '
        'Remarks
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 200
        '
        'GroupBoxData
        '
        Me.ResultsGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGroupBox.Controls.Add(Me.LoadingPictureBox)
        Me.ResultsGroupBox.Controls.Add(Me.NoRecordsPictureBox)
        Me.ResultsGroupBox.Controls.Add(Me.ResultsGrid)
        Me.ResultsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ResultsGroupBox.Location = New System.Drawing.Point(12, 119)
        Me.ResultsGroupBox.Name = "GroupBoxData"
        Me.ResultsGroupBox.Size = New System.Drawing.Size(891, 550)
        Me.ResultsGroupBox.TabIndex = 160
        Me.ResultsGroupBox.TabStop = False
        Me.ResultsGroupBox.Text = "Search Result(s)"
        '
        'ImageLoading
        '
        Me.LoadingPictureBox.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingPictureBox.Location = New System.Drawing.Point(420, 250)
        Me.LoadingPictureBox.Name = "ImageLoading"
        Me.LoadingPictureBox.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPictureBox.TabIndex = 176
        Me.LoadingPictureBox.TabStop = False
        Me.LoadingPictureBox.Visible = False
        '
        'ImageNoRecords
        '
        Me.NoRecordsPictureBox.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsPictureBox.Location = New System.Drawing.Point(357, 220)
        Me.NoRecordsPictureBox.Name = "ImageNoRecords"
        Me.NoRecordsPictureBox.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPictureBox.TabIndex = 175
        Me.NoRecordsPictureBox.TabStop = False
        '
        'BackgroundSearch
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'Panel4
        '
        Me.TopBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBarPanel.Location = New System.Drawing.Point(-12, 0)
        Me.TopBarPanel.Name = "Panel4"
        Me.TopBarPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopBarPanel.TabIndex = 188
        '
        'Panel5
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalPanel.Name = "Panel5"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 189
        '
        'lbltotal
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
        'cmbtype
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"All", "Non GST", "GST", "Bill of Supply"})
        Me.TypeComboBox.Location = New System.Drawing.Point(457, 30)
        Me.TypeComboBox.MaxLength = 50
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(200, 23)
        Me.TypeComboBox.TabIndex = 2
        '
        'Label10
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeLabel.Location = New System.Drawing.Point(454, 12)
        Me.TypeLabel.Name = "Label10"
        Me.TypeLabel.Size = New System.Drawing.Size(32, 15)
        Me.TypeLabel.TabIndex = 191
        Me.TypeLabel.Text = "Type"
        '
        'btn30days
        '
        Me.Last30DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysLabel.Location = New System.Drawing.Point(230, 79)
        Me.Last30DaysLabel.Name = "btn30days"
        Me.Last30DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysLabel.TabIndex = 210
        Me.Last30DaysLabel.Text = "30 day(s)"
        Me.Last30DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btntoday
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(14, 79)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 209
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnyesterday
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(86, 79)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 208
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn7days
        '
        Me.Last7DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysLabel.Location = New System.Drawing.Point(158, 79)
        Me.Last7DaysLabel.Name = "btn7days"
        Me.Last7DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysLabel.TabIndex = 207
        Me.Last7DaysLabel.Text = "7 day(s)"
        Me.Last7DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.BottomBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBarPanel.Location = New System.Drawing.Point(-7, 676)
        Me.BottomBarPanel.Name = "Panel1"
        Me.BottomBarPanel.Size = New System.Drawing.Size(1200, 5)
        Me.BottomBarPanel.TabIndex = 280
        '
        'Panel2
        '
        Me.BottomPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomPanel.Controls.Add(Me.ActionsLayout)
        Me.BottomPanel.Location = New System.Drawing.Point(916, 645)
        Me.BottomPanel.Name = "Panel2"
        Me.BottomPanel.Size = New System.Drawing.Size(268, 31)
        Me.BottomPanel.TabIndex = 281
        '
        'TableLayoutPanel1
        '
        Me.ActionsLayout.ColumnCount = 4
        Me.ActionsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionsLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ActionsLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ActionsLayout.Controls.Add(Me.PdfPanel, 1, 0)
        Me.ActionsLayout.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.ActionsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActionsLayout.Location = New System.Drawing.Point(0, 0)
        Me.ActionsLayout.Name = "TableLayoutPanel1"
        Me.ActionsLayout.RowCount = 1
        Me.ActionsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ActionsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ActionsLayout.Size = New System.Drawing.Size(268, 31)
        Me.ActionsLayout.TabIndex = 0
        '
        'Panel9
        '
        Me.PrintPanel.Controls.Add(Me.PrintPictureBox)
        Me.PrintPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintPanel.Name = "Panel9"
        Me.PrintPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintPanel.TabIndex = 3
        '
        'btnprint
        '
        Me.PrintPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintPictureBox.Image = CType(ImageResources.IconPrintWhite241, System.Drawing.Image)
        Me.PrintPictureBox.Location = New System.Drawing.Point(19, 1)
        Me.PrintPictureBox.Name = "btnprint"
        Me.PrintPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.PrintPictureBox.TabIndex = 194
        Me.PrintPictureBox.TabStop = False
        '
        'Panel8
        '
        Me.EmailPanel.Controls.Add(Me.EmailPictureBox)
        Me.EmailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailPanel.Name = "Panel8"
        Me.EmailPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailPanel.TabIndex = 2
        '
        'btnemail
        '
        Me.EmailPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailPictureBox.Image = CType(ImageResources.IconEmail24, System.Drawing.Image)
        Me.EmailPictureBox.Location = New System.Drawing.Point(20, 1)
        Me.EmailPictureBox.Name = "btnemail"
        Me.EmailPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.EmailPictureBox.TabIndex = 197
        Me.EmailPictureBox.TabStop = False
        '
        'Panel7
        '
        Me.PdfPanel.Controls.Add(Me.PdfPictureBox)
        Me.PdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfPanel.Name = "Panel7"
        Me.PdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfPanel.TabIndex = 1
        '
        'btnexportpdf
        '
        Me.PdfPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfPictureBox.Image = CType(ImageResources.IconPdfWhite24, System.Drawing.Image)
        Me.PdfPictureBox.Location = New System.Drawing.Point(17, 1)
        Me.PdfPictureBox.Name = "btnexportpdf"
        Me.PdfPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.PdfPictureBox.TabIndex = 196
        Me.PdfPictureBox.TabStop = False
        '
        'Panel6
        '
        Me.ExcelPanel.Controls.Add(Me.ExcelPictureBox)
        Me.ExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelPanel.Name = "Panel6"
        Me.ExcelPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelPanel.TabIndex = 0
        '
        'btnexcelexport
        '
        Me.ExcelPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelPictureBox.Image = CType(ImageResources.IconWhiteExcel24, System.Drawing.Image)
        Me.ExcelPictureBox.Location = New System.Drawing.Point(15, 1)
        Me.ExcelPictureBox.Name = "btnexcelexport"
        Me.ExcelPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ExcelPictureBox.TabIndex = 195
        Me.ExcelPictureBox.TabStop = False
        '
        'Chart1
        '
        Me.SummaryChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SummaryChart.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.SummaryChart.ChartAreas.Add(ChartArea1)
        Me.SummaryChart.Location = New System.Drawing.Point(909, 144)
        Me.SummaryChart.Name = "Chart1"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.SummaryChart.Series.Add(Series1)
        Me.SummaryChart.Size = New System.Drawing.Size(281, 362)
        Me.SummaryChart.TabIndex = 283
        Me.SummaryChart.Text = "ChartClients"
        '
        'lblpaid2
        '
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TaxLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TaxLabel.Location = New System.Drawing.Point(921, 57)
        Me.TaxLabel.Name = "lblpaid2"
        Me.TaxLabel.Size = New System.Drawing.Size(261, 18)
        Me.TaxLabel.TabIndex = 285
        Me.TaxLabel.Text = "---"
        Me.TaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpaid1
        '
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AmountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.AmountLabel.Location = New System.Drawing.Point(921, 38)
        Me.AmountLabel.Name = "lblpaid1"
        Me.AmountLabel.Size = New System.Drawing.Size(261, 19)
        Me.AmountLabel.TabIndex = 284
        Me.AmountLabel.Text = "---"
        Me.AmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.SearchKeywordLabel.AutoSize = True
        Me.SearchKeywordLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchKeywordLabel.Location = New System.Drawing.Point(675, 12)
        Me.SearchKeywordLabel.Name = "Label3"
        Me.SearchKeywordLabel.Size = New System.Drawing.Size(90, 15)
        Me.SearchKeywordLabel.TabIndex = 286
        Me.SearchKeywordLabel.Text = "Search keyword"
        '
        'btntop1
        '
        Me.CategoryTabPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CategoryTabPanel.Controls.Add(Me.CategoryTab)
        Me.CategoryTabPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryTabPanel.Location = New System.Drawing.Point(916, 127)
        Me.CategoryTabPanel.Name = "btntop1"
        Me.CategoryTabPanel.Size = New System.Drawing.Size(128, 30)
        Me.CategoryTabPanel.TabIndex = 287
        '
        'btntop
        '
        Me.CategoryTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CategoryTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CategoryTab.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CategoryTab.ForeColor = System.Drawing.Color.White
        Me.CategoryTab.Location = New System.Drawing.Point(0, 0)
        Me.CategoryTab.Name = "btntop"
        Me.CategoryTab.Size = New System.Drawing.Size(128, 30)
        Me.CategoryTab.TabIndex = 150
        Me.CategoryTab.Text = "CATEGORYWISE"
        Me.CategoryTab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.MonthTabPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthTabPanel.Controls.Add(Me.MonthTab)
        Me.MonthTabPanel.Location = New System.Drawing.Point(1044, 127)
        Me.MonthTabPanel.Name = "Panel10"
        Me.MonthTabPanel.Size = New System.Drawing.Size(127, 30)
        Me.MonthTabPanel.TabIndex = 288
        '
        'btnmonth
        '
        Me.MonthTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MonthTab.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MonthTab.Location = New System.Drawing.Point(0, 0)
        Me.MonthTab.Name = "btnmonth"
        Me.MonthTab.Size = New System.Drawing.Size(127, 30)
        Me.MonthTab.TabIndex = 150
        Me.MonthTab.Text = "MONTHWISE"
        Me.MonthTab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmreportsearchpurchases
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.MonthTabPanel)
        Me.Controls.Add(Me.CategoryTabPanel)
        Me.Controls.Add(Me.SearchKeywordLabel)
        Me.Controls.Add(Me.TaxLabel)
        Me.Controls.Add(Me.AmountLabel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Controls.Add(Me.BottomBarPanel)
        Me.Controls.Add(Me.Last30DaysLabel)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.Last7DaysLabel)
        Me.Controls.Add(Me.TypeComboBox)
        Me.Controls.Add(Me.TypeLabel)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.TopBarPanel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ResultsGroupBox)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.FromDatePicker)
        Me.Controls.Add(Me.UptoLabel)
        Me.Controls.Add(Me.ToDatePicker)
        Me.Controls.Add(Me.SummaryChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportsearchpurchases"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchase Bills - Report"
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultsGroupBox.ResumeLayout(False)
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.BottomPanel.ResumeLayout(False)
        Me.ActionsLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.PdfPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummaryChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryTabPanel.ResumeLayout(False)
        Me.MonthTabPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ResetButton As Button
    Friend WithEvents SearchButton As Button
    Friend WithEvents ToDatePicker As DateTimePicker
    Friend WithEvents FromDatePicker As DateTimePicker
    Friend WithEvents FromLabel As Label
    Friend WithEvents UptoLabel As Label
    Friend WithEvents KeywordTextBox As TextBox
    Friend WithEvents ResultsGrid As DataGridView
    Friend WithEvents ResultsGroupBox As GroupBox
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TopBarPanel As Panel
    Friend WithEvents TotalPanel As Panel
    Friend WithEvents TotalLabel As Label
    Friend WithEvents TypeComboBox As ComboBox
    Friend WithEvents TypeLabel As Label
    Friend WithEvents Last30DaysLabel As Label
    Friend WithEvents TodayLabel As Label
    Friend WithEvents YesterdayLabel As Label
    Friend WithEvents Last7DaysLabel As Label
    Friend WithEvents BottomBarPanel As Panel
    Friend WithEvents LoadingPictureBox As PictureBox
    Friend WithEvents NoRecordsPictureBox As PictureBox
    Friend WithEvents BottomPanel As Panel
    Friend WithEvents ActionsLayout As TableLayoutPanel
    Friend WithEvents PrintPanel As Panel
    Friend WithEvents PrintPictureBox As PictureBox
    Friend WithEvents EmailPanel As Panel
    Friend WithEvents EmailPictureBox As PictureBox
    Friend WithEvents PdfPanel As Panel
    Friend WithEvents PdfPictureBox As PictureBox
    Friend WithEvents ExcelPanel As Panel
    Friend WithEvents ExcelPictureBox As PictureBox
    Friend WithEvents SummaryChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TaxLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents SearchKeywordLabel As Label
    Friend WithEvents CategoryTabPanel As Panel
    Friend WithEvents CategoryTab As Label
    Friend WithEvents MonthTabPanel As Panel
    Friend WithEvents MonthTab As Label
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As DataGridViewTextBoxColumn
    Friend WithEvents BillNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents SupplierColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
