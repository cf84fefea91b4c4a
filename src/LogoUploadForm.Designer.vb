<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogoUploadForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogoUploadForm))
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.LogoTab = New System.Windows.Forms.TabPage()
        Me.LogoThumbnail = New System.Windows.Forms.PictureBox()
        Me.LogoHintLabel = New System.Windows.Forms.Label()
        Me.LogoPlaceholderLabel = New System.Windows.Forms.Label()
        Me.SelectLogoButton = New System.Windows.Forms.Button()
        Me.LogoPreview = New System.Windows.Forms.PictureBox()
        Me.RemoveLogoButton = New System.Windows.Forms.Button()
        Me.FaviconTab = New System.Windows.Forms.TabPage()
        Me.FaviconThumbnail = New System.Windows.Forms.PictureBox()
        Me.FaviconLock = New System.Windows.Forms.PictureBox()
        Me.FaviconPlaceholderLabel = New System.Windows.Forms.Label()
        Me.FaviconHintLabel = New System.Windows.Forms.Label()
        Me.FaviconPreview = New System.Windows.Forms.PictureBox()
        Me.SelectFaviconButton = New System.Windows.Forms.Button()
        Me.RemoveFaviconButton = New System.Windows.Forms.Button()
        Me.SyncPanel = New System.Windows.Forms.Panel()
        Me.SyncLabel = New System.Windows.Forms.Label()
        Me.SyncSpinner = New System.Windows.Forms.PictureBox()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.LiveSyncButton = New System.Windows.Forms.Button()
        Me.DownloadWorker = New System.ComponentModel.BackgroundWorker()
        Me.UploadWorker = New System.ComponentModel.BackgroundWorker()
        Me.MainTabs.SuspendLayout()
        Me.LogoTab.SuspendLayout()
        CType(Me.LogoThumbnail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FaviconTab.SuspendLayout()
        CType(Me.FaviconThumbnail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FaviconLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FaviconPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SyncPanel.SuspendLayout()
        CType(Me.SyncSpinner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.LogoTab)
        Me.MainTabs.Controls.Add(Me.FaviconTab)
        Me.MainTabs.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTabs.Location = New System.Drawing.Point(12, 12)
        Me.MainTabs.Name = "TabControl1"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(448, 267)
        Me.MainTabs.TabIndex = 181
        '
        'LogoTab
        '
        Me.LogoTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LogoTab.Controls.Add(Me.LogoThumbnail)
        Me.LogoTab.Controls.Add(Me.LogoHintLabel)
        Me.LogoTab.Controls.Add(Me.LogoPlaceholderLabel)
        Me.LogoTab.Controls.Add(Me.SelectLogoButton)
        Me.LogoTab.Controls.Add(Me.LogoPreview)
        Me.LogoTab.Controls.Add(Me.RemoveLogoButton)
        Me.LogoTab.Location = New System.Drawing.Point(4, 24)
        Me.LogoTab.Name = "TabPage1"
        Me.LogoTab.Padding = New System.Windows.Forms.Padding(3)
        Me.LogoTab.Size = New System.Drawing.Size(440, 239)
        Me.LogoTab.TabIndex = 0
        Me.LogoTab.Text = "Logo"
        '
        'LogoThumbnail
        '
        Me.LogoThumbnail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LogoThumbnail.Location = New System.Drawing.Point(400, 163)
        Me.LogoThumbnail.Name = "Image1Thumbnail"
        Me.LogoThumbnail.Size = New System.Drawing.Size(33, 35)
        Me.LogoThumbnail.TabIndex = 345
        Me.LogoThumbnail.TabStop = False
        Me.LogoThumbnail.Visible = False
        '
        'LogoHintLabel
        '
        Me.LogoHintLabel.AutoSize = True
        Me.LogoHintLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogoHintLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.LogoHintLabel.Location = New System.Drawing.Point(22, 210)
        Me.LogoHintLabel.Name = "Label4"
        Me.LogoHintLabel.Size = New System.Drawing.Size(391, 15)
        Me.LogoHintLabel.TabIndex = 171
        Me.LogoHintLabel.Text = "Recommended Resolution : 1000 x 1000 pixels, Background Color : White"
        '
        'LogoPlaceholderLabel
        '
        Me.LogoPlaceholderLabel.Font = New System.Drawing.Font("Segoe UI", 14.25!)
        Me.LogoPlaceholderLabel.ForeColor = System.Drawing.Color.Silver
        Me.LogoPlaceholderLabel.Location = New System.Drawing.Point(116, 89)
        Me.LogoPlaceholderLabel.Name = "lblno1"
        Me.LogoPlaceholderLabel.Size = New System.Drawing.Size(253, 24)
        Me.LogoPlaceholderLabel.TabIndex = 165
        Me.LogoPlaceholderLabel.Text = "item image here!!"
        Me.LogoPlaceholderLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SelectLogoButton
        '
        Me.SelectLogoButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelectLogoButton.FlatAppearance.BorderSize = 0
        Me.SelectLogoButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SelectLogoButton.Image = Global.ImageResources.IconUpload18
        Me.SelectLogoButton.Location = New System.Drawing.Point(56, 50)
        Me.SelectLogoButton.Name = "btnselect1"
        Me.SelectLogoButton.Size = New System.Drawing.Size(42, 42)
        Me.SelectLogoButton.TabIndex = 0
        Me.SelectLogoButton.UseVisualStyleBackColor = False
        '
        'LogoPreview
        '
        Me.LogoPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LogoPreview.Location = New System.Drawing.Point(180, 39)
        Me.LogoPreview.Name = "image1"
        Me.LogoPreview.Size = New System.Drawing.Size(125, 125)
        Me.LogoPreview.TabIndex = 2
        Me.LogoPreview.TabStop = False
        Me.LogoPreview.Visible = False
        '
        'RemoveLogoButton
        '
        Me.RemoveLogoButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RemoveLogoButton.FlatAppearance.BorderSize = 0
        Me.RemoveLogoButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RemoveLogoButton.Image = Global.ImageResources.IconDelete24
        Me.RemoveLogoButton.Location = New System.Drawing.Point(56, 119)
        Me.RemoveLogoButton.Name = "btnremove1"
        Me.RemoveLogoButton.Size = New System.Drawing.Size(42, 42)
        Me.RemoveLogoButton.TabIndex = 1
        Me.RemoveLogoButton.UseVisualStyleBackColor = False
        '
        'FaviconTab
        '
        Me.FaviconTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FaviconTab.Controls.Add(Me.FaviconThumbnail)
        Me.FaviconTab.Controls.Add(Me.FaviconLock)
        Me.FaviconTab.Controls.Add(Me.FaviconPlaceholderLabel)
        Me.FaviconTab.Controls.Add(Me.FaviconHintLabel)
        Me.FaviconTab.Controls.Add(Me.FaviconPreview)
        Me.FaviconTab.Controls.Add(Me.SelectFaviconButton)
        Me.FaviconTab.Controls.Add(Me.RemoveFaviconButton)
        Me.FaviconTab.Location = New System.Drawing.Point(4, 24)
        Me.FaviconTab.Name = "TabPage2"
        Me.FaviconTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FaviconTab.Size = New System.Drawing.Size(440, 239)
        Me.FaviconTab.TabIndex = 1
        Me.FaviconTab.Text = "Favicon"
        '
        'FaviconThumbnail
        '
        Me.FaviconThumbnail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FaviconThumbnail.Location = New System.Drawing.Point(400, 162)
        Me.FaviconThumbnail.Name = "Image2Thumbnail"
        Me.FaviconThumbnail.Size = New System.Drawing.Size(33, 35)
        Me.FaviconThumbnail.TabIndex = 344
        Me.FaviconThumbnail.TabStop = False
        Me.FaviconThumbnail.Visible = False
        '
        'FaviconLock
        '
        Me.FaviconLock.Image = Global.ImageResources.IconLockGray16
        Me.FaviconLock.Location = New System.Drawing.Point(418, 6)
        Me.FaviconLock.Name = "imglock2"
        Me.FaviconLock.Size = New System.Drawing.Size(16, 16)
        Me.FaviconLock.TabIndex = 343
        Me.FaviconLock.TabStop = False
        Me.FaviconLock.Visible = False
        '
        'FaviconPlaceholderLabel
        '
        Me.FaviconPlaceholderLabel.Font = New System.Drawing.Font("Segoe UI", 14.25!)
        Me.FaviconPlaceholderLabel.ForeColor = System.Drawing.Color.Silver
        Me.FaviconPlaceholderLabel.Location = New System.Drawing.Point(116, 89)
        Me.FaviconPlaceholderLabel.Name = "lblno2"
        Me.FaviconPlaceholderLabel.Size = New System.Drawing.Size(253, 24)
        Me.FaviconPlaceholderLabel.TabIndex = 165
        Me.FaviconPlaceholderLabel.Text = "item image here!!"
        Me.FaviconPlaceholderLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FaviconHintLabel
        '
        Me.FaviconHintLabel.AutoSize = True
        Me.FaviconHintLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FaviconHintLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.FaviconHintLabel.Location = New System.Drawing.Point(13, 210)
        Me.FaviconHintLabel.Name = "Label34"
        Me.FaviconHintLabel.Size = New System.Drawing.Size(413, 15)
        Me.FaviconHintLabel.TabIndex = 171
        Me.FaviconHintLabel.Text = "Favicon image must be a square with a minimum resolution of 48 x 48 pixels."
        '
        'FaviconPreview
        '
        Me.FaviconPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FaviconPreview.Location = New System.Drawing.Point(180, 39)
        Me.FaviconPreview.Name = "image2"
        Me.FaviconPreview.Size = New System.Drawing.Size(125, 125)
        Me.FaviconPreview.TabIndex = 2
        Me.FaviconPreview.TabStop = False
        Me.FaviconPreview.Visible = False
        '
        'SelectFaviconButton
        '
        Me.SelectFaviconButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelectFaviconButton.FlatAppearance.BorderSize = 0
        Me.SelectFaviconButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SelectFaviconButton.Image = Global.ImageResources.IconUpload18
        Me.SelectFaviconButton.Location = New System.Drawing.Point(56, 50)
        Me.SelectFaviconButton.Name = "btnselect2"
        Me.SelectFaviconButton.Size = New System.Drawing.Size(42, 42)
        Me.SelectFaviconButton.TabIndex = 0
        Me.SelectFaviconButton.UseVisualStyleBackColor = False
        '
        'RemoveFaviconButton
        '
        Me.RemoveFaviconButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RemoveFaviconButton.FlatAppearance.BorderSize = 0
        Me.RemoveFaviconButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RemoveFaviconButton.Image = Global.ImageResources.IconDelete24
        Me.RemoveFaviconButton.Location = New System.Drawing.Point(56, 119)
        Me.RemoveFaviconButton.Name = "btnremove2"
        Me.RemoveFaviconButton.Size = New System.Drawing.Size(42, 42)
        Me.RemoveFaviconButton.TabIndex = 1
        Me.RemoveFaviconButton.UseVisualStyleBackColor = False
        '
        'SyncPanel
        '
        Me.SyncPanel.BackColor = System.Drawing.SystemColors.Info
        Me.SyncPanel.Controls.Add(Me.SyncLabel)
        Me.SyncPanel.Controls.Add(Me.SyncSpinner)
        Me.SyncPanel.Location = New System.Drawing.Point(12, 292)
        Me.SyncPanel.Name = "PanelSync"
        Me.SyncPanel.Size = New System.Drawing.Size(165, 44)
        Me.SyncPanel.TabIndex = 180
        Me.SyncPanel.Visible = False
        '
        'SyncLabel
        '
        Me.SyncLabel.AutoSize = True
        Me.SyncLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SyncLabel.Location = New System.Drawing.Point(4, 15)
        Me.SyncLabel.Name = "Label2"
        Me.SyncLabel.Size = New System.Drawing.Size(127, 15)
        Me.SyncLabel.TabIndex = 177
        Me.SyncLabel.Text = "Syncing with server . . ."
        '
        'SyncSpinner
        '
        Me.SyncSpinner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SyncSpinner.Image = Global.ImageResources.IconLoadingBlue20
        Me.SyncSpinner.Location = New System.Drawing.Point(132, 10)
        Me.SyncSpinner.Name = "ImgLoad"
        Me.SyncSpinner.Size = New System.Drawing.Size(20, 20)
        Me.SyncSpinner.TabIndex = 176
        Me.SyncSpinner.TabStop = False
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.LiveSyncButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(330, 285)
        Me.SaveGroup.Name = "GroupBox7"
        Me.SaveGroup.Size = New System.Drawing.Size(126, 60)
        Me.SaveGroup.TabIndex = 179
        Me.SaveGroup.TabStop = False
        '
        'LiveSyncButton
        '
        Me.LiveSyncButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LiveSyncButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LiveSyncButton.FlatAppearance.BorderSize = 0
        Me.LiveSyncButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LiveSyncButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LiveSyncButton.ForeColor = System.Drawing.Color.White
        Me.LiveSyncButton.Image = Global.ImageResources.IconUploadCloudWhite28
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
        'LogoUploadForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(471, 355)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.SyncPanel)
        Me.Controls.Add(Me.SaveGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstoreuploadlogo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upload Logo & Favicon"
        Me.MainTabs.ResumeLayout(False)
        Me.LogoTab.ResumeLayout(False)
        Me.LogoTab.PerformLayout()
        CType(Me.LogoThumbnail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FaviconTab.ResumeLayout(False)
        Me.FaviconTab.PerformLayout()
        CType(Me.FaviconThumbnail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FaviconLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FaviconPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SyncPanel.ResumeLayout(False)
        Me.SyncPanel.PerformLayout()
        CType(Me.SyncSpinner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainTabs As TabControl
    Friend WithEvents LogoTab As TabPage
    Friend WithEvents LogoThumbnail As PictureBox
    Friend WithEvents LogoHintLabel As Label
    Friend WithEvents LogoPlaceholderLabel As Label
    Friend WithEvents SelectLogoButton As Button
    Friend WithEvents LogoPreview As PictureBox
    Friend WithEvents RemoveLogoButton As Button
    Friend WithEvents FaviconTab As TabPage
    Friend WithEvents FaviconThumbnail As PictureBox
    Friend WithEvents FaviconLock As PictureBox
    Friend WithEvents FaviconPlaceholderLabel As Label
    Friend WithEvents FaviconHintLabel As Label
    Friend WithEvents FaviconPreview As PictureBox
    Friend WithEvents SelectFaviconButton As Button
    Friend WithEvents RemoveFaviconButton As Button
    Friend WithEvents SyncPanel As Panel
    Friend WithEvents SyncLabel As Label
    Friend WithEvents SyncSpinner As PictureBox
    Friend WithEvents SaveGroup As GroupBox
    Friend WithEvents LiveSyncButton As Button
    Friend WithEvents DownloadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents UploadWorker As System.ComponentModel.BackgroundWorker
End Class
