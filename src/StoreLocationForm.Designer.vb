<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StoreLocationForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StoreLocationForm))
        Me.SyncPanel = New System.Windows.Forms.Panel()
        Me.SyncLabel = New System.Windows.Forms.Label()
        Me.LoadImage = New System.Windows.Forms.PictureBox()
        Me.StoreGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.LatLngTextBox = New System.Windows.Forms.TextBox()
        Me.LocationLabel = New System.Windows.Forms.Label()
        Me.EmbedTextBox = New System.Windows.Forms.TextBox()
        Me.EmbedLabel = New System.Windows.Forms.Label()
        Me.DownloadWorker = New System.ComponentModel.BackgroundWorker()
        Me.UploadWorker = New System.ComponentModel.BackgroundWorker()
        Me.SyncPanel.SuspendLayout()
        CType(Me.LoadImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StoreGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'SyncPanel
        '
        Me.SyncPanel.BackColor = System.Drawing.SystemColors.Info
        Me.SyncPanel.Controls.Add(Me.SyncLabel)
        Me.SyncPanel.Controls.Add(Me.LoadImage)
        Me.SyncPanel.Location = New System.Drawing.Point(15, 130)
        Me.SyncPanel.Name = "PanelSync"
        Me.SyncPanel.Size = New System.Drawing.Size(165, 44)
        Me.SyncPanel.TabIndex = 189
        Me.SyncPanel.Visible = False
        '
        'SyncLabel
        '
        Me.SyncLabel.AutoSize = True
        Me.SyncLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SyncLabel.Location = New System.Drawing.Point(4, 15)
        Me.SyncLabel.Name = "Label4"
        Me.SyncLabel.Size = New System.Drawing.Size(127, 15)
        Me.SyncLabel.TabIndex = 177
        Me.SyncLabel.Text = "Syncing with server . . ."
        '
        'LoadImage
        '
        Me.LoadImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LoadImage.Image = Global.ImageResources.IconLoadingBlue20
        Me.LoadImage.Location = New System.Drawing.Point(132, 10)
        Me.LoadImage.Name = "ImgLoad"
        Me.LoadImage.Size = New System.Drawing.Size(20, 20)
        Me.LoadImage.TabIndex = 176
        Me.LoadImage.TabStop = False
        '
        'StoreGroup
        '
        Me.StoreGroup.Controls.Add(Me.SaveButton)
        Me.StoreGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StoreGroup.Location = New System.Drawing.Point(236, 118)
        Me.StoreGroup.Name = "GroupBox7"
        Me.StoreGroup.Size = New System.Drawing.Size(126, 60)
        Me.StoreGroup.TabIndex = 188
        Me.StoreGroup.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = Global.ImageResources.IconUploadCloudWhite28
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(112, 35)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Live Sync"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'LatLngTextBox
        '
        Me.LatLngTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatLngTextBox.Location = New System.Drawing.Point(15, 76)
        Me.LatLngTextBox.MaxLength = 75
        Me.LatLngTextBox.Name = "txtlat"
        Me.LatLngTextBox.Size = New System.Drawing.Size(347, 23)
        Me.LatLngTextBox.TabIndex = 1
        '
        'LocationLabel
        '
        Me.LocationLabel.AutoSize = True
        Me.LocationLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationLabel.Location = New System.Drawing.Point(12, 58)
        Me.LocationLabel.Name = "Label2"
        Me.LocationLabel.Size = New System.Drawing.Size(197, 15)
        Me.LocationLabel.TabIndex = 186
        Me.LocationLabel.Text = "Store Location (Latitude, Longitude)"
        '
        'EmbedTextBox
        '
        Me.EmbedTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmbedTextBox.Location = New System.Drawing.Point(15, 27)
        Me.EmbedTextBox.MaxLength = 1000
        Me.EmbedTextBox.Name = "txtembedmap"
        Me.EmbedTextBox.Size = New System.Drawing.Size(347, 23)
        Me.EmbedTextBox.TabIndex = 0
        '
        'EmbedLabel
        '
        Me.EmbedLabel.AutoSize = True
        Me.EmbedLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmbedLabel.Location = New System.Drawing.Point(12, 9)
        Me.EmbedLabel.Name = "Label1"
        Me.EmbedLabel.Size = New System.Drawing.Size(132, 15)
        Me.EmbedLabel.TabIndex = 184
        Me.EmbedLabel.Text = "Embedded Google Map"
        '
        'DownloadWorker
        '
        Me.DownloadWorker.WorkerSupportsCancellation = True
        '
        'UploadWorker
        '
        Me.UploadWorker.WorkerSupportsCancellation = True
        '
        'StoreLocationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(376, 188)
        Me.Controls.Add(Me.SyncPanel)
        Me.Controls.Add(Me.StoreGroup)
        Me.Controls.Add(Me.LatLngTextBox)
        Me.Controls.Add(Me.LocationLabel)
        Me.Controls.Add(Me.EmbedTextBox)
        Me.Controls.Add(Me.EmbedLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstorelocationconfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Store Map Locator"
        Me.SyncPanel.ResumeLayout(False)
        Me.SyncPanel.PerformLayout()
        CType(Me.LoadImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StoreGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SyncPanel As System.Windows.Forms.Panel
    Friend WithEvents SyncLabel As System.Windows.Forms.Label
    Friend WithEvents LoadImage As System.Windows.Forms.PictureBox
    Friend WithEvents StoreGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents LatLngTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LocationLabel As System.Windows.Forms.Label
    Friend WithEvents EmbedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmbedLabel As System.Windows.Forms.Label
    Friend WithEvents DownloadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents UploadWorker As System.ComponentModel.BackgroundWorker
End Class
