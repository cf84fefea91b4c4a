<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WhatsAppWidgetForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhatsAppWidgetForm))
        Me.PhoneTextBox = New System.Windows.Forms.TextBox()
        Me.WhatsAppPhoneLabel = New System.Windows.Forms.Label()
        Me.WidgetTextLabel = New System.Windows.Forms.Label()
        Me.EnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.SyncPanel = New System.Windows.Forms.Panel()
        Me.SyncLabel = New System.Windows.Forms.Label()
        Me.LoadImage = New System.Windows.Forms.PictureBox()
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ErrorPhoneImage = New System.Windows.Forms.PictureBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.DownloadWorker = New System.ComponentModel.BackgroundWorker()
        Me.UploadWorker = New System.ComponentModel.BackgroundWorker()
        Me.WidgetTextComboBox = New System.Windows.Forms.ComboBox()
        Me.SyncPanel.SuspendLayout()
        CType(Me.LoadImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsGroupBox.SuspendLayout()
        CType(Me.ErrorPhoneImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtphoneno
        '
        Me.PhoneTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhoneTextBox.Location = New System.Drawing.Point(15, 27)
        Me.PhoneTextBox.MaxLength = 15
        Me.PhoneTextBox.Name = "txtphoneno"
        Me.PhoneTextBox.Size = New System.Drawing.Size(347, 23)
        Me.PhoneTextBox.TabIndex = 5
        '
        'Label1
        '
        Me.WhatsAppPhoneLabel.AutoSize = True
        Me.WhatsAppPhoneLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WhatsAppPhoneLabel.Location = New System.Drawing.Point(12, 9)
        Me.WhatsAppPhoneLabel.Name = "Label1"
        Me.WhatsAppPhoneLabel.Size = New System.Drawing.Size(121, 15)
        Me.WhatsAppPhoneLabel.TabIndex = 4
        Me.WhatsAppPhoneLabel.Text = "WhatsApp Phone No."
        '
        'Label2
        '
        Me.WidgetTextLabel.AutoSize = True
        Me.WidgetTextLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WidgetTextLabel.Location = New System.Drawing.Point(12, 58)
        Me.WidgetTextLabel.Name = "Label2"
        Me.WidgetTextLabel.Size = New System.Drawing.Size(69, 15)
        Me.WidgetTextLabel.TabIndex = 6
        Me.WidgetTextLabel.Text = "Widget Text"
        '
        'chkenabled
        '
        Me.EnabledCheckBox.AutoSize = True
        Me.EnabledCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnabledCheckBox.Location = New System.Drawing.Point(15, 110)
        Me.EnabledCheckBox.Name = "chkenabled"
        Me.EnabledCheckBox.Size = New System.Drawing.Size(68, 19)
        Me.EnabledCheckBox.TabIndex = 12
        Me.EnabledCheckBox.Text = "Enabled"
        Me.EnabledCheckBox.UseVisualStyleBackColor = True
        '
        'PanelSync
        '
        Me.SyncPanel.BackColor = System.Drawing.SystemColors.Info
        Me.SyncPanel.Controls.Add(Me.SyncLabel)
        Me.SyncPanel.Controls.Add(Me.LoadImage)
        Me.SyncPanel.Location = New System.Drawing.Point(15, 143)
        Me.SyncPanel.Name = "PanelSync"
        Me.SyncPanel.Size = New System.Drawing.Size(165, 44)
        Me.SyncPanel.TabIndex = 181
        Me.SyncPanel.Visible = False
        '
        'Label4
        '
        Me.SyncLabel.AutoSize = True
        Me.SyncLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SyncLabel.Location = New System.Drawing.Point(4, 15)
        Me.SyncLabel.Name = "Label4"
        Me.SyncLabel.Size = New System.Drawing.Size(127, 15)
        Me.SyncLabel.TabIndex = 177
        Me.SyncLabel.Text = "Syncing with server . . ."
        '
        'ImgLoad
        '
        Me.LoadImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LoadImage.Image = CType(ImageResources.IconLoadingBlue20, System.Drawing.Image)
        Me.LoadImage.Location = New System.Drawing.Point(132, 10)
        Me.LoadImage.Name = "ImgLoad"
        Me.LoadImage.Size = New System.Drawing.Size(20, 20)
        Me.LoadImage.TabIndex = 176
        Me.LoadImage.TabStop = False
        '
        'GroupBox7
        '
        Me.OptionsGroupBox.Controls.Add(Me.SaveButton)
        Me.OptionsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OptionsGroupBox.Location = New System.Drawing.Point(236, 131)
        Me.OptionsGroupBox.Name = "GroupBox7"
        Me.OptionsGroupBox.Size = New System.Drawing.Size(126, 60)
        Me.OptionsGroupBox.TabIndex = 180
        Me.OptionsGroupBox.TabStop = False
        '
        'btnsave
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = CType(ImageResources.IconUploadCloudWhite28, System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(112, 35)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Live Sync"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ErrorPhone
        '
        Me.ErrorPhoneImage.Image = CType(ImageResources.IconError16, System.Drawing.Image)
        Me.ErrorPhoneImage.Location = New System.Drawing.Point(346, 8)
        Me.ErrorPhoneImage.Name = "ErrorPhone"
        Me.ErrorPhoneImage.Size = New System.Drawing.Size(16, 16)
        Me.ErrorPhoneImage.TabIndex = 182
        Me.ErrorPhoneImage.TabStop = False
        Me.ErrorPhoneImage.Visible = False
        '
        'Label14
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(129, 6)
        Me.RequiredMarkLabel.Name = "Label14"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 183
        Me.RequiredMarkLabel.Text = "*"
        '
        'BackgroundWorkerDownload
        '
        Me.DownloadWorker.WorkerSupportsCancellation = True
        '
        'BackgroundWorkerUpload
        '
        Me.UploadWorker.WorkerSupportsCancellation = True
        '
        'cmbwidgettext
        '
        Me.WidgetTextComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.WidgetTextComboBox.FormattingEnabled = True
        Me.WidgetTextComboBox.Items.AddRange(New Object() {"Message Us", "Contact Us", "Support", "Chat With Us"})
        Me.WidgetTextComboBox.Location = New System.Drawing.Point(15, 76)
        Me.WidgetTextComboBox.MaxLength = 15
        Me.WidgetTextComboBox.Name = "cmbwidgettext"
        Me.WidgetTextComboBox.Size = New System.Drawing.Size(347, 23)
        Me.WidgetTextComboBox.TabIndex = 184
        '
        'frmstorewhatsappconfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(375, 202)
        Me.Controls.Add(Me.WidgetTextComboBox)
        Me.Controls.Add(Me.RequiredMarkLabel)
        Me.Controls.Add(Me.ErrorPhoneImage)
        Me.Controls.Add(Me.SyncPanel)
        Me.Controls.Add(Me.OptionsGroupBox)
        Me.Controls.Add(Me.EnabledCheckBox)
        Me.Controls.Add(Me.WidgetTextLabel)
        Me.Controls.Add(Me.PhoneTextBox)
        Me.Controls.Add(Me.WhatsAppPhoneLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstorewhatsappconfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Store WhatsApp Widget"
        Me.SyncPanel.ResumeLayout(False)
        Me.SyncPanel.PerformLayout()
        CType(Me.LoadImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsGroupBox.ResumeLayout(False)
        CType(Me.ErrorPhoneImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WhatsAppPhoneLabel As System.Windows.Forms.Label
    Friend WithEvents WidgetTextLabel As System.Windows.Forms.Label
    Friend WithEvents EnabledCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SyncPanel As System.Windows.Forms.Panel
    Friend WithEvents SyncLabel As System.Windows.Forms.Label
    Friend WithEvents LoadImage As System.Windows.Forms.PictureBox
    Friend WithEvents OptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ErrorPhoneImage As System.Windows.Forms.PictureBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents DownloadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents UploadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents WidgetTextComboBox As System.Windows.Forms.ComboBox
End Class
