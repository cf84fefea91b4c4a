<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StaffSalaryReportForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StaffSalaryReportForm))
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.ResultsGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmpIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmpNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MonthColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YearColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WorkingDaysColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LeaveAllowedColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttendanceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MonthlySalaryColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalesCommissionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AllowancesColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AdvancesColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AbsentDeductionsColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LateComingColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PfColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EsiColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalaryPayableColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetSalaryColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StaffComboBox = New System.Windows.Forms.ComboBox()
        Me.StaffLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.MonthComboBox = New System.Windows.Forms.ComboBox()
        Me.YearTextBox = New System.Windows.Forms.TextBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.MonthLabel = New System.Windows.Forms.Label()
        Me.YearLabel = New System.Windows.Forms.Label()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.ActionsPanel = New System.Windows.Forms.Panel()
        Me.ActionsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintButtonPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailButtonPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfButtonPanel = New System.Windows.Forms.Panel()
        Me.ExportPdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelButtonPanel = New System.Windows.Forms.Panel()
        Me.ExportExcelButton = New System.Windows.Forms.PictureBox()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ResultsGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.ActionsPanel.SuspendLayout()
        Me.ActionsLayout.SuspendLayout()
        Me.PrintButtonPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailButtonPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfButtonPanel.SuspendLayout()
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelButtonPanel.SuspendLayout()
        CType(Me.ExportExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'ResultsGroup
        '
        Me.ResultsGroup.Controls.Add(Me.LoadingImage)
        Me.ResultsGroup.Controls.Add(Me.NoRecordsImage)
        Me.ResultsGroup.Controls.Add(Me.ResultsGrid)
        Me.ResultsGroup.Location = New System.Drawing.Point(11, 87)
        Me.ResultsGroup.Name = "GroupBoxCommission"
        Me.ResultsGroup.Size = New System.Drawing.Size(888, 532)
        Me.ResultsGroup.TabIndex = 165
        Me.ResultsGroup.TabStop = False
        Me.ResultsGroup.Text = "Search Result(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(419, 241)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 174
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(356, 211)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 173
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
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNumberColumn, Me.EmpIdColumn, Me.EmpNameColumn, Me.MonthColumn, Me.YearColumn, Me.WorkingDaysColumn, Me.LeaveAllowedColumn, Me.AttendanceColumn, Me.MonthlySalaryColumn, Me.SalesCommissionColumn, Me.AllowancesColumn, Me.AdvancesColumn, Me.AbsentDeductionsColumn, Me.LateComingColumn, Me.PfColumn, Me.EsiColumn, Me.SalaryPayableColumn, Me.NetSalaryColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 19)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(876, 507)
        Me.ResultsGrid.TabIndex = 101
        Me.ResultsGrid.TabStop = False
        '
        'SerialNumberColumn
        '
        Me.SerialNumberColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNumberColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNumberColumn.HeaderText = "S.No."
        Me.SerialNumberColumn.Name = "DataGridViewTextBoxColumn1"
        Me.SerialNumberColumn.ReadOnly = True
        Me.SerialNumberColumn.Width = 55
        '
        'EmpIdColumn
        '
        Me.EmpIdColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EmpIdColumn.DataPropertyName = "EmpId"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EmpIdColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.EmpIdColumn.HeaderText = "Emp. ID"
        Me.EmpIdColumn.Name = "EmpID"
        Me.EmpIdColumn.ReadOnly = True
        Me.EmpIdColumn.Width = 80
        '
        'EmpNameColumn
        '
        Me.EmpNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EmpNameColumn.DataPropertyName = "EmpName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EmpNameColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.EmpNameColumn.HeaderText = "Emp. Name"
        Me.EmpNameColumn.Name = "EmpName"
        Me.EmpNameColumn.ReadOnly = True
        Me.EmpNameColumn.Width = 200
        '
        'MonthColumn
        '
        Me.MonthColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MonthColumn.DataPropertyName = "Month"
        Me.MonthColumn.HeaderText = "Month"
        Me.MonthColumn.Name = "Month"
        Me.MonthColumn.ReadOnly = True
        Me.MonthColumn.Width = 80
        '
        'YearColumn
        '
        Me.YearColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.YearColumn.DataPropertyName = "Year"
        Me.YearColumn.HeaderText = "Year"
        Me.YearColumn.Name = "Year"
        Me.YearColumn.ReadOnly = True
        Me.YearColumn.Width = 80
        '
        'WorkingDaysColumn
        '
        Me.WorkingDaysColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.WorkingDaysColumn.DataPropertyName = "WorkingDays"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.WorkingDaysColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.WorkingDaysColumn.HeaderText = "Working Days"
        Me.WorkingDaysColumn.Name = "WorkingDays"
        Me.WorkingDaysColumn.ReadOnly = True
        Me.WorkingDaysColumn.Width = 115
        '
        'LeaveAllowedColumn
        '
        Me.LeaveAllowedColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LeaveAllowedColumn.DataPropertyName = "LeaveAllowed"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.LeaveAllowedColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.LeaveAllowedColumn.HeaderText = "Leave Allowed"
        Me.LeaveAllowedColumn.Name = "LeaveAllowed"
        Me.LeaveAllowedColumn.ReadOnly = True
        Me.LeaveAllowedColumn.Width = 115
        '
        'AttendanceColumn
        '
        Me.AttendanceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AttendanceColumn.DataPropertyName = "Attendance"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.AttendanceColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.AttendanceColumn.HeaderText = "Attendance"
        Me.AttendanceColumn.Name = "Attendance"
        Me.AttendanceColumn.ReadOnly = True
        '
        'MonthlySalaryColumn
        '
        Me.MonthlySalaryColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MonthlySalaryColumn.DataPropertyName = "MonthlySalary"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "c"
        Me.MonthlySalaryColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.MonthlySalaryColumn.HeaderText = "Monthly Salary"
        Me.MonthlySalaryColumn.Name = "MonthlySalary"
        Me.MonthlySalaryColumn.ReadOnly = True
        Me.MonthlySalaryColumn.Width = 125
        '
        'SalesCommissionColumn
        '
        Me.SalesCommissionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalesCommissionColumn.DataPropertyName = "PoSSalesComm"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "c"
        Me.SalesCommissionColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.SalesCommissionColumn.HeaderText = "Sale Comm."
        Me.SalesCommissionColumn.Name = "PoS"
        Me.SalesCommissionColumn.ReadOnly = True
        Me.SalesCommissionColumn.Width = 125
        '
        'AllowancesColumn
        '
        Me.AllowancesColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AllowancesColumn.DataPropertyName = "AllowanceIncome"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "c"
        Me.AllowancesColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.AllowancesColumn.HeaderText = "Allowances"
        Me.AllowancesColumn.Name = "OtherIncome"
        Me.AllowancesColumn.ReadOnly = True
        Me.AllowancesColumn.Width = 125
        '
        'AdvancesColumn
        '
        Me.AdvancesColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AdvancesColumn.DataPropertyName = "SalaryAdvances"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "c"
        Me.AdvancesColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.AdvancesColumn.HeaderText = "Advances"
        Me.AdvancesColumn.Name = "SalaryAdvances"
        Me.AdvancesColumn.ReadOnly = True
        Me.AdvancesColumn.Width = 125
        '
        'AbsentDeductionsColumn
        '
        Me.AbsentDeductionsColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AbsentDeductionsColumn.DataPropertyName = "AbsentDeductions"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "c"
        Me.AbsentDeductionsColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.AbsentDeductionsColumn.HeaderText = "Absent Deductions"
        Me.AbsentDeductionsColumn.Name = "AbsentDeductions"
        Me.AbsentDeductionsColumn.ReadOnly = True
        Me.AbsentDeductionsColumn.Width = 150
        '
        'LateComingColumn
        '
        Me.LateComingColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LateComingColumn.DataPropertyName = "LateComingDeductions"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "c"
        Me.LateComingColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.LateComingColumn.HeaderText = "Late Coming Ded."
        Me.LateComingColumn.Name = "LateComing"
        Me.LateComingColumn.ReadOnly = True
        Me.LateComingColumn.Width = 150
        '
        'PfColumn
        '
        Me.PfColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PfColumn.DataPropertyName = "PFDeductions"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "c"
        Me.PfColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.PfColumn.HeaderText = "PF Deductions"
        Me.PfColumn.Name = "PF"
        Me.PfColumn.ReadOnly = True
        Me.PfColumn.Width = 130
        '
        'EsiColumn
        '
        Me.EsiColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EsiColumn.DataPropertyName = "ESIDeductions"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "c"
        Me.EsiColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.EsiColumn.HeaderText = "ESI Deductions"
        Me.EsiColumn.Name = "OtherDeductions"
        Me.EsiColumn.ReadOnly = True
        Me.EsiColumn.Width = 130
        '
        'SalaryPayableColumn
        '
        Me.SalaryPayableColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalaryPayableColumn.DataPropertyName = "SalaryPayable"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "c"
        Me.SalaryPayableColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.SalaryPayableColumn.HeaderText = "Salary Payable"
        Me.SalaryPayableColumn.Name = "SalaryPayable"
        Me.SalaryPayableColumn.ReadOnly = True
        Me.SalaryPayableColumn.Width = 125
        '
        'NetSalaryColumn
        '
        Me.NetSalaryColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NetSalaryColumn.DataPropertyName = "NetSalary"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "c"
        Me.NetSalaryColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.NetSalaryColumn.HeaderText = "Net Salary"
        Me.NetSalaryColumn.Name = "NetSalary"
        Me.NetSalaryColumn.ReadOnly = True
        Me.NetSalaryColumn.Width = 125
        '
        'StaffComboBox
        '
        Me.StaffComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StaffComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StaffComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StaffComboBox.FormattingEnabled = True
        Me.StaffComboBox.Location = New System.Drawing.Point(33, 35)
        Me.StaffComboBox.MaxLength = 50
        Me.StaffComboBox.Name = "cmbstaff"
        Me.StaffComboBox.Size = New System.Drawing.Size(200, 23)
        Me.StaffComboBox.TabIndex = 0
        '
        'StaffLabel
        '
        Me.StaffLabel.AutoSize = True
        Me.StaffLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StaffLabel.Location = New System.Drawing.Point(30, 17)
        Me.StaffLabel.Name = "Label2"
        Me.StaffLabel.Size = New System.Drawing.Size(31, 15)
        Me.StaffLabel.TabIndex = 149
        Me.StaffLabel.Text = "Staff"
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
        Me.SearchButton.Location = New System.Drawing.Point(715, 28)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 3
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'MonthComboBox
        '
        Me.MonthComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.MonthComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MonthComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MonthComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthComboBox.FormattingEnabled = True
        Me.MonthComboBox.Items.AddRange(New Object() {"All", "January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.MonthComboBox.Location = New System.Drawing.Point(261, 35)
        Me.MonthComboBox.MaxLength = 50
        Me.MonthComboBox.Name = "cmbmonth"
        Me.MonthComboBox.Size = New System.Drawing.Size(200, 23)
        Me.MonthComboBox.TabIndex = 1
        '
        'YearTextBox
        '
        Me.YearTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YearTextBox.Location = New System.Drawing.Point(489, 35)
        Me.YearTextBox.MaxLength = 4
        Me.YearTextBox.Name = "txtyear"
        Me.YearTextBox.Size = New System.Drawing.Size(200, 23)
        Me.YearTextBox.TabIndex = 2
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
        Me.ResetButton.Location = New System.Drawing.Point(801, 28)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 4
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'MonthLabel
        '
        Me.MonthLabel.AutoSize = True
        Me.MonthLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MonthLabel.Location = New System.Drawing.Point(258, 17)
        Me.MonthLabel.Name = "Label1"
        Me.MonthLabel.Size = New System.Drawing.Size(43, 15)
        Me.MonthLabel.TabIndex = 278
        Me.MonthLabel.Text = "Month"
        '
        'YearLabel
        '
        Me.YearLabel.AutoSize = True
        Me.YearLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YearLabel.Location = New System.Drawing.Point(486, 17)
        Me.YearLabel.Name = "Label3"
        Me.YearLabel.Size = New System.Drawing.Size(29, 15)
        Me.YearLabel.TabIndex = 279
        Me.YearLabel.Text = "Year"
        '
        'TopPanel
        '
        Me.TopPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopPanel.Location = New System.Drawing.Point(-90, 0)
        Me.TopPanel.Name = "Panel2"
        Me.TopPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopPanel.TabIndex = 251
        '
        'BottomPanel
        '
        Me.BottomPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomPanel.Location = New System.Drawing.Point(-88, 656)
        Me.BottomPanel.Name = "Panel3"
        Me.BottomPanel.Size = New System.Drawing.Size(1200, 5)
        Me.BottomPanel.TabIndex = 280
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(0, 625)
        Me.TotalPanel.Name = "Panel1"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 281
        '
        'TotalLabel
        '
        Me.TotalLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.TotalLabel.ForeColor = System.Drawing.Color.White
        Me.TotalLabel.Location = New System.Drawing.Point(3, 2)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(258, 25)
        Me.TotalLabel.TabIndex = 175
        Me.TotalLabel.Text = "0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ActionsPanel
        '
        Me.ActionsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ActionsPanel.Controls.Add(Me.ActionsLayout)
        Me.ActionsPanel.Location = New System.Drawing.Point(642, 625)
        Me.ActionsPanel.Name = "Panel5"
        Me.ActionsPanel.Size = New System.Drawing.Size(268, 31)
        Me.ActionsPanel.TabIndex = 282
        '
        'ActionsLayout
        '
        Me.ActionsLayout.ColumnCount = 4
        Me.ActionsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionsLayout.Controls.Add(Me.PrintButtonPanel, 3, 0)
        Me.ActionsLayout.Controls.Add(Me.EmailButtonPanel, 2, 0)
        Me.ActionsLayout.Controls.Add(Me.PdfButtonPanel, 1, 0)
        Me.ActionsLayout.Controls.Add(Me.ExcelButtonPanel, 0, 0)
        Me.ActionsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActionsLayout.Location = New System.Drawing.Point(0, 0)
        Me.ActionsLayout.Name = "TableLayoutPanel1"
        Me.ActionsLayout.RowCount = 1
        Me.ActionsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ActionsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ActionsLayout.Size = New System.Drawing.Size(268, 31)
        Me.ActionsLayout.TabIndex = 0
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
        Me.PrintButton.Image = ImageResources.IconPrintWhite241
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
        Me.EmailButton.Image = ImageResources.IconEmail24
        Me.EmailButton.Location = New System.Drawing.Point(20, 1)
        Me.EmailButton.Name = "btnemail"
        Me.EmailButton.Size = New System.Drawing.Size(24, 24)
        Me.EmailButton.TabIndex = 197
        Me.EmailButton.TabStop = False
        '
        'PdfButtonPanel
        '
        Me.PdfButtonPanel.Controls.Add(Me.ExportPdfButton)
        Me.PdfButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfButtonPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfButtonPanel.Name = "Panel7"
        Me.PdfButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfButtonPanel.TabIndex = 1
        '
        'ExportPdfButton
        '
        Me.ExportPdfButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportPdfButton.Image = ImageResources.IconPdfWhite24
        Me.ExportPdfButton.Location = New System.Drawing.Point(17, 1)
        Me.ExportPdfButton.Name = "btnexportpdf"
        Me.ExportPdfButton.Size = New System.Drawing.Size(24, 24)
        Me.ExportPdfButton.TabIndex = 196
        Me.ExportPdfButton.TabStop = False
        '
        'ExcelButtonPanel
        '
        Me.ExcelButtonPanel.Controls.Add(Me.ExportExcelButton)
        Me.ExcelButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelButtonPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelButtonPanel.Name = "Panel6"
        Me.ExcelButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelButtonPanel.TabIndex = 0
        '
        'ExportExcelButton
        '
        Me.ExportExcelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportExcelButton.Image = ImageResources.IconWhiteExcel24
        Me.ExportExcelButton.Location = New System.Drawing.Point(15, 1)
        Me.ExportExcelButton.Name = "btnexcelexport"
        Me.ExportExcelButton.Size = New System.Drawing.Size(24, 24)
        Me.ExportExcelButton.TabIndex = 195
        Me.ExportExcelButton.TabStop = False
        '
        'StaffSalaryReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(910, 661)
        Me.Controls.Add(Me.ActionsPanel)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Controls.Add(Me.YearLabel)
        Me.Controls.Add(Me.MonthLabel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.YearTextBox)
        Me.Controls.Add(Me.MonthComboBox)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.StaffComboBox)
        Me.Controls.Add(Me.StaffLabel)
        Me.Controls.Add(Me.TopPanel)
        Me.Controls.Add(Me.ResultsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportsearchsalary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Staff Salary - Report"
        Me.ResultsGroup.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.ActionsPanel.ResumeLayout(False)
        Me.ActionsLayout.ResumeLayout(False)
        Me.PrintButtonPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailButtonPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfButtonPanel.ResumeLayout(False)
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelButtonPanel.ResumeLayout(False)
        CType(Me.ExportExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ResultsGroup As GroupBox
    Friend WithEvents StaffComboBox As ComboBox
    Friend WithEvents StaffLabel As Label
    Friend WithEvents SearchButton As Button
    Friend WithEvents ResultsGrid As DataGridView
    Friend WithEvents MonthComboBox As ComboBox
    Friend WithEvents YearTextBox As TextBox
    Friend WithEvents ResetButton As Button
    Friend WithEvents MonthLabel As Label
    Friend WithEvents YearLabel As Label
    Friend WithEvents TopPanel As Panel
    Friend WithEvents BottomPanel As Panel
    Friend WithEvents TotalPanel As Panel
    Friend WithEvents TotalLabel As Label
    Friend WithEvents ActionsPanel As Panel
    Friend WithEvents ActionsLayout As TableLayoutPanel
    Friend WithEvents PrintButtonPanel As Panel
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents EmailButtonPanel As Panel
    Friend WithEvents EmailButton As PictureBox
    Friend WithEvents PdfButtonPanel As Panel
    Friend WithEvents ExportPdfButton As PictureBox
    Friend WithEvents ExcelButtonPanel As Panel
    Friend WithEvents ExportExcelButton As PictureBox
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents SerialNumberColumn As DataGridViewTextBoxColumn
    Friend WithEvents EmpIdColumn As DataGridViewTextBoxColumn
    Friend WithEvents EmpNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents MonthColumn As DataGridViewTextBoxColumn
    Friend WithEvents YearColumn As DataGridViewTextBoxColumn
    Friend WithEvents WorkingDaysColumn As DataGridViewTextBoxColumn
    Friend WithEvents LeaveAllowedColumn As DataGridViewTextBoxColumn
    Friend WithEvents AttendanceColumn As DataGridViewTextBoxColumn
    Friend WithEvents MonthlySalaryColumn As DataGridViewTextBoxColumn
    Friend WithEvents SalesCommissionColumn As DataGridViewTextBoxColumn
    Friend WithEvents AllowancesColumn As DataGridViewTextBoxColumn
    Friend WithEvents AdvancesColumn As DataGridViewTextBoxColumn
    Friend WithEvents AbsentDeductionsColumn As DataGridViewTextBoxColumn
    Friend WithEvents LateComingColumn As DataGridViewTextBoxColumn
    Friend WithEvents PfColumn As DataGridViewTextBoxColumn
    Friend WithEvents EsiColumn As DataGridViewTextBoxColumn
    Friend WithEvents SalaryPayableColumn As DataGridViewTextBoxColumn
    Friend WithEvents NetSalaryColumn As DataGridViewTextBoxColumn
    Friend WithEvents HelpToolTip As ToolTip
End Class
