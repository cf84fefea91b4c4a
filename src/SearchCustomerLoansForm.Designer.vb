<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchCustomerLoansForm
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchCustomerLoansForm))
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.lbloutstanding = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtpto = New System.Windows.Forms.DateTimePicker()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpfrom = New System.Windows.Forms.DateTimePicker()
        Me.cmbperiodselect = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnsearch = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnexcel = New System.Windows.Forms.Button()
        Me.lblmask = New System.Windows.Forms.Label()
        Me.txtkeyword = New System.Windows.Forms.TextBox()
        Me.LinkDelete = New System.Windows.Forms.LinkLabel()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbltotalloan = New System.Windows.Forms.Label()
        Me.ImageNoRecords = New System.Windows.Forms.PictureBox()
        Me.cmbfilter = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerMessage = New System.Windows.Forms.Timer(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SelectAll = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoanAc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoanAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmtPaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelMessage = New System.Windows.Forms.Panel()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundLoadGrid = New System.ComponentModel.BackgroundWorker()
        Me.chkselect = New System.Windows.Forms.CheckBox()
        Me.LinkSelect = New System.Windows.Forms.LinkLabel()
        Me.GroupBoxData = New System.Windows.Forms.GroupBox()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMessage.SuspendLayout()
        Me.GroupBoxData.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = Global.ImageResources.IconLoading
        Me.ImageLoading.Location = New System.Drawing.Point(539, 258)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 174
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'lbloutstanding
        '
        Me.lbloutstanding.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbloutstanding.ForeColor = System.Drawing.Color.DimGray
        Me.lbloutstanding.Location = New System.Drawing.Point(217, 654)
        Me.lbloutstanding.Name = "lbloutstanding"
        Me.lbloutstanding.Size = New System.Drawing.Size(199, 19)
        Me.lbloutstanding.TabIndex = 296
        Me.lbloutstanding.Text = "Outstanding Amt. : 0"
        Me.lbloutstanding.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.dtpto)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.dtpfrom)
        Me.Panel1.Controls.Add(Me.cmbperiodselect)
        Me.Panel1.Location = New System.Drawing.Point(11, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(596, 33)
        Me.Panel1.TabIndex = 289
        '
        'dtpto
        '
        Me.dtpto.CustomFormat = "dd-MMMM-yyyy"
        Me.dtpto.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.dtpto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpto.Location = New System.Drawing.Point(427, 3)
        Me.dtpto.Name = "dtpto"
        Me.dtpto.Size = New System.Drawing.Size(164, 25)
        Me.dtpto.TabIndex = 242
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Location = New System.Drawing.Point(-1, -1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(46, 33)
        Me.Panel6.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Select"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(162, -1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(46, 33)
        Me.Panel3.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "From"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Location = New System.Drawing.Point(378, -1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(46, 33)
        Me.Panel4.TabIndex = 241
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "To"
        '
        'dtpfrom
        '
        Me.dtpfrom.CustomFormat = "dd-MMMM-yyyy"
        Me.dtpfrom.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.dtpfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpfrom.Location = New System.Drawing.Point(211, 3)
        Me.dtpfrom.Name = "dtpfrom"
        Me.dtpfrom.Size = New System.Drawing.Size(164, 25)
        Me.dtpfrom.TabIndex = 240
        '
        'cmbperiodselect
        '
        Me.cmbperiodselect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbperiodselect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbperiodselect.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmbperiodselect.FormattingEnabled = True
        Me.cmbperiodselect.Items.AddRange(New Object() {"Today", "Yesterday", "This week", "Last 7 days", "Last 14 days", "This month", "Last 30 days", "Last month", "This year", "Custom"})
        Me.cmbperiodselect.Location = New System.Drawing.Point(49, 3)
        Me.cmbperiodselect.Name = "cmbperiodselect"
        Me.cmbperiodselect.Size = New System.Drawing.Size(109, 25)
        Me.cmbperiodselect.TabIndex = 148
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(-25, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1200, 5)
        Me.Panel2.TabIndex = 288
        '
        'btnsearch
        '
        Me.btnsearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnsearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnsearch.FlatAppearance.BorderSize = 0
        Me.btnsearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsearch.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btnsearch.ForeColor = System.Drawing.Color.White
        Me.btnsearch.Image = Global.ImageResources.IconSearch24
        Me.btnsearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsearch.Location = New System.Drawing.Point(914, 25)
        Me.btnsearch.Name = "btnsearch"
        Me.btnsearch.Size = New System.Drawing.Size(36, 33)
        Me.btnsearch.TabIndex = 290
        Me.btnsearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnsearch.UseVisualStyleBackColor = False
        '
        'btnexcel
        '
        Me.btnexcel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnexcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnexcel.FlatAppearance.BorderSize = 0
        Me.btnexcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnexcel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btnexcel.ForeColor = System.Drawing.Color.DimGray
        Me.btnexcel.Image = Global.ImageResources.IconBlueExcel22
        Me.btnexcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexcel.Location = New System.Drawing.Point(1015, 649)
        Me.btnexcel.Name = "btnexcel"
        Me.btnexcel.Size = New System.Drawing.Size(125, 25)
        Me.btnexcel.TabIndex = 295
        Me.btnexcel.TabStop = False
        Me.btnexcel.Text = "Export 2 Excel"
        Me.btnexcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnexcel, "Export data showing in Excel format")
        Me.btnexcel.UseVisualStyleBackColor = False
        '
        'lblmask
        '
        Me.lblmask.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblmask.AutoSize = True
        Me.lblmask.BackColor = System.Drawing.Color.White
        Me.lblmask.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblmask.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.lblmask.ForeColor = System.Drawing.Color.DarkGray
        Me.lblmask.Location = New System.Drawing.Point(621, 33)
        Me.lblmask.Name = "lblmask"
        Me.lblmask.Size = New System.Drawing.Size(133, 17)
        Me.lblmask.TabIndex = 291
        Me.lblmask.Text = "Search keyword . . ."
        Me.ToolTip1.SetToolTip(Me.lblmask, "Enter either full or partial Adjust Type or Item Name or Reason or Remarks to se" &
        "arch")
        '
        'txtkeyword
        '
        Me.txtkeyword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtkeyword.BackColor = System.Drawing.SystemColors.Window
        Me.txtkeyword.Font = New System.Drawing.Font("Segoe UI", 14.5!)
        Me.txtkeyword.Location = New System.Drawing.Point(613, 25)
        Me.txtkeyword.MaxLength = 30
        Me.txtkeyword.Name = "txtkeyword"
        Me.txtkeyword.Size = New System.Drawing.Size(337, 33)
        Me.txtkeyword.TabIndex = 287
        Me.ToolTip1.SetToolTip(Me.txtkeyword, "Search in Customer, Mobile No., Invoice No. and Loan Account Name")
        '
        'LinkDelete
        '
        Me.LinkDelete.AutoSize = True
        Me.LinkDelete.LinkColor = System.Drawing.Color.Red
        Me.LinkDelete.Location = New System.Drawing.Point(97, 21)
        Me.LinkDelete.Name = "LinkDelete"
        Me.LinkDelete.Size = New System.Drawing.Size(40, 15)
        Me.LinkDelete.TabIndex = 169
        Me.LinkDelete.TabStop = True
        Me.LinkDelete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.LinkDelete, "Delete selected stock adjustment(s)")
        '
        'btnadd
        '
        Me.btnadd.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnadd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnadd.FlatAppearance.BorderSize = 0
        Me.btnadd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnadd.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btnadd.ForeColor = System.Drawing.Color.White
        Me.btnadd.Image = Global.ImageResources.IconAddPlus24
        Me.btnadd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnadd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnadd.Location = New System.Drawing.Point(982, 0)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(168, 30)
        Me.btnadd.TabIndex = 284
        Me.btnadd.Text = "Add Customer Loan"
        Me.btnadd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnadd, "Add new customer loan")
        Me.btnadd.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(-22, 676)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1201, 5)
        Me.Panel5.TabIndex = 294
        '
        'lbltotalloan
        '
        Me.lbltotalloan.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltotalloan.ForeColor = System.Drawing.Color.DimGray
        Me.lbltotalloan.Location = New System.Drawing.Point(11, 654)
        Me.lbltotalloan.Name = "lbltotalloan"
        Me.lbltotalloan.Size = New System.Drawing.Size(200, 19)
        Me.lbltotalloan.TabIndex = 292
        Me.lbltotalloan.Text = "Loan Amt. : 0"
        Me.lbltotalloan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageNoRecords
        '
        Me.ImageNoRecords.Image = Global.ImageResources.IconNoResult
        Me.ImageNoRecords.Location = New System.Drawing.Point(476, 228)
        Me.ImageNoRecords.Name = "ImageNoRecords"
        Me.ImageNoRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoRecords.TabIndex = 173
        Me.ImageNoRecords.TabStop = False
        '
        'cmbfilter
        '
        Me.cmbfilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfilter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmbfilter.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.cmbfilter.FormattingEnabled = True
        Me.cmbfilter.Items.AddRange(New Object() {"All", "Closed", "Pending"})
        Me.cmbfilter.Location = New System.Drawing.Point(1012, 15)
        Me.cmbfilter.Name = "cmbfilter"
        Me.cmbfilter.Size = New System.Drawing.Size(109, 21)
        Me.cmbfilter.TabIndex = 172
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(138, 48)
        Me.ContextMenuStrip1.Text = "Manage Subscription"
        '
        'DetailsToolStripMenuItem
        '
        Me.DetailsToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.DetailsToolStripMenuItem.Image = Global.ImageResources.IconInfoPopup24
        Me.DetailsToolStripMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DetailsToolStripMenuItem.Text = "View Details"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteToolStripMenuItem.Image = Global.ImageResources.IconDelete24
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'TimerMessage
        '
        Me.TimerMessage.Interval = 3000
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CausesValidation = False
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAll, Me.SerialNo, Me.TranDate, Me.CustomerName, Me.ContactNo, Me.InvoiceNo, Me.LoanAc, Me.LoanAmount, Me.AmtPaid, Me.Status})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(6, 41)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(1114, 520)
        Me.DataGridView1.TabIndex = 1
        Me.DataGridView1.TabStop = False
        '
        'SelectAll
        '
        Me.SelectAll.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectAll.HeaderText = ""
        Me.SelectAll.Name = "SelectAll"
        Me.SelectAll.Width = 40
        '
        'SerialNo
        '
        Me.SerialNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.SerialNo.FillWeight = 50.0!
        Me.SerialNo.HeaderText = "S. No."
        Me.SerialNo.Name = "SerialNo"
        Me.SerialNo.ReadOnly = True
        Me.SerialNo.Width = 65
        '
        'TranDate
        '
        Me.TranDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDate.DataPropertyName = "TranDate"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Format = "dd-MMM-yyyy"
        Me.TranDate.DefaultCellStyle = DataGridViewCellStyle4
        Me.TranDate.HeaderText = "Date"
        Me.TranDate.Name = "TranDate"
        Me.TranDate.ReadOnly = True
        '
        'CustomerName
        '
        Me.CustomerName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CustomerName.DataPropertyName = "ClientName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CustomerName.DefaultCellStyle = DataGridViewCellStyle5
        Me.CustomerName.HeaderText = "Customer"
        Me.CustomerName.Name = "CustomerName"
        Me.CustomerName.ReadOnly = True
        Me.CustomerName.Width = 258
        '
        'ContactNo
        '
        Me.ContactNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNo.DataPropertyName = "ContactNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactNo.DefaultCellStyle = DataGridViewCellStyle6
        Me.ContactNo.HeaderText = "Contact No."
        Me.ContactNo.Name = "ContactNo"
        Me.ContactNo.ReadOnly = True
        '
        'InvoiceNo
        '
        Me.InvoiceNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNo.DataPropertyName = "InvoiceNo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNo.DefaultCellStyle = DataGridViewCellStyle7
        Me.InvoiceNo.HeaderText = "Invoice No."
        Me.InvoiceNo.Name = "InvoiceNo"
        Me.InvoiceNo.ReadOnly = True
        '
        'LoanAc
        '
        Me.LoanAc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LoanAc.DataPropertyName = "LoanAcName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.LoanAc.DefaultCellStyle = DataGridViewCellStyle8
        Me.LoanAc.HeaderText = "Loan Account"
        Me.LoanAc.Name = "LoanAc"
        Me.LoanAc.ReadOnly = True
        Me.LoanAc.Width = 125
        '
        'LoanAmount
        '
        Me.LoanAmount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LoanAmount.DataPropertyName = "LoanAmount"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "c"
        Me.LoanAmount.DefaultCellStyle = DataGridViewCellStyle10
        Me.LoanAmount.HeaderText = "Loan Amount"
        Me.LoanAmount.Name = "LoanAmount"
        Me.LoanAmount.ReadOnly = True
        Me.LoanAmount.Width = 105
        '
        'AmtPaid
        '
        Me.AmtPaid.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmtPaid.DataPropertyName = "AmtPaid"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "c"
        Me.AmtPaid.DefaultCellStyle = DataGridViewCellStyle11
        Me.AmtPaid.HeaderText = "Amt. Paid"
        Me.AmtPaid.Name = "AmtPaid"
        Me.AmtPaid.ReadOnly = True
        '
        'Status
        '
        Me.Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Status.DataPropertyName = "Status"
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.Status.DefaultCellStyle = DataGridViewCellStyle12
        Me.Status.HeaderText = "Status"
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.Width = 120
        '
        'PanelMessage
        '
        Me.PanelMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelMessage.Controls.Add(Me.lblmsg)
        Me.PanelMessage.Location = New System.Drawing.Point(-1, -1)
        Me.PanelMessage.Name = "PanelMessage"
        Me.PanelMessage.Size = New System.Drawing.Size(1153, 30)
        Me.PanelMessage.TabIndex = 286
        '
        'lblmsg
        '
        Me.lblmsg.AutoSize = True
        Me.lblmsg.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblmsg.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblmsg.Location = New System.Drawing.Point(12, 4)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(22, 21)
        Me.lblmsg.TabIndex = 0
        Me.lblmsg.Text = "--"
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerSupportsCancellation = True
        '
        'BackgroundLoadGrid
        '
        Me.BackgroundLoadGrid.WorkerSupportsCancellation = True
        '
        'chkselect
        '
        Me.chkselect.AutoSize = True
        Me.chkselect.Location = New System.Drawing.Point(20, 22)
        Me.chkselect.Name = "chkselect"
        Me.chkselect.Size = New System.Drawing.Size(15, 14)
        Me.chkselect.TabIndex = 171
        Me.chkselect.TabStop = False
        Me.chkselect.UseVisualStyleBackColor = True
        '
        'LinkSelect
        '
        Me.LinkSelect.AutoSize = True
        Me.LinkSelect.Location = New System.Drawing.Point(36, 21)
        Me.LinkSelect.Name = "LinkSelect"
        Me.LinkSelect.Size = New System.Drawing.Size(55, 15)
        Me.LinkSelect.TabIndex = 170
        Me.LinkSelect.TabStop = True
        Me.LinkSelect.Text = "Select All"
        '
        'GroupBoxData
        '
        Me.GroupBoxData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxData.Controls.Add(Me.ImageLoading)
        Me.GroupBoxData.Controls.Add(Me.ImageNoRecords)
        Me.GroupBoxData.Controls.Add(Me.cmbfilter)
        Me.GroupBoxData.Controls.Add(Me.chkselect)
        Me.GroupBoxData.Controls.Add(Me.LinkSelect)
        Me.GroupBoxData.Controls.Add(Me.LinkDelete)
        Me.GroupBoxData.Controls.Add(Me.DataGridView1)
        Me.GroupBoxData.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxData.Location = New System.Drawing.Point(11, 79)
        Me.GroupBoxData.Name = "GroupBoxData"
        Me.GroupBoxData.Size = New System.Drawing.Size(1129, 566)
        Me.GroupBoxData.TabIndex = 285
        Me.GroupBoxData.TabStop = False
        Me.GroupBoxData.Text = "Customer loan(s)"
        '
        'frmsearchcustomerloans
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.PanelMessage)
        Me.Controls.Add(Me.lbloutstanding)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnsearch)
        Me.Controls.Add(Me.btnexcel)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.lbltotalloan)
        Me.Controls.Add(Me.lblmask)
        Me.Controls.Add(Me.txtkeyword)
        Me.Controls.Add(Me.btnadd)
        Me.Controls.Add(Me.GroupBoxData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchcustomerloans"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Customer Loans"
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMessage.ResumeLayout(False)
        Me.PanelMessage.PerformLayout()
        Me.GroupBoxData.ResumeLayout(False)
        Me.GroupBoxData.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ImageLoading As PictureBox
    Friend WithEvents lbloutstanding As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents dtpto As DateTimePicker
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents dtpfrom As DateTimePicker
    Friend WithEvents cmbperiodselect As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnsearch As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnexcel As Button
    Friend WithEvents lblmask As Label
    Friend WithEvents txtkeyword As TextBox
    Friend WithEvents LinkDelete As LinkLabel
    Friend WithEvents btnadd As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents lbltotalloan As Label
    Friend WithEvents ImageNoRecords As PictureBox
    Friend WithEvents cmbfilter As ComboBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DetailsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TimerMessage As Timer
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents PanelMessage As Panel
    Friend WithEvents lblmsg As Label
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundLoadGrid As System.ComponentModel.BackgroundWorker
    Friend WithEvents chkselect As CheckBox
    Friend WithEvents LinkSelect As LinkLabel
    Friend WithEvents GroupBoxData As GroupBox
    Friend WithEvents SelectAll As DataGridViewCheckBoxColumn
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents TranDate As DataGridViewTextBoxColumn
    Friend WithEvents CustomerName As DataGridViewTextBoxColumn
    Friend WithEvents ContactNo As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNo As DataGridViewTextBoxColumn
    Friend WithEvents LoanAc As DataGridViewTextBoxColumn
    Friend WithEvents LoanAmount As DataGridViewTextBoxColumn
    Friend WithEvents AmtPaid As DataGridViewTextBoxColumn
    Friend WithEvents Status As DataGridViewTextBoxColumn
End Class
