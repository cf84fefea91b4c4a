<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SalesReportForm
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
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SalesReportForm))
        Me.KeywordBox = New System.Windows.Forms.TextBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.UptoPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.UptoLabel = New System.Windows.Forms.Label()
        Me.DataGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingPicture = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPicture = New System.Windows.Forms.PictureBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MobileColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.PaidTwoLabel = New System.Windows.Forms.Label()
        Me.PaidOneLabel = New System.Windows.Forms.Label()
        Me.TypeCombo = New System.Windows.Forms.ComboBox()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.KeywordLabel = New System.Windows.Forms.Label()
        Me.Days30Label = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.Days7Label = New System.Windows.Forms.Label()
        Me.BottomBar = New System.Windows.Forms.Panel()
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
        Me.MonthPanel = New System.Windows.Forms.Panel()
        Me.MonthLabel = New System.Windows.Forms.Label()
        Me.CategoryPanel = New System.Windows.Forms.Panel()
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.SalesChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.InfoTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGroup.SuspendLayout()
        CType(Me.LoadingPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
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
        Me.MonthPanel.SuspendLayout()
        Me.CategoryPanel.SuspendLayout()
        CType(Me.SalesChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KeywordBox
        '
        Me.KeywordBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeywordBox.Location = New System.Drawing.Point(678, 30)
        Me.KeywordBox.MaxLength = 30
        Me.KeywordBox.Name = "txtkeyword"
        Me.KeywordBox.Size = New System.Drawing.Size(200, 23)
        Me.KeywordBox.TabIndex = 149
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
        Me.UptoPicker.Location = New System.Drawing.Point(236, 30)
        Me.UptoPicker.Name = "dtpupto"
        Me.UptoPicker.Size = New System.Drawing.Size(200, 23)
        Me.UptoPicker.TabIndex = 148
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(15, 30)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(200, 23)
        Me.FromPicker.TabIndex = 147
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(12, 12)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 146
        Me.FromLabel.Text = "From"
        '
        'UptoLabel
        '
        Me.UptoLabel.AutoSize = True
        Me.UptoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoLabel.Location = New System.Drawing.Point(233, 12)
        Me.UptoLabel.Name = "Label24"
        Me.UptoLabel.Size = New System.Drawing.Size(33, 15)
        Me.UptoLabel.TabIndex = 145
        Me.UptoLabel.Text = "Upto"
        '
        'DataGroup
        '
        Me.DataGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroup.Controls.Add(Me.LoadingPicture)
        Me.DataGroup.Controls.Add(Me.NoRecordsPicture)
        Me.DataGroup.Controls.Add(Me.ResultsGrid)
        Me.DataGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroup.Location = New System.Drawing.Point(12, 119)
        Me.DataGroup.Name = "GroupBoxData"
        Me.DataGroup.Size = New System.Drawing.Size(891, 550)
        Me.DataGroup.TabIndex = 149
        Me.DataGroup.TabStop = False
        Me.DataGroup.Text = "Search Result(s)"
        '
        'LoadingPicture
        '
        Me.LoadingPicture.Image = ImageResources.IconLoading
        Me.LoadingPicture.Location = New System.Drawing.Point(420, 250)
        Me.LoadingPicture.Name = "ImageLoading"
        Me.LoadingPicture.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPicture.TabIndex = 165
        Me.LoadingPicture.TabStop = False
        Me.LoadingPicture.Visible = False
        '
        'NoRecordsPicture
        '
        Me.NoRecordsPicture.Image = ImageResources.IconNoResult
        Me.NoRecordsPicture.Location = New System.Drawing.Point(357, 220)
        Me.NoRecordsPicture.Name = "ImageNoRecords"
        Me.NoRecordsPicture.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPicture.TabIndex = 164
        Me.NoRecordsPicture.TabStop = False
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeColumns = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.ResultsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultsGrid.CausesValidation = False
        Me.ResultsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.DateColumn, Me.TypeColumn, Me.InvoiceNoColumn, Me.ClientColumn, Me.MobileColumn, Me.TotalColumn, Me.RemarksColumn})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle9
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 19)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(878, 525)
        Me.ResultsGrid.TabIndex = 1
        Me.ResultsGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S.No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 55
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate1"
        DataGridViewCellStyle11.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "TDate"
        Me.DateColumn.ReadOnly = True
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "InvoiceType"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "IType"
        Me.TypeColumn.ReadOnly = True
        '
        'InvoiceNoColumn
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "InvoiceNo"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNoColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.InvoiceNoColumn.HeaderText = "Invoice No."
        Me.InvoiceNoColumn.Name = "InvN"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.Width = 120
        '
        'ClientColumn
        '
        Me.ClientColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClientColumn.DataPropertyName = "ClientName"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ClientColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.ClientColumn.HeaderText = "Customer Name"
        Me.ClientColumn.Name = "Client"
        Me.ClientColumn.ReadOnly = True
        Me.ClientColumn.Width = 250
        '
        'MobileColumn
        '
        Me.MobileColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MobileColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.MobileColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.MobileColumn.HeaderText = "Contact No"
        Me.MobileColumn.Name = "Mobile"
        Me.MobileColumn.ReadOnly = True
        '
        'TotalColumn
        '
        Me.TotalColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "c"
        Me.TotalColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.TotalColumn.HeaderText = "Amount"
        Me.TotalColumn.Name = "Total"
        Me.TotalColumn.ReadOnly = True
        Me.TotalColumn.Width = 125
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 300
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.HeaderPanel.Location = New System.Drawing.Point(-6, 0)
        Me.HeaderPanel.Name = "Panel4"
        Me.HeaderPanel.Size = New System.Drawing.Size(1200, 5)
        Me.HeaderPanel.TabIndex = 189
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalPanel.Name = "Panel5"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 190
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
        'PaidTwoLabel
        '
        Me.PaidTwoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidTwoLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaidTwoLabel.Location = New System.Drawing.Point(921, 57)
        Me.PaidTwoLabel.Name = "lblpaid2"
        Me.PaidTwoLabel.Size = New System.Drawing.Size(261, 18)
        Me.PaidTwoLabel.TabIndex = 287
        Me.PaidTwoLabel.Text = "---"
        Me.PaidTwoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaidOneLabel
        '
        Me.PaidOneLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidOneLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaidOneLabel.Location = New System.Drawing.Point(921, 38)
        Me.PaidOneLabel.Name = "lblpaid1"
        Me.PaidOneLabel.Size = New System.Drawing.Size(261, 19)
        Me.PaidOneLabel.TabIndex = 286
        Me.PaidOneLabel.Text = "---"
        Me.PaidOneLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TypeCombo
        '
        Me.TypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeCombo.FormattingEnabled = True
        Me.TypeCombo.Items.AddRange(New Object() {"All", "Non GST", "GST", "Bill of Supply"})
        Me.TypeCombo.Location = New System.Drawing.Point(457, 30)
        Me.TypeCombo.MaxLength = 50
        Me.TypeCombo.Name = "cmbtype"
        Me.TypeCombo.Size = New System.Drawing.Size(200, 23)
        Me.TypeCombo.TabIndex = 288
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeLabel.Location = New System.Drawing.Point(454, 12)
        Me.TypeLabel.Name = "Label10"
        Me.TypeLabel.Size = New System.Drawing.Size(31, 15)
        Me.TypeLabel.TabIndex = 289
        Me.TypeLabel.Text = "Type"
        '
        'KeywordLabel
        '
        Me.KeywordLabel.AutoSize = True
        Me.KeywordLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeywordLabel.Location = New System.Drawing.Point(675, 12)
        Me.KeywordLabel.Name = "Label3"
        Me.KeywordLabel.Size = New System.Drawing.Size(90, 15)
        Me.KeywordLabel.TabIndex = 290
        Me.KeywordLabel.Text = "Search keyword"
        '
        'Days30Label
        '
        Me.Days30Label.BackColor = System.Drawing.Color.LightGray
        Me.Days30Label.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days30Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Days30Label.Location = New System.Drawing.Point(230, 79)
        Me.Days30Label.Name = "btn30days"
        Me.Days30Label.Size = New System.Drawing.Size(66, 20)
        Me.Days30Label.TabIndex = 294
        Me.Days30Label.Text = "30 day(s)"
        Me.Days30Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TodayLabel
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(14, 79)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 293
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YesterdayLabel
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(86, 79)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 292
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Days7Label
        '
        Me.Days7Label.BackColor = System.Drawing.Color.LightGray
        Me.Days7Label.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days7Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Days7Label.Location = New System.Drawing.Point(158, 79)
        Me.Days7Label.Name = "btn7days"
        Me.Days7Label.Size = New System.Drawing.Size(66, 20)
        Me.Days7Label.TabIndex = 291
        Me.Days7Label.Text = "7 day(s)"
        Me.Days7Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BottomBar
        '
        Me.BottomBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBar.Location = New System.Drawing.Point(-8, 676)
        Me.BottomBar.Name = "Panel1"
        Me.BottomBar.Size = New System.Drawing.Size(1200, 5)
        Me.BottomBar.TabIndex = 295
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterPanel.Controls.Add(Me.FooterLayout)
        Me.FooterPanel.Location = New System.Drawing.Point(916, 645)
        Me.FooterPanel.Name = "Panel2"
        Me.FooterPanel.Size = New System.Drawing.Size(268, 31)
        Me.FooterPanel.TabIndex = 296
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
        'MonthPanel
        '
        Me.MonthPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthPanel.Controls.Add(Me.MonthLabel)
        Me.MonthPanel.Location = New System.Drawing.Point(1044, 127)
        Me.MonthPanel.Name = "Panel10"
        Me.MonthPanel.Size = New System.Drawing.Size(127, 30)
        Me.MonthPanel.TabIndex = 298
        '
        'MonthLabel
        '
        Me.MonthLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MonthLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MonthLabel.Location = New System.Drawing.Point(0, 0)
        Me.MonthLabel.Name = "btnmonth"
        Me.MonthLabel.Size = New System.Drawing.Size(127, 30)
        Me.MonthLabel.TabIndex = 150
        Me.MonthLabel.Text = "MONTHWISE"
        Me.MonthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CategoryPanel
        '
        Me.CategoryPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CategoryPanel.Controls.Add(Me.CategoryLabel)
        Me.CategoryPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryPanel.Location = New System.Drawing.Point(916, 127)
        Me.CategoryPanel.Name = "btntop1"
        Me.CategoryPanel.Size = New System.Drawing.Size(128, 30)
        Me.CategoryPanel.TabIndex = 297
        '
        'CategoryLabel
        '
        Me.CategoryLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CategoryLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CategoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CategoryLabel.ForeColor = System.Drawing.Color.White
        Me.CategoryLabel.Location = New System.Drawing.Point(0, 0)
        Me.CategoryLabel.Name = "btntop"
        Me.CategoryLabel.Size = New System.Drawing.Size(128, 30)
        Me.CategoryLabel.TabIndex = 150
        Me.CategoryLabel.Text = "CATEGORYWISE"
        Me.CategoryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalesChart
        '
        Me.SalesChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SalesChart.BorderlineWidth = 0
        ChartArea2.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea2.Name = "ChartArea1"
        Me.SalesChart.ChartAreas.Add(ChartArea2)
        Me.SalesChart.Location = New System.Drawing.Point(909, 144)
        Me.SalesChart.Name = "Chart1"
        Series2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series2.Name = "Series1"
        Me.SalesChart.Series.Add(Series2)
        Me.SalesChart.Size = New System.Drawing.Size(281, 362)
        Me.SalesChart.TabIndex = 299
        Me.SalesChart.Text = "ChartClients"
        '
        'SalesReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.MonthPanel)
        Me.Controls.Add(Me.CategoryPanel)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.BottomBar)
        Me.Controls.Add(Me.Days30Label)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.Days7Label)
        Me.Controls.Add(Me.KeywordLabel)
        Me.Controls.Add(Me.KeywordBox)
        Me.Controls.Add(Me.TypeCombo)
        Me.Controls.Add(Me.TypeLabel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.PaidTwoLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.PaidOneLabel)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.DataGroup)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.UptoLabel)
        Me.Controls.Add(Me.UptoPicker)
        Me.Controls.Add(Me.SalesChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportsearchsales"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sale Invoices - Report"
        Me.DataGroup.ResumeLayout(False)
        CType(Me.LoadingPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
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
        Me.MonthPanel.ResumeLayout(False)
        Me.CategoryPanel.ResumeLayout(False)
        CType(Me.SalesChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ResetButton As Button
    Friend WithEvents SearchButton As Button
    Friend WithEvents UptoPicker As DateTimePicker
    Friend WithEvents FromPicker As DateTimePicker
    Friend WithEvents FromLabel As Label
    Friend WithEvents UptoLabel As Label
    Friend WithEvents KeywordBox As TextBox
    Friend WithEvents DataGroup As GroupBox
    Friend WithEvents ResultsGrid As DataGridView
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents TotalPanel As Panel
    Friend WithEvents TotalLabel As Label
    Friend WithEvents PaidTwoLabel As Label
    Friend WithEvents PaidOneLabel As Label
    Friend WithEvents TypeCombo As ComboBox
    Friend WithEvents TypeLabel As Label
    Friend WithEvents KeywordLabel As Label
    Friend WithEvents Days30Label As Label
    Friend WithEvents TodayLabel As Label
    Friend WithEvents YesterdayLabel As Label
    Friend WithEvents Days7Label As Label
    Friend WithEvents LoadingPicture As PictureBox
    Friend WithEvents NoRecordsPicture As PictureBox
    Friend WithEvents BottomBar As Panel
    Friend WithEvents FooterPanel As Panel
    Friend WithEvents FooterLayout As TableLayoutPanel
    Friend WithEvents PrintPanel As Panel
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents EmailPanel As Panel
    Friend WithEvents EmailButton As PictureBox
    Friend WithEvents PdfPanel As Panel
    Friend WithEvents PdfButton As PictureBox
    Friend WithEvents ExcelPanel As Panel
    Friend WithEvents ExcelButton As PictureBox
    Friend WithEvents MonthPanel As Panel
    Friend WithEvents MonthLabel As Label
    Friend WithEvents CategoryPanel As Panel
    Friend WithEvents CategoryLabel As Label
    Friend WithEvents SalesChart As DataVisualization.Charting.Chart
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents ClientColumn As DataGridViewTextBoxColumn
    Friend WithEvents MobileColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
    Friend WithEvents InfoTip As ToolTip
End Class
