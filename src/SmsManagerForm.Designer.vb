<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsManagerForm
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
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SmsManagerForm))
        Me.SmsQueueWorker = New System.ComponentModel.BackgroundWorker()
        Me.QueuePanel = New System.Windows.Forms.Panel()
        Me.QueueGroupBox = New System.Windows.Forms.GroupBox()
        Me.NoSmsQueuePicture = New System.Windows.Forms.PictureBox()
        Me.QueueGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MobileNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessageColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceCheckPanel = New System.Windows.Forms.Panel()
        Me.BalanceCheckGroup = New System.Windows.Forms.GroupBox()
        Me.UpdateBalanceLink = New System.Windows.Forms.LinkLabel()
        Me.LastSmsUpdateLabel = New System.Windows.Forms.Label()
        Me.SmsBalanceLabel = New System.Windows.Forms.Label()
        Me.GatewayPanel = New System.Windows.Forms.Panel()
        Me.SaveGatewayGroup = New System.Windows.Forms.GroupBox()
        Me.SaveSmsButton = New System.Windows.Forms.Button()
        Me.GatewayDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.GatewayNoteLabel = New System.Windows.Forms.Label()
        Me.DownloadLink = New System.Windows.Forms.LinkLabel()
        Me.QueueAllowedCheck = New System.Windows.Forms.CheckBox()
        Me.QueueAllowedLabel = New System.Windows.Forms.Label()
        Me.SmsServerEnabledLabel = New System.Windows.Forms.Label()
        Me.SmsEnabledCheck = New System.Windows.Forms.CheckBox()
        Me.BalanceApiMarkLabel = New System.Windows.Forms.Label()
        Me.SmsApiMarkLabel = New System.Windows.Forms.Label()
        Me.BalanceApiErrorPicture = New System.Windows.Forms.PictureBox()
        Me.SmsApiErrorPicture = New System.Windows.Forms.PictureBox()
        Me.BalanceApiText = New System.Windows.Forms.TextBox()
        Me.BalanceApiLabel = New System.Windows.Forms.Label()
        Me.SmsApiText = New System.Windows.Forms.TextBox()
        Me.SmsApiLabel = New System.Windows.Forms.Label()
        Me.SendSmsWorker = New System.ComponentModel.BackgroundWorker()
        Me.TemplatesGroup = New System.Windows.Forms.GroupBox()
        Me.DltTemplateIdText = New System.Windows.Forms.TextBox()
        Me.DltTemplateIdLabel = New System.Windows.Forms.Label()
        Me.AutoSendCheck = New System.Windows.Forms.CheckBox()
        Me.AutoSendLabel = New System.Windows.Forms.Label()
        Me.TemplateErrorPicture = New System.Windows.Forms.PictureBox()
        Me.SamplePreviewLabel = New System.Windows.Forms.Label()
        Me.SampleCaptionLabel = New System.Windows.Forms.Label()
        Me.MessageTemplateText = New System.Windows.Forms.TextBox()
        Me.MessageTemplateLabel = New System.Windows.Forms.Label()
        Me.TemplateTypeCombo = New System.Windows.Forms.ComboBox()
        Me.SelectEventLabel = New System.Windows.Forms.Label()
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.SidebarPanel = New System.Windows.Forms.Panel()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.GatewayMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalanceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmsQueueMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SentSmsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TemplatesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.TemplatesPanel = New System.Windows.Forms.Panel()
        Me.TemplatesNotePanel = New System.Windows.Forms.Panel()
        Me.TemplatesNoteLabel = New System.Windows.Forms.Label()
        Me.SaveTemplatesGroup = New System.Windows.Forms.GroupBox()
        Me.SaveTemplatesButton = New System.Windows.Forms.Button()
        Me.SentSmsPanel = New System.Windows.Forms.Panel()
        Me.SentSmsGroup = New System.Windows.Forms.GroupBox()
        Me.SentSearchButton = New System.Windows.Forms.Button()
        Me.SentToPicker = New System.Windows.Forms.DateTimePicker()
        Me.SentToLabel = New System.Windows.Forms.Label()
        Me.SentFromPicker = New System.Windows.Forms.DateTimePicker()
        Me.SentFromLabel = New System.Windows.Forms.Label()
        Me.NoSentSmsPicture = New System.Windows.Forms.PictureBox()
        Me.SentGrid = New System.Windows.Forms.DataGridView()
        Me.SentSerialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentMobileColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentMessageColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KeywordNoteLabel = New System.Windows.Forms.Label()
        Me.QueuePanel.SuspendLayout()
        Me.QueueGroupBox.SuspendLayout()
        CType(Me.NoSmsQueuePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QueueGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BalanceCheckPanel.SuspendLayout()
        Me.BalanceCheckGroup.SuspendLayout()
        Me.GatewayPanel.SuspendLayout()
        Me.SaveGatewayGroup.SuspendLayout()
        Me.GatewayDetailsGroup.SuspendLayout()
        CType(Me.BalanceApiErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmsApiErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TemplatesGroup.SuspendLayout()
        CType(Me.TemplateErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayoutPanel.SuspendLayout()
        Me.SidebarPanel.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.TemplatesPanel.SuspendLayout()
        Me.TemplatesNotePanel.SuspendLayout()
        Me.SaveTemplatesGroup.SuspendLayout()
        Me.SentSmsPanel.SuspendLayout()
        Me.SentSmsGroup.SuspendLayout()
        CType(Me.NoSentSmsPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SentGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'QueuePanel
        '
        Me.QueuePanel.Controls.Add(Me.QueueGroupBox)
        Me.QueuePanel.Location = New System.Drawing.Point(1, 354)
        Me.QueuePanel.Name = "PanelQueue"
        Me.QueuePanel.Size = New System.Drawing.Size(728, 274)
        Me.QueuePanel.TabIndex = 4
        '
        'QueueGroupBox
        '
        Me.QueueGroupBox.Controls.Add(Me.NoSmsQueuePicture)
        Me.QueueGroupBox.Controls.Add(Me.QueueGrid)
        Me.QueueGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QueueGroupBox.Location = New System.Drawing.Point(13, 9)
        Me.QueueGroupBox.Name = "GroupBox2"
        Me.QueueGroupBox.Size = New System.Drawing.Size(706, 461)
        Me.QueueGroupBox.TabIndex = 4
        Me.QueueGroupBox.TabStop = False
        Me.QueueGroupBox.Text = "SMS Queue"
        '
        'NoSmsQueuePicture
        '
        Me.NoSmsQueuePicture.Image = ImageResources.IconNoResult
        Me.NoSmsQueuePicture.Location = New System.Drawing.Point(265, 175)
        Me.NoSmsQueuePicture.Name = "PictureBoxNoSMSQueue"
        Me.NoSmsQueuePicture.Size = New System.Drawing.Size(176, 110)
        Me.NoSmsQueuePicture.TabIndex = 120
        Me.NoSmsQueuePicture.TabStop = False
        Me.NoSmsQueuePicture.Visible = False
        '
        'QueueGrid
        '
        Me.QueueGrid.AllowUserToAddRows = False
        Me.QueueGrid.AllowUserToDeleteRows = False
        Me.QueueGrid.AllowUserToResizeColumns = False
        Me.QueueGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.QueueGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle37
        Me.QueueGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.QueueGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QueueGrid.CausesValidation = False
        Me.QueueGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle38.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QueueGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.QueueGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.QueueGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.MobileNoColumn, Me.MessageColumn})
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.QueueGrid.DefaultCellStyle = DataGridViewCellStyle39
        Me.QueueGrid.EnableHeadersVisualStyles = False
        Me.QueueGrid.Location = New System.Drawing.Point(6, 21)
        Me.QueueGrid.MultiSelect = False
        Me.QueueGrid.Name = "DataGridViewQueue"
        Me.QueueGrid.ReadOnly = True
        Me.QueueGrid.RowHeadersVisible = False
        Me.QueueGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.QueueGrid.ShowCellErrors = False
        Me.QueueGrid.ShowCellToolTips = False
        Me.QueueGrid.ShowEditingIcon = False
        Me.QueueGrid.ShowRowErrors = False
        Me.QueueGrid.Size = New System.Drawing.Size(694, 434)
        Me.QueueGrid.TabIndex = 3
        Me.QueueGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 75
        '
        'MobileNoColumn
        '
        Me.MobileNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MobileNoColumn.DataPropertyName = "MobileNo"
        Me.MobileNoColumn.HeaderText = "Mobile No"
        Me.MobileNoColumn.Name = "Type"
        Me.MobileNoColumn.ReadOnly = True
        '
        'MessageColumn
        '
        Me.MessageColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MessageColumn.DataPropertyName = "Msg"
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MessageColumn.DefaultCellStyle = DataGridViewCellStyle40
        Me.MessageColumn.HeaderText = "Message"
        Me.MessageColumn.Name = "Message"
        Me.MessageColumn.ReadOnly = True
        Me.MessageColumn.Width = 518
        '
        'BalanceCheckPanel
        '
        Me.BalanceCheckPanel.Controls.Add(Me.BalanceCheckGroup)
        Me.BalanceCheckPanel.Location = New System.Drawing.Point(1, 166)
        Me.BalanceCheckPanel.Name = "PanelBalanceCheck"
        Me.BalanceCheckPanel.Size = New System.Drawing.Size(728, 275)
        Me.BalanceCheckPanel.TabIndex = 3
        '
        'BalanceCheckGroup
        '
        Me.BalanceCheckGroup.Controls.Add(Me.UpdateBalanceLink)
        Me.BalanceCheckGroup.Controls.Add(Me.LastSmsUpdateLabel)
        Me.BalanceCheckGroup.Controls.Add(Me.SmsBalanceLabel)
        Me.BalanceCheckGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BalanceCheckGroup.Location = New System.Drawing.Point(13, 9)
        Me.BalanceCheckGroup.Name = "GroupBox4"
        Me.BalanceCheckGroup.Size = New System.Drawing.Size(706, 244)
        Me.BalanceCheckGroup.TabIndex = 4
        Me.BalanceCheckGroup.TabStop = False
        Me.BalanceCheckGroup.Text = "Balance Check"
        '
        'UpdateBalanceLink
        '
        Me.UpdateBalanceLink.AutoSize = True
        Me.UpdateBalanceLink.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.UpdateBalanceLink.Location = New System.Drawing.Point(285, 202)
        Me.UpdateBalanceLink.Name = "lnkupdatebalance"
        Me.UpdateBalanceLink.Size = New System.Drawing.Size(99, 17)
        Me.UpdateBalanceLink.TabIndex = 2
        Me.UpdateBalanceLink.TabStop = True
        Me.UpdateBalanceLink.Text = "Update Balance"
        Me.UpdateBalanceLink.Visible = False
        '
        'LastSmsUpdateLabel
        '
        Me.LastSmsUpdateLabel.ForeColor = System.Drawing.Color.Gray
        Me.LastSmsUpdateLabel.Location = New System.Drawing.Point(22, 146)
        Me.LastSmsUpdateLabel.Name = "lbllastsmsupdate"
        Me.LastSmsUpdateLabel.Size = New System.Drawing.Size(676, 15)
        Me.LastSmsUpdateLabel.TabIndex = 1
        Me.LastSmsUpdateLabel.Text = "SMS Balance API Not Active"
        Me.LastSmsUpdateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SmsBalanceLabel
        '
        Me.SmsBalanceLabel.Font = New System.Drawing.Font("Segoe UI", 30.0!)
        Me.SmsBalanceLabel.Location = New System.Drawing.Point(13, 80)
        Me.SmsBalanceLabel.Name = "lblsmsbalance"
        Me.SmsBalanceLabel.Size = New System.Drawing.Size(685, 54)
        Me.SmsBalanceLabel.TabIndex = 0
        Me.SmsBalanceLabel.Text = "0"
        Me.SmsBalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GatewayPanel
        '
        Me.GatewayPanel.Controls.Add(Me.SaveGatewayGroup)
        Me.GatewayPanel.Controls.Add(Me.GatewayDetailsGroup)
        Me.GatewayPanel.Location = New System.Drawing.Point(8, 8)
        Me.GatewayPanel.Name = "PanelGateway"
        Me.GatewayPanel.Size = New System.Drawing.Size(728, 269)
        Me.GatewayPanel.TabIndex = 2
        '
        'SaveGatewayGroup
        '
        Me.SaveGatewayGroup.Controls.Add(Me.SaveSmsButton)
        Me.SaveGatewayGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGatewayGroup.Location = New System.Drawing.Point(626, 411)
        Me.SaveGatewayGroup.Name = "GroupBox3"
        Me.SaveGatewayGroup.Size = New System.Drawing.Size(93, 60)
        Me.SaveGatewayGroup.TabIndex = 5
        Me.SaveGatewayGroup.TabStop = False
        '
        'SaveSmsButton
        '
        Me.SaveSmsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveSmsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveSmsButton.FlatAppearance.BorderSize = 0
        Me.SaveSmsButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveSmsButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveSmsButton.ForeColor = System.Drawing.Color.White
        Me.SaveSmsButton.Image = ImageResources.IconSave24
        Me.SaveSmsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveSmsButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveSmsButton.Name = "btnsmssave"
        Me.SaveSmsButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveSmsButton.TabIndex = 4
        Me.SaveSmsButton.Text = "Save"
        Me.SaveSmsButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveSmsButton.UseVisualStyleBackColor = False
        '
        'GatewayDetailsGroup
        '
        Me.GatewayDetailsGroup.Controls.Add(Me.GatewayNoteLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.DownloadLink)
        Me.GatewayDetailsGroup.Controls.Add(Me.QueueAllowedCheck)
        Me.GatewayDetailsGroup.Controls.Add(Me.QueueAllowedLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.SmsServerEnabledLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.SmsEnabledCheck)
        Me.GatewayDetailsGroup.Controls.Add(Me.BalanceApiMarkLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.SmsApiMarkLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.BalanceApiErrorPicture)
        Me.GatewayDetailsGroup.Controls.Add(Me.SmsApiErrorPicture)
        Me.GatewayDetailsGroup.Controls.Add(Me.BalanceApiText)
        Me.GatewayDetailsGroup.Controls.Add(Me.BalanceApiLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.SmsApiText)
        Me.GatewayDetailsGroup.Controls.Add(Me.SmsApiLabel)
        Me.GatewayDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GatewayDetailsGroup.Location = New System.Drawing.Point(13, 9)
        Me.GatewayDetailsGroup.Name = "GroupBox1"
        Me.GatewayDetailsGroup.Size = New System.Drawing.Size(706, 244)
        Me.GatewayDetailsGroup.TabIndex = 4
        Me.GatewayDetailsGroup.TabStop = False
        Me.GatewayDetailsGroup.Text = "SMS Gateway Details"
        '
        'GatewayNoteLabel
        '
        Me.GatewayNoteLabel.AutoSize = True
        Me.GatewayNoteLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.GatewayNoteLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.GatewayNoteLabel.Location = New System.Drawing.Point(530, 18)
        Me.GatewayNoteLabel.Name = "Label13"
        Me.GatewayNoteLabel.Size = New System.Drawing.Size(144, 13)
        Me.GatewayNoteLabel.TabIndex = 49
        Me.GatewayNoteLabel.Text = "*only GET API is supported"
        '
        'DownloadLink
        '
        Me.DownloadLink.AutoSize = True
        Me.DownloadLink.Location = New System.Drawing.Point(497, 160)
        Me.DownloadLink.Name = "btndownload"
        Me.DownloadLink.Size = New System.Drawing.Size(175, 15)
        Me.DownloadLink.TabIndex = 48
        Me.DownloadLink.TabStop = True
        Me.DownloadLink.Text = "SMS Provider API Configuration"
        '
        'QueueAllowedCheck
        '
        Me.QueueAllowedCheck.AutoSize = True
        Me.QueueAllowedCheck.Location = New System.Drawing.Point(158, 201)
        Me.QueueAllowedCheck.Name = "chkqueallowed"
        Me.QueueAllowedCheck.Size = New System.Drawing.Size(15, 14)
        Me.QueueAllowedCheck.TabIndex = 3
        Me.QueueAllowedCheck.UseVisualStyleBackColor = True
        '
        'QueueAllowedLabel
        '
        Me.QueueAllowedLabel.AutoSize = True
        Me.QueueAllowedLabel.Location = New System.Drawing.Point(25, 200)
        Me.QueueAllowedLabel.Name = "Label4"
        Me.QueueAllowedLabel.Size = New System.Drawing.Size(99, 15)
        Me.QueueAllowedLabel.TabIndex = 47
        Me.QueueAllowedLabel.Text = "Queuing Allowed"
        '
        'SmsServerEnabledLabel
        '
        Me.SmsServerEnabledLabel.AutoSize = True
        Me.SmsServerEnabledLabel.Location = New System.Drawing.Point(25, 169)
        Me.SmsServerEnabledLabel.Name = "Label3"
        Me.SmsServerEnabledLabel.Size = New System.Drawing.Size(110, 15)
        Me.SmsServerEnabledLabel.TabIndex = 46
        Me.SmsServerEnabledLabel.Text = "SMS Server Enabled"
        '
        'SmsEnabledCheck
        '
        Me.SmsEnabledCheck.AutoSize = True
        Me.SmsEnabledCheck.Location = New System.Drawing.Point(158, 170)
        Me.SmsEnabledCheck.Name = "chksmsenabled"
        Me.SmsEnabledCheck.Size = New System.Drawing.Size(15, 14)
        Me.SmsEnabledCheck.TabIndex = 2
        Me.SmsEnabledCheck.UseVisualStyleBackColor = True
        '
        'BalanceApiMarkLabel
        '
        Me.BalanceApiMarkLabel.AutoSize = True
        Me.BalanceApiMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BalanceApiMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.BalanceApiMarkLabel.Location = New System.Drawing.Point(89, 102)
        Me.BalanceApiMarkLabel.Name = "Label7"
        Me.BalanceApiMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.BalanceApiMarkLabel.TabIndex = 44
        Me.BalanceApiMarkLabel.Text = "*"
        '
        'SmsApiMarkLabel
        '
        Me.SmsApiMarkLabel.AutoSize = True
        Me.SmsApiMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SmsApiMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.SmsApiMarkLabel.Location = New System.Drawing.Point(107, 37)
        Me.SmsApiMarkLabel.Name = "Label6"
        Me.SmsApiMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.SmsApiMarkLabel.TabIndex = 43
        Me.SmsApiMarkLabel.Text = "*"
        '
        'BalanceApiErrorPicture
        '
        Me.BalanceApiErrorPicture.Image = ImageResources.IconError24
        Me.BalanceApiErrorPicture.Location = New System.Drawing.Point(676, 102)
        Me.BalanceApiErrorPicture.Name = "ErrorBalApi"
        Me.BalanceApiErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.BalanceApiErrorPicture.TabIndex = 39
        Me.BalanceApiErrorPicture.TabStop = False
        Me.BalanceApiErrorPicture.Visible = False
        '
        'SmsApiErrorPicture
        '
        Me.SmsApiErrorPicture.Image = ImageResources.IconError24
        Me.SmsApiErrorPicture.Location = New System.Drawing.Point(676, 35)
        Me.SmsApiErrorPicture.Name = "ErrorSMSApi"
        Me.SmsApiErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.SmsApiErrorPicture.TabIndex = 38
        Me.SmsApiErrorPicture.TabStop = False
        Me.SmsApiErrorPicture.Visible = False
        '
        'BalanceApiText
        '
        Me.BalanceApiText.BackColor = System.Drawing.SystemColors.Window
        Me.BalanceApiText.Location = New System.Drawing.Point(158, 102)
        Me.BalanceApiText.MaxLength = 1000
        Me.BalanceApiText.Multiline = True
        Me.BalanceApiText.Name = "txtbalanceapi"
        Me.BalanceApiText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BalanceApiText.Size = New System.Drawing.Size(512, 50)
        Me.BalanceApiText.TabIndex = 1
        '
        'BalanceApiLabel
        '
        Me.BalanceApiLabel.AutoSize = True
        Me.BalanceApiLabel.Location = New System.Drawing.Point(25, 105)
        Me.BalanceApiLabel.Name = "Label2"
        Me.BalanceApiLabel.Size = New System.Drawing.Size(69, 15)
        Me.BalanceApiLabel.TabIndex = 4
        Me.BalanceApiLabel.Text = "Balance API"
        '
        'SmsApiText
        '
        Me.SmsApiText.BackColor = System.Drawing.SystemColors.Window
        Me.SmsApiText.Location = New System.Drawing.Point(158, 36)
        Me.SmsApiText.MaxLength = 1000
        Me.SmsApiText.Multiline = True
        Me.SmsApiText.Name = "txtsmsapi"
        Me.SmsApiText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SmsApiText.Size = New System.Drawing.Size(512, 50)
        Me.SmsApiText.TabIndex = 0
        '
        'SmsApiLabel
        '
        Me.SmsApiLabel.AutoSize = True
        Me.SmsApiLabel.Location = New System.Drawing.Point(25, 39)
        Me.SmsApiLabel.Name = "Label1"
        Me.SmsApiLabel.Size = New System.Drawing.Size(86, 15)
        Me.SmsApiLabel.TabIndex = 2
        Me.SmsApiLabel.Text = "SMS Server API"
        '
        'TemplatesGroup
        '
        Me.TemplatesGroup.Controls.Add(Me.KeywordNoteLabel)
        Me.TemplatesGroup.Controls.Add(Me.DltTemplateIdText)
        Me.TemplatesGroup.Controls.Add(Me.DltTemplateIdLabel)
        Me.TemplatesGroup.Controls.Add(Me.AutoSendCheck)
        Me.TemplatesGroup.Controls.Add(Me.AutoSendLabel)
        Me.TemplatesGroup.Controls.Add(Me.TemplateErrorPicture)
        Me.TemplatesGroup.Controls.Add(Me.SamplePreviewLabel)
        Me.TemplatesGroup.Controls.Add(Me.SampleCaptionLabel)
        Me.TemplatesGroup.Controls.Add(Me.MessageTemplateText)
        Me.TemplatesGroup.Controls.Add(Me.MessageTemplateLabel)
        Me.TemplatesGroup.Controls.Add(Me.TemplateTypeCombo)
        Me.TemplatesGroup.Controls.Add(Me.SelectEventLabel)
        Me.TemplatesGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplatesGroup.Location = New System.Drawing.Point(13, 10)
        Me.TemplatesGroup.Name = "GroupBox7"
        Me.TemplatesGroup.Size = New System.Drawing.Size(706, 395)
        Me.TemplatesGroup.TabIndex = 4
        Me.TemplatesGroup.TabStop = False
        Me.TemplatesGroup.Text = "SMS Templates"
        '
        'DltTemplateIdText
        '
        Me.DltTemplateIdText.Location = New System.Drawing.Point(142, 107)
        Me.DltTemplateIdText.MaxLength = 50
        Me.DltTemplateIdText.Name = "txtdlttemplateid"
        Me.DltTemplateIdText.Size = New System.Drawing.Size(280, 23)
        Me.DltTemplateIdText.TabIndex = 2
        '
        'DltTemplateIdLabel
        '
        Me.DltTemplateIdLabel.AutoSize = True
        Me.DltTemplateIdLabel.Location = New System.Drawing.Point(21, 112)
        Me.DltTemplateIdLabel.Name = "Label12"
        Me.DltTemplateIdLabel.Size = New System.Drawing.Size(91, 15)
        Me.DltTemplateIdLabel.TabIndex = 170
        Me.DltTemplateIdLabel.Text = "DLT Template ID"
        '
        'AutoSendCheck
        '
        Me.AutoSendCheck.AutoSize = True
        Me.AutoSendCheck.Location = New System.Drawing.Point(142, 74)
        Me.AutoSendCheck.Name = "chkautosend"
        Me.AutoSendCheck.Size = New System.Drawing.Size(15, 14)
        Me.AutoSendCheck.TabIndex = 1
        Me.AutoSendCheck.UseVisualStyleBackColor = True
        '
        'AutoSendLabel
        '
        Me.AutoSendLabel.AutoSize = True
        Me.AutoSendLabel.Location = New System.Drawing.Point(21, 74)
        Me.AutoSendLabel.Name = "Label11"
        Me.AutoSendLabel.Size = New System.Drawing.Size(88, 15)
        Me.AutoSendLabel.TabIndex = 169
        Me.AutoSendLabel.Text = "Auto Send SMS"
        '
        'TemplateErrorPicture
        '
        Me.TemplateErrorPicture.Image = ImageResources.IconError24
        Me.TemplateErrorPicture.Location = New System.Drawing.Point(618, 226)
        Me.TemplateErrorPicture.Name = "ErrorSMSTemplates"
        Me.TemplateErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.TemplateErrorPicture.TabIndex = 168
        Me.TemplateErrorPicture.TabStop = False
        Me.TemplateErrorPicture.Visible = False
        '
        'SamplePreviewLabel
        '
        Me.SamplePreviewLabel.ForeColor = System.Drawing.Color.Gray
        Me.SamplePreviewLabel.Location = New System.Drawing.Point(142, 275)
        Me.SamplePreviewLabel.Name = "lblsmssample"
        Me.SamplePreviewLabel.Size = New System.Drawing.Size(470, 60)
        Me.SamplePreviewLabel.TabIndex = 127
        Me.SamplePreviewLabel.Text = "---"
        '
        'SampleCaptionLabel
        '
        Me.SampleCaptionLabel.AutoSize = True
        Me.SampleCaptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.SampleCaptionLabel.Location = New System.Drawing.Point(85, 275)
        Me.SampleCaptionLabel.Name = "Label10"
        Me.SampleCaptionLabel.Size = New System.Drawing.Size(55, 15)
        Me.SampleCaptionLabel.TabIndex = 126
        Me.SampleCaptionLabel.Text = "Sample : "
        '
        'MessageTemplateText
        '
        Me.MessageTemplateText.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MessageTemplateText.Location = New System.Drawing.Point(142, 151)
        Me.MessageTemplateText.MaxLength = 700
        Me.MessageTemplateText.Multiline = True
        Me.MessageTemplateText.Name = "txtmsgtemplate"
        Me.MessageTemplateText.Size = New System.Drawing.Size(470, 99)
        Me.MessageTemplateText.TabIndex = 3
        '
        'MessageTemplateLabel
        '
        Me.MessageTemplateLabel.AutoSize = True
        Me.MessageTemplateLabel.Location = New System.Drawing.Point(21, 154)
        Me.MessageTemplateLabel.Name = "Label9"
        Me.MessageTemplateLabel.Size = New System.Drawing.Size(104, 15)
        Me.MessageTemplateLabel.TabIndex = 123
        Me.MessageTemplateLabel.Text = "Message Template"
        '
        'TemplateTypeCombo
        '
        Me.TemplateTypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TemplateTypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TemplateTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TemplateTypeCombo.FormattingEnabled = True
        Me.TemplateTypeCombo.Items.AddRange(New Object() {"Birthday Wish", "Anniversary Wish", "Invoice Generated", "Delivery Note Generated", "Proforma Invoice Generated", "Quotation Generated", "Amount Due", "Due Alert", "Payment Received", "Staff Registration", "Staff Salary Generated", "Sale Order Generated", "Reward Point Earned"})
        Me.TemplateTypeCombo.Location = New System.Drawing.Point(142, 30)
        Me.TemplateTypeCombo.MaxLength = 5
        Me.TemplateTypeCombo.Name = "cmbtemplatetype"
        Me.TemplateTypeCombo.Size = New System.Drawing.Size(280, 23)
        Me.TemplateTypeCombo.TabIndex = 0
        '
        'SelectEventLabel
        '
        Me.SelectEventLabel.AutoSize = True
        Me.SelectEventLabel.Location = New System.Drawing.Point(21, 33)
        Me.SelectEventLabel.Name = "Label8"
        Me.SelectEventLabel.Size = New System.Drawing.Size(70, 15)
        Me.SelectEventLabel.TabIndex = 121
        Me.SelectEventLabel.Text = "Select Event"
        '
        'MainLayoutPanel
        '
        Me.MainLayoutPanel.ColumnCount = 2
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.MainLayoutPanel.Controls.Add(Me.SidebarPanel, 0, 0)
        Me.MainLayoutPanel.Controls.Add(Me.ContentPanel, 1, 0)
        Me.MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainLayoutPanel.Name = "TableLayoutPanel1"
        Me.MainLayoutPanel.RowCount = 1
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 486.0!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(884, 486)
        Me.MainLayoutPanel.TabIndex = 2
        '
        'SidebarPanel
        '
        Me.SidebarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.SidebarPanel.Controls.Add(Me.MenuStrip)
        Me.SidebarPanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SidebarPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SidebarPanel.Location = New System.Drawing.Point(0, 0)
        Me.SidebarPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SidebarPanel.Name = "Panel1"
        Me.SidebarPanel.Size = New System.Drawing.Size(150, 486)
        Me.SidebarPanel.TabIndex = 0
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GatewayMenuItem, Me.BalanceMenuItem, Me.SmsQueueMenuItem, Me.SentSmsMenuItem, Me.TemplatesMenuItem})
        Me.MenuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip1"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(150, 179)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'GatewayMenuItem
        '
        Me.GatewayMenuItem.AutoSize = False
        Me.GatewayMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.GatewayMenuItem.ForeColor = System.Drawing.Color.White
        Me.GatewayMenuItem.Name = "GatewayToolStripMenuItem"
        Me.GatewayMenuItem.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.GatewayMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.GatewayMenuItem.Text = "Gateway"
        Me.GatewayMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BalanceMenuItem
        '
        Me.BalanceMenuItem.AutoSize = False
        Me.BalanceMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BalanceMenuItem.ForeColor = System.Drawing.Color.White
        Me.BalanceMenuItem.Name = "BalanceToolStripMenuItem"
        Me.BalanceMenuItem.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.BalanceMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.BalanceMenuItem.Text = "Balance Check"
        Me.BalanceMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SmsQueueMenuItem
        '
        Me.SmsQueueMenuItem.AutoSize = False
        Me.SmsQueueMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SmsQueueMenuItem.ForeColor = System.Drawing.Color.White
        Me.SmsQueueMenuItem.Name = "SMSQueueToolStripMenuItem"
        Me.SmsQueueMenuItem.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.SmsQueueMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.SmsQueueMenuItem.Text = "SMS Queue"
        Me.SmsQueueMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SentSmsMenuItem
        '
        Me.SentSmsMenuItem.AutoSize = False
        Me.SentSmsMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SentSmsMenuItem.ForeColor = System.Drawing.Color.White
        Me.SentSmsMenuItem.Name = "SentSMSToolStripMenuItem"
        Me.SentSmsMenuItem.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.SentSmsMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.SentSmsMenuItem.Text = "Sent SMS"
        Me.SentSmsMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TemplatesMenuItem
        '
        Me.TemplatesMenuItem.AutoSize = False
        Me.TemplatesMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TemplatesMenuItem.ForeColor = System.Drawing.Color.White
        Me.TemplatesMenuItem.Name = "TemplatesToolStripMenuItem"
        Me.TemplatesMenuItem.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.TemplatesMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.TemplatesMenuItem.Text = "Templates"
        Me.TemplatesMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.TemplatesPanel)
        Me.ContentPanel.Controls.Add(Me.SentSmsPanel)
        Me.ContentPanel.Controls.Add(Me.QueuePanel)
        Me.ContentPanel.Controls.Add(Me.BalanceCheckPanel)
        Me.ContentPanel.Controls.Add(Me.GatewayPanel)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(153, 3)
        Me.ContentPanel.Name = "Panel2"
        Me.ContentPanel.Size = New System.Drawing.Size(728, 480)
        Me.ContentPanel.TabIndex = 1
        '
        'TemplatesPanel
        '
        Me.TemplatesPanel.Controls.Add(Me.TemplatesNotePanel)
        Me.TemplatesPanel.Controls.Add(Me.SaveTemplatesGroup)
        Me.TemplatesPanel.Controls.Add(Me.TemplatesGroup)
        Me.TemplatesPanel.Location = New System.Drawing.Point(0, -16)
        Me.TemplatesPanel.Name = "PanelTemplates"
        Me.TemplatesPanel.Size = New System.Drawing.Size(728, 461)
        Me.TemplatesPanel.TabIndex = 6
        '
        'TemplatesNotePanel
        '
        Me.TemplatesNotePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TemplatesNotePanel.Controls.Add(Me.TemplatesNoteLabel)
        Me.TemplatesNotePanel.Location = New System.Drawing.Point(13, 422)
        Me.TemplatesNotePanel.Name = "Panel3"
        Me.TemplatesNotePanel.Size = New System.Drawing.Size(534, 46)
        Me.TemplatesNotePanel.TabIndex = 125
        '
        'TemplatesNoteLabel
        '
        Me.TemplatesNoteLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TemplatesNoteLabel.Location = New System.Drawing.Point(3, 8)
        Me.TemplatesNoteLabel.Name = "Label15"
        Me.TemplatesNoteLabel.Size = New System.Drawing.Size(525, 34)
        Me.TemplatesNoteLabel.TabIndex = 9
        Me.TemplatesNoteLabel.Text = "{name} : Name, {amount} : Amount Due / Paid, {duedate} : Amount Due Date, {docno}" & _
    " : Document No., {acbal} : A/c Balance, {earnedpoint} : Earned Reward Points, {p" & _
    "ointbal} : Reward Point Balance"
        '
        'SaveTemplatesGroup
        '
        Me.SaveTemplatesGroup.Controls.Add(Me.SaveTemplatesButton)
        Me.SaveTemplatesGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveTemplatesGroup.Location = New System.Drawing.Point(626, 411)
        Me.SaveTemplatesGroup.Name = "GroupBox6"
        Me.SaveTemplatesGroup.Size = New System.Drawing.Size(92, 60)
        Me.SaveTemplatesGroup.TabIndex = 124
        Me.SaveTemplatesGroup.TabStop = False
        '
        'SaveTemplatesButton
        '
        Me.SaveTemplatesButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveTemplatesButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveTemplatesButton.FlatAppearance.BorderSize = 0
        Me.SaveTemplatesButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveTemplatesButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveTemplatesButton.ForeColor = System.Drawing.Color.White
        Me.SaveTemplatesButton.Image = ImageResources.IconSave24
        Me.SaveTemplatesButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveTemplatesButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveTemplatesButton.Name = "btnsavetemplates"
        Me.SaveTemplatesButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveTemplatesButton.TabIndex = 2
        Me.SaveTemplatesButton.Text = "Save"
        Me.SaveTemplatesButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveTemplatesButton.UseVisualStyleBackColor = False
        '
        'SentSmsPanel
        '
        Me.SentSmsPanel.Controls.Add(Me.SentSmsGroup)
        Me.SentSmsPanel.Location = New System.Drawing.Point(0, 425)
        Me.SentSmsPanel.Name = "PanelSentSMS"
        Me.SentSmsPanel.Size = New System.Drawing.Size(728, 174)
        Me.SentSmsPanel.TabIndex = 5
        '
        'SentSmsGroup
        '
        Me.SentSmsGroup.Controls.Add(Me.SentSearchButton)
        Me.SentSmsGroup.Controls.Add(Me.SentToPicker)
        Me.SentSmsGroup.Controls.Add(Me.SentToLabel)
        Me.SentSmsGroup.Controls.Add(Me.SentFromPicker)
        Me.SentSmsGroup.Controls.Add(Me.SentFromLabel)
        Me.SentSmsGroup.Controls.Add(Me.NoSentSmsPicture)
        Me.SentSmsGroup.Controls.Add(Me.SentGrid)
        Me.SentSmsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SentSmsGroup.Location = New System.Drawing.Point(13, 9)
        Me.SentSmsGroup.Name = "GroupBox5"
        Me.SentSmsGroup.Size = New System.Drawing.Size(706, 461)
        Me.SentSmsGroup.TabIndex = 4
        Me.SentSmsGroup.TabStop = False
        Me.SentSmsGroup.Text = "Sent SMS Details"
        '
        'SentSearchButton
        '
        Me.SentSearchButton.Location = New System.Drawing.Point(507, 31)
        Me.SentSearchButton.Name = "btnsentsearch"
        Me.SentSearchButton.Size = New System.Drawing.Size(75, 25)
        Me.SentSearchButton.TabIndex = 126
        Me.SentSearchButton.Text = "Search"
        Me.SentSearchButton.UseVisualStyleBackColor = True
        '
        'SentToPicker
        '
        Me.SentToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.SentToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.SentToPicker.Location = New System.Drawing.Point(304, 32)
        Me.SentToPicker.Name = "dtpsentto"
        Me.SentToPicker.Size = New System.Drawing.Size(187, 23)
        Me.SentToPicker.TabIndex = 124
        '
        'SentToLabel
        '
        Me.SentToLabel.AutoSize = True
        Me.SentToLabel.Location = New System.Drawing.Point(278, 35)
        Me.SentToLabel.Name = "Label24"
        Me.SentToLabel.Size = New System.Drawing.Size(19, 15)
        Me.SentToLabel.TabIndex = 123
        Me.SentToLabel.Text = "To"
        '
        'SentFromPicker
        '
        Me.SentFromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.SentFromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.SentFromPicker.Location = New System.Drawing.Point(80, 32)
        Me.SentFromPicker.Name = "dtpsentfrom"
        Me.SentFromPicker.Size = New System.Drawing.Size(187, 23)
        Me.SentFromPicker.TabIndex = 122
        '
        'SentFromLabel
        '
        Me.SentFromLabel.AutoSize = True
        Me.SentFromLabel.Location = New System.Drawing.Point(39, 36)
        Me.SentFromLabel.Name = "Label5"
        Me.SentFromLabel.Size = New System.Drawing.Size(35, 15)
        Me.SentFromLabel.TabIndex = 121
        Me.SentFromLabel.Text = "From"
        '
        'NoSentSmsPicture
        '
        Me.NoSentSmsPicture.Image = ImageResources.IconNoResult
        Me.NoSentSmsPicture.Location = New System.Drawing.Point(265, 230)
        Me.NoSentSmsPicture.Name = "PictureBoxNoSentSms"
        Me.NoSentSmsPicture.Size = New System.Drawing.Size(176, 110)
        Me.NoSentSmsPicture.TabIndex = 120
        Me.NoSentSmsPicture.TabStop = False
        Me.NoSentSmsPicture.Visible = False
        '
        'SentGrid
        '
        Me.SentGrid.AllowUserToAddRows = False
        Me.SentGrid.AllowUserToDeleteRows = False
        Me.SentGrid.AllowUserToResizeColumns = False
        Me.SentGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SentGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle45
        Me.SentGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.SentGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SentGrid.CausesValidation = False
        Me.SentGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle46.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle46.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle46.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SentGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle46
        Me.SentGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SentGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SentSerialColumn, Me.SentMobileColumn, Me.SentMessageColumn})
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle47.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SentGrid.DefaultCellStyle = DataGridViewCellStyle47
        Me.SentGrid.EnableHeadersVisualStyles = False
        Me.SentGrid.Location = New System.Drawing.Point(6, 74)
        Me.SentGrid.MultiSelect = False
        Me.SentGrid.Name = "DataGridViewSent"
        Me.SentGrid.ReadOnly = True
        Me.SentGrid.RowHeadersVisible = False
        Me.SentGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SentGrid.ShowCellErrors = False
        Me.SentGrid.ShowCellToolTips = False
        Me.SentGrid.ShowEditingIcon = False
        Me.SentGrid.ShowRowErrors = False
        Me.SentGrid.Size = New System.Drawing.Size(694, 381)
        Me.SentGrid.TabIndex = 3
        Me.SentGrid.TabStop = False
        '
        'SentSerialColumn
        '
        Me.SentSerialColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SentSerialColumn.HeaderText = "S. No."
        Me.SentSerialColumn.Name = "DataGridViewTextBoxColumn1"
        Me.SentSerialColumn.ReadOnly = True
        Me.SentSerialColumn.Width = 75
        '
        'SentMobileColumn
        '
        Me.SentMobileColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SentMobileColumn.DataPropertyName = "MobileNo"
        Me.SentMobileColumn.HeaderText = "Mobile No"
        Me.SentMobileColumn.Name = "DataGridViewTextBoxColumn2"
        Me.SentMobileColumn.ReadOnly = True
        '
        'SentMessageColumn
        '
        Me.SentMessageColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SentMessageColumn.DataPropertyName = "Msg"
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SentMessageColumn.DefaultCellStyle = DataGridViewCellStyle48
        Me.SentMessageColumn.HeaderText = "Message"
        Me.SentMessageColumn.Name = "DataGridViewTextBoxColumn3"
        Me.SentMessageColumn.ReadOnly = True
        Me.SentMessageColumn.Width = 518
        '
        'KeywordNoteLabel
        '
        Me.KeywordNoteLabel.AutoSize = True
        Me.KeywordNoteLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.KeywordNoteLabel.ForeColor = System.Drawing.Color.Gray
        Me.KeywordNoteLabel.Location = New System.Drawing.Point(272, 135)
        Me.KeywordNoteLabel.Name = "Label14"
        Me.KeywordNoteLabel.Size = New System.Drawing.Size(340, 13)
        Me.KeywordNoteLabel.TabIndex = 171
        Me.KeywordNoteLabel.Text = "*keyword(s) are event driven and may not work in selected event."
        '
        'SmsManagerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(884, 486)
        Me.Controls.Add(Me.MainLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsmsmanager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS Manager"
        Me.QueuePanel.ResumeLayout(False)
        Me.QueueGroupBox.ResumeLayout(False)
        CType(Me.NoSmsQueuePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QueueGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BalanceCheckPanel.ResumeLayout(False)
        Me.BalanceCheckGroup.ResumeLayout(False)
        Me.BalanceCheckGroup.PerformLayout()
        Me.GatewayPanel.ResumeLayout(False)
        Me.SaveGatewayGroup.ResumeLayout(False)
        Me.GatewayDetailsGroup.ResumeLayout(False)
        Me.GatewayDetailsGroup.PerformLayout()
        CType(Me.BalanceApiErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmsApiErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TemplatesGroup.ResumeLayout(False)
        Me.TemplatesGroup.PerformLayout()
        CType(Me.TemplateErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayoutPanel.ResumeLayout(False)
        Me.SidebarPanel.ResumeLayout(False)
        Me.SidebarPanel.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ContentPanel.ResumeLayout(False)
        Me.TemplatesPanel.ResumeLayout(False)
        Me.TemplatesNotePanel.ResumeLayout(False)
        Me.SaveTemplatesGroup.ResumeLayout(False)
        Me.SentSmsPanel.ResumeLayout(False)
        Me.SentSmsGroup.ResumeLayout(False)
        Me.SentSmsGroup.PerformLayout()
        CType(Me.NoSentSmsPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SentGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SmsQueueWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents QueuePanel As Panel
    Friend WithEvents QueueGroupBox As GroupBox
    Friend WithEvents NoSmsQueuePicture As PictureBox
    Friend WithEvents QueueGrid As DataGridView
    Friend WithEvents BalanceCheckPanel As Panel
    Friend WithEvents BalanceCheckGroup As GroupBox
    Friend WithEvents UpdateBalanceLink As LinkLabel
    Friend WithEvents LastSmsUpdateLabel As Label
    Friend WithEvents SmsBalanceLabel As Label
    Friend WithEvents GatewayPanel As Panel
    Friend WithEvents SaveGatewayGroup As GroupBox
    Friend WithEvents SaveSmsButton As Button
    Friend WithEvents GatewayDetailsGroup As GroupBox
    Friend WithEvents QueueAllowedCheck As CheckBox
    Friend WithEvents QueueAllowedLabel As Label
    Friend WithEvents SmsServerEnabledLabel As Label
    Friend WithEvents SmsEnabledCheck As CheckBox
    Friend WithEvents BalanceApiMarkLabel As Label
    Friend WithEvents SmsApiMarkLabel As Label
    Friend WithEvents BalanceApiErrorPicture As PictureBox
    Friend WithEvents SmsApiErrorPicture As PictureBox
    Friend WithEvents BalanceApiText As TextBox
    Friend WithEvents BalanceApiLabel As Label
    Friend WithEvents SmsApiText As TextBox
    Friend WithEvents SmsApiLabel As Label
    Friend WithEvents SendSmsWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TemplatesGroup As GroupBox
    Friend WithEvents TemplateErrorPicture As PictureBox
    Friend WithEvents SamplePreviewLabel As Label
    Friend WithEvents SampleCaptionLabel As Label
    Friend WithEvents MessageTemplateText As TextBox
    Friend WithEvents MessageTemplateLabel As Label
    Friend WithEvents TemplateTypeCombo As ComboBox
    Friend WithEvents SelectEventLabel As Label
    Friend WithEvents MainLayoutPanel As TableLayoutPanel
    Friend WithEvents SidebarPanel As Panel
    Friend WithEvents MenuStrip As MenuStrip
    Friend WithEvents GatewayMenuItem As ToolStripMenuItem
    Friend WithEvents BalanceMenuItem As ToolStripMenuItem
    Friend WithEvents SmsQueueMenuItem As ToolStripMenuItem
    Friend WithEvents SentSmsMenuItem As ToolStripMenuItem
    Friend WithEvents TemplatesMenuItem As ToolStripMenuItem
    Friend WithEvents ContentPanel As Panel
    Friend WithEvents TemplatesPanel As Panel
    Friend WithEvents TemplatesNotePanel As Panel
    Friend WithEvents TemplatesNoteLabel As Label
    Friend WithEvents SaveTemplatesGroup As GroupBox
    Friend WithEvents SaveTemplatesButton As Button
    Friend WithEvents SentSmsPanel As Panel
    Friend WithEvents SentSmsGroup As GroupBox
    Friend WithEvents SentToPicker As DateTimePicker
    Friend WithEvents SentToLabel As Label
    Friend WithEvents SentFromPicker As DateTimePicker
    Friend WithEvents SentFromLabel As Label
    Friend WithEvents NoSentSmsPicture As PictureBox
    Friend WithEvents SentGrid As DataGridView
    Friend WithEvents AutoSendLabel As Label
    Friend WithEvents AutoSendCheck As CheckBox
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents MobileNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents MessageColumn As DataGridViewTextBoxColumn
    Friend WithEvents SentSerialColumn As DataGridViewTextBoxColumn
    Friend WithEvents SentMobileColumn As DataGridViewTextBoxColumn
    Friend WithEvents SentMessageColumn As DataGridViewTextBoxColumn
    Friend WithEvents SentSearchButton As Button
    Friend WithEvents DownloadLink As LinkLabel
    Friend WithEvents DltTemplateIdText As TextBox
    Friend WithEvents DltTemplateIdLabel As Label
    Friend WithEvents GatewayNoteLabel As Label
    Friend WithEvents KeywordNoteLabel As Label
End Class
