<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CompanyManagementForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompanyManagementForm))
        Me.CompanyNameBox = New System.Windows.Forms.TextBox()
        Me.CompanyGrid = New System.Windows.Forms.DataGridView()
        Me.SerialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CompanyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditCompanyItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreDataItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepairDataItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupDataItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteCompanyItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ExistingLabel = New System.Windows.Forms.Label()
        Me.CreateCompanyButton = New System.Windows.Forms.Button()
        Me.NotePanel = New System.Windows.Forms.Panel()
        Me.NoteWarningLabel = New System.Windows.Forms.Label()
        Me.NoteHeadingLabel = New System.Windows.Forms.Label()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.SecurePanel = New System.Windows.Forms.Panel()
        Me.RepairHintLabel = New System.Windows.Forms.Label()
        Me.BackupHintLabel = New System.Windows.Forms.Label()
        Me.RestoreHintLabel = New System.Windows.Forms.Label()
        Me.AddHintLabel = New System.Windows.Forms.Label()
        Me.ToolDescriptionLabel = New System.Windows.Forms.Label()
        Me.PasswordPromptLabel = New System.Windows.Forms.Label()
        Me.PasswordUnderline = New System.Windows.Forms.Panel()
        Me.SecureAccessButton = New System.Windows.Forms.Button()
        Me.PasswordBox = New System.Windows.Forms.TextBox()
        Me.AdminNoticeLabel = New System.Windows.Forms.Label()
        Me.LoginButton = New System.Windows.Forms.Button()
        CType(Me.CompanyGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        Me.NotePanel.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecurePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CompanyNameBox
        '
        Me.CompanyNameBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CompanyNameBox.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.CompanyNameBox.Location = New System.Drawing.Point(13, 12)
        Me.CompanyNameBox.MaxLength = 50
        Me.CompanyNameBox.Name = "txtname"
        Me.CompanyNameBox.Size = New System.Drawing.Size(431, 34)
        Me.CompanyNameBox.TabIndex = 0
        '
        'CompanyGrid
        '
        Me.CompanyGrid.AllowUserToAddRows = False
        Me.CompanyGrid.AllowUserToDeleteRows = False
        Me.CompanyGrid.AllowUserToResizeColumns = False
        Me.CompanyGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.CompanyGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.CompanyGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.CompanyGrid.BackgroundColor = System.Drawing.Color.White
        Me.CompanyGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CompanyGrid.CausesValidation = False
        Me.CompanyGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CompanyGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.CompanyGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CompanyGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialColumn, Me.CompanyColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CompanyGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.CompanyGrid.EnableHeadersVisualStyles = False
        Me.CompanyGrid.Location = New System.Drawing.Point(12, 99)
        Me.CompanyGrid.MultiSelect = False
        Me.CompanyGrid.Name = "DataGridView1"
        Me.CompanyGrid.ReadOnly = True
        Me.CompanyGrid.RowHeadersVisible = False
        Me.CompanyGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CompanyGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.CompanyGrid.ShowCellErrors = False
        Me.CompanyGrid.ShowCellToolTips = False
        Me.CompanyGrid.ShowEditingIcon = False
        Me.CompanyGrid.ShowRowErrors = False
        Me.CompanyGrid.Size = New System.Drawing.Size(608, 369)
        Me.CompanyGrid.TabIndex = 1
        Me.CompanyGrid.TabStop = False
        '
        'SerialColumn
        '
        Me.SerialColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialColumn.FillWeight = 2.538071!
        Me.SerialColumn.HeaderText = "S. No."
        Me.SerialColumn.Name = "SerialNo"
        Me.SerialColumn.ReadOnly = True
        Me.SerialColumn.Width = 75
        '
        'CompanyColumn
        '
        Me.CompanyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CompanyColumn.DataPropertyName = "CompanyName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CompanyColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.CompanyColumn.FillWeight = 97.46193!
        Me.CompanyColumn.HeaderText = "Company Name"
        Me.CompanyColumn.Name = "Session"
        Me.CompanyColumn.ReadOnly = True
        Me.CompanyColumn.Width = 532
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditCompanyItem, Me.RestoreDataItem, Me.RepairDataItem, Me.BackupDataItem, Me.DeleteCompanyItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(150, 114)
        Me.GridContextMenu.Text = "Manage Subscription"
        '
        'EditCompanyItem
        '
        Me.EditCompanyItem.BackColor = System.Drawing.Color.White
        Me.EditCompanyItem.Image = ImageResources.IconInfoPopup24
        Me.EditCompanyItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditCompanyItem.Size = New System.Drawing.Size(149, 22)
        Me.EditCompanyItem.Text = "Edit Company"
        Me.EditCompanyItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RestoreDataItem
        '
        Me.RestoreDataItem.BackColor = System.Drawing.Color.White
        Me.RestoreDataItem.Image = ImageResources.IconDatabaseRestore24
        Me.RestoreDataItem.Name = "RestoreDatabaseToolStripMenuItem"
        Me.RestoreDataItem.Size = New System.Drawing.Size(149, 22)
        Me.RestoreDataItem.Text = "Restore Data"
        '
        'RepairDataItem
        '
        Me.RepairDataItem.BackColor = System.Drawing.Color.White
        Me.RepairDataItem.Image = ImageResources.IconMaintenanceBlue24
        Me.RepairDataItem.Name = "RepairDatabaseToolStripMenuItem"
        Me.RepairDataItem.Size = New System.Drawing.Size(149, 22)
        Me.RepairDataItem.Text = "Repair Data"
        '
        'BackupDataItem
        '
        Me.BackupDataItem.BackColor = System.Drawing.Color.White
        Me.BackupDataItem.Image = ImageResources.IconDataBackup24
        Me.BackupDataItem.Name = "BackupDataToolStripMenuItem"
        Me.BackupDataItem.Size = New System.Drawing.Size(149, 22)
        Me.BackupDataItem.Text = "Backup Data"
        '
        'DeleteCompanyItem
        '
        Me.DeleteCompanyItem.BackColor = System.Drawing.Color.White
        Me.DeleteCompanyItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteCompanyItem.Image = ImageResources.IconDelete24
        Me.DeleteCompanyItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteCompanyItem.Size = New System.Drawing.Size(149, 22)
        Me.DeleteCompanyItem.Text = "Delete"
        '
        'LoadWorker
        '
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.HeaderPanel.Location = New System.Drawing.Point(12, 48)
        Me.HeaderPanel.Name = "Panel1"
        Me.HeaderPanel.Size = New System.Drawing.Size(608, 2)
        Me.HeaderPanel.TabIndex = 134
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Silver
        Me.TitleLabel.Location = New System.Drawing.Point(15, 15)
        Me.TitleLabel.Name = "lblname"
        Me.TitleLabel.Size = New System.Drawing.Size(252, 30)
        Me.TitleLabel.TabIndex = 135
        Me.TitleLabel.Text = "Type company name here"
        '
        'ExistingLabel
        '
        Me.ExistingLabel.AutoSize = True
        Me.ExistingLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ExistingLabel.ForeColor = System.Drawing.Color.Silver
        Me.ExistingLabel.Location = New System.Drawing.Point(8, 77)
        Me.ExistingLabel.Name = "Label1"
        Me.ExistingLabel.Size = New System.Drawing.Size(136, 20)
        Me.ExistingLabel.TabIndex = 136
        Me.ExistingLabel.Text = "Existing companies"
        '
        'CreateCompanyButton
        '
        Me.CreateCompanyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CreateCompanyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CreateCompanyButton.FlatAppearance.BorderSize = 0
        Me.CreateCompanyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CreateCompanyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CreateCompanyButton.ForeColor = System.Drawing.Color.White
        Me.CreateCompanyButton.Image = ImageResources.IconSettings12
        Me.CreateCompanyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CreateCompanyButton.Location = New System.Drawing.Point(449, 12)
        Me.CreateCompanyButton.Name = "btnsave"
        Me.CreateCompanyButton.Size = New System.Drawing.Size(171, 35)
        Me.CreateCompanyButton.TabIndex = 1
        Me.CreateCompanyButton.Text = "Create New Company"
        Me.CreateCompanyButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CreateCompanyButton.UseVisualStyleBackColor = False
        '
        'NotePanel
        '
        Me.NotePanel.BackColor = System.Drawing.SystemColors.Info
        Me.NotePanel.Controls.Add(Me.NoteWarningLabel)
        Me.NotePanel.Controls.Add(Me.NoteHeadingLabel)
        Me.NotePanel.Location = New System.Drawing.Point(13, 474)
        Me.NotePanel.Name = "Panel3"
        Me.NotePanel.Size = New System.Drawing.Size(460, 76)
        Me.NotePanel.TabIndex = 200
        '
        'NoteWarningLabel
        '
        Me.NoteWarningLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.NoteWarningLabel.ForeColor = System.Drawing.Color.Red
        Me.NoteWarningLabel.Location = New System.Drawing.Point(4, 26)
        Me.NoteWarningLabel.Name = "Label2"
        Me.NoteWarningLabel.Size = New System.Drawing.Size(441, 47)
        Me.NoteWarningLabel.TabIndex = 197
        Me.NoteWarningLabel.Text = "Important : This multi-company tool is for professional users who understand what" &
    " they are doing. Weltazo will not provide support for any actions done using this" &
    " tool." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'NoteHeadingLabel
        '
        Me.NoteHeadingLabel.AutoSize = True
        Me.NoteHeadingLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteHeadingLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NoteHeadingLabel.Location = New System.Drawing.Point(3, 4)
        Me.NoteHeadingLabel.Name = "Label43"
        Me.NoteHeadingLabel.Size = New System.Drawing.Size(406, 17)
        Me.NoteHeadingLabel.TabIndex = 196
        Me.NoteHeadingLabel.Text = "Note : To manage main company you need to access its dashboard."
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(294, 253)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 202
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(228, 225)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 201
        Me.NoRecordsImage.TabStop = False
        '
        'SecurePanel
        '
        Me.SecurePanel.Controls.Add(Me.RepairHintLabel)
        Me.SecurePanel.Controls.Add(Me.BackupHintLabel)
        Me.SecurePanel.Controls.Add(Me.RestoreHintLabel)
        Me.SecurePanel.Controls.Add(Me.AddHintLabel)
        Me.SecurePanel.Controls.Add(Me.ToolDescriptionLabel)
        Me.SecurePanel.Controls.Add(Me.PasswordPromptLabel)
        Me.SecurePanel.Controls.Add(Me.PasswordUnderline)
        Me.SecurePanel.Controls.Add(Me.SecureAccessButton)
        Me.SecurePanel.Controls.Add(Me.PasswordBox)
        Me.SecurePanel.Controls.Add(Me.AdminNoticeLabel)
        Me.SecurePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SecurePanel.Location = New System.Drawing.Point(0, 0)
        Me.SecurePanel.Name = "PanelSecure"
        Me.SecurePanel.Size = New System.Drawing.Size(632, 561)
        Me.SecurePanel.TabIndex = 203
        '
        'RepairHintLabel
        '
        Me.RepairHintLabel.AutoSize = True
        Me.RepairHintLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.RepairHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.RepairHintLabel.Location = New System.Drawing.Point(42, 495)
        Me.RepairHintLabel.Name = "Label9"
        Me.RepairHintLabel.Size = New System.Drawing.Size(247, 20)
        Me.RepairHintLabel.TabIndex = 143
        Me.RepairHintLabel.Text = "- Repair and recover corrupted data"
        '
        'BackupHintLabel
        '
        Me.BackupHintLabel.AutoSize = True
        Me.BackupHintLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.BackupHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.BackupHintLabel.Location = New System.Drawing.Point(42, 465)
        Me.BackupHintLabel.Name = "Label8"
        Me.BackupHintLabel.Size = New System.Drawing.Size(272, 20)
        Me.BackupHintLabel.TabIndex = 142
        Me.BackupHintLabel.Text = "- Take backup of existing company data" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'RestoreHintLabel
        '
        Me.RestoreHintLabel.AutoSize = True
        Me.RestoreHintLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.RestoreHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.RestoreHintLabel.Location = New System.Drawing.Point(42, 435)
        Me.RestoreHintLabel.Name = "Label7"
        Me.RestoreHintLabel.Size = New System.Drawing.Size(312, 20)
        Me.RestoreHintLabel.TabIndex = 141
        Me.RestoreHintLabel.Text = "- Restore company database from backup file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'AddHintLabel
        '
        Me.AddHintLabel.AutoSize = True
        Me.AddHintLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.AddHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.AddHintLabel.Location = New System.Drawing.Point(42, 405)
        Me.AddHintLabel.Name = "Label6"
        Me.AddHintLabel.Size = New System.Drawing.Size(231, 20)
        Me.AddHintLabel.TabIndex = 140
        Me.AddHintLabel.Text = "- Add / Modify / Delete company"
        '
        'ToolDescriptionLabel
        '
        Me.ToolDescriptionLabel.AutoSize = True
        Me.ToolDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ToolDescriptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolDescriptionLabel.Location = New System.Drawing.Point(16, 375)
        Me.ToolDescriptionLabel.Name = "Label5"
        Me.ToolDescriptionLabel.Size = New System.Drawing.Size(218, 20)
        Me.ToolDescriptionLabel.TabIndex = 139
        Me.ToolDescriptionLabel.Text = "What you can do using this tool"
        '
        'PasswordPromptLabel
        '
        Me.PasswordPromptLabel.AutoSize = True
        Me.PasswordPromptLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordPromptLabel.ForeColor = System.Drawing.Color.Silver
        Me.PasswordPromptLabel.Location = New System.Drawing.Point(89, 160)
        Me.PasswordPromptLabel.Name = "lblpass"
        Me.PasswordPromptLabel.Size = New System.Drawing.Size(243, 30)
        Me.PasswordPromptLabel.TabIndex = 138
        Me.PasswordPromptLabel.Text = "Type your password here"
        '
        'PasswordUnderline
        '
        Me.PasswordUnderline.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PasswordUnderline.Location = New System.Drawing.Point(86, 191)
        Me.PasswordUnderline.Name = "Panel2"
        Me.PasswordUnderline.Size = New System.Drawing.Size(449, 2)
        Me.PasswordUnderline.TabIndex = 137
        '
        'SecureAccessButton
        '
        Me.SecureAccessButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SecureAccessButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SecureAccessButton.FlatAppearance.BorderSize = 0
        Me.SecureAccessButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecureAccessButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SecureAccessButton.ForeColor = System.Drawing.Color.White
        Me.SecureAccessButton.Image = ImageResources.IconExit24
        Me.SecureAccessButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SecureAccessButton.Location = New System.Drawing.Point(407, 155)
        Me.SecureAccessButton.Name = "btnaccess"
        Me.SecureAccessButton.Size = New System.Drawing.Size(128, 35)
        Me.SecureAccessButton.TabIndex = 136
        Me.SecureAccessButton.Text = "Secure Access"
        Me.SecureAccessButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SecureAccessButton.UseVisualStyleBackColor = False
        '
        'PasswordBox
        '
        Me.PasswordBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PasswordBox.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.PasswordBox.Location = New System.Drawing.Point(87, 155)
        Me.PasswordBox.MaxLength = 20
        Me.PasswordBox.Name = "txtpassword"
        Me.PasswordBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordBox.Size = New System.Drawing.Size(312, 34)
        Me.PasswordBox.TabIndex = 135
        Me.PasswordBox.UseSystemPasswordChar = True
        '
        'AdminNoticeLabel
        '
        Me.AdminNoticeLabel.AutoSize = True
        Me.AdminNoticeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdminNoticeLabel.Location = New System.Drawing.Point(15, 18)
        Me.AdminNoticeLabel.Name = "Label3"
        Me.AdminNoticeLabel.Size = New System.Drawing.Size(458, 21)
        Me.AdminNoticeLabel.TabIndex = 0
        Me.AdminNoticeLabel.Text = "You need main company's 'ADMIN' password to access this area."
        '
        'LoginButton
        '
        Me.LoginButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LoginButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LoginButton.FlatAppearance.BorderSize = 0
        Me.LoginButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LoginButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LoginButton.ForeColor = System.Drawing.Color.White
        Me.LoginButton.Image = ImageResources.IconExit24
        Me.LoginButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LoginButton.Location = New System.Drawing.Point(492, 515)
        Me.LoginButton.Name = "btnlogin"
        Me.LoginButton.Size = New System.Drawing.Size(128, 35)
        Me.LoginButton.TabIndex = 144
        Me.LoginButton.Text = "Go to login"
        Me.LoginButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LoginButton.UseVisualStyleBackColor = False
        '
        'CompanyManagementForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(632, 561)
        Me.Controls.Add(Me.SecurePanel)
        Me.Controls.Add(Me.LoginButton)
        Me.Controls.Add(Me.LoadingImage)
        Me.Controls.Add(Me.NoRecordsImage)
        Me.Controls.Add(Me.NotePanel)
        Me.Controls.Add(Me.ExistingLabel)
        Me.Controls.Add(Me.CompanyGrid)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.CreateCompanyButton)
        Me.Controls.Add(Me.CompanyNameBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmulticompanytool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Multi-Company Management Tool"
        CType(Me.CompanyGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        Me.NotePanel.ResumeLayout(False)
        Me.NotePanel.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecurePanel.ResumeLayout(False)
        Me.SecurePanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CompanyNameBox As TextBox
    Friend WithEvents CreateCompanyButton As Button
    Friend WithEvents CompanyGrid As DataGridView
    Friend WithEvents GridContextMenu As ContextMenuStrip
    Friend WithEvents EditCompanyItem As ToolStripMenuItem
    Friend WithEvents DeleteCompanyItem As ToolStripMenuItem
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackupDataItem As ToolStripMenuItem
    Friend WithEvents RepairDataItem As ToolStripMenuItem
    Friend WithEvents RestoreDataItem As ToolStripMenuItem
    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents TitleLabel As Label
    Friend WithEvents ExistingLabel As Label
    Friend WithEvents SerialColumn As DataGridViewTextBoxColumn
    Friend WithEvents CompanyColumn As DataGridViewTextBoxColumn
    Friend WithEvents NotePanel As Panel
    Friend WithEvents NoteHeadingLabel As Label
    Friend WithEvents NoteWarningLabel As Label
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents SecurePanel As Panel
    Friend WithEvents PasswordPromptLabel As Label
    Friend WithEvents PasswordUnderline As Panel
    Friend WithEvents SecureAccessButton As Button
    Friend WithEvents PasswordBox As TextBox
    Friend WithEvents AdminNoticeLabel As Label
    Friend WithEvents ToolDescriptionLabel As Label
    Friend WithEvents RepairHintLabel As Label
    Friend WithEvents BackupHintLabel As Label
    Friend WithEvents RestoreHintLabel As Label
    Friend WithEvents AddHintLabel As Label
    Friend WithEvents LoginButton As Button
End Class
