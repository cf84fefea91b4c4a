<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailManagerForm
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmailManagerForm))
        Me.ErrorTemplatesIcon = New System.Windows.Forms.PictureBox()
        Me.SampleLabel = New System.Windows.Forms.Label()
        Me.SampleCaptionLabel = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.MessageTemplateTextBox = New System.Windows.Forms.TextBox()
        Me.TemplateLabel = New System.Windows.Forms.Label()
        Me.TemplateTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.EventLabel = New System.Windows.Forms.Label()
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.SidebarPanel = New System.Windows.Forms.Panel()
        Me.NavigationMenu = New System.Windows.Forms.MenuStrip()
        Me.GatewayMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TemplatesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SentEmailMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.TemplatesPanel = New System.Windows.Forms.Panel()
        Me.TemplateHintPanel = New System.Windows.Forms.Panel()
        Me.TemplateHintLabel = New System.Windows.Forms.Label()
        Me.SaveTemplatesGroup = New System.Windows.Forms.GroupBox()
        Me.SaveTemplatesButton = New System.Windows.Forms.Button()
        Me.EmailTemplatesGroup = New System.Windows.Forms.GroupBox()
        Me.AutoSendCheckBox = New System.Windows.Forms.CheckBox()
        Me.AutoSendLabel = New System.Windows.Forms.Label()
        Me.ErrorTypeIcon = New System.Windows.Forms.PictureBox()
        Me.SentEmailPanel = New System.Windows.Forms.Panel()
        Me.SentEmailDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.CommunicationHistoryGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SendToColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SendOnColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContentColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentSearchButton = New System.Windows.Forms.Button()
        Me.SentToPicker = New System.Windows.Forms.DateTimePicker()
        Me.SentToLabel = New System.Windows.Forms.Label()
        Me.SentFromPicker = New System.Windows.Forms.DateTimePicker()
        Me.SentFromLabel = New System.Windows.Forms.Label()
        Me.GatewayPanel = New System.Windows.Forms.Panel()
        Me.SaveGatewayGroup = New System.Windows.Forms.GroupBox()
        Me.SaveGatewayButton = New System.Windows.Forms.Button()
        Me.GatewayDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.GatewayComboBox = New System.Windows.Forms.ComboBox()
        Me.GatewayLabel = New System.Windows.Forms.Label()
        Me.EmailRequiredLabel = New System.Windows.Forms.Label()
        Me.EmailErrorIcon = New System.Windows.Forms.PictureBox()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.PasswordRequiredLabel = New System.Windows.Forms.Label()
        Me.PasswordErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.UsernameRequiredLabel = New System.Windows.Forms.Label()
        Me.UsernameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UsernameTextBox = New System.Windows.Forms.TextBox()
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.PortRequiredLabel = New System.Windows.Forms.Label()
        Me.PortErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PortTextBox = New System.Windows.Forms.TextBox()
        Me.PortLabel = New System.Windows.Forms.Label()
        Me.SslCheckBox = New System.Windows.Forms.CheckBox()
        Me.SslLabel = New System.Windows.Forms.Label()
        Me.ActiveLabel = New System.Windows.Forms.Label()
        Me.ActiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.OutgoingRequiredLabel = New System.Windows.Forms.Label()
        Me.SmtpErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SmtpTextBox = New System.Windows.Forms.TextBox()
        Me.SmtpLabel = New System.Windows.Forms.Label()
        Me.SmsQueueWorker = New System.ComponentModel.BackgroundWorker()
        Me.SentEmailWorker = New System.ComponentModel.BackgroundWorker()
        CType(Me.ErrorTemplatesIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayoutPanel.SuspendLayout()
        Me.SidebarPanel.SuspendLayout()
        Me.NavigationMenu.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.TemplatesPanel.SuspendLayout()
        Me.TemplateHintPanel.SuspendLayout()
        Me.SaveTemplatesGroup.SuspendLayout()
        Me.EmailTemplatesGroup.SuspendLayout()
        CType(Me.ErrorTypeIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SentEmailPanel.SuspendLayout()
        Me.SentEmailDetailsGroup.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommunicationHistoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GatewayPanel.SuspendLayout()
        Me.SaveGatewayGroup.SuspendLayout()
        Me.GatewayDetailsGroup.SuspendLayout()
        CType(Me.EmailErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsernameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PortErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmtpErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ErrorTemplatesIcon
        '
        Me.ErrorTemplatesIcon.Image = ImageResources.IconError24
        Me.ErrorTemplatesIcon.Location = New System.Drawing.Point(618, 99)
        Me.ErrorTemplatesIcon.Name = "ErrorTemplates"
        Me.ErrorTemplatesIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorTemplatesIcon.TabIndex = 168
        Me.ErrorTemplatesIcon.TabStop = False
        Me.ErrorTemplatesIcon.Visible = False
        '
        'SampleLabel
        '
        Me.SampleLabel.ForeColor = System.Drawing.Color.Gray
        Me.SampleLabel.Location = New System.Drawing.Point(200, 225)
        Me.SampleLabel.Name = "lblsample"
        Me.SampleLabel.Size = New System.Drawing.Size(412, 155)
        Me.SampleLabel.TabIndex = 127
        Me.SampleLabel.Text = "---"
        '
        'SampleCaptionLabel
        '
        Me.SampleCaptionLabel.AutoSize = True
        Me.SampleCaptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.SampleCaptionLabel.Location = New System.Drawing.Point(139, 225)
        Me.SampleCaptionLabel.Name = "Label10"
        Me.SampleCaptionLabel.Size = New System.Drawing.Size(55, 15)
        Me.SampleCaptionLabel.TabIndex = 126
        Me.SampleCaptionLabel.Text = "Sample : "
        '
        'CountLabel
        '
        Me.CountLabel.AutoSize = True
        Me.CountLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CountLabel.ForeColor = System.Drawing.Color.Green
        Me.CountLabel.Location = New System.Drawing.Point(615, 201)
        Me.CountLabel.Name = "lblcount"
        Me.CountLabel.Size = New System.Drawing.Size(25, 15)
        Me.CountLabel.TabIndex = 125
        Me.CountLabel.Text = "750"
        '
        'MessageTemplateTextBox
        '
        Me.MessageTemplateTextBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MessageTemplateTextBox.Location = New System.Drawing.Point(142, 99)
        Me.MessageTemplateTextBox.MaxLength = 750
        Me.MessageTemplateTextBox.Multiline = True
        Me.MessageTemplateTextBox.Name = "txtmsgtemplate"
        Me.MessageTemplateTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MessageTemplateTextBox.Size = New System.Drawing.Size(470, 117)
        Me.MessageTemplateTextBox.TabIndex = 124
        '
        'TemplateLabel
        '
        Me.TemplateLabel.AutoSize = True
        Me.TemplateLabel.Location = New System.Drawing.Point(21, 104)
        Me.TemplateLabel.Name = "Label9"
        Me.TemplateLabel.Size = New System.Drawing.Size(55, 15)
        Me.TemplateLabel.TabIndex = 123
        Me.TemplateLabel.Text = "Template"
        '
        'TemplateTypeComboBox
        '
        Me.TemplateTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TemplateTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TemplateTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TemplateTypeComboBox.FormattingEnabled = True
        Me.TemplateTypeComboBox.Items.AddRange(New Object() {"Select", "Invoice", "Quotation", "Sale Return", "Delivery Note", "Purchase Order", "Proforma Invoice", "Sale Order", "GSTR Report"})
        Me.TemplateTypeComboBox.Location = New System.Drawing.Point(142, 30)
        Me.TemplateTypeComboBox.MaxLength = 5
        Me.TemplateTypeComboBox.Name = "cmbtemplatetype"
        Me.TemplateTypeComboBox.Size = New System.Drawing.Size(240, 23)
        Me.TemplateTypeComboBox.TabIndex = 122
        '
        'EventLabel
        '
        Me.EventLabel.AutoSize = True
        Me.EventLabel.Location = New System.Drawing.Point(21, 33)
        Me.EventLabel.Name = "Label8"
        Me.EventLabel.Size = New System.Drawing.Size(70, 15)
        Me.EventLabel.TabIndex = 121
        Me.EventLabel.Text = "Select Event"
        '
        'MainLayoutPanel
        '
        Me.MainLayoutPanel.ColumnCount = 2
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainLayoutPanel.Controls.Add(Me.SidebarPanel, 0, 0)
        Me.MainLayoutPanel.Controls.Add(Me.ContentPanel, 1, 0)
        Me.MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainLayoutPanel.Name = "TableLayoutPanel1"
        Me.MainLayoutPanel.RowCount = 1
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 486.0!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(884, 486)
        Me.MainLayoutPanel.TabIndex = 3
        '
        'SidebarPanel
        '
        Me.SidebarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.SidebarPanel.Controls.Add(Me.NavigationMenu)
        Me.SidebarPanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SidebarPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SidebarPanel.Location = New System.Drawing.Point(0, 0)
        Me.SidebarPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SidebarPanel.Name = "Panel1"
        Me.SidebarPanel.Size = New System.Drawing.Size(150, 486)
        Me.SidebarPanel.TabIndex = 0
        '
        'NavigationMenu
        '
        Me.NavigationMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.NavigationMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GatewayMenuItem, Me.TemplatesMenuItem, Me.SentEmailMenuItem})
        Me.NavigationMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.NavigationMenu.Location = New System.Drawing.Point(0, 0)
        Me.NavigationMenu.Name = "MenuStrip1"
        Me.NavigationMenu.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.NavigationMenu.Size = New System.Drawing.Size(150, 109)
        Me.NavigationMenu.TabIndex = 0
        Me.NavigationMenu.Text = "MenuStrip1"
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
        'SentEmailMenuItem
        '
        Me.SentEmailMenuItem.AutoSize = False
        Me.SentEmailMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SentEmailMenuItem.ForeColor = System.Drawing.Color.White
        Me.SentEmailMenuItem.Name = "SentSMSToolStripMenuItem"
        Me.SentEmailMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.SentEmailMenuItem.Text = "Sent Email"
        Me.SentEmailMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.TemplatesPanel)
        Me.ContentPanel.Controls.Add(Me.SentEmailPanel)
        Me.ContentPanel.Controls.Add(Me.GatewayPanel)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(153, 3)
        Me.ContentPanel.Name = "Panel2"
        Me.ContentPanel.Size = New System.Drawing.Size(728, 480)
        Me.ContentPanel.TabIndex = 1
        '
        'TemplatesPanel
        '
        Me.TemplatesPanel.Controls.Add(Me.TemplateHintPanel)
        Me.TemplatesPanel.Controls.Add(Me.SaveTemplatesGroup)
        Me.TemplatesPanel.Controls.Add(Me.EmailTemplatesGroup)
        Me.TemplatesPanel.Location = New System.Drawing.Point(0, 16)
        Me.TemplatesPanel.Name = "PanelTemplates"
        Me.TemplatesPanel.Size = New System.Drawing.Size(728, 457)
        Me.TemplatesPanel.TabIndex = 6
        '
        'TemplateHintPanel
        '
        Me.TemplateHintPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TemplateHintPanel.Controls.Add(Me.TemplateHintLabel)
        Me.TemplateHintPanel.Location = New System.Drawing.Point(14, 422)
        Me.TemplateHintPanel.Name = "Panel3"
        Me.TemplateHintPanel.Size = New System.Drawing.Size(246, 46)
        Me.TemplateHintPanel.TabIndex = 125
        '
        'TemplateHintLabel
        '
        Me.TemplateHintLabel.AutoSize = True
        Me.TemplateHintLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateHintLabel.Location = New System.Drawing.Point(3, 15)
        Me.TemplateHintLabel.Name = "Label15"
        Me.TemplateHintLabel.Size = New System.Drawing.Size(241, 17)
        Me.TemplateHintLabel.TabIndex = 9
        Me.TemplateHintLabel.Text = "{name} : Name, {docno} : Document No."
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
        'EmailTemplatesGroup
        '
        Me.EmailTemplatesGroup.Controls.Add(Me.AutoSendCheckBox)
        Me.EmailTemplatesGroup.Controls.Add(Me.AutoSendLabel)
        Me.EmailTemplatesGroup.Controls.Add(Me.ErrorTypeIcon)
        Me.EmailTemplatesGroup.Controls.Add(Me.ErrorTemplatesIcon)
        Me.EmailTemplatesGroup.Controls.Add(Me.SampleLabel)
        Me.EmailTemplatesGroup.Controls.Add(Me.SampleCaptionLabel)
        Me.EmailTemplatesGroup.Controls.Add(Me.CountLabel)
        Me.EmailTemplatesGroup.Controls.Add(Me.MessageTemplateTextBox)
        Me.EmailTemplatesGroup.Controls.Add(Me.TemplateLabel)
        Me.EmailTemplatesGroup.Controls.Add(Me.TemplateTypeComboBox)
        Me.EmailTemplatesGroup.Controls.Add(Me.EventLabel)
        Me.EmailTemplatesGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailTemplatesGroup.Location = New System.Drawing.Point(13, 9)
        Me.EmailTemplatesGroup.Name = "GroupBox7"
        Me.EmailTemplatesGroup.Size = New System.Drawing.Size(706, 395)
        Me.EmailTemplatesGroup.TabIndex = 4
        Me.EmailTemplatesGroup.TabStop = False
        Me.EmailTemplatesGroup.Text = "Email Templates"
        '
        'AutoSendCheckBox
        '
        Me.AutoSendCheckBox.AutoSize = True
        Me.AutoSendCheckBox.Location = New System.Drawing.Point(142, 69)
        Me.AutoSendCheckBox.Name = "chkautosend"
        Me.AutoSendCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.AutoSendCheckBox.TabIndex = 172
        Me.AutoSendCheckBox.UseVisualStyleBackColor = True
        '
        'AutoSendLabel
        '
        Me.AutoSendLabel.AutoSize = True
        Me.AutoSendLabel.Location = New System.Drawing.Point(21, 69)
        Me.AutoSendLabel.Name = "Label18"
        Me.AutoSendLabel.Size = New System.Drawing.Size(94, 15)
        Me.AutoSendLabel.TabIndex = 171
        Me.AutoSendLabel.Text = "Auto Send Email"
        '
        'ErrorTypeIcon
        '
        Me.ErrorTypeIcon.Image = ImageResources.IconError24
        Me.ErrorTypeIcon.Location = New System.Drawing.Point(388, 29)
        Me.ErrorTypeIcon.Name = "ErrorType"
        Me.ErrorTypeIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorTypeIcon.TabIndex = 169
        Me.ErrorTypeIcon.TabStop = False
        Me.ErrorTypeIcon.Visible = False
        '
        'SentEmailPanel
        '
        Me.SentEmailPanel.Controls.Add(Me.SentEmailDetailsGroup)
        Me.SentEmailPanel.Location = New System.Drawing.Point(0, 156)
        Me.SentEmailPanel.Name = "PanelSentEmail"
        Me.SentEmailPanel.Size = New System.Drawing.Size(728, 286)
        Me.SentEmailPanel.TabIndex = 7
        '
        'SentEmailDetailsGroup
        '
        Me.SentEmailDetailsGroup.Controls.Add(Me.NoRecordsImage)
        Me.SentEmailDetailsGroup.Controls.Add(Me.CommunicationHistoryGrid)
        Me.SentEmailDetailsGroup.Controls.Add(Me.SentSearchButton)
        Me.SentEmailDetailsGroup.Controls.Add(Me.SentToPicker)
        Me.SentEmailDetailsGroup.Controls.Add(Me.SentToLabel)
        Me.SentEmailDetailsGroup.Controls.Add(Me.SentFromPicker)
        Me.SentEmailDetailsGroup.Controls.Add(Me.SentFromLabel)
        Me.SentEmailDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SentEmailDetailsGroup.Location = New System.Drawing.Point(13, 9)
        Me.SentEmailDetailsGroup.Name = "GroupBox5"
        Me.SentEmailDetailsGroup.Size = New System.Drawing.Size(706, 461)
        Me.SentEmailDetailsGroup.TabIndex = 4
        Me.SentEmailDetailsGroup.TabStop = False
        Me.SentEmailDetailsGroup.Text = "Sent Email Details"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(265, 175)
        Me.NoRecordsImage.Name = "ImageNoRecordsCommHis"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 150
        Me.NoRecordsImage.TabStop = False
        '
        'CommunicationHistoryGrid
        '
        Me.CommunicationHistoryGrid.AllowUserToAddRows = False
        Me.CommunicationHistoryGrid.AllowUserToDeleteRows = False
        Me.CommunicationHistoryGrid.AllowUserToResizeColumns = False
        Me.CommunicationHistoryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.CommunicationHistoryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.CommunicationHistoryGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.CommunicationHistoryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CommunicationHistoryGrid.CausesValidation = False
        Me.CommunicationHistoryGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CommunicationHistoryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.CommunicationHistoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CommunicationHistoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNumberColumn, Me.SendToColumn, Me.SendOnColumn, Me.ContentColumn, Me.StatusColumn})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CommunicationHistoryGrid.DefaultCellStyle = DataGridViewCellStyle17
        Me.CommunicationHistoryGrid.EnableHeadersVisualStyles = False
        Me.CommunicationHistoryGrid.Location = New System.Drawing.Point(8, 64)
        Me.CommunicationHistoryGrid.MultiSelect = False
        Me.CommunicationHistoryGrid.Name = "DataGridViewCommHis"
        Me.CommunicationHistoryGrid.RowHeadersVisible = False
        Me.CommunicationHistoryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.CommunicationHistoryGrid.ShowCellErrors = False
        Me.CommunicationHistoryGrid.ShowCellToolTips = False
        Me.CommunicationHistoryGrid.ShowEditingIcon = False
        Me.CommunicationHistoryGrid.ShowRowErrors = False
        Me.CommunicationHistoryGrid.Size = New System.Drawing.Size(691, 389)
        Me.CommunicationHistoryGrid.TabIndex = 127
        Me.CommunicationHistoryGrid.TabStop = False
        '
        'SerialNumberColumn
        '
        Me.SerialNumberColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNumberColumn.HeaderText = "S.No."
        Me.SerialNumberColumn.Name = "SNo"
        Me.SerialNumberColumn.Width = 70
        '
        'SendToColumn
        '
        Me.SendToColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SendToColumn.DataPropertyName = "SendTo"
        Me.SendToColumn.HeaderText = "Send To"
        Me.SendToColumn.Name = "SendTo"
        Me.SendToColumn.Width = 200
        '
        'SendOnColumn
        '
        Me.SendOnColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SendOnColumn.DataPropertyName = "SendOn"
        DataGridViewCellStyle6.Format = "dd-MMM-yyyy"
        Me.SendOnColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.SendOnColumn.HeaderText = "Send On"
        Me.SendOnColumn.Name = "SendOn"
        Me.SendOnColumn.Width = 150
        '
        'ContentColumn
        '
        Me.ContentColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContentColumn.DataPropertyName = "Content"
        Me.ContentColumn.HeaderText = "Content"
        Me.ContentColumn.Name = "Content"
        Me.ContentColumn.Width = 202
        '
        'StatusColumn
        '
        Me.StatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusColumn.DataPropertyName = "Status"
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "TStatus"
        Me.StatusColumn.Width = 125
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
        Me.SentFromLabel.Name = "Label19"
        Me.SentFromLabel.Size = New System.Drawing.Size(35, 15)
        Me.SentFromLabel.TabIndex = 121
        Me.SentFromLabel.Text = "From"
        '
        'GatewayPanel
        '
        Me.GatewayPanel.Controls.Add(Me.SaveGatewayGroup)
        Me.GatewayPanel.Controls.Add(Me.GatewayDetailsGroup)
        Me.GatewayPanel.Location = New System.Drawing.Point(8, 8)
        Me.GatewayPanel.Name = "PanelGateway"
        Me.GatewayPanel.Size = New System.Drawing.Size(728, 437)
        Me.GatewayPanel.TabIndex = 2
        '
        'SaveGatewayGroup
        '
        Me.SaveGatewayGroup.Controls.Add(Me.SaveGatewayButton)
        Me.SaveGatewayGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGatewayGroup.Location = New System.Drawing.Point(626, 411)
        Me.SaveGatewayGroup.Name = "GroupBox3"
        Me.SaveGatewayGroup.Size = New System.Drawing.Size(93, 60)
        Me.SaveGatewayGroup.TabIndex = 5
        Me.SaveGatewayGroup.TabStop = False
        '
        'SaveGatewayButton
        '
        Me.SaveGatewayButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveGatewayButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveGatewayButton.FlatAppearance.BorderSize = 0
        Me.SaveGatewayButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveGatewayButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveGatewayButton.ForeColor = System.Drawing.Color.White
        Me.SaveGatewayButton.Image = ImageResources.IconSave24
        Me.SaveGatewayButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveGatewayButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveGatewayButton.Name = "btnloginsave"
        Me.SaveGatewayButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveGatewayButton.TabIndex = 6
        Me.SaveGatewayButton.Text = "Save"
        Me.SaveGatewayButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveGatewayButton.UseVisualStyleBackColor = False
        '
        'GatewayDetailsGroup
        '
        Me.GatewayDetailsGroup.Controls.Add(Me.GatewayComboBox)
        Me.GatewayDetailsGroup.Controls.Add(Me.GatewayLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.EmailRequiredLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.EmailErrorIcon)
        Me.GatewayDetailsGroup.Controls.Add(Me.EmailTextBox)
        Me.GatewayDetailsGroup.Controls.Add(Me.EmailLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.PasswordRequiredLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.PasswordErrorIcon)
        Me.GatewayDetailsGroup.Controls.Add(Me.PasswordTextBox)
        Me.GatewayDetailsGroup.Controls.Add(Me.PasswordLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.UsernameRequiredLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.UsernameErrorIcon)
        Me.GatewayDetailsGroup.Controls.Add(Me.UsernameTextBox)
        Me.GatewayDetailsGroup.Controls.Add(Me.UsernameLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.PortRequiredLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.PortErrorIcon)
        Me.GatewayDetailsGroup.Controls.Add(Me.PortTextBox)
        Me.GatewayDetailsGroup.Controls.Add(Me.PortLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.SslCheckBox)
        Me.GatewayDetailsGroup.Controls.Add(Me.SslLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.ActiveLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.ActiveCheckBox)
        Me.GatewayDetailsGroup.Controls.Add(Me.OutgoingRequiredLabel)
        Me.GatewayDetailsGroup.Controls.Add(Me.SmtpErrorIcon)
        Me.GatewayDetailsGroup.Controls.Add(Me.SmtpTextBox)
        Me.GatewayDetailsGroup.Controls.Add(Me.SmtpLabel)
        Me.GatewayDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GatewayDetailsGroup.Location = New System.Drawing.Point(13, 9)
        Me.GatewayDetailsGroup.Name = "GroupBox1"
        Me.GatewayDetailsGroup.Size = New System.Drawing.Size(706, 325)
        Me.GatewayDetailsGroup.TabIndex = 4
        Me.GatewayDetailsGroup.TabStop = False
        Me.GatewayDetailsGroup.Text = "Email Gateway Details"
        '
        'GatewayComboBox
        '
        Me.GatewayComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GatewayComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GatewayComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GatewayComboBox.FormattingEnabled = True
        Me.GatewayComboBox.Items.AddRange(New Object() {"Select", "Gmail", "Yahoo Mail", "Other"})
        Me.GatewayComboBox.Location = New System.Drawing.Point(160, 35)
        Me.GatewayComboBox.MaxLength = 5
        Me.GatewayComboBox.Name = "cmbgateway"
        Me.GatewayComboBox.Size = New System.Drawing.Size(275, 23)
        Me.GatewayComboBox.TabIndex = 0
        '
        'GatewayLabel
        '
        Me.GatewayLabel.AutoSize = True
        Me.GatewayLabel.Location = New System.Drawing.Point(27, 38)
        Me.GatewayLabel.Name = "Label17"
        Me.GatewayLabel.Size = New System.Drawing.Size(84, 15)
        Me.GatewayLabel.TabIndex = 64
        Me.GatewayLabel.Text = "Email Gateway"
        '
        'EmailRequiredLabel
        '
        Me.EmailRequiredLabel.AutoSize = True
        Me.EmailRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.EmailRequiredLabel.Location = New System.Drawing.Point(104, 75)
        Me.EmailRequiredLabel.Name = "Label14"
        Me.EmailRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.EmailRequiredLabel.TabIndex = 63
        Me.EmailRequiredLabel.Text = "*"
        '
        'EmailErrorIcon
        '
        Me.EmailErrorIcon.Image = ImageResources.IconError24
        Me.EmailErrorIcon.Location = New System.Drawing.Point(441, 74)
        Me.EmailErrorIcon.Name = "ErrorEmail"
        Me.EmailErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.EmailErrorIcon.TabIndex = 62
        Me.EmailErrorIcon.TabStop = False
        Me.EmailErrorIcon.Visible = False
        '
        'EmailTextBox
        '
        Me.EmailTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.EmailTextBox.Location = New System.Drawing.Point(160, 75)
        Me.EmailTextBox.MaxLength = 50
        Me.EmailTextBox.Name = "txtemail"
        Me.EmailTextBox.Size = New System.Drawing.Size(275, 23)
        Me.EmailTextBox.TabIndex = 1
        '
        'EmailLabel
        '
        Me.EmailLabel.AutoSize = True
        Me.EmailLabel.Location = New System.Drawing.Point(27, 78)
        Me.EmailLabel.Name = "Label16"
        Me.EmailLabel.Size = New System.Drawing.Size(81, 15)
        Me.EmailLabel.TabIndex = 61
        Me.EmailLabel.Text = "Email Address"
        '
        'PasswordRequiredLabel
        '
        Me.PasswordRequiredLabel.AutoSize = True
        Me.PasswordRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.PasswordRequiredLabel.Location = New System.Drawing.Point(79, 231)
        Me.PasswordRequiredLabel.Name = "Label12"
        Me.PasswordRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.PasswordRequiredLabel.TabIndex = 59
        Me.PasswordRequiredLabel.Text = "*"
        '
        'PasswordErrorIcon
        '
        Me.PasswordErrorIcon.Image = ImageResources.IconError24
        Me.PasswordErrorIcon.Location = New System.Drawing.Point(441, 230)
        Me.PasswordErrorIcon.Name = "ErrorPassword"
        Me.PasswordErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PasswordErrorIcon.TabIndex = 58
        Me.PasswordErrorIcon.TabStop = False
        Me.PasswordErrorIcon.Visible = False
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PasswordTextBox.Location = New System.Drawing.Point(160, 231)
        Me.PasswordTextBox.MaxLength = 50
        Me.PasswordTextBox.Name = "txtpassword"
        Me.PasswordTextBox.Size = New System.Drawing.Size(275, 23)
        Me.PasswordTextBox.TabIndex = 5
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Location = New System.Drawing.Point(27, 234)
        Me.PasswordLabel.Name = "Label13"
        Me.PasswordLabel.Size = New System.Drawing.Size(57, 15)
        Me.PasswordLabel.TabIndex = 57
        Me.PasswordLabel.Text = "Password"
        '
        'UsernameRequiredLabel
        '
        Me.UsernameRequiredLabel.AutoSize = True
        Me.UsernameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsernameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.UsernameRequiredLabel.Location = New System.Drawing.Point(88, 192)
        Me.UsernameRequiredLabel.Name = "Label7"
        Me.UsernameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.UsernameRequiredLabel.TabIndex = 55
        Me.UsernameRequiredLabel.Text = "*"
        '
        'UsernameErrorIcon
        '
        Me.UsernameErrorIcon.Image = ImageResources.IconError24
        Me.UsernameErrorIcon.Location = New System.Drawing.Point(441, 191)
        Me.UsernameErrorIcon.Name = "ErrorUsername"
        Me.UsernameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.UsernameErrorIcon.TabIndex = 54
        Me.UsernameErrorIcon.TabStop = False
        Me.UsernameErrorIcon.Visible = False
        '
        'UsernameTextBox
        '
        Me.UsernameTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.UsernameTextBox.Location = New System.Drawing.Point(160, 192)
        Me.UsernameTextBox.MaxLength = 50
        Me.UsernameTextBox.Name = "txtusername"
        Me.UsernameTextBox.Size = New System.Drawing.Size(275, 23)
        Me.UsernameTextBox.TabIndex = 4
        '
        'UsernameLabel
        '
        Me.UsernameLabel.AutoSize = True
        Me.UsernameLabel.Location = New System.Drawing.Point(27, 195)
        Me.UsernameLabel.Name = "Label11"
        Me.UsernameLabel.Size = New System.Drawing.Size(65, 15)
        Me.UsernameLabel.TabIndex = 53
        Me.UsernameLabel.Text = "User Name"
        '
        'PortRequiredLabel
        '
        Me.PortRequiredLabel.AutoSize = True
        Me.PortRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.PortRequiredLabel.Location = New System.Drawing.Point(87, 153)
        Me.PortRequiredLabel.Name = "Label2"
        Me.PortRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.PortRequiredLabel.TabIndex = 51
        Me.PortRequiredLabel.Text = "*"
        '
        'PortErrorIcon
        '
        Me.PortErrorIcon.Image = ImageResources.IconError24
        Me.PortErrorIcon.Location = New System.Drawing.Point(441, 152)
        Me.PortErrorIcon.Name = "ErrorPort"
        Me.PortErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PortErrorIcon.TabIndex = 50
        Me.PortErrorIcon.TabStop = False
        Me.PortErrorIcon.Visible = False
        '
        'PortTextBox
        '
        Me.PortTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PortTextBox.Location = New System.Drawing.Point(160, 153)
        Me.PortTextBox.MaxLength = 10
        Me.PortTextBox.Name = "txtsmptpport"
        Me.PortTextBox.Size = New System.Drawing.Size(275, 23)
        Me.PortTextBox.TabIndex = 3
        '
        'PortLabel
        '
        Me.PortLabel.AutoSize = True
        Me.PortLabel.Location = New System.Drawing.Point(27, 156)
        Me.PortLabel.Name = "Label5"
        Me.PortLabel.Size = New System.Drawing.Size(64, 15)
        Me.PortLabel.TabIndex = 49
        Me.PortLabel.Text = "Server Port"
        '
        'SslCheckBox
        '
        Me.SslCheckBox.AutoSize = True
        Me.SslCheckBox.Location = New System.Drawing.Point(160, 270)
        Me.SslCheckBox.Name = "chkssl"
        Me.SslCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SslCheckBox.TabIndex = 6
        Me.SslCheckBox.UseVisualStyleBackColor = True
        '
        'SslLabel
        '
        Me.SslLabel.AutoSize = True
        Me.SslLabel.Location = New System.Drawing.Point(27, 269)
        Me.SslLabel.Name = "Label4"
        Me.SslLabel.Size = New System.Drawing.Size(70, 15)
        Me.SslLabel.TabIndex = 47
        Me.SslLabel.Text = "Use SSL/TLS"
        '
        'ActiveLabel
        '
        Me.ActiveLabel.AutoSize = True
        Me.ActiveLabel.Location = New System.Drawing.Point(27, 299)
        Me.ActiveLabel.Name = "Label3"
        Me.ActiveLabel.Size = New System.Drawing.Size(40, 15)
        Me.ActiveLabel.TabIndex = 46
        Me.ActiveLabel.Text = "Active"
        '
        'ActiveCheckBox
        '
        Me.ActiveCheckBox.AutoSize = True
        Me.ActiveCheckBox.Location = New System.Drawing.Point(160, 300)
        Me.ActiveCheckBox.Name = "chkactive"
        Me.ActiveCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.ActiveCheckBox.TabIndex = 7
        Me.ActiveCheckBox.UseVisualStyleBackColor = True
        '
        'OutgoingRequiredLabel
        '
        Me.OutgoingRequiredLabel.AutoSize = True
        Me.OutgoingRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutgoingRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.OutgoingRequiredLabel.Location = New System.Drawing.Point(114, 114)
        Me.OutgoingRequiredLabel.Name = "Label6"
        Me.OutgoingRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.OutgoingRequiredLabel.TabIndex = 43
        Me.OutgoingRequiredLabel.Text = "*"
        '
        'SmtpErrorIcon
        '
        Me.SmtpErrorIcon.Image = ImageResources.IconError24
        Me.SmtpErrorIcon.Location = New System.Drawing.Point(441, 113)
        Me.SmtpErrorIcon.Name = "ErrorOutSMTP"
        Me.SmtpErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SmtpErrorIcon.TabIndex = 38
        Me.SmtpErrorIcon.TabStop = False
        Me.SmtpErrorIcon.Visible = False
        '
        'SmtpTextBox
        '
        Me.SmtpTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.SmtpTextBox.Location = New System.Drawing.Point(160, 114)
        Me.SmtpTextBox.MaxLength = 50
        Me.SmtpTextBox.Name = "txtsmptpout"
        Me.SmtpTextBox.Size = New System.Drawing.Size(275, 23)
        Me.SmtpTextBox.TabIndex = 2
        '
        'SmtpLabel
        '
        Me.SmtpLabel.AutoSize = True
        Me.SmtpLabel.Location = New System.Drawing.Point(27, 117)
        Me.SmtpLabel.Name = "Label1"
        Me.SmtpLabel.Size = New System.Drawing.Size(91, 15)
        Me.SmtpLabel.TabIndex = 2
        Me.SmtpLabel.Text = "Outgoing SMTP"
        '
        'SentEmailWorker
        '
        Me.SentEmailWorker.WorkerSupportsCancellation = True
        '
        'EmailManagerForm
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
        Me.Name = "frmemailmamanger"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Email Manager"
        CType(Me.ErrorTemplatesIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayoutPanel.ResumeLayout(False)
        Me.SidebarPanel.ResumeLayout(False)
        Me.SidebarPanel.PerformLayout()
        Me.NavigationMenu.ResumeLayout(False)
        Me.NavigationMenu.PerformLayout()
        Me.ContentPanel.ResumeLayout(False)
        Me.TemplatesPanel.ResumeLayout(False)
        Me.TemplateHintPanel.ResumeLayout(False)
        Me.TemplateHintPanel.PerformLayout()
        Me.SaveTemplatesGroup.ResumeLayout(False)
        Me.EmailTemplatesGroup.ResumeLayout(False)
        Me.EmailTemplatesGroup.PerformLayout()
        CType(Me.ErrorTypeIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SentEmailPanel.ResumeLayout(False)
        Me.SentEmailDetailsGroup.ResumeLayout(False)
        Me.SentEmailDetailsGroup.PerformLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommunicationHistoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GatewayPanel.ResumeLayout(False)
        Me.SaveGatewayGroup.ResumeLayout(False)
        Me.GatewayDetailsGroup.ResumeLayout(False)
        Me.GatewayDetailsGroup.PerformLayout()
        CType(Me.EmailErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsernameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PortErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmtpErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ErrorTemplatesIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SampleLabel As System.Windows.Forms.Label
    Friend WithEvents SampleCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents MessageTemplateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TemplateLabel As System.Windows.Forms.Label
    Friend WithEvents TemplateTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EventLabel As System.Windows.Forms.Label
    Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SidebarPanel As System.Windows.Forms.Panel
    Friend WithEvents NavigationMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents GatewayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemplatesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents TemplatesPanel As System.Windows.Forms.Panel
    Friend WithEvents TemplateHintPanel As System.Windows.Forms.Panel
    Friend WithEvents TemplateHintLabel As System.Windows.Forms.Label
    Friend WithEvents SaveTemplatesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveTemplatesButton As System.Windows.Forms.Button
    Friend WithEvents EmailTemplatesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents GatewayPanel As System.Windows.Forms.Panel
    Friend WithEvents SaveGatewayGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveGatewayButton As System.Windows.Forms.Button
    Friend WithEvents GatewayDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SslCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SslLabel As System.Windows.Forms.Label
    Friend WithEvents ActiveLabel As System.Windows.Forms.Label
    Friend WithEvents ActiveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OutgoingRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents SmtpErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SmtpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SmtpLabel As System.Windows.Forms.Label
    Friend WithEvents SmsQueueWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SentEmailWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents PortRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents PortErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PortTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PortLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorTypeIcon As System.Windows.Forms.PictureBox
    Friend WithEvents EmailRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents EmailErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents GatewayComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GatewayLabel As System.Windows.Forms.Label
    Friend WithEvents AutoSendCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AutoSendLabel As System.Windows.Forms.Label
    Friend WithEvents SentEmailPanel As System.Windows.Forms.Panel
    Friend WithEvents SentEmailDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SentSearchButton As System.Windows.Forms.Button
    Friend WithEvents SentToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SentToLabel As System.Windows.Forms.Label
    Friend WithEvents SentFromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SentFromLabel As System.Windows.Forms.Label
    Friend WithEvents SentEmailMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommunicationHistoryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents SerialNumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SendToColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SendOnColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContentColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
