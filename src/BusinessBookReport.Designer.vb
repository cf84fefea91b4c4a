<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BusinessBookReport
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BusinessBookReport))
        Me.PanelInfobar = New System.Windows.Forms.Panel()
        Me.HoverMessageLabel = New System.Windows.Forms.Label()
        Me.QuickInfo2Label = New System.Windows.Forms.Label()
        Me.QuickInfo3Label = New System.Windows.Forms.Label()
        Me.MonthPanel = New System.Windows.Forms.Panel()
        Me.MonthButton = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.Days30Label = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.Days7Label = New System.Windows.Forms.Label()
        Me.InfoIcon = New System.Windows.Forms.PictureBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.QuickInfo1Label = New System.Windows.Forms.Label()
        Me.QuickInfoTitleLabel = New System.Windows.Forms.Label()
        Me.PrintIcon = New System.Windows.Forms.PictureBox()
        Me.UptoPicker = New System.Windows.Forms.DateTimePicker()
        Me.UptoCaptionLabel = New System.Windows.Forms.Label()
        Me.EmailIcon = New System.Windows.Forms.PictureBox()
        Me.ExcelIcon = New System.Windows.Forms.PictureBox()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FooterLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.PdfIcon = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.CategoryButton = New System.Windows.Forms.Label()
        Me.LedgerGrid = New System.Windows.Forms.DataGridView()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.CategoryHeaderPanel = New System.Windows.Forms.Panel()
        Me.TopBar = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.Chart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.FromCaptionLabel = New System.Windows.Forms.Label()
        Me.DataGroup = New System.Windows.Forms.GroupBox()
        Me.BottomBar = New System.Windows.Forms.Panel()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ParticularsColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DebitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreditColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelInfobar.SuspendLayout()
        Me.MonthPanel.SuspendLayout()
        CType(Me.InfoIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExcelIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FooterLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        Me.EmailPanel.SuspendLayout()
        Me.PdfPanel.SuspendLayout()
        CType(Me.PdfIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.LedgerGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FooterPanel.SuspendLayout()
        Me.CategoryHeaderPanel.SuspendLayout()
        Me.TotalPanel.SuspendLayout()
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelInfobar
        '
        Me.PanelInfobar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PanelInfobar.Controls.Add(Me.HoverMessageLabel)
        Me.PanelInfobar.Location = New System.Drawing.Point(369, 70)
        Me.PanelInfobar.Name = "PanelInfobar"
        Me.PanelInfobar.Size = New System.Drawing.Size(431, 25)
        Me.PanelInfobar.TabIndex = 261
        Me.PanelInfobar.Visible = False
        '
        'HoverMessageLabel
        '
        Me.HoverMessageLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.HoverMessageLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.HoverMessageLabel.Location = New System.Drawing.Point(3, 2)
        Me.HoverMessageLabel.Name = "lblhovermsg"
        Me.HoverMessageLabel.Size = New System.Drawing.Size(408, 20)
        Me.HoverMessageLabel.TabIndex = 9
        Me.HoverMessageLabel.Text = "----"
        Me.HoverMessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'QuickInfo2Label
        '
        Me.QuickInfo2Label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.QuickInfo2Label.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfo2Label.Location = New System.Drawing.Point(914, 587)
        Me.QuickInfo2Label.Name = "lblquickinfo2"
        Me.QuickInfo2Label.Size = New System.Drawing.Size(261, 20)
        Me.QuickInfo2Label.TabIndex = 260
        Me.QuickInfo2Label.Text = "---"
        Me.QuickInfo2Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'QuickInfo3Label
        '
        Me.QuickInfo3Label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.QuickInfo3Label.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfo3Label.Location = New System.Drawing.Point(914, 607)
        Me.QuickInfo3Label.Name = "lblquickinfo3"
        Me.QuickInfo3Label.Size = New System.Drawing.Size(261, 20)
        Me.QuickInfo3Label.TabIndex = 262
        Me.QuickInfo3Label.Text = "---"
        Me.QuickInfo3Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MonthPanel
        '
        Me.MonthPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthPanel.Controls.Add(Me.MonthButton)
        Me.MonthPanel.Location = New System.Drawing.Point(1050, 118)
        Me.MonthPanel.Name = "Panel10"
        Me.MonthPanel.Size = New System.Drawing.Size(134, 30)
        Me.MonthPanel.TabIndex = 247
        '
        'MonthButton
        '
        Me.MonthButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MonthButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MonthButton.Location = New System.Drawing.Point(1, 0)
        Me.MonthButton.Name = "btnmonth"
        Me.MonthButton.Size = New System.Drawing.Size(133, 30)
        Me.MonthButton.TabIndex = 150
        Me.MonthButton.Text = "MONTHWISE"
        Me.MonthButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.MonthButton, "Shows expenses monthwise from selected period")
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
        Me.ResetButton.Location = New System.Drawing.Point(817, 29)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 242
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.ResetButton, "Click here to reset search filters")
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'Days30Label
        '
        Me.Days30Label.BackColor = System.Drawing.Color.LightGray
        Me.Days30Label.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days30Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Days30Label.Location = New System.Drawing.Point(281, 71)
        Me.Days30Label.Name = "btn30days"
        Me.Days30Label.Size = New System.Drawing.Size(66, 20)
        Me.Days30Label.TabIndex = 259
        Me.Days30Label.Text = "30 day(s)"
        Me.Days30Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.Days30Label, "Shows last 30 days expenses")
        '
        'TodayLabel
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(65, 71)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 258
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.TodayLabel, "Shows today expenses")
        '
        'YesterdayLabel
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(137, 71)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 257
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.YesterdayLabel, "Shows yesterday expenses")
        '
        'Days7Label
        '
        Me.Days7Label.BackColor = System.Drawing.Color.LightGray
        Me.Days7Label.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days7Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Days7Label.Location = New System.Drawing.Point(209, 71)
        Me.Days7Label.Name = "btn7days"
        Me.Days7Label.Size = New System.Drawing.Size(66, 20)
        Me.Days7Label.TabIndex = 256
        Me.Days7Label.Text = "7 day(s)"
        Me.Days7Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.Days7Label, "Shows last 7 days expenses")
        '
        'InfoIcon
        '
        Me.InfoIcon.Image = ImageResources.IconIdea20
        Me.InfoIcon.Location = New System.Drawing.Point(916, 544)
        Me.InfoIcon.Name = "PictureBox1"
        Me.InfoIcon.Size = New System.Drawing.Size(20, 20)
        Me.InfoIcon.TabIndex = 253
        Me.InfoIcon.TabStop = False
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
        Me.SearchButton.Location = New System.Drawing.Point(731, 29)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 241
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.SearchButton, "Click here to start search")
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(420, 254)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 173
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(357, 224)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 172
        Me.NoRecordsImage.TabStop = False
        '
        'QuickInfo1Label
        '
        Me.QuickInfo1Label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.QuickInfo1Label.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfo1Label.Location = New System.Drawing.Point(914, 567)
        Me.QuickInfo1Label.Name = "lblquickinfo1"
        Me.QuickInfo1Label.Size = New System.Drawing.Size(261, 20)
        Me.QuickInfo1Label.TabIndex = 255
        Me.QuickInfo1Label.Text = "---"
        Me.QuickInfo1Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'QuickInfoTitleLabel
        '
        Me.QuickInfoTitleLabel.AutoSize = True
        Me.QuickInfoTitleLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoTitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoTitleLabel.Location = New System.Drawing.Point(942, 545)
        Me.QuickInfoTitleLabel.Name = "Label8"
        Me.QuickInfoTitleLabel.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoTitleLabel.TabIndex = 254
        Me.QuickInfoTitleLabel.Text = "Quick Info"
        '
        'PrintIcon
        '
        Me.PrintIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintIcon.Image = ImageResources.IconPrintWhite241
        Me.PrintIcon.Location = New System.Drawing.Point(19, 1)
        Me.PrintIcon.Name = "btnprint"
        Me.PrintIcon.Size = New System.Drawing.Size(24, 24)
        Me.PrintIcon.TabIndex = 194
        Me.PrintIcon.TabStop = False
        Me.ToolTip.SetToolTip(Me.PrintIcon, "Print search results")
        '
        'UptoPicker
        '
        Me.UptoPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UptoPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UptoPicker.Location = New System.Drawing.Point(386, 35)
        Me.UptoPicker.Name = "dtpupto"
        Me.UptoPicker.Size = New System.Drawing.Size(245, 23)
        Me.UptoPicker.TabIndex = 240
        '
        'UptoCaptionLabel
        '
        Me.UptoCaptionLabel.AutoSize = True
        Me.UptoCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoCaptionLabel.Location = New System.Drawing.Point(383, 17)
        Me.UptoCaptionLabel.Name = "Label24"
        Me.UptoCaptionLabel.Size = New System.Drawing.Size(36, 15)
        Me.UptoCaptionLabel.TabIndex = 243
        Me.UptoCaptionLabel.Text = "Up to"
        '
        'EmailIcon
        '
        Me.EmailIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailIcon.Image = ImageResources.IconEmail24
        Me.EmailIcon.Location = New System.Drawing.Point(20, 1)
        Me.EmailIcon.Name = "btnemail"
        Me.EmailIcon.Size = New System.Drawing.Size(24, 24)
        Me.EmailIcon.TabIndex = 197
        Me.EmailIcon.TabStop = False
        Me.ToolTip.SetToolTip(Me.EmailIcon, "Send email with exported data as attachment")
        '
        'ExcelIcon
        '
        Me.ExcelIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelIcon.Image = ImageResources.IconWhiteExcel24
        Me.ExcelIcon.Location = New System.Drawing.Point(15, 1)
        Me.ExcelIcon.Name = "btnexcelexport"
        Me.ExcelIcon.Size = New System.Drawing.Size(24, 24)
        Me.ExcelIcon.TabIndex = 195
        Me.ExcelIcon.TabStop = False
        Me.ToolTip.SetToolTip(Me.ExcelIcon, "Export data in excel format")
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(65, 35)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(245, 23)
        Me.FromPicker.TabIndex = 239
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
        Me.PrintPanel.Controls.Add(Me.PrintIcon)
        Me.PrintPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintPanel.Name = "Panel9"
        Me.PrintPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintPanel.TabIndex = 3
        '
        'EmailPanel
        '
        Me.EmailPanel.Controls.Add(Me.EmailIcon)
        Me.EmailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailPanel.Name = "Panel8"
        Me.EmailPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailPanel.TabIndex = 2
        '
        'PdfPanel
        '
        Me.PdfPanel.Controls.Add(Me.PdfIcon)
        Me.PdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfPanel.Name = "Panel7"
        Me.PdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfPanel.TabIndex = 1
        '
        'PdfIcon
        '
        Me.PdfIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfIcon.Image = ImageResources.IconPdfWhite24
        Me.PdfIcon.Location = New System.Drawing.Point(17, 1)
        Me.PdfIcon.Name = "btnexportpdf"
        Me.PdfIcon.Size = New System.Drawing.Size(24, 24)
        Me.PdfIcon.TabIndex = 196
        Me.PdfIcon.TabStop = False
        Me.ToolTip.SetToolTip(Me.PdfIcon, "Export data in pdf format")
        '
        'ExcelPanel
        '
        Me.ExcelPanel.Controls.Add(Me.ExcelIcon)
        Me.ExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelPanel.Name = "Panel6"
        Me.ExcelPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelPanel.TabIndex = 0
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerSupportsCancellation = True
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
        Me.ToolTip.SetToolTip(Me.TotalLabel, "Total ")
        '
        'CategoryButton
        '
        Me.CategoryButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CategoryButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CategoryButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CategoryButton.ForeColor = System.Drawing.Color.White
        Me.CategoryButton.Location = New System.Drawing.Point(0, 0)
        Me.CategoryButton.Name = "btntop"
        Me.CategoryButton.Size = New System.Drawing.Size(134, 30)
        Me.CategoryButton.TabIndex = 150
        Me.CategoryButton.Text = "CATEGORYWISE"
        Me.CategoryButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.CategoryButton, "Shows top expenses of the selected period")
        '
        'LedgerGrid
        '
        Me.LedgerGrid.AllowUserToAddRows = False
        Me.LedgerGrid.AllowUserToDeleteRows = False
        Me.LedgerGrid.AllowUserToResizeColumns = False
        Me.LedgerGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LedgerGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.LedgerGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.LedgerGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LedgerGrid.CausesValidation = False
        Me.LedgerGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LedgerGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.LedgerGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LedgerGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateColumn, Me.ParticularsColumn, Me.TypeColumn, Me.DebitColumn, Me.CreditColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LedgerGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.LedgerGrid.EnableHeadersVisualStyles = False
        Me.LedgerGrid.Location = New System.Drawing.Point(6, 18)
        Me.LedgerGrid.Name = "DataGridView1"
        Me.LedgerGrid.ReadOnly = True
        Me.LedgerGrid.RowHeadersVisible = False
        Me.LedgerGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LedgerGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.LedgerGrid.ShowCellErrors = False
        Me.LedgerGrid.ShowCellToolTips = False
        Me.LedgerGrid.ShowEditingIcon = False
        Me.LedgerGrid.ShowRowErrors = False
        Me.LedgerGrid.Size = New System.Drawing.Size(879, 535)
        Me.LedgerGrid.TabIndex = 169
        Me.LedgerGrid.TabStop = False
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterPanel.Controls.Add(Me.FooterLayout)
        Me.FooterPanel.Location = New System.Drawing.Point(916, 646)
        Me.FooterPanel.Name = "Panel5"
        Me.FooterPanel.Size = New System.Drawing.Size(268, 31)
        Me.FooterPanel.TabIndex = 251
        '
        'CategoryHeaderPanel
        '
        Me.CategoryHeaderPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CategoryHeaderPanel.Controls.Add(Me.CategoryButton)
        Me.CategoryHeaderPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryHeaderPanel.Location = New System.Drawing.Point(916, 118)
        Me.CategoryHeaderPanel.Name = "btntop1"
        Me.CategoryHeaderPanel.Size = New System.Drawing.Size(134, 30)
        Me.CategoryHeaderPanel.TabIndex = 246
        '
        'TopBar
        '
        Me.TopBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBar.Location = New System.Drawing.Point(0, -1)
        Me.TopBar.Name = "Panel2"
        Me.TopBar.Size = New System.Drawing.Size(1200, 5)
        Me.TopBar.TabIndex = 248
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 2)
        Me.TotalPanel.Name = "Panel3"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 249
        '
        'Chart
        '
        Me.Chart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Chart.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.Chart.ChartAreas.Add(ChartArea1)
        Me.Chart.Location = New System.Drawing.Point(909, 137)
        Me.Chart.Name = "Chart1"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.Chart.Series.Add(Series1)
        Me.Chart.Size = New System.Drawing.Size(281, 375)
        Me.Chart.TabIndex = 252
        Me.Chart.Text = "Chart1"
        '
        'FromCaptionLabel
        '
        Me.FromCaptionLabel.AutoSize = True
        Me.FromCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromCaptionLabel.Location = New System.Drawing.Point(62, 17)
        Me.FromCaptionLabel.Name = "Label1"
        Me.FromCaptionLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromCaptionLabel.TabIndex = 244
        Me.FromCaptionLabel.Text = "From"
        '
        'DataGroup
        '
        Me.DataGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroup.Controls.Add(Me.LoadingImage)
        Me.DataGroup.Controls.Add(Me.NoRecordsImage)
        Me.DataGroup.Controls.Add(Me.LedgerGrid)
        Me.DataGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroup.Location = New System.Drawing.Point(12, 110)
        Me.DataGroup.Name = "GroupBoxData"
        Me.DataGroup.Size = New System.Drawing.Size(891, 559)
        Me.DataGroup.TabIndex = 245
        Me.DataGroup.TabStop = False
        Me.DataGroup.Text = "Business Book Record(s)"
        '
        'BottomBar
        '
        Me.BottomBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBar.Location = New System.Drawing.Point(-8, 676)
        Me.BottomBar.Name = "Panel4"
        Me.BottomBar.Size = New System.Drawing.Size(1200, 5)
        Me.BottomBar.TabIndex = 250
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "RecordDate"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ParticularsColumn
        '
        Me.ParticularsColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ParticularsColumn.DataPropertyName = "Description"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ParticularsColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ParticularsColumn.HeaderText = "Particulars"
        Me.ParticularsColumn.Name = "TranDate"
        Me.ParticularsColumn.ReadOnly = True
        Me.ParticularsColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ParticularsColumn.Width = 403
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "Type"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TypeColumn.Width = 125
        '
        'DebitColumn
        '
        Me.DebitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DebitColumn.DataPropertyName = "Debit"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DebitColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.DebitColumn.HeaderText = "Debit"
        Me.DebitColumn.Name = "PayMode"
        Me.DebitColumn.ReadOnly = True
        Me.DebitColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DebitColumn.Width = 125
        '
        'CreditColumn
        '
        Me.CreditColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CreditColumn.DataPropertyName = "Credit"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.CreditColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.CreditColumn.HeaderText = "Credit"
        Me.CreditColumn.Name = "Amount"
        Me.CreditColumn.ReadOnly = True
        Me.CreditColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CreditColumn.Width = 125
        '
        'BusinessBookReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.PanelInfobar)
        Me.Controls.Add(Me.QuickInfo2Label)
        Me.Controls.Add(Me.QuickInfo3Label)
        Me.Controls.Add(Me.MonthPanel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.Days30Label)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.Days7Label)
        Me.Controls.Add(Me.InfoIcon)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.QuickInfo1Label)
        Me.Controls.Add(Me.QuickInfoTitleLabel)
        Me.Controls.Add(Me.UptoPicker)
        Me.Controls.Add(Me.UptoCaptionLabel)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.CategoryHeaderPanel)
        Me.Controls.Add(Me.TopBar)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.Chart)
        Me.Controls.Add(Me.FromCaptionLabel)
        Me.Controls.Add(Me.DataGroup)
        Me.Controls.Add(Me.BottomBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportnewbusinessbook"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Business Book - Report"
        Me.PanelInfobar.ResumeLayout(False)
        Me.MonthPanel.ResumeLayout(False)
        CType(Me.InfoIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExcelIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FooterLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        Me.EmailPanel.ResumeLayout(False)
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.PdfIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.LedgerGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FooterPanel.ResumeLayout(False)
        Me.CategoryHeaderPanel.ResumeLayout(False)
        Me.TotalPanel.ResumeLayout(False)
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelInfobar As System.Windows.Forms.Panel
    Friend WithEvents HoverMessageLabel As System.Windows.Forms.Label
    Friend WithEvents QuickInfo2Label As System.Windows.Forms.Label
    Friend WithEvents QuickInfo3Label As System.Windows.Forms.Label
    Friend WithEvents MonthPanel As System.Windows.Forms.Panel
    Friend WithEvents MonthButton As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents Days30Label As System.Windows.Forms.Label
    Friend WithEvents TodayLabel As System.Windows.Forms.Label
    Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
    Friend WithEvents Days7Label As System.Windows.Forms.Label
    Friend WithEvents InfoIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents QuickInfo1Label As System.Windows.Forms.Label
    Friend WithEvents QuickInfoTitleLabel As System.Windows.Forms.Label
    Friend WithEvents PrintIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UptoPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents UptoCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents EmailIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelIcon As System.Windows.Forms.PictureBox
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FooterLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents PdfPanel As System.Windows.Forms.Panel
    Friend WithEvents PdfIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryButton As System.Windows.Forms.Label
    Friend WithEvents LedgerGrid As System.Windows.Forms.DataGridView
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents CategoryHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents TopBar As System.Windows.Forms.Panel
    Friend WithEvents TotalPanel As System.Windows.Forms.Panel
    Friend WithEvents Chart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents FromCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents DataGroup As System.Windows.Forms.GroupBox
    Friend WithEvents BottomBar As System.Windows.Forms.Panel
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ParticularsColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DebitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreditColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
