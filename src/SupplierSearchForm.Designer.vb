<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SupplierSearchForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SupplierSearchForm))
        Me.BackgroundLoadGrid = New System.ComponentModel.BackgroundWorker()
        Me.PanelMessage = New System.Windows.Forms.Panel()
        Me._lblmsg = New System.Windows.Forms.Label()
        Me.TimerMessage = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me._txtkeyword = New System.Windows.Forms.TextBox()
        Me._btnadd = New System.Windows.Forms.Button()
        Me.GroupBoxData = New System.Windows.Forms.GroupBox()
        Me._cmbfilter = New System.Windows.Forms.ComboBox()
        Me._chkselect = New System.Windows.Forms.CheckBox()
        Me.LinkSelect = New System.Windows.Forms.LinkLabel()
        Me.LinkDisable = New System.Windows.Forms.LinkLabel()
        Me.LinkEnable = New System.Windows.Forms.LinkLabel()
        Me.LinkDelete = New System.Windows.Forms.LinkLabel()
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.ImageNoRecords = New System.Windows.Forms.PictureBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SelectAll = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Address = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.City = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.State = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Balance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me._btnsearch = New System.Windows.Forms.Button()
        Me._lblmask = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._btnexcel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me._lbldisabled = New System.Windows.Forms.Label()
        Me._lblenabled = New System.Windows.Forms.Label()
        Me._lblbalance = New System.Windows.Forms.Label()
        Me._lblcount = New System.Windows.Forms.Label()
        Me.PanelMessage.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBoxData.SuspendLayout()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundLoadGrid
        '
        '
        'PanelMessage
        '
        Me.PanelMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelMessage.Controls.Add(Me._lblmsg)
        Me.PanelMessage.Location = New System.Drawing.Point(-1, -1)
        Me.PanelMessage.Name = "PanelMessage"
        Me.PanelMessage.Size = New System.Drawing.Size(1153, 30)
        Me.PanelMessage.TabIndex = 53
        '
        'lblmsg
        '
        Me._lblmsg.AutoSize = True
        Me._lblmsg.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblmsg.Location = New System.Drawing.Point(12, 4)
        Me._lblmsg.Name = "lblmsg"
        Me._lblmsg.Size = New System.Drawing.Size(22, 21)
        Me._lblmsg.TabIndex = 0
        Me._lblmsg.Text = "--"
        '
        'TimerMessage
        '
        Me.TimerMessage.Interval = 3000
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
        Me.DetailsToolStripMenuItem.Image = ImageResources.IconInfoPopup24
        Me.DetailsToolStripMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DetailsToolStripMenuItem.Text = "View Details"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteToolStripMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'txtkeyword
        '
        Me._txtkeyword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._txtkeyword.BackColor = System.Drawing.SystemColors.Window
        Me._txtkeyword.Font = New System.Drawing.Font("Segoe UI", 14.5!)
        Me._txtkeyword.Location = New System.Drawing.Point(11, 25)
        Me._txtkeyword.MaxLength = 30
        Me._txtkeyword.Name = "txtkeyword"
        Me._txtkeyword.Size = New System.Drawing.Size(935, 33)
        Me._txtkeyword.TabIndex = 135
        Me.ToolTip1.SetToolTip(Me._txtkeyword, "Search in Supplier Name, Contact Person, Contact Number, Address and City")
        '
        'btnadd
        '
        Me._btnadd.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me._btnadd.Cursor = System.Windows.Forms.Cursors.Hand
        Me._btnadd.FlatAppearance.BorderSize = 0
        Me._btnadd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnadd.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._btnadd.ForeColor = System.Drawing.Color.White
        Me._btnadd.Image = ImageResources.IconAddPlus24
        Me._btnadd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._btnadd.Location = New System.Drawing.Point(982, 0)
        Me._btnadd.Name = "btnadd"
        Me._btnadd.Size = New System.Drawing.Size(168, 30)
        Me._btnadd.TabIndex = 7
        Me._btnadd.Text = "Add New Supplier"
        Me._btnadd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._btnadd, "Add new supplier")
        Me._btnadd.UseVisualStyleBackColor = False
        '
        'GroupBoxData
        '
        Me.GroupBoxData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxData.Controls.Add(Me._cmbfilter)
        Me.GroupBoxData.Controls.Add(Me._chkselect)
        Me.GroupBoxData.Controls.Add(Me.LinkSelect)
        Me.GroupBoxData.Controls.Add(Me.LinkDisable)
        Me.GroupBoxData.Controls.Add(Me.LinkEnable)
        Me.GroupBoxData.Controls.Add(Me.LinkDelete)
        Me.GroupBoxData.Controls.Add(Me.ImageLoading)
        Me.GroupBoxData.Controls.Add(Me.ImageNoRecords)
        Me.GroupBoxData.Controls.Add(Me.DataGridView1)
        Me.GroupBoxData.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxData.Location = New System.Drawing.Point(11, 82)
        Me.GroupBoxData.Name = "GroupBoxData"
        Me.GroupBoxData.Size = New System.Drawing.Size(1129, 564)
        Me.GroupBoxData.TabIndex = 50
        Me.GroupBoxData.TabStop = False
        Me.GroupBoxData.Text = "Supplier(s)"
        '
        'cmbfilter
        '
        Me._cmbfilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbfilter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me._cmbfilter.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me._cmbfilter.FormattingEnabled = True
        Me._cmbfilter.Items.AddRange(New Object() {"All", "Active", "Not Active", "Positive Balance", "Negative Balance"})
        Me._cmbfilter.Location = New System.Drawing.Point(1013, 15)
        Me._cmbfilter.Name = "cmbfilter"
        Me._cmbfilter.Size = New System.Drawing.Size(109, 21)
        Me._cmbfilter.TabIndex = 171
        '
        'chkselect
        '
        Me._chkselect.AutoSize = True
        Me._chkselect.Location = New System.Drawing.Point(20, 22)
        Me._chkselect.Name = "chkselect"
        Me._chkselect.Size = New System.Drawing.Size(15, 14)
        Me._chkselect.TabIndex = 170
        Me._chkselect.TabStop = False
        Me._chkselect.UseVisualStyleBackColor = True
        '
        'LinkSelect
        '
        Me.LinkSelect.AutoSize = True
        Me.LinkSelect.Location = New System.Drawing.Point(36, 21)
        Me.LinkSelect.Name = "LinkSelect"
        Me.LinkSelect.Size = New System.Drawing.Size(55, 15)
        Me.LinkSelect.TabIndex = 169
        Me.LinkSelect.TabStop = True
        Me.LinkSelect.Text = "Select All"
        '
        'LinkDisable
        '
        Me.LinkDisable.AutoSize = True
        Me.LinkDisable.LinkColor = System.Drawing.Color.OrangeRed
        Me.LinkDisable.Location = New System.Drawing.Point(191, 21)
        Me.LinkDisable.Name = "LinkDisable"
        Me.LinkDisable.Size = New System.Drawing.Size(45, 15)
        Me.LinkDisable.TabIndex = 168
        Me.LinkDisable.TabStop = True
        Me.LinkDisable.Text = "Disable"
        Me.ToolTip1.SetToolTip(Me.LinkDisable, "Disable selected item(s)")
        '
        'LinkEnable
        '
        Me.LinkEnable.AutoSize = True
        Me.LinkEnable.LinkColor = System.Drawing.Color.Green
        Me.LinkEnable.Location = New System.Drawing.Point(143, 21)
        Me.LinkEnable.Name = "LinkEnable"
        Me.LinkEnable.Size = New System.Drawing.Size(42, 15)
        Me.LinkEnable.TabIndex = 167
        Me.LinkEnable.TabStop = True
        Me.LinkEnable.Text = "Enable"
        Me.ToolTip1.SetToolTip(Me.LinkEnable, "Enable selected item(s)")
        '
        'LinkDelete
        '
        Me.LinkDelete.AutoSize = True
        Me.LinkDelete.LinkColor = System.Drawing.Color.Red
        Me.LinkDelete.Location = New System.Drawing.Point(97, 21)
        Me.LinkDelete.Name = "LinkDelete"
        Me.LinkDelete.Size = New System.Drawing.Size(40, 15)
        Me.LinkDelete.TabIndex = 166
        Me.LinkDelete.TabStop = True
        Me.LinkDelete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.LinkDelete, "Delete selected item(s)")
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = ImageResources.IconLoading
        Me.ImageLoading.Location = New System.Drawing.Point(539, 268)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 150
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'ImageNoRecords
        '
        Me.ImageNoRecords.Image = ImageResources.IconNoResult
        Me.ImageNoRecords.Location = New System.Drawing.Point(476, 239)
        Me.ImageNoRecords.Name = "ImageNoRecords"
        Me.ImageNoRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoRecords.TabIndex = 149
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
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAll, Me.SerialNo, Me.SupplierName, Me.ContactNo, Me.Address, Me.City, Me.State, Me.Status})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(6, 41)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(1116, 517)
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNo.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNo.FillWeight = 50.0!
        Me.SerialNo.HeaderText = "S. No."
        Me.SerialNo.Name = "SerialNo"
        Me.SerialNo.ReadOnly = True
        Me.SerialNo.Width = 65
        '
        'SupplierName
        '
        Me.SupplierName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SupplierName.DataPropertyName = "CompanyName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupplierName.DefaultCellStyle = DataGridViewCellStyle5
        Me.SupplierName.HeaderText = "Supplier Name"
        Me.SupplierName.Name = "SupplierName"
        Me.SupplierName.ReadOnly = True
        Me.SupplierName.Width = 210
        '
        'ContactNo
        '
        Me.ContactNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNo.DataPropertyName = "ContactNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactNo.DefaultCellStyle = DataGridViewCellStyle6
        Me.ContactNo.HeaderText = "Contact No."
        Me.ContactNo.Name = "ContactNo"
        Me.ContactNo.ReadOnly = True
        Me.ContactNo.Width = 125
        '
        'Address
        '
        Me.Address.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Address.DataPropertyName = "Address"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Address.DefaultCellStyle = DataGridViewCellStyle7
        Me.Address.HeaderText = "Address"
        Me.Address.Name = "Address"
        Me.Address.ReadOnly = True
        Me.Address.Width = 150
        '
        'City
        '
        Me.City.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.City.DataPropertyName = "City"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.City.DefaultCellStyle = DataGridViewCellStyle8
        Me.City.HeaderText = "City"
        Me.City.Name = "City"
        Me.City.ReadOnly = True
        Me.City.Width = 150
        '
        'State
        '
        Me.State.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.State.DataPropertyName = "State"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.State.DefaultCellStyle = DataGridViewCellStyle9
        Me.State.HeaderText = "State"
        Me.State.Name = "State"
        Me.State.ReadOnly = True
        Me.State.Width = 150
        '
        'Balance
        '
        Me.Balance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Balance.DataPropertyName = "Balance"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "c"
        Me.Balance.DefaultCellStyle = DataGridViewCellStyle10
        Me.Balance.HeaderText = "Account Balance"
        Me.Balance.Name = "Balance"
        Me.Balance.ReadOnly = True
        Me.Balance.Width = 125
        '
        'Status
        '
        Me.Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Status.DataPropertyName = "Status"
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.DefaultCellStyle = DataGridViewCellStyle11
        Me.Status.HeaderText = "Status"
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(-23, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1200, 5)
        Me.Panel2.TabIndex = 250
        '
        'btnsearch
        '
        Me._btnsearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me._btnsearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me._btnsearch.FlatAppearance.BorderSize = 0
        Me._btnsearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnsearch.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._btnsearch.ForeColor = System.Drawing.Color.White
        Me._btnsearch.Image = ImageResources.IconSearch24
        Me._btnsearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._btnsearch.Location = New System.Drawing.Point(910, 25)
        Me._btnsearch.Name = "btnsearch"
        Me._btnsearch.Size = New System.Drawing.Size(36, 33)
        Me._btnsearch.TabIndex = 261
        Me._btnsearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._btnsearch.UseVisualStyleBackColor = False
        '
        'lblmask
        '
        Me._lblmask.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._lblmask.AutoSize = True
        Me._lblmask.BackColor = System.Drawing.Color.White
        Me._lblmask.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._lblmask.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me._lblmask.ForeColor = System.Drawing.Color.DarkGray
        Me._lblmask.Location = New System.Drawing.Point(20, 33)
        Me._lblmask.Name = "lblmask"
        Me._lblmask.Size = New System.Drawing.Size(133, 17)
        Me._lblmask.TabIndex = 262
        Me._lblmask.Text = "Search keyword . . ."
        Me.ToolTip1.SetToolTip(Me._lblmask, "Enter either full or partial Supplier Name or Contact Person or Contact Number o" &
        "r Address or City to search")
        '
        'btnexcel
        '
        Me._btnexcel.BackColor = System.Drawing.Color.WhiteSmoke
        Me._btnexcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me._btnexcel.FlatAppearance.BorderSize = 0
        Me._btnexcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnexcel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._btnexcel.ForeColor = System.Drawing.Color.DimGray
        Me._btnexcel.Image = ImageResources.IconBlueExcel22
        Me._btnexcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._btnexcel.Location = New System.Drawing.Point(1015, 649)
        Me._btnexcel.Name = "btnexcel"
        Me._btnexcel.Size = New System.Drawing.Size(125, 25)
        Me._btnexcel.TabIndex = 281
        Me._btnexcel.TabStop = False
        Me._btnexcel.Text = "Export 2 Excel"
        Me._btnexcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me._btnexcel, "Export data showing in Excel format")
        Me._btnexcel.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(-21, 676)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1201, 5)
        Me.Panel1.TabIndex = 267
        '
        'lbldisabled
        '
        Me._lbldisabled.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me._lbldisabled.ForeColor = System.Drawing.Color.DimGray
        Me._lbldisabled.Location = New System.Drawing.Point(547, 654)
        Me._lbldisabled.Name = "lbldisabled"
        Me._lbldisabled.Size = New System.Drawing.Size(117, 19)
        Me._lbldisabled.TabIndex = 280
        Me._lbldisabled.Text = "Disabled : 0"
        Me._lbldisabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblenabled
        '
        Me._lblenabled.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me._lblenabled.ForeColor = System.Drawing.Color.DimGray
        Me._lblenabled.Location = New System.Drawing.Point(424, 654)
        Me._lblenabled.Name = "lblenabled"
        Me._lblenabled.Size = New System.Drawing.Size(117, 19)
        Me._lblenabled.TabIndex = 279
        Me._lblenabled.Text = "Enabled : 0"
        Me._lblenabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblbalance
        '
        Me._lblbalance.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me._lblbalance.ForeColor = System.Drawing.Color.DimGray
        Me._lblbalance.Location = New System.Drawing.Point(7, 654)
        Me._lblbalance.Name = "lblbalance"
        Me._lblbalance.Size = New System.Drawing.Size(288, 19)
        Me._lblbalance.TabIndex = 278
        Me._lblbalance.Text = "Net A/c Balance : 0.00"
        Me._lblbalance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcount
        '
        Me._lblcount.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me._lblcount.ForeColor = System.Drawing.Color.DimGray
        Me._lblcount.Location = New System.Drawing.Point(301, 654)
        Me._lblcount.Name = "lblcount"
        Me._lblcount.Size = New System.Drawing.Size(117, 19)
        Me._lblcount.TabIndex = 277
        Me._lblcount.Text = "Count : 0"
        Me._lblcount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BackgroundLoadGrid
        '
        Me.BackgroundLoadGrid.WorkerSupportsCancellation = True
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerSupportsCancellation = True
        '
        'frmsearchsupplier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me._btnexcel)
        Me.Controls.Add(Me._lbldisabled)
        Me.Controls.Add(Me._lblenabled)
        Me.Controls.Add(Me._lblbalance)
        Me.Controls.Add(Me._lblcount)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelMessage)
        Me.Controls.Add(Me._lblmask)
        Me.Controls.Add(Me._btnsearch)
        Me.Controls.Add(Me._txtkeyword)
        Me.Controls.Add(Me._btnadd)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBoxData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchsupplier"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Suppliers"
        Me.PanelMessage.ResumeLayout(False)
        Me.PanelMessage.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBoxData.ResumeLayout(False)
        Me.GroupBoxData.PerformLayout()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BackgroundLoadGrid As ComponentModel.BackgroundWorker
    Friend WithEvents PanelMessage As Panel
    Friend WithEvents _lblmsg As Label
    Friend WithEvents TimerMessage As Timer
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DetailsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BackgroundSearch As ComponentModel.BackgroundWorker
    Friend WithEvents _txtkeyword As TextBox
    Friend WithEvents _btnadd As Button
    Friend WithEvents GroupBoxData As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents _btnsearch As Button
    Friend WithEvents _lblmask As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ImageLoading As PictureBox
    Friend WithEvents ImageNoRecords As PictureBox
    Friend WithEvents _chkselect As CheckBox
    Friend WithEvents LinkSelect As LinkLabel
    Friend WithEvents LinkDisable As LinkLabel
    Friend WithEvents LinkEnable As LinkLabel
    Friend WithEvents LinkDelete As LinkLabel
    Friend WithEvents _cmbfilter As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents _lbldisabled As Label
    Friend WithEvents _lblenabled As Label
    Friend WithEvents _lblbalance As Label
    Friend WithEvents _lblcount As Label
    Friend WithEvents _btnexcel As Button
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SelectAll As DataGridViewCheckBoxColumn
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents SupplierName As DataGridViewTextBoxColumn
    Friend WithEvents ContactNo As DataGridViewTextBoxColumn
    Friend WithEvents Address As DataGridViewTextBoxColumn
    Friend WithEvents City As DataGridViewTextBoxColumn
    Friend WithEvents State As DataGridViewTextBoxColumn
    Friend WithEvents Balance As DataGridViewTextBoxColumn
    Friend WithEvents Status As DataGridViewTextBoxColumn
End Class
