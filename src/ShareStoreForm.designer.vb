<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShareStoreForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShareStoreForm))
        Me.CopyImage = New System.Windows.Forms.PictureBox()
        Me.TwitterImage = New System.Windows.Forms.PictureBox()
        Me.FacebookImage = New System.Windows.Forms.PictureBox()
        Me.WhatsAppImage = New System.Windows.Forms.PictureBox()
        CType(Me.CopyImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TwitterImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FacebookImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WhatsAppImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CopyImage
        '
        Me.CopyImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CopyImage.Image = CType(Global.ImageResources.IconStoreCopyBlack50, System.Drawing.Image)
        Me.CopyImage.Location = New System.Drawing.Point(210, 12)
        Me.CopyImage.Name = "ImageCopy"
        Me.CopyImage.Size = New System.Drawing.Size(50, 50)
        Me.CopyImage.TabIndex = 15
        Me.CopyImage.TabStop = False
        '
        'TwitterImage
        '
        Me.TwitterImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TwitterImage.Image = CType(Global.ImageResources.IconStoreTwitterBlue50, System.Drawing.Image)
        Me.TwitterImage.Location = New System.Drawing.Point(144, 12)
        Me.TwitterImage.Name = "ImageTwitter"
        Me.TwitterImage.Size = New System.Drawing.Size(50, 50)
        Me.TwitterImage.TabIndex = 14
        Me.TwitterImage.TabStop = False
        '
        'FacebookImage
        '
        Me.FacebookImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FacebookImage.Image = CType(Global.ImageResources.IconStoreFacebookBlue50, System.Drawing.Image)
        Me.FacebookImage.Location = New System.Drawing.Point(78, 12)
        Me.FacebookImage.Name = "ImageFacebook"
        Me.FacebookImage.Size = New System.Drawing.Size(50, 50)
        Me.FacebookImage.TabIndex = 13
        Me.FacebookImage.TabStop = False
        '
        'WhatsAppImage
        '
        Me.WhatsAppImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.WhatsAppImage.Image = CType(Global.ImageResources.IconStoreWhatsappGreen50, System.Drawing.Image)
        Me.WhatsAppImage.Location = New System.Drawing.Point(12, 12)
        Me.WhatsAppImage.Name = "ImageWhatsApp"
        Me.WhatsAppImage.Size = New System.Drawing.Size(50, 50)
        Me.WhatsAppImage.TabIndex = 12
        Me.WhatsAppImage.TabStop = False
        '
        'ShareStoreForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(272, 75)
        Me.Controls.Add(Me.CopyImage)
        Me.Controls.Add(Me.TwitterImage)
        Me.Controls.Add(Me.FacebookImage)
        Me.Controls.Add(Me.WhatsAppImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstoresharing"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Share Store URL"
        CType(Me.CopyImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TwitterImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FacebookImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WhatsAppImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WhatsAppImage As PictureBox
    Friend WithEvents FacebookImage As PictureBox
    Friend WithEvents TwitterImage As PictureBox
    Friend WithEvents CopyImage As PictureBox
End Class
