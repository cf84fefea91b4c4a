<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceManagementForm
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceManagementForm))
        Me.UserRightsWorker = New System.ComponentModel.BackgroundWorker()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.UsersPanel = New System.Windows.Forms.Panel()
        Me.UsersGroupBox = New System.Windows.Forms.GroupBox()
        Me.GetUsersButton = New System.Windows.Forms.Button()
        Me.UsersDataGroupBox = New System.Windows.Forms.GroupBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.UsersGrid = New System.Windows.Forms.DataGridView()
        Me.UserIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrivilegeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EnabledColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CommandPanel = New System.Windows.Forms.Panel()
        Me.CommandGroupBox = New System.Windows.Forms.GroupBox()
        Me.ConnectButton = New System.Windows.Forms.Button()
        Me.MachineCommandsGroupBox = New System.Windows.Forms.GroupBox()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.AcUnlockButton = New System.Windows.Forms.Button()
        Me.ClearLogsButton = New System.Windows.Forms.Button()
        Me.DownloadAttendanceButton = New System.Windows.Forms.Button()
        Me.SyncTimeButton = New System.Windows.Forms.Button()
        Me.RestartButton = New System.Windows.Forms.Button()
        Me.PowerOffButton = New System.Windows.Forms.Button()
        Me.DeviceInfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.UserCapacityLabel = New System.Windows.Forms.Label()
        Me.UserCapacityCaptionLabel = New System.Windows.Forms.Label()
        Me.RegisteredUsersLabel = New System.Windows.Forms.Label()
        Me.RegisteredUsersCaptionLabel = New System.Windows.Forms.Label()
        Me.SupportAcLabel = New System.Windows.Forms.Label()
        Me.SupportAcCaptionLabel = New System.Windows.Forms.Label()
        Me.FirmwareLabel = New System.Windows.Forms.Label()
        Me.ModelLabel = New System.Windows.Forms.Label()
        Me.SerialLabel = New System.Windows.Forms.Label()
        Me.SerialCaptionLabel = New System.Windows.Forms.Label()
        Me.ModelCaptionLabel = New System.Windows.Forms.Label()
        Me.FirmwareCaptionLabel = New System.Windows.Forms.Label()
        Me.DeviceSetupPanel = New System.Windows.Forms.Panel()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ConnectionInfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.PortExampleLabel = New System.Windows.Forms.Label()
        Me.IpExampleLabel = New System.Windows.Forms.Label()
        Me.RecordTimingsComboBox = New System.Windows.Forms.ComboBox()
        Me.RecordTimingsLabel = New System.Windows.Forms.Label()
        Me.ActiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.ActiveLabel = New System.Windows.Forms.Label()
        Me.PortErrorIcon = New System.Windows.Forms.PictureBox()
        Me.IpErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PortRequiredMark = New System.Windows.Forms.Label()
        Me.IpRequiredMark = New System.Windows.Forms.Label()
        Me.ManualRadioButton = New System.Windows.Forms.RadioButton()
        Me.AutoRadioButton = New System.Windows.Forms.RadioButton()
        Me.ConnectionTypeLabel = New System.Windows.Forms.Label()
        Me.PortTextBox = New System.Windows.Forms.TextBox()
        Me.PortLabel = New System.Windows.Forms.Label()
        Me.IpTextBox = New System.Windows.Forms.TextBox()
        Me.IpLabel = New System.Windows.Forms.Label()
        Me.UsersMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeviceSetupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.CommandCenterMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.LogsWorker = New System.ComponentModel.BackgroundWorker()
        Me.ContentPanel.SuspendLayout()
        Me.UsersPanel.SuspendLayout()
        Me.UsersGroupBox.SuspendLayout()
        Me.UsersDataGroupBox.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsersGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CommandPanel.SuspendLayout()
        Me.CommandGroupBox.SuspendLayout()
        Me.MachineCommandsGroupBox.SuspendLayout()
        Me.DeviceInfoGroupBox.SuspendLayout()
        Me.DeviceSetupPanel.SuspendLayout()
        Me.SaveGroupBox.SuspendLayout()
        Me.ConnectionInfoGroupBox.SuspendLayout()
        CType(Me.PortErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IpErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        Me.SidePanel.SuspendLayout()
        Me.RootLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'UserRightsWorker
        '
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.UsersPanel)
        Me.ContentPanel.Controls.Add(Me.CommandPanel)
        Me.ContentPanel.Controls.Add(Me.DeviceSetupPanel)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(153, 3)
        Me.ContentPanel.Name = "Panel2"
        Me.ContentPanel.Size = New System.Drawing.Size(728, 480)
        Me.ContentPanel.TabIndex = 1
        '
        'UsersPanel
        '
        Me.UsersPanel.Controls.Add(Me.UsersGroupBox)
        Me.UsersPanel.Location = New System.Drawing.Point(0, 365)
        Me.UsersPanel.Name = "PanelDeviceUsers"
        Me.UsersPanel.Size = New System.Drawing.Size(728, 203)
        Me.UsersPanel.TabIndex = 4
        '
        'UsersGroupBox
        '
        Me.UsersGroupBox.Controls.Add(Me.GetUsersButton)
        Me.UsersGroupBox.Controls.Add(Me.UsersDataGroupBox)
        Me.UsersGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsersGroupBox.Location = New System.Drawing.Point(13, 9)
        Me.UsersGroupBox.Name = "GroupBox2"
        Me.UsersGroupBox.Size = New System.Drawing.Size(706, 450)
        Me.UsersGroupBox.TabIndex = 4
        Me.UsersGroupBox.TabStop = False
        Me.UsersGroupBox.Text = "Device Registered Users"
        '
        'GetUsersButton
        '
        Me.GetUsersButton.Location = New System.Drawing.Point(213, 34)
        Me.GetUsersButton.Name = "btnuserdata"
        Me.GetUsersButton.Size = New System.Drawing.Size(237, 45)
        Me.GetUsersButton.TabIndex = 26
        Me.GetUsersButton.Text = "Get Users Data"
        Me.GetUsersButton.UseVisualStyleBackColor = True
        '
        'UsersDataGroupBox
        '
        Me.UsersDataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.UsersDataGroupBox.Controls.Add(Me.UsersGrid)
        Me.UsersDataGroupBox.Location = New System.Drawing.Point(21, 98)
        Me.UsersDataGroupBox.Name = "GroupBox6"
        Me.UsersDataGroupBox.Size = New System.Drawing.Size(667, 337)
        Me.UsersDataGroupBox.TabIndex = 24
        Me.UsersDataGroupBox.TabStop = False
        Me.UsersDataGroupBox.Text = "Users Data"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsImage.Location = New System.Drawing.Point(238, 129)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 140
        Me.NoRecordsImage.TabStop = False
        '
        'UsersGrid
        '
        Me.UsersGrid.AllowUserToAddRows = False
        Me.UsersGrid.AllowUserToDeleteRows = False
        Me.UsersGrid.AllowUserToResizeColumns = False
        Me.UsersGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.UsersGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.UsersGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.UsersGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.UsersGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UsersGrid.CausesValidation = False
        Me.UsersGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UsersGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.UsersGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.UsersGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UserIdColumn, Me.UserNameColumn, Me.PrivilegeColumn, Me.EnabledColumn})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UsersGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.UsersGrid.EnableHeadersVisualStyles = False
        Me.UsersGrid.Location = New System.Drawing.Point(6, 20)
        Me.UsersGrid.MultiSelect = False
        Me.UsersGrid.Name = "DataGridView1"
        Me.UsersGrid.ReadOnly = True
        Me.UsersGrid.RowHeadersVisible = False
        Me.UsersGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.UsersGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.UsersGrid.ShowCellErrors = False
        Me.UsersGrid.ShowCellToolTips = False
        Me.UsersGrid.ShowEditingIcon = False
        Me.UsersGrid.ShowRowErrors = False
        Me.UsersGrid.Size = New System.Drawing.Size(655, 311)
        Me.UsersGrid.TabIndex = 139
        Me.UsersGrid.TabStop = False
        Me.UsersGrid.Visible = False
        '
        'UserIdColumn
        '
        Me.UserIdColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UserIdColumn.DataPropertyName = "ID"
        Me.UserIdColumn.HeaderText = "User ID"
        Me.UserIdColumn.Name = "UserID"
        Me.UserIdColumn.ReadOnly = True
        '
        'UserNameColumn
        '
        Me.UserNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UserNameColumn.DataPropertyName = "Name"
        Me.UserNameColumn.HeaderText = "User Name"
        Me.UserNameColumn.Name = "UserName"
        Me.UserNameColumn.ReadOnly = True
        Me.UserNameColumn.Width = 354
        '
        'PrivilegeColumn
        '
        Me.PrivilegeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PrivilegeColumn.DataPropertyName = "Privilege"
        Me.PrivilegeColumn.HeaderText = "Privilege"
        Me.PrivilegeColumn.Name = "Privilege"
        Me.PrivilegeColumn.ReadOnly = True
        '
        'EnabledColumn
        '
        Me.EnabledColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EnabledColumn.DataPropertyName = "Enabled"
        Me.EnabledColumn.HeaderText = "Enabled"
        Me.EnabledColumn.Name = "CEnabled"
        Me.EnabledColumn.ReadOnly = True
        '
        'CommandPanel
        '
        Me.CommandPanel.Controls.Add(Me.CommandGroupBox)
        Me.CommandPanel.Location = New System.Drawing.Point(0, 2)
        Me.CommandPanel.Name = "PanelCommand"
        Me.CommandPanel.Size = New System.Drawing.Size(728, 446)
        Me.CommandPanel.TabIndex = 3
        '
        'CommandGroupBox
        '
        Me.CommandGroupBox.Controls.Add(Me.ConnectButton)
        Me.CommandGroupBox.Controls.Add(Me.MachineCommandsGroupBox)
        Me.CommandGroupBox.Controls.Add(Me.DeviceInfoGroupBox)
        Me.CommandGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandGroupBox.Location = New System.Drawing.Point(13, 9)
        Me.CommandGroupBox.Name = "GroupBox4"
        Me.CommandGroupBox.Size = New System.Drawing.Size(706, 450)
        Me.CommandGroupBox.TabIndex = 4
        Me.CommandGroupBox.TabStop = False
        Me.CommandGroupBox.Text = "Device Command Center"
        '
        'ConnectButton
        '
        Me.ConnectButton.Location = New System.Drawing.Point(213, 30)
        Me.ConnectButton.Name = "btnconnect"
        Me.ConnectButton.Size = New System.Drawing.Size(237, 45)
        Me.ConnectButton.TabIndex = 26
        Me.ConnectButton.Text = "Connect Device"
        Me.ConnectButton.UseVisualStyleBackColor = True
        '
        'MachineCommandsGroupBox
        '
        Me.MachineCommandsGroupBox.Controls.Add(Me.WarningLabel)
        Me.MachineCommandsGroupBox.Controls.Add(Me.AcUnlockButton)
        Me.MachineCommandsGroupBox.Controls.Add(Me.ClearLogsButton)
        Me.MachineCommandsGroupBox.Controls.Add(Me.DownloadAttendanceButton)
        Me.MachineCommandsGroupBox.Controls.Add(Me.SyncTimeButton)
        Me.MachineCommandsGroupBox.Controls.Add(Me.RestartButton)
        Me.MachineCommandsGroupBox.Controls.Add(Me.PowerOffButton)
        Me.MachineCommandsGroupBox.Enabled = False
        Me.MachineCommandsGroupBox.Location = New System.Drawing.Point(21, 243)
        Me.MachineCommandsGroupBox.Name = "GroupBoxCommand"
        Me.MachineCommandsGroupBox.Size = New System.Drawing.Size(667, 185)
        Me.MachineCommandsGroupBox.TabIndex = 25
        Me.MachineCommandsGroupBox.TabStop = False
        Me.MachineCommandsGroupBox.Text = "Machine Commands"
        '
        'WarningLabel
        '
        Me.WarningLabel.ForeColor = System.Drawing.Color.Red
        Me.WarningLabel.Location = New System.Drawing.Point(25, 141)
        Me.WarningLabel.Name = "Label12"
        Me.WarningLabel.Size = New System.Drawing.Size(610, 30)
        Me.WarningLabel.TabIndex = 15
        Me.WarningLabel.Text = "Warning : Please do not use these commands if you are not aware about their inten" & _
    "ded purpose which may results in operation disruption, data corruption, device f" & _
    "ailure or data loss."
        '
        'AcUnlockButton
        '
        Me.AcUnlockButton.Location = New System.Drawing.Point(493, 29)
        Me.AcUnlockButton.Name = "btnacunlock"
        Me.AcUnlockButton.Size = New System.Drawing.Size(149, 45)
        Me.AcUnlockButton.TabIndex = 5
        Me.AcUnlockButton.Text = "AC Unlock Door"
        Me.AcUnlockButton.UseVisualStyleBackColor = True
        '
        'ClearLogsButton
        '
        Me.ClearLogsButton.Location = New System.Drawing.Point(337, 81)
        Me.ClearLogsButton.Name = "btncleardevicedata"
        Me.ClearLogsButton.Size = New System.Drawing.Size(305, 45)
        Me.ClearLogsButton.TabIndex = 4
        Me.ClearLogsButton.Text = "Clear Device Logs"
        Me.ClearLogsButton.UseVisualStyleBackColor = True
        '
        'DownloadAttendanceButton
        '
        Me.DownloadAttendanceButton.Location = New System.Drawing.Point(25, 81)
        Me.DownloadAttendanceButton.Name = "btnsyncatt"
        Me.DownloadAttendanceButton.Size = New System.Drawing.Size(305, 45)
        Me.DownloadAttendanceButton.TabIndex = 3
        Me.DownloadAttendanceButton.Text = "Download Attendance Data"
        Me.DownloadAttendanceButton.UseVisualStyleBackColor = True
        '
        'SyncTimeButton
        '
        Me.SyncTimeButton.Location = New System.Drawing.Point(181, 29)
        Me.SyncTimeButton.Name = "btnsynctime"
        Me.SyncTimeButton.Size = New System.Drawing.Size(149, 45)
        Me.SyncTimeButton.TabIndex = 2
        Me.SyncTimeButton.Text = "Sync Device Time"
        Me.SyncTimeButton.UseVisualStyleBackColor = True
        '
        'RestartButton
        '
        Me.RestartButton.Location = New System.Drawing.Point(337, 29)
        Me.RestartButton.Name = "btnrestart"
        Me.RestartButton.Size = New System.Drawing.Size(149, 45)
        Me.RestartButton.TabIndex = 1
        Me.RestartButton.Text = "Restart Device"
        Me.RestartButton.UseVisualStyleBackColor = True
        '
        'PowerOffButton
        '
        Me.PowerOffButton.Location = New System.Drawing.Point(25, 29)
        Me.PowerOffButton.Name = "btnoff"
        Me.PowerOffButton.Size = New System.Drawing.Size(149, 45)
        Me.PowerOffButton.TabIndex = 0
        Me.PowerOffButton.Text = "Power Off Device"
        Me.PowerOffButton.UseVisualStyleBackColor = True
        '
        'DeviceInfoGroupBox
        '
        Me.DeviceInfoGroupBox.Controls.Add(Me.UserCapacityLabel)
        Me.DeviceInfoGroupBox.Controls.Add(Me.UserCapacityCaptionLabel)
        Me.DeviceInfoGroupBox.Controls.Add(Me.RegisteredUsersLabel)
        Me.DeviceInfoGroupBox.Controls.Add(Me.RegisteredUsersCaptionLabel)
        Me.DeviceInfoGroupBox.Controls.Add(Me.SupportAcLabel)
        Me.DeviceInfoGroupBox.Controls.Add(Me.SupportAcCaptionLabel)
        Me.DeviceInfoGroupBox.Controls.Add(Me.FirmwareLabel)
        Me.DeviceInfoGroupBox.Controls.Add(Me.ModelLabel)
        Me.DeviceInfoGroupBox.Controls.Add(Me.SerialLabel)
        Me.DeviceInfoGroupBox.Controls.Add(Me.SerialCaptionLabel)
        Me.DeviceInfoGroupBox.Controls.Add(Me.ModelCaptionLabel)
        Me.DeviceInfoGroupBox.Controls.Add(Me.FirmwareCaptionLabel)
        Me.DeviceInfoGroupBox.Enabled = False
        Me.DeviceInfoGroupBox.Location = New System.Drawing.Point(21, 98)
        Me.DeviceInfoGroupBox.Name = "GroupBoxInfo"
        Me.DeviceInfoGroupBox.Size = New System.Drawing.Size(667, 139)
        Me.DeviceInfoGroupBox.TabIndex = 24
        Me.DeviceInfoGroupBox.TabStop = False
        Me.DeviceInfoGroupBox.Text = "Connected Machine Information"
        '
        'UserCapacityLabel
        '
        Me.UserCapacityLabel.AutoSize = True
        Me.UserCapacityLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserCapacityLabel.Location = New System.Drawing.Point(557, 102)
        Me.UserCapacityLabel.Name = "lblusercapacity"
        Me.UserCapacityLabel.Size = New System.Drawing.Size(79, 15)
        Me.UserCapacityLabel.TabIndex = 14
        Me.UserCapacityLabel.Text = "Not Available"
        '
        'UserCapacityCaptionLabel
        '
        Me.UserCapacityCaptionLabel.AutoSize = True
        Me.UserCapacityCaptionLabel.Location = New System.Drawing.Point(459, 102)
        Me.UserCapacityCaptionLabel.Name = "Label15"
        Me.UserCapacityCaptionLabel.Size = New System.Drawing.Size(79, 15)
        Me.UserCapacityCaptionLabel.TabIndex = 13
        Me.UserCapacityCaptionLabel.Text = "User Capacity"
        '
        'RegisteredUsersLabel
        '
        Me.RegisteredUsersLabel.AutoSize = True
        Me.RegisteredUsersLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegisteredUsersLabel.Location = New System.Drawing.Point(557, 68)
        Me.RegisteredUsersLabel.Name = "lblregdusers"
        Me.RegisteredUsersLabel.Size = New System.Drawing.Size(79, 15)
        Me.RegisteredUsersLabel.TabIndex = 12
        Me.RegisteredUsersLabel.Text = "Not Available"
        '
        'RegisteredUsersCaptionLabel
        '
        Me.RegisteredUsersCaptionLabel.AutoSize = True
        Me.RegisteredUsersCaptionLabel.Location = New System.Drawing.Point(459, 68)
        Me.RegisteredUsersCaptionLabel.Name = "Label13"
        Me.RegisteredUsersCaptionLabel.Size = New System.Drawing.Size(68, 15)
        Me.RegisteredUsersCaptionLabel.TabIndex = 11
        Me.RegisteredUsersCaptionLabel.Text = "Regd. Users"
        '
        'SupportAcLabel
        '
        Me.SupportAcLabel.AutoSize = True
        Me.SupportAcLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupportAcLabel.Location = New System.Drawing.Point(557, 33)
        Me.SupportAcLabel.Name = "lblsupportac"
        Me.SupportAcLabel.Size = New System.Drawing.Size(79, 15)
        Me.SupportAcLabel.TabIndex = 10
        Me.SupportAcLabel.Text = "Not Available"
        '
        'SupportAcCaptionLabel
        '
        Me.SupportAcCaptionLabel.AutoSize = True
        Me.SupportAcCaptionLabel.Location = New System.Drawing.Point(459, 33)
        Me.SupportAcCaptionLabel.Name = "Label11"
        Me.SupportAcCaptionLabel.Size = New System.Drawing.Size(68, 15)
        Me.SupportAcCaptionLabel.TabIndex = 9
        Me.SupportAcCaptionLabel.Text = "Support AC"
        '
        'FirmwareLabel
        '
        Me.FirmwareLabel.AutoSize = True
        Me.FirmwareLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirmwareLabel.Location = New System.Drawing.Point(141, 102)
        Me.FirmwareLabel.Name = "lblfirmware"
        Me.FirmwareLabel.Size = New System.Drawing.Size(79, 15)
        Me.FirmwareLabel.TabIndex = 8
        Me.FirmwareLabel.Text = "Not Available"
        '
        'ModelLabel
        '
        Me.ModelLabel.AutoSize = True
        Me.ModelLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModelLabel.Location = New System.Drawing.Point(141, 68)
        Me.ModelLabel.Name = "lblmodelno"
        Me.ModelLabel.Size = New System.Drawing.Size(79, 15)
        Me.ModelLabel.TabIndex = 7
        Me.ModelLabel.Text = "Not Available"
        '
        'SerialLabel
        '
        Me.SerialLabel.AutoSize = True
        Me.SerialLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerialLabel.Location = New System.Drawing.Point(141, 33)
        Me.SerialLabel.Name = "lblserialno"
        Me.SerialLabel.Size = New System.Drawing.Size(79, 15)
        Me.SerialLabel.TabIndex = 6
        Me.SerialLabel.Text = "Not Available"
        '
        'SerialCaptionLabel
        '
        Me.SerialCaptionLabel.AutoSize = True
        Me.SerialCaptionLabel.Location = New System.Drawing.Point(25, 33)
        Me.SerialCaptionLabel.Name = "Label7"
        Me.SerialCaptionLabel.Size = New System.Drawing.Size(57, 15)
        Me.SerialCaptionLabel.TabIndex = 4
        Me.SerialCaptionLabel.Text = "Serial No."
        '
        'ModelCaptionLabel
        '
        Me.ModelCaptionLabel.AutoSize = True
        Me.ModelCaptionLabel.Location = New System.Drawing.Point(25, 68)
        Me.ModelCaptionLabel.Name = "Label6"
        Me.ModelCaptionLabel.Size = New System.Drawing.Size(63, 15)
        Me.ModelCaptionLabel.TabIndex = 2
        Me.ModelCaptionLabel.Text = "Model No."
        '
        'FirmwareCaptionLabel
        '
        Me.FirmwareCaptionLabel.AutoSize = True
        Me.FirmwareCaptionLabel.Location = New System.Drawing.Point(25, 102)
        Me.FirmwareCaptionLabel.Name = "Label10"
        Me.FirmwareCaptionLabel.Size = New System.Drawing.Size(97, 15)
        Me.FirmwareCaptionLabel.TabIndex = 1
        Me.FirmwareCaptionLabel.Text = "Firmware Version"
        '
        'DeviceSetupPanel
        '
        Me.DeviceSetupPanel.Controls.Add(Me.SaveGroupBox)
        Me.DeviceSetupPanel.Controls.Add(Me.ConnectionInfoGroupBox)
        Me.DeviceSetupPanel.Location = New System.Drawing.Point(0, 3)
        Me.DeviceSetupPanel.Name = "PanelDeviceSetup"
        Me.DeviceSetupPanel.Size = New System.Drawing.Size(728, 260)
        Me.DeviceSetupPanel.TabIndex = 2
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(626, 411)
        Me.SaveGroupBox.Name = "GroupBox3"
        Me.SaveGroupBox.Size = New System.Drawing.Size(93, 60)
        Me.SaveGroupBox.TabIndex = 5
        Me.SaveGroupBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = CType(ImageResources.IconSave24, System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveButton.Name = "btnsavesetup"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ConnectionInfoGroupBox
        '
        Me.ConnectionInfoGroupBox.Controls.Add(Me.PortExampleLabel)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.IpExampleLabel)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.RecordTimingsComboBox)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.RecordTimingsLabel)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.ActiveCheckBox)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.ActiveLabel)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.PortErrorIcon)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.IpErrorIcon)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.PortRequiredMark)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.IpRequiredMark)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.ManualRadioButton)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.AutoRadioButton)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.ConnectionTypeLabel)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.PortTextBox)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.PortLabel)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.IpTextBox)
        Me.ConnectionInfoGroupBox.Controls.Add(Me.IpLabel)
        Me.ConnectionInfoGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConnectionInfoGroupBox.Location = New System.Drawing.Point(13, 9)
        Me.ConnectionInfoGroupBox.Name = "GroupBox1"
        Me.ConnectionInfoGroupBox.Size = New System.Drawing.Size(706, 220)
        Me.ConnectionInfoGroupBox.TabIndex = 4
        Me.ConnectionInfoGroupBox.TabStop = False
        Me.ConnectionInfoGroupBox.Text = "Device Connection Information"
        '
        'PortExampleLabel
        '
        Me.PortExampleLabel.AutoSize = True
        Me.PortExampleLabel.ForeColor = System.Drawing.Color.Gray
        Me.PortExampleLabel.Location = New System.Drawing.Point(425, 114)
        Me.PortExampleLabel.Name = "Label16"
        Me.PortExampleLabel.Size = New System.Drawing.Size(109, 15)
        Me.PortExampleLabel.TabIndex = 69
        Me.PortExampleLabel.Text = "Port Example : 4370"
        '
        'IpExampleLabel
        '
        Me.IpExampleLabel.AutoSize = True
        Me.IpExampleLabel.ForeColor = System.Drawing.Color.Gray
        Me.IpExampleLabel.Location = New System.Drawing.Point(425, 40)
        Me.IpExampleLabel.Name = "Label17"
        Me.IpExampleLabel.Size = New System.Drawing.Size(130, 15)
        Me.IpExampleLabel.TabIndex = 68
        Me.IpExampleLabel.Text = "IP Example : 192.168.1.1"
        '
        'RecordTimingsComboBox
        '
        Me.RecordTimingsComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RecordTimingsComboBox.FormattingEnabled = True
        Me.RecordTimingsComboBox.Items.AddRange(New Object() {"ENTRY", "EXIT", "ENTRY-EXIT"})
        Me.RecordTimingsComboBox.Location = New System.Drawing.Point(147, 150)
        Me.RecordTimingsComboBox.Name = "cmbrecordtimings"
        Me.RecordTimingsComboBox.Size = New System.Drawing.Size(196, 23)
        Me.RecordTimingsComboBox.TabIndex = 65
        '
        'RecordTimingsLabel
        '
        Me.RecordTimingsLabel.AutoSize = True
        Me.RecordTimingsLabel.Location = New System.Drawing.Point(31, 153)
        Me.RecordTimingsLabel.Name = "Label14"
        Me.RecordTimingsLabel.Size = New System.Drawing.Size(90, 15)
        Me.RecordTimingsLabel.TabIndex = 64
        Me.RecordTimingsLabel.Text = "Record Timings"
        '
        'ActiveCheckBox
        '
        Me.ActiveCheckBox.AutoSize = True
        Me.ActiveCheckBox.Location = New System.Drawing.Point(147, 194)
        Me.ActiveCheckBox.Name = "chkactive"
        Me.ActiveCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.ActiveCheckBox.TabIndex = 4
        Me.ActiveCheckBox.UseVisualStyleBackColor = True
        '
        'ActiveLabel
        '
        Me.ActiveLabel.AutoSize = True
        Me.ActiveLabel.Location = New System.Drawing.Point(31, 193)
        Me.ActiveLabel.Name = "Label5"
        Me.ActiveLabel.Size = New System.Drawing.Size(40, 15)
        Me.ActiveLabel.TabIndex = 63
        Me.ActiveLabel.Text = "Active"
        '
        'PortErrorIcon
        '
        Me.PortErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.PortErrorIcon.Location = New System.Drawing.Point(349, 110)
        Me.PortErrorIcon.Name = "ErrorPort"
        Me.PortErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PortErrorIcon.TabIndex = 60
        Me.PortErrorIcon.TabStop = False
        Me.PortErrorIcon.Visible = False
        '
        'IpErrorIcon
        '
        Me.IpErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.IpErrorIcon.Location = New System.Drawing.Point(349, 35)
        Me.IpErrorIcon.Name = "ErrorIP"
        Me.IpErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.IpErrorIcon.TabIndex = 59
        Me.IpErrorIcon.TabStop = False
        Me.IpErrorIcon.Visible = False
        '
        'PortRequiredMark
        '
        Me.PortRequiredMark.AutoSize = True
        Me.PortRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PortRequiredMark.Location = New System.Drawing.Point(105, 112)
        Me.PortRequiredMark.Name = "Label9"
        Me.PortRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PortRequiredMark.TabIndex = 58
        Me.PortRequiredMark.Text = "*"
        '
        'IpRequiredMark
        '
        Me.IpRequiredMark.AutoSize = True
        Me.IpRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IpRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.IpRequiredMark.Location = New System.Drawing.Point(89, 37)
        Me.IpRequiredMark.Name = "Label8"
        Me.IpRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.IpRequiredMark.TabIndex = 57
        Me.IpRequiredMark.Text = "*"
        '
        'ManualRadioButton
        '
        Me.ManualRadioButton.AutoSize = True
        Me.ManualRadioButton.Location = New System.Drawing.Point(204, 75)
        Me.ManualRadioButton.Name = "rbmanual"
        Me.ManualRadioButton.Size = New System.Drawing.Size(65, 19)
        Me.ManualRadioButton.TabIndex = 54
        Me.ManualRadioButton.TabStop = True
        Me.ManualRadioButton.Text = "Manual"
        Me.ManualRadioButton.UseVisualStyleBackColor = True
        '
        'AutoRadioButton
        '
        Me.AutoRadioButton.AutoSize = True
        Me.AutoRadioButton.Checked = True
        Me.AutoRadioButton.Location = New System.Drawing.Point(147, 76)
        Me.AutoRadioButton.Name = "rbauto"
        Me.AutoRadioButton.Size = New System.Drawing.Size(51, 19)
        Me.AutoRadioButton.TabIndex = 1
        Me.AutoRadioButton.TabStop = True
        Me.AutoRadioButton.Text = "Auto"
        Me.AutoRadioButton.UseVisualStyleBackColor = True
        '
        'ConnectionTypeLabel
        '
        Me.ConnectionTypeLabel.AutoSize = True
        Me.ConnectionTypeLabel.Location = New System.Drawing.Point(31, 77)
        Me.ConnectionTypeLabel.Name = "Label3"
        Me.ConnectionTypeLabel.Size = New System.Drawing.Size(97, 15)
        Me.ConnectionTypeLabel.TabIndex = 52
        Me.ConnectionTypeLabel.Text = "Connection Type"
        '
        'PortTextBox
        '
        Me.PortTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PortTextBox.Location = New System.Drawing.Point(147, 111)
        Me.PortTextBox.MaxLength = 10
        Me.PortTextBox.Name = "txtport"
        Me.PortTextBox.Size = New System.Drawing.Size(196, 23)
        Me.PortTextBox.TabIndex = 2
        '
        'PortLabel
        '
        Me.PortLabel.AutoSize = True
        Me.PortLabel.Location = New System.Drawing.Point(31, 114)
        Me.PortLabel.Name = "Label2"
        Me.PortLabel.Size = New System.Drawing.Size(78, 15)
        Me.PortLabel.TabIndex = 50
        Me.PortLabel.Text = "Machine Port"
        '
        'IpTextBox
        '
        Me.IpTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.IpTextBox.Location = New System.Drawing.Point(147, 36)
        Me.IpTextBox.MaxLength = 50
        Me.IpTextBox.Name = "txtip"
        Me.IpTextBox.Size = New System.Drawing.Size(196, 23)
        Me.IpTextBox.TabIndex = 0
        '
        'IpLabel
        '
        Me.IpLabel.AutoSize = True
        Me.IpLabel.Location = New System.Drawing.Point(31, 40)
        Me.IpLabel.Name = "Label1"
        Me.IpLabel.Size = New System.Drawing.Size(62, 15)
        Me.IpLabel.TabIndex = 49
        Me.IpLabel.Text = "IP Address"
        '
        'UsersMenuItem
        '
        Me.UsersMenuItem.AutoSize = False
        Me.UsersMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.UsersMenuItem.ForeColor = System.Drawing.Color.White
        Me.UsersMenuItem.Name = "UsersToolStripMenuItem"
        Me.UsersMenuItem.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.UsersMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.UsersMenuItem.Text = "Device Users"
        Me.UsersMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DeviceSetupMenuItem
        '
        Me.DeviceSetupMenuItem.AutoSize = False
        Me.DeviceSetupMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DeviceSetupMenuItem.ForeColor = System.Drawing.Color.White
        Me.DeviceSetupMenuItem.Name = "DeviceSetupToolStripMenuItem"
        Me.DeviceSetupMenuItem.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.DeviceSetupMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.DeviceSetupMenuItem.Text = "Device Setup"
        Me.DeviceSetupMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeviceSetupMenuItem, Me.CommandCenterMenuItem, Me.UsersMenuItem})
        Me.MainMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MenuStrip1"
        Me.MainMenu.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MainMenu.Size = New System.Drawing.Size(150, 109)
        Me.MainMenu.TabIndex = 0
        Me.MainMenu.Text = "MenuStrip1"
        '
        'CommandCenterMenuItem
        '
        Me.CommandCenterMenuItem.AutoSize = False
        Me.CommandCenterMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CommandCenterMenuItem.ForeColor = System.Drawing.Color.White
        Me.CommandCenterMenuItem.Name = "CommandCenterToolStripMenuItem"
        Me.CommandCenterMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.CommandCenterMenuItem.Text = "Command Center"
        Me.CommandCenterMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SidePanel
        '
        Me.SidePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.SidePanel.Controls.Add(Me.MainMenu)
        Me.SidePanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SidePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SidePanel.Location = New System.Drawing.Point(0, 0)
        Me.SidePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SidePanel.Name = "Panel1"
        Me.SidePanel.Size = New System.Drawing.Size(150, 486)
        Me.SidePanel.TabIndex = 0
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 2
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.RootLayout.Controls.Add(Me.SidePanel, 0, 0)
        Me.RootLayout.Controls.Add(Me.ContentPanel, 1, 0)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(0, 0)
        Me.RootLayout.Name = "TableLayoutPanel1"
        Me.RootLayout.RowCount = 1
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 486.0!))
        Me.RootLayout.Size = New System.Drawing.Size(884, 486)
        Me.RootLayout.TabIndex = 4
        '
        'LogsWorker
        '
        '
        'DeviceManagementForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(884, 486)
        Me.Controls.Add(Me.RootLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbiometricmanager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Biometric Management"
        Me.ContentPanel.ResumeLayout(False)
        Me.UsersPanel.ResumeLayout(False)
        Me.UsersGroupBox.ResumeLayout(False)
        Me.UsersDataGroupBox.ResumeLayout(False)
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsersGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CommandPanel.ResumeLayout(False)
        Me.CommandGroupBox.ResumeLayout(False)
        Me.MachineCommandsGroupBox.ResumeLayout(False)
        Me.DeviceInfoGroupBox.ResumeLayout(False)
        Me.DeviceInfoGroupBox.PerformLayout()
        Me.DeviceSetupPanel.ResumeLayout(False)
        Me.SaveGroupBox.ResumeLayout(False)
        Me.ConnectionInfoGroupBox.ResumeLayout(False)
        Me.ConnectionInfoGroupBox.PerformLayout()
        CType(Me.PortErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IpErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.SidePanel.ResumeLayout(False)
        Me.SidePanel.PerformLayout()
        Me.RootLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UserRightsWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents UsersMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeviceSetupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents SidePanel As System.Windows.Forms.Panel
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LogsWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents CommandCenterMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeviceSetupPanel As System.Windows.Forms.Panel
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ConnectionInfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PortErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents IpErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PortRequiredMark As System.Windows.Forms.Label
    Friend WithEvents IpRequiredMark As System.Windows.Forms.Label
    Friend WithEvents PortTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PortLabel As System.Windows.Forms.Label
    Friend WithEvents IpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IpLabel As System.Windows.Forms.Label
    Friend WithEvents ManualRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents AutoRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ConnectionTypeLabel As System.Windows.Forms.Label
    Friend WithEvents ActiveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ActiveLabel As System.Windows.Forms.Label
    Friend WithEvents CommandPanel As System.Windows.Forms.Panel
    Friend WithEvents CommandGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ConnectButton As System.Windows.Forms.Button
    Friend WithEvents MachineCommandsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DownloadAttendanceButton As System.Windows.Forms.Button
    Friend WithEvents SyncTimeButton As System.Windows.Forms.Button
    Friend WithEvents RestartButton As System.Windows.Forms.Button
    Friend WithEvents PowerOffButton As System.Windows.Forms.Button
    Friend WithEvents DeviceInfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents FirmwareLabel As System.Windows.Forms.Label
    Friend WithEvents ModelLabel As System.Windows.Forms.Label
    Friend WithEvents SerialLabel As System.Windows.Forms.Label
    Friend WithEvents SerialCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ModelCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents FirmwareCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ClearLogsButton As System.Windows.Forms.Button
    Friend WithEvents SupportAcCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SupportAcLabel As System.Windows.Forms.Label
    Friend WithEvents AcUnlockButton As System.Windows.Forms.Button
    Friend WithEvents RegisteredUsersLabel As System.Windows.Forms.Label
    Friend WithEvents RegisteredUsersCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents UserCapacityCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents UserCapacityLabel As System.Windows.Forms.Label
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents UsersPanel As System.Windows.Forms.Panel
    Friend WithEvents UsersGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents GetUsersButton As System.Windows.Forms.Button
    Friend WithEvents UsersDataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents UsersGrid As System.Windows.Forms.DataGridView
    Friend WithEvents UserIdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrivilegeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EnabledColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecordTimingsLabel As System.Windows.Forms.Label
    Friend WithEvents RecordTimingsComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents IpExampleLabel As System.Windows.Forms.Label
    Friend WithEvents PortExampleLabel As System.Windows.Forms.Label
End Class
