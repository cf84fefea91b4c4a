<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsedPointsReportForm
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UsedPointsReportForm))
        Me.PointsValueLabel = New System.Windows.Forms.Label()
        Me.LoadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPictureBox = New System.Windows.Forms.PictureBox()
        Me.PointsToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintPictureBox = New System.Windows.Forms.PictureBox()
        Me.EmailPictureBox = New System.Windows.Forms.PictureBox()
        Me.ExportPdfPictureBox = New System.Windows.Forms.PictureBox()
        Me.ExportExcelPictureBox = New System.Windows.Forms.PictureBox()
        Me.ThirtyDaysLabel = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.SevenDaysLabel = New System.Windows.Forms.Label()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.TotalPointsLabel = New System.Windows.Forms.Label()
        Me.ClientSuggestionList = New System.Windows.Forms.ListBox()
        Me.ToolbarPanel = New System.Windows.Forms.Panel()
        Me.ToolbarLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.ExportPdfPanel = New System.Windows.Forms.Panel()
        Me.ExportExcelPanel = New System.Windows.Forms.Panel()
        Me.InvoiceTextBox = New System.Windows.Forms.TextBox()
        Me.ContactTextBox = New System.Windows.Forms.TextBox()
        Me.ClientTextBox = New System.Windows.Forms.TextBox()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.UpToPicker = New System.Windows.Forms.DateTimePicker()
        Me.UpToLabel = New System.Windows.Forms.Label()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ContactLabel = New System.Windows.Forms.Label()
        Me.CustomerLabel = New System.Windows.Forms.Label()
        Me.InvoiceLabel = New System.Windows.Forms.Label()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PointsUsedColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PointsValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportPdfPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportExcelPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolbarPanel.SuspendLayout()
        Me.ToolbarLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        Me.EmailPanel.SuspendLayout()
        Me.ExportPdfPanel.SuspendLayout()
        Me.ExportExcelPanel.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblpointsvalue
        '
        Me.PointsValueLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PointsValueLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PointsValueLabel.Location = New System.Drawing.Point(253, 649)
        Me.PointsValueLabel.Name = "lblpointsvalue"
        Me.PointsValueLabel.Size = New System.Drawing.Size(259, 19)
        Me.PointsValueLabel.TabIndex = 301
        Me.PointsValueLabel.Text = "Used Points Value : Rs. 0.00"
        Me.PointsValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageLoading
        '
        Me.LoadingPictureBox.Image = ImageResources.IconLoading
        Me.LoadingPictureBox.Location = New System.Drawing.Point(450, 220)
        Me.LoadingPictureBox.Name = "ImageLoading"
        Me.LoadingPictureBox.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPictureBox.TabIndex = 165
        Me.LoadingPictureBox.TabStop = False
        Me.LoadingPictureBox.Visible = False
        '
        'ImageNoRecords
        '
        Me.NoRecordsPictureBox.Image = ImageResources.IconNoResult
        Me.NoRecordsPictureBox.Location = New System.Drawing.Point(387, 190)
        Me.NoRecordsPictureBox.Name = "ImageNoRecords"
        Me.NoRecordsPictureBox.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPictureBox.TabIndex = 164
        Me.NoRecordsPictureBox.TabStop = False
        '
        'btnprint
        '
        Me.PrintPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintPictureBox.Image = ImageResources.IconPrintWhite241
        Me.PrintPictureBox.Location = New System.Drawing.Point(19, 1)
        Me.PrintPictureBox.Name = "btnprint"
        Me.PrintPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.PrintPictureBox.TabIndex = 194
        Me.PrintPictureBox.TabStop = False
        Me.PointsToolTip.SetToolTip(Me.PrintPictureBox, "Print search results")
        '
        'btnemail
        '
        Me.EmailPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailPictureBox.Image = ImageResources.IconEmail24
        Me.EmailPictureBox.Location = New System.Drawing.Point(20, 1)
        Me.EmailPictureBox.Name = "btnemail"
        Me.EmailPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.EmailPictureBox.TabIndex = 197
        Me.EmailPictureBox.TabStop = False
        Me.PointsToolTip.SetToolTip(Me.EmailPictureBox, "Send email with exported data as attachment")
        '
        'btnexportpdf
        '
        Me.ExportPdfPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportPdfPictureBox.Image = ImageResources.IconPdfWhite24
        Me.ExportPdfPictureBox.Location = New System.Drawing.Point(17, 1)
        Me.ExportPdfPictureBox.Name = "btnexportpdf"
        Me.ExportPdfPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ExportPdfPictureBox.TabIndex = 196
        Me.ExportPdfPictureBox.TabStop = False
        Me.PointsToolTip.SetToolTip(Me.ExportPdfPictureBox, "Export data in pdf format")
        '
        'btnexcelexport
        '
        Me.ExportExcelPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportExcelPictureBox.Image = ImageResources.IconWhiteExcel24
        Me.ExportExcelPictureBox.Location = New System.Drawing.Point(15, 1)
        Me.ExportExcelPictureBox.Name = "btnexcelexport"
        Me.ExportExcelPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ExportExcelPictureBox.TabIndex = 195
        Me.ExportExcelPictureBox.TabStop = False
        Me.PointsToolTip.SetToolTip(Me.ExportExcelPictureBox, "Export data in excel format")
        '
        'btn30days
        '
        Me.ThirtyDaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.ThirtyDaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThirtyDaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ThirtyDaysLabel.Location = New System.Drawing.Point(284, 118)
        Me.ThirtyDaysLabel.Name = "btn30days"
        Me.ThirtyDaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.ThirtyDaysLabel.TabIndex = 298
        Me.ThirtyDaysLabel.Text = "30 day(s)"
        Me.ThirtyDaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PointsToolTip.SetToolTip(Me.ThirtyDaysLabel, "Shows last 30 days expenses")
        '
        'btnreset
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = ImageResources.IconRestart24
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(931, 110)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 284
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PointsToolTip.SetToolTip(Me.ResetButton, "Click here to reset search filters")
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
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(845, 110)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 283
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PointsToolTip.SetToolTip(Me.SearchButton, "Click here to start search")
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'btntoday
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(68, 118)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 297
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PointsToolTip.SetToolTip(Me.TodayLabel, "Shows today expenses")
        '
        'btnyesterday
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(140, 118)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 296
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PointsToolTip.SetToolTip(Me.YesterdayLabel, "Shows yesterday expenses")
        '
        'btn7days
        '
        Me.SevenDaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.SevenDaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SevenDaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SevenDaysLabel.Location = New System.Drawing.Point(212, 118)
        Me.SevenDaysLabel.Name = "btn7days"
        Me.SevenDaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.SevenDaysLabel.TabIndex = 295
        Me.SevenDaysLabel.Text = "7 day(s)"
        Me.SevenDaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PointsToolTip.SetToolTip(Me.SevenDaysLabel, "Shows last 7 days expenses")
        '
        'BackgroundSearch
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'lbltotal
        '
        Me.TotalPointsLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalPointsLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalPointsLabel.Location = New System.Drawing.Point(8, 649)
        Me.TotalPointsLabel.Name = "lbltotal"
        Me.TotalPointsLabel.Size = New System.Drawing.Size(239, 19)
        Me.TotalPointsLabel.TabIndex = 300
        Me.TotalPointsLabel.Text = "Total Points Used : 0"
        Me.TotalPointsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'listclients
        '
        Me.ClientSuggestionList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientSuggestionList.FormattingEnabled = True
        Me.ClientSuggestionList.ItemHeight = 15
        Me.ClientSuggestionList.Location = New System.Drawing.Point(68, 50)
        Me.ClientSuggestionList.Name = "listclients"
        Me.ClientSuggestionList.Size = New System.Drawing.Size(260, 289)
        Me.ClientSuggestionList.TabIndex = 299
        Me.ClientSuggestionList.Visible = False
        '
        'Panel5
        '
        Me.ToolbarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ToolbarPanel.Controls.Add(Me.ToolbarLayout)
        Me.ToolbarPanel.Location = New System.Drawing.Point(807, 645)
        Me.ToolbarPanel.Name = "Panel5"
        Me.ToolbarPanel.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarPanel.TabIndex = 294
        '
        'TableLayoutPanel1
        '
        Me.ToolbarLayout.ColumnCount = 4
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ToolbarLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ToolbarLayout.Controls.Add(Me.ExportPdfPanel, 1, 0)
        Me.ToolbarLayout.Controls.Add(Me.ExportExcelPanel, 0, 0)
        Me.ToolbarLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolbarLayout.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarLayout.Name = "TableLayoutPanel1"
        Me.ToolbarLayout.RowCount = 1
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ToolbarLayout.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarLayout.TabIndex = 0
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
        'Panel8
        '
        Me.EmailPanel.Controls.Add(Me.EmailPictureBox)
        Me.EmailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailPanel.Name = "Panel8"
        Me.EmailPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailPanel.TabIndex = 2
        '
        'Panel7
        '
        Me.ExportPdfPanel.Controls.Add(Me.ExportPdfPictureBox)
        Me.ExportPdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportPdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.ExportPdfPanel.Name = "Panel7"
        Me.ExportPdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExportPdfPanel.TabIndex = 1
        '
        'Panel6
        '
        Me.ExportExcelPanel.Controls.Add(Me.ExportExcelPictureBox)
        Me.ExportExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExportExcelPanel.Name = "Panel6"
        Me.ExportExcelPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExportExcelPanel.TabIndex = 0
        '
        'txtinvoice
        '
        Me.InvoiceTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.InvoiceTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.InvoiceTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.InvoiceTextBox.Location = New System.Drawing.Point(751, 27)
        Me.InvoiceTextBox.MaxLength = 50
        Me.InvoiceTextBox.Name = "txtinvoice"
        Me.InvoiceTextBox.Size = New System.Drawing.Size(260, 23)
        Me.InvoiceTextBox.TabIndex = 279
        '
        'txtcontact
        '
        Me.ContactTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ContactTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ContactTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContactTextBox.Location = New System.Drawing.Point(415, 27)
        Me.ContactTextBox.MaxLength = 10
        Me.ContactTextBox.Name = "txtcontact"
        Me.ContactTextBox.Size = New System.Drawing.Size(260, 23)
        Me.ContactTextBox.TabIndex = 278
        '
        'txtclient
        '
        Me.ClientTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ClientTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientTextBox.Location = New System.Drawing.Point(68, 27)
        Me.ClientTextBox.MaxLength = 100
        Me.ClientTextBox.Name = "txtclient"
        Me.ClientTextBox.Size = New System.Drawing.Size(260, 23)
        Me.ClientTextBox.TabIndex = 277
        '
        'Panel4
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-8, 676)
        Me.BottomAccentPanel.Name = "Panel4"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.BottomAccentPanel.TabIndex = 293
        '
        'Panel2
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(0, -1)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 292
        '
        'DataGridView1
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.AllowUserToDeleteRows = False
        Me.DataGrid.AllowUserToResizeColumns = False
        Me.DataGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DataGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid.CausesValidation = False
        Me.DataGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.TranDateColumn, Me.CustomerNameColumn, Me.ContactNoColumn, Me.InvoiceNoColumn, Me.AmountColumn, Me.PointsUsedColumn, Me.PointsValueColumn})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGrid.EnableHeadersVisualStyles = False
        Me.DataGrid.Location = New System.Drawing.Point(6, 22)
        Me.DataGrid.Name = "DataGridView1"
        Me.DataGrid.ReadOnly = True
        Me.DataGrid.RowHeadersVisible = False
        Me.DataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGrid.ShowCellErrors = False
        Me.DataGrid.ShowCellToolTips = False
        Me.DataGrid.ShowEditingIcon = False
        Me.DataGrid.ShowRowErrors = False
        Me.DataGrid.Size = New System.Drawing.Size(1043, 462)
        Me.DataGrid.TabIndex = 163
        Me.DataGrid.TabStop = False
        '
        'dtpupto
        '
        Me.UpToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UpToPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UpToPicker.Location = New System.Drawing.Point(415, 76)
        Me.UpToPicker.Name = "dtpupto"
        Me.UpToPicker.Size = New System.Drawing.Size(260, 23)
        Me.UpToPicker.TabIndex = 282
        '
        'Label24
        '
        Me.UpToLabel.AutoSize = True
        Me.UpToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabel.Location = New System.Drawing.Point(412, 58)
        Me.UpToLabel.Name = "Label24"
        Me.UpToLabel.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabel.TabIndex = 285
        Me.UpToLabel.Text = "Up to"
        '
        'dtpfrom
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(68, 76)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(260, 23)
        Me.FromPicker.TabIndex = 281
        '
        'Label1
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(65, 58)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 286
        Me.FromLabel.Text = "From"
        '
        'Label4
        '
        Me.ContactLabel.AutoSize = True
        Me.ContactLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContactLabel.Location = New System.Drawing.Point(412, 9)
        Me.ContactLabel.Name = "Label4"
        Me.ContactLabel.Size = New System.Drawing.Size(68, 15)
        Me.ContactLabel.TabIndex = 289
        Me.ContactLabel.Text = "Contact No"
        '
        'Label3
        '
        Me.CustomerLabel.AutoSize = True
        Me.CustomerLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CustomerLabel.Location = New System.Drawing.Point(65, 9)
        Me.CustomerLabel.Name = "Label3"
        Me.CustomerLabel.Size = New System.Drawing.Size(59, 15)
        Me.CustomerLabel.TabIndex = 288
        Me.CustomerLabel.Text = "Customer"
        '
        'Label2
        '
        Me.InvoiceLabel.AutoSize = True
        Me.InvoiceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.InvoiceLabel.Location = New System.Drawing.Point(748, 9)
        Me.InvoiceLabel.Name = "Label2"
        Me.InvoiceLabel.Size = New System.Drawing.Size(67, 15)
        Me.InvoiceLabel.TabIndex = 287
        Me.InvoiceLabel.Text = "Invoice No."
        '
        'GroupBoxData
        '
        Me.DataGroupBox.Controls.Add(Me.LoadingPictureBox)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsPictureBox)
        Me.DataGroupBox.Controls.Add(Me.DataGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(12, 149)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1052, 490)
        Me.DataGroupBox.TabIndex = 291
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Used Point Record(s)"
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.SerialNoColumn.HeaderText = "S.No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'TranDate
        '
        Me.TranDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle4.Format = "dd-MMM-yyyy"
        Me.TranDateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.TranDateColumn.HeaderText = "Date"
        Me.TranDateColumn.Name = "TranDate"
        Me.TranDateColumn.ReadOnly = True
        '
        'Type
        '
        Me.CustomerNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CustomerNameColumn.DataPropertyName = "FullName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CustomerNameColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.CustomerNameColumn.HeaderText = "Customer Name"
        Me.CustomerNameColumn.Name = "Type"
        Me.CustomerNameColumn.ReadOnly = True
        Me.CustomerNameColumn.Width = 277
        '
        'MobileNo
        '
        Me.ContactNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNoColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.ContactNoColumn.HeaderText = "Contact No"
        Me.ContactNoColumn.Name = "MobileNo"
        Me.ContactNoColumn.ReadOnly = True
        '
        'PayMode
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "InvoiceNo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNoColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.InvoiceNoColumn.HeaderText = "Invoice No."
        Me.InvoiceNoColumn.Name = "PayMode"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.Width = 125
        '
        'Amount
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "InvoiceAmt"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 125
        '
        'Number
        '
        Me.PointsUsedColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PointsUsedColumn.DataPropertyName = "PointsUsed"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PointsUsedColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.PointsUsedColumn.HeaderText = "Points Used"
        Me.PointsUsedColumn.Name = "Number"
        Me.PointsUsedColumn.ReadOnly = True
        Me.PointsUsedColumn.Width = 125
        '
        'PointsValue
        '
        Me.PointsValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PointsValueColumn.DataPropertyName = "PointsValue"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "c"
        Me.PointsValueColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.PointsValueColumn.HeaderText = "Points Value"
        Me.PointsValueColumn.Name = "PointsValue"
        Me.PointsValueColumn.ReadOnly = True
        Me.PointsValueColumn.Width = 125
        '
        'frmreportusedpoints
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1075, 681)
        Me.Controls.Add(Me.PointsValueLabel)
        Me.Controls.Add(Me.TotalPointsLabel)
        Me.Controls.Add(Me.ClientSuggestionList)
        Me.Controls.Add(Me.ToolbarPanel)
        Me.Controls.Add(Me.ThirtyDaysLabel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.InvoiceTextBox)
        Me.Controls.Add(Me.ContactTextBox)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.ClientTextBox)
        Me.Controls.Add(Me.SevenDaysLabel)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.UpToPicker)
        Me.Controls.Add(Me.UpToLabel)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.ContactLabel)
        Me.Controls.Add(Me.CustomerLabel)
        Me.Controls.Add(Me.InvoiceLabel)
        Me.Controls.Add(Me.DataGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportusedpoints"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Used Point - Report"
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportPdfPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportExcelPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolbarPanel.ResumeLayout(False)
        Me.ToolbarLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        Me.EmailPanel.ResumeLayout(False)
        Me.ExportPdfPanel.ResumeLayout(False)
        Me.ExportExcelPanel.ResumeLayout(False)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PointsValueLabel As System.Windows.Forms.Label
    Friend WithEvents LoadingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PointsToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents PrintPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ExportPdfPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ExportExcelPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ThirtyDaysLabel As System.Windows.Forms.Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents TodayLabel As System.Windows.Forms.Label
    Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
    Friend WithEvents SevenDaysLabel As System.Windows.Forms.Label
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TotalPointsLabel As System.Windows.Forms.Label
    Friend WithEvents ClientSuggestionList As System.Windows.Forms.ListBox
    Friend WithEvents ToolbarPanel As System.Windows.Forms.Panel
    Friend WithEvents ToolbarLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportPdfPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents InvoiceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContactTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClientTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents UpToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents UpToLabel As System.Windows.Forms.Label
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents ContactLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel As System.Windows.Forms.Label
    Friend WithEvents InvoiceLabel As System.Windows.Forms.Label
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TranDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CustomerNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PointsUsedColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PointsValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
