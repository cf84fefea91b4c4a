<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategoryImageSyncForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CategoryImageSyncForm))
        Me.RecommendationLabel = New System.Windows.Forms.Label()
        Me.PlaceholderLabel = New System.Windows.Forms.Label()
        Me.Image1ThumbnailBox = New System.Windows.Forms.PictureBox()
        Me.SelectImageButton = New System.Windows.Forms.Button()
        Me.Image1PictureBox = New System.Windows.Forms.PictureBox()
        Me.RemoveImageButton = New System.Windows.Forms.Button()
        Me.SyncPanel = New System.Windows.Forms.Panel()
        Me.SyncingLabel = New System.Windows.Forms.Label()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.SyncGroupBox = New System.Windows.Forms.GroupBox()
        Me.LiveSyncButton = New System.Windows.Forms.Button()
        Me.UploadWorker = New System.ComponentModel.BackgroundWorker()
        Me.DownloadWorker = New System.ComponentModel.BackgroundWorker()
        CType(Me.Image1ThumbnailBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SyncPanel.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SyncGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'RecommendationLabel
        '
        Me.RecommendationLabel.AutoSize = True
        Me.RecommendationLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecommendationLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.RecommendationLabel.Location = New System.Drawing.Point(38, 196)
        Me.RecommendationLabel.Name = "Label4"
        Me.RecommendationLabel.Size = New System.Drawing.Size(391, 15)
        Me.RecommendationLabel.TabIndex = 350
        Me.RecommendationLabel.Text = "Recommended Resolution : 1200 x 1200 pixels, Background Color : White"
        '
        'PlaceholderLabel
        '
        Me.PlaceholderLabel.Font = New System.Drawing.Font("Segoe UI", 14.25!)
        Me.PlaceholderLabel.ForeColor = System.Drawing.Color.Silver
        Me.PlaceholderLabel.Location = New System.Drawing.Point(132, 75)
        Me.PlaceholderLabel.Name = "lblno1"
        Me.PlaceholderLabel.Size = New System.Drawing.Size(253, 24)
        Me.PlaceholderLabel.TabIndex = 349
        Me.PlaceholderLabel.Text = "item image here!!"
        Me.PlaceholderLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Image1ThumbnailBox
        '
        Me.Image1ThumbnailBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Image1ThumbnailBox.Location = New System.Drawing.Point(416, 149)
        Me.Image1ThumbnailBox.Name = "Image1Thumbnail"
        Me.Image1ThumbnailBox.Size = New System.Drawing.Size(33, 35)
        Me.Image1ThumbnailBox.TabIndex = 351
        Me.Image1ThumbnailBox.TabStop = False
        Me.Image1ThumbnailBox.Visible = False
        '
        'SelectImageButton
        '
        Me.SelectImageButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelectImageButton.FlatAppearance.BorderSize = 0
        Me.SelectImageButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SelectImageButton.Image = ImageResources.IconUpload18
        Me.SelectImageButton.Location = New System.Drawing.Point(72, 36)
        Me.SelectImageButton.Name = "btnselect1"
        Me.SelectImageButton.Size = New System.Drawing.Size(42, 42)
        Me.SelectImageButton.TabIndex = 346
        Me.SelectImageButton.UseVisualStyleBackColor = False
        '
        'Image1PictureBox
        '
        Me.Image1PictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Image1PictureBox.Location = New System.Drawing.Point(196, 25)
        Me.Image1PictureBox.Name = "image1"
        Me.Image1PictureBox.Size = New System.Drawing.Size(125, 125)
        Me.Image1PictureBox.TabIndex = 348
        Me.Image1PictureBox.TabStop = False
        Me.Image1PictureBox.Visible = False
        '
        'RemoveImageButton
        '
        Me.RemoveImageButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RemoveImageButton.FlatAppearance.BorderSize = 0
        Me.RemoveImageButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RemoveImageButton.Image = ImageResources.IconDelete24
        Me.RemoveImageButton.Location = New System.Drawing.Point(72, 105)
        Me.RemoveImageButton.Name = "btnremove1"
        Me.RemoveImageButton.Size = New System.Drawing.Size(42, 42)
        Me.RemoveImageButton.TabIndex = 347
        Me.RemoveImageButton.UseVisualStyleBackColor = False
        '
        'SyncPanel
        '
        Me.SyncPanel.BackColor = System.Drawing.SystemColors.Info
        Me.SyncPanel.Controls.Add(Me.SyncingLabel)
        Me.SyncPanel.Controls.Add(Me.LoadingImage)
        Me.SyncPanel.Location = New System.Drawing.Point(13, 237)
        Me.SyncPanel.Name = "PanelSync"
        Me.SyncPanel.Size = New System.Drawing.Size(165, 44)
        Me.SyncPanel.TabIndex = 353
        Me.SyncPanel.Visible = False
        '
        'SyncingLabel
        '
        Me.SyncingLabel.AutoSize = True
        Me.SyncingLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SyncingLabel.Location = New System.Drawing.Point(4, 15)
        Me.SyncingLabel.Name = "Label2"
        Me.SyncingLabel.Size = New System.Drawing.Size(127, 15)
        Me.SyncingLabel.TabIndex = 177
        Me.SyncingLabel.Text = "Syncing with server . . ."
        '
        'LoadingImage
        '
        Me.LoadingImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LoadingImage.Image = ImageResources.IconLoadingBlue20
        Me.LoadingImage.Location = New System.Drawing.Point(132, 10)
        Me.LoadingImage.Name = "ImgLoad"
        Me.LoadingImage.Size = New System.Drawing.Size(20, 20)
        Me.LoadingImage.TabIndex = 176
        Me.LoadingImage.TabStop = False
        '
        'SyncGroupBox
        '
        Me.SyncGroupBox.Controls.Add(Me.LiveSyncButton)
        Me.SyncGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SyncGroupBox.Location = New System.Drawing.Point(331, 230)
        Me.SyncGroupBox.Name = "GroupBox7"
        Me.SyncGroupBox.Size = New System.Drawing.Size(126, 60)
        Me.SyncGroupBox.TabIndex = 352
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
        'UploadWorker
        '
        Me.UploadWorker.WorkerSupportsCancellation = True
        '
        'DownloadWorker
        '
        Me.DownloadWorker.WorkerSupportsCancellation = True
        '
        'CategoryImageSyncForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(469, 300)
        Me.Controls.Add(Me.SyncPanel)
        Me.Controls.Add(Me.SyncGroupBox)
        Me.Controls.Add(Me.Image1ThumbnailBox)
        Me.Controls.Add(Me.RecommendationLabel)
        Me.Controls.Add(Me.PlaceholderLabel)
        Me.Controls.Add(Me.SelectImageButton)
        Me.Controls.Add(Me.Image1PictureBox)
        Me.Controls.Add(Me.RemoveImageButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstorecatimagesync"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Category Image"
        CType(Me.Image1ThumbnailBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SyncPanel.ResumeLayout(False)
        Me.SyncPanel.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SyncGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Image1ThumbnailBox As PictureBox
    Friend WithEvents RecommendationLabel As Label
    Friend WithEvents PlaceholderLabel As Label
    Friend WithEvents SelectImageButton As Button
    Friend WithEvents Image1PictureBox As PictureBox
    Friend WithEvents RemoveImageButton As Button
    Friend WithEvents SyncPanel As Panel
    Friend WithEvents SyncingLabel As Label
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents SyncGroupBox As GroupBox
    Friend WithEvents LiveSyncButton As Button
    Friend WithEvents UploadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents DownloadWorker As System.ComponentModel.BackgroundWorker
End Class
