<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PosManagerForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PosManagerForm))
        Me.SettingsPanel = New System.Windows.Forms.Panel()
        Me.PreferencesGroup = New System.Windows.Forms.GroupBox()
        Me.PrintTimeCheckBox = New System.Windows.Forms.CheckBox()
        Me.PrintTimeLabel = New System.Windows.Forms.Label()
        Me.PrintOperatorCheckBox = New System.Windows.Forms.CheckBox()
        Me.PrintOperatorLabel = New System.Windows.Forms.Label()
        Me.PrintDocTypeCheckBox = New System.Windows.Forms.CheckBox()
        Me.PrintDocTypeLabel = New System.Windows.Forms.Label()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ActiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.ActiveLabel = New System.Windows.Forms.Label()
        Me.PrinterNameTextBox = New System.Windows.Forms.TextBox()
        Me.PrinterNameLabel = New System.Windows.Forms.Label()
        Me.LdnRequiredMark = New System.Windows.Forms.Label()
        Me.LdnErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AddressErrorIcon = New System.Windows.Forms.PictureBox()
        Me.FooterTextBox = New System.Windows.Forms.TextBox()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.AddressCharCountLabel = New System.Windows.Forms.Label()
        Me.AddressRequiredMark = New System.Windows.Forms.Label()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.TemplatesGroup = New System.Windows.Forms.GroupBox()
        Me.CompanyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.FooterCenterCheckBox = New System.Windows.Forms.CheckBox()
        Me.FooterBoldCheckBox = New System.Windows.Forms.CheckBox()
        Me.TermsCenterCheckBox = New System.Windows.Forms.CheckBox()
        Me.TermsBoldCheckBox = New System.Windows.Forms.CheckBox()
        Me.TermsErrorIcon = New System.Windows.Forms.PictureBox()
        Me.TermsCharCountLabel = New System.Windows.Forms.Label()
        Me.TermsRequiredMark = New System.Windows.Forms.Label()
        Me.TermsTextBox = New System.Windows.Forms.TextBox()
        Me.TermsLabel = New System.Windows.Forms.Label()
        Me.AddressCenterCheckBox = New System.Windows.Forms.CheckBox()
        Me.AddressBoldCheckBox = New System.Windows.Forms.CheckBox()
        Me.CompanyRequiredMark = New System.Windows.Forms.Label()
        Me.CompanyCenterCheckBox = New System.Windows.Forms.CheckBox()
        Me.CompanyBoldCheckBox = New System.Windows.Forms.CheckBox()
        Me.CompanyTextBox = New System.Windows.Forms.TextBox()
        Me.CompanyLabel = New System.Windows.Forms.Label()
        Me.SaveTemplatesButton = New System.Windows.Forms.Button()
        Me.SaveTemplatesGroup = New System.Windows.Forms.GroupBox()
        Me.TemplatesPanel = New System.Windows.Forms.Panel()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.InvoiceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavMenu = New System.Windows.Forms.MenuStrip()
        Me.NavPanel = New System.Windows.Forms.Panel()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.SettingsPanel.SuspendLayout()
        Me.PreferencesGroup.SuspendLayout()
        Me.SaveGroup.SuspendLayout()
        CType(Me.LdnErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TemplatesGroup.SuspendLayout()
        CType(Me.CompanyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TermsErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveTemplatesGroup.SuspendLayout()
        Me.TemplatesPanel.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.NavMenu.SuspendLayout()
        Me.NavPanel.SuspendLayout()
        Me.MainLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'SettingsPanel
        '
        Me.SettingsPanel.Controls.Add(Me.PreferencesGroup)
        Me.SettingsPanel.Controls.Add(Me.SaveGroup)
        Me.SettingsPanel.Controls.Add(Me.ActiveCheckBox)
        Me.SettingsPanel.Controls.Add(Me.ActiveLabel)
        Me.SettingsPanel.Controls.Add(Me.PrinterNameTextBox)
        Me.SettingsPanel.Controls.Add(Me.PrinterNameLabel)
        Me.SettingsPanel.Controls.Add(Me.LdnRequiredMark)
        Me.SettingsPanel.Controls.Add(Me.LdnErrorIcon)
        Me.SettingsPanel.Location = New System.Drawing.Point(8, 14)
        Me.SettingsPanel.Name = "PanelSettings"
        Me.SettingsPanel.Size = New System.Drawing.Size(728, 171)
        Me.SettingsPanel.TabIndex = 2
        '
        'PreferencesGroup
        '
        Me.PreferencesGroup.Controls.Add(Me.PrintTimeCheckBox)
        Me.PreferencesGroup.Controls.Add(Me.PrintTimeLabel)
        Me.PreferencesGroup.Controls.Add(Me.PrintOperatorCheckBox)
        Me.PreferencesGroup.Controls.Add(Me.PrintOperatorLabel)
        Me.PreferencesGroup.Controls.Add(Me.PrintDocTypeCheckBox)
        Me.PreferencesGroup.Controls.Add(Me.PrintDocTypeLabel)
        Me.PreferencesGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreferencesGroup.Location = New System.Drawing.Point(11, 3)
        Me.PreferencesGroup.Name = "GroupBox8"
        Me.PreferencesGroup.Size = New System.Drawing.Size(706, 142)
        Me.PreferencesGroup.TabIndex = 5
        Me.PreferencesGroup.TabStop = False
        Me.PreferencesGroup.Text = "PoS Settings / Preferences"
        '
        'PrintTimeCheckBox
        '
        Me.PrintTimeCheckBox.AutoSize = True
        Me.PrintTimeCheckBox.Location = New System.Drawing.Point(657, 109)
        Me.PrintTimeCheckBox.Name = "chkprinttime"
        Me.PrintTimeCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.PrintTimeCheckBox.TabIndex = 3
        Me.PrintTimeCheckBox.UseVisualStyleBackColor = True
        '
        'PrintTimeLabel
        '
        Me.PrintTimeLabel.AutoSize = True
        Me.PrintTimeLabel.Location = New System.Drawing.Point(25, 108)
        Me.PrintTimeLabel.Name = "Label5"
        Me.PrintTimeLabel.Size = New System.Drawing.Size(139, 15)
        Me.PrintTimeLabel.TabIndex = 50
        Me.PrintTimeLabel.Text = "Print time on pos invoice"
        '
        'PrintOperatorCheckBox
        '
        Me.PrintOperatorCheckBox.AutoSize = True
        Me.PrintOperatorCheckBox.Location = New System.Drawing.Point(657, 72)
        Me.PrintOperatorCheckBox.Name = "chkprintoperator"
        Me.PrintOperatorCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.PrintOperatorCheckBox.TabIndex = 2
        Me.PrintOperatorCheckBox.UseVisualStyleBackColor = True
        '
        'PrintOperatorLabel
        '
        Me.PrintOperatorLabel.AutoSize = True
        Me.PrintOperatorLabel.Location = New System.Drawing.Point(25, 71)
        Me.PrintOperatorLabel.Name = "Label2"
        Me.PrintOperatorLabel.Size = New System.Drawing.Size(193, 15)
        Me.PrintOperatorLabel.TabIndex = 46
        Me.PrintOperatorLabel.Text = "Print operator name on pos invoice"
        '
        'PrintDocTypeCheckBox
        '
        Me.PrintDocTypeCheckBox.AutoSize = True
        Me.PrintDocTypeCheckBox.Location = New System.Drawing.Point(657, 34)
        Me.PrintDocTypeCheckBox.Name = "chkprintdoctype"
        Me.PrintDocTypeCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.PrintDocTypeCheckBox.TabIndex = 1
        Me.PrintDocTypeCheckBox.UseVisualStyleBackColor = True
        '
        'PrintDocTypeLabel
        '
        Me.PrintDocTypeLabel.AutoSize = True
        Me.PrintDocTypeLabel.Location = New System.Drawing.Point(25, 33)
        Me.PrintDocTypeLabel.Name = "Label3"
        Me.PrintDocTypeLabel.Size = New System.Drawing.Size(196, 15)
        Me.PrintDocTypeLabel.TabIndex = 44
        Me.PrintDocTypeLabel.Text = "Print document type on pos invoice"
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.SaveButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(624, 412)
        Me.SaveGroup.Name = "GroupBox3"
        Me.SaveGroup.Size = New System.Drawing.Size(93, 60)
        Me.SaveGroup.TabIndex = 7
        Me.SaveGroup.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 4
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ActiveCheckBox
        '
        Me.ActiveCheckBox.AutoSize = True
        Me.ActiveCheckBox.Location = New System.Drawing.Point(668, 251)
        Me.ActiveCheckBox.Name = "chkactive"
        Me.ActiveCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.ActiveCheckBox.TabIndex = 4
        Me.ActiveCheckBox.UseVisualStyleBackColor = True
        Me.ActiveCheckBox.Visible = False
        '
        'ActiveLabel
        '
        Me.ActiveLabel.AutoSize = True
        Me.ActiveLabel.Location = New System.Drawing.Point(36, 250)
        Me.ActiveLabel.Name = "Label11"
        Me.ActiveLabel.Size = New System.Drawing.Size(141, 13)
        Me.ActiveLabel.TabIndex = 48
        Me.ActiveLabel.Text = "Activate PoS Printer Service"
        Me.ActiveLabel.Visible = False
        '
        'PrinterNameTextBox
        '
        Me.PrinterNameTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PrinterNameTextBox.Location = New System.Drawing.Point(473, 271)
        Me.PrinterNameTextBox.MaxLength = 50
        Me.PrinterNameTextBox.Name = "txtprintername"
        Me.PrinterNameTextBox.Size = New System.Drawing.Size(197, 20)
        Me.PrinterNameTextBox.TabIndex = 0
        Me.PrinterNameTextBox.Visible = False
        '
        'PrinterNameLabel
        '
        Me.PrinterNameLabel.AutoSize = True
        Me.PrinterNameLabel.Location = New System.Drawing.Point(25, 274)
        Me.PrinterNameLabel.Name = "Label32"
        Me.PrinterNameLabel.Size = New System.Drawing.Size(200, 13)
        Me.PrinterNameLabel.TabIndex = 2
        Me.PrinterNameLabel.Text = "PoS (Thermal / Line) Printer Name (LDN)"
        Me.PrinterNameLabel.Visible = False
        '
        'LdnRequiredMark
        '
        Me.LdnRequiredMark.AutoSize = True
        Me.LdnRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LdnRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.LdnRequiredMark.Location = New System.Drawing.Point(243, 272)
        Me.LdnRequiredMark.Name = "Label28"
        Me.LdnRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.LdnRequiredMark.TabIndex = 43
        Me.LdnRequiredMark.Text = "*"
        Me.LdnRequiredMark.Visible = False
        '
        'LdnErrorIcon
        '
        Me.LdnErrorIcon.Image = ImageResources.IconError24
        Me.LdnErrorIcon.Location = New System.Drawing.Point(676, 270)
        Me.LdnErrorIcon.Name = "ErrorLDN"
        Me.LdnErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.LdnErrorIcon.TabIndex = 38
        Me.LdnErrorIcon.TabStop = False
        Me.LdnErrorIcon.Visible = False
        '
        'AddressErrorIcon
        '
        Me.AddressErrorIcon.Image = ImageResources.IconError24
        Me.AddressErrorIcon.Location = New System.Drawing.Point(665, 68)
        Me.AddressErrorIcon.Name = "ErrorAddress"
        Me.AddressErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AddressErrorIcon.TabIndex = 129
        Me.AddressErrorIcon.TabStop = False
        Me.AddressErrorIcon.Visible = False
        '
        'FooterTextBox
        '
        Me.FooterTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.FooterTextBox.Location = New System.Drawing.Point(147, 309)
        Me.FooterTextBox.MaxLength = 150
        Me.FooterTextBox.Name = "txtfooter"
        Me.FooterTextBox.Size = New System.Drawing.Size(512, 23)
        Me.FooterTextBox.TabIndex = 9
        '
        'FooterLabel
        '
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.Location = New System.Drawing.Point(14, 312)
        Me.FooterLabel.Name = "Label1"
        Me.FooterLabel.Size = New System.Drawing.Size(70, 15)
        Me.FooterLabel.TabIndex = 128
        Me.FooterLabel.Text = "Footer Note"
        '
        'AddressCharCountLabel
        '
        Me.AddressCharCountLabel.AutoSize = True
        Me.AddressCharCountLabel.Location = New System.Drawing.Point(662, 135)
        Me.AddressCharCountLabel.Name = "lbladdchars"
        Me.AddressCharCountLabel.Size = New System.Drawing.Size(31, 15)
        Me.AddressCharCountLabel.TabIndex = 125
        Me.AddressCharCountLabel.Text = "1000"
        '
        'AddressRequiredMark
        '
        Me.AddressRequiredMark.AutoSize = True
        Me.AddressRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.AddressRequiredMark.Location = New System.Drawing.Point(112, 70)
        Me.AddressRequiredMark.Name = "Label6"
        Me.AddressRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.AddressRequiredMark.TabIndex = 127
        Me.AddressRequiredMark.Text = "*"
        '
        'AddressTextBox
        '
        Me.AddressTextBox.AcceptsReturn = True
        Me.AddressTextBox.AcceptsTab = True
        Me.AddressTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.AddressTextBox.Location = New System.Drawing.Point(147, 69)
        Me.AddressTextBox.MaxLength = 1000
        Me.AddressTextBox.Multiline = True
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AddressTextBox.Size = New System.Drawing.Size(512, 79)
        Me.AddressTextBox.TabIndex = 3
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Location = New System.Drawing.Point(12, 72)
        Me.AddressLabel.Name = "Label7"
        Me.AddressLabel.Size = New System.Drawing.Size(104, 15)
        Me.AddressLabel.TabIndex = 126
        Me.AddressLabel.Text = "Company Address"
        '
        'TemplatesGroup
        '
        Me.TemplatesGroup.Controls.Add(Me.CompanyErrorIcon)
        Me.TemplatesGroup.Controls.Add(Me.FooterCenterCheckBox)
        Me.TemplatesGroup.Controls.Add(Me.FooterBoldCheckBox)
        Me.TemplatesGroup.Controls.Add(Me.TermsCenterCheckBox)
        Me.TemplatesGroup.Controls.Add(Me.TermsBoldCheckBox)
        Me.TemplatesGroup.Controls.Add(Me.TermsErrorIcon)
        Me.TemplatesGroup.Controls.Add(Me.TermsCharCountLabel)
        Me.TemplatesGroup.Controls.Add(Me.TermsRequiredMark)
        Me.TemplatesGroup.Controls.Add(Me.TermsTextBox)
        Me.TemplatesGroup.Controls.Add(Me.TermsLabel)
        Me.TemplatesGroup.Controls.Add(Me.AddressCenterCheckBox)
        Me.TemplatesGroup.Controls.Add(Me.AddressBoldCheckBox)
        Me.TemplatesGroup.Controls.Add(Me.CompanyRequiredMark)
        Me.TemplatesGroup.Controls.Add(Me.CompanyCenterCheckBox)
        Me.TemplatesGroup.Controls.Add(Me.CompanyBoldCheckBox)
        Me.TemplatesGroup.Controls.Add(Me.CompanyTextBox)
        Me.TemplatesGroup.Controls.Add(Me.AddressErrorIcon)
        Me.TemplatesGroup.Controls.Add(Me.FooterTextBox)
        Me.TemplatesGroup.Controls.Add(Me.FooterLabel)
        Me.TemplatesGroup.Controls.Add(Me.AddressCharCountLabel)
        Me.TemplatesGroup.Controls.Add(Me.AddressRequiredMark)
        Me.TemplatesGroup.Controls.Add(Me.AddressTextBox)
        Me.TemplatesGroup.Controls.Add(Me.AddressLabel)
        Me.TemplatesGroup.Controls.Add(Me.CompanyLabel)
        Me.TemplatesGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplatesGroup.Location = New System.Drawing.Point(11, 3)
        Me.TemplatesGroup.Name = "GroupBox7"
        Me.TemplatesGroup.Size = New System.Drawing.Size(706, 346)
        Me.TemplatesGroup.TabIndex = 4
        Me.TemplatesGroup.TabStop = False
        Me.TemplatesGroup.Text = "Invoice Templates"
        '
        'CompanyErrorIcon
        '
        Me.CompanyErrorIcon.Image = ImageResources.IconError24
        Me.CompanyErrorIcon.Location = New System.Drawing.Point(665, 30)
        Me.CompanyErrorIcon.Name = "ErrorCompName"
        Me.CompanyErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.CompanyErrorIcon.TabIndex = 141
        Me.CompanyErrorIcon.TabStop = False
        Me.CompanyErrorIcon.Visible = False
        '
        'FooterCenterCheckBox
        '
        Me.FooterCenterCheckBox.AutoSize = True
        Me.FooterCenterCheckBox.Location = New System.Drawing.Point(602, 338)
        Me.FooterCenterCheckBox.Name = "chkfootercenter"
        Me.FooterCenterCheckBox.Size = New System.Drawing.Size(61, 19)
        Me.FooterCenterCheckBox.TabIndex = 11
        Me.FooterCenterCheckBox.Text = "Center"
        Me.FooterCenterCheckBox.UseVisualStyleBackColor = True
        Me.FooterCenterCheckBox.Visible = False
        '
        'FooterBoldCheckBox
        '
        Me.FooterBoldCheckBox.AutoSize = True
        Me.FooterBoldCheckBox.Location = New System.Drawing.Point(546, 338)
        Me.FooterBoldCheckBox.Name = "chkfooterbold"
        Me.FooterBoldCheckBox.Size = New System.Drawing.Size(50, 19)
        Me.FooterBoldCheckBox.TabIndex = 10
        Me.FooterBoldCheckBox.Text = "Bold"
        Me.FooterBoldCheckBox.UseVisualStyleBackColor = True
        Me.FooterBoldCheckBox.Visible = False
        '
        'TermsCenterCheckBox
        '
        Me.TermsCenterCheckBox.AutoSize = True
        Me.TermsCenterCheckBox.Location = New System.Drawing.Point(602, 274)
        Me.TermsCenterCheckBox.Name = "chktermscenter"
        Me.TermsCenterCheckBox.Size = New System.Drawing.Size(61, 19)
        Me.TermsCenterCheckBox.TabIndex = 8
        Me.TermsCenterCheckBox.Text = "Center"
        Me.TermsCenterCheckBox.UseVisualStyleBackColor = True
        Me.TermsCenterCheckBox.Visible = False
        '
        'TermsBoldCheckBox
        '
        Me.TermsBoldCheckBox.AutoSize = True
        Me.TermsBoldCheckBox.Location = New System.Drawing.Point(546, 274)
        Me.TermsBoldCheckBox.Name = "chktermsbold"
        Me.TermsBoldCheckBox.Size = New System.Drawing.Size(50, 19)
        Me.TermsBoldCheckBox.TabIndex = 7
        Me.TermsBoldCheckBox.Text = "Bold"
        Me.TermsBoldCheckBox.UseVisualStyleBackColor = True
        Me.TermsBoldCheckBox.Visible = False
        '
        'TermsErrorIcon
        '
        Me.TermsErrorIcon.Image = ImageResources.IconError24
        Me.TermsErrorIcon.Location = New System.Drawing.Point(665, 188)
        Me.TermsErrorIcon.Name = "ErrorTerms"
        Me.TermsErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.TermsErrorIcon.TabIndex = 140
        Me.TermsErrorIcon.TabStop = False
        Me.TermsErrorIcon.Visible = False
        '
        'TermsCharCountLabel
        '
        Me.TermsCharCountLabel.AutoSize = True
        Me.TermsCharCountLabel.Location = New System.Drawing.Point(662, 255)
        Me.TermsCharCountLabel.Name = "lbltermchars"
        Me.TermsCharCountLabel.Size = New System.Drawing.Size(31, 15)
        Me.TermsCharCountLabel.TabIndex = 137
        Me.TermsCharCountLabel.Text = "2500"
        '
        'TermsRequiredMark
        '
        Me.TermsRequiredMark.AutoSize = True
        Me.TermsRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TermsRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.TermsRequiredMark.Location = New System.Drawing.Point(88, 190)
        Me.TermsRequiredMark.Name = "Label9"
        Me.TermsRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.TermsRequiredMark.TabIndex = 139
        Me.TermsRequiredMark.Text = "*"
        '
        'TermsTextBox
        '
        Me.TermsTextBox.AcceptsReturn = True
        Me.TermsTextBox.AcceptsTab = True
        Me.TermsTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.TermsTextBox.Location = New System.Drawing.Point(147, 189)
        Me.TermsTextBox.MaxLength = 2500
        Me.TermsTextBox.Multiline = True
        Me.TermsTextBox.Name = "txtterms"
        Me.TermsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TermsTextBox.Size = New System.Drawing.Size(512, 79)
        Me.TermsTextBox.TabIndex = 6
        '
        'TermsLabel
        '
        Me.TermsLabel.AutoSize = True
        Me.TermsLabel.Location = New System.Drawing.Point(12, 192)
        Me.TermsLabel.Name = "Label10"
        Me.TermsLabel.Size = New System.Drawing.Size(80, 15)
        Me.TermsLabel.TabIndex = 138
        Me.TermsLabel.Text = "Invoice Terms"
        '
        'AddressCenterCheckBox
        '
        Me.AddressCenterCheckBox.AutoSize = True
        Me.AddressCenterCheckBox.Location = New System.Drawing.Point(602, 154)
        Me.AddressCenterCheckBox.Name = "chkaddresscenter"
        Me.AddressCenterCheckBox.Size = New System.Drawing.Size(61, 19)
        Me.AddressCenterCheckBox.TabIndex = 5
        Me.AddressCenterCheckBox.Text = "Center"
        Me.AddressCenterCheckBox.UseVisualStyleBackColor = True
        Me.AddressCenterCheckBox.Visible = False
        '
        'AddressBoldCheckBox
        '
        Me.AddressBoldCheckBox.AutoSize = True
        Me.AddressBoldCheckBox.Location = New System.Drawing.Point(546, 154)
        Me.AddressBoldCheckBox.Name = "chkaddressbold"
        Me.AddressBoldCheckBox.Size = New System.Drawing.Size(50, 19)
        Me.AddressBoldCheckBox.TabIndex = 4
        Me.AddressBoldCheckBox.Text = "Bold"
        Me.AddressBoldCheckBox.UseVisualStyleBackColor = True
        Me.AddressBoldCheckBox.Visible = False
        '
        'CompanyRequiredMark
        '
        Me.CompanyRequiredMark.AutoSize = True
        Me.CompanyRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.CompanyRequiredMark.Location = New System.Drawing.Point(104, 31)
        Me.CompanyRequiredMark.Name = "Label4"
        Me.CompanyRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.CompanyRequiredMark.TabIndex = 133
        Me.CompanyRequiredMark.Text = "*"
        '
        'CompanyCenterCheckBox
        '
        Me.CompanyCenterCheckBox.AutoSize = True
        Me.CompanyCenterCheckBox.Location = New System.Drawing.Point(602, 33)
        Me.CompanyCenterCheckBox.Name = "chkcompanycenter"
        Me.CompanyCenterCheckBox.Size = New System.Drawing.Size(61, 19)
        Me.CompanyCenterCheckBox.TabIndex = 2
        Me.CompanyCenterCheckBox.Text = "Center"
        Me.CompanyCenterCheckBox.UseVisualStyleBackColor = True
        Me.CompanyCenterCheckBox.Visible = False
        '
        'CompanyBoldCheckBox
        '
        Me.CompanyBoldCheckBox.AutoSize = True
        Me.CompanyBoldCheckBox.Location = New System.Drawing.Point(546, 33)
        Me.CompanyBoldCheckBox.Name = "chkcompanybold"
        Me.CompanyBoldCheckBox.Size = New System.Drawing.Size(50, 19)
        Me.CompanyBoldCheckBox.TabIndex = 1
        Me.CompanyBoldCheckBox.Text = "Bold"
        Me.CompanyBoldCheckBox.UseVisualStyleBackColor = True
        Me.CompanyBoldCheckBox.Visible = False
        '
        'CompanyTextBox
        '
        Me.CompanyTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyTextBox.Location = New System.Drawing.Point(147, 31)
        Me.CompanyTextBox.MaxLength = 100
        Me.CompanyTextBox.Name = "txtcompany"
        Me.CompanyTextBox.Size = New System.Drawing.Size(388, 23)
        Me.CompanyTextBox.TabIndex = 0
        '
        'CompanyLabel
        '
        Me.CompanyLabel.AutoSize = True
        Me.CompanyLabel.Location = New System.Drawing.Point(14, 34)
        Me.CompanyLabel.Name = "Label8"
        Me.CompanyLabel.Size = New System.Drawing.Size(94, 15)
        Me.CompanyLabel.TabIndex = 121
        Me.CompanyLabel.Text = "Company Name"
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
        'SaveTemplatesGroup
        '
        Me.SaveTemplatesGroup.Controls.Add(Me.SaveTemplatesButton)
        Me.SaveTemplatesGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveTemplatesGroup.Location = New System.Drawing.Point(624, 412)
        Me.SaveTemplatesGroup.Name = "GroupBox6"
        Me.SaveTemplatesGroup.Size = New System.Drawing.Size(92, 60)
        Me.SaveTemplatesGroup.TabIndex = 5
        Me.SaveTemplatesGroup.TabStop = False
        '
        'TemplatesPanel
        '
        Me.TemplatesPanel.Controls.Add(Me.SaveTemplatesGroup)
        Me.TemplatesPanel.Controls.Add(Me.TemplatesGroup)
        Me.TemplatesPanel.Location = New System.Drawing.Point(8, 110)
        Me.TemplatesPanel.Name = "PanelTemplates"
        Me.TemplatesPanel.Size = New System.Drawing.Size(728, 465)
        Me.TemplatesPanel.TabIndex = 7
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.TemplatesPanel)
        Me.ContentPanel.Controls.Add(Me.SettingsPanel)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(153, 3)
        Me.ContentPanel.Name = "Panel2"
        Me.ContentPanel.Size = New System.Drawing.Size(728, 480)
        Me.ContentPanel.TabIndex = 1
        '
        'InvoiceMenuItem
        '
        Me.InvoiceMenuItem.AutoSize = False
        Me.InvoiceMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.InvoiceMenuItem.ForeColor = System.Drawing.Color.White
        Me.InvoiceMenuItem.Name = "InvoiceToolStripMenuItem"
        Me.InvoiceMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.InvoiceMenuItem.Text = "Invoice Template"
        Me.InvoiceMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.AutoSize = False
        Me.SettingsMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SettingsMenuItem.ForeColor = System.Drawing.Color.White
        Me.SettingsMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsMenuItem.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.SettingsMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.SettingsMenuItem.Text = "Settings"
        Me.SettingsMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NavMenu
        '
        Me.NavMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.NavMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsMenuItem, Me.InvoiceMenuItem})
        Me.NavMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.NavMenu.Location = New System.Drawing.Point(0, 0)
        Me.NavMenu.Name = "MenuStrip1"
        Me.NavMenu.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.NavMenu.Size = New System.Drawing.Size(150, 74)
        Me.NavMenu.TabIndex = 0
        Me.NavMenu.Text = "MenuStrip1"
        '
        'NavPanel
        '
        Me.NavPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.NavPanel.Controls.Add(Me.NavMenu)
        Me.NavPanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NavPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavPanel.Location = New System.Drawing.Point(0, 0)
        Me.NavPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.NavPanel.Name = "Panel1"
        Me.NavPanel.Size = New System.Drawing.Size(150, 486)
        Me.NavPanel.TabIndex = 0
        '
        'MainLayout
        '
        Me.MainLayout.ColumnCount = 2
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainLayout.Controls.Add(Me.NavPanel, 0, 0)
        Me.MainLayout.Controls.Add(Me.ContentPanel, 1, 0)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainLayout.Name = "TableLayoutPanel1"
        Me.MainLayout.RowCount = 1
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 486.0!))
        Me.MainLayout.Size = New System.Drawing.Size(884, 486)
        Me.MainLayout.TabIndex = 4
        '
        'PosManagerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(884, 486)
        Me.Controls.Add(Me.MainLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmposmanager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PoS / Thermal Headers and Terms"
        Me.SettingsPanel.ResumeLayout(False)
        Me.SettingsPanel.PerformLayout()
        Me.PreferencesGroup.ResumeLayout(False)
        Me.PreferencesGroup.PerformLayout()
        Me.SaveGroup.ResumeLayout(False)
        CType(Me.LdnErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TemplatesGroup.ResumeLayout(False)
        Me.TemplatesGroup.PerformLayout()
        CType(Me.CompanyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TermsErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveTemplatesGroup.ResumeLayout(False)
        Me.TemplatesPanel.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        Me.NavMenu.ResumeLayout(False)
        Me.NavMenu.PerformLayout()
        Me.NavPanel.ResumeLayout(False)
        Me.NavPanel.PerformLayout()
        Me.MainLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SettingsPanel As Panel
    Friend WithEvents PreferencesGroup As GroupBox
    Friend WithEvents LdnRequiredMark As Label
    Friend WithEvents LdnErrorIcon As PictureBox
    Friend WithEvents PrinterNameTextBox As TextBox
    Friend WithEvents PrinterNameLabel As Label
    Friend WithEvents SaveGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents AddressErrorIcon As PictureBox
    Friend WithEvents FooterTextBox As TextBox
    Friend WithEvents FooterLabel As Label
    Friend WithEvents AddressCharCountLabel As Label
    Friend WithEvents AddressRequiredMark As Label
    Friend WithEvents AddressTextBox As TextBox
    Friend WithEvents AddressLabel As Label
    Friend WithEvents TemplatesGroup As GroupBox
    Friend WithEvents SaveTemplatesButton As Button
    Friend WithEvents SaveTemplatesGroup As GroupBox
    Friend WithEvents TemplatesPanel As Panel
    Friend WithEvents ContentPanel As Panel
    Friend WithEvents InvoiceMenuItem As ToolStripMenuItem
    Friend WithEvents SettingsMenuItem As ToolStripMenuItem
    Friend WithEvents NavMenu As MenuStrip
    Friend WithEvents NavPanel As Panel
    Friend WithEvents MainLayout As TableLayoutPanel
    Friend WithEvents PrintOperatorCheckBox As CheckBox
    Friend WithEvents PrintOperatorLabel As Label
    Friend WithEvents PrintDocTypeCheckBox As CheckBox
    Friend WithEvents PrintDocTypeLabel As Label
    Friend WithEvents AddressCenterCheckBox As CheckBox
    Friend WithEvents AddressBoldCheckBox As CheckBox
    Friend WithEvents CompanyRequiredMark As Label
    Friend WithEvents CompanyCenterCheckBox As CheckBox
    Friend WithEvents CompanyBoldCheckBox As CheckBox
    Friend WithEvents CompanyTextBox As TextBox
    Friend WithEvents CompanyLabel As Label
    Friend WithEvents TermsCenterCheckBox As CheckBox
    Friend WithEvents TermsBoldCheckBox As CheckBox
    Friend WithEvents TermsErrorIcon As PictureBox
    Friend WithEvents TermsCharCountLabel As Label
    Friend WithEvents TermsRequiredMark As Label
    Friend WithEvents TermsTextBox As TextBox
    Friend WithEvents TermsLabel As Label
    Friend WithEvents FooterCenterCheckBox As CheckBox
    Friend WithEvents FooterBoldCheckBox As CheckBox
    Friend WithEvents ActiveCheckBox As CheckBox
    Friend WithEvents ActiveLabel As Label
    Friend WithEvents PrintTimeCheckBox As CheckBox
    Friend WithEvents PrintTimeLabel As Label
    Friend WithEvents CompanyErrorIcon As PictureBox
End Class
