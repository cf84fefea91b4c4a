<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GroupMasterForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GroupMasterForm))
        Me.BackgroundLoadGrid = New System.ComponentModel.BackgroundWorker()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me._txtigstrate = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._txtcess = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me._txtsgstrate = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me._txtcgstrate = New System.Windows.Forms.TextBox()
        Me._txthsn = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._txtgroupname = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Session = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GSTCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SGST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IGST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ErrorGroup = New System.Windows.Forms.PictureBox()
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.ImageNoRecords = New System.Windows.Forms.PictureBox()
        Me._btnsave = New System.Windows.Forms.Button()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifyParticularToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.BackgroundLoadGrid.WorkerSupportsCancellation = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyParticularToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 70)
        Me.ContextMenuStrip1.Text = "Manage Subscription"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(366, 102)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(20, 23)
        Me.Label27.TabIndex = 178
        Me.Label27.Text = "%"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(273, 102)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 23)
        Me.Label30.TabIndex = 176
        Me.Label30.Text = "IGST"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtigstrate
        '
        Me._txtigstrate.Location = New System.Drawing.Point(312, 102)
        Me._txtigstrate.MaxLength = 10
        Me._txtigstrate.Name = "txtigstrate"
        Me._txtigstrate.ReadOnly = True
        Me._txtigstrate.Size = New System.Drawing.Size(55, 23)
        Me._txtigstrate.TabIndex = 177
        Me._txtigstrate.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me._txtcess)
        Me.GroupBox1.Controls.Add(Me.ErrorGroup)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me._txtigstrate)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me._txtsgstrate)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me._txtcgstrate)
        Me.GroupBox1.Controls.Add(Me._txthsn)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me._txtgroupname)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(810, 143)
        Me.GroupBox1.TabIndex = 133
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Add Group"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(366, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 23)
        Me.Label2.TabIndex = 181
        Me.Label2.Text = "%"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(273, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 23)
        Me.Label3.TabIndex = 180
        Me.Label3.Text = "Cess"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtcess
        '
        Me._txtcess.Location = New System.Drawing.Point(312, 63)
        Me._txtcess.MaxLength = 5
        Me._txtcess.Name = "txtcess"
        Me._txtcess.Size = New System.Drawing.Size(55, 23)
        Me._txtcess.TabIndex = 2
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(237, 102)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 23)
        Me.Label25.TabIndex = 175
        Me.Label25.Text = "%"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(144, 102)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(40, 23)
        Me.Label26.TabIndex = 173
        Me.Label26.Text = "SGST"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtsgstrate
        '
        Me._txtsgstrate.Location = New System.Drawing.Point(183, 102)
        Me._txtsgstrate.MaxLength = 10
        Me._txtsgstrate.Name = "txtsgstrate"
        Me._txtsgstrate.ReadOnly = True
        Me._txtsgstrate.Size = New System.Drawing.Size(55, 23)
        Me._txtsgstrate.TabIndex = 174
        Me._txtsgstrate.TabStop = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(237, 63)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(20, 23)
        Me.Label29.TabIndex = 172
        Me.Label29.Text = "%"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(144, 63)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(40, 23)
        Me.Label28.TabIndex = 170
        Me.Label28.Text = "CGST"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtcgstrate
        '
        Me._txtcgstrate.Location = New System.Drawing.Point(183, 63)
        Me._txtcgstrate.MaxLength = 5
        Me._txtcgstrate.Name = "txtcgstrate"
        Me._txtcgstrate.Size = New System.Drawing.Size(55, 23)
        Me._txtcgstrate.TabIndex = 1
        '
        '_txthsn
        '
        Me._txthsn.Location = New System.Drawing.Point(584, 26)
        Me._txthsn.MaxLength = 20
        Me._txthsn.Name = "txthsn"
        Me._txthsn.Size = New System.Drawing.Size(200, 23)
        Me._txthsn.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(454, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 15)
        Me.Label14.TabIndex = 131
        Me.Label14.Text = "HSN / SAC Code"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(23, 63)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 15)
        Me.Label17.TabIndex = 128
        Me.Label17.Text = "GST Rates"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(96, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 15)
        Me.Label6.TabIndex = 127
        Me.Label6.Text = "*"
        '
        '_txtgroupname
        '
        Me._txtgroupname.Location = New System.Drawing.Point(143, 26)
        Me._txtgroupname.MaxLength = 50
        Me._txtgroupname.Name = "txtgroupname"
        Me._txtgroupname.Size = New System.Drawing.Size(244, 23)
        Me._txtgroupname.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Group Name"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ImageLoading)
        Me.GroupBox2.Controls.Add(Me.ImageNoRecords)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 227)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(810, 373)
        Me.GroupBox2.TabIndex = 135
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Existing Data"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CausesValidation = False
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNo, Me.Session, Me.HSN, Me.GSTCategory, Me.SGST, Me.IGST, Me.Cess})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(5, 22)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(798, 345)
        Me.DataGridView1.TabIndex = 1
        Me.DataGridView1.TabStop = False
        '
        'SerialNo
        '
        Me.SerialNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNo.FillWeight = 2.538071!
        Me.SerialNo.HeaderText = "S. No."
        Me.SerialNo.Name = "SerialNo"
        Me.SerialNo.ReadOnly = True
        Me.SerialNo.Width = 70
        '
        'Session
        '
        Me.Session.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Session.DataPropertyName = "GroupName"
        Me.Session.FillWeight = 97.46193!
        Me.Session.HeaderText = "Group Name"
        Me.Session.Name = "Session"
        Me.Session.ReadOnly = True
        Me.Session.Width = 257
        '
        'HSN
        '
        Me.HSN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.HSN.DataPropertyName = "HSNCode"
        Me.HSN.HeaderText = "HSN/SAC Code"
        Me.HSN.Name = "HSN"
        Me.HSN.ReadOnly = True
        Me.HSN.Width = 150
        '
        'GSTCategory
        '
        Me.GSTCategory.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GSTCategory.DataPropertyName = "CGSTRate"
        Me.GSTCategory.HeaderText = "CGST (%)"
        Me.GSTCategory.Name = "GSTCategory"
        Me.GSTCategory.ReadOnly = True
        Me.GSTCategory.Width = 80
        '
        'SGST
        '
        Me.SGST.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SGST.DataPropertyName = "SGSTRate"
        Me.SGST.HeaderText = "SGST (%)"
        Me.SGST.Name = "SGST"
        Me.SGST.ReadOnly = True
        Me.SGST.Width = 80
        '
        'IGST
        '
        Me.IGST.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.IGST.DataPropertyName = "IGSTRate"
        Me.IGST.HeaderText = "IGST (%)"
        Me.IGST.Name = "IGST"
        Me.IGST.ReadOnly = True
        Me.IGST.Width = 80
        '
        'Cess
        '
        Me.Cess.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Cess.DataPropertyName = "CessRate"
        Me.Cess.HeaderText = "Cess (%)"
        Me.Cess.Name = "Cess"
        Me.Cess.ReadOnly = True
        Me.Cess.Width = 80
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._btnsave)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox3.Location = New System.Drawing.Point(726, 161)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(95, 60)
        Me.GroupBox3.TabIndex = 134
        Me.GroupBox3.TabStop = False
        '
        'ErrorGroup
        '
        Me.ErrorGroup.Image = ImageResources.IconError24
        Me.ErrorGroup.Location = New System.Drawing.Point(393, 25)
        Me.ErrorGroup.Name = "ErrorGroup"
        Me.ErrorGroup.Size = New System.Drawing.Size(24, 24)
        Me.ErrorGroup.TabIndex = 140
        Me.ErrorGroup.TabStop = False
        Me.ErrorGroup.Visible = False
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = ImageResources.IconLoading
        Me.ImageLoading.Location = New System.Drawing.Point(378, 158)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 150
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'ImageNoRecords
        '
        Me.ImageNoRecords.Image = ImageResources.IconNoResult
        Me.ImageNoRecords.Location = New System.Drawing.Point(317, 131)
        Me.ImageNoRecords.Name = "ImageNoRecords"
        Me.ImageNoRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoRecords.TabIndex = 149
        Me.ImageNoRecords.TabStop = False
        '
        '_btnsave
        '
        Me._btnsave.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me._btnsave.Cursor = System.Windows.Forms.Cursors.Hand
        Me._btnsave.FlatAppearance.BorderSize = 0
        Me._btnsave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnsave.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._btnsave.ForeColor = System.Drawing.Color.White
        Me._btnsave.Image = ImageResources.IconSave24
        Me._btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._btnsave.Location = New System.Drawing.Point(7, 16)
        Me._btnsave.Name = "btnsave"
        Me._btnsave.Size = New System.Drawing.Size(80, 35)
        Me._btnsave.TabIndex = 3
        Me._btnsave.Text = "Save"
        Me._btnsave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._btnsave.UseVisualStyleBackColor = False
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteToolStripMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ModifyParticularToolStripMenuItem
        '
        Me.ModifyParticularToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.ModifyParticularToolStripMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ModifyParticularToolStripMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.ModifyParticularToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ModifyParticularToolStripMenuItem.Text = "Edit Group"
        '
        'GroupMasterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(833, 612)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgroupmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Group Master"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.ErrorGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BackgroundLoadGrid As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label27 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents _txtigstrate As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents _txtsgstrate As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents _txtcgstrate As TextBox
    Friend WithEvents _txthsn As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents _txtgroupname As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents _btnsave As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ErrorGroup As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents _txtcess As TextBox
    Friend WithEvents ImageLoading As PictureBox
    Friend WithEvents ImageNoRecords As PictureBox
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents Session As DataGridViewTextBoxColumn
    Friend WithEvents HSN As DataGridViewTextBoxColumn
    Friend WithEvents GSTCategory As DataGridViewTextBoxColumn
    Friend WithEvents SGST As DataGridViewTextBoxColumn
    Friend WithEvents IGST As DataGridViewTextBoxColumn
    Friend WithEvents Cess As DataGridViewTextBoxColumn
    Friend WithEvents ModifyParticularToolStripMenuItem As ToolStripMenuItem
End Class
