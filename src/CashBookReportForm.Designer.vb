<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashBookReportForm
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CashBookReportForm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btnprint = New System.Windows.Forms.PictureBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btnemail = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btnexportpdf = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnexcelexport = New System.Windows.Forms.PictureBox()
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btnmonth = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn30days = New System.Windows.Forms.Label()
        Me.btntoday = New System.Windows.Forms.Label()
        Me.btnyesterday = New System.Windows.Forms.Label()
        Me.btn7days = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.btntop = New System.Windows.Forms.Label()
        Me.btnreset = New System.Windows.Forms.Button()
        Me.btnsearch = New System.Windows.Forms.Button()
        Me.lblhovermsg = New System.Windows.Forms.Label()
        Me.PanelInfobar = New System.Windows.Forms.Panel()
        Me.lblquickinfo2 = New System.Windows.Forms.Label()
        Me.lblquickinfo1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.dtpupto = New System.Windows.Forms.DateTimePicker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dtpfrom = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxData = New System.Windows.Forms.GroupBox()
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.ImageNoRecords = New System.Windows.Forms.PictureBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btntop1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblquickinfo3 = New System.Windows.Forms.Label()
        Me.btntransfer = New System.Windows.Forms.LinkLabel()
        Me.btnacadjustments = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RecordDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.[Type] = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.btnprint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.btnemail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.btnexportpdf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.btnexcelexport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.PanelInfobar.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxData.SuspendLayout()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.btntop1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel8, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(268, 31)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.btnprint)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(204, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(61, 25)
        Me.Panel9.TabIndex = 3
        '
        'btnprint
        '
        Me.btnprint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnprint.Image = CType(ImageResources.IconPrintWhite241, System.Drawing.Image)
        Me.btnprint.Location = New System.Drawing.Point(19, 1)
        Me.btnprint.Name = "btnprint"
        Me.btnprint.Size = New System.Drawing.Size(24, 24)
        Me.btnprint.TabIndex = 194
        Me.btnprint.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnprint, "Print")
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.btnemail)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(137, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(61, 25)
        Me.Panel8.TabIndex = 2
        '
        'btnemail
        '
        Me.btnemail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnemail.Image = CType(ImageResources.IconEmail24, System.Drawing.Image)
        Me.btnemail.Location = New System.Drawing.Point(20, 1)
        Me.btnemail.Name = "btnemail"
        Me.btnemail.Size = New System.Drawing.Size(24, 24)
        Me.btnemail.TabIndex = 197
        Me.btnemail.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnemail, "Send email with exported data as attachment")
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btnexportpdf)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(70, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(61, 25)
        Me.Panel7.TabIndex = 1
        '
        'btnexportpdf
        '
        Me.btnexportpdf.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnexportpdf.Image = CType(ImageResources.IconPdfWhite24, System.Drawing.Image)
        Me.btnexportpdf.Location = New System.Drawing.Point(17, 1)
        Me.btnexportpdf.Name = "btnexportpdf"
        Me.btnexportpdf.Size = New System.Drawing.Size(24, 24)
        Me.btnexportpdf.TabIndex = 196
        Me.btnexportpdf.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnexportpdf, "Export data in pdf format")
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.btnexcelexport)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(61, 25)
        Me.Panel6.TabIndex = 0
        '
        'btnexcelexport
        '
        Me.btnexcelexport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnexcelexport.Image = CType(ImageResources.IconWhiteExcel24, System.Drawing.Image)
        Me.btnexcelexport.Location = New System.Drawing.Point(15, 1)
        Me.btnexcelexport.Name = "btnexcelexport"
        Me.btnexcelexport.Size = New System.Drawing.Size(24, 24)
        Me.btnexcelexport.TabIndex = 195
        Me.btnexcelexport.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnexcelexport, "Export data in excel format")
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerSupportsCancellation = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel10.Controls.Add(Me.btnmonth)
        Me.Panel10.Location = New System.Drawing.Point(1050, 118)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(134, 30)
        Me.Panel10.TabIndex = 219
        '
        'btnmonth
        '
        Me.btnmonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnmonth.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnmonth.Location = New System.Drawing.Point(1, 0)
        Me.btnmonth.Name = "btnmonth"
        Me.btnmonth.Size = New System.Drawing.Size(133, 30)
        Me.btnmonth.TabIndex = 150
        Me.btnmonth.Text = "MONTHWISE"
        Me.btnmonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.btnmonth, "Shows expenses monthwise from selected period")
        '
        'btn30days
        '
        Me.btn30days.BackColor = System.Drawing.Color.LightGray
        Me.btn30days.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn30days.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btn30days.Location = New System.Drawing.Point(281, 71)
        Me.btn30days.Name = "btn30days"
        Me.btn30days.Size = New System.Drawing.Size(66, 20)
        Me.btn30days.TabIndex = 233
        Me.btn30days.Text = "30 day(s)"
        Me.btn30days.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.btn30days, "Shows last 30 days expenses")
        '
        'btntoday
        '
        Me.btntoday.BackColor = System.Drawing.Color.LightGray
        Me.btntoday.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btntoday.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btntoday.Location = New System.Drawing.Point(65, 71)
        Me.btntoday.Name = "btntoday"
        Me.btntoday.Size = New System.Drawing.Size(66, 20)
        Me.btntoday.TabIndex = 232
        Me.btntoday.Text = "Today"
        Me.btntoday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.btntoday, "Shows today expenses")
        '
        'btnyesterday
        '
        Me.btnyesterday.BackColor = System.Drawing.Color.LightGray
        Me.btnyesterday.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnyesterday.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnyesterday.Location = New System.Drawing.Point(137, 71)
        Me.btnyesterday.Name = "btnyesterday"
        Me.btnyesterday.Size = New System.Drawing.Size(66, 20)
        Me.btnyesterday.TabIndex = 231
        Me.btnyesterday.Text = "Yesterday"
        Me.btnyesterday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.btnyesterday, "Shows yesterday expenses")
        '
        'btn7days
        '
        Me.btn7days.BackColor = System.Drawing.Color.LightGray
        Me.btn7days.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn7days.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btn7days.Location = New System.Drawing.Point(209, 71)
        Me.btn7days.Name = "btn7days"
        Me.btn7days.Size = New System.Drawing.Size(66, 20)
        Me.btn7days.TabIndex = 230
        Me.btn7days.Text = "7 day(s)"
        Me.btn7days.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.btn7days, "Shows last 7 days expenses")
        '
        'lbltotal
        '
        Me.lbltotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.lbltotal.ForeColor = System.Drawing.Color.White
        Me.lbltotal.Location = New System.Drawing.Point(3, -1)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(265, 25)
        Me.lbltotal.TabIndex = 175
        Me.lbltotal.Text = "0.00"
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lbltotal, "Total ")
        '
        'btntop
        '
        Me.btntop.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btntop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btntop.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btntop.ForeColor = System.Drawing.Color.White
        Me.btntop.Location = New System.Drawing.Point(0, 0)
        Me.btntop.Name = "btntop"
        Me.btntop.Size = New System.Drawing.Size(134, 30)
        Me.btntop.TabIndex = 150
        Me.btntop.Text = "CATEGORYWISE"
        Me.btntop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.btntop, "Shows top expenses of the selected period")
        '
        'btnreset
        '
        Me.btnreset.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnreset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnreset.FlatAppearance.BorderSize = 0
        Me.btnreset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnreset.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btnreset.ForeColor = System.Drawing.Color.White
        Me.btnreset.Image = CType(ImageResources.IconRestart24, System.Drawing.Image)
        Me.btnreset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnreset.Location = New System.Drawing.Point(817, 29)
        Me.btnreset.Name = "btnreset"
        Me.btnreset.Size = New System.Drawing.Size(80, 35)
        Me.btnreset.TabIndex = 210
        Me.btnreset.Text = "Reset"
        Me.btnreset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnreset, "Click here to reset search filters")
        Me.btnreset.UseVisualStyleBackColor = False
        '
        'btnsearch
        '
        Me.btnsearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnsearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnsearch.FlatAppearance.BorderSize = 0
        Me.btnsearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsearch.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btnsearch.ForeColor = System.Drawing.Color.White
        Me.btnsearch.Image = CType(ImageResources.IconSearch24, System.Drawing.Image)
        Me.btnsearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsearch.Location = New System.Drawing.Point(731, 29)
        Me.btnsearch.Name = "btnsearch"
        Me.btnsearch.Size = New System.Drawing.Size(80, 35)
        Me.btnsearch.TabIndex = 209
        Me.btnsearch.Text = "Search"
        Me.btnsearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnsearch, "Click here to start search")
        Me.btnsearch.UseVisualStyleBackColor = False
        '
        'lblhovermsg
        '
        Me.lblhovermsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblhovermsg.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblhovermsg.Location = New System.Drawing.Point(3, 2)
        Me.lblhovermsg.Name = "lblhovermsg"
        Me.lblhovermsg.Size = New System.Drawing.Size(408, 20)
        Me.lblhovermsg.TabIndex = 9
        Me.lblhovermsg.Text = "----"
        Me.lblhovermsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelInfobar
        '
        Me.PanelInfobar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PanelInfobar.Controls.Add(Me.lblhovermsg)
        Me.PanelInfobar.Location = New System.Drawing.Point(369, 70)
        Me.PanelInfobar.Name = "PanelInfobar"
        Me.PanelInfobar.Size = New System.Drawing.Size(431, 25)
        Me.PanelInfobar.TabIndex = 236
        Me.PanelInfobar.Visible = False
        '
        'lblquickinfo2
        '
        Me.lblquickinfo2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblquickinfo2.ForeColor = System.Drawing.Color.DimGray
        Me.lblquickinfo2.Location = New System.Drawing.Point(914, 587)
        Me.lblquickinfo2.Name = "lblquickinfo2"
        Me.lblquickinfo2.Size = New System.Drawing.Size(261, 20)
        Me.lblquickinfo2.TabIndex = 235
        Me.lblquickinfo2.Text = "---"
        Me.lblquickinfo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblquickinfo1
        '
        Me.lblquickinfo1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblquickinfo1.ForeColor = System.Drawing.Color.DimGray
        Me.lblquickinfo1.Location = New System.Drawing.Point(914, 567)
        Me.lblquickinfo1.Name = "lblquickinfo1"
        Me.lblquickinfo1.Size = New System.Drawing.Size(261, 20)
        Me.lblquickinfo1.TabIndex = 227
        Me.lblquickinfo1.Text = "---"
        Me.lblquickinfo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(942, 545)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 17)
        Me.Label8.TabIndex = 226
        Me.Label8.Text = "Quick Info"
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Chart1.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Location = New System.Drawing.Point(909, 137)
        Me.Chart1.Name = "Chart1"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(281, 375)
        Me.Chart1.TabIndex = 224
        Me.Chart1.Text = "Chart1"
        '
        'dtpupto
        '
        Me.dtpupto.CustomFormat = "dd-MMMM-yyyy"
        Me.dtpupto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.dtpupto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpupto.Location = New System.Drawing.Point(386, 35)
        Me.dtpupto.Name = "dtpupto"
        Me.dtpupto.Size = New System.Drawing.Size(245, 23)
        Me.dtpupto.TabIndex = 208
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label24.Location = New System.Drawing.Point(383, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 15)
        Me.Label24.TabIndex = 211
        Me.Label24.Text = "Up to"
        '
        'dtpfrom
        '
        Me.dtpfrom.CustomFormat = "dd-MMMM-yyyy"
        Me.dtpfrom.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.dtpfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpfrom.Location = New System.Drawing.Point(65, 35)
        Me.dtpfrom.Name = "dtpfrom"
        Me.dtpfrom.Size = New System.Drawing.Size(245, 23)
        Me.dtpfrom.TabIndex = 207
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(62, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 15)
        Me.Label1.TabIndex = 212
        Me.Label1.Text = "From"
        '
        'GroupBoxData
        '
        Me.GroupBoxData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxData.Controls.Add(Me.ImageLoading)
        Me.GroupBoxData.Controls.Add(Me.ImageNoRecords)
        Me.GroupBoxData.Controls.Add(Me.DataGridView1)
        Me.GroupBoxData.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxData.Location = New System.Drawing.Point(12, 110)
        Me.GroupBoxData.Name = "GroupBoxData"
        Me.GroupBoxData.Size = New System.Drawing.Size(891, 559)
        Me.GroupBoxData.TabIndex = 217
        Me.GroupBoxData.TabStop = False
        Me.GroupBoxData.Text = "Cash Book Record(s)"
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.ImageLoading.Location = New System.Drawing.Point(420, 254)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 173
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'ImageNoRecords
        '
        Me.ImageNoRecords.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.ImageNoRecords.Location = New System.Drawing.Point(357, 224)
        Me.ImageNoRecords.Name = "ImageNoRecords"
        Me.ImageNoRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoRecords.TabIndex = 172
        Me.ImageNoRecords.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CausesValidation = False
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RecordDate, Me.TranDate, Me.[Type], Me.PayMode, Me.Amount})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(6, 18)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(879, 535)
        Me.DataGridView1.TabIndex = 169
        Me.DataGridView1.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel5.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel5.Location = New System.Drawing.Point(916, 646)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(268, 31)
        Me.Panel5.TabIndex = 223
        '
        'btntop1
        '
        Me.btntop1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btntop1.Controls.Add(Me.btntop)
        Me.btntop1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btntop1.Location = New System.Drawing.Point(916, 118)
        Me.btntop1.Name = "btntop1"
        Me.btntop1.Size = New System.Drawing.Size(134, 30)
        Me.btntop1.TabIndex = 218
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(0, -1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1200, 5)
        Me.Panel2.TabIndex = 220
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lbltotal)
        Me.Panel3.Location = New System.Drawing.Point(916, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(268, 31)
        Me.Panel3.TabIndex = 221
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(-8, 676)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1200, 5)
        Me.Panel4.TabIndex = 222
        '
        'lblquickinfo3
        '
        Me.lblquickinfo3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblquickinfo3.ForeColor = System.Drawing.Color.DimGray
        Me.lblquickinfo3.Location = New System.Drawing.Point(914, 607)
        Me.lblquickinfo3.Name = "lblquickinfo3"
        Me.lblquickinfo3.Size = New System.Drawing.Size(261, 20)
        Me.lblquickinfo3.TabIndex = 237
        Me.lblquickinfo3.Text = "---"
        Me.lblquickinfo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btntransfer
        '
        Me.btntransfer.AutoSize = True
        Me.btntransfer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btntransfer.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btntransfer.Location = New System.Drawing.Point(1096, 77)
        Me.btntransfer.Name = "btntransfer"
        Me.btntransfer.Size = New System.Drawing.Size(85, 19)
        Me.btntransfer.TabIndex = 239
        Me.btntransfer.TabStop = True
        Me.btntransfer.Text = "Cash 2 Bank"
        '
        'btnacadjustments
        '
        Me.btnacadjustments.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnacadjustments.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnacadjustments.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnacadjustments.FlatAppearance.BorderSize = 0
        Me.btnacadjustments.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnacadjustments.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btnacadjustments.ForeColor = System.Drawing.Color.White
        Me.btnacadjustments.Image = CType(ImageResources.IconUpDown18, System.Drawing.Image)
        Me.btnacadjustments.Location = New System.Drawing.Point(1033, 39)
        Me.btnacadjustments.Name = "btnacadjustments"
        Me.btnacadjustments.Size = New System.Drawing.Size(146, 30)
        Me.btnacadjustments.TabIndex = 238
        Me.btnacadjustments.Text = "Cash Adjustments"
        Me.btnacadjustments.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnacadjustments.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(ImageResources.IconIdea20, System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(916, 544)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.TabIndex = 225
        Me.PictureBox1.TabStop = False
        '
        'RecordDate
        '
        Me.RecordDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RecordDate.DataPropertyName = "TranDate"
        Me.RecordDate.HeaderText = "Date"
        Me.RecordDate.Name = "RecordDate"
        Me.RecordDate.ReadOnly = True
        Me.RecordDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TranDate
        '
        Me.TranDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDate.DataPropertyName = "Description"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TranDate.DefaultCellStyle = DataGridViewCellStyle4
        Me.TranDate.HeaderText = "Particulars"
        Me.TranDate.Name = "TranDate"
        Me.TranDate.ReadOnly = True
        Me.TranDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TranDate.Width = 403
        '
        'Type
        '
        Me.[Type].AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.[Type].DataPropertyName = "Type"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.[Type].DefaultCellStyle = DataGridViewCellStyle5
        Me.[Type].HeaderText = "Type"
        Me.[Type].Name = "Type"
        Me.[Type].ReadOnly = True
        Me.[Type].SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.[Type].Width = 125
        '
        'PayMode
        '
        Me.PayMode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayMode.DataPropertyName = "Debit"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PayMode.DefaultCellStyle = DataGridViewCellStyle6
        Me.PayMode.HeaderText = "Debit"
        Me.PayMode.Name = "PayMode"
        Me.PayMode.ReadOnly = True
        Me.PayMode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PayMode.Width = 125
        '
        'Amount
        '
        Me.Amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Amount.DataPropertyName = "Credit"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle7
        Me.Amount.HeaderText = "Credit"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        Me.Amount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Amount.Width = 125
        '
        'CashBookReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.btntransfer)
        Me.Controls.Add(Me.btnacadjustments)
        Me.Controls.Add(Me.lblquickinfo3)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.PanelInfobar)
        Me.Controls.Add(Me.lblquickinfo2)
        Me.Controls.Add(Me.btnreset)
        Me.Controls.Add(Me.btn30days)
        Me.Controls.Add(Me.btntoday)
        Me.Controls.Add(Me.btnyesterday)
        Me.Controls.Add(Me.btn7days)
        Me.Controls.Add(Me.lblquickinfo1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnsearch)
        Me.Controls.Add(Me.dtpupto)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.dtpfrom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBoxData)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.btntop1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Chart1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportnewcashbook"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cash Book - Report"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        CType(Me.btnprint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        CType(Me.btnemail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        CType(Me.btnexportpdf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        CType(Me.btnexcelexport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.PanelInfobar.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxData.ResumeLayout(False)
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.btntop1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents btnprint As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btnemail As System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents btnexportpdf As System.Windows.Forms.PictureBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnexcelexport As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents btnmonth As System.Windows.Forms.Label
    Friend WithEvents btnreset As System.Windows.Forms.Button
    Friend WithEvents btn30days As System.Windows.Forms.Label
    Friend WithEvents btntoday As System.Windows.Forms.Label
    Friend WithEvents btnyesterday As System.Windows.Forms.Label
    Friend WithEvents btn7days As System.Windows.Forms.Label
    Friend WithEvents btnsearch As System.Windows.Forms.Button
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents btntop As System.Windows.Forms.Label
    Friend WithEvents lblhovermsg As System.Windows.Forms.Label
    Friend WithEvents PanelInfobar As System.Windows.Forms.Panel
    Friend WithEvents lblquickinfo2 As System.Windows.Forms.Label
    Friend WithEvents lblquickinfo1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents dtpupto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents dtpfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxData As System.Windows.Forms.GroupBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btntop1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ImageLoading As System.Windows.Forms.PictureBox
    Friend WithEvents ImageNoRecords As System.Windows.Forms.PictureBox
    Friend WithEvents lblquickinfo3 As System.Windows.Forms.Label
    Friend WithEvents btnacadjustments As System.Windows.Forms.Button
    Friend WithEvents btntransfer As System.Windows.Forms.LinkLabel
    Friend WithEvents RecordDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TranDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents [Type] As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayMode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
