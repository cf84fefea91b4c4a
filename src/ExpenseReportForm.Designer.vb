<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExpenseReportForm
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExpenseReportForm))
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.PaidByLabelControl = New System.Windows.Forms.Label()
        Me.ExpenseTypeCombo = New System.Windows.Forms.ComboBox()
        Me.ExpenseTypeLabelControl = New System.Windows.Forms.Label()
        Me.PaidToLabelControl = New System.Windows.Forms.Label()
        Me.UpToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabelControl = New System.Windows.Forms.Label()
        Me.UpToLabelControl = New System.Windows.Forms.Label()
        Me.TotalValueLabel = New System.Windows.Forms.Label()
        Me.DataBox = New System.Windows.Forms.GroupBox()
        Me.LoadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPictureBox = New System.Windows.Forms.PictureBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaidToColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayModeColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaidByColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayRefColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreatedByColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EntryTimeColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CategoryTabHost = New System.Windows.Forms.Panel()
        Me.CategoryTabText = New System.Windows.Forms.Label()
        Me.TopAccentBar = New System.Windows.Forms.Panel()
        Me.TotalBar = New System.Windows.Forms.Panel()
        Me.BottomAccentBar = New System.Windows.Forms.Panel()
        Me.BottomToolbar = New System.Windows.Forms.Panel()
        Me.ToolbarTable = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintCell = New System.Windows.Forms.Panel()
        Me.PrintIcon = New System.Windows.Forms.PictureBox()
        Me.EmailCell = New System.Windows.Forms.Panel()
        Me.EmailIcon = New System.Windows.Forms.PictureBox()
        Me.PdfCell = New System.Windows.Forms.Panel()
        Me.PdfIcon = New System.Windows.Forms.PictureBox()
        Me.ExcelCell = New System.Windows.Forms.Panel()
        Me.ExcelExportIcon = New System.Windows.Forms.PictureBox()
        Me.SummaryChartControl = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.QuickInfoHeading = New System.Windows.Forms.Label()
        Me.QuickInfoText1 = New System.Windows.Forms.Label()
        Me.PaidInCashText = New System.Windows.Forms.Label()
        Me.PaidThroughBankText = New System.Windows.Forms.Label()
        Me.SevenDaysButtonLabel = New System.Windows.Forms.Label()
        Me.YesterdayButtonLabel = New System.Windows.Forms.Label()
        Me.TodayButtonLabel = New System.Windows.Forms.Label()
        Me.ThirtyDaysButtonLabel = New System.Windows.Forms.Label()
        Me.PaidOthersText = New System.Windows.Forms.Label()
        Me.QuickInfoText2 = New System.Windows.Forms.Label()
        Me.PaidByInput = New System.Windows.Forms.TextBox()
        Me.PaidToInput = New System.Windows.Forms.TextBox()
        Me.SearchBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.MonthTabHost = New System.Windows.Forms.Panel()
        Me.MonthTabText = New System.Windows.Forms.Label()
        Me.ToolTipControl = New System.Windows.Forms.ToolTip(Me.components)
        Me.ResetButtonControl = New System.Windows.Forms.Button()
        Me.SearchButtonControl = New System.Windows.Forms.Button()
        Me.HoverMessageText = New System.Windows.Forms.Label()
        Me.InfoBarHost = New System.Windows.Forms.Panel()
        Me.TotalIconBox = New System.Windows.Forms.PictureBox()
        Me.PaymentModeCombo = New System.Windows.Forms.ComboBox()
        Me.DataBox.SuspendLayout()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryTabHost.SuspendLayout()
        Me.TotalBar.SuspendLayout()
        Me.BottomToolbar.SuspendLayout()
        Me.ToolbarTable.SuspendLayout()
        Me.PrintCell.SuspendLayout()
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailCell.SuspendLayout()
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfCell.SuspendLayout()
        CType(Me.PdfIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelCell.SuspendLayout()
        CType(Me.ExcelExportIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummaryChartControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MonthTabHost.SuspendLayout()
        Me.InfoBarHost.SuspendLayout()
        CType(Me.TotalIconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeLabel.Location = New System.Drawing.Point(12, 58)
        Me.PaymentModeLabel.Name = "Label5"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(88, 15)
        Me.PaymentModeLabel.TabIndex = 181
        Me.PaymentModeLabel.Text = "Payment Mode"
        '
        'PaidByLabelControl
        '
        Me.PaidByLabelControl.AutoSize = True
        Me.PaidByLabelControl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidByLabelControl.Location = New System.Drawing.Point(334, 9)
        Me.PaidByLabelControl.Name = "Label4"
        Me.PaidByLabelControl.Size = New System.Drawing.Size(46, 15)
        Me.PaidByLabelControl.TabIndex = 179
        Me.PaidByLabelControl.Text = "Paid By"
        '
        'ExpenseTypeCombo
        '
        Me.ExpenseTypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ExpenseTypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ExpenseTypeCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExpenseTypeCombo.FormattingEnabled = True
        Me.ExpenseTypeCombo.Location = New System.Drawing.Point(15, 27)
        Me.ExpenseTypeCombo.MaxLength = 50
        Me.ExpenseTypeCombo.Name = "cmbtype"
        Me.ExpenseTypeCombo.Size = New System.Drawing.Size(245, 23)
        Me.ExpenseTypeCombo.TabIndex = 0
        '
        'ExpenseTypeLabelControl
        '
        Me.ExpenseTypeLabelControl.AutoSize = True
        Me.ExpenseTypeLabelControl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExpenseTypeLabelControl.Location = New System.Drawing.Point(12, 9)
        Me.ExpenseTypeLabelControl.Name = "Label3"
        Me.ExpenseTypeLabelControl.Size = New System.Drawing.Size(77, 15)
        Me.ExpenseTypeLabelControl.TabIndex = 177
        Me.ExpenseTypeLabelControl.Text = "Expense Type"
        '
        'PaidToLabelControl
        '
        Me.PaidToLabelControl.AutoSize = True
        Me.PaidToLabelControl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidToLabelControl.Location = New System.Drawing.Point(655, 9)
        Me.PaidToLabelControl.Name = "Label2"
        Me.PaidToLabelControl.Size = New System.Drawing.Size(46, 15)
        Me.PaidToLabelControl.TabIndex = 149
        Me.PaidToLabelControl.Text = "Paid To"
        '
        'UpToDatePicker
        '
        Me.UpToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UpToDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UpToDatePicker.Location = New System.Drawing.Point(658, 76)
        Me.UpToDatePicker.Name = "dtpupto"
        Me.UpToDatePicker.Size = New System.Drawing.Size(245, 23)
        Me.UpToDatePicker.TabIndex = 5
        '
        'FromDatePicker
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(337, 76)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(245, 23)
        Me.FromDatePicker.TabIndex = 4
        '
        'FromLabelControl
        '
        Me.FromLabelControl.AutoSize = True
        Me.FromLabelControl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabelControl.Location = New System.Drawing.Point(334, 58)
        Me.FromLabelControl.Name = "Label1"
        Me.FromLabelControl.Size = New System.Drawing.Size(35, 15)
        Me.FromLabelControl.TabIndex = 146
        Me.FromLabelControl.Text = "From"
        '
        'UpToLabelControl
        '
        Me.UpToLabelControl.AutoSize = True
        Me.UpToLabelControl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabelControl.Location = New System.Drawing.Point(655, 58)
        Me.UpToLabelControl.Name = "Label24"
        Me.UpToLabelControl.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabelControl.TabIndex = 145
        Me.UpToLabelControl.Text = "Up to"
        '
        'TotalValueLabel
        '
        Me.TotalValueLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalValueLabel.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.TotalValueLabel.ForeColor = System.Drawing.Color.White
        Me.TotalValueLabel.Location = New System.Drawing.Point(3, -1)
        Me.TotalValueLabel.Name = "lbltotal"
        Me.TotalValueLabel.Size = New System.Drawing.Size(265, 25)
        Me.TotalValueLabel.TabIndex = 175
        Me.TotalValueLabel.Text = "0.00"
        Me.TotalValueLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTipControl.SetToolTip(Me.TotalValueLabel, "Total ")
        '
        'DataBox
        '
        Me.DataBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataBox.Controls.Add(Me.LoadingPictureBox)
        Me.DataBox.Controls.Add(Me.NoRecordsPictureBox)
        Me.DataBox.Controls.Add(Me.ResultsGrid)
        Me.DataBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataBox.Location = New System.Drawing.Point(12, 149)
        Me.DataBox.Name = "GroupBoxData"
        Me.DataBox.Size = New System.Drawing.Size(891, 520)
        Me.DataBox.TabIndex = 183
        Me.DataBox.TabStop = False
        Me.DataBox.Text = "Expense record(s)"
        '
        'LoadingPictureBox
        '
        Me.LoadingPictureBox.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingPictureBox.Location = New System.Drawing.Point(420, 235)
        Me.LoadingPictureBox.Name = "ImageLoading"
        Me.LoadingPictureBox.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPictureBox.TabIndex = 162
        Me.LoadingPictureBox.TabStop = False
        Me.LoadingPictureBox.Visible = False
        '
        'NoRecordsPictureBox
        '
        Me.NoRecordsPictureBox.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsPictureBox.Location = New System.Drawing.Point(357, 205)
        Me.NoRecordsPictureBox.Name = "ImageNoRecords"
        Me.NoRecordsPictureBox.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPictureBox.TabIndex = 161
        Me.NoRecordsPictureBox.TabStop = False
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeColumns = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultsGrid.CausesValidation = False
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumnControl, Me.DateColumnControl, Me.TypeColumnControl, Me.AmountColumnControl, Me.PaidToColumnControl, Me.PayModeColumnControl, Me.PaidByColumnControl, Me.PayRefColumnControl, Me.RemarksColumnControl, Me.CreatedByColumnControl, Me.EntryTimeColumnControl})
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
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(879, 492)
        Me.ResultsGrid.TabIndex = 156
        Me.ResultsGrid.TabStop = False
        '
        'SerialNoColumnControl
        '
        Me.SerialNoColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumnControl.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumnControl.HeaderText = "S.No."
        Me.SerialNoColumnControl.Name = "SerialNo"
        Me.SerialNoColumnControl.ReadOnly = True
        Me.SerialNoColumnControl.Width = 55
        '
        'DateColumnControl
        '
        Me.DateColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumnControl.DataPropertyName = "TranDate1"
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.DateColumnControl.DefaultCellStyle = DataGridViewCellStyle5
        Me.DateColumnControl.HeaderText = "Date"
        Me.DateColumnControl.Name = "TranDate"
        Me.DateColumnControl.ReadOnly = True
        '
        'TypeColumnControl
        '
        Me.TypeColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumnControl.DataPropertyName = "ExpenseName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeColumnControl.DefaultCellStyle = DataGridViewCellStyle6
        Me.TypeColumnControl.HeaderText = "Type"
        Me.TypeColumnControl.Name = "Type"
        Me.TypeColumnControl.ReadOnly = True
        Me.TypeColumnControl.Width = 120
        '
        'AmountColumnControl
        '
        Me.AmountColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumnControl.DataPropertyName = "Amount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        Me.AmountColumnControl.DefaultCellStyle = DataGridViewCellStyle7
        Me.AmountColumnControl.HeaderText = "Amount"
        Me.AmountColumnControl.Name = "Amount"
        Me.AmountColumnControl.ReadOnly = True
        Me.AmountColumnControl.Width = 90
        '
        'PaidToColumnControl
        '
        Me.PaidToColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PaidToColumnControl.DataPropertyName = "PaidTo"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PaidToColumnControl.DefaultCellStyle = DataGridViewCellStyle8
        Me.PaidToColumnControl.HeaderText = "Paid To"
        Me.PaidToColumnControl.Name = "PaidTo"
        Me.PaidToColumnControl.ReadOnly = True
        Me.PaidToColumnControl.Width = 150
        '
        'PayModeColumnControl
        '
        Me.PayModeColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayModeColumnControl.DataPropertyName = "PayMode"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayModeColumnControl.DefaultCellStyle = DataGridViewCellStyle9
        Me.PayModeColumnControl.HeaderText = "Pay Mode"
        Me.PayModeColumnControl.Name = "PayMode"
        Me.PayModeColumnControl.ReadOnly = True
        Me.PayModeColumnControl.Width = 125
        '
        'PaidByColumnControl
        '
        Me.PaidByColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PaidByColumnControl.DataPropertyName = "PaidBy"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PaidByColumnControl.DefaultCellStyle = DataGridViewCellStyle10
        Me.PaidByColumnControl.HeaderText = "Paid By"
        Me.PaidByColumnControl.Name = "PaidBy"
        Me.PaidByColumnControl.ReadOnly = True
        Me.PaidByColumnControl.Width = 150
        '
        'PayRefColumnControl
        '
        Me.PayRefColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayRefColumnControl.DataPropertyName = "ChequeNo"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayRefColumnControl.DefaultCellStyle = DataGridViewCellStyle11
        Me.PayRefColumnControl.HeaderText = "Pay Ref."
        Me.PayRefColumnControl.Name = "Number"
        Me.PayRefColumnControl.ReadOnly = True
        '
        'RemarksColumnControl
        '
        Me.RemarksColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumnControl.DataPropertyName = "Remarks"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumnControl.DefaultCellStyle = DataGridViewCellStyle12
        Me.RemarksColumnControl.HeaderText = "Remarks"
        Me.RemarksColumnControl.Name = "Remarks"
        Me.RemarksColumnControl.ReadOnly = True
        Me.RemarksColumnControl.Width = 250
        '
        'CreatedByColumnControl
        '
        Me.CreatedByColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CreatedByColumnControl.DataPropertyName = "CreatedBy"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CreatedByColumnControl.DefaultCellStyle = DataGridViewCellStyle13
        Me.CreatedByColumnControl.HeaderText = "Operator"
        Me.CreatedByColumnControl.Name = "CreatedBy"
        Me.CreatedByColumnControl.ReadOnly = True
        Me.CreatedByColumnControl.Width = 125
        '
        'EntryTimeColumnControl
        '
        Me.EntryTimeColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EntryTimeColumnControl.DataPropertyName = "CreatedOn"
        DataGridViewCellStyle14.Format = "dd-MM-yyyy HH:mm:ss"
        Me.EntryTimeColumnControl.DefaultCellStyle = DataGridViewCellStyle14
        Me.EntryTimeColumnControl.HeaderText = "Entry Time"
        Me.EntryTimeColumnControl.Name = "EntryTime"
        Me.EntryTimeColumnControl.ReadOnly = True
        Me.EntryTimeColumnControl.Width = 125
        '
        'CategoryTabHost
        '
        Me.CategoryTabHost.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CategoryTabHost.Controls.Add(Me.CategoryTabText)
        Me.CategoryTabHost.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryTabHost.Location = New System.Drawing.Point(917, 158)
        Me.CategoryTabHost.Name = "btntop1"
        Me.CategoryTabHost.Size = New System.Drawing.Size(128, 30)
        Me.CategoryTabHost.TabIndex = 184
        '
        'CategoryTabText
        '
        Me.CategoryTabText.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CategoryTabText.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CategoryTabText.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CategoryTabText.ForeColor = System.Drawing.Color.White
        Me.CategoryTabText.Location = New System.Drawing.Point(0, 0)
        Me.CategoryTabText.Name = "btntop"
        Me.CategoryTabText.Size = New System.Drawing.Size(128, 30)
        Me.CategoryTabText.TabIndex = 150
        Me.CategoryTabText.Text = "CATEGORYWISE"
        Me.CategoryTabText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipControl.SetToolTip(Me.CategoryTabText, "Shows top expenses of the selected period")
        '
        'TopAccentBar
        '
        Me.TopAccentBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentBar.Location = New System.Drawing.Point(0, 0)
        Me.TopAccentBar.Name = "Panel2"
        Me.TopAccentBar.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentBar.TabIndex = 185
        '
        'TotalBar
        '
        Me.TotalBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalBar.Controls.Add(Me.TotalValueLabel)
        Me.TotalBar.Location = New System.Drawing.Point(916, 2)
        Me.TotalBar.Name = "Panel3"
        Me.TotalBar.Size = New System.Drawing.Size(268, 31)
        Me.TotalBar.TabIndex = 186
        '
        'BottomAccentBar
        '
        Me.BottomAccentBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentBar.Location = New System.Drawing.Point(-8, 676)
        Me.BottomAccentBar.Name = "Panel4"
        Me.BottomAccentBar.Size = New System.Drawing.Size(1200, 5)
        Me.BottomAccentBar.TabIndex = 187
        '
        'BottomToolbar
        '
        Me.BottomToolbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomToolbar.Controls.Add(Me.ToolbarTable)
        Me.BottomToolbar.Location = New System.Drawing.Point(916, 646)
        Me.BottomToolbar.Name = "Panel5"
        Me.BottomToolbar.Size = New System.Drawing.Size(268, 31)
        Me.BottomToolbar.TabIndex = 188
        '
        'ToolbarTable
        '
        Me.ToolbarTable.ColumnCount = 4
        Me.ToolbarTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarTable.Controls.Add(Me.PrintCell, 3, 0)
        Me.ToolbarTable.Controls.Add(Me.EmailCell, 2, 0)
        Me.ToolbarTable.Controls.Add(Me.PdfCell, 1, 0)
        Me.ToolbarTable.Controls.Add(Me.ExcelCell, 0, 0)
        Me.ToolbarTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolbarTable.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarTable.Name = "TableLayoutPanel1"
        Me.ToolbarTable.RowCount = 1
        Me.ToolbarTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ToolbarTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ToolbarTable.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarTable.TabIndex = 0
        '
        'PrintCell
        '
        Me.PrintCell.Controls.Add(Me.PrintIcon)
        Me.PrintCell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintCell.Location = New System.Drawing.Point(204, 3)
        Me.PrintCell.Name = "Panel9"
        Me.PrintCell.Size = New System.Drawing.Size(61, 25)
        Me.PrintCell.TabIndex = 3
        '
        'PrintIcon
        '
        Me.PrintIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintIcon.Image = CType(ImageResources.IconPrintWhite241, System.Drawing.Image)
        Me.PrintIcon.Location = New System.Drawing.Point(19, 1)
        Me.PrintIcon.Name = "btnprint"
        Me.PrintIcon.Size = New System.Drawing.Size(24, 24)
        Me.PrintIcon.TabIndex = 194
        Me.PrintIcon.TabStop = False
        Me.ToolTipControl.SetToolTip(Me.PrintIcon, "Print search results")
        '
        'EmailCell
        '
        Me.EmailCell.Controls.Add(Me.EmailIcon)
        Me.EmailCell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailCell.Location = New System.Drawing.Point(137, 3)
        Me.EmailCell.Name = "Panel8"
        Me.EmailCell.Size = New System.Drawing.Size(61, 25)
        Me.EmailCell.TabIndex = 2
        '
        'EmailIcon
        '
        Me.EmailIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailIcon.Image = CType(ImageResources.IconEmail24, System.Drawing.Image)
        Me.EmailIcon.Location = New System.Drawing.Point(20, 1)
        Me.EmailIcon.Name = "btnemail"
        Me.EmailIcon.Size = New System.Drawing.Size(24, 24)
        Me.EmailIcon.TabIndex = 197
        Me.EmailIcon.TabStop = False
        Me.ToolTipControl.SetToolTip(Me.EmailIcon, "Send email with exported data as attachment")
        '
        'PdfCell
        '
        Me.PdfCell.Controls.Add(Me.PdfIcon)
        Me.PdfCell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfCell.Location = New System.Drawing.Point(70, 3)
        Me.PdfCell.Name = "Panel7"
        Me.PdfCell.Size = New System.Drawing.Size(61, 25)
        Me.PdfCell.TabIndex = 1
        '
        'PdfIcon
        '
        Me.PdfIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfIcon.Image = CType(ImageResources.IconPdfWhite24, System.Drawing.Image)
        Me.PdfIcon.Location = New System.Drawing.Point(17, 1)
        Me.PdfIcon.Name = "btnexportpdf"
        Me.PdfIcon.Size = New System.Drawing.Size(24, 24)
        Me.PdfIcon.TabIndex = 196
        Me.PdfIcon.TabStop = False
        Me.ToolTipControl.SetToolTip(Me.PdfIcon, "Export data in pdf format")
        '
        'ExcelCell
        '
        Me.ExcelCell.Controls.Add(Me.ExcelExportIcon)
        Me.ExcelCell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelCell.Location = New System.Drawing.Point(3, 3)
        Me.ExcelCell.Name = "Panel6"
        Me.ExcelCell.Size = New System.Drawing.Size(61, 25)
        Me.ExcelCell.TabIndex = 0
        '
        'ExcelExportIcon
        '
        Me.ExcelExportIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelExportIcon.Image = CType(ImageResources.IconWhiteExcel24, System.Drawing.Image)
        Me.ExcelExportIcon.Location = New System.Drawing.Point(15, 1)
        Me.ExcelExportIcon.Name = "btnexcelexport"
        Me.ExcelExportIcon.Size = New System.Drawing.Size(24, 24)
        Me.ExcelExportIcon.TabIndex = 195
        Me.ExcelExportIcon.TabStop = False
        Me.ToolTipControl.SetToolTip(Me.ExcelExportIcon, "Export data in excel format")
        '
        'SummaryChartControl
        '
        Me.SummaryChartControl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SummaryChartControl.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.SummaryChartControl.ChartAreas.Add(ChartArea1)
        Me.SummaryChartControl.Location = New System.Drawing.Point(909, 177)
        Me.SummaryChartControl.Name = "Chart1"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.SummaryChartControl.Series.Add(Series1)
        Me.SummaryChartControl.Size = New System.Drawing.Size(281, 332)
        Me.SummaryChartControl.TabIndex = 189
        Me.SummaryChartControl.Text = "Chart1"
        '
        'QuickInfoHeading
        '
        Me.QuickInfoHeading.AutoSize = True
        Me.QuickInfoHeading.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoHeading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoHeading.Location = New System.Drawing.Point(942, 545)
        Me.QuickInfoHeading.Name = "Label8"
        Me.QuickInfoHeading.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoHeading.TabIndex = 191
        Me.QuickInfoHeading.Text = "Quick Info"
        '
        'QuickInfoText1
        '
        Me.QuickInfoText1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoText1.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoText1.Location = New System.Drawing.Point(914, 567)
        Me.QuickInfoText1.Name = "lblquickinfo1"
        Me.QuickInfoText1.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfoText1.TabIndex = 192
        Me.QuickInfoText1.Text = "---"
        '
        'PaidInCashText
        '
        Me.PaidInCashText.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidInCashText.ForeColor = System.Drawing.Color.DimGray
        Me.PaidInCashText.Location = New System.Drawing.Point(919, 35)
        Me.PaidInCashText.Name = "lblpaid1"
        Me.PaidInCashText.Size = New System.Drawing.Size(261, 19)
        Me.PaidInCashText.TabIndex = 193
        Me.PaidInCashText.Text = "---"
        Me.PaidInCashText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaidThroughBankText
        '
        Me.PaidThroughBankText.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidThroughBankText.ForeColor = System.Drawing.Color.DimGray
        Me.PaidThroughBankText.Location = New System.Drawing.Point(919, 54)
        Me.PaidThroughBankText.Name = "lblpaid2"
        Me.PaidThroughBankText.Size = New System.Drawing.Size(261, 18)
        Me.PaidThroughBankText.TabIndex = 194
        Me.PaidThroughBankText.Text = "---"
        Me.PaidThroughBankText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SevenDaysButtonLabel
        '
        Me.SevenDaysButtonLabel.BackColor = System.Drawing.Color.LightGray
        Me.SevenDaysButtonLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SevenDaysButtonLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SevenDaysButtonLabel.Location = New System.Drawing.Point(156, 118)
        Me.SevenDaysButtonLabel.Name = "btn7days"
        Me.SevenDaysButtonLabel.Size = New System.Drawing.Size(66, 20)
        Me.SevenDaysButtonLabel.TabIndex = 195
        Me.SevenDaysButtonLabel.Text = "7 day(s)"
        Me.SevenDaysButtonLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipControl.SetToolTip(Me.SevenDaysButtonLabel, "Shows last 7 days expenses")
        '
        'YesterdayButtonLabel
        '
        Me.YesterdayButtonLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayButtonLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayButtonLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayButtonLabel.Location = New System.Drawing.Point(84, 118)
        Me.YesterdayButtonLabel.Name = "btnyesterday"
        Me.YesterdayButtonLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayButtonLabel.TabIndex = 196
        Me.YesterdayButtonLabel.Text = "Yesterday"
        Me.YesterdayButtonLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipControl.SetToolTip(Me.YesterdayButtonLabel, "Shows yesterday expenses")
        '
        'TodayButtonLabel
        '
        Me.TodayButtonLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayButtonLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayButtonLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayButtonLabel.Location = New System.Drawing.Point(12, 118)
        Me.TodayButtonLabel.Name = "btntoday"
        Me.TodayButtonLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayButtonLabel.TabIndex = 197
        Me.TodayButtonLabel.Text = "Today"
        Me.TodayButtonLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipControl.SetToolTip(Me.TodayButtonLabel, "Shows today expenses")
        '
        'ThirtyDaysButtonLabel
        '
        Me.ThirtyDaysButtonLabel.BackColor = System.Drawing.Color.LightGray
        Me.ThirtyDaysButtonLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThirtyDaysButtonLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ThirtyDaysButtonLabel.Location = New System.Drawing.Point(228, 118)
        Me.ThirtyDaysButtonLabel.Name = "btn30days"
        Me.ThirtyDaysButtonLabel.Size = New System.Drawing.Size(66, 20)
        Me.ThirtyDaysButtonLabel.TabIndex = 198
        Me.ThirtyDaysButtonLabel.Text = "30 day(s)"
        Me.ThirtyDaysButtonLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipControl.SetToolTip(Me.ThirtyDaysButtonLabel, "Shows last 30 days expenses")
        '
        'PaidOthersText
        '
        Me.PaidOthersText.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidOthersText.ForeColor = System.Drawing.Color.DimGray
        Me.PaidOthersText.Location = New System.Drawing.Point(919, 72)
        Me.PaidOthersText.Name = "lblpaid3"
        Me.PaidOthersText.Size = New System.Drawing.Size(261, 18)
        Me.PaidOthersText.TabIndex = 200
        Me.PaidOthersText.Text = "---"
        Me.PaidOthersText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'QuickInfoText2
        '
        Me.QuickInfoText2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoText2.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoText2.Location = New System.Drawing.Point(914, 602)
        Me.QuickInfoText2.Name = "lblquickinfo2"
        Me.QuickInfoText2.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfoText2.TabIndex = 201
        Me.QuickInfoText2.Text = "---"
        '
        'PaidByInput
        '
        Me.PaidByInput.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaidByInput.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.PaidByInput.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidByInput.Location = New System.Drawing.Point(337, 27)
        Me.PaidByInput.MaxLength = 10
        Me.PaidByInput.Name = "txtpaidby"
        Me.PaidByInput.Size = New System.Drawing.Size(245, 23)
        Me.PaidByInput.TabIndex = 1
        '
        'PaidToInput
        '
        Me.PaidToInput.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaidToInput.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.PaidToInput.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidToInput.Location = New System.Drawing.Point(658, 27)
        Me.PaidToInput.MaxLength = 10
        Me.PaidToInput.Name = "txtpaidto"
        Me.PaidToInput.Size = New System.Drawing.Size(245, 23)
        Me.PaidToInput.TabIndex = 2
        '
        'SearchBackgroundWorker
        '
        Me.SearchBackgroundWorker.WorkerSupportsCancellation = True
        '
        'MonthTabHost
        '
        Me.MonthTabHost.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthTabHost.Controls.Add(Me.MonthTabText)
        Me.MonthTabHost.Location = New System.Drawing.Point(1045, 158)
        Me.MonthTabHost.Name = "Panel10"
        Me.MonthTabHost.Size = New System.Drawing.Size(127, 30)
        Me.MonthTabHost.TabIndex = 185
        '
        'MonthTabText
        '
        Me.MonthTabText.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MonthTabText.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MonthTabText.Location = New System.Drawing.Point(0, 0)
        Me.MonthTabText.Name = "btnmonth"
        Me.MonthTabText.Size = New System.Drawing.Size(127, 30)
        Me.MonthTabText.TabIndex = 150
        Me.MonthTabText.Text = "MONTHWISE"
        Me.MonthTabText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipControl.SetToolTip(Me.MonthTabText, "Shows expenses monthwise from selected period")
        '
        'ResetButtonControl
        '
        Me.ResetButtonControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ResetButtonControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButtonControl.FlatAppearance.BorderSize = 0
        Me.ResetButtonControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButtonControl.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButtonControl.ForeColor = System.Drawing.Color.White
        Me.ResetButtonControl.Image = CType(ImageResources.IconRestart24, System.Drawing.Image)
        Me.ResetButtonControl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButtonControl.Location = New System.Drawing.Point(823, 110)
        Me.ResetButtonControl.Name = "btnreset"
        Me.ResetButtonControl.Size = New System.Drawing.Size(80, 35)
        Me.ResetButtonControl.TabIndex = 7
        Me.ResetButtonControl.Text = "Reset"
        Me.ResetButtonControl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipControl.SetToolTip(Me.ResetButtonControl, "Click here to reset search filters")
        Me.ResetButtonControl.UseVisualStyleBackColor = False
        '
        'SearchButtonControl
        '
        Me.SearchButtonControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButtonControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButtonControl.FlatAppearance.BorderSize = 0
        Me.SearchButtonControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButtonControl.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButtonControl.ForeColor = System.Drawing.Color.White
        Me.SearchButtonControl.Image = CType(ImageResources.IconSearch24, System.Drawing.Image)
        Me.SearchButtonControl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButtonControl.Location = New System.Drawing.Point(737, 110)
        Me.SearchButtonControl.Name = "btnsearch"
        Me.SearchButtonControl.Size = New System.Drawing.Size(80, 35)
        Me.SearchButtonControl.TabIndex = 6
        Me.SearchButtonControl.Text = "Search"
        Me.SearchButtonControl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipControl.SetToolTip(Me.SearchButtonControl, "Click here to start search")
        Me.SearchButtonControl.UseVisualStyleBackColor = False
        '
        'HoverMessageText
        '
        Me.HoverMessageText.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.HoverMessageText.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.HoverMessageText.Location = New System.Drawing.Point(3, 2)
        Me.HoverMessageText.Name = "lblhovermsg"
        Me.HoverMessageText.Size = New System.Drawing.Size(425, 20)
        Me.HoverMessageText.TabIndex = 9
        Me.HoverMessageText.Text = "----"
        Me.HoverMessageText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InfoBarHost
        '
        Me.InfoBarHost.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.InfoBarHost.Controls.Add(Me.HoverMessageText)
        Me.InfoBarHost.Location = New System.Drawing.Point(300, 118)
        Me.InfoBarHost.Name = "PanelInfobar"
        Me.InfoBarHost.Size = New System.Drawing.Size(431, 25)
        Me.InfoBarHost.TabIndex = 202
        Me.InfoBarHost.Visible = False
        '
        'TotalIconBox
        '
        Me.TotalIconBox.Image = CType(ImageResources.IconIdea20, System.Drawing.Image)
        Me.TotalIconBox.Location = New System.Drawing.Point(916, 544)
        Me.TotalIconBox.Name = "PictureBox1"
        Me.TotalIconBox.Size = New System.Drawing.Size(20, 20)
        Me.TotalIconBox.TabIndex = 190
        Me.TotalIconBox.TabStop = False
        '
        'PaymentModeCombo
        '
        Me.PaymentModeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeCombo.FormattingEnabled = True
        Me.PaymentModeCombo.Items.AddRange(New Object() {"Any", "Cash", "Cheque", "Card Payment", "Mobile Wallet", "Demand Draft", "Bank Transfer"})
        Me.PaymentModeCombo.Location = New System.Drawing.Point(15, 76)
        Me.PaymentModeCombo.MaxLength = 50
        Me.PaymentModeCombo.Name = "cmbmode"
        Me.PaymentModeCombo.Size = New System.Drawing.Size(245, 23)
        Me.PaymentModeCombo.TabIndex = 204
        '
        'ExpenseReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.PaymentModeCombo)
        Me.Controls.Add(Me.InfoBarHost)
        Me.Controls.Add(Me.MonthTabHost)
        Me.Controls.Add(Me.CategoryTabHost)
        Me.Controls.Add(Me.PaidToInput)
        Me.Controls.Add(Me.PaidByInput)
        Me.Controls.Add(Me.QuickInfoText2)
        Me.Controls.Add(Me.PaidOthersText)
        Me.Controls.Add(Me.ResetButtonControl)
        Me.Controls.Add(Me.ThirtyDaysButtonLabel)
        Me.Controls.Add(Me.TodayButtonLabel)
        Me.Controls.Add(Me.YesterdayButtonLabel)
        Me.Controls.Add(Me.SevenDaysButtonLabel)
        Me.Controls.Add(Me.PaidThroughBankText)
        Me.Controls.Add(Me.PaidInCashText)
        Me.Controls.Add(Me.QuickInfoText1)
        Me.Controls.Add(Me.QuickInfoHeading)
        Me.Controls.Add(Me.TotalIconBox)
        Me.Controls.Add(Me.SummaryChartControl)
        Me.Controls.Add(Me.BottomToolbar)
        Me.Controls.Add(Me.BottomAccentBar)
        Me.Controls.Add(Me.TotalBar)
        Me.Controls.Add(Me.TopAccentBar)
        Me.Controls.Add(Me.SearchButtonControl)
        Me.Controls.Add(Me.DataBox)
        Me.Controls.Add(Me.PaymentModeLabel)
        Me.Controls.Add(Me.UpToDatePicker)
        Me.Controls.Add(Me.UpToLabelControl)
        Me.Controls.Add(Me.FromDatePicker)
        Me.Controls.Add(Me.ExpenseTypeCombo)
        Me.Controls.Add(Me.FromLabelControl)
        Me.Controls.Add(Me.PaidByLabelControl)
        Me.Controls.Add(Me.ExpenseTypeLabelControl)
        Me.Controls.Add(Me.PaidToLabelControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportexpensesearch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Expenses - Report"
        Me.DataBox.ResumeLayout(False)
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryTabHost.ResumeLayout(False)
        Me.TotalBar.ResumeLayout(False)
        Me.BottomToolbar.ResumeLayout(False)
        Me.ToolbarTable.ResumeLayout(False)
        Me.PrintCell.ResumeLayout(False)
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailCell.ResumeLayout(False)
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfCell.ResumeLayout(False)
        CType(Me.PdfIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelCell.ResumeLayout(False)
        CType(Me.ExcelExportIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummaryChartControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MonthTabHost.ResumeLayout(False)
        Me.InfoBarHost.ResumeLayout(False)
        CType(Me.TotalIconBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PaymentModeLabel As Label
    Friend WithEvents PaidByLabelControl As Label
    Friend WithEvents ExpenseTypeCombo As ComboBox
    Friend WithEvents ExpenseTypeLabelControl As Label
    Friend WithEvents PaidToLabelControl As Label
    Friend WithEvents UpToDatePicker As DateTimePicker
    Friend WithEvents FromDatePicker As DateTimePicker
    Friend WithEvents FromLabelControl As Label
    Friend WithEvents UpToLabelControl As Label
    Friend WithEvents TotalValueLabel As Label
    Friend WithEvents DataBox As GroupBox
    Friend WithEvents ResultsGrid As DataGridView
    Friend WithEvents SearchButtonControl As Button
    Friend WithEvents LoadingPictureBox As PictureBox
    Friend WithEvents NoRecordsPictureBox As PictureBox
    Friend WithEvents CategoryTabHost As Panel
    Friend WithEvents CategoryTabText As Label
    Friend WithEvents TopAccentBar As Panel
    Friend WithEvents TotalBar As Panel
    Friend WithEvents BottomAccentBar As Panel
    Friend WithEvents BottomToolbar As Panel
    Friend WithEvents SummaryChartControl As DataVisualization.Charting.Chart
    Friend WithEvents TotalIconBox As PictureBox
    Friend WithEvents QuickInfoHeading As Label
    Friend WithEvents QuickInfoText1 As Label
    Friend WithEvents ExcelExportIcon As PictureBox
    Friend WithEvents PrintIcon As PictureBox
    Friend WithEvents PaidInCashText As Label
    Friend WithEvents PaidThroughBankText As Label
    Friend WithEvents SevenDaysButtonLabel As Label
    Friend WithEvents YesterdayButtonLabel As Label
    Friend WithEvents TodayButtonLabel As Label
    Friend WithEvents ThirtyDaysButtonLabel As Label
    Friend WithEvents ResetButtonControl As Button
    Friend WithEvents PaidOthersText As Label
    Friend WithEvents EmailIcon As PictureBox
    Friend WithEvents PdfIcon As PictureBox
    Friend WithEvents QuickInfoText2 As Label
    Friend WithEvents PaidByInput As TextBox
    Friend WithEvents PaidToInput As TextBox
    Friend WithEvents ToolbarTable As TableLayoutPanel
    Friend WithEvents PrintCell As Panel
    Friend WithEvents EmailCell As Panel
    Friend WithEvents PdfCell As Panel
    Friend WithEvents ExcelCell As Panel
    Friend WithEvents SearchBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents MonthTabHost As Panel
    Friend WithEvents MonthTabText As Label
    Friend WithEvents ToolTipControl As ToolTip
    Friend WithEvents HoverMessageText As Label
    Friend WithEvents InfoBarHost As Panel
    Friend WithEvents PaymentModeCombo As ComboBox
    Friend WithEvents SerialNoColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents DateColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents TypeColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents PaidToColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents PayModeColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents PaidByColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents PayRefColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents CreatedByColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents EntryTimeColumnControl As DataGridViewTextBoxColumn
End Class
