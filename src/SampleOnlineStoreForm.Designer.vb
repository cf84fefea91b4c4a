<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SampleOnlineStoreForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SampleOnlineStoreForm))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me._btnUpgrade = New System.Windows.Forms.PictureBox()
        Me.LinkSampleStore = New System.Windows.Forms.Label()
        Me.AcceptPaymentsLabel = New System.Windows.Forms.Label()
        Me.DomainIntegrationLabel = New System.Windows.Forms.Label()
        Me.MobileResponsiveLabel = New System.Windows.Forms.Label()
        Me.DiscountCouponsLabel = New System.Windows.Forms.Label()
        Me.PaymentsDescriptionLabel = New System.Windows.Forms.Label()
        Me.DomainDescriptionLabel = New System.Windows.Forms.Label()
        Me.MobileDescriptionLabel = New System.Windows.Forms.Label()
        Me.CouponDescriptionLabel = New System.Windows.Forms.Label()
        Me.HeadlineLabel = New System.Windows.Forms.Label()
        Me.FeaturesNoteLabel = New System.Windows.Forms.Label()
        Me.FreeVersionNoteLabel = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._btnUpgrade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(ImageResources.IconStoreFreePromo, System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1156, 650)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        '_btnUpgrade
        '
        Me._btnUpgrade.Cursor = System.Windows.Forms.Cursors.Hand
        Me._btnUpgrade.Image = CType(ImageResources.IconUpgrade, System.Drawing.Image)
        Me._btnUpgrade.Location = New System.Drawing.Point(932, 577)
        Me._btnUpgrade.Name = "btnupgrade"
        Me._btnUpgrade.Size = New System.Drawing.Size(102, 37)
        Me._btnUpgrade.TabIndex = 151
        Me._btnUpgrade.TabStop = False
        '
        'LinkSampleStore
        '
        Me.LinkSampleStore.AutoSize = True
        Me.LinkSampleStore.BackColor = System.Drawing.Color.White
        Me.LinkSampleStore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkSampleStore.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkSampleStore.ForeColor = System.Drawing.SystemColors.Highlight
        Me.LinkSampleStore.Location = New System.Drawing.Point(679, 589)
        Me.LinkSampleStore.Name = "LinkSampleStore"
        Me.LinkSampleStore.Size = New System.Drawing.Size(181, 20)
        Me.LinkSampleStore.TabIndex = 152
        Me.LinkSampleStore.Text = "View Sample Online Store"
        '
        'AcceptPaymentsLabel
        '
        Me.AcceptPaymentsLabel.AutoSize = True
        Me.AcceptPaymentsLabel.BackColor = System.Drawing.Color.White
        Me.AcceptPaymentsLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptPaymentsLabel.ForeColor = System.Drawing.Color.Gray
        Me.AcceptPaymentsLabel.Location = New System.Drawing.Point(122, 115)
        Me.AcceptPaymentsLabel.Name = "Label1"
        Me.AcceptPaymentsLabel.Size = New System.Drawing.Size(141, 21)
        Me.AcceptPaymentsLabel.TabIndex = 153
        Me.AcceptPaymentsLabel.Text = "Accept Payments"
        '
        'DomainIntegrationLabel
        '
        Me.DomainIntegrationLabel.AutoSize = True
        Me.DomainIntegrationLabel.BackColor = System.Drawing.Color.White
        Me.DomainIntegrationLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainIntegrationLabel.ForeColor = System.Drawing.Color.Gray
        Me.DomainIntegrationLabel.Location = New System.Drawing.Point(122, 233)
        Me.DomainIntegrationLabel.Name = "Label2"
        Me.DomainIntegrationLabel.Size = New System.Drawing.Size(161, 21)
        Me.DomainIntegrationLabel.TabIndex = 154
        Me.DomainIntegrationLabel.Text = "Domain Integration"
        '
        'MobileResponsiveLabel
        '
        Me.MobileResponsiveLabel.AutoSize = True
        Me.MobileResponsiveLabel.BackColor = System.Drawing.Color.White
        Me.MobileResponsiveLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileResponsiveLabel.ForeColor = System.Drawing.Color.Gray
        Me.MobileResponsiveLabel.Location = New System.Drawing.Point(122, 354)
        Me.MobileResponsiveLabel.Name = "Label3"
        Me.MobileResponsiveLabel.Size = New System.Drawing.Size(198, 21)
        Me.MobileResponsiveLabel.TabIndex = 155
        Me.MobileResponsiveLabel.Text = "Mobile Responsive Store"
        '
        'DiscountCouponsLabel
        '
        Me.DiscountCouponsLabel.AutoSize = True
        Me.DiscountCouponsLabel.BackColor = System.Drawing.Color.White
        Me.DiscountCouponsLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountCouponsLabel.ForeColor = System.Drawing.Color.Gray
        Me.DiscountCouponsLabel.Location = New System.Drawing.Point(122, 473)
        Me.DiscountCouponsLabel.Name = "Label4"
        Me.DiscountCouponsLabel.Size = New System.Drawing.Size(149, 21)
        Me.DiscountCouponsLabel.TabIndex = 156
        Me.DiscountCouponsLabel.Text = "Discount Coupons"
        '
        'PaymentsDescriptionLabel
        '
        Me.PaymentsDescriptionLabel.BackColor = System.Drawing.Color.White
        Me.PaymentsDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentsDescriptionLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaymentsDescriptionLabel.Location = New System.Drawing.Point(123, 141)
        Me.PaymentsDescriptionLabel.Name = "Label5"
        Me.PaymentsDescriptionLabel.Size = New System.Drawing.Size(319, 36)
        Me.PaymentsDescriptionLabel.TabIndex = 157
        Me.PaymentsDescriptionLabel.Text = "Simplify payments with our versatile gateway, now accepting UPI, net banking, and " &
    "card transactions."
        '
        'DomainDescriptionLabel
        '
        Me.DomainDescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DomainDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DomainDescriptionLabel.ForeColor = System.Drawing.Color.DimGray
        Me.DomainDescriptionLabel.Location = New System.Drawing.Point(123, 259)
        Me.DomainDescriptionLabel.Name = "Label6"
        Me.DomainDescriptionLabel.Size = New System.Drawing.Size(319, 36)
        Me.DomainDescriptionLabel.TabIndex = 158
        Me.DomainDescriptionLabel.Text = "Seamlessly integrate your e-commerce store with your custom domain for a professio" &
    "nal and branded online presence"
        '
        'MobileDescriptionLabel
        '
        Me.MobileDescriptionLabel.BackColor = System.Drawing.Color.White
        Me.MobileDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileDescriptionLabel.ForeColor = System.Drawing.Color.DimGray
        Me.MobileDescriptionLabel.Location = New System.Drawing.Point(123, 380)
        Me.MobileDescriptionLabel.Name = "Label7"
        Me.MobileDescriptionLabel.Size = New System.Drawing.Size(319, 36)
        Me.MobileDescriptionLabel.TabIndex = 159
        Me.MobileDescriptionLabel.Text = "Now, reach your customers anytime, anywhere with our e-commerce store's mobile res" &
    "ponsiveness"
        '
        'CouponDescriptionLabel
        '
        Me.CouponDescriptionLabel.BackColor = System.Drawing.Color.White
        Me.CouponDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CouponDescriptionLabel.ForeColor = System.Drawing.Color.DimGray
        Me.CouponDescriptionLabel.Location = New System.Drawing.Point(123, 499)
        Me.CouponDescriptionLabel.Name = "Label8"
        Me.CouponDescriptionLabel.Size = New System.Drawing.Size(319, 36)
        Me.CouponDescriptionLabel.TabIndex = 160
        Me.CouponDescriptionLabel.Text = "Boost sales and customer loyalty with our new discount coupon feature"
        '
        'HeadlineLabel
        '
        Me.HeadlineLabel.AutoSize = True
        Me.HeadlineLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeadlineLabel.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeadlineLabel.ForeColor = System.Drawing.Color.White
        Me.HeadlineLabel.Location = New System.Drawing.Point(30, 18)
        Me.HeadlineLabel.Name = "Label9"
        Me.HeadlineLabel.Size = New System.Drawing.Size(553, 37)
        Me.HeadlineLabel.TabIndex = 161
        Me.HeadlineLabel.Text = "Create Your New Online Store in Seconds.."
        '
        'FeaturesNoteLabel
        '
        Me.FeaturesNoteLabel.AutoSize = True
        Me.FeaturesNoteLabel.BackColor = System.Drawing.Color.Transparent
        Me.FeaturesNoteLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.FeaturesNoteLabel.ForeColor = System.Drawing.Color.White
        Me.FeaturesNoteLabel.Location = New System.Drawing.Point(40, 559)
        Me.FeaturesNoteLabel.Name = "Label11"
        Me.FeaturesNoteLabel.Size = New System.Drawing.Size(280, 19)
        Me.FeaturesNoteLabel.TabIndex = 163
        Me.FeaturesNoteLabel.Text = "and many features and addons available"
        '
        'FreeVersionNoteLabel
        '
        Me.FreeVersionNoteLabel.AutoSize = True
        Me.FreeVersionNoteLabel.BackColor = System.Drawing.Color.Transparent
        Me.FreeVersionNoteLabel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FreeVersionNoteLabel.ForeColor = System.Drawing.Color.White
        Me.FreeVersionNoteLabel.Location = New System.Drawing.Point(2, 608)
        Me.FreeVersionNoteLabel.Name = "Label12"
        Me.FreeVersionNoteLabel.Size = New System.Drawing.Size(427, 13)
        Me.FreeVersionNoteLabel.TabIndex = 164
        Me.FreeVersionNoteLabel.Text = "*Few features are not available in free version and only available as paid addons" &
    "."
        '
        'frmsampleonlinestore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1140, 626)
        Me.Controls.Add(Me.FreeVersionNoteLabel)
        Me.Controls.Add(Me.FeaturesNoteLabel)
        Me.Controls.Add(Me.HeadlineLabel)
        Me.Controls.Add(Me.CouponDescriptionLabel)
        Me.Controls.Add(Me.MobileDescriptionLabel)
        Me.Controls.Add(Me.DomainDescriptionLabel)
        Me.Controls.Add(Me.PaymentsDescriptionLabel)
        Me.Controls.Add(Me.DiscountCouponsLabel)
        Me.Controls.Add(Me.MobileResponsiveLabel)
        Me.Controls.Add(Me.DomainIntegrationLabel)
        Me.Controls.Add(Me.AcceptPaymentsLabel)
        Me.Controls.Add(Me.LinkSampleStore)
        Me.Controls.Add(Me._btnUpgrade)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsampleonlinestore"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Online Store"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._btnUpgrade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents _btnUpgrade As PictureBox
    Friend WithEvents LinkSampleStore As Label
    Friend WithEvents AcceptPaymentsLabel As Label
    Friend WithEvents DomainIntegrationLabel As Label
    Friend WithEvents MobileResponsiveLabel As Label
    Friend WithEvents DiscountCouponsLabel As Label
    Friend WithEvents PaymentsDescriptionLabel As Label
    Friend WithEvents DomainDescriptionLabel As Label
    Friend WithEvents MobileDescriptionLabel As Label
    Friend WithEvents CouponDescriptionLabel As Label
    Friend WithEvents HeadlineLabel As Label
    Friend WithEvents FeaturesNoteLabel As Label
    Friend WithEvents FreeVersionNoteLabel As Label
End Class
