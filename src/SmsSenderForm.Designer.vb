<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsSenderForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SmsSenderForm))
        Me.SmsBalancePanel = New System.Windows.Forms.Panel()
        Me.SmsBalanceLabel = New System.Windows.Forms.Label()
        Me.NumberSourceGroup = New System.Windows.Forms.GroupBox()
        Me.ClientIconPictureBox = New System.Windows.Forms.PictureBox()
        Me.StaffCountLabel = New System.Windows.Forms.Label()
        Me.InvoiceCountLabel = New System.Windows.Forms.Label()
        Me.ClientCountLabel = New System.Windows.Forms.Label()
        Me.StaffCheckBox = New System.Windows.Forms.CheckBox()
        Me.CustomListCheckBox = New System.Windows.Forms.CheckBox()
        Me.InvoicesCheckBox = New System.Windows.Forms.CheckBox()
        Me.ClientsCheckBox = New System.Windows.Forms.CheckBox()
        Me.CustomListGroup = New System.Windows.Forms.GroupBox()
        Me.InvalidCountLabel = New System.Windows.Forms.Label()
        Me.PasteButton = New System.Windows.Forms.Button()
        Me.CustomListHintLabel = New System.Windows.Forms.Label()
        Me.ValidCountLabel = New System.Windows.Forms.Label()
        Me.CustomListTextBox = New System.Windows.Forms.TextBox()
        Me.SendGroup = New System.Windows.Forms.GroupBox()
        Me.SendButton = New System.Windows.Forms.Button()
        Me.Tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SendProgressPanel = New System.Windows.Forms.Panel()
        Me.CancelLink = New System.Windows.Forms.LinkLabel()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.SendingIconPictureBox = New System.Windows.Forms.PictureBox()
        Me.SendCountLabel = New System.Windows.Forms.Label()
        Me.SendingLabel = New System.Windows.Forms.Label()
        Me.SendProgressBar = New System.Windows.Forms.ProgressBar()
        Me.SendWorker = New System.ComponentModel.BackgroundWorker()
        Me.SendStatusTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.LoadStatusTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TemplateIdTextBox = New System.Windows.Forms.TextBox()
        Me.TemplateIdLabel = New System.Windows.Forms.Label()
        Me.MessageGroup = New System.Windows.Forms.GroupBox()
        Me.CharCountLabel = New System.Windows.Forms.Label()
        Me.MessageTextBox = New System.Windows.Forms.TextBox()
        Me.MessageCountLabel = New System.Windows.Forms.Label()
        Me.SmsBalancePanel.SuspendLayout()
        Me.NumberSourceGroup.SuspendLayout()
        CType(Me.ClientIconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomListGroup.SuspendLayout()
        Me.SendGroup.SuspendLayout()
        Me.MessageGroup.SuspendLayout()
        Me.SendProgressPanel.SuspendLayout()
        CType(Me.SendingIconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.SmsBalancePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SmsBalancePanel.Controls.Add(Me.SmsBalanceLabel)
        Me.SmsBalancePanel.Location = New System.Drawing.Point(12, 553)
        Me.SmsBalancePanel.Name = "Panel3"
        Me.SmsBalancePanel.Size = New System.Drawing.Size(242, 46)
        Me.SmsBalancePanel.TabIndex = 143
        Me.SmsBalancePanel.Visible = False
        '
        'lbltotalnumbers
        '
        Me.SmsBalanceLabel.AutoSize = True
        Me.SmsBalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SmsBalanceLabel.Location = New System.Drawing.Point(3, 15)
        Me.SmsBalanceLabel.Name = "lbltotalnumbers"
        Me.SmsBalanceLabel.Size = New System.Drawing.Size(156, 17)
        Me.SmsBalanceLabel.TabIndex = 9
        Me.SmsBalanceLabel.Text = "Available SMS Balance : 0"
        '
        'GroupBox3
        '
        Me.NumberSourceGroup.Controls.Add(Me.ClientIconPictureBox)
        Me.NumberSourceGroup.Controls.Add(Me.StaffCountLabel)
        Me.NumberSourceGroup.Controls.Add(Me.InvoiceCountLabel)
        Me.NumberSourceGroup.Controls.Add(Me.ClientCountLabel)
        Me.NumberSourceGroup.Controls.Add(Me.StaffCheckBox)
        Me.NumberSourceGroup.Controls.Add(Me.CustomListCheckBox)
        Me.NumberSourceGroup.Controls.Add(Me.InvoicesCheckBox)
        Me.NumberSourceGroup.Controls.Add(Me.ClientsCheckBox)
        Me.NumberSourceGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumberSourceGroup.Location = New System.Drawing.Point(12, 12)
        Me.NumberSourceGroup.Name = "GroupBox3"
        Me.NumberSourceGroup.Size = New System.Drawing.Size(926, 62)
        Me.NumberSourceGroup.TabIndex = 142
        Me.NumberSourceGroup.TabStop = False
        Me.NumberSourceGroup.Text = "Use Numbers From"
        '
        'PictureBox1
        '
        Me.ClientIconPictureBox.Location = New System.Drawing.Point(6, 30)
        Me.ClientIconPictureBox.Name = "PictureBox1"
        Me.ClientIconPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.ClientIconPictureBox.TabIndex = 8
        Me.ClientIconPictureBox.TabStop = False
        '
        'lblstaffcount
        '
        Me.StaffCountLabel.AutoSize = True
        Me.StaffCountLabel.ForeColor = System.Drawing.Color.Red
        Me.StaffCountLabel.Location = New System.Drawing.Point(378, 32)
        Me.StaffCountLabel.Name = "lblstaffcount"
        Me.StaffCountLabel.Size = New System.Drawing.Size(21, 15)
        Me.StaffCountLabel.TabIndex = 7
        Me.StaffCountLabel.Text = "(0)"
        '
        'lblinvoicecount
        '
        Me.InvoiceCountLabel.AutoSize = True
        Me.InvoiceCountLabel.ForeColor = System.Drawing.Color.Red
        Me.InvoiceCountLabel.Location = New System.Drawing.Point(246, 32)
        Me.InvoiceCountLabel.Name = "lblinvoicecount"
        Me.InvoiceCountLabel.Size = New System.Drawing.Size(21, 15)
        Me.InvoiceCountLabel.TabIndex = 6
        Me.InvoiceCountLabel.Text = "(0)"
        '
        'lblclientcount
        '
        Me.ClientCountLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientCountLabel.Location = New System.Drawing.Point(90, 32)
        Me.ClientCountLabel.Name = "lblclientcount"
        Me.ClientCountLabel.Size = New System.Drawing.Size(50, 18)
        Me.ClientCountLabel.TabIndex = 5
        Me.ClientCountLabel.Text = "(0)"
        '
        'chkstaff
        '
        Me.StaffCheckBox.AutoSize = True
        Me.StaffCheckBox.Location = New System.Drawing.Point(332, 31)
        Me.StaffCheckBox.Name = "chkstaff"
        Me.StaffCheckBox.Size = New System.Drawing.Size(50, 19)
        Me.StaffCheckBox.TabIndex = 4
        Me.StaffCheckBox.Text = "Staff"
        Me.StaffCheckBox.UseVisualStyleBackColor = True
        '
        'chkcustom
        '
        Me.CustomListCheckBox.AutoSize = True
        Me.CustomListCheckBox.Location = New System.Drawing.Point(482, 31)
        Me.CustomListCheckBox.Name = "chkcustom"
        Me.CustomListCheckBox.Size = New System.Drawing.Size(136, 19)
        Me.CustomListCheckBox.TabIndex = 3
        Me.CustomListCheckBox.Text = "Custom Number List"
        Me.CustomListCheckBox.UseVisualStyleBackColor = True
        '
        'chkinvoices
        '
        Me.InvoicesCheckBox.AutoSize = True
        Me.InvoicesCheckBox.Location = New System.Drawing.Point(182, 31)
        Me.InvoicesCheckBox.Name = "chkinvoices"
        Me.InvoicesCheckBox.Size = New System.Drawing.Size(69, 19)
        Me.InvoicesCheckBox.TabIndex = 2
        Me.InvoicesCheckBox.Text = "Invoices"
        Me.InvoicesCheckBox.UseVisualStyleBackColor = True
        '
        'chkclients
        '
        Me.ClientsCheckBox.AutoSize = True
        Me.ClientsCheckBox.Location = New System.Drawing.Point(32, 31)
        Me.ClientsCheckBox.Name = "chkclients"
        Me.ClientsCheckBox.Size = New System.Drawing.Size(62, 19)
        Me.ClientsCheckBox.TabIndex = 1
        Me.ClientsCheckBox.Text = "Clients"
        Me.ClientsCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.CustomListGroup.Controls.Add(Me.InvalidCountLabel)
        Me.CustomListGroup.Controls.Add(Me.PasteButton)
        Me.CustomListGroup.Controls.Add(Me.CustomListHintLabel)
        Me.CustomListGroup.Controls.Add(Me.ValidCountLabel)
        Me.CustomListGroup.Controls.Add(Me.CustomListTextBox)
        Me.CustomListGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomListGroup.Location = New System.Drawing.Point(12, 85)
        Me.CustomListGroup.Name = "GroupBox2"
        Me.CustomListGroup.Size = New System.Drawing.Size(926, 277)
        Me.CustomListGroup.TabIndex = 141
        Me.CustomListGroup.TabStop = False
        Me.CustomListGroup.Text = "Custom Number List"
        '
        'lblinvalidcount
        '
        Me.InvalidCountLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.InvalidCountLabel.ForeColor = System.Drawing.Color.Red
        Me.InvalidCountLabel.Location = New System.Drawing.Point(246, 250)
        Me.InvalidCountLabel.Name = "lblinvalidcount"
        Me.InvalidCountLabel.Size = New System.Drawing.Size(209, 23)
        Me.InvalidCountLabel.TabIndex = 139
        Me.InvalidCountLabel.Text = "Invalid Number Count : 0"
        Me.InvalidCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnpaste
        '
        Me.PasteButton.BackColor = System.Drawing.Color.White
        Me.PasteButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PasteButton.FlatAppearance.BorderSize = 0
        Me.PasteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PasteButton.Image = ImageResources.IconPaste25
        Me.PasteButton.Location = New System.Drawing.Point(876, 212)
        Me.PasteButton.Name = "btnpaste"
        Me.PasteButton.Size = New System.Drawing.Size(25, 25)
        Me.PasteButton.TabIndex = 138
        Me.Tips.SetToolTip(Me.PasteButton, "Paste")
        Me.PasteButton.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.CustomListHintLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CustomListHintLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CustomListHintLabel.Location = New System.Drawing.Point(709, 250)
        Me.CustomListHintLabel.Name = "Label2"
        Me.CustomListHintLabel.Size = New System.Drawing.Size(211, 23)
        Me.CustomListHintLabel.TabIndex = 137
        Me.CustomListHintLabel.Text = "(Use 'Enter Key' for every new number)"
        Me.CustomListHintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblvalidcount
        '
        Me.ValidCountLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ValidCountLabel.ForeColor = System.Drawing.Color.Green
        Me.ValidCountLabel.Location = New System.Drawing.Point(6, 250)
        Me.ValidCountLabel.Name = "lblvalidcount"
        Me.ValidCountLabel.Size = New System.Drawing.Size(209, 23)
        Me.ValidCountLabel.TabIndex = 136
        Me.ValidCountLabel.Text = "Valid Number Count : 0"
        Me.ValidCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtcustomlist
        '
        Me.CustomListTextBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CustomListTextBox.Location = New System.Drawing.Point(6, 19)
        Me.CustomListTextBox.MaxLength = 0
        Me.CustomListTextBox.Multiline = True
        Me.CustomListTextBox.Name = "txtcustomlist"
        Me.CustomListTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CustomListTextBox.Size = New System.Drawing.Size(914, 228)
        Me.CustomListTextBox.TabIndex = 0
        '
        'GroupBox4
        '
        Me.SendGroup.Controls.Add(Me.SendButton)
        Me.SendGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SendGroup.Location = New System.Drawing.Point(845, 545)
        Me.SendGroup.Name = "GroupBox4"
        Me.SendGroup.Size = New System.Drawing.Size(93, 62)
        Me.SendGroup.TabIndex = 140
        Me.SendGroup.TabStop = False
        '
        'btnsend
        '
        Me.SendButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SendButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SendButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SendButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SendButton.ForeColor = System.Drawing.Color.White
        Me.SendButton.Image = ImageResources.IconSendSms24
        Me.SendButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SendButton.Location = New System.Drawing.Point(7, 17)
        Me.SendButton.Name = "btnsend"
        Me.SendButton.Size = New System.Drawing.Size(80, 35)
        Me.SendButton.TabIndex = 19
        Me.SendButton.Text = "Send"
        Me.SendButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SendButton.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.SendProgressPanel.BackColor = System.Drawing.Color.White
        Me.SendProgressPanel.Controls.Add(Me.CancelLink)
        Me.SendProgressPanel.Controls.Add(Me.WarningLabel)
        Me.SendProgressPanel.Controls.Add(Me.SendingIconPictureBox)
        Me.SendProgressPanel.Controls.Add(Me.SendCountLabel)
        Me.SendProgressPanel.Controls.Add(Me.SendingLabel)
        Me.SendProgressPanel.Controls.Add(Me.SendProgressBar)
        Me.SendProgressPanel.Location = New System.Drawing.Point(1, 104)
        Me.SendProgressPanel.Name = "Panel1"
        Me.SendProgressPanel.Size = New System.Drawing.Size(948, 99)
        Me.SendProgressPanel.TabIndex = 144
        Me.SendProgressPanel.Visible = False
        '
        'btncancel
        '
        Me.CancelLink.AutoSize = True
        Me.CancelLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelLink.Location = New System.Drawing.Point(753, 286)
        Me.CancelLink.Name = "btncancel"
        Me.CancelLink.Size = New System.Drawing.Size(46, 17)
        Me.CancelLink.TabIndex = 5
        Me.CancelLink.TabStop = True
        Me.CancelLink.Text = "Cancel"
        '
        'Label4
        '
        Me.WarningLabel.AutoSize = True
        Me.WarningLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WarningLabel.Location = New System.Drawing.Point(171, 568)
        Me.WarningLabel.Name = "Label4"
        Me.WarningLabel.Size = New System.Drawing.Size(608, 17)
        Me.WarningLabel.TabIndex = 4
        Me.WarningLabel.Text = "Do not disconnect internet while sending SMS.  Use 'Cancel' button to cancel this " &
    "process and go back."
        '
        'PictureBox2
        '
        Me.SendingIconPictureBox.Image = ImageResources.IconSms100
        Me.SendingIconPictureBox.Location = New System.Drawing.Point(417, 50)
        Me.SendingIconPictureBox.Name = "PictureBox2"
        Me.SendingIconPictureBox.Size = New System.Drawing.Size(100, 100)
        Me.SendingIconPictureBox.TabIndex = 3
        Me.SendingIconPictureBox.TabStop = False
        '
        'lblsendcount
        '
        Me.SendCountLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SendCountLabel.ForeColor = System.Drawing.Color.Green
        Me.SendCountLabel.Location = New System.Drawing.Point(651, 236)
        Me.SendCountLabel.Name = "lblsendcount"
        Me.SendCountLabel.Size = New System.Drawing.Size(150, 20)
        Me.SendCountLabel.TabIndex = 2
        Me.SendCountLabel.Text = "0 / 0"
        Me.SendCountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.SendingLabel.AutoSize = True
        Me.SendingLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SendingLabel.ForeColor = System.Drawing.Color.DimGray
        Me.SendingLabel.Location = New System.Drawing.Point(154, 236)
        Me.SendingLabel.Name = "Label1"
        Me.SendingLabel.Size = New System.Drawing.Size(119, 21)
        Me.SendingLabel.TabIndex = 1
        Me.SendingLabel.Text = "Sending SMS ...."
        '
        'ProgressBar1
        '
        Me.SendProgressBar.Location = New System.Drawing.Point(157, 260)
        Me.SendProgressBar.Name = "ProgressBar1"
        Me.SendProgressBar.Size = New System.Drawing.Size(642, 23)
        Me.SendProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.SendProgressBar.TabIndex = 0
        '
        'BackgroundWorkerSend
        '
        Me.SendWorker.WorkerSupportsCancellation = True
        '
        'TimerStatus
        '
        Me.SendStatusTimer.Interval = 500
        '
        'BackgroundWorkerLoadNumbers
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'TimerLoad
        '
        '
        'txtdlttemplateid
        '
        Me.TemplateIdTextBox.Location = New System.Drawing.Point(105, 134)
        Me.TemplateIdTextBox.MaxLength = 50
        Me.TemplateIdTextBox.Name = "txtdlttemplateid"
        Me.TemplateIdTextBox.Size = New System.Drawing.Size(195, 23)
        Me.TemplateIdTextBox.TabIndex = 1
        '
        'Label13
        '
        Me.TemplateIdLabel.AutoSize = True
        Me.TemplateIdLabel.Location = New System.Drawing.Point(6, 137)
        Me.TemplateIdLabel.Name = "Label13"
        Me.TemplateIdLabel.Size = New System.Drawing.Size(93, 15)
        Me.TemplateIdLabel.TabIndex = 139
        Me.TemplateIdLabel.Text = "DLT Template ID"
        '
        'GroupBox1
        '
        Me.MessageGroup.Controls.Add(Me.TemplateIdTextBox)
        Me.MessageGroup.Controls.Add(Me.TemplateIdLabel)
        Me.MessageGroup.Controls.Add(Me.CharCountLabel)
        Me.MessageGroup.Controls.Add(Me.MessageTextBox)
        Me.MessageGroup.Controls.Add(Me.MessageCountLabel)
        Me.MessageGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageGroup.Location = New System.Drawing.Point(12, 373)
        Me.MessageGroup.Name = "GroupBox1"
        Me.MessageGroup.Size = New System.Drawing.Size(926, 166)
        Me.MessageGroup.TabIndex = 139
        Me.MessageGroup.TabStop = False
        Me.MessageGroup.Text = "Message"
        '
        'lblcount
        '
        Me.CharCountLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CharCountLabel.ForeColor = System.Drawing.Color.Green
        Me.CharCountLabel.Location = New System.Drawing.Point(833, 101)
        Me.CharCountLabel.Name = "lblcount"
        Me.CharCountLabel.Size = New System.Drawing.Size(87, 23)
        Me.CharCountLabel.TabIndex = 134
        Me.CharCountLabel.Text = "0 char(s)"
        Me.CharCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmsg
        '
        Me.MessageTextBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MessageTextBox.Location = New System.Drawing.Point(6, 19)
        Me.MessageTextBox.MaxLength = 320
        Me.MessageTextBox.Multiline = True
        Me.MessageTextBox.Name = "txtmsg"
        Me.MessageTextBox.Size = New System.Drawing.Size(914, 81)
        Me.MessageTextBox.TabIndex = 0
        '
        'lblmsgcount
        '
        Me.MessageCountLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MessageCountLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MessageCountLabel.Location = New System.Drawing.Point(6, 101)
        Me.MessageCountLabel.Name = "lblmsgcount"
        Me.MessageCountLabel.Size = New System.Drawing.Size(147, 23)
        Me.MessageCountLabel.TabIndex = 135
        Me.MessageCountLabel.Text = "Message Count : 0"
        Me.MessageCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmsendcustomsms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(950, 616)
        Me.Controls.Add(Me.SendProgressPanel)
        Me.Controls.Add(Me.SmsBalancePanel)
        Me.Controls.Add(Me.NumberSourceGroup)
        Me.Controls.Add(Me.CustomListGroup)
        Me.Controls.Add(Me.SendGroup)
        Me.Controls.Add(Me.MessageGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsendcustomsms"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send SMS"
        Me.SmsBalancePanel.ResumeLayout(False)
        Me.SmsBalancePanel.PerformLayout()
        Me.NumberSourceGroup.ResumeLayout(False)
        Me.NumberSourceGroup.PerformLayout()
        CType(Me.ClientIconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomListGroup.ResumeLayout(False)
        Me.CustomListGroup.PerformLayout()
        Me.SendGroup.ResumeLayout(False)
        Me.MessageGroup.ResumeLayout(False)
        Me.MessageGroup.PerformLayout()
        Me.SendProgressPanel.ResumeLayout(False)
        Me.SendProgressPanel.PerformLayout()
        CType(Me.SendingIconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SmsBalancePanel As System.Windows.Forms.Panel
    Friend WithEvents SmsBalanceLabel As System.Windows.Forms.Label
    Friend WithEvents NumberSourceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StaffCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CustomListCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents InvoicesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ClientsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CustomListGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CustomListHintLabel As System.Windows.Forms.Label
    Friend WithEvents ValidCountLabel As System.Windows.Forms.Label
    Friend WithEvents CustomListTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SendGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents MessageGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CharCountLabel As System.Windows.Forms.Label
    Friend WithEvents MessageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MessageCountLabel As System.Windows.Forms.Label
    Friend WithEvents StaffCountLabel As System.Windows.Forms.Label
    Friend WithEvents InvoiceCountLabel As System.Windows.Forms.Label
    Friend WithEvents ClientCountLabel As System.Windows.Forms.Label
    Friend WithEvents ClientIconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PasteButton As System.Windows.Forms.Button
    Friend WithEvents InvalidCountLabel As System.Windows.Forms.Label
    Friend WithEvents Tips As System.Windows.Forms.ToolTip
    Friend WithEvents SendProgressPanel As System.Windows.Forms.Panel
    Friend WithEvents SendProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents SendCountLabel As System.Windows.Forms.Label
    Friend WithEvents SendingLabel As System.Windows.Forms.Label
    Friend WithEvents SendingIconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents CancelLink As System.Windows.Forms.LinkLabel
    Friend WithEvents SendWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SendStatusTimer As System.Windows.Forms.Timer
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadStatusTimer As System.Windows.Forms.Timer
    Friend WithEvents TemplateIdTextBox As TextBox
    Friend WithEvents TemplateIdLabel As Label
End Class
