<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentGatewayForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentGatewayForm))
        Me.GatewayComboBox = New System.Windows.Forms.ComboBox()
        Me.PaymentGatewayLabel = New System.Windows.Forms.Label()
        Me.RazorPayPanel = New System.Windows.Forms.Panel()
        Me.RazorKeySecretRequiredMark = New System.Windows.Forms.Label()
        Me.RazorKeyIdRequiredMark = New System.Windows.Forms.Label()
        Me.RazorKeySecretBox = New System.Windows.Forms.TextBox()
        Me.RazorKeySecretLabel = New System.Windows.Forms.Label()
        Me.RazorKeyIdBox = New System.Windows.Forms.TextBox()
        Me.RazorKeyIdLabel = New System.Windows.Forms.Label()
        Me.PaytmPanel = New System.Windows.Forms.Panel()
        Me.PaytmWebsiteRequiredMark = New System.Windows.Forms.Label()
        Me.PaytmApiKeyRequiredMark = New System.Windows.Forms.Label()
        Me.PaytmMerchantIdRequiredMark = New System.Windows.Forms.Label()
        Me.PaytmWebsiteBox = New System.Windows.Forms.TextBox()
        Me.PaytmWebsiteLabel = New System.Windows.Forms.Label()
        Me.PaytmApiKeyBox = New System.Windows.Forms.TextBox()
        Me.PaytmApiKeyLabel = New System.Windows.Forms.Label()
        Me.PaytmMerchantIdBox = New System.Windows.Forms.TextBox()
        Me.PaytmMerchantIdLabel = New System.Windows.Forms.Label()
        Me.PhonePePanel = New System.Windows.Forms.Panel()
        Me.PhonePeSaltIndexRequiredMark = New System.Windows.Forms.Label()
        Me.PhonePeSaltKeyRequiredMark = New System.Windows.Forms.Label()
        Me.PhonePeMerchantIdRequiredMark = New System.Windows.Forms.Label()
        Me.PhonePeSaltIndexBox = New System.Windows.Forms.TextBox()
        Me.PhonePeSaltIndexLabel = New System.Windows.Forms.Label()
        Me.PhonePeSaltKeyBox = New System.Windows.Forms.TextBox()
        Me.PhonePeSaltKeyLabel = New System.Windows.Forms.Label()
        Me.PhonePeMerchantIdBox = New System.Windows.Forms.TextBox()
        Me.PhonePeMerchantIdLabel = New System.Windows.Forms.Label()
        Me.SyncPanel = New System.Windows.Forms.Panel()
        Me.SyncLabel = New System.Windows.Forms.Label()
        Me.SyncLoadImage = New System.Windows.Forms.PictureBox()
        Me.SyncGroupBox = New System.Windows.Forms.GroupBox()
        Me.LiveSyncButton = New System.Windows.Forms.Button()
        Me.SyncWorker = New System.ComponentModel.BackgroundWorker()
        Me.LockImage = New System.Windows.Forms.PictureBox()
        Me.RazorPayPanel.SuspendLayout()
        Me.PaytmPanel.SuspendLayout()
        Me.PhonePePanel.SuspendLayout()
        Me.SyncPanel.SuspendLayout()
        CType(Me.SyncLoadImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SyncGroupBox.SuspendLayout()
        CType(Me.LockImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GatewayComboBox
        '
        Me.GatewayComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GatewayComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GatewayComboBox.Items.AddRange(New Object() {"RazorPay", "PhonePe", "Paytm"})
        Me.GatewayComboBox.Location = New System.Drawing.Point(12, 25)
        Me.GatewayComboBox.Name = "cmbgateway"
        Me.GatewayComboBox.Size = New System.Drawing.Size(347, 23)
        Me.GatewayComboBox.TabIndex = 182
        '
        'PaymentGatewayLabel
        '
        Me.PaymentGatewayLabel.AutoSize = True
        Me.PaymentGatewayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentGatewayLabel.Location = New System.Drawing.Point(9, 7)
        Me.PaymentGatewayLabel.Name = "Label5"
        Me.PaymentGatewayLabel.Size = New System.Drawing.Size(102, 15)
        Me.PaymentGatewayLabel.TabIndex = 183
        Me.PaymentGatewayLabel.Text = "Payment Gateway"
        '
        'RazorPayPanel
        '
        Me.RazorPayPanel.Controls.Add(Me.RazorKeySecretRequiredMark)
        Me.RazorPayPanel.Controls.Add(Me.RazorKeyIdRequiredMark)
        Me.RazorPayPanel.Controls.Add(Me.RazorKeySecretBox)
        Me.RazorPayPanel.Controls.Add(Me.RazorKeySecretLabel)
        Me.RazorPayPanel.Controls.Add(Me.RazorKeyIdBox)
        Me.RazorPayPanel.Controls.Add(Me.RazorKeyIdLabel)
        Me.RazorPayPanel.Location = New System.Drawing.Point(12, 54)
        Me.RazorPayPanel.Name = "PanelRazorPay"
        Me.RazorPayPanel.Size = New System.Drawing.Size(347, 94)
        Me.RazorPayPanel.TabIndex = 184
        '
        'RazorKeySecretRequiredMark
        '
        Me.RazorKeySecretRequiredMark.AutoSize = True
        Me.RazorKeySecretRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RazorKeySecretRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.RazorKeySecretRequiredMark.Location = New System.Drawing.Point(54, 48)
        Me.RazorKeySecretRequiredMark.Name = "Label12"
        Me.RazorKeySecretRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.RazorKeySecretRequiredMark.TabIndex = 153
        Me.RazorKeySecretRequiredMark.Text = "*"
        '
        'RazorKeyIdRequiredMark
        '
        Me.RazorKeyIdRequiredMark.AutoSize = True
        Me.RazorKeyIdRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RazorKeyIdRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.RazorKeyIdRequiredMark.Location = New System.Drawing.Point(32, -1)
        Me.RazorKeyIdRequiredMark.Name = "Label11"
        Me.RazorKeyIdRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.RazorKeyIdRequiredMark.TabIndex = 152
        Me.RazorKeyIdRequiredMark.Text = "*"
        '
        'RazorKeySecretBox
        '
        Me.RazorKeySecretBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RazorKeySecretBox.Location = New System.Drawing.Point(0, 69)
        Me.RazorKeySecretBox.MaxLength = 100
        Me.RazorKeySecretBox.Name = "txtrazorkeysecret"
        Me.RazorKeySecretBox.Size = New System.Drawing.Size(347, 23)
        Me.RazorKeySecretBox.TabIndex = 2
        '
        'RazorKeySecretLabel
        '
        Me.RazorKeySecretLabel.AutoSize = True
        Me.RazorKeySecretLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RazorKeySecretLabel.Location = New System.Drawing.Point(-3, 51)
        Me.RazorKeySecretLabel.Name = "Label2"
        Me.RazorKeySecretLabel.Size = New System.Drawing.Size(61, 15)
        Me.RazorKeySecretLabel.TabIndex = 6
        Me.RazorKeySecretLabel.Text = "Key Secret"
        '
        'RazorKeyIdBox
        '
        Me.RazorKeyIdBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RazorKeyIdBox.Location = New System.Drawing.Point(0, 20)
        Me.RazorKeyIdBox.MaxLength = 100
        Me.RazorKeyIdBox.Name = "txtrazorkeyid"
        Me.RazorKeyIdBox.Size = New System.Drawing.Size(346, 23)
        Me.RazorKeyIdBox.TabIndex = 1
        '
        'RazorKeyIdLabel
        '
        Me.RazorKeyIdLabel.AutoSize = True
        Me.RazorKeyIdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RazorKeyIdLabel.Location = New System.Drawing.Point(-3, 2)
        Me.RazorKeyIdLabel.Name = "Label1"
        Me.RazorKeyIdLabel.Size = New System.Drawing.Size(39, 15)
        Me.RazorKeyIdLabel.TabIndex = 4
        Me.RazorKeyIdLabel.Text = "Key Id"
        '
        'PaytmPanel
        '
        Me.PaytmPanel.Controls.Add(Me.PaytmWebsiteRequiredMark)
        Me.PaytmPanel.Controls.Add(Me.PaytmApiKeyRequiredMark)
        Me.PaytmPanel.Controls.Add(Me.PaytmMerchantIdRequiredMark)
        Me.PaytmPanel.Controls.Add(Me.PaytmWebsiteBox)
        Me.PaytmPanel.Controls.Add(Me.PaytmWebsiteLabel)
        Me.PaytmPanel.Controls.Add(Me.PaytmApiKeyBox)
        Me.PaytmPanel.Controls.Add(Me.PaytmApiKeyLabel)
        Me.PaytmPanel.Controls.Add(Me.PaytmMerchantIdBox)
        Me.PaytmPanel.Controls.Add(Me.PaytmMerchantIdLabel)
        Me.PaytmPanel.Location = New System.Drawing.Point(11, 154)
        Me.PaytmPanel.Name = "PanelPaytm"
        Me.PaytmPanel.Size = New System.Drawing.Size(347, 142)
        Me.PaytmPanel.TabIndex = 185
        '
        'PaytmWebsiteRequiredMark
        '
        Me.PaytmWebsiteRequiredMark.AutoSize = True
        Me.PaytmWebsiteRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaytmWebsiteRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PaytmWebsiteRequiredMark.Location = New System.Drawing.Point(78, 95)
        Me.PaytmWebsiteRequiredMark.Name = "Label15"
        Me.PaytmWebsiteRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PaytmWebsiteRequiredMark.TabIndex = 154
        Me.PaytmWebsiteRequiredMark.Text = "*"
        '
        'PaytmApiKeyRequiredMark
        '
        Me.PaytmApiKeyRequiredMark.AutoSize = True
        Me.PaytmApiKeyRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaytmApiKeyRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PaytmApiKeyRequiredMark.Location = New System.Drawing.Point(41, 48)
        Me.PaytmApiKeyRequiredMark.Name = "Label14"
        Me.PaytmApiKeyRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PaytmApiKeyRequiredMark.TabIndex = 153
        Me.PaytmApiKeyRequiredMark.Text = "*"
        '
        'PaytmMerchantIdRequiredMark
        '
        Me.PaytmMerchantIdRequiredMark.AutoSize = True
        Me.PaytmMerchantIdRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaytmMerchantIdRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PaytmMerchantIdRequiredMark.Location = New System.Drawing.Point(64, -1)
        Me.PaytmMerchantIdRequiredMark.Name = "Label13"
        Me.PaytmMerchantIdRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PaytmMerchantIdRequiredMark.TabIndex = 152
        Me.PaytmMerchantIdRequiredMark.Text = "*"
        '
        'PaytmWebsiteBox
        '
        Me.PaytmWebsiteBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaytmWebsiteBox.Location = New System.Drawing.Point(0, 116)
        Me.PaytmWebsiteBox.MaxLength = 100
        Me.PaytmWebsiteBox.Name = "txtpaytmwebname"
        Me.PaytmWebsiteBox.Size = New System.Drawing.Size(347, 23)
        Me.PaytmWebsiteBox.TabIndex = 3
        '
        'PaytmWebsiteLabel
        '
        Me.PaytmWebsiteLabel.AutoSize = True
        Me.PaytmWebsiteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaytmWebsiteLabel.Location = New System.Drawing.Point(-3, 98)
        Me.PaytmWebsiteLabel.Name = "Label6"
        Me.PaytmWebsiteLabel.Size = New System.Drawing.Size(84, 15)
        Me.PaytmWebsiteLabel.TabIndex = 8
        Me.PaytmWebsiteLabel.Text = "Website Name"
        '
        'PaytmApiKeyBox
        '
        Me.PaytmApiKeyBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaytmApiKeyBox.Location = New System.Drawing.Point(0, 69)
        Me.PaytmApiKeyBox.MaxLength = 100
        Me.PaytmApiKeyBox.Name = "txtpaytmapikey"
        Me.PaytmApiKeyBox.Size = New System.Drawing.Size(347, 23)
        Me.PaytmApiKeyBox.TabIndex = 2
        '
        'PaytmApiKeyLabel
        '
        Me.PaytmApiKeyLabel.AutoSize = True
        Me.PaytmApiKeyLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaytmApiKeyLabel.Location = New System.Drawing.Point(-3, 51)
        Me.PaytmApiKeyLabel.Name = "Label3"
        Me.PaytmApiKeyLabel.Size = New System.Drawing.Size(47, 15)
        Me.PaytmApiKeyLabel.TabIndex = 6
        Me.PaytmApiKeyLabel.Text = "Api Key"
        '
        'PaytmMerchantIdBox
        '
        Me.PaytmMerchantIdBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaytmMerchantIdBox.Location = New System.Drawing.Point(0, 20)
        Me.PaytmMerchantIdBox.MaxLength = 100
        Me.PaytmMerchantIdBox.Name = "txtpaytmmerchantid"
        Me.PaytmMerchantIdBox.Size = New System.Drawing.Size(346, 23)
        Me.PaytmMerchantIdBox.TabIndex = 1
        '
        'PaytmMerchantIdLabel
        '
        Me.PaytmMerchantIdLabel.AutoSize = True
        Me.PaytmMerchantIdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaytmMerchantIdLabel.Location = New System.Drawing.Point(-3, 2)
        Me.PaytmMerchantIdLabel.Name = "Label4"
        Me.PaytmMerchantIdLabel.Size = New System.Drawing.Size(71, 15)
        Me.PaytmMerchantIdLabel.TabIndex = 4
        Me.PaytmMerchantIdLabel.Text = "Merchant Id"
        '
        'PhonePePanel
        '
        Me.PhonePePanel.Controls.Add(Me.PhonePeSaltIndexRequiredMark)
        Me.PhonePePanel.Controls.Add(Me.PhonePeSaltKeyRequiredMark)
        Me.PhonePePanel.Controls.Add(Me.PhonePeMerchantIdRequiredMark)
        Me.PhonePePanel.Controls.Add(Me.PhonePeSaltIndexBox)
        Me.PhonePePanel.Controls.Add(Me.PhonePeSaltIndexLabel)
        Me.PhonePePanel.Controls.Add(Me.PhonePeSaltKeyBox)
        Me.PhonePePanel.Controls.Add(Me.PhonePeSaltKeyLabel)
        Me.PhonePePanel.Controls.Add(Me.PhonePeMerchantIdBox)
        Me.PhonePePanel.Controls.Add(Me.PhonePeMerchantIdLabel)
        Me.PhonePePanel.Location = New System.Drawing.Point(11, 302)
        Me.PhonePePanel.Name = "PanelPhonepe"
        Me.PhonePePanel.Size = New System.Drawing.Size(347, 142)
        Me.PhonePePanel.TabIndex = 186
        '
        'PhonePeSaltIndexRequiredMark
        '
        Me.PhonePeSaltIndexRequiredMark.AutoSize = True
        Me.PhonePeSaltIndexRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePeSaltIndexRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PhonePeSaltIndexRequiredMark.Location = New System.Drawing.Point(50, 95)
        Me.PhonePeSaltIndexRequiredMark.Name = "Label18"
        Me.PhonePeSaltIndexRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PhonePeSaltIndexRequiredMark.TabIndex = 154
        Me.PhonePeSaltIndexRequiredMark.Text = "*"
        '
        'PhonePeSaltKeyRequiredMark
        '
        Me.PhonePeSaltKeyRequiredMark.AutoSize = True
        Me.PhonePeSaltKeyRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePeSaltKeyRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PhonePeSaltKeyRequiredMark.Location = New System.Drawing.Point(41, 48)
        Me.PhonePeSaltKeyRequiredMark.Name = "Label17"
        Me.PhonePeSaltKeyRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PhonePeSaltKeyRequiredMark.TabIndex = 153
        Me.PhonePeSaltKeyRequiredMark.Text = "*"
        '
        'PhonePeMerchantIdRequiredMark
        '
        Me.PhonePeMerchantIdRequiredMark.AutoSize = True
        Me.PhonePeMerchantIdRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePeMerchantIdRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PhonePeMerchantIdRequiredMark.Location = New System.Drawing.Point(64, -1)
        Me.PhonePeMerchantIdRequiredMark.Name = "Label16"
        Me.PhonePeMerchantIdRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PhonePeMerchantIdRequiredMark.TabIndex = 152
        Me.PhonePeMerchantIdRequiredMark.Text = "*"
        '
        'PhonePeSaltIndexBox
        '
        Me.PhonePeSaltIndexBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePeSaltIndexBox.Location = New System.Drawing.Point(0, 116)
        Me.PhonePeSaltIndexBox.MaxLength = 100
        Me.PhonePeSaltIndexBox.Name = "txtphonepesaltindex"
        Me.PhonePeSaltIndexBox.Size = New System.Drawing.Size(347, 23)
        Me.PhonePeSaltIndexBox.TabIndex = 3
        '
        'PhonePeSaltIndexLabel
        '
        Me.PhonePeSaltIndexLabel.AutoSize = True
        Me.PhonePeSaltIndexLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePeSaltIndexLabel.Location = New System.Drawing.Point(-3, 98)
        Me.PhonePeSaltIndexLabel.Name = "Label7"
        Me.PhonePeSaltIndexLabel.Size = New System.Drawing.Size(58, 15)
        Me.PhonePeSaltIndexLabel.TabIndex = 8
        Me.PhonePeSaltIndexLabel.Text = "Salt Index"
        '
        'PhonePeSaltKeyBox
        '
        Me.PhonePeSaltKeyBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePeSaltKeyBox.Location = New System.Drawing.Point(0, 69)
        Me.PhonePeSaltKeyBox.MaxLength = 100
        Me.PhonePeSaltKeyBox.Name = "txtphonepesaltkey"
        Me.PhonePeSaltKeyBox.Size = New System.Drawing.Size(347, 23)
        Me.PhonePeSaltKeyBox.TabIndex = 2
        '
        'PhonePeSaltKeyLabel
        '
        Me.PhonePeSaltKeyLabel.AutoSize = True
        Me.PhonePeSaltKeyLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePeSaltKeyLabel.Location = New System.Drawing.Point(-3, 51)
        Me.PhonePeSaltKeyLabel.Name = "Label8"
        Me.PhonePeSaltKeyLabel.Size = New System.Drawing.Size(48, 15)
        Me.PhonePeSaltKeyLabel.TabIndex = 6
        Me.PhonePeSaltKeyLabel.Text = "Salt Key"
        '
        'PhonePeMerchantIdBox
        '
        Me.PhonePeMerchantIdBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePeMerchantIdBox.Location = New System.Drawing.Point(0, 20)
        Me.PhonePeMerchantIdBox.MaxLength = 100
        Me.PhonePeMerchantIdBox.Name = "txtphonepemerchantid"
        Me.PhonePeMerchantIdBox.Size = New System.Drawing.Size(346, 23)
        Me.PhonePeMerchantIdBox.TabIndex = 1
        '
        'PhonePeMerchantIdLabel
        '
        Me.PhonePeMerchantIdLabel.AutoSize = True
        Me.PhonePeMerchantIdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePeMerchantIdLabel.Location = New System.Drawing.Point(-3, 2)
        Me.PhonePeMerchantIdLabel.Name = "Label9"
        Me.PhonePeMerchantIdLabel.Size = New System.Drawing.Size(71, 15)
        Me.PhonePeMerchantIdLabel.TabIndex = 4
        Me.PhonePeMerchantIdLabel.Text = "Merchant Id"
        '
        'SyncPanel
        '
        Me.SyncPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SyncPanel.BackColor = System.Drawing.SystemColors.Info
        Me.SyncPanel.Controls.Add(Me.SyncLabel)
        Me.SyncPanel.Controls.Add(Me.SyncLoadImage)
        Me.SyncPanel.Location = New System.Drawing.Point(12, 457)
        Me.SyncPanel.Name = "PanelSync"
        Me.SyncPanel.Size = New System.Drawing.Size(165, 44)
        Me.SyncPanel.TabIndex = 188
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
        'SyncLoadImage
        '
        Me.SyncLoadImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SyncLoadImage.Image = CType(ImageResources.IconLoadingBlue20, System.Drawing.Image)
        Me.SyncLoadImage.Location = New System.Drawing.Point(132, 10)
        Me.SyncLoadImage.Name = "ImgLoad"
        Me.SyncLoadImage.Size = New System.Drawing.Size(20, 20)
        Me.SyncLoadImage.TabIndex = 176
        Me.SyncLoadImage.TabStop = False
        '
        'SyncGroupBox
        '
        Me.SyncGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SyncGroupBox.Controls.Add(Me.LiveSyncButton)
        Me.SyncGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SyncGroupBox.Location = New System.Drawing.Point(233, 445)
        Me.SyncGroupBox.Name = "GroupBox7"
        Me.SyncGroupBox.Size = New System.Drawing.Size(126, 60)
        Me.SyncGroupBox.TabIndex = 187
        Me.SyncGroupBox.TabStop = False
        '
        'LiveSyncButton
        '
        Me.LiveSyncButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LiveSyncButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LiveSyncButton.FlatAppearance.BorderSize = 0
        Me.LiveSyncButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LiveSyncButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LiveSyncButton.ForeColor = System.Drawing.Color.White
        Me.LiveSyncButton.Image = CType(ImageResources.IconUploadCloudWhite28, System.Drawing.Image)
        Me.LiveSyncButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LiveSyncButton.Location = New System.Drawing.Point(7, 16)
        Me.LiveSyncButton.Name = "btnsave"
        Me.LiveSyncButton.Size = New System.Drawing.Size(112, 35)
        Me.LiveSyncButton.TabIndex = 8
        Me.LiveSyncButton.Text = "Live Sync"
        Me.LiveSyncButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LiveSyncButton.UseVisualStyleBackColor = False
        '
        'SyncWorker
        '
        Me.SyncWorker.WorkerSupportsCancellation = True
        '
        'LockImage
        '
        Me.LockImage.Image = CType(ImageResources.IconLockGray16, System.Drawing.Image)
        Me.LockImage.Location = New System.Drawing.Point(343, 6)
        Me.LockImage.Name = "imglock"
        Me.LockImage.Size = New System.Drawing.Size(16, 16)
        Me.LockImage.TabIndex = 344
        Me.LockImage.TabStop = False
        Me.LockImage.Visible = False
        '
        'PaymentGatewayForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(370, 516)
        Me.Controls.Add(Me.LockImage)
        Me.Controls.Add(Me.SyncPanel)
        Me.Controls.Add(Me.SyncGroupBox)
        Me.Controls.Add(Me.PhonePePanel)
        Me.Controls.Add(Me.PaytmPanel)
        Me.Controls.Add(Me.RazorPayPanel)
        Me.Controls.Add(Me.GatewayComboBox)
        Me.Controls.Add(Me.PaymentGatewayLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstorepaymentapi"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Store Payment Gateway Configuration"
        Me.RazorPayPanel.ResumeLayout(False)
        Me.RazorPayPanel.PerformLayout()
        Me.PaytmPanel.ResumeLayout(False)
        Me.PaytmPanel.PerformLayout()
        Me.PhonePePanel.ResumeLayout(False)
        Me.PhonePePanel.PerformLayout()
        Me.SyncPanel.ResumeLayout(False)
        Me.SyncPanel.PerformLayout()
        CType(Me.SyncLoadImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SyncGroupBox.ResumeLayout(False)
        CType(Me.LockImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GatewayComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PaymentGatewayLabel As System.Windows.Forms.Label
    Friend WithEvents RazorPayPanel As System.Windows.Forms.Panel
    Friend WithEvents RazorKeySecretBox As System.Windows.Forms.TextBox
    Friend WithEvents RazorKeySecretLabel As System.Windows.Forms.Label
    Friend WithEvents RazorKeyIdBox As System.Windows.Forms.TextBox
    Friend WithEvents RazorKeyIdLabel As System.Windows.Forms.Label
    Friend WithEvents PaytmPanel As System.Windows.Forms.Panel
    Friend WithEvents PaytmWebsiteBox As System.Windows.Forms.TextBox
    Friend WithEvents PaytmWebsiteLabel As System.Windows.Forms.Label
    Friend WithEvents PaytmApiKeyBox As System.Windows.Forms.TextBox
    Friend WithEvents PaytmApiKeyLabel As System.Windows.Forms.Label
    Friend WithEvents PaytmMerchantIdBox As System.Windows.Forms.TextBox
    Friend WithEvents PaytmMerchantIdLabel As System.Windows.Forms.Label
    Friend WithEvents PhonePePanel As System.Windows.Forms.Panel
    Friend WithEvents PhonePeSaltIndexBox As System.Windows.Forms.TextBox
    Friend WithEvents PhonePeSaltIndexLabel As System.Windows.Forms.Label
    Friend WithEvents PhonePeSaltKeyBox As System.Windows.Forms.TextBox
    Friend WithEvents PhonePeSaltKeyLabel As System.Windows.Forms.Label
    Friend WithEvents PhonePeMerchantIdBox As System.Windows.Forms.TextBox
    Friend WithEvents PhonePeMerchantIdLabel As System.Windows.Forms.Label
    Friend WithEvents SyncPanel As System.Windows.Forms.Panel
    Friend WithEvents SyncLabel As System.Windows.Forms.Label
    Friend WithEvents SyncLoadImage As System.Windows.Forms.PictureBox
    Friend WithEvents SyncGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LiveSyncButton As System.Windows.Forms.Button
    Friend WithEvents RazorKeySecretRequiredMark As System.Windows.Forms.Label
    Friend WithEvents RazorKeyIdRequiredMark As System.Windows.Forms.Label
    Friend WithEvents PaytmWebsiteRequiredMark As System.Windows.Forms.Label
    Friend WithEvents PaytmApiKeyRequiredMark As System.Windows.Forms.Label
    Friend WithEvents PaytmMerchantIdRequiredMark As System.Windows.Forms.Label
    Friend WithEvents PhonePeSaltIndexRequiredMark As System.Windows.Forms.Label
    Friend WithEvents PhonePeSaltKeyRequiredMark As System.Windows.Forms.Label
    Friend WithEvents PhonePeMerchantIdRequiredMark As System.Windows.Forms.Label
    Friend WithEvents SyncWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LockImage As System.Windows.Forms.PictureBox
End Class
