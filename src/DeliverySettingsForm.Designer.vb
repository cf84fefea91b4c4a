<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeliverySettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeliverySettingsForm))
        Me.PanelSync = New System.Windows.Forms.Panel()
        Me.SyncingLabel = New System.Windows.Forms.Label()
        Me.LoadIndicator = New System.Windows.Forms.PictureBox()
        Me.DeliveryGroup = New System.Windows.Forms.GroupBox()
        Me.LiveSyncButton = New System.Windows.Forms.Button()
        Me.DeliveryTimeTypeBox = New System.Windows.Forms.ComboBox()
        Me.DeliveryValue2Box = New System.Windows.Forms.TextBox()
        Me.DeliveryValue1Box = New System.Windows.Forms.TextBox()
        Me.DeliveryTimeLabel = New System.Windows.Forms.Label()
        Me.Slab1FromCaption = New System.Windows.Forms.Label()
        Me.DeliveryFromLabel = New System.Windows.Forms.Label()
        Me.FeeSlabsLabel = New System.Windows.Forms.Label()
        Me.Slab1FromBox = New System.Windows.Forms.TextBox()
        Me.Slab1ToBox = New System.Windows.Forms.TextBox()
        Me.DeliveryUptoLabel = New System.Windows.Forms.Label()
        Me.Slab1UptoLabel = New System.Windows.Forms.Label()
        Me.Slab1FeeBox = New System.Windows.Forms.TextBox()
        Me.Slab1SpacerLabel = New System.Windows.Forms.Label()
        Me.Slab1FeeLabel = New System.Windows.Forms.Label()
        Me.Slab2FeeLabel = New System.Windows.Forms.Label()
        Me.Slab2FeeBox = New System.Windows.Forms.TextBox()
        Me.Slab2UptoLabel = New System.Windows.Forms.Label()
        Me.Slab2ToBox = New System.Windows.Forms.TextBox()
        Me.Slab2FromBox = New System.Windows.Forms.TextBox()
        Me.Slab2FromLabel = New System.Windows.Forms.Label()
        Me.Slab3FeeLabel = New System.Windows.Forms.Label()
        Me.Slab3FeeBox = New System.Windows.Forms.TextBox()
        Me.Slab3UptoLabel = New System.Windows.Forms.Label()
        Me.Slab3ToBox = New System.Windows.Forms.TextBox()
        Me.Slab3FromBox = New System.Windows.Forms.TextBox()
        Me.Slab3FromLabel = New System.Windows.Forms.Label()
        Me.SyncDownWorker = New System.ComponentModel.BackgroundWorker()
        Me.SyncUpWorker = New System.ComponentModel.BackgroundWorker()
        Me.PanelSync.SuspendLayout()
        CType(Me.LoadIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DeliveryGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelSync
        '
        Me.PanelSync.BackColor = System.Drawing.SystemColors.Info
        Me.PanelSync.Controls.Add(Me.SyncingLabel)
        Me.PanelSync.Controls.Add(Me.LoadIndicator)
        Me.PanelSync.Location = New System.Drawing.Point(12, 294)
        Me.PanelSync.Name = "PanelSync"
        Me.PanelSync.Size = New System.Drawing.Size(165, 44)
        Me.PanelSync.TabIndex = 195
        Me.PanelSync.Visible = False
        '
        'SyncingLabel
        '
        Me.SyncingLabel.AutoSize = True
        Me.SyncingLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SyncingLabel.Location = New System.Drawing.Point(4, 15)
        Me.SyncingLabel.Name = "Label4"
        Me.SyncingLabel.Size = New System.Drawing.Size(127, 15)
        Me.SyncingLabel.TabIndex = 177
        Me.SyncingLabel.Text = "Syncing with server . . ."
        '
        'LoadIndicator
        '
        Me.LoadIndicator.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LoadIndicator.Image = ImageResources.IconLoadingBlue20
        Me.LoadIndicator.Location = New System.Drawing.Point(132, 10)
        Me.LoadIndicator.Name = "ImgLoad"
        Me.LoadIndicator.Size = New System.Drawing.Size(20, 20)
        Me.LoadIndicator.TabIndex = 176
        Me.LoadIndicator.TabStop = False
        '
        'DeliveryGroup
        '
        Me.DeliveryGroup.Controls.Add(Me.LiveSyncButton)
        Me.DeliveryGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DeliveryGroup.Location = New System.Drawing.Point(208, 282)
        Me.DeliveryGroup.Name = "GroupBox7"
        Me.DeliveryGroup.Size = New System.Drawing.Size(126, 60)
        Me.DeliveryGroup.TabIndex = 194
        Me.DeliveryGroup.TabStop = False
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
        'DeliveryTimeTypeBox
        '
        Me.DeliveryTimeTypeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DeliveryTimeTypeBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DeliveryTimeTypeBox.FormattingEnabled = True
        Me.DeliveryTimeTypeBox.Items.AddRange(New Object() {"Hour", "Day"})
        Me.DeliveryTimeTypeBox.Location = New System.Drawing.Point(224, 51)
        Me.DeliveryTimeTypeBox.Name = "cmbdeliverytimetype"
        Me.DeliveryTimeTypeBox.Size = New System.Drawing.Size(90, 23)
        Me.DeliveryTimeTypeBox.TabIndex = 2
        '
        'DeliveryValue2Box
        '
        Me.DeliveryValue2Box.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeliveryValue2Box.Location = New System.Drawing.Point(128, 51)
        Me.DeliveryValue2Box.MaxLength = 2
        Me.DeliveryValue2Box.Name = "txtdeliveryval2"
        Me.DeliveryValue2Box.Size = New System.Drawing.Size(90, 23)
        Me.DeliveryValue2Box.TabIndex = 1
        '
        'DeliveryValue1Box
        '
        Me.DeliveryValue1Box.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeliveryValue1Box.Location = New System.Drawing.Point(32, 51)
        Me.DeliveryValue1Box.MaxLength = 2
        Me.DeliveryValue1Box.Name = "txtdeliveryval1"
        Me.DeliveryValue1Box.Size = New System.Drawing.Size(90, 23)
        Me.DeliveryValue1Box.TabIndex = 0
        '
        'DeliveryTimeLabel
        '
        Me.DeliveryTimeLabel.AutoSize = True
        Me.DeliveryTimeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeliveryTimeLabel.ForeColor = System.Drawing.Color.Gray
        Me.DeliveryTimeLabel.Location = New System.Drawing.Point(12, 9)
        Me.DeliveryTimeLabel.Name = "Label44"
        Me.DeliveryTimeLabel.Size = New System.Drawing.Size(78, 15)
        Me.DeliveryTimeLabel.TabIndex = 323
        Me.DeliveryTimeLabel.Text = "Delivery Time"
        '
        'Slab1FromCaption
        '
        Me.Slab1FromCaption.AutoSize = True
        Me.Slab1FromCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab1FromCaption.Location = New System.Drawing.Point(29, 127)
        Me.Slab1FromCaption.Name = "Label38"
        Me.Slab1FromCaption.Size = New System.Drawing.Size(35, 15)
        Me.Slab1FromCaption.TabIndex = 319
        Me.Slab1FromCaption.Text = "From"
        '
        'DeliveryFromLabel
        '
        Me.DeliveryFromLabel.AutoSize = True
        Me.DeliveryFromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeliveryFromLabel.Location = New System.Drawing.Point(29, 33)
        Me.DeliveryFromLabel.Name = "Label3"
        Me.DeliveryFromLabel.Size = New System.Drawing.Size(35, 15)
        Me.DeliveryFromLabel.TabIndex = 325
        Me.DeliveryFromLabel.Text = "From"
        '
        'FeeSlabsLabel
        '
        Me.FeeSlabsLabel.AutoSize = True
        Me.FeeSlabsLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FeeSlabsLabel.ForeColor = System.Drawing.Color.Gray
        Me.FeeSlabsLabel.Location = New System.Drawing.Point(12, 101)
        Me.FeeSlabsLabel.Name = "Label5"
        Me.FeeSlabsLabel.Size = New System.Drawing.Size(244, 15)
        Me.FeeSlabsLabel.TabIndex = 326
        Me.FeeSlabsLabel.Text = "Delivery Fee Slabs (in relation with cart value)"
        '
        'Slab1FromBox
        '
        Me.Slab1FromBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab1FromBox.Location = New System.Drawing.Point(32, 145)
        Me.Slab1FromBox.MaxLength = 10
        Me.Slab1FromBox.Name = "txtslab1from"
        Me.Slab1FromBox.Size = New System.Drawing.Size(90, 23)
        Me.Slab1FromBox.TabIndex = 3
        '
        'Slab1ToBox
        '
        Me.Slab1ToBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab1ToBox.Location = New System.Drawing.Point(128, 145)
        Me.Slab1ToBox.MaxLength = 10
        Me.Slab1ToBox.Name = "txtslab1to"
        Me.Slab1ToBox.Size = New System.Drawing.Size(90, 23)
        Me.Slab1ToBox.TabIndex = 4
        '
        'DeliveryUptoLabel
        '
        Me.DeliveryUptoLabel.AutoSize = True
        Me.DeliveryUptoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeliveryUptoLabel.Location = New System.Drawing.Point(125, 33)
        Me.DeliveryUptoLabel.Name = "Label7"
        Me.DeliveryUptoLabel.Size = New System.Drawing.Size(33, 15)
        Me.DeliveryUptoLabel.TabIndex = 330
        Me.DeliveryUptoLabel.Text = "Upto"
        '
        'Slab1UptoLabel
        '
        Me.Slab1UptoLabel.AutoSize = True
        Me.Slab1UptoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab1UptoLabel.Location = New System.Drawing.Point(125, 127)
        Me.Slab1UptoLabel.Name = "Label6"
        Me.Slab1UptoLabel.Size = New System.Drawing.Size(33, 15)
        Me.Slab1UptoLabel.TabIndex = 331
        Me.Slab1UptoLabel.Text = "Upto"
        '
        'Slab1FeeBox
        '
        Me.Slab1FeeBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab1FeeBox.Location = New System.Drawing.Point(224, 145)
        Me.Slab1FeeBox.MaxLength = 10
        Me.Slab1FeeBox.Name = "txtslab1fee"
        Me.Slab1FeeBox.Size = New System.Drawing.Size(90, 23)
        Me.Slab1FeeBox.TabIndex = 5
        '
        'Slab1SpacerLabel
        '
        Me.Slab1SpacerLabel.AutoSize = True
        Me.Slab1SpacerLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab1SpacerLabel.Location = New System.Drawing.Point(241, 127)
        Me.Slab1SpacerLabel.Name = "Label8"
        Me.Slab1SpacerLabel.Size = New System.Drawing.Size(0, 15)
        Me.Slab1SpacerLabel.TabIndex = 333
        '
        'Slab1FeeLabel
        '
        Me.Slab1FeeLabel.AutoSize = True
        Me.Slab1FeeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab1FeeLabel.Location = New System.Drawing.Point(221, 127)
        Me.Slab1FeeLabel.Name = "Label9"
        Me.Slab1FeeLabel.Size = New System.Drawing.Size(25, 15)
        Me.Slab1FeeLabel.TabIndex = 334
        Me.Slab1FeeLabel.Text = "Fee"
        '
        'Slab2FeeLabel
        '
        Me.Slab2FeeLabel.AutoSize = True
        Me.Slab2FeeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab2FeeLabel.Location = New System.Drawing.Point(221, 176)
        Me.Slab2FeeLabel.Name = "Label10"
        Me.Slab2FeeLabel.Size = New System.Drawing.Size(25, 15)
        Me.Slab2FeeLabel.TabIndex = 340
        Me.Slab2FeeLabel.Text = "Fee"
        '
        'Slab2FeeBox
        '
        Me.Slab2FeeBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab2FeeBox.Location = New System.Drawing.Point(224, 194)
        Me.Slab2FeeBox.MaxLength = 10
        Me.Slab2FeeBox.Name = "txtslab2fee"
        Me.Slab2FeeBox.Size = New System.Drawing.Size(90, 23)
        Me.Slab2FeeBox.TabIndex = 7
        '
        'Slab2UptoLabel
        '
        Me.Slab2UptoLabel.AutoSize = True
        Me.Slab2UptoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab2UptoLabel.Location = New System.Drawing.Point(125, 176)
        Me.Slab2UptoLabel.Name = "Label11"
        Me.Slab2UptoLabel.Size = New System.Drawing.Size(33, 15)
        Me.Slab2UptoLabel.TabIndex = 338
        Me.Slab2UptoLabel.Text = "Upto"
        '
        'Slab2ToBox
        '
        Me.Slab2ToBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab2ToBox.Location = New System.Drawing.Point(128, 194)
        Me.Slab2ToBox.MaxLength = 10
        Me.Slab2ToBox.Name = "txtslab2to"
        Me.Slab2ToBox.Size = New System.Drawing.Size(90, 23)
        Me.Slab2ToBox.TabIndex = 6
        '
        'Slab2FromBox
        '
        Me.Slab2FromBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab2FromBox.Location = New System.Drawing.Point(32, 194)
        Me.Slab2FromBox.MaxLength = 10
        Me.Slab2FromBox.Name = "txtslab2from"
        Me.Slab2FromBox.ReadOnly = True
        Me.Slab2FromBox.Size = New System.Drawing.Size(90, 23)
        Me.Slab2FromBox.TabIndex = 336
        Me.Slab2FromBox.TabStop = False
        '
        'Slab2FromLabel
        '
        Me.Slab2FromLabel.AutoSize = True
        Me.Slab2FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab2FromLabel.Location = New System.Drawing.Point(29, 176)
        Me.Slab2FromLabel.Name = "Label12"
        Me.Slab2FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.Slab2FromLabel.TabIndex = 335
        Me.Slab2FromLabel.Text = "From"
        '
        'Slab3FeeLabel
        '
        Me.Slab3FeeLabel.AutoSize = True
        Me.Slab3FeeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab3FeeLabel.Location = New System.Drawing.Point(221, 225)
        Me.Slab3FeeLabel.Name = "Label13"
        Me.Slab3FeeLabel.Size = New System.Drawing.Size(25, 15)
        Me.Slab3FeeLabel.TabIndex = 346
        Me.Slab3FeeLabel.Text = "Fee"
        '
        'Slab3FeeBox
        '
        Me.Slab3FeeBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab3FeeBox.Location = New System.Drawing.Point(224, 243)
        Me.Slab3FeeBox.MaxLength = 10
        Me.Slab3FeeBox.Name = "txtslab3fee"
        Me.Slab3FeeBox.Size = New System.Drawing.Size(90, 23)
        Me.Slab3FeeBox.TabIndex = 9
        '
        'Slab3UptoLabel
        '
        Me.Slab3UptoLabel.AutoSize = True
        Me.Slab3UptoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab3UptoLabel.Location = New System.Drawing.Point(125, 225)
        Me.Slab3UptoLabel.Name = "Label14"
        Me.Slab3UptoLabel.Size = New System.Drawing.Size(33, 15)
        Me.Slab3UptoLabel.TabIndex = 344
        Me.Slab3UptoLabel.Text = "Upto"
        '
        'Slab3ToBox
        '
        Me.Slab3ToBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab3ToBox.Location = New System.Drawing.Point(128, 243)
        Me.Slab3ToBox.MaxLength = 10
        Me.Slab3ToBox.Name = "txtslab3to"
        Me.Slab3ToBox.Size = New System.Drawing.Size(90, 23)
        Me.Slab3ToBox.TabIndex = 8
        '
        'Slab3FromBox
        '
        Me.Slab3FromBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab3FromBox.Location = New System.Drawing.Point(32, 243)
        Me.Slab3FromBox.MaxLength = 10
        Me.Slab3FromBox.Name = "txtslab3from"
        Me.Slab3FromBox.ReadOnly = True
        Me.Slab3FromBox.Size = New System.Drawing.Size(90, 23)
        Me.Slab3FromBox.TabIndex = 342
        Me.Slab3FromBox.TabStop = False
        '
        'Slab3FromLabel
        '
        Me.Slab3FromLabel.AutoSize = True
        Me.Slab3FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slab3FromLabel.Location = New System.Drawing.Point(29, 225)
        Me.Slab3FromLabel.Name = "Label15"
        Me.Slab3FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.Slab3FromLabel.TabIndex = 341
        Me.Slab3FromLabel.Text = "From"
        '
        'SyncDownWorker
        '
        Me.SyncDownWorker.WorkerSupportsCancellation = True
        '
        'SyncUpWorker
        '
        Me.SyncUpWorker.WorkerSupportsCancellation = True
        '
        'DeliverySettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(346, 350)
        Me.Controls.Add(Me.Slab3FeeLabel)
        Me.Controls.Add(Me.Slab3FeeBox)
        Me.Controls.Add(Me.Slab3UptoLabel)
        Me.Controls.Add(Me.Slab3ToBox)
        Me.Controls.Add(Me.Slab3FromBox)
        Me.Controls.Add(Me.Slab3FromLabel)
        Me.Controls.Add(Me.Slab2FeeLabel)
        Me.Controls.Add(Me.Slab2FeeBox)
        Me.Controls.Add(Me.Slab2UptoLabel)
        Me.Controls.Add(Me.Slab2ToBox)
        Me.Controls.Add(Me.Slab2FromBox)
        Me.Controls.Add(Me.Slab2FromLabel)
        Me.Controls.Add(Me.Slab1FeeLabel)
        Me.Controls.Add(Me.Slab1SpacerLabel)
        Me.Controls.Add(Me.Slab1FeeBox)
        Me.Controls.Add(Me.Slab1UptoLabel)
        Me.Controls.Add(Me.DeliveryUptoLabel)
        Me.Controls.Add(Me.Slab1ToBox)
        Me.Controls.Add(Me.Slab1FromBox)
        Me.Controls.Add(Me.FeeSlabsLabel)
        Me.Controls.Add(Me.DeliveryFromLabel)
        Me.Controls.Add(Me.DeliveryTimeTypeBox)
        Me.Controls.Add(Me.DeliveryValue2Box)
        Me.Controls.Add(Me.DeliveryValue1Box)
        Me.Controls.Add(Me.DeliveryTimeLabel)
        Me.Controls.Add(Me.Slab1FromCaption)
        Me.Controls.Add(Me.PanelSync)
        Me.Controls.Add(Me.DeliveryGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstorelivedeliveryconfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delivery Settings"
        Me.PanelSync.ResumeLayout(False)
        Me.PanelSync.PerformLayout()
        CType(Me.LoadIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DeliveryGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelSync As System.Windows.Forms.Panel
    Friend WithEvents SyncingLabel As System.Windows.Forms.Label
    Friend WithEvents LoadIndicator As System.Windows.Forms.PictureBox
    Friend WithEvents DeliveryGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LiveSyncButton As System.Windows.Forms.Button
    Friend WithEvents DeliveryTimeTypeBox As System.Windows.Forms.ComboBox
    Friend WithEvents DeliveryValue2Box As System.Windows.Forms.TextBox
    Friend WithEvents DeliveryValue1Box As System.Windows.Forms.TextBox
    Friend WithEvents DeliveryTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Slab1FromCaption As System.Windows.Forms.Label
    Friend WithEvents DeliveryFromLabel As System.Windows.Forms.Label
    Friend WithEvents FeeSlabsLabel As System.Windows.Forms.Label
    Friend WithEvents Slab1FromBox As System.Windows.Forms.TextBox
    Friend WithEvents Slab1ToBox As System.Windows.Forms.TextBox
    Friend WithEvents DeliveryUptoLabel As System.Windows.Forms.Label
    Friend WithEvents Slab1UptoLabel As System.Windows.Forms.Label
    Friend WithEvents Slab1FeeBox As System.Windows.Forms.TextBox
    Friend WithEvents Slab1SpacerLabel As System.Windows.Forms.Label
    Friend WithEvents Slab1FeeLabel As System.Windows.Forms.Label
    Friend WithEvents Slab2FeeLabel As System.Windows.Forms.Label
    Friend WithEvents Slab2FeeBox As System.Windows.Forms.TextBox
    Friend WithEvents Slab2UptoLabel As System.Windows.Forms.Label
    Friend WithEvents Slab2ToBox As System.Windows.Forms.TextBox
    Friend WithEvents Slab2FromBox As System.Windows.Forms.TextBox
    Friend WithEvents Slab2FromLabel As System.Windows.Forms.Label
    Friend WithEvents Slab3FeeLabel As System.Windows.Forms.Label
    Friend WithEvents Slab3FeeBox As System.Windows.Forms.TextBox
    Friend WithEvents Slab3UptoLabel As System.Windows.Forms.Label
    Friend WithEvents Slab3ToBox As System.Windows.Forms.TextBox
    Friend WithEvents Slab3FromBox As System.Windows.Forms.TextBox
    Friend WithEvents Slab3FromLabel As System.Windows.Forms.Label
    Friend WithEvents SyncDownWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SyncUpWorker As System.ComponentModel.BackgroundWorker
End Class
