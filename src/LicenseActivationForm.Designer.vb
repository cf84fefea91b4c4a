<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseActivationForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseActivationForm))
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailMaskLabel = New System.Windows.Forms.Label()
        Me.SendCodeButton = New System.Windows.Forms.Button()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.EmailRetryTipLabel = New System.Windows.Forms.Label()
        Me.EmailSpamTipLabel = New System.Windows.Forms.Label()
        Me.EmailCorrectTipLabel = New System.Windows.Forms.Label()
        Me.EmailInstructionLabel = New System.Windows.Forms.Label()
        Me.EmailTitleLabel = New System.Windows.Forms.Label()
        Me.OtpPanel = New System.Windows.Forms.Panel()
        Me.OtpMaskLabel = New System.Windows.Forms.Label()
        Me.ResendLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ResendPromptLabel = New System.Windows.Forms.Label()
        Me.ConfirmOtpButton = New System.Windows.Forms.Button()
        Me.OtpTextBox = New System.Windows.Forms.TextBox()
        Me.OtpRetryTipLabel = New System.Windows.Forms.Label()
        Me.OtpSpamTipLabel = New System.Windows.Forms.Label()
        Me.OtpCorrectTipLabel = New System.Windows.Forms.Label()
        Me.OtpInstructionLabel = New System.Windows.Forms.Label()
        Me.OtpTitleLabel = New System.Windows.Forms.Label()
        Me.SuccessPanel = New System.Windows.Forms.Panel()
        Me.DefaultCredentialsPanel = New System.Windows.Forms.Panel()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.UserNameLabel = New System.Windows.Forms.Label()
        Me.CredentialsIntroLabel = New System.Windows.Forms.Label()
        Me.RestartButton = New System.Windows.Forms.Button()
        Me.RestartMessageLabel = New System.Windows.Forms.Label()
        Me.SuccessTitleLabel = New System.Windows.Forms.Label()
        Me.SuccessMessageLabel = New System.Windows.Forms.Label()
        Me.PreferencesPanel = New System.Windows.Forms.Panel()
        Me.SettingsNoteLabel = New System.Windows.Forms.Label()
        Me.FormBasedRadioButton = New System.Windows.Forms.RadioButton()
        Me.RestaurantRadioButton = New System.Windows.Forms.RadioButton()
        Me.PosRadioButton = New System.Windows.Forms.RadioButton()
        Me.BillingInterfaceLabel = New System.Windows.Forms.Label()
        Me.PrintSizeComboBox = New System.Windows.Forms.ComboBox()
        Me.PrintSizeLabel = New System.Windows.Forms.Label()
        Me.SavePreferenceButton = New System.Windows.Forms.Button()
        Me.PreferencesIntroLabel = New System.Windows.Forms.Label()
        Me.PreferencesTitleLabel = New System.Windows.Forms.Label()
        Me.BusinessPanel = New System.Windows.Forms.Panel()
        Me.AddressErrorIcon = New System.Windows.Forms.PictureBox()
        Me.CountryErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PhoneErrorIcon = New System.Windows.Forms.PictureBox()
        Me.StateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.NameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PhoneRequiredLabel = New System.Windows.Forms.Label()
        Me.StateRequiredLabel = New System.Windows.Forms.Label()
        Me.CountryRequiredLabel = New System.Windows.Forms.Label()
        Me.AddressRequiredLabel = New System.Windows.Forms.Label()
        Me.BusinessNameRequiredLabel = New System.Windows.Forms.Label()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.CountryComboBox = New System.Windows.Forms.ComboBox()
        Me.PhoneTextBox = New System.Windows.Forms.TextBox()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.BusinessNameLabel = New System.Windows.Forms.Label()
        Me.RegisterButton = New System.Windows.Forms.Button()
        Me.BusinessNameTextBox = New System.Windows.Forms.TextBox()
        Me.BusinessIntroLabel = New System.Windows.Forms.Label()
        Me.BusinessTitleLabel = New System.Windows.Forms.Label()
        Me.ServerPanel = New System.Windows.Forms.Panel()
        Me.ServerRequestLabel = New System.Windows.Forms.Label()
        Me.ServerProgressBar = New System.Windows.Forms.ProgressBar()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.BottomLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.BottomIconSecond = New System.Windows.Forms.PictureBox()
        Me.BottomIconFirst = New System.Windows.Forms.PictureBox()
        Me.BottomIconFourth = New System.Windows.Forms.PictureBox()
        Me.DownloadsStatPanel = New System.Windows.Forms.Panel()
        Me.DownloadsStatLabel = New System.Windows.Forms.Label()
        Me.IsoStatPanel = New System.Windows.Forms.Panel()
        Me.IsoStatLabel = New System.Windows.Forms.Label()
        Me.CountriesStatPanel = New System.Windows.Forms.Panel()
        Me.CountriesStatLabel = New System.Windows.Forms.Label()
        Me.UpdatesStatPanel = New System.Windows.Forms.Panel()
        Me.UpdatesStatLabel = New System.Windows.Forms.Label()
        Me.BottomIconThird = New System.Windows.Forms.PictureBox()
        Me.SendOtpWorker = New System.ComponentModel.BackgroundWorker()
        Me.SendOtpTimer = New System.Windows.Forms.Timer(Me.components)
        Me.VerifyTimer = New System.Windows.Forms.Timer(Me.components)
        Me.VerifyWorker = New System.ComponentModel.BackgroundWorker()
        Me.ActivationTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ActivationWorker = New System.ComponentModel.BackgroundWorker()
        Me.GenerateWorker = New System.ComponentModel.BackgroundWorker()
        Me.GenerateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.RestartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MainLayout.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.EmailPanel.SuspendLayout()
        Me.OtpPanel.SuspendLayout()
        Me.SuccessPanel.SuspendLayout()
        Me.DefaultCredentialsPanel.SuspendLayout()
        Me.PreferencesPanel.SuspendLayout()
        Me.BusinessPanel.SuspendLayout()
        CType(Me.AddressErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountryErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhoneErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ServerPanel.SuspendLayout()
        Me.BottomPanel.SuspendLayout()
        Me.BottomLayout.SuspendLayout()
        CType(Me.BottomIconSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomIconFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomIconFourth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DownloadsStatPanel.SuspendLayout()
        Me.IsoStatPanel.SuspendLayout()
        Me.CountriesStatPanel.SuspendLayout()
        Me.UpdatesStatPanel.SuspendLayout()
        CType(Me.BottomIconThird, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainLayout
        '
        Me.MainLayout.ColumnCount = 1
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainLayout.Controls.Add(Me.MainPanel, 0, 0)
        Me.MainLayout.Controls.Add(Me.BottomPanel, 0, 1)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainLayout.Name = "TableLayoutPanel1"
        Me.MainLayout.RowCount = 2
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.MainLayout.Size = New System.Drawing.Size(751, 428)
        Me.MainLayout.TabIndex = 0
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.EmailPanel)
        Me.MainPanel.Controls.Add(Me.OtpPanel)
        Me.MainPanel.Controls.Add(Me.SuccessPanel)
        Me.MainPanel.Controls.Add(Me.PreferencesPanel)
        Me.MainPanel.Controls.Add(Me.BusinessPanel)
        Me.MainPanel.Controls.Add(Me.ServerPanel)
        Me.MainPanel.Location = New System.Drawing.Point(3, 3)
        Me.MainPanel.Name = "Panel1"
        Me.MainPanel.Size = New System.Drawing.Size(745, 372)
        Me.MainPanel.TabIndex = 0
        '
        'EmailPanel
        '
        Me.EmailPanel.Controls.Add(Me.EmailMaskLabel)
        Me.EmailPanel.Controls.Add(Me.SendCodeButton)
        Me.EmailPanel.Controls.Add(Me.EmailTextBox)
        Me.EmailPanel.Controls.Add(Me.EmailRetryTipLabel)
        Me.EmailPanel.Controls.Add(Me.EmailSpamTipLabel)
        Me.EmailPanel.Controls.Add(Me.EmailCorrectTipLabel)
        Me.EmailPanel.Controls.Add(Me.EmailInstructionLabel)
        Me.EmailPanel.Controls.Add(Me.EmailTitleLabel)
        Me.EmailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanel.Location = New System.Drawing.Point(0, 0)
        Me.EmailPanel.Name = "PanelEmail"
        Me.EmailPanel.Size = New System.Drawing.Size(745, 372)
        Me.EmailPanel.TabIndex = 0
        '
        'EmailMaskLabel
        '
        Me.EmailMaskLabel.AutoSize = True
        Me.EmailMaskLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailMaskLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.EmailMaskLabel.Location = New System.Drawing.Point(72, 235)
        Me.EmailMaskLabel.Name = "lblemailmask"
        Me.EmailMaskLabel.Size = New System.Drawing.Size(292, 17)
        Me.EmailMaskLabel.TabIndex = 187
        Me.EmailMaskLabel.Text = "enter your email address for account activation..."
        '
        'SendCodeButton
        '
        Me.SendCodeButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SendCodeButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SendCodeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SendCodeButton.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.SendCodeButton.ForeColor = System.Drawing.Color.White
        Me.SendCodeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SendCodeButton.Location = New System.Drawing.Point(451, 264)
        Me.SendCodeButton.Name = "btnsendotp"
        Me.SendCodeButton.Size = New System.Drawing.Size(234, 35)
        Me.SendCodeButton.TabIndex = 183
        Me.SendCodeButton.Text = "Send Verification Code"
        Me.SendCodeButton.UseVisualStyleBackColor = False
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailTextBox.Location = New System.Drawing.Point(55, 229)
        Me.EmailTextBox.MaxLength = 100
        Me.EmailTextBox.Name = "txtemail"
        Me.EmailTextBox.Size = New System.Drawing.Size(629, 29)
        Me.EmailTextBox.TabIndex = 182
        '
        'EmailRetryTipLabel
        '
        Me.EmailRetryTipLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.EmailRetryTipLabel.ForeColor = System.Drawing.Color.Gray
        Me.EmailRetryTipLabel.Location = New System.Drawing.Point(74, 174)
        Me.EmailRetryTipLabel.Name = "Label3"
        Me.EmailRetryTipLabel.Size = New System.Drawing.Size(459, 24)
        Me.EmailRetryTipLabel.TabIndex = 181
        Me.EmailRetryTipLabel.Text = "- Try a different email address if it's still not coming through."
        '
        'EmailSpamTipLabel
        '
        Me.EmailSpamTipLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.EmailSpamTipLabel.ForeColor = System.Drawing.Color.Gray
        Me.EmailSpamTipLabel.Location = New System.Drawing.Point(74, 145)
        Me.EmailSpamTipLabel.Name = "Label2"
        Me.EmailSpamTipLabel.Size = New System.Drawing.Size(459, 24)
        Me.EmailSpamTipLabel.TabIndex = 180
        Me.EmailSpamTipLabel.Text = "- Make sure to check your junk/spam mail filters."
        '
        'EmailCorrectTipLabel
        '
        Me.EmailCorrectTipLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.EmailCorrectTipLabel.ForeColor = System.Drawing.Color.Gray
        Me.EmailCorrectTipLabel.Location = New System.Drawing.Point(74, 116)
        Me.EmailCorrectTipLabel.Name = "Label1"
        Me.EmailCorrectTipLabel.Size = New System.Drawing.Size(459, 24)
        Me.EmailCorrectTipLabel.TabIndex = 179
        Me.EmailCorrectTipLabel.Text = "- Make sure your email address is correct."
        '
        'EmailInstructionLabel
        '
        Me.EmailInstructionLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.EmailInstructionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EmailInstructionLabel.Location = New System.Drawing.Point(51, 88)
        Me.EmailInstructionLabel.Name = "Label31"
        Me.EmailInstructionLabel.Size = New System.Drawing.Size(633, 23)
        Me.EmailInstructionLabel.TabIndex = 178
        Me.EmailInstructionLabel.Text = "Provide your valid email address to recieve verification email for activating lic" & _
    "ense."
        '
        'EmailTitleLabel
        '
        Me.EmailTitleLabel.AutoSize = True
        Me.EmailTitleLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailTitleLabel.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.EmailTitleLabel.Location = New System.Drawing.Point(276, 20)
        Me.EmailTitleLabel.Name = "Label29"
        Me.EmailTitleLabel.Size = New System.Drawing.Size(180, 30)
        Me.EmailTitleLabel.TabIndex = 177
        Me.EmailTitleLabel.Text = "Verify Your Email"
        '
        'OtpPanel
        '
        Me.OtpPanel.Controls.Add(Me.OtpMaskLabel)
        Me.OtpPanel.Controls.Add(Me.ResendLinkLabel)
        Me.OtpPanel.Controls.Add(Me.ResendPromptLabel)
        Me.OtpPanel.Controls.Add(Me.ConfirmOtpButton)
        Me.OtpPanel.Controls.Add(Me.OtpTextBox)
        Me.OtpPanel.Controls.Add(Me.OtpRetryTipLabel)
        Me.OtpPanel.Controls.Add(Me.OtpSpamTipLabel)
        Me.OtpPanel.Controls.Add(Me.OtpCorrectTipLabel)
        Me.OtpPanel.Controls.Add(Me.OtpInstructionLabel)
        Me.OtpPanel.Controls.Add(Me.OtpTitleLabel)
        Me.OtpPanel.Location = New System.Drawing.Point(27, 180)
        Me.OtpPanel.Name = "PanelOTP"
        Me.OtpPanel.Size = New System.Drawing.Size(185, 135)
        Me.OtpPanel.TabIndex = 1
        '
        'OtpMaskLabel
        '
        Me.OtpMaskLabel.AutoSize = True
        Me.OtpMaskLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtpMaskLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.OtpMaskLabel.Location = New System.Drawing.Point(75, 167)
        Me.OtpMaskLabel.Name = "lblotpmask"
        Me.OtpMaskLabel.Size = New System.Drawing.Size(219, 17)
        Me.OtpMaskLabel.TabIndex = 186
        Me.OtpMaskLabel.Text = "enter 6-digit verification code here..."
        '
        'ResendLinkLabel
        '
        Me.ResendLinkLabel.AutoSize = True
        Me.ResendLinkLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ResendLinkLabel.Location = New System.Drawing.Point(361, 254)
        Me.ResendLinkLabel.Name = "LinkEmail"
        Me.ResendLinkLabel.Size = New System.Drawing.Size(85, 20)
        Me.ResendLinkLabel.TabIndex = 185
        Me.ResendLinkLabel.TabStop = True
        Me.ResendLinkLabel.Text = "Send Again"
        '
        'ResendPromptLabel
        '
        Me.ResendPromptLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ResendPromptLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ResendPromptLabel.Location = New System.Drawing.Point(51, 254)
        Me.ResendPromptLabel.Name = "Label9"
        Me.ResendPromptLabel.Size = New System.Drawing.Size(314, 25)
        Me.ResendPromptLabel.TabIndex = 184
        Me.ResendPromptLabel.Text = "Need us to send the verification email again?"
        '
        'ConfirmOtpButton
        '
        Me.ConfirmOtpButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ConfirmOtpButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfirmOtpButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConfirmOtpButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ConfirmOtpButton.ForeColor = System.Drawing.Color.White
        Me.ConfirmOtpButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfirmOtpButton.Location = New System.Drawing.Point(475, 196)
        Me.ConfirmOtpButton.Name = "btnverifyotp"
        Me.ConfirmOtpButton.Size = New System.Drawing.Size(210, 35)
        Me.ConfirmOtpButton.TabIndex = 183
        Me.ConfirmOtpButton.Text = "Confirm Your Email"
        Me.ConfirmOtpButton.UseVisualStyleBackColor = False
        '
        'OtpTextBox
        '
        Me.OtpTextBox.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtpTextBox.Location = New System.Drawing.Point(55, 161)
        Me.OtpTextBox.MaxLength = 6
        Me.OtpTextBox.Name = "txtotp"
        Me.OtpTextBox.Size = New System.Drawing.Size(629, 29)
        Me.OtpTextBox.TabIndex = 0
        '
        'OtpRetryTipLabel
        '
        Me.OtpRetryTipLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.OtpRetryTipLabel.ForeColor = System.Drawing.Color.Gray
        Me.OtpRetryTipLabel.Location = New System.Drawing.Point(51, 342)
        Me.OtpRetryTipLabel.Name = "Label4"
        Me.OtpRetryTipLabel.Size = New System.Drawing.Size(459, 24)
        Me.OtpRetryTipLabel.TabIndex = 181
        Me.OtpRetryTipLabel.Text = "- Try a different email address if it's still not coming through."
        '
        'OtpSpamTipLabel
        '
        Me.OtpSpamTipLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.OtpSpamTipLabel.ForeColor = System.Drawing.Color.Gray
        Me.OtpSpamTipLabel.Location = New System.Drawing.Point(51, 313)
        Me.OtpSpamTipLabel.Name = "Label5"
        Me.OtpSpamTipLabel.Size = New System.Drawing.Size(459, 24)
        Me.OtpSpamTipLabel.TabIndex = 180
        Me.OtpSpamTipLabel.Text = "- Make sure to check your junk/spam mail filters."
        '
        'OtpCorrectTipLabel
        '
        Me.OtpCorrectTipLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.OtpCorrectTipLabel.ForeColor = System.Drawing.Color.Gray
        Me.OtpCorrectTipLabel.Location = New System.Drawing.Point(51, 284)
        Me.OtpCorrectTipLabel.Name = "Label6"
        Me.OtpCorrectTipLabel.Size = New System.Drawing.Size(459, 24)
        Me.OtpCorrectTipLabel.TabIndex = 179
        Me.OtpCorrectTipLabel.Text = "- Make sure your email address is correct."
        '
        'OtpInstructionLabel
        '
        Me.OtpInstructionLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.OtpInstructionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.OtpInstructionLabel.Location = New System.Drawing.Point(51, 88)
        Me.OtpInstructionLabel.Name = "lblemailverify"
        Me.OtpInstructionLabel.Size = New System.Drawing.Size(633, 48)
        Me.OtpInstructionLabel.TabIndex = 178
        Me.OtpInstructionLabel.Text = "Please check your email account for your verification code and enter it below to " & _
    "confirm your email address."
        '
        'OtpTitleLabel
        '
        Me.OtpTitleLabel.AutoSize = True
        Me.OtpTitleLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtpTitleLabel.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.OtpTitleLabel.Location = New System.Drawing.Point(276, 20)
        Me.OtpTitleLabel.Name = "Label8"
        Me.OtpTitleLabel.Size = New System.Drawing.Size(180, 30)
        Me.OtpTitleLabel.TabIndex = 177
        Me.OtpTitleLabel.Text = "Verify Your Email"
        '
        'SuccessPanel
        '
        Me.SuccessPanel.BackColor = System.Drawing.Color.White
        Me.SuccessPanel.Controls.Add(Me.DefaultCredentialsPanel)
        Me.SuccessPanel.Controls.Add(Me.RestartButton)
        Me.SuccessPanel.Controls.Add(Me.RestartMessageLabel)
        Me.SuccessPanel.Controls.Add(Me.SuccessTitleLabel)
        Me.SuccessPanel.Controls.Add(Me.SuccessMessageLabel)
        Me.SuccessPanel.Location = New System.Drawing.Point(289, 150)
        Me.SuccessPanel.Name = "PanelSuccess"
        Me.SuccessPanel.Size = New System.Drawing.Size(167, 73)
        Me.SuccessPanel.TabIndex = 141
        '
        'DefaultCredentialsPanel
        '
        Me.DefaultCredentialsPanel.Controls.Add(Me.NoteLabel)
        Me.DefaultCredentialsPanel.Controls.Add(Me.PasswordLabel)
        Me.DefaultCredentialsPanel.Controls.Add(Me.UserNameLabel)
        Me.DefaultCredentialsPanel.Controls.Add(Me.CredentialsIntroLabel)
        Me.DefaultCredentialsPanel.Location = New System.Drawing.Point(31, 197)
        Me.DefaultCredentialsPanel.Name = "PanelDefaultCredentials"
        Me.DefaultCredentialsPanel.Size = New System.Drawing.Size(700, 121)
        Me.DefaultCredentialsPanel.TabIndex = 156
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.NoteLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.NoteLabel.Location = New System.Drawing.Point(-4, 101)
        Me.NoteLabel.Name = "Label38"
        Me.NoteLabel.Size = New System.Drawing.Size(447, 19)
        Me.NoteLabel.TabIndex = 3
        Me.NoteLabel.Text = "Note: Please change password after first use through Settings >> Users"
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PasswordLabel.Location = New System.Drawing.Point(-4, 54)
        Me.PasswordLabel.Name = "Label37"
        Me.PasswordLabel.Size = New System.Drawing.Size(126, 19)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "Password : 123456"
        '
        'UserNameLabel
        '
        Me.UserNameLabel.AutoSize = True
        Me.UserNameLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.UserNameLabel.Location = New System.Drawing.Point(-4, 30)
        Me.UserNameLabel.Name = "Label36"
        Me.UserNameLabel.Size = New System.Drawing.Size(138, 19)
        Me.UserNameLabel.TabIndex = 1
        Me.UserNameLabel.Text = "User Name  : ADMIN"
        '
        'CredentialsIntroLabel
        '
        Me.CredentialsIntroLabel.AutoSize = True
        Me.CredentialsIntroLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CredentialsIntroLabel.Location = New System.Drawing.Point(-4, 1)
        Me.CredentialsIntroLabel.Name = "Label35"
        Me.CredentialsIntroLabel.Size = New System.Drawing.Size(294, 19)
        Me.CredentialsIntroLabel.TabIndex = 0
        Me.CredentialsIntroLabel.Text = "Use following credentials for login after restart:"
        '
        'RestartButton
        '
        Me.RestartButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.RestartButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RestartButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RestartButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RestartButton.ForeColor = System.Drawing.Color.White
        Me.RestartButton.Image = ImageResources.IconRestart24
        Me.RestartButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RestartButton.Location = New System.Drawing.Point(600, 327)
        Me.RestartButton.Name = "btnrestart"
        Me.RestartButton.Size = New System.Drawing.Size(131, 35)
        Me.RestartButton.TabIndex = 4
        Me.RestartButton.Text = "Restart Now"
        Me.RestartButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RestartButton.UseVisualStyleBackColor = False
        '
        'RestartMessageLabel
        '
        Me.RestartMessageLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RestartMessageLabel.ForeColor = System.Drawing.Color.Red
        Me.RestartMessageLabel.Location = New System.Drawing.Point(27, 140)
        Me.RestartMessageLabel.Name = "lblrestartmsg"
        Me.RestartMessageLabel.Size = New System.Drawing.Size(704, 23)
        Me.RestartMessageLabel.TabIndex = 154
        Me.RestartMessageLabel.Text = "Application will restart in . . . . . 10 seconds"
        '
        'SuccessTitleLabel
        '
        Me.SuccessTitleLabel.AutoSize = True
        Me.SuccessTitleLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.SuccessTitleLabel.ForeColor = System.Drawing.Color.Green
        Me.SuccessTitleLabel.Location = New System.Drawing.Point(23, 16)
        Me.SuccessTitleLabel.Name = "Label21"
        Me.SuccessTitleLabel.Size = New System.Drawing.Size(198, 25)
        Me.SuccessTitleLabel.TabIndex = 152
        Me.SuccessTitleLabel.Text = "Activation Successful"
        '
        'SuccessMessageLabel
        '
        Me.SuccessMessageLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SuccessMessageLabel.Location = New System.Drawing.Point(27, 53)
        Me.SuccessMessageLabel.Name = "Label23"
        Me.SuccessMessageLabel.Size = New System.Drawing.Size(704, 83)
        Me.SuccessMessageLabel.TabIndex = 151
        Me.SuccessMessageLabel.Text = resources.GetString("Label23.Text")
        '
        'PreferencesPanel
        '
        Me.PreferencesPanel.Controls.Add(Me.SettingsNoteLabel)
        Me.PreferencesPanel.Controls.Add(Me.FormBasedRadioButton)
        Me.PreferencesPanel.Controls.Add(Me.RestaurantRadioButton)
        Me.PreferencesPanel.Controls.Add(Me.PosRadioButton)
        Me.PreferencesPanel.Controls.Add(Me.BillingInterfaceLabel)
        Me.PreferencesPanel.Controls.Add(Me.PrintSizeComboBox)
        Me.PreferencesPanel.Controls.Add(Me.PrintSizeLabel)
        Me.PreferencesPanel.Controls.Add(Me.SavePreferenceButton)
        Me.PreferencesPanel.Controls.Add(Me.PreferencesIntroLabel)
        Me.PreferencesPanel.Controls.Add(Me.PreferencesTitleLabel)
        Me.PreferencesPanel.Location = New System.Drawing.Point(226, 6)
        Me.PreferencesPanel.Name = "PanelPreferences"
        Me.PreferencesPanel.Size = New System.Drawing.Size(153, 134)
        Me.PreferencesPanel.TabIndex = 3
        '
        'SettingsNoteLabel
        '
        Me.SettingsNoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsNoteLabel.ForeColor = System.Drawing.Color.Gray
        Me.SettingsNoteLabel.Location = New System.Drawing.Point(84, 332)
        Me.SettingsNoteLabel.Name = "Label12"
        Me.SettingsNoteLabel.Size = New System.Drawing.Size(480, 17)
        Me.SettingsNoteLabel.TabIndex = 203
        Me.SettingsNoteLabel.Text = "You may change these settings anytime in future."
        '
        'FormBasedRadioButton
        '
        Me.FormBasedRadioButton.AutoSize = True
        Me.FormBasedRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.FormBasedRadioButton.Location = New System.Drawing.Point(224, 201)
        Me.FormBasedRadioButton.Name = "rbform"
        Me.FormBasedRadioButton.Size = New System.Drawing.Size(95, 21)
        Me.FormBasedRadioButton.TabIndex = 202
        Me.FormBasedRadioButton.Text = "Form Based"
        Me.FormBasedRadioButton.UseVisualStyleBackColor = True
        '
        'RestaurantRadioButton
        '
        Me.RestaurantRadioButton.AutoSize = True
        Me.RestaurantRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.RestaurantRadioButton.Location = New System.Drawing.Point(224, 170)
        Me.RestaurantRadioButton.Name = "rbrestro"
        Me.RestaurantRadioButton.Size = New System.Drawing.Size(127, 21)
        Me.RestaurantRadioButton.TabIndex = 201
        Me.RestaurantRadioButton.Text = "Restaurant / Cafe"
        Me.RestaurantRadioButton.UseVisualStyleBackColor = True
        '
        'PosRadioButton
        '
        Me.PosRadioButton.AutoSize = True
        Me.PosRadioButton.Checked = True
        Me.PosRadioButton.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.PosRadioButton.Location = New System.Drawing.Point(224, 143)
        Me.PosRadioButton.Name = "rbpos"
        Me.PosRadioButton.Size = New System.Drawing.Size(239, 21)
        Me.PosRadioButton.TabIndex = 200
        Me.PosRadioButton.TabStop = True
        Me.PosRadioButton.Text = "Point of Sale / Touch Based Interface"
        Me.PosRadioButton.UseVisualStyleBackColor = True
        '
        'BillingInterfaceLabel
        '
        Me.BillingInterfaceLabel.AutoSize = True
        Me.BillingInterfaceLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BillingInterfaceLabel.Location = New System.Drawing.Point(84, 143)
        Me.BillingInterfaceLabel.Name = "Label11"
        Me.BillingInterfaceLabel.Size = New System.Drawing.Size(134, 17)
        Me.BillingInterfaceLabel.TabIndex = 197
        Me.BillingInterfaceLabel.Text = "Select Billing Interface"
        '
        'PrintSizeComboBox
        '
        Me.PrintSizeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PrintSizeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PrintSizeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.PrintSizeComboBox.FormattingEnabled = True
        Me.PrintSizeComboBox.Location = New System.Drawing.Point(224, 250)
        Me.PrintSizeComboBox.MaxLength = 50
        Me.PrintSizeComboBox.Name = "cmbprintsize"
        Me.PrintSizeComboBox.Size = New System.Drawing.Size(200, 25)
        Me.PrintSizeComboBox.TabIndex = 194
        '
        'PrintSizeLabel
        '
        Me.PrintSizeLabel.AutoSize = True
        Me.PrintSizeLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintSizeLabel.Location = New System.Drawing.Point(84, 253)
        Me.PrintSizeLabel.Name = "Label10"
        Me.PrintSizeLabel.Size = New System.Drawing.Size(105, 17)
        Me.PrintSizeLabel.TabIndex = 192
        Me.PrintSizeLabel.Text = "Invoice Print Size"
        '
        'SavePreferenceButton
        '
        Me.SavePreferenceButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SavePreferenceButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SavePreferenceButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SavePreferenceButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SavePreferenceButton.ForeColor = System.Drawing.Color.White
        Me.SavePreferenceButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SavePreferenceButton.Location = New System.Drawing.Point(579, 323)
        Me.SavePreferenceButton.Name = "btnsavepreference"
        Me.SavePreferenceButton.Size = New System.Drawing.Size(158, 35)
        Me.SavePreferenceButton.TabIndex = 183
        Me.SavePreferenceButton.Text = "Submit"
        Me.SavePreferenceButton.UseVisualStyleBackColor = False
        '
        'PreferencesIntroLabel
        '
        Me.PreferencesIntroLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.PreferencesIntroLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PreferencesIntroLabel.Location = New System.Drawing.Point(51, 76)
        Me.PreferencesIntroLabel.Name = "Label17"
        Me.PreferencesIntroLabel.Size = New System.Drawing.Size(633, 44)
        Me.PreferencesIntroLabel.TabIndex = 178
        Me.PreferencesIntroLabel.Text = "Select your preferred settings so that we can optimize app for your requirements." & _
    " You can change these settings anytime in future."
        '
        'PreferencesTitleLabel
        '
        Me.PreferencesTitleLabel.AutoSize = True
        Me.PreferencesTitleLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreferencesTitleLabel.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.PreferencesTitleLabel.Location = New System.Drawing.Point(276, 20)
        Me.PreferencesTitleLabel.Name = "Label19"
        Me.PreferencesTitleLabel.Size = New System.Drawing.Size(126, 30)
        Me.PreferencesTitleLabel.TabIndex = 177
        Me.PreferencesTitleLabel.Text = "Preferences"
        '
        'BusinessPanel
        '
        Me.BusinessPanel.Controls.Add(Me.AddressErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.CountryErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.PhoneErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.StateErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.NameErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.PhoneRequiredLabel)
        Me.BusinessPanel.Controls.Add(Me.StateRequiredLabel)
        Me.BusinessPanel.Controls.Add(Me.CountryRequiredLabel)
        Me.BusinessPanel.Controls.Add(Me.AddressRequiredLabel)
        Me.BusinessPanel.Controls.Add(Me.BusinessNameRequiredLabel)
        Me.BusinessPanel.Controls.Add(Me.AddressLabel)
        Me.BusinessPanel.Controls.Add(Me.AddressTextBox)
        Me.BusinessPanel.Controls.Add(Me.StateComboBox)
        Me.BusinessPanel.Controls.Add(Me.CountryComboBox)
        Me.BusinessPanel.Controls.Add(Me.PhoneTextBox)
        Me.BusinessPanel.Controls.Add(Me.PhoneLabel)
        Me.BusinessPanel.Controls.Add(Me.StateLabel)
        Me.BusinessPanel.Controls.Add(Me.CountryLabel)
        Me.BusinessPanel.Controls.Add(Me.BusinessNameLabel)
        Me.BusinessPanel.Controls.Add(Me.RegisterButton)
        Me.BusinessPanel.Controls.Add(Me.BusinessNameTextBox)
        Me.BusinessPanel.Controls.Add(Me.BusinessIntroLabel)
        Me.BusinessPanel.Controls.Add(Me.BusinessTitleLabel)
        Me.BusinessPanel.Location = New System.Drawing.Point(451, 9)
        Me.BusinessPanel.Name = "PanelBusiness"
        Me.BusinessPanel.Size = New System.Drawing.Size(158, 142)
        Me.BusinessPanel.TabIndex = 2
        '
        'AddressErrorIcon
        '
        Me.AddressErrorIcon.Image = ImageResources.IconError24
        Me.AddressErrorIcon.Location = New System.Drawing.Point(548, 171)
        Me.AddressErrorIcon.Name = "ErrorAddress"
        Me.AddressErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AddressErrorIcon.TabIndex = 207
        Me.AddressErrorIcon.TabStop = False
        Me.AddressErrorIcon.Visible = False
        '
        'CountryErrorIcon
        '
        Me.CountryErrorIcon.Image = ImageResources.IconError24
        Me.CountryErrorIcon.Location = New System.Drawing.Point(548, 209)
        Me.CountryErrorIcon.Name = "ErrorCountry"
        Me.CountryErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.CountryErrorIcon.TabIndex = 206
        Me.CountryErrorIcon.TabStop = False
        Me.CountryErrorIcon.Visible = False
        '
        'PhoneErrorIcon
        '
        Me.PhoneErrorIcon.Image = ImageResources.IconError24
        Me.PhoneErrorIcon.Location = New System.Drawing.Point(548, 279)
        Me.PhoneErrorIcon.Name = "ErrorPhone"
        Me.PhoneErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PhoneErrorIcon.TabIndex = 205
        Me.PhoneErrorIcon.TabStop = False
        Me.PhoneErrorIcon.Visible = False
        '
        'StateErrorIcon
        '
        Me.StateErrorIcon.Image = ImageResources.IconError24
        Me.StateErrorIcon.Location = New System.Drawing.Point(548, 243)
        Me.StateErrorIcon.Name = "ErrorState"
        Me.StateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.StateErrorIcon.TabIndex = 204
        Me.StateErrorIcon.TabStop = False
        Me.StateErrorIcon.Visible = False
        '
        'NameErrorIcon
        '
        Me.NameErrorIcon.Image = ImageResources.IconError24
        Me.NameErrorIcon.Location = New System.Drawing.Point(548, 110)
        Me.NameErrorIcon.Name = "ErrorName"
        Me.NameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.NameErrorIcon.TabIndex = 203
        Me.NameErrorIcon.TabStop = False
        Me.NameErrorIcon.Visible = False
        '
        'PhoneRequiredLabel
        '
        Me.PhoneRequiredLabel.AutoSize = True
        Me.PhoneRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhoneRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.PhoneRequiredLabel.Location = New System.Drawing.Point(148, 280)
        Me.PhoneRequiredLabel.Name = "Label34"
        Me.PhoneRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.PhoneRequiredLabel.TabIndex = 202
        Me.PhoneRequiredLabel.Text = "*"
        '
        'StateRequiredLabel
        '
        Me.StateRequiredLabel.AutoSize = True
        Me.StateRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.StateRequiredLabel.Location = New System.Drawing.Point(170, 244)
        Me.StateRequiredLabel.Name = "Label33"
        Me.StateRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.StateRequiredLabel.TabIndex = 201
        Me.StateRequiredLabel.Text = "*"
        '
        'CountryRequiredLabel
        '
        Me.CountryRequiredLabel.AutoSize = True
        Me.CountryRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountryRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.CountryRequiredLabel.Location = New System.Drawing.Point(133, 208)
        Me.CountryRequiredLabel.Name = "Label32"
        Me.CountryRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.CountryRequiredLabel.TabIndex = 200
        Me.CountryRequiredLabel.Text = "*"
        '
        'AddressRequiredLabel
        '
        Me.AddressRequiredLabel.AutoSize = True
        Me.AddressRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.AddressRequiredLabel.Location = New System.Drawing.Point(136, 147)
        Me.AddressRequiredLabel.Name = "Label30"
        Me.AddressRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.AddressRequiredLabel.TabIndex = 199
        Me.AddressRequiredLabel.Text = "*"
        '
        'BusinessNameRequiredLabel
        '
        Me.BusinessNameRequiredLabel.AutoSize = True
        Me.BusinessNameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusinessNameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.BusinessNameRequiredLabel.Location = New System.Drawing.Point(175, 111)
        Me.BusinessNameRequiredLabel.Name = "Label28"
        Me.BusinessNameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.BusinessNameRequiredLabel.TabIndex = 198
        Me.BusinessNameRequiredLabel.Text = "*"
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressLabel.Location = New System.Drawing.Point(84, 148)
        Me.AddressLabel.Name = "Label27"
        Me.AddressLabel.Size = New System.Drawing.Size(56, 17)
        Me.AddressLabel.TabIndex = 197
        Me.AddressLabel.Text = "Address"
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.AddressTextBox.Location = New System.Drawing.Point(224, 145)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Multiline = True
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.Size = New System.Drawing.Size(318, 50)
        Me.AddressTextBox.TabIndex = 1
        '
        'StateComboBox
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Location = New System.Drawing.Point(224, 242)
        Me.StateComboBox.MaxLength = 75
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(318, 25)
        Me.StateComboBox.TabIndex = 3
        '
        'CountryComboBox
        '
        Me.CountryComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CountryComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CountryComboBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CountryComboBox.FormattingEnabled = True
        Me.CountryComboBox.Location = New System.Drawing.Point(224, 206)
        Me.CountryComboBox.MaxLength = 75
        Me.CountryComboBox.Name = "cmbcountry"
        Me.CountryComboBox.Size = New System.Drawing.Size(318, 25)
        Me.CountryComboBox.TabIndex = 2
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.PhoneTextBox.Location = New System.Drawing.Point(224, 278)
        Me.PhoneTextBox.MaxLength = 20
        Me.PhoneTextBox.Name = "txtphone"
        Me.PhoneTextBox.Size = New System.Drawing.Size(318, 25)
        Me.PhoneTextBox.TabIndex = 4
        '
        'PhoneLabel
        '
        Me.PhoneLabel.AutoSize = True
        Me.PhoneLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhoneLabel.Location = New System.Drawing.Point(84, 281)
        Me.PhoneLabel.Name = "Label22"
        Me.PhoneLabel.Size = New System.Drawing.Size(69, 17)
        Me.PhoneLabel.TabIndex = 192
        Me.PhoneLabel.Text = "Phone No."
        '
        'StateLabel
        '
        Me.StateLabel.AutoSize = True
        Me.StateLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateLabel.Location = New System.Drawing.Point(84, 245)
        Me.StateLabel.Name = "Label20"
        Me.StateLabel.Size = New System.Drawing.Size(91, 17)
        Me.StateLabel.TabIndex = 190
        Me.StateLabel.Text = "State/Province"
        '
        'CountryLabel
        '
        Me.CountryLabel.AutoSize = True
        Me.CountryLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountryLabel.Location = New System.Drawing.Point(84, 209)
        Me.CountryLabel.Name = "Label18"
        Me.CountryLabel.Size = New System.Drawing.Size(53, 17)
        Me.CountryLabel.TabIndex = 188
        Me.CountryLabel.Text = "Country"
        '
        'BusinessNameLabel
        '
        Me.BusinessNameLabel.AutoSize = True
        Me.BusinessNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusinessNameLabel.Location = New System.Drawing.Point(84, 112)
        Me.BusinessNameLabel.Name = "Label16"
        Me.BusinessNameLabel.Size = New System.Drawing.Size(96, 17)
        Me.BusinessNameLabel.TabIndex = 186
        Me.BusinessNameLabel.Text = "Business Name"
        '
        'RegisterButton
        '
        Me.RegisterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.RegisterButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RegisterButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RegisterButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RegisterButton.ForeColor = System.Drawing.Color.White
        Me.RegisterButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RegisterButton.Location = New System.Drawing.Point(384, 309)
        Me.RegisterButton.Name = "btngeneratelic"
        Me.RegisterButton.Size = New System.Drawing.Size(158, 35)
        Me.RegisterButton.TabIndex = 5
        Me.RegisterButton.Text = "Register"
        Me.RegisterButton.UseVisualStyleBackColor = False
        '
        'BusinessNameTextBox
        '
        Me.BusinessNameTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BusinessNameTextBox.Location = New System.Drawing.Point(224, 109)
        Me.BusinessNameTextBox.MaxLength = 75
        Me.BusinessNameTextBox.Name = "txtname"
        Me.BusinessNameTextBox.Size = New System.Drawing.Size(318, 25)
        Me.BusinessNameTextBox.TabIndex = 0
        '
        'BusinessIntroLabel
        '
        Me.BusinessIntroLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.BusinessIntroLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BusinessIntroLabel.Location = New System.Drawing.Point(51, 76)
        Me.BusinessIntroLabel.Name = "Label14"
        Me.BusinessIntroLabel.Size = New System.Drawing.Size(633, 21)
        Me.BusinessIntroLabel.TabIndex = 178
        Me.BusinessIntroLabel.Text = "Provide your business details which will be associated with this license."
        '
        'BusinessTitleLabel
        '
        Me.BusinessTitleLabel.AutoSize = True
        Me.BusinessTitleLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusinessTitleLabel.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.BusinessTitleLabel.Location = New System.Drawing.Point(276, 20)
        Me.BusinessTitleLabel.Name = "Label15"
        Me.BusinessTitleLabel.Size = New System.Drawing.Size(168, 30)
        Me.BusinessTitleLabel.TabIndex = 177
        Me.BusinessTitleLabel.Text = "Business Details"
        '
        'ServerPanel
        '
        Me.ServerPanel.BackColor = System.Drawing.Color.White
        Me.ServerPanel.Controls.Add(Me.ServerRequestLabel)
        Me.ServerPanel.Controls.Add(Me.ServerProgressBar)
        Me.ServerPanel.Location = New System.Drawing.Point(524, 116)
        Me.ServerPanel.Name = "PanelServer"
        Me.ServerPanel.Size = New System.Drawing.Size(100, 159)
        Me.ServerPanel.TabIndex = 140
        '
        'ServerRequestLabel
        '
        Me.ServerRequestLabel.AutoSize = True
        Me.ServerRequestLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServerRequestLabel.Location = New System.Drawing.Point(48, 97)
        Me.ServerRequestLabel.Name = "lblrequest"
        Me.ServerRequestLabel.Size = New System.Drawing.Size(312, 17)
        Me.ServerRequestLabel.TabIndex = 1
        Me.ServerRequestLabel.Text = "Please wait . . . . . processing your activation request"
        '
        'ServerProgressBar
        '
        Me.ServerProgressBar.Location = New System.Drawing.Point(51, 123)
        Me.ServerProgressBar.Name = "ProgressBar1"
        Me.ServerProgressBar.Size = New System.Drawing.Size(656, 23)
        Me.ServerProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ServerProgressBar.TabIndex = 0
        '
        'BottomPanel
        '
        Me.BottomPanel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BottomPanel.Controls.Add(Me.BottomLayout)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BottomPanel.Location = New System.Drawing.Point(0, 378)
        Me.BottomPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.BottomPanel.Name = "Panel2"
        Me.BottomPanel.Size = New System.Drawing.Size(751, 50)
        Me.BottomPanel.TabIndex = 1
        '
        'BottomLayout
        '
        Me.BottomLayout.ColumnCount = 8
        Me.BottomLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.BottomLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.BottomLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.BottomLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.BottomLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.BottomLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.BottomLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.BottomLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.BottomLayout.Controls.Add(Me.BottomIconSecond, 2, 0)
        Me.BottomLayout.Controls.Add(Me.BottomIconFirst, 0, 0)
        Me.BottomLayout.Controls.Add(Me.BottomIconFourth, 6, 0)
        Me.BottomLayout.Controls.Add(Me.DownloadsStatPanel, 1, 0)
        Me.BottomLayout.Controls.Add(Me.IsoStatPanel, 3, 0)
        Me.BottomLayout.Controls.Add(Me.CountriesStatPanel, 5, 0)
        Me.BottomLayout.Controls.Add(Me.UpdatesStatPanel, 7, 0)
        Me.BottomLayout.Controls.Add(Me.BottomIconThird, 4, 0)
        Me.BottomLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BottomLayout.Location = New System.Drawing.Point(0, 0)
        Me.BottomLayout.Name = "TableLayoutPanel2"
        Me.BottomLayout.RowCount = 1
        Me.BottomLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.BottomLayout.Size = New System.Drawing.Size(751, 50)
        Me.BottomLayout.TabIndex = 0
        '
        'BottomIconSecond
        '
        Me.BottomIconSecond.BackgroundImage = ImageResources.IconActivationIso235
        Me.BottomIconSecond.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BottomIconSecond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BottomIconSecond.Location = New System.Drawing.Point(190, 3)
        Me.BottomIconSecond.Name = "PictureBox3"
        Me.BottomIconSecond.Size = New System.Drawing.Size(44, 44)
        Me.BottomIconSecond.TabIndex = 3
        Me.BottomIconSecond.TabStop = False
        '
        'BottomIconFirst
        '
        Me.BottomIconFirst.BackgroundImage = ImageResources.IconActivationDownload35
        Me.BottomIconFirst.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BottomIconFirst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BottomIconFirst.Location = New System.Drawing.Point(3, 3)
        Me.BottomIconFirst.Name = "PictureBox2"
        Me.BottomIconFirst.Size = New System.Drawing.Size(44, 44)
        Me.BottomIconFirst.TabIndex = 1
        Me.BottomIconFirst.TabStop = False
        '
        'BottomIconFourth
        '
        Me.BottomIconFourth.BackgroundImage = ImageResources.IconActivationUpdate35
        Me.BottomIconFourth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BottomIconFourth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BottomIconFourth.Location = New System.Drawing.Point(564, 3)
        Me.BottomIconFourth.Name = "PictureBox1"
        Me.BottomIconFourth.Size = New System.Drawing.Size(44, 44)
        Me.BottomIconFourth.TabIndex = 0
        Me.BottomIconFourth.TabStop = False
        '
        'DownloadsStatPanel
        '
        Me.DownloadsStatPanel.Controls.Add(Me.DownloadsStatLabel)
        Me.DownloadsStatPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DownloadsStatPanel.Location = New System.Drawing.Point(50, 0)
        Me.DownloadsStatPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.DownloadsStatPanel.Name = "Panel3"
        Me.DownloadsStatPanel.Size = New System.Drawing.Size(137, 50)
        Me.DownloadsStatPanel.TabIndex = 2
        '
        'DownloadsStatLabel
        '
        Me.DownloadsStatLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DownloadsStatLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DownloadsStatLabel.Location = New System.Drawing.Point(4, 5)
        Me.DownloadsStatLabel.Name = "Label13"
        Me.DownloadsStatLabel.Size = New System.Drawing.Size(130, 42)
        Me.DownloadsStatLabel.TabIndex = 0
        Me.DownloadsStatLabel.Text = "More than 2 million downloads"
        '
        'IsoStatPanel
        '
        Me.IsoStatPanel.Controls.Add(Me.IsoStatLabel)
        Me.IsoStatPanel.Location = New System.Drawing.Point(237, 0)
        Me.IsoStatPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.IsoStatPanel.Name = "Panel4"
        Me.IsoStatPanel.Size = New System.Drawing.Size(137, 50)
        Me.IsoStatPanel.TabIndex = 4
        '
        'IsoStatLabel
        '
        Me.IsoStatLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.IsoStatLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.IsoStatLabel.Location = New System.Drawing.Point(3, 4)
        Me.IsoStatLabel.Name = "Label24"
        Me.IsoStatLabel.Size = New System.Drawing.Size(130, 42)
        Me.IsoStatLabel.TabIndex = 1
        Me.IsoStatLabel.Text = "ISO 9001:2015 certified "
        '
        'CountriesStatPanel
        '
        Me.CountriesStatPanel.Controls.Add(Me.CountriesStatLabel)
        Me.CountriesStatPanel.Location = New System.Drawing.Point(424, 0)
        Me.CountriesStatPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.CountriesStatPanel.Name = "Panel5"
        Me.CountriesStatPanel.Size = New System.Drawing.Size(137, 50)
        Me.CountriesStatPanel.TabIndex = 5
        '
        'CountriesStatLabel
        '
        Me.CountriesStatLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CountriesStatLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CountriesStatLabel.Location = New System.Drawing.Point(3, 4)
        Me.CountriesStatLabel.Name = "Label25"
        Me.CountriesStatLabel.Size = New System.Drawing.Size(130, 42)
        Me.CountriesStatLabel.TabIndex = 1
        Me.CountriesStatLabel.Text = "Support 180+ countries"
        '
        'UpdatesStatPanel
        '
        Me.UpdatesStatPanel.Controls.Add(Me.UpdatesStatLabel)
        Me.UpdatesStatPanel.Location = New System.Drawing.Point(611, 0)
        Me.UpdatesStatPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.UpdatesStatPanel.Name = "Panel6"
        Me.UpdatesStatPanel.Size = New System.Drawing.Size(140, 50)
        Me.UpdatesStatPanel.TabIndex = 6
        '
        'UpdatesStatLabel
        '
        Me.UpdatesStatLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.UpdatesStatLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.UpdatesStatLabel.Location = New System.Drawing.Point(5, 4)
        Me.UpdatesStatLabel.Name = "Label26"
        Me.UpdatesStatLabel.Size = New System.Drawing.Size(130, 42)
        Me.UpdatesStatLabel.TabIndex = 1
        Me.UpdatesStatLabel.Text = "Regular feature updates"
        '
        'BottomIconThird
        '
        Me.BottomIconThird.BackgroundImage = ImageResources.IconActivationWorld35
        Me.BottomIconThird.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BottomIconThird.Location = New System.Drawing.Point(377, 3)
        Me.BottomIconThird.Name = "PictureBox4"
        Me.BottomIconThird.Size = New System.Drawing.Size(44, 44)
        Me.BottomIconThird.TabIndex = 7
        Me.BottomIconThird.TabStop = False
        '
        'SendOtpWorker
        '
        Me.SendOtpWorker.WorkerSupportsCancellation = True
        '
        'SendOtpTimer
        '
        Me.SendOtpTimer.Interval = 1000
        '
        'VerifyTimer
        '
        Me.VerifyTimer.Interval = 1000
        '
        'VerifyWorker
        '
        Me.VerifyWorker.WorkerSupportsCancellation = True
        '
        'ActivationTimer
        '
        Me.ActivationTimer.Interval = 1000
        '
        'ActivationWorker
        '
        Me.ActivationWorker.WorkerSupportsCancellation = True
        '
        'GenerateWorker
        '
        Me.GenerateWorker.WorkerSupportsCancellation = True
        '
        'GenerateTimer
        '
        Me.GenerateTimer.Interval = 1000
        '
        'RestartTimer
        '
        Me.RestartTimer.Interval = 1000
        '
        'LicenseActivationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(751, 428)
        Me.Controls.Add(Me.MainLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmlicensemanager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activate Free Lite License"
        Me.MainLayout.ResumeLayout(False)
        Me.MainPanel.ResumeLayout(False)
        Me.EmailPanel.ResumeLayout(False)
        Me.EmailPanel.PerformLayout()
        Me.OtpPanel.ResumeLayout(False)
        Me.OtpPanel.PerformLayout()
        Me.SuccessPanel.ResumeLayout(False)
        Me.SuccessPanel.PerformLayout()
        Me.DefaultCredentialsPanel.ResumeLayout(False)
        Me.DefaultCredentialsPanel.PerformLayout()
        Me.PreferencesPanel.ResumeLayout(False)
        Me.PreferencesPanel.PerformLayout()
        Me.BusinessPanel.ResumeLayout(False)
        Me.BusinessPanel.PerformLayout()
        CType(Me.AddressErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountryErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhoneErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ServerPanel.ResumeLayout(False)
        Me.ServerPanel.PerformLayout()
        Me.BottomPanel.ResumeLayout(False)
        Me.BottomLayout.ResumeLayout(False)
        CType(Me.BottomIconSecond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomIconFirst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomIconFourth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DownloadsStatPanel.ResumeLayout(False)
        Me.IsoStatPanel.ResumeLayout(False)
        Me.CountriesStatPanel.ResumeLayout(False)
        Me.UpdatesStatPanel.ResumeLayout(False)
        CType(Me.BottomIconThird, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailTitleLabel As System.Windows.Forms.Label
    Friend WithEvents EmailRetryTipLabel As System.Windows.Forms.Label
    Friend WithEvents EmailSpamTipLabel As System.Windows.Forms.Label
    Friend WithEvents EmailCorrectTipLabel As System.Windows.Forms.Label
    Friend WithEvents EmailInstructionLabel As System.Windows.Forms.Label
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SendCodeButton As System.Windows.Forms.Button
    Friend WithEvents OtpPanel As System.Windows.Forms.Panel
    Friend WithEvents ConfirmOtpButton As System.Windows.Forms.Button
    Friend WithEvents OtpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OtpRetryTipLabel As System.Windows.Forms.Label
    Friend WithEvents OtpSpamTipLabel As System.Windows.Forms.Label
    Friend WithEvents OtpCorrectTipLabel As System.Windows.Forms.Label
    Friend WithEvents OtpInstructionLabel As System.Windows.Forms.Label
    Friend WithEvents OtpTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ResendPromptLabel As System.Windows.Forms.Label
    Friend WithEvents ResendLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents BusinessPanel As System.Windows.Forms.Panel
    Friend WithEvents RegisterButton As System.Windows.Forms.Button
    Friend WithEvents BusinessNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BusinessIntroLabel As System.Windows.Forms.Label
    Friend WithEvents BusinessTitleLabel As System.Windows.Forms.Label
    Friend WithEvents BusinessNameLabel As System.Windows.Forms.Label
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents CountryLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CountryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PreferencesPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintSizeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PrintSizeLabel As System.Windows.Forms.Label
    Friend WithEvents SavePreferenceButton As System.Windows.Forms.Button
    Friend WithEvents PreferencesIntroLabel As System.Windows.Forms.Label
    Friend WithEvents PreferencesTitleLabel As System.Windows.Forms.Label
    Friend WithEvents BillingInterfaceLabel As System.Windows.Forms.Label
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents SendOtpWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SendOtpTimer As System.Windows.Forms.Timer
    Friend WithEvents VerifyTimer As System.Windows.Forms.Timer
    Friend WithEvents ServerPanel As System.Windows.Forms.Panel
    Friend WithEvents ServerRequestLabel As System.Windows.Forms.Label
    Friend WithEvents ServerProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents VerifyWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ActivationTimer As System.Windows.Forms.Timer
    Friend WithEvents ActivationWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SuccessPanel As System.Windows.Forms.Panel
    Friend WithEvents RestartMessageLabel As System.Windows.Forms.Label
    Friend WithEvents RestartButton As System.Windows.Forms.Button
    Friend WithEvents SuccessTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SuccessMessageLabel As System.Windows.Forms.Label
    Friend WithEvents SettingsNoteLabel As System.Windows.Forms.Label
    Friend WithEvents FormBasedRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents RestaurantRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PosRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents BottomLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BottomIconSecond As System.Windows.Forms.PictureBox
    Friend WithEvents BottomIconFirst As System.Windows.Forms.PictureBox
    Friend WithEvents BottomIconFourth As System.Windows.Forms.PictureBox
    Friend WithEvents DownloadsStatPanel As System.Windows.Forms.Panel
    Friend WithEvents DownloadsStatLabel As System.Windows.Forms.Label
    Friend WithEvents IsoStatPanel As System.Windows.Forms.Panel
    Friend WithEvents IsoStatLabel As System.Windows.Forms.Label
    Friend WithEvents CountriesStatPanel As System.Windows.Forms.Panel
    Friend WithEvents CountriesStatLabel As System.Windows.Forms.Label
    Friend WithEvents UpdatesStatPanel As System.Windows.Forms.Panel
    Friend WithEvents UpdatesStatLabel As System.Windows.Forms.Label
    Friend WithEvents BottomIconThird As System.Windows.Forms.PictureBox
    Friend WithEvents AddressLabel As System.Windows.Forms.Label
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents StateRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents CountryRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents AddressRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents BusinessNameRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents NameErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AddressErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents CountryErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PhoneErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents StateErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents GenerateWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents GenerateTimer As System.Windows.Forms.Timer
    Friend WithEvents RestartTimer As System.Windows.Forms.Timer
    Friend WithEvents DefaultCredentialsPanel As System.Windows.Forms.Panel
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UserNameLabel As System.Windows.Forms.Label
    Friend WithEvents CredentialsIntroLabel As System.Windows.Forms.Label
    Friend WithEvents OtpMaskLabel As System.Windows.Forms.Label
    Friend WithEvents EmailMaskLabel As System.Windows.Forms.Label
End Class
