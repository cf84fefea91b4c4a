<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpgradeOptionsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpgradeOptionsForm))
        Me.DomainPanel = New System.Windows.Forms.Panel()
        Me.DomainBestsellerBadge = New System.Windows.Forms.Label()
        Me.DomainDescriptionLabel = New System.Windows.Forms.Label()
        Me.DomainTitleLabel = New System.Windows.Forms.Label()
        Me.DomainBuyButton = New System.Windows.Forms.Button()
        Me.GatewayPanel = New System.Windows.Forms.Panel()
        Me.GatewayBestsellerBadge = New System.Windows.Forms.Label()
        Me.GatewayDescriptionLabel = New System.Windows.Forms.Label()
        Me.GatewayTitleLabel = New System.Windows.Forms.Label()
        Me.GatewayBuyButton = New System.Windows.Forms.Button()
        Me.AndroidAppPanel = New System.Windows.Forms.Panel()
        Me.AndroidAppBestsellerBadge = New System.Windows.Forms.Label()
        Me.AndroidAppDescriptionLabel = New System.Windows.Forms.Label()
        Me.AndroidAppTitleLabel = New System.Windows.Forms.Label()
        Me.AndroidAppBuyButton = New System.Windows.Forms.Button()
        Me.AnalyticsPanel = New System.Windows.Forms.Panel()
        Me.AnalyticsDescriptionLabel = New System.Windows.Forms.Label()
        Me.AnalyticsTitleLabel = New System.Windows.Forms.Label()
        Me.AnalyticsBuyButton = New System.Windows.Forms.Button()
        Me.PixelPanel = New System.Windows.Forms.Panel()
        Me.PixelDescriptionLabel = New System.Windows.Forms.Label()
        Me.PixelTitleLabel = New System.Windows.Forms.Label()
        Me.PixelBuyButton = New System.Windows.Forms.Button()
        Me.EmailSmsPanel = New System.Windows.Forms.Panel()
        Me.EmailSmsDescriptionLabel = New System.Windows.Forms.Label()
        Me.EmailSmsTitleLabel = New System.Windows.Forms.Label()
        Me.EmailSmsBuyButton = New System.Windows.Forms.Button()
        Me.SeoPanel = New System.Windows.Forms.Panel()
        Me.SeoDescriptionLabel = New System.Windows.Forms.Label()
        Me.SeoTitleLabel = New System.Windows.Forms.Label()
        Me.SeoBuyButton = New System.Windows.Forms.Button()
        Me.CustomerAccountsPanel = New System.Windows.Forms.Panel()
        Me.CustomerAccountsBestsellerBadge = New System.Windows.Forms.Label()
        Me.CustomerAccountsDescriptionLabel = New System.Windows.Forms.Label()
        Me.CustomerAccountsTitleLabel = New System.Windows.Forms.Label()
        Me.CustomerAccountsBuyButton = New System.Windows.Forms.Button()
        Me.BrandingPanel = New System.Windows.Forms.Panel()
        Me.BrandingBestsellerBadge = New System.Windows.Forms.Label()
        Me.BrandingDescriptionLabel = New System.Windows.Forms.Label()
        Me.BrandingTitleLabel = New System.Windows.Forms.Label()
        Me.BrandingBuyButton = New System.Windows.Forms.Button()
        Me.PrioritySupportPanel = New System.Windows.Forms.Panel()
        Me.PrioritySupportDescriptionLabel = New System.Windows.Forms.Label()
        Me.PrioritySupportTitleLabel = New System.Windows.Forms.Label()
        Me.PrioritySupportBuyButton = New System.Windows.Forms.Button()
        Me.ChatPanel = New System.Windows.Forms.Panel()
        Me.ChatDescriptionLabel = New System.Windows.Forms.Label()
        Me.ChatTitleLabel = New System.Windows.Forms.Label()
        Me.ChatBuyButton = New System.Windows.Forms.Button()
        Me.GatewayPurchaseLink = New System.Windows.Forms.LinkLabel()
        Me.DomainPurchaseLink = New System.Windows.Forms.LinkLabel()
        Me.DomainPanel.SuspendLayout()
        Me.GatewayPanel.SuspendLayout()
        Me.AndroidAppPanel.SuspendLayout()
        Me.AnalyticsPanel.SuspendLayout()
        Me.PixelPanel.SuspendLayout()
        Me.EmailSmsPanel.SuspendLayout()
        Me.SeoPanel.SuspendLayout()
        Me.CustomerAccountsPanel.SuspendLayout()
        Me.BrandingPanel.SuspendLayout()
        Me.PrioritySupportPanel.SuspendLayout()
        Me.ChatPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DomainPanel
        '
        Me.DomainPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DomainPanel.Controls.Add(Me.DomainPurchaseLink)
        Me.DomainPanel.Controls.Add(Me.DomainBestsellerBadge)
        Me.DomainPanel.Controls.Add(Me.DomainDescriptionLabel)
        Me.DomainPanel.Controls.Add(Me.DomainTitleLabel)
        Me.DomainPanel.Controls.Add(Me.DomainBuyButton)
        Me.DomainPanel.Location = New System.Drawing.Point(12, 12)
        Me.DomainPanel.Name = "Panel1"
        Me.DomainPanel.Size = New System.Drawing.Size(300, 125)
        Me.DomainPanel.TabIndex = 0
        '
        'DomainBestsellerBadge
        '
        Me.DomainBestsellerBadge.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DomainBestsellerBadge.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainBestsellerBadge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DomainBestsellerBadge.Location = New System.Drawing.Point(185, 13)
        Me.DomainBestsellerBadge.Name = "Label19"
        Me.DomainBestsellerBadge.Size = New System.Drawing.Size(70, 15)
        Me.DomainBestsellerBadge.TabIndex = 12
        Me.DomainBestsellerBadge.Text = "BESTSELLER"
        Me.DomainBestsellerBadge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DomainBestsellerBadge.Visible = False
        '
        'DomainDescriptionLabel
        '
        Me.DomainDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainDescriptionLabel.Location = New System.Drawing.Point(12, 33)
        Me.DomainDescriptionLabel.Name = "Label2"
        Me.DomainDescriptionLabel.Size = New System.Drawing.Size(285, 43)
        Me.DomainDescriptionLabel.TabIndex = 11
        Me.DomainDescriptionLabel.Text = "Add domain name to your online store which gives unique identity to your business"
        '
        'DomainTitleLabel
        '
        Me.DomainTitleLabel.AutoSize = True
        Me.DomainTitleLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainTitleLabel.Location = New System.Drawing.Point(12, 11)
        Me.DomainTitleLabel.Name = "Label1"
        Me.DomainTitleLabel.Size = New System.Drawing.Size(167, 17)
        Me.DomainTitleLabel.TabIndex = 10
        Me.DomainTitleLabel.Text = "Domain Name Integration"
        '
        'DomainBuyButton
        '
        Me.DomainBuyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DomainBuyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DomainBuyButton.FlatAppearance.BorderSize = 0
        Me.DomainBuyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DomainBuyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DomainBuyButton.ForeColor = System.Drawing.Color.White
        Me.DomainBuyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DomainBuyButton.Location = New System.Drawing.Point(15, 87)
        Me.DomainBuyButton.Name = "btnsave"
        Me.DomainBuyButton.Size = New System.Drawing.Size(111, 30)
        Me.DomainBuyButton.TabIndex = 9
        Me.DomainBuyButton.Text = "Buy add-on"
        Me.DomainBuyButton.UseVisualStyleBackColor = False
        '
        'GatewayPanel
        '
        Me.GatewayPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GatewayPanel.Controls.Add(Me.GatewayPurchaseLink)
        Me.GatewayPanel.Controls.Add(Me.GatewayBestsellerBadge)
        Me.GatewayPanel.Controls.Add(Me.GatewayDescriptionLabel)
        Me.GatewayPanel.Controls.Add(Me.GatewayTitleLabel)
        Me.GatewayPanel.Controls.Add(Me.GatewayBuyButton)
        Me.GatewayPanel.Location = New System.Drawing.Point(328, 12)
        Me.GatewayPanel.Name = "Panel2"
        Me.GatewayPanel.Size = New System.Drawing.Size(300, 125)
        Me.GatewayPanel.TabIndex = 12
        '
        'GatewayBestsellerBadge
        '
        Me.GatewayBestsellerBadge.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GatewayBestsellerBadge.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GatewayBestsellerBadge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GatewayBestsellerBadge.Location = New System.Drawing.Point(208, 13)
        Me.GatewayBestsellerBadge.Name = "Label20"
        Me.GatewayBestsellerBadge.Size = New System.Drawing.Size(70, 15)
        Me.GatewayBestsellerBadge.TabIndex = 13
        Me.GatewayBestsellerBadge.Text = "BESTSELLER"
        Me.GatewayBestsellerBadge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GatewayBestsellerBadge.Visible = False
        '
        'GatewayDescriptionLabel
        '
        Me.GatewayDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GatewayDescriptionLabel.Location = New System.Drawing.Point(12, 33)
        Me.GatewayDescriptionLabel.Name = "Label3"
        Me.GatewayDescriptionLabel.Size = New System.Drawing.Size(285, 43)
        Me.GatewayDescriptionLabel.TabIndex = 11
        Me.GatewayDescriptionLabel.Text = "Integrate 100+ payment options in your store using our integrated payment gateway"
        '
        'GatewayTitleLabel
        '
        Me.GatewayTitleLabel.AutoSize = True
        Me.GatewayTitleLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GatewayTitleLabel.Location = New System.Drawing.Point(12, 11)
        Me.GatewayTitleLabel.Name = "Label4"
        Me.GatewayTitleLabel.Size = New System.Drawing.Size(190, 17)
        Me.GatewayTitleLabel.TabIndex = 10
        Me.GatewayTitleLabel.Text = "Payment Gateway Integration"
        '
        'GatewayBuyButton
        '
        Me.GatewayBuyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.GatewayBuyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GatewayBuyButton.FlatAppearance.BorderSize = 0
        Me.GatewayBuyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GatewayBuyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.GatewayBuyButton.ForeColor = System.Drawing.Color.White
        Me.GatewayBuyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GatewayBuyButton.Location = New System.Drawing.Point(15, 87)
        Me.GatewayBuyButton.Name = "Button1"
        Me.GatewayBuyButton.Size = New System.Drawing.Size(111, 30)
        Me.GatewayBuyButton.TabIndex = 9
        Me.GatewayBuyButton.Text = "Buy add-on"
        Me.GatewayBuyButton.UseVisualStyleBackColor = False
        '
        'AndroidAppPanel
        '
        Me.AndroidAppPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AndroidAppPanel.Controls.Add(Me.AndroidAppBestsellerBadge)
        Me.AndroidAppPanel.Controls.Add(Me.AndroidAppDescriptionLabel)
        Me.AndroidAppPanel.Controls.Add(Me.AndroidAppTitleLabel)
        Me.AndroidAppPanel.Controls.Add(Me.AndroidAppBuyButton)
        Me.AndroidAppPanel.Location = New System.Drawing.Point(644, 425)
        Me.AndroidAppPanel.Name = "Panel3"
        Me.AndroidAppPanel.Size = New System.Drawing.Size(300, 125)
        Me.AndroidAppPanel.TabIndex = 13
        Me.AndroidAppPanel.Visible = False
        '
        'AndroidAppBestsellerBadge
        '
        Me.AndroidAppBestsellerBadge.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AndroidAppBestsellerBadge.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AndroidAppBestsellerBadge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AndroidAppBestsellerBadge.Location = New System.Drawing.Point(87, 13)
        Me.AndroidAppBestsellerBadge.Name = "Label21"
        Me.AndroidAppBestsellerBadge.Size = New System.Drawing.Size(70, 15)
        Me.AndroidAppBestsellerBadge.TabIndex = 14
        Me.AndroidAppBestsellerBadge.Text = "BESTSELLER"
        Me.AndroidAppBestsellerBadge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AndroidAppDescriptionLabel
        '
        Me.AndroidAppDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AndroidAppDescriptionLabel.Location = New System.Drawing.Point(12, 33)
        Me.AndroidAppDescriptionLabel.Name = "Label5"
        Me.AndroidAppDescriptionLabel.Size = New System.Drawing.Size(285, 43)
        Me.AndroidAppDescriptionLabel.TabIndex = 11
        Me.AndroidAppDescriptionLabel.Text = "Give your customers facility to order from your own Android app"
        '
        'AndroidAppTitleLabel
        '
        Me.AndroidAppTitleLabel.AutoSize = True
        Me.AndroidAppTitleLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AndroidAppTitleLabel.Location = New System.Drawing.Point(12, 11)
        Me.AndroidAppTitleLabel.Name = "Label6"
        Me.AndroidAppTitleLabel.Size = New System.Drawing.Size(69, 17)
        Me.AndroidAppTitleLabel.TabIndex = 10
        Me.AndroidAppTitleLabel.Text = "Store App"
        '
        'AndroidAppBuyButton
        '
        Me.AndroidAppBuyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AndroidAppBuyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AndroidAppBuyButton.FlatAppearance.BorderSize = 0
        Me.AndroidAppBuyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AndroidAppBuyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AndroidAppBuyButton.ForeColor = System.Drawing.Color.White
        Me.AndroidAppBuyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AndroidAppBuyButton.Location = New System.Drawing.Point(15, 87)
        Me.AndroidAppBuyButton.Name = "Button2"
        Me.AndroidAppBuyButton.Size = New System.Drawing.Size(111, 30)
        Me.AndroidAppBuyButton.TabIndex = 9
        Me.AndroidAppBuyButton.Text = "Buy add-on"
        Me.AndroidAppBuyButton.UseVisualStyleBackColor = False
        '
        'AnalyticsPanel
        '
        Me.AnalyticsPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AnalyticsPanel.Controls.Add(Me.AnalyticsDescriptionLabel)
        Me.AnalyticsPanel.Controls.Add(Me.AnalyticsTitleLabel)
        Me.AnalyticsPanel.Controls.Add(Me.AnalyticsBuyButton)
        Me.AnalyticsPanel.Location = New System.Drawing.Point(644, 153)
        Me.AnalyticsPanel.Name = "Panel4"
        Me.AnalyticsPanel.Size = New System.Drawing.Size(300, 125)
        Me.AnalyticsPanel.TabIndex = 16
        '
        'AnalyticsDescriptionLabel
        '
        Me.AnalyticsDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalyticsDescriptionLabel.Location = New System.Drawing.Point(12, 33)
        Me.AnalyticsDescriptionLabel.Name = "Label7"
        Me.AnalyticsDescriptionLabel.Size = New System.Drawing.Size(285, 43)
        Me.AnalyticsDescriptionLabel.TabIndex = 11
        Me.AnalyticsDescriptionLabel.Text = "Integrate Google analytics code in store for better visitor reports"
        '
        'AnalyticsTitleLabel
        '
        Me.AnalyticsTitleLabel.AutoSize = True
        Me.AnalyticsTitleLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalyticsTitleLabel.Location = New System.Drawing.Point(12, 11)
        Me.AnalyticsTitleLabel.Name = "Label8"
        Me.AnalyticsTitleLabel.Size = New System.Drawing.Size(148, 17)
        Me.AnalyticsTitleLabel.TabIndex = 10
        Me.AnalyticsTitleLabel.Text = "Google Analytics Setup"
        '
        'AnalyticsBuyButton
        '
        Me.AnalyticsBuyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AnalyticsBuyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AnalyticsBuyButton.FlatAppearance.BorderSize = 0
        Me.AnalyticsBuyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AnalyticsBuyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AnalyticsBuyButton.ForeColor = System.Drawing.Color.White
        Me.AnalyticsBuyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AnalyticsBuyButton.Location = New System.Drawing.Point(15, 87)
        Me.AnalyticsBuyButton.Name = "Button3"
        Me.AnalyticsBuyButton.Size = New System.Drawing.Size(111, 30)
        Me.AnalyticsBuyButton.TabIndex = 9
        Me.AnalyticsBuyButton.Text = "Buy add-on"
        Me.AnalyticsBuyButton.UseVisualStyleBackColor = False
        '
        'PixelPanel
        '
        Me.PixelPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PixelPanel.Controls.Add(Me.PixelDescriptionLabel)
        Me.PixelPanel.Controls.Add(Me.PixelTitleLabel)
        Me.PixelPanel.Controls.Add(Me.PixelBuyButton)
        Me.PixelPanel.Location = New System.Drawing.Point(328, 153)
        Me.PixelPanel.Name = "Panel5"
        Me.PixelPanel.Size = New System.Drawing.Size(300, 125)
        Me.PixelPanel.TabIndex = 15
        '
        'PixelDescriptionLabel
        '
        Me.PixelDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PixelDescriptionLabel.Location = New System.Drawing.Point(12, 33)
        Me.PixelDescriptionLabel.Name = "Label9"
        Me.PixelDescriptionLabel.Size = New System.Drawing.Size(285, 43)
        Me.PixelDescriptionLabel.TabIndex = 11
        Me.PixelDescriptionLabel.Text = "Integrate Pixel code in your store for better analytics in Facebook"
        '
        'PixelTitleLabel
        '
        Me.PixelTitleLabel.AutoSize = True
        Me.PixelTitleLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PixelTitleLabel.Location = New System.Drawing.Point(12, 11)
        Me.PixelTitleLabel.Name = "Label10"
        Me.PixelTitleLabel.Size = New System.Drawing.Size(137, 17)
        Me.PixelTitleLabel.TabIndex = 10
        Me.PixelTitleLabel.Text = "Facebook Pixel Setup"
        '
        'PixelBuyButton
        '
        Me.PixelBuyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PixelBuyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PixelBuyButton.FlatAppearance.BorderSize = 0
        Me.PixelBuyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PixelBuyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PixelBuyButton.ForeColor = System.Drawing.Color.White
        Me.PixelBuyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PixelBuyButton.Location = New System.Drawing.Point(15, 87)
        Me.PixelBuyButton.Name = "Button4"
        Me.PixelBuyButton.Size = New System.Drawing.Size(111, 30)
        Me.PixelBuyButton.TabIndex = 9
        Me.PixelBuyButton.Text = "Buy add-on"
        Me.PixelBuyButton.UseVisualStyleBackColor = False
        '
        'EmailSmsPanel
        '
        Me.EmailSmsPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.EmailSmsPanel.Controls.Add(Me.EmailSmsDescriptionLabel)
        Me.EmailSmsPanel.Controls.Add(Me.EmailSmsTitleLabel)
        Me.EmailSmsPanel.Controls.Add(Me.EmailSmsBuyButton)
        Me.EmailSmsPanel.Location = New System.Drawing.Point(12, 153)
        Me.EmailSmsPanel.Name = "Panel6"
        Me.EmailSmsPanel.Size = New System.Drawing.Size(300, 125)
        Me.EmailSmsPanel.TabIndex = 14
        '
        'EmailSmsDescriptionLabel
        '
        Me.EmailSmsDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailSmsDescriptionLabel.Location = New System.Drawing.Point(12, 33)
        Me.EmailSmsDescriptionLabel.Name = "Label11"
        Me.EmailSmsDescriptionLabel.Size = New System.Drawing.Size(285, 43)
        Me.EmailSmsDescriptionLabel.TabIndex = 11
        Me.EmailSmsDescriptionLabel.Text = "Send Email/SMS to customer on ordering on your store/app"
        '
        'EmailSmsTitleLabel
        '
        Me.EmailSmsTitleLabel.AutoSize = True
        Me.EmailSmsTitleLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailSmsTitleLabel.Location = New System.Drawing.Point(12, 11)
        Me.EmailSmsTitleLabel.Name = "Label12"
        Me.EmailSmsTitleLabel.Size = New System.Drawing.Size(143, 17)
        Me.EmailSmsTitleLabel.TabIndex = 10
        Me.EmailSmsTitleLabel.Text = "Email/SMS Integration"
        '
        'EmailSmsBuyButton
        '
        Me.EmailSmsBuyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.EmailSmsBuyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailSmsBuyButton.FlatAppearance.BorderSize = 0
        Me.EmailSmsBuyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EmailSmsBuyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.EmailSmsBuyButton.ForeColor = System.Drawing.Color.White
        Me.EmailSmsBuyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EmailSmsBuyButton.Location = New System.Drawing.Point(15, 87)
        Me.EmailSmsBuyButton.Name = "Button5"
        Me.EmailSmsBuyButton.Size = New System.Drawing.Size(111, 30)
        Me.EmailSmsBuyButton.TabIndex = 9
        Me.EmailSmsBuyButton.Text = "Buy add-on"
        Me.EmailSmsBuyButton.UseVisualStyleBackColor = False
        '
        'SeoPanel
        '
        Me.SeoPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SeoPanel.Controls.Add(Me.SeoDescriptionLabel)
        Me.SeoPanel.Controls.Add(Me.SeoTitleLabel)
        Me.SeoPanel.Controls.Add(Me.SeoBuyButton)
        Me.SeoPanel.Location = New System.Drawing.Point(644, 294)
        Me.SeoPanel.Name = "Panel7"
        Me.SeoPanel.Size = New System.Drawing.Size(300, 125)
        Me.SeoPanel.TabIndex = 19
        Me.SeoPanel.Visible = False
        '
        'SeoDescriptionLabel
        '
        Me.SeoDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeoDescriptionLabel.Location = New System.Drawing.Point(12, 33)
        Me.SeoDescriptionLabel.Name = "Label13"
        Me.SeoDescriptionLabel.Size = New System.Drawing.Size(285, 43)
        Me.SeoDescriptionLabel.TabIndex = 11
        Me.SeoDescriptionLabel.Text = "Configure your store SEO for better search visibility and results"
        '
        'SeoTitleLabel
        '
        Me.SeoTitleLabel.AutoSize = True
        Me.SeoTitleLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeoTitleLabel.Location = New System.Drawing.Point(12, 11)
        Me.SeoTitleLabel.Name = "Label14"
        Me.SeoTitleLabel.Size = New System.Drawing.Size(71, 17)
        Me.SeoTitleLabel.TabIndex = 10
        Me.SeoTitleLabel.Text = "SEO Setup"
        '
        'SeoBuyButton
        '
        Me.SeoBuyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SeoBuyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SeoBuyButton.FlatAppearance.BorderSize = 0
        Me.SeoBuyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SeoBuyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SeoBuyButton.ForeColor = System.Drawing.Color.White
        Me.SeoBuyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SeoBuyButton.Location = New System.Drawing.Point(15, 87)
        Me.SeoBuyButton.Name = "Button6"
        Me.SeoBuyButton.Size = New System.Drawing.Size(111, 30)
        Me.SeoBuyButton.TabIndex = 9
        Me.SeoBuyButton.Text = "Buy add-on"
        Me.SeoBuyButton.UseVisualStyleBackColor = False
        '
        'CustomerAccountsPanel
        '
        Me.CustomerAccountsPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CustomerAccountsPanel.Controls.Add(Me.CustomerAccountsBestsellerBadge)
        Me.CustomerAccountsPanel.Controls.Add(Me.CustomerAccountsDescriptionLabel)
        Me.CustomerAccountsPanel.Controls.Add(Me.CustomerAccountsTitleLabel)
        Me.CustomerAccountsPanel.Controls.Add(Me.CustomerAccountsBuyButton)
        Me.CustomerAccountsPanel.Location = New System.Drawing.Point(328, 294)
        Me.CustomerAccountsPanel.Name = "Panel8"
        Me.CustomerAccountsPanel.Size = New System.Drawing.Size(300, 125)
        Me.CustomerAccountsPanel.TabIndex = 18
        '
        'CustomerAccountsBestsellerBadge
        '
        Me.CustomerAccountsBestsellerBadge.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CustomerAccountsBestsellerBadge.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerAccountsBestsellerBadge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CustomerAccountsBestsellerBadge.Location = New System.Drawing.Point(145, 13)
        Me.CustomerAccountsBestsellerBadge.Name = "Label25"
        Me.CustomerAccountsBestsellerBadge.Size = New System.Drawing.Size(70, 15)
        Me.CustomerAccountsBestsellerBadge.TabIndex = 21
        Me.CustomerAccountsBestsellerBadge.Text = "BESTSELLER"
        Me.CustomerAccountsBestsellerBadge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CustomerAccountsBestsellerBadge.Visible = False
        '
        'CustomerAccountsDescriptionLabel
        '
        Me.CustomerAccountsDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerAccountsDescriptionLabel.Location = New System.Drawing.Point(12, 33)
        Me.CustomerAccountsDescriptionLabel.Name = "Label15"
        Me.CustomerAccountsDescriptionLabel.Size = New System.Drawing.Size(285, 43)
        Me.CustomerAccountsDescriptionLabel.TabIndex = 11
        Me.CustomerAccountsDescriptionLabel.Text = "Allow your customers to create account on your store and improve customer retenti" & _
    "on"
        '
        'CustomerAccountsTitleLabel
        '
        Me.CustomerAccountsTitleLabel.AutoSize = True
        Me.CustomerAccountsTitleLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerAccountsTitleLabel.Location = New System.Drawing.Point(12, 11)
        Me.CustomerAccountsTitleLabel.Name = "Label16"
        Me.CustomerAccountsTitleLabel.Size = New System.Drawing.Size(127, 17)
        Me.CustomerAccountsTitleLabel.TabIndex = 10
        Me.CustomerAccountsTitleLabel.Text = "Customer Accounts"
        '
        'CustomerAccountsBuyButton
        '
        Me.CustomerAccountsBuyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CustomerAccountsBuyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CustomerAccountsBuyButton.FlatAppearance.BorderSize = 0
        Me.CustomerAccountsBuyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CustomerAccountsBuyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CustomerAccountsBuyButton.ForeColor = System.Drawing.Color.White
        Me.CustomerAccountsBuyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CustomerAccountsBuyButton.Location = New System.Drawing.Point(15, 87)
        Me.CustomerAccountsBuyButton.Name = "Button7"
        Me.CustomerAccountsBuyButton.Size = New System.Drawing.Size(111, 30)
        Me.CustomerAccountsBuyButton.TabIndex = 9
        Me.CustomerAccountsBuyButton.Text = "Buy add-on"
        Me.CustomerAccountsBuyButton.UseVisualStyleBackColor = False
        '
        'BrandingPanel
        '
        Me.BrandingPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BrandingPanel.Controls.Add(Me.BrandingBestsellerBadge)
        Me.BrandingPanel.Controls.Add(Me.BrandingDescriptionLabel)
        Me.BrandingPanel.Controls.Add(Me.BrandingTitleLabel)
        Me.BrandingPanel.Controls.Add(Me.BrandingBuyButton)
        Me.BrandingPanel.Location = New System.Drawing.Point(644, 12)
        Me.BrandingPanel.Name = "Panel9"
        Me.BrandingPanel.Size = New System.Drawing.Size(300, 125)
        Me.BrandingPanel.TabIndex = 17
        '
        'BrandingBestsellerBadge
        '
        Me.BrandingBestsellerBadge.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BrandingBestsellerBadge.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrandingBestsellerBadge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BrandingBestsellerBadge.Location = New System.Drawing.Point(134, 13)
        Me.BrandingBestsellerBadge.Name = "Label22"
        Me.BrandingBestsellerBadge.Size = New System.Drawing.Size(70, 15)
        Me.BrandingBestsellerBadge.TabIndex = 21
        Me.BrandingBestsellerBadge.Text = "BESTSELLER"
        Me.BrandingBestsellerBadge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BrandingBestsellerBadge.Visible = False
        '
        'BrandingDescriptionLabel
        '
        Me.BrandingDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrandingDescriptionLabel.Location = New System.Drawing.Point(12, 33)
        Me.BrandingDescriptionLabel.Name = "Label17"
        Me.BrandingDescriptionLabel.Size = New System.Drawing.Size(285, 43)
        Me.BrandingDescriptionLabel.TabIndex = 11
        Me.BrandingDescriptionLabel.Text = "Remove top branding banner on your store to improve your brand visibility"
        '
        'BrandingTitleLabel
        '
        Me.BrandingTitleLabel.AutoSize = True
        Me.BrandingTitleLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrandingTitleLabel.Location = New System.Drawing.Point(12, 11)
        Me.BrandingTitleLabel.Name = "Label18"
        Me.BrandingTitleLabel.Size = New System.Drawing.Size(116, 17)
        Me.BrandingTitleLabel.TabIndex = 10
        Me.BrandingTitleLabel.Text = "Remove Branding"
        '
        'BrandingBuyButton
        '
        Me.BrandingBuyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BrandingBuyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BrandingBuyButton.FlatAppearance.BorderSize = 0
        Me.BrandingBuyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BrandingBuyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BrandingBuyButton.ForeColor = System.Drawing.Color.White
        Me.BrandingBuyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BrandingBuyButton.Location = New System.Drawing.Point(15, 87)
        Me.BrandingBuyButton.Name = "Button8"
        Me.BrandingBuyButton.Size = New System.Drawing.Size(111, 30)
        Me.BrandingBuyButton.TabIndex = 9
        Me.BrandingBuyButton.Text = "Buy add-on"
        Me.BrandingBuyButton.UseVisualStyleBackColor = False
        '
        'PrioritySupportPanel
        '
        Me.PrioritySupportPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrioritySupportPanel.Controls.Add(Me.PrioritySupportDescriptionLabel)
        Me.PrioritySupportPanel.Controls.Add(Me.PrioritySupportTitleLabel)
        Me.PrioritySupportPanel.Controls.Add(Me.PrioritySupportBuyButton)
        Me.PrioritySupportPanel.Location = New System.Drawing.Point(328, 436)
        Me.PrioritySupportPanel.Name = "Panel12"
        Me.PrioritySupportPanel.Size = New System.Drawing.Size(300, 125)
        Me.PrioritySupportPanel.TabIndex = 20
        Me.PrioritySupportPanel.Visible = False
        '
        'PrioritySupportDescriptionLabel
        '
        Me.PrioritySupportDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrioritySupportDescriptionLabel.Location = New System.Drawing.Point(12, 33)
        Me.PrioritySupportDescriptionLabel.Name = "Label23"
        Me.PrioritySupportDescriptionLabel.Size = New System.Drawing.Size(285, 43)
        Me.PrioritySupportDescriptionLabel.TabIndex = 11
        Me.PrioritySupportDescriptionLabel.Text = "Get our priority support for faster issue resolution and support "
        '
        'PrioritySupportTitleLabel
        '
        Me.PrioritySupportTitleLabel.AutoSize = True
        Me.PrioritySupportTitleLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrioritySupportTitleLabel.Location = New System.Drawing.Point(12, 11)
        Me.PrioritySupportTitleLabel.Name = "Label24"
        Me.PrioritySupportTitleLabel.Size = New System.Drawing.Size(105, 17)
        Me.PrioritySupportTitleLabel.TabIndex = 10
        Me.PrioritySupportTitleLabel.Text = "Priority Support"
        '
        'PrioritySupportBuyButton
        '
        Me.PrioritySupportBuyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrioritySupportBuyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrioritySupportBuyButton.FlatAppearance.BorderSize = 0
        Me.PrioritySupportBuyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrioritySupportBuyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrioritySupportBuyButton.ForeColor = System.Drawing.Color.White
        Me.PrioritySupportBuyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrioritySupportBuyButton.Location = New System.Drawing.Point(15, 87)
        Me.PrioritySupportBuyButton.Name = "Button11"
        Me.PrioritySupportBuyButton.Size = New System.Drawing.Size(111, 30)
        Me.PrioritySupportBuyButton.TabIndex = 9
        Me.PrioritySupportBuyButton.Text = "Buy add-on"
        Me.PrioritySupportBuyButton.UseVisualStyleBackColor = False
        '
        'ChatPanel
        '
        Me.ChatPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ChatPanel.Controls.Add(Me.ChatDescriptionLabel)
        Me.ChatPanel.Controls.Add(Me.ChatTitleLabel)
        Me.ChatPanel.Controls.Add(Me.ChatBuyButton)
        Me.ChatPanel.Location = New System.Drawing.Point(12, 294)
        Me.ChatPanel.Name = "Panel10"
        Me.ChatPanel.Size = New System.Drawing.Size(300, 125)
        Me.ChatPanel.TabIndex = 21
        '
        'ChatDescriptionLabel
        '
        Me.ChatDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChatDescriptionLabel.Location = New System.Drawing.Point(12, 33)
        Me.ChatDescriptionLabel.Name = "Label26"
        Me.ChatDescriptionLabel.Size = New System.Drawing.Size(285, 43)
        Me.ChatDescriptionLabel.TabIndex = 11
        Me.ChatDescriptionLabel.Text = "Integrate chat box in your store for better customer retention"
        '
        'ChatTitleLabel
        '
        Me.ChatTitleLabel.AutoSize = True
        Me.ChatTitleLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChatTitleLabel.Location = New System.Drawing.Point(12, 11)
        Me.ChatTitleLabel.Name = "Label27"
        Me.ChatTitleLabel.Size = New System.Drawing.Size(108, 17)
        Me.ChatTitleLabel.TabIndex = 10
        Me.ChatTitleLabel.Text = "Chat Integration"
        '
        'ChatBuyButton
        '
        Me.ChatBuyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ChatBuyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChatBuyButton.FlatAppearance.BorderSize = 0
        Me.ChatBuyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChatBuyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ChatBuyButton.ForeColor = System.Drawing.Color.White
        Me.ChatBuyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChatBuyButton.Location = New System.Drawing.Point(15, 87)
        Me.ChatBuyButton.Name = "Button9"
        Me.ChatBuyButton.Size = New System.Drawing.Size(111, 30)
        Me.ChatBuyButton.TabIndex = 9
        Me.ChatBuyButton.Text = "Buy add-on"
        Me.ChatBuyButton.UseVisualStyleBackColor = False
        '
        'GatewayPurchaseLink
        '
        Me.GatewayPurchaseLink.AutoSize = True
        Me.GatewayPurchaseLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GatewayPurchaseLink.Location = New System.Drawing.Point(162, 96)
        Me.GatewayPurchaseLink.Name = "LinkPurchaseGateway"
        Me.GatewayPurchaseLink.Size = New System.Drawing.Size(135, 15)
        Me.GatewayPurchaseLink.TabIndex = 14
        Me.GatewayPurchaseLink.TabStop = True
        Me.GatewayPurchaseLink.Text = "Open RazorPay Account"
        '
        'DomainPurchaseLink
        '
        Me.DomainPurchaseLink.AutoSize = True
        Me.DomainPurchaseLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainPurchaseLink.Location = New System.Drawing.Point(162, 96)
        Me.DomainPurchaseLink.Name = "LinkPurchaseDomain"
        Me.DomainPurchaseLink.Size = New System.Drawing.Size(135, 15)
        Me.DomainPurchaseLink.TabIndex = 15
        Me.DomainPurchaseLink.Text = "Purchase Domain Name"
        '
        'UpgradeOptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(958, 431)
        Me.Controls.Add(Me.ChatPanel)
        Me.Controls.Add(Me.SeoPanel)
        Me.Controls.Add(Me.CustomerAccountsPanel)
        Me.Controls.Add(Me.PrioritySupportPanel)
        Me.Controls.Add(Me.BrandingPanel)
        Me.Controls.Add(Me.AnalyticsPanel)
        Me.Controls.Add(Me.AndroidAppPanel)
        Me.Controls.Add(Me.PixelPanel)
        Me.Controls.Add(Me.GatewayPanel)
        Me.Controls.Add(Me.EmailSmsPanel)
        Me.Controls.Add(Me.DomainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstoreaddons"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upgrade Options"
        Me.DomainPanel.ResumeLayout(False)
        Me.DomainPanel.PerformLayout()
        Me.GatewayPanel.ResumeLayout(False)
        Me.GatewayPanel.PerformLayout()
        Me.AndroidAppPanel.ResumeLayout(False)
        Me.AndroidAppPanel.PerformLayout()
        Me.AnalyticsPanel.ResumeLayout(False)
        Me.AnalyticsPanel.PerformLayout()
        Me.PixelPanel.ResumeLayout(False)
        Me.PixelPanel.PerformLayout()
        Me.EmailSmsPanel.ResumeLayout(False)
        Me.EmailSmsPanel.PerformLayout()
        Me.SeoPanel.ResumeLayout(False)
        Me.SeoPanel.PerformLayout()
        Me.CustomerAccountsPanel.ResumeLayout(False)
        Me.CustomerAccountsPanel.PerformLayout()
        Me.BrandingPanel.ResumeLayout(False)
        Me.BrandingPanel.PerformLayout()
        Me.PrioritySupportPanel.ResumeLayout(False)
        Me.PrioritySupportPanel.PerformLayout()
        Me.ChatPanel.ResumeLayout(False)
        Me.ChatPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DomainPanel As System.Windows.Forms.Panel
    Friend WithEvents DomainBuyButton As System.Windows.Forms.Button
    Friend WithEvents DomainDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents DomainTitleLabel As System.Windows.Forms.Label
    Friend WithEvents GatewayPanel As System.Windows.Forms.Panel
    Friend WithEvents GatewayDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents GatewayTitleLabel As System.Windows.Forms.Label
    Friend WithEvents GatewayBuyButton As System.Windows.Forms.Button
    Friend WithEvents AndroidAppPanel As System.Windows.Forms.Panel
    Friend WithEvents AndroidAppDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents AndroidAppTitleLabel As System.Windows.Forms.Label
    Friend WithEvents AndroidAppBuyButton As System.Windows.Forms.Button
    Friend WithEvents AnalyticsPanel As System.Windows.Forms.Panel
    Friend WithEvents AnalyticsDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents AnalyticsTitleLabel As System.Windows.Forms.Label
    Friend WithEvents AnalyticsBuyButton As System.Windows.Forms.Button
    Friend WithEvents PixelPanel As System.Windows.Forms.Panel
    Friend WithEvents PixelDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents PixelTitleLabel As System.Windows.Forms.Label
    Friend WithEvents PixelBuyButton As System.Windows.Forms.Button
    Friend WithEvents EmailSmsPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailSmsDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents EmailSmsTitleLabel As System.Windows.Forms.Label
    Friend WithEvents EmailSmsBuyButton As System.Windows.Forms.Button
    Friend WithEvents SeoPanel As System.Windows.Forms.Panel
    Friend WithEvents SeoDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents SeoTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SeoBuyButton As System.Windows.Forms.Button
    Friend WithEvents CustomerAccountsPanel As System.Windows.Forms.Panel
    Friend WithEvents CustomerAccountsDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerAccountsTitleLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerAccountsBuyButton As System.Windows.Forms.Button
    Friend WithEvents BrandingPanel As System.Windows.Forms.Panel
    Friend WithEvents BrandingDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents BrandingTitleLabel As System.Windows.Forms.Label
    Friend WithEvents BrandingBuyButton As System.Windows.Forms.Button
    Friend WithEvents PrioritySupportPanel As System.Windows.Forms.Panel
    Friend WithEvents PrioritySupportDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents PrioritySupportTitleLabel As System.Windows.Forms.Label
    Friend WithEvents PrioritySupportBuyButton As System.Windows.Forms.Button
    Friend WithEvents DomainBestsellerBadge As System.Windows.Forms.Label
    Friend WithEvents GatewayBestsellerBadge As System.Windows.Forms.Label
    Friend WithEvents AndroidAppBestsellerBadge As System.Windows.Forms.Label
    Friend WithEvents BrandingBestsellerBadge As System.Windows.Forms.Label
    Friend WithEvents CustomerAccountsBestsellerBadge As System.Windows.Forms.Label
    Friend WithEvents ChatPanel As System.Windows.Forms.Panel
    Friend WithEvents ChatDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents ChatTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ChatBuyButton As System.Windows.Forms.Button
    Friend WithEvents DomainPurchaseLink As System.Windows.Forms.LinkLabel
    Friend WithEvents GatewayPurchaseLink As System.Windows.Forms.LinkLabel
End Class
