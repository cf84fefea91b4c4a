<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsApiConfigForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SmsApiConfigForm))
        Me.ProviderRequiredLabel = New System.Windows.Forms.Label()
        Me.ProviderLabel = New System.Windows.Forms.Label()
        Me.ProviderComboBox = New System.Windows.Forms.ComboBox()
        Me.BulkSmsGroupBox = New System.Windows.Forms.GroupBox()
        Me.BulkSmsCreateButton = New System.Windows.Forms.Button()
        Me.BulkSmsPanel = New System.Windows.Forms.Panel()
        Me.BulkSmsSenderIdError = New System.Windows.Forms.PictureBox()
        Me.BulkSmsSenderIdRequiredLabel = New System.Windows.Forms.Label()
        Me.BulkSmsSenderIdTextBox = New System.Windows.Forms.TextBox()
        Me.BulkSmsSenderIdLabel = New System.Windows.Forms.Label()
        Me.BulkSmsPasswordError = New System.Windows.Forms.PictureBox()
        Me.BulkSmsPasswordRequiredLabel = New System.Windows.Forms.Label()
        Me.BulkSmsPasswordTextBox = New System.Windows.Forms.TextBox()
        Me.BulkSmsPasswordLabel = New System.Windows.Forms.Label()
        Me.BulkSmsUsernameError = New System.Windows.Forms.PictureBox()
        Me.BulkSmsUsernameRequiredLabel = New System.Windows.Forms.Label()
        Me.BulkSmsUsernameTextBox = New System.Windows.Forms.TextBox()
        Me.BulkSmsUsernameLabel = New System.Windows.Forms.Label()
        Me.TextGuruPanel = New System.Windows.Forms.Panel()
        Me.TextGuruHeaderIdError = New System.Windows.Forms.PictureBox()
        Me.TextGuruHeaderIdRequiredLabel = New System.Windows.Forms.Label()
        Me.TextGuruHeaderIdTextBox = New System.Windows.Forms.TextBox()
        Me.TextGuruHeaderIdLabel = New System.Windows.Forms.Label()
        Me.TextGuruEntityIdError = New System.Windows.Forms.PictureBox()
        Me.TextGuruEntityIdRequiredLabel = New System.Windows.Forms.Label()
        Me.TextGuruEntityIdTextBox = New System.Windows.Forms.TextBox()
        Me.TextGuruEntityIdLabel = New System.Windows.Forms.Label()
        Me.TextGuruSenderIdError = New System.Windows.Forms.PictureBox()
        Me.TextGuruGroupBox = New System.Windows.Forms.GroupBox()
        Me.TextGuruCreateButton = New System.Windows.Forms.Button()
        Me.TextGuruSenderIdRequiredLabel = New System.Windows.Forms.Label()
        Me.TextGuruSenderIdTextBox = New System.Windows.Forms.TextBox()
        Me.TextGuruSenderIdLabel = New System.Windows.Forms.Label()
        Me.TextGuruPasswordError = New System.Windows.Forms.PictureBox()
        Me.TextGuruPasswordRequiredLabel = New System.Windows.Forms.Label()
        Me.TextGuruPasswordTextBox = New System.Windows.Forms.TextBox()
        Me.TextGuruPasswordLabel = New System.Windows.Forms.Label()
        Me.TextGuruUsernameError = New System.Windows.Forms.PictureBox()
        Me.TextGuruUsernameRequiredLabel = New System.Windows.Forms.Label()
        Me.TextGuruUsernameTextBox = New System.Windows.Forms.TextBox()
        Me.TextGuruUsernameLabel = New System.Windows.Forms.Label()
        Me.TextLocalPanel = New System.Windows.Forms.Panel()
        Me.TextLocalSenderIdError = New System.Windows.Forms.PictureBox()
        Me.TextLocalGroupBox = New System.Windows.Forms.GroupBox()
        Me.TextLocalCreateButton = New System.Windows.Forms.Button()
        Me.TextLocalSenderIdRequiredLabel = New System.Windows.Forms.Label()
        Me.TextLocalSenderIdTextBox = New System.Windows.Forms.TextBox()
        Me.TextLocalSenderIdLabel = New System.Windows.Forms.Label()
        Me.TextLocalApiKeyError = New System.Windows.Forms.PictureBox()
        Me.TextLocalApiKeyRequiredLabel = New System.Windows.Forms.Label()
        Me.TextLocalApiKeyTextBox = New System.Windows.Forms.TextBox()
        Me.TextLocalApiKeyLabel = New System.Windows.Forms.Label()
        Me.BulkSmsGroupBox.SuspendLayout()
        Me.BulkSmsPanel.SuspendLayout()
        CType(Me.BulkSmsSenderIdError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BulkSmsPasswordError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BulkSmsUsernameError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TextGuruPanel.SuspendLayout()
        CType(Me.TextGuruHeaderIdError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextGuruEntityIdError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextGuruSenderIdError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TextGuruGroupBox.SuspendLayout()
        CType(Me.TextGuruPasswordError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextGuruUsernameError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TextLocalPanel.SuspendLayout()
        CType(Me.TextLocalSenderIdError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TextLocalGroupBox.SuspendLayout()
        CType(Me.TextLocalApiKeyError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProviderRequiredLabel
        '
        Me.ProviderRequiredLabel.AutoSize = True
        Me.ProviderRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProviderRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.ProviderRequiredLabel.Location = New System.Drawing.Point(104, 17)
        Me.ProviderRequiredLabel.Name = "Label6"
        Me.ProviderRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.ProviderRequiredLabel.TabIndex = 127
        Me.ProviderRequiredLabel.Text = "*"
        '
        'ProviderLabel
        '
        Me.ProviderLabel.AutoSize = True
        Me.ProviderLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProviderLabel.Location = New System.Drawing.Point(30, 20)
        Me.ProviderLabel.Name = "Label1"
        Me.ProviderLabel.Size = New System.Drawing.Size(77, 15)
        Me.ProviderLabel.TabIndex = 2
        Me.ProviderLabel.Text = "SMS Provider"
        '
        'ProviderComboBox
        '
        Me.ProviderComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProviderComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProviderComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProviderComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProviderComboBox.FormattingEnabled = True
        Me.ProviderComboBox.Items.AddRange(New Object() {"TextGuru", "TextLocal", "BulkSMSGateway"})
        Me.ProviderComboBox.Location = New System.Drawing.Point(160, 15)
        Me.ProviderComboBox.MaxLength = 50
        Me.ProviderComboBox.Name = "cmbprovider"
        Me.ProviderComboBox.Size = New System.Drawing.Size(210, 23)
        Me.ProviderComboBox.TabIndex = 206
        '
        'BulkSmsGroupBox
        '
        Me.BulkSmsGroupBox.Controls.Add(Me.BulkSmsCreateButton)
        Me.BulkSmsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BulkSmsGroupBox.Location = New System.Drawing.Point(236, 103)
        Me.BulkSmsGroupBox.Name = "GroupBox3"
        Me.BulkSmsGroupBox.Size = New System.Drawing.Size(118, 60)
        Me.BulkSmsGroupBox.TabIndex = 136
        Me.BulkSmsGroupBox.TabStop = False
        '
        'BulkSmsCreateButton
        '
        Me.BulkSmsCreateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BulkSmsCreateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BulkSmsCreateButton.FlatAppearance.BorderSize = 0
        Me.BulkSmsCreateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BulkSmsCreateButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BulkSmsCreateButton.ForeColor = System.Drawing.Color.White
        Me.BulkSmsCreateButton.Image = ImageResources.IconSave24
        Me.BulkSmsCreateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BulkSmsCreateButton.Location = New System.Drawing.Point(7, 16)
        Me.BulkSmsCreateButton.Name = "btnbulksms"
        Me.BulkSmsCreateButton.Size = New System.Drawing.Size(105, 35)
        Me.BulkSmsCreateButton.TabIndex = 3
        Me.BulkSmsCreateButton.Text = "Create API"
        Me.BulkSmsCreateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BulkSmsCreateButton.UseVisualStyleBackColor = False
        '
        'BulkSmsPanel
        '
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsSenderIdError)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsGroupBox)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsSenderIdRequiredLabel)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsSenderIdTextBox)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsSenderIdLabel)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsPasswordError)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsPasswordRequiredLabel)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsPasswordTextBox)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsPasswordLabel)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsUsernameError)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsUsernameRequiredLabel)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsUsernameTextBox)
        Me.BulkSmsPanel.Controls.Add(Me.BulkSmsUsernameLabel)
        Me.BulkSmsPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BulkSmsPanel.Location = New System.Drawing.Point(544, 35)
        Me.BulkSmsPanel.Name = "PanelBulkSMSGateway"
        Me.BulkSmsPanel.Size = New System.Drawing.Size(384, 173)
        Me.BulkSmsPanel.TabIndex = 207
        Me.BulkSmsPanel.Visible = False
        '
        'BulkSmsSenderIdError
        '
        Me.BulkSmsSenderIdError.Image = ImageResources.IconError24
        Me.BulkSmsSenderIdError.Location = New System.Drawing.Point(360, 73)
        Me.BulkSmsSenderIdError.Name = "ErrorBulkSMSSenderId"
        Me.BulkSmsSenderIdError.Size = New System.Drawing.Size(24, 24)
        Me.BulkSmsSenderIdError.TabIndex = 230
        Me.BulkSmsSenderIdError.TabStop = False
        Me.BulkSmsSenderIdError.Visible = False
        '
        'BulkSmsSenderIdRequiredLabel
        '
        Me.BulkSmsSenderIdRequiredLabel.AutoSize = True
        Me.BulkSmsSenderIdRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BulkSmsSenderIdRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.BulkSmsSenderIdRequiredLabel.Location = New System.Drawing.Point(67, 74)
        Me.BulkSmsSenderIdRequiredLabel.Name = "Label19"
        Me.BulkSmsSenderIdRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.BulkSmsSenderIdRequiredLabel.TabIndex = 229
        Me.BulkSmsSenderIdRequiredLabel.Text = "*"
        '
        'BulkSmsSenderIdTextBox
        '
        Me.BulkSmsSenderIdTextBox.Location = New System.Drawing.Point(144, 74)
        Me.BulkSmsSenderIdTextBox.MaxLength = 6
        Me.BulkSmsSenderIdTextBox.Name = "txtbulksmssenderid"
        Me.BulkSmsSenderIdTextBox.Size = New System.Drawing.Size(210, 23)
        Me.BulkSmsSenderIdTextBox.TabIndex = 3
        '
        'BulkSmsSenderIdLabel
        '
        Me.BulkSmsSenderIdLabel.AutoSize = True
        Me.BulkSmsSenderIdLabel.Location = New System.Drawing.Point(14, 77)
        Me.BulkSmsSenderIdLabel.Name = "Label20"
        Me.BulkSmsSenderIdLabel.Size = New System.Drawing.Size(57, 15)
        Me.BulkSmsSenderIdLabel.TabIndex = 228
        Me.BulkSmsSenderIdLabel.Text = "Sender ID"
        '
        'BulkSmsPasswordError
        '
        Me.BulkSmsPasswordError.Image = ImageResources.IconError24
        Me.BulkSmsPasswordError.Location = New System.Drawing.Point(360, 39)
        Me.BulkSmsPasswordError.Name = "ErrorBulkSMSPassword"
        Me.BulkSmsPasswordError.Size = New System.Drawing.Size(24, 24)
        Me.BulkSmsPasswordError.TabIndex = 222
        Me.BulkSmsPasswordError.TabStop = False
        Me.BulkSmsPasswordError.Visible = False
        '
        'BulkSmsPasswordRequiredLabel
        '
        Me.BulkSmsPasswordRequiredLabel.AutoSize = True
        Me.BulkSmsPasswordRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BulkSmsPasswordRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.BulkSmsPasswordRequiredLabel.Location = New System.Drawing.Point(93, 40)
        Me.BulkSmsPasswordRequiredLabel.Name = "Label2"
        Me.BulkSmsPasswordRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.BulkSmsPasswordRequiredLabel.TabIndex = 221
        Me.BulkSmsPasswordRequiredLabel.Text = "*"
        '
        'BulkSmsPasswordTextBox
        '
        Me.BulkSmsPasswordTextBox.Location = New System.Drawing.Point(144, 40)
        Me.BulkSmsPasswordTextBox.MaxLength = 100
        Me.BulkSmsPasswordTextBox.Name = "txtbulksmspassword"
        Me.BulkSmsPasswordTextBox.Size = New System.Drawing.Size(210, 23)
        Me.BulkSmsPasswordTextBox.TabIndex = 2
        '
        'BulkSmsPasswordLabel
        '
        Me.BulkSmsPasswordLabel.AutoSize = True
        Me.BulkSmsPasswordLabel.Location = New System.Drawing.Point(14, 43)
        Me.BulkSmsPasswordLabel.Name = "Label3"
        Me.BulkSmsPasswordLabel.Size = New System.Drawing.Size(83, 15)
        Me.BulkSmsPasswordLabel.TabIndex = 220
        Me.BulkSmsPasswordLabel.Text = "SMS Password"
        '
        'BulkSmsUsernameError
        '
        Me.BulkSmsUsernameError.Image = ImageResources.IconError24
        Me.BulkSmsUsernameError.Location = New System.Drawing.Point(360, 5)
        Me.BulkSmsUsernameError.Name = "ErrorBulkSMSUsername"
        Me.BulkSmsUsernameError.Size = New System.Drawing.Size(24, 24)
        Me.BulkSmsUsernameError.TabIndex = 218
        Me.BulkSmsUsernameError.TabStop = False
        Me.BulkSmsUsernameError.Visible = False
        '
        'BulkSmsUsernameRequiredLabel
        '
        Me.BulkSmsUsernameRequiredLabel.AutoSize = True
        Me.BulkSmsUsernameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BulkSmsUsernameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.BulkSmsUsernameRequiredLabel.Location = New System.Drawing.Point(97, 6)
        Me.BulkSmsUsernameRequiredLabel.Name = "Label17"
        Me.BulkSmsUsernameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.BulkSmsUsernameRequiredLabel.TabIndex = 217
        Me.BulkSmsUsernameRequiredLabel.Text = "*"
        '
        'BulkSmsUsernameTextBox
        '
        Me.BulkSmsUsernameTextBox.Location = New System.Drawing.Point(144, 6)
        Me.BulkSmsUsernameTextBox.MaxLength = 100
        Me.BulkSmsUsernameTextBox.Name = "txtbulksmsusername"
        Me.BulkSmsUsernameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.BulkSmsUsernameTextBox.TabIndex = 1
        '
        'BulkSmsUsernameLabel
        '
        Me.BulkSmsUsernameLabel.AutoSize = True
        Me.BulkSmsUsernameLabel.Location = New System.Drawing.Point(14, 9)
        Me.BulkSmsUsernameLabel.Name = "Label18"
        Me.BulkSmsUsernameLabel.Size = New System.Drawing.Size(86, 15)
        Me.BulkSmsUsernameLabel.TabIndex = 216
        Me.BulkSmsUsernameLabel.Text = "SMS Username"
        '
        'TextGuruPanel
        '
        Me.TextGuruPanel.Controls.Add(Me.TextGuruHeaderIdError)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruHeaderIdRequiredLabel)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruHeaderIdTextBox)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruHeaderIdLabel)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruEntityIdError)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruEntityIdRequiredLabel)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruEntityIdTextBox)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruEntityIdLabel)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruSenderIdError)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruGroupBox)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruSenderIdRequiredLabel)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruSenderIdTextBox)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruSenderIdLabel)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruPasswordError)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruPasswordRequiredLabel)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruPasswordTextBox)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruPasswordLabel)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruUsernameError)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruUsernameRequiredLabel)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruUsernameTextBox)
        Me.TextGuruPanel.Controls.Add(Me.TextGuruUsernameLabel)
        Me.TextGuruPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGuruPanel.Location = New System.Drawing.Point(33, 208)
        Me.TextGuruPanel.Name = "PanelTextGuru"
        Me.TextGuruPanel.Size = New System.Drawing.Size(384, 234)
        Me.TextGuruPanel.TabIndex = 231
        Me.TextGuruPanel.Visible = False
        '
        'TextGuruHeaderIdError
        '
        Me.TextGuruHeaderIdError.Image = ImageResources.IconError24
        Me.TextGuruHeaderIdError.Location = New System.Drawing.Point(360, 141)
        Me.TextGuruHeaderIdError.Name = "ErrorTextGuruHeaderId"
        Me.TextGuruHeaderIdError.Size = New System.Drawing.Size(24, 24)
        Me.TextGuruHeaderIdError.TabIndex = 238
        Me.TextGuruHeaderIdError.TabStop = False
        Me.TextGuruHeaderIdError.Visible = False
        '
        'TextGuruHeaderIdRequiredLabel
        '
        Me.TextGuruHeaderIdRequiredLabel.AutoSize = True
        Me.TextGuruHeaderIdRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGuruHeaderIdRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.TextGuruHeaderIdRequiredLabel.Location = New System.Drawing.Point(92, 142)
        Me.TextGuruHeaderIdRequiredLabel.Name = "Label27"
        Me.TextGuruHeaderIdRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.TextGuruHeaderIdRequiredLabel.TabIndex = 237
        Me.TextGuruHeaderIdRequiredLabel.Text = "*"
        '
        'TextGuruHeaderIdTextBox
        '
        Me.TextGuruHeaderIdTextBox.Location = New System.Drawing.Point(144, 142)
        Me.TextGuruHeaderIdTextBox.MaxLength = 50
        Me.TextGuruHeaderIdTextBox.Name = "txttextguruheaderid"
        Me.TextGuruHeaderIdTextBox.Size = New System.Drawing.Size(210, 23)
        Me.TextGuruHeaderIdTextBox.TabIndex = 5
        '
        'TextGuruHeaderIdLabel
        '
        Me.TextGuruHeaderIdLabel.AutoSize = True
        Me.TextGuruHeaderIdLabel.Location = New System.Drawing.Point(14, 145)
        Me.TextGuruHeaderIdLabel.Name = "Label28"
        Me.TextGuruHeaderIdLabel.Size = New System.Drawing.Size(82, 15)
        Me.TextGuruHeaderIdLabel.TabIndex = 236
        Me.TextGuruHeaderIdLabel.Text = "DLT Header ID"
        '
        'TextGuruEntityIdError
        '
        Me.TextGuruEntityIdError.Image = ImageResources.IconError24
        Me.TextGuruEntityIdError.Location = New System.Drawing.Point(360, 107)
        Me.TextGuruEntityIdError.Name = "ErrorTextGuruEntityId"
        Me.TextGuruEntityIdError.Size = New System.Drawing.Size(24, 24)
        Me.TextGuruEntityIdError.TabIndex = 234
        Me.TextGuruEntityIdError.TabStop = False
        Me.TextGuruEntityIdError.Visible = False
        '
        'TextGuruEntityIdRequiredLabel
        '
        Me.TextGuruEntityIdRequiredLabel.AutoSize = True
        Me.TextGuruEntityIdRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGuruEntityIdRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.TextGuruEntityIdRequiredLabel.Location = New System.Drawing.Point(84, 108)
        Me.TextGuruEntityIdRequiredLabel.Name = "Label29"
        Me.TextGuruEntityIdRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.TextGuruEntityIdRequiredLabel.TabIndex = 233
        Me.TextGuruEntityIdRequiredLabel.Text = "*"
        '
        'TextGuruEntityIdTextBox
        '
        Me.TextGuruEntityIdTextBox.Location = New System.Drawing.Point(144, 108)
        Me.TextGuruEntityIdTextBox.MaxLength = 50
        Me.TextGuruEntityIdTextBox.Name = "txttextguruentity"
        Me.TextGuruEntityIdTextBox.Size = New System.Drawing.Size(210, 23)
        Me.TextGuruEntityIdTextBox.TabIndex = 4
        '
        'TextGuruEntityIdLabel
        '
        Me.TextGuruEntityIdLabel.AutoSize = True
        Me.TextGuruEntityIdLabel.Location = New System.Drawing.Point(14, 111)
        Me.TextGuruEntityIdLabel.Name = "Label30"
        Me.TextGuruEntityIdLabel.Size = New System.Drawing.Size(74, 15)
        Me.TextGuruEntityIdLabel.TabIndex = 232
        Me.TextGuruEntityIdLabel.Text = "DLT Entity ID"
        '
        'TextGuruSenderIdError
        '
        Me.TextGuruSenderIdError.Image = ImageResources.IconError24
        Me.TextGuruSenderIdError.Location = New System.Drawing.Point(360, 73)
        Me.TextGuruSenderIdError.Name = "ErrorTextGuruSenderId"
        Me.TextGuruSenderIdError.Size = New System.Drawing.Size(24, 24)
        Me.TextGuruSenderIdError.TabIndex = 230
        Me.TextGuruSenderIdError.TabStop = False
        Me.TextGuruSenderIdError.Visible = False
        '
        'TextGuruGroupBox
        '
        Me.TextGuruGroupBox.Controls.Add(Me.TextGuruCreateButton)
        Me.TextGuruGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TextGuruGroupBox.Location = New System.Drawing.Point(236, 171)
        Me.TextGuruGroupBox.Name = "GroupBox2"
        Me.TextGuruGroupBox.Size = New System.Drawing.Size(118, 60)
        Me.TextGuruGroupBox.TabIndex = 136
        Me.TextGuruGroupBox.TabStop = False
        '
        'TextGuruCreateButton
        '
        Me.TextGuruCreateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TextGuruCreateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextGuruCreateButton.FlatAppearance.BorderSize = 0
        Me.TextGuruCreateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextGuruCreateButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TextGuruCreateButton.ForeColor = System.Drawing.Color.White
        Me.TextGuruCreateButton.Image = ImageResources.IconSave24
        Me.TextGuruCreateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TextGuruCreateButton.Location = New System.Drawing.Point(7, 16)
        Me.TextGuruCreateButton.Name = "btntextguru"
        Me.TextGuruCreateButton.Size = New System.Drawing.Size(105, 35)
        Me.TextGuruCreateButton.TabIndex = 3
        Me.TextGuruCreateButton.Text = "Create API"
        Me.TextGuruCreateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TextGuruCreateButton.UseVisualStyleBackColor = False
        '
        'TextGuruSenderIdRequiredLabel
        '
        Me.TextGuruSenderIdRequiredLabel.AutoSize = True
        Me.TextGuruSenderIdRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGuruSenderIdRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.TextGuruSenderIdRequiredLabel.Location = New System.Drawing.Point(67, 74)
        Me.TextGuruSenderIdRequiredLabel.Name = "Label21"
        Me.TextGuruSenderIdRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.TextGuruSenderIdRequiredLabel.TabIndex = 229
        Me.TextGuruSenderIdRequiredLabel.Text = "*"
        '
        'TextGuruSenderIdTextBox
        '
        Me.TextGuruSenderIdTextBox.Location = New System.Drawing.Point(144, 74)
        Me.TextGuruSenderIdTextBox.MaxLength = 6
        Me.TextGuruSenderIdTextBox.Name = "txttextgurusenderid"
        Me.TextGuruSenderIdTextBox.Size = New System.Drawing.Size(210, 23)
        Me.TextGuruSenderIdTextBox.TabIndex = 3
        '
        'TextGuruSenderIdLabel
        '
        Me.TextGuruSenderIdLabel.AutoSize = True
        Me.TextGuruSenderIdLabel.Location = New System.Drawing.Point(14, 77)
        Me.TextGuruSenderIdLabel.Name = "Label22"
        Me.TextGuruSenderIdLabel.Size = New System.Drawing.Size(57, 15)
        Me.TextGuruSenderIdLabel.TabIndex = 228
        Me.TextGuruSenderIdLabel.Text = "Sender ID"
        '
        'TextGuruPasswordError
        '
        Me.TextGuruPasswordError.Image = ImageResources.IconError24
        Me.TextGuruPasswordError.Location = New System.Drawing.Point(360, 39)
        Me.TextGuruPasswordError.Name = "ErrorTextGuruPassword"
        Me.TextGuruPasswordError.Size = New System.Drawing.Size(24, 24)
        Me.TextGuruPasswordError.TabIndex = 222
        Me.TextGuruPasswordError.TabStop = False
        Me.TextGuruPasswordError.Visible = False
        '
        'TextGuruPasswordRequiredLabel
        '
        Me.TextGuruPasswordRequiredLabel.AutoSize = True
        Me.TextGuruPasswordRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGuruPasswordRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.TextGuruPasswordRequiredLabel.Location = New System.Drawing.Point(93, 40)
        Me.TextGuruPasswordRequiredLabel.Name = "Label23"
        Me.TextGuruPasswordRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.TextGuruPasswordRequiredLabel.TabIndex = 221
        Me.TextGuruPasswordRequiredLabel.Text = "*"
        '
        'TextGuruPasswordTextBox
        '
        Me.TextGuruPasswordTextBox.Location = New System.Drawing.Point(144, 40)
        Me.TextGuruPasswordTextBox.MaxLength = 100
        Me.TextGuruPasswordTextBox.Name = "txttextgurupassword"
        Me.TextGuruPasswordTextBox.Size = New System.Drawing.Size(210, 23)
        Me.TextGuruPasswordTextBox.TabIndex = 2
        '
        'TextGuruPasswordLabel
        '
        Me.TextGuruPasswordLabel.AutoSize = True
        Me.TextGuruPasswordLabel.Location = New System.Drawing.Point(14, 43)
        Me.TextGuruPasswordLabel.Name = "Label24"
        Me.TextGuruPasswordLabel.Size = New System.Drawing.Size(83, 15)
        Me.TextGuruPasswordLabel.TabIndex = 220
        Me.TextGuruPasswordLabel.Text = "SMS Password"
        '
        'TextGuruUsernameError
        '
        Me.TextGuruUsernameError.Image = ImageResources.IconError24
        Me.TextGuruUsernameError.Location = New System.Drawing.Point(360, 5)
        Me.TextGuruUsernameError.Name = "ErrorTextGuruUsername"
        Me.TextGuruUsernameError.Size = New System.Drawing.Size(24, 24)
        Me.TextGuruUsernameError.TabIndex = 218
        Me.TextGuruUsernameError.TabStop = False
        Me.TextGuruUsernameError.Visible = False
        '
        'TextGuruUsernameRequiredLabel
        '
        Me.TextGuruUsernameRequiredLabel.AutoSize = True
        Me.TextGuruUsernameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGuruUsernameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.TextGuruUsernameRequiredLabel.Location = New System.Drawing.Point(97, 6)
        Me.TextGuruUsernameRequiredLabel.Name = "Label25"
        Me.TextGuruUsernameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.TextGuruUsernameRequiredLabel.TabIndex = 217
        Me.TextGuruUsernameRequiredLabel.Text = "*"
        '
        'TextGuruUsernameTextBox
        '
        Me.TextGuruUsernameTextBox.Location = New System.Drawing.Point(144, 6)
        Me.TextGuruUsernameTextBox.MaxLength = 100
        Me.TextGuruUsernameTextBox.Name = "txttextguruusername"
        Me.TextGuruUsernameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.TextGuruUsernameTextBox.TabIndex = 1
        '
        'TextGuruUsernameLabel
        '
        Me.TextGuruUsernameLabel.AutoSize = True
        Me.TextGuruUsernameLabel.Location = New System.Drawing.Point(14, 9)
        Me.TextGuruUsernameLabel.Name = "Label26"
        Me.TextGuruUsernameLabel.Size = New System.Drawing.Size(86, 15)
        Me.TextGuruUsernameLabel.TabIndex = 216
        Me.TextGuruUsernameLabel.Text = "SMS Username"
        '
        'TextLocalPanel
        '
        Me.TextLocalPanel.Controls.Add(Me.TextLocalSenderIdError)
        Me.TextLocalPanel.Controls.Add(Me.TextLocalGroupBox)
        Me.TextLocalPanel.Controls.Add(Me.TextLocalSenderIdRequiredLabel)
        Me.TextLocalPanel.Controls.Add(Me.TextLocalSenderIdTextBox)
        Me.TextLocalPanel.Controls.Add(Me.TextLocalSenderIdLabel)
        Me.TextLocalPanel.Controls.Add(Me.TextLocalApiKeyError)
        Me.TextLocalPanel.Controls.Add(Me.TextLocalApiKeyRequiredLabel)
        Me.TextLocalPanel.Controls.Add(Me.TextLocalApiKeyTextBox)
        Me.TextLocalPanel.Controls.Add(Me.TextLocalApiKeyLabel)
        Me.TextLocalPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLocalPanel.Location = New System.Drawing.Point(16, 44)
        Me.TextLocalPanel.Name = "PanelTextLocal"
        Me.TextLocalPanel.Size = New System.Drawing.Size(384, 131)
        Me.TextLocalPanel.TabIndex = 232
        Me.TextLocalPanel.Visible = False
        '
        'TextLocalSenderIdError
        '
        Me.TextLocalSenderIdError.Image = ImageResources.IconError24
        Me.TextLocalSenderIdError.Location = New System.Drawing.Point(360, 39)
        Me.TextLocalSenderIdError.Name = "ErrorTextLocalSenderId"
        Me.TextLocalSenderIdError.Size = New System.Drawing.Size(24, 24)
        Me.TextLocalSenderIdError.TabIndex = 230
        Me.TextLocalSenderIdError.TabStop = False
        Me.TextLocalSenderIdError.Visible = False
        '
        'TextLocalGroupBox
        '
        Me.TextLocalGroupBox.Controls.Add(Me.TextLocalCreateButton)
        Me.TextLocalGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TextLocalGroupBox.Location = New System.Drawing.Point(236, 69)
        Me.TextLocalGroupBox.Name = "GroupBox4"
        Me.TextLocalGroupBox.Size = New System.Drawing.Size(118, 60)
        Me.TextLocalGroupBox.TabIndex = 136
        Me.TextLocalGroupBox.TabStop = False
        '
        'TextLocalCreateButton
        '
        Me.TextLocalCreateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TextLocalCreateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextLocalCreateButton.FlatAppearance.BorderSize = 0
        Me.TextLocalCreateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextLocalCreateButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TextLocalCreateButton.ForeColor = System.Drawing.Color.White
        Me.TextLocalCreateButton.Image = ImageResources.IconSave24
        Me.TextLocalCreateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TextLocalCreateButton.Location = New System.Drawing.Point(7, 16)
        Me.TextLocalCreateButton.Name = "btntextlocal"
        Me.TextLocalCreateButton.Size = New System.Drawing.Size(105, 35)
        Me.TextLocalCreateButton.TabIndex = 3
        Me.TextLocalCreateButton.Text = "Create API"
        Me.TextLocalCreateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TextLocalCreateButton.UseVisualStyleBackColor = False
        '
        'TextLocalSenderIdRequiredLabel
        '
        Me.TextLocalSenderIdRequiredLabel.AutoSize = True
        Me.TextLocalSenderIdRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLocalSenderIdRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.TextLocalSenderIdRequiredLabel.Location = New System.Drawing.Point(67, 40)
        Me.TextLocalSenderIdRequiredLabel.Name = "Label31"
        Me.TextLocalSenderIdRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.TextLocalSenderIdRequiredLabel.TabIndex = 229
        Me.TextLocalSenderIdRequiredLabel.Text = "*"
        '
        'TextLocalSenderIdTextBox
        '
        Me.TextLocalSenderIdTextBox.Location = New System.Drawing.Point(144, 40)
        Me.TextLocalSenderIdTextBox.MaxLength = 6
        Me.TextLocalSenderIdTextBox.Name = "txttextlocalsenderid"
        Me.TextLocalSenderIdTextBox.Size = New System.Drawing.Size(210, 23)
        Me.TextLocalSenderIdTextBox.TabIndex = 2
        '
        'TextLocalSenderIdLabel
        '
        Me.TextLocalSenderIdLabel.AutoSize = True
        Me.TextLocalSenderIdLabel.Location = New System.Drawing.Point(14, 43)
        Me.TextLocalSenderIdLabel.Name = "Label32"
        Me.TextLocalSenderIdLabel.Size = New System.Drawing.Size(57, 15)
        Me.TextLocalSenderIdLabel.TabIndex = 228
        Me.TextLocalSenderIdLabel.Text = "Sender ID"
        '
        'TextLocalApiKeyError
        '
        Me.TextLocalApiKeyError.Image = ImageResources.IconError24
        Me.TextLocalApiKeyError.Location = New System.Drawing.Point(360, 5)
        Me.TextLocalApiKeyError.Name = "ErrorTextLocalAPIKey"
        Me.TextLocalApiKeyError.Size = New System.Drawing.Size(24, 24)
        Me.TextLocalApiKeyError.TabIndex = 218
        Me.TextLocalApiKeyError.TabStop = False
        Me.TextLocalApiKeyError.Visible = False
        '
        'TextLocalApiKeyRequiredLabel
        '
        Me.TextLocalApiKeyRequiredLabel.AutoSize = True
        Me.TextLocalApiKeyRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLocalApiKeyRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.TextLocalApiKeyRequiredLabel.Location = New System.Drawing.Point(57, 6)
        Me.TextLocalApiKeyRequiredLabel.Name = "Label35"
        Me.TextLocalApiKeyRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.TextLocalApiKeyRequiredLabel.TabIndex = 217
        Me.TextLocalApiKeyRequiredLabel.Text = "*"
        '
        'TextLocalApiKeyTextBox
        '
        Me.TextLocalApiKeyTextBox.Location = New System.Drawing.Point(144, 6)
        Me.TextLocalApiKeyTextBox.MaxLength = 200
        Me.TextLocalApiKeyTextBox.Name = "txttextlocalapikey"
        Me.TextLocalApiKeyTextBox.Size = New System.Drawing.Size(210, 23)
        Me.TextLocalApiKeyTextBox.TabIndex = 1
        '
        'TextLocalApiKeyLabel
        '
        Me.TextLocalApiKeyLabel.AutoSize = True
        Me.TextLocalApiKeyLabel.Location = New System.Drawing.Point(14, 9)
        Me.TextLocalApiKeyLabel.Name = "Label36"
        Me.TextLocalApiKeyLabel.Size = New System.Drawing.Size(47, 15)
        Me.TextLocalApiKeyLabel.TabIndex = 216
        Me.TextLocalApiKeyLabel.Text = "API Key"
        '
        'SmsApiConfigForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(411, 178)
        Me.Controls.Add(Me.TextLocalPanel)
        Me.Controls.Add(Me.TextGuruPanel)
        Me.Controls.Add(Me.BulkSmsPanel)
        Me.Controls.Add(Me.ProviderComboBox)
        Me.Controls.Add(Me.ProviderLabel)
        Me.Controls.Add(Me.ProviderRequiredLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsmsapiconfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS API Configuration"
        Me.BulkSmsGroupBox.ResumeLayout(False)
        Me.BulkSmsPanel.ResumeLayout(False)
        Me.BulkSmsPanel.PerformLayout()
        CType(Me.BulkSmsSenderIdError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BulkSmsPasswordError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BulkSmsUsernameError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TextGuruPanel.ResumeLayout(False)
        Me.TextGuruPanel.PerformLayout()
        CType(Me.TextGuruHeaderIdError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextGuruEntityIdError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextGuruSenderIdError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TextGuruGroupBox.ResumeLayout(False)
        CType(Me.TextGuruPasswordError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextGuruUsernameError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TextLocalPanel.ResumeLayout(False)
        Me.TextLocalPanel.PerformLayout()
        CType(Me.TextLocalSenderIdError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TextLocalGroupBox.ResumeLayout(False)
        CType(Me.TextLocalApiKeyError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProviderRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents ProviderLabel As System.Windows.Forms.Label
    Friend WithEvents ProviderComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BulkSmsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents BulkSmsCreateButton As System.Windows.Forms.Button
    Friend WithEvents BulkSmsPanel As Panel
    Friend WithEvents BulkSmsSenderIdError As PictureBox
    Friend WithEvents BulkSmsSenderIdRequiredLabel As Label
    Friend WithEvents BulkSmsSenderIdTextBox As TextBox
    Friend WithEvents BulkSmsSenderIdLabel As Label
    Friend WithEvents BulkSmsPasswordError As PictureBox
    Friend WithEvents BulkSmsPasswordRequiredLabel As Label
    Friend WithEvents BulkSmsPasswordTextBox As TextBox
    Friend WithEvents BulkSmsPasswordLabel As Label
    Friend WithEvents BulkSmsUsernameError As PictureBox
    Friend WithEvents BulkSmsUsernameRequiredLabel As Label
    Friend WithEvents BulkSmsUsernameTextBox As TextBox
    Friend WithEvents BulkSmsUsernameLabel As Label
    Friend WithEvents TextGuruPanel As Panel
    Friend WithEvents TextGuruHeaderIdError As PictureBox
    Friend WithEvents TextGuruHeaderIdRequiredLabel As Label
    Friend WithEvents TextGuruHeaderIdTextBox As TextBox
    Friend WithEvents TextGuruHeaderIdLabel As Label
    Friend WithEvents TextGuruEntityIdError As PictureBox
    Friend WithEvents TextGuruEntityIdRequiredLabel As Label
    Friend WithEvents TextGuruEntityIdTextBox As TextBox
    Friend WithEvents TextGuruEntityIdLabel As Label
    Friend WithEvents TextGuruSenderIdError As PictureBox
    Friend WithEvents TextGuruGroupBox As GroupBox
    Friend WithEvents TextGuruCreateButton As Button
    Friend WithEvents TextGuruSenderIdRequiredLabel As Label
    Friend WithEvents TextGuruSenderIdTextBox As TextBox
    Friend WithEvents TextGuruSenderIdLabel As Label
    Friend WithEvents TextGuruPasswordError As PictureBox
    Friend WithEvents TextGuruPasswordRequiredLabel As Label
    Friend WithEvents TextGuruPasswordTextBox As TextBox
    Friend WithEvents TextGuruPasswordLabel As Label
    Friend WithEvents TextGuruUsernameError As PictureBox
    Friend WithEvents TextGuruUsernameRequiredLabel As Label
    Friend WithEvents TextGuruUsernameTextBox As TextBox
    Friend WithEvents TextGuruUsernameLabel As Label
    Friend WithEvents TextLocalPanel As Panel
    Friend WithEvents TextLocalSenderIdError As PictureBox
    Friend WithEvents TextLocalGroupBox As GroupBox
    Friend WithEvents TextLocalCreateButton As Button
    Friend WithEvents TextLocalSenderIdRequiredLabel As Label
    Friend WithEvents TextLocalSenderIdTextBox As TextBox
    Friend WithEvents TextLocalSenderIdLabel As Label
    Friend WithEvents TextLocalApiKeyError As PictureBox
    Friend WithEvents TextLocalApiKeyRequiredLabel As Label
    Friend WithEvents TextLocalApiKeyTextBox As TextBox
    Friend WithEvents TextLocalApiKeyLabel As Label
End Class
