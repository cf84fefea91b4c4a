<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailSettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmailSettingsForm))
        Me.GatewaySelector = New System.Windows.Forms.ComboBox()
        Me.GatewayLabel = New System.Windows.Forms.Label()
        Me.GatewayRequiredMark = New System.Windows.Forms.Label()
        Me.EmailError = New System.Windows.Forms.PictureBox()
        Me.EmailBox = New System.Windows.Forms.TextBox()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.PasswordRequiredMark = New System.Windows.Forms.Label()
        Me.PasswordError = New System.Windows.Forms.PictureBox()
        Me.PasswordBox = New System.Windows.Forms.TextBox()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.UsernameRequiredMark = New System.Windows.Forms.Label()
        Me.UsernameError = New System.Windows.Forms.PictureBox()
        Me.UsernameBox = New System.Windows.Forms.TextBox()
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.PortRequiredMark = New System.Windows.Forms.Label()
        Me.PortError = New System.Windows.Forms.PictureBox()
        Me.PortBox = New System.Windows.Forms.TextBox()
        Me.PortLabel = New System.Windows.Forms.Label()
        Me.SslCheckBox = New System.Windows.Forms.CheckBox()
        Me.ActiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.OutgoingRequiredMark = New System.Windows.Forms.Label()
        Me.OutgoingError = New System.Windows.Forms.PictureBox()
        Me.OutgoingHostBox = New System.Windows.Forms.TextBox()
        Me.OutgoingHostLabel = New System.Windows.Forms.Label()
        Me.SyncPanel = New System.Windows.Forms.Panel()
        Me.SyncLabel = New System.Windows.Forms.Label()
        Me.SyncSpinner = New System.Windows.Forms.PictureBox()
        Me.LiveSyncGroup = New System.Windows.Forms.GroupBox()
        Me.LiveSyncButton = New System.Windows.Forms.Button()
        Me.DownloadWorker = New System.ComponentModel.BackgroundWorker()
        Me.UploadWorker = New System.ComponentModel.BackgroundWorker()
        Me.FetchLink = New System.Windows.Forms.LinkLabel()
        CType(Me.EmailError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsernameError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PortError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OutgoingError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SyncPanel.SuspendLayout()
        CType(Me.SyncSpinner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LiveSyncGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'GatewaySelector
        '
        Me.GatewaySelector.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GatewaySelector.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GatewaySelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GatewaySelector.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GatewaySelector.FormattingEnabled = True
        Me.GatewaySelector.Items.AddRange(New Object() {"Select", "Gmail", "Yahoo Mail", "Other"})
        Me.GatewaySelector.Location = New System.Drawing.Point(15, 27)
        Me.GatewaySelector.MaxLength = 5
        Me.GatewaySelector.Name = "cmbgateway"
        Me.GatewaySelector.Size = New System.Drawing.Size(305, 23)
        Me.GatewaySelector.TabIndex = 0
        '
        'GatewayLabel
        '
        Me.GatewayLabel.AutoSize = True
        Me.GatewayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GatewayLabel.Location = New System.Drawing.Point(12, 9)
        Me.GatewayLabel.Name = "Label17"
        Me.GatewayLabel.Size = New System.Drawing.Size(84, 15)
        Me.GatewayLabel.TabIndex = 64
        Me.GatewayLabel.Text = "Email Gateway"
        '
        'GatewayRequiredMark
        '
        Me.GatewayRequiredMark.AutoSize = True
        Me.GatewayRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GatewayRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.GatewayRequiredMark.Location = New System.Drawing.Point(90, 55)
        Me.GatewayRequiredMark.Name = "Label14"
        Me.GatewayRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.GatewayRequiredMark.TabIndex = 63
        Me.GatewayRequiredMark.Text = "*"
        '
        'EmailError
        '
        Me.EmailError.Image = ImageResources.IconError16
        Me.EmailError.Location = New System.Drawing.Point(304, 57)
        Me.EmailError.Name = "ErrorEmail"
        Me.EmailError.Size = New System.Drawing.Size(16, 16)
        Me.EmailError.TabIndex = 62
        Me.EmailError.TabStop = False
        Me.EmailError.Visible = False
        '
        'EmailBox
        '
        Me.EmailBox.BackColor = System.Drawing.SystemColors.Window
        Me.EmailBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.EmailBox.Location = New System.Drawing.Point(15, 76)
        Me.EmailBox.MaxLength = 50
        Me.EmailBox.Name = "txtemail"
        Me.EmailBox.Size = New System.Drawing.Size(305, 23)
        Me.EmailBox.TabIndex = 1
        '
        'EmailLabel
        '
        Me.EmailLabel.AutoSize = True
        Me.EmailLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailLabel.Location = New System.Drawing.Point(12, 58)
        Me.EmailLabel.Name = "Label16"
        Me.EmailLabel.Size = New System.Drawing.Size(81, 15)
        Me.EmailLabel.TabIndex = 61
        Me.EmailLabel.Text = "Email Address"
        '
        'PasswordRequiredMark
        '
        Me.PasswordRequiredMark.AutoSize = True
        Me.PasswordRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PasswordRequiredMark.Location = New System.Drawing.Point(64, 251)
        Me.PasswordRequiredMark.Name = "Label12"
        Me.PasswordRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PasswordRequiredMark.TabIndex = 59
        Me.PasswordRequiredMark.Text = "*"
        '
        'PasswordError
        '
        Me.PasswordError.Image = ImageResources.IconError16
        Me.PasswordError.Location = New System.Drawing.Point(304, 253)
        Me.PasswordError.Name = "ErrorPassword"
        Me.PasswordError.Size = New System.Drawing.Size(16, 16)
        Me.PasswordError.TabIndex = 58
        Me.PasswordError.TabStop = False
        Me.PasswordError.Visible = False
        '
        'PasswordBox
        '
        Me.PasswordBox.BackColor = System.Drawing.SystemColors.Window
        Me.PasswordBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PasswordBox.Location = New System.Drawing.Point(15, 272)
        Me.PasswordBox.MaxLength = 50
        Me.PasswordBox.Name = "txtpassword"
        Me.PasswordBox.Size = New System.Drawing.Size(305, 23)
        Me.PasswordBox.TabIndex = 5
        Me.PasswordBox.UseSystemPasswordChar = True
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PasswordLabel.Location = New System.Drawing.Point(12, 254)
        Me.PasswordLabel.Name = "Label13"
        Me.PasswordLabel.Size = New System.Drawing.Size(57, 15)
        Me.PasswordLabel.TabIndex = 57
        Me.PasswordLabel.Text = "Password"
        '
        'UsernameRequiredMark
        '
        Me.UsernameRequiredMark.AutoSize = True
        Me.UsernameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsernameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.UsernameRequiredMark.Location = New System.Drawing.Point(73, 202)
        Me.UsernameRequiredMark.Name = "Label7"
        Me.UsernameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.UsernameRequiredMark.TabIndex = 55
        Me.UsernameRequiredMark.Text = "*"
        '
        'UsernameError
        '
        Me.UsernameError.Image = ImageResources.IconError16
        Me.UsernameError.Location = New System.Drawing.Point(304, 204)
        Me.UsernameError.Name = "ErrorUsername"
        Me.UsernameError.Size = New System.Drawing.Size(16, 16)
        Me.UsernameError.TabIndex = 54
        Me.UsernameError.TabStop = False
        Me.UsernameError.Visible = False
        '
        'UsernameBox
        '
        Me.UsernameBox.BackColor = System.Drawing.SystemColors.Window
        Me.UsernameBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UsernameBox.Location = New System.Drawing.Point(15, 223)
        Me.UsernameBox.MaxLength = 50
        Me.UsernameBox.Name = "txtusername"
        Me.UsernameBox.Size = New System.Drawing.Size(305, 23)
        Me.UsernameBox.TabIndex = 4
        '
        'UsernameLabel
        '
        Me.UsernameLabel.AutoSize = True
        Me.UsernameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UsernameLabel.Location = New System.Drawing.Point(12, 205)
        Me.UsernameLabel.Name = "Label11"
        Me.UsernameLabel.Size = New System.Drawing.Size(65, 15)
        Me.UsernameLabel.TabIndex = 53
        Me.UsernameLabel.Text = "User Name"
        '
        'PortRequiredMark
        '
        Me.PortRequiredMark.AutoSize = True
        Me.PortRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PortRequiredMark.Location = New System.Drawing.Point(71, 153)
        Me.PortRequiredMark.Name = "Label2"
        Me.PortRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PortRequiredMark.TabIndex = 51
        Me.PortRequiredMark.Text = "*"
        '
        'PortError
        '
        Me.PortError.Image = ImageResources.IconError16
        Me.PortError.Location = New System.Drawing.Point(304, 155)
        Me.PortError.Name = "ErrorPort"
        Me.PortError.Size = New System.Drawing.Size(16, 16)
        Me.PortError.TabIndex = 50
        Me.PortError.TabStop = False
        Me.PortError.Visible = False
        '
        'PortBox
        '
        Me.PortBox.BackColor = System.Drawing.SystemColors.Window
        Me.PortBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PortBox.Location = New System.Drawing.Point(15, 174)
        Me.PortBox.MaxLength = 10
        Me.PortBox.Name = "txtsmptpport"
        Me.PortBox.Size = New System.Drawing.Size(305, 23)
        Me.PortBox.TabIndex = 3
        '
        'PortLabel
        '
        Me.PortLabel.AutoSize = True
        Me.PortLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PortLabel.Location = New System.Drawing.Point(12, 156)
        Me.PortLabel.Name = "Label5"
        Me.PortLabel.Size = New System.Drawing.Size(62, 15)
        Me.PortLabel.TabIndex = 49
        Me.PortLabel.Text = "SMTP Port"
        '
        'SslCheckBox
        '
        Me.SslCheckBox.AutoSize = True
        Me.SslCheckBox.Checked = True
        Me.SslCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SslCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SslCheckBox.Location = New System.Drawing.Point(15, 313)
        Me.SslCheckBox.Name = "chkssl"
        Me.SslCheckBox.Size = New System.Drawing.Size(105, 19)
        Me.SslCheckBox.TabIndex = 6
        Me.SslCheckBox.Text = "Enable SSL/TLS"
        Me.SslCheckBox.UseVisualStyleBackColor = True
        '
        'ActiveCheckBox
        '
        Me.ActiveCheckBox.AutoSize = True
        Me.ActiveCheckBox.Checked = True
        Me.ActiveCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ActiveCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActiveCheckBox.Location = New System.Drawing.Point(136, 313)
        Me.ActiveCheckBox.Name = "chkactive"
        Me.ActiveCheckBox.Size = New System.Drawing.Size(68, 19)
        Me.ActiveCheckBox.TabIndex = 7
        Me.ActiveCheckBox.Text = "Enabled"
        Me.ActiveCheckBox.UseVisualStyleBackColor = True
        '
        'OutgoingRequiredMark
        '
        Me.OutgoingRequiredMark.AutoSize = True
        Me.OutgoingRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutgoingRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.OutgoingRequiredMark.Location = New System.Drawing.Point(100, 104)
        Me.OutgoingRequiredMark.Name = "Label6"
        Me.OutgoingRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.OutgoingRequiredMark.TabIndex = 43
        Me.OutgoingRequiredMark.Text = "*"
        '
        'OutgoingError
        '
        Me.OutgoingError.Image = ImageResources.IconError16
        Me.OutgoingError.Location = New System.Drawing.Point(304, 106)
        Me.OutgoingError.Name = "ErrorOutSMTP"
        Me.OutgoingError.Size = New System.Drawing.Size(16, 16)
        Me.OutgoingError.TabIndex = 38
        Me.OutgoingError.TabStop = False
        Me.OutgoingError.Visible = False
        '
        'OutgoingHostBox
        '
        Me.OutgoingHostBox.BackColor = System.Drawing.SystemColors.Window
        Me.OutgoingHostBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OutgoingHostBox.Location = New System.Drawing.Point(15, 125)
        Me.OutgoingHostBox.MaxLength = 50
        Me.OutgoingHostBox.Name = "txtsmptpout"
        Me.OutgoingHostBox.Size = New System.Drawing.Size(305, 23)
        Me.OutgoingHostBox.TabIndex = 2
        '
        'OutgoingHostLabel
        '
        Me.OutgoingHostLabel.AutoSize = True
        Me.OutgoingHostLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OutgoingHostLabel.Location = New System.Drawing.Point(12, 107)
        Me.OutgoingHostLabel.Name = "Label1"
        Me.OutgoingHostLabel.Size = New System.Drawing.Size(91, 15)
        Me.OutgoingHostLabel.TabIndex = 2
        Me.OutgoingHostLabel.Text = "Outgoing SMTP"
        '
        'SyncPanel
        '
        Me.SyncPanel.BackColor = System.Drawing.SystemColors.Info
        Me.SyncPanel.Controls.Add(Me.SyncLabel)
        Me.SyncPanel.Controls.Add(Me.SyncSpinner)
        Me.SyncPanel.Location = New System.Drawing.Point(15, 350)
        Me.SyncPanel.Name = "PanelSync"
        Me.SyncPanel.Size = New System.Drawing.Size(165, 44)
        Me.SyncPanel.TabIndex = 190
        Me.SyncPanel.Visible = False
        '
        'SyncLabel
        '
        Me.SyncLabel.AutoSize = True
        Me.SyncLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SyncLabel.Location = New System.Drawing.Point(4, 15)
        Me.SyncLabel.Name = "Label10"
        Me.SyncLabel.Size = New System.Drawing.Size(127, 15)
        Me.SyncLabel.TabIndex = 177
        Me.SyncLabel.Text = "Syncing with server . . ."
        '
        'SyncSpinner
        '
        Me.SyncSpinner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SyncSpinner.Image = ImageResources.IconLoadingBlue20
        Me.SyncSpinner.Location = New System.Drawing.Point(132, 10)
        Me.SyncSpinner.Name = "ImgLoad"
        Me.SyncSpinner.Size = New System.Drawing.Size(20, 20)
        Me.SyncSpinner.TabIndex = 176
        Me.SyncSpinner.TabStop = False
        '
        'LiveSyncGroup
        '
        Me.LiveSyncGroup.Controls.Add(Me.LiveSyncButton)
        Me.LiveSyncGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LiveSyncGroup.Location = New System.Drawing.Point(194, 338)
        Me.LiveSyncGroup.Name = "GroupBox7"
        Me.LiveSyncGroup.Size = New System.Drawing.Size(126, 60)
        Me.LiveSyncGroup.TabIndex = 189
        Me.LiveSyncGroup.TabStop = False
        '
        'LiveSyncButton
        '
        Me.LiveSyncButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LiveSyncButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LiveSyncButton.FlatAppearance.BorderSize = 0
        Me.LiveSyncButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LiveSyncButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LiveSyncButton.ForeColor = System.Drawing.Color.White
        Me.LiveSyncButton.Image = ImageResources.IconUploadCloudWhite28
        Me.LiveSyncButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LiveSyncButton.Location = New System.Drawing.Point(7, 16)
        Me.LiveSyncButton.Name = "btnsave"
        Me.LiveSyncButton.Size = New System.Drawing.Size(112, 35)
        Me.LiveSyncButton.TabIndex = 8
        Me.LiveSyncButton.Text = "Live Sync"
        Me.LiveSyncButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LiveSyncButton.UseVisualStyleBackColor = False
        '
        'DownloadWorker
        '
        Me.DownloadWorker.WorkerSupportsCancellation = True
        '
        'UploadWorker
        '
        Me.UploadWorker.WorkerSupportsCancellation = True
        '
        'FetchLink
        '
        Me.FetchLink.AutoSize = True
        Me.FetchLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FetchLink.Location = New System.Drawing.Point(231, 9)
        Me.FetchLink.Name = "LinkFetch"
        Me.FetchLink.Size = New System.Drawing.Size(92, 15)
        Me.FetchLink.TabIndex = 191
        Me.FetchLink.TabStop = True
        Me.FetchLink.Text = "Fetch From App"
        '
        'EmailSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(335, 408)
        Me.Controls.Add(Me.FetchLink)
        Me.Controls.Add(Me.SyncPanel)
        Me.Controls.Add(Me.LiveSyncGroup)
        Me.Controls.Add(Me.GatewaySelector)
        Me.Controls.Add(Me.GatewayLabel)
        Me.Controls.Add(Me.GatewayRequiredMark)
        Me.Controls.Add(Me.OutgoingHostLabel)
        Me.Controls.Add(Me.EmailError)
        Me.Controls.Add(Me.OutgoingHostBox)
        Me.Controls.Add(Me.EmailBox)
        Me.Controls.Add(Me.OutgoingError)
        Me.Controls.Add(Me.EmailLabel)
        Me.Controls.Add(Me.OutgoingRequiredMark)
        Me.Controls.Add(Me.PasswordRequiredMark)
        Me.Controls.Add(Me.ActiveCheckBox)
        Me.Controls.Add(Me.PasswordError)
        Me.Controls.Add(Me.PasswordBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.SslCheckBox)
        Me.Controls.Add(Me.UsernameRequiredMark)
        Me.Controls.Add(Me.PortLabel)
        Me.Controls.Add(Me.UsernameError)
        Me.Controls.Add(Me.PortBox)
        Me.Controls.Add(Me.UsernameBox)
        Me.Controls.Add(Me.PortError)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.PortRequiredMark)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstoreemailgateway"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Store Email Gateway"
        CType(Me.EmailError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsernameError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PortError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OutgoingError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SyncPanel.ResumeLayout(False)
        Me.SyncPanel.PerformLayout()
        CType(Me.SyncSpinner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LiveSyncGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GatewaySelector As ComboBox
    Friend WithEvents GatewayLabel As Label
    Friend WithEvents GatewayRequiredMark As Label
    Friend WithEvents EmailError As PictureBox
    Friend WithEvents EmailBox As TextBox
    Friend WithEvents EmailLabel As Label
    Friend WithEvents PasswordRequiredMark As Label
    Friend WithEvents PasswordError As PictureBox
    Friend WithEvents PasswordBox As TextBox
    Friend WithEvents PasswordLabel As Label
    Friend WithEvents UsernameRequiredMark As Label
    Friend WithEvents UsernameError As PictureBox
    Friend WithEvents UsernameBox As TextBox
    Friend WithEvents UsernameLabel As Label
    Friend WithEvents PortRequiredMark As Label
    Friend WithEvents PortError As PictureBox
    Friend WithEvents PortBox As TextBox
    Friend WithEvents PortLabel As Label
    Friend WithEvents SslCheckBox As CheckBox
    Friend WithEvents ActiveCheckBox As CheckBox
    Friend WithEvents OutgoingRequiredMark As Label
    Friend WithEvents OutgoingError As PictureBox
    Friend WithEvents OutgoingHostBox As TextBox
    Friend WithEvents OutgoingHostLabel As Label
    Friend WithEvents SyncPanel As Panel
    Friend WithEvents SyncLabel As Label
    Friend WithEvents SyncSpinner As PictureBox
    Friend WithEvents LiveSyncGroup As GroupBox
    Friend WithEvents LiveSyncButton As Button
    Friend WithEvents DownloadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents UploadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents FetchLink As LinkLabel
End Class
