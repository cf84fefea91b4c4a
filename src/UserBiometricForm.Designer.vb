<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserBiometricForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserBiometricForm))
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CancelTimer = New System.Windows.Forms.Timer(Me.components)
        Me.UploadLink = New System.Windows.Forms.LinkLabel()
        Me.ConnectingLabel = New System.Windows.Forms.Label()
        Me.DoorButton = New System.Windows.Forms.Button()
        Me.DisableButton = New System.Windows.Forms.Button()
        Me.CreateButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.NameCaptionLabel = New System.Windows.Forms.Label()
        Me.IdLabel = New System.Windows.Forms.Label()
        Me.IdCaptionLabel = New System.Windows.Forms.Label()
        Me.ConnectTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ConnectTimerTwo = New System.Windows.Forms.Timer(Me.components)
        Me.CancelTimerTwo = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(1, 2)
        Me.StatusLabel.Name = "lblStatus"
        Me.StatusLabel.Size = New System.Drawing.Size(472, 25)
        Me.StatusLabel.TabIndex = 33
        Me.StatusLabel.Text = "- - -"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusLabel.Visible = False
        '
        'MessageTimer
        '
        Me.MessageTimer.Interval = 5000
        '
        'CancelTimer
        '
        Me.CancelTimer.Interval = 1000
        '
        'UploadLink
        '
        Me.UploadLink.AutoSize = True
        Me.UploadLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.UploadLink.Location = New System.Drawing.Point(92, 160)
        Me.UploadLink.Name = "btnupload1"
        Me.UploadLink.Size = New System.Drawing.Size(280, 19)
        Me.UploadLink.TabIndex = 42
        Me.UploadLink.TabStop = True
        Me.UploadLink.Text = "Upload Fingerprint Template From Database"
        Me.UploadLink.Visible = False
        '
        'ConnectingLabel
        '
        Me.ConnectingLabel.AutoSize = True
        Me.ConnectingLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConnectingLabel.ForeColor = System.Drawing.Color.Gray
        Me.ConnectingLabel.Location = New System.Drawing.Point(142, 86)
        Me.ConnectingLabel.Name = "lblconnecting1"
        Me.ConnectingLabel.Size = New System.Drawing.Size(155, 21)
        Me.ConnectingLabel.TabIndex = 41
        Me.ConnectingLabel.Text = "connecting device . . ."
        Me.ConnectingLabel.Visible = False
        '
        'DoorButton
        '
        Me.DoorButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DoorButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DoorButton.Enabled = False
        Me.DoorButton.FlatAppearance.BorderSize = 0
        Me.DoorButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DoorButton.ForeColor = System.Drawing.Color.White
        Me.DoorButton.Image = ImageResources.IconDoor24
        Me.DoorButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DoorButton.Location = New System.Drawing.Point(254, 103)
        Me.DoorButton.Name = "btndoor"
        Me.DoorButton.Size = New System.Drawing.Size(150, 45)
        Me.DoorButton.TabIndex = 37
        Me.DoorButton.Text = "Unlock Door"
        Me.DoorButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DoorButton.UseVisualStyleBackColor = False
        '
        'DisableButton
        '
        Me.DisableButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DisableButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DisableButton.Enabled = False
        Me.DisableButton.FlatAppearance.BorderSize = 0
        Me.DisableButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DisableButton.ForeColor = System.Drawing.Color.White
        Me.DisableButton.Image = ImageResources.IconUnchecked24
        Me.DisableButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DisableButton.Location = New System.Drawing.Point(254, 51)
        Me.DisableButton.Name = "btndisable"
        Me.DisableButton.Size = New System.Drawing.Size(150, 45)
        Me.DisableButton.TabIndex = 34
        Me.DisableButton.Text = "Disable Biometric"
        Me.DisableButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DisableButton.UseVisualStyleBackColor = False
        '
        'CreateButton
        '
        Me.CreateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CreateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CreateButton.Enabled = False
        Me.CreateButton.FlatAppearance.BorderSize = 0
        Me.CreateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CreateButton.ForeColor = System.Drawing.Color.White
        Me.CreateButton.Image = ImageResources.IconFingerprintScan24
        Me.CreateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CreateButton.Location = New System.Drawing.Point(61, 51)
        Me.CreateButton.Name = "btncreate"
        Me.CreateButton.Size = New System.Drawing.Size(150, 45)
        Me.CreateButton.TabIndex = 33
        Me.CreateButton.Text = "Create Biometric"
        Me.CreateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CreateButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.Red
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DeleteButton.Enabled = False
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.ForeColor = System.Drawing.Color.White
        Me.DeleteButton.Image = ImageResources.IconDeleteBio24
        Me.DeleteButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteButton.Location = New System.Drawing.Point(61, 103)
        Me.DeleteButton.Name = "btndelete"
        Me.DeleteButton.Size = New System.Drawing.Size(150, 45)
        Me.DeleteButton.TabIndex = 35
        Me.DeleteButton.Text = "Delete Biometric"
        Me.DeleteButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.NameLabel.Location = New System.Drawing.Point(356, 15)
        Me.NameLabel.Name = "lblbioname"
        Me.NameLabel.Size = New System.Drawing.Size(22, 15)
        Me.NameLabel.TabIndex = 40
        Me.NameLabel.Text = "---"
        '
        'NameCaptionLabel
        '
        Me.NameCaptionLabel.AutoSize = True
        Me.NameCaptionLabel.Location = New System.Drawing.Point(252, 15)
        Me.NameCaptionLabel.Name = "Label4"
        Me.NameCaptionLabel.Size = New System.Drawing.Size(81, 13)
        Me.NameCaptionLabel.TabIndex = 39
        Me.NameCaptionLabel.Text = "Biometric Name"
        '
        'IdLabel
        '
        Me.IdLabel.AutoSize = True
        Me.IdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.IdLabel.Location = New System.Drawing.Point(143, 15)
        Me.IdLabel.Name = "lblbioid"
        Me.IdLabel.Size = New System.Drawing.Size(22, 15)
        Me.IdLabel.TabIndex = 38
        Me.IdLabel.Text = "---"
        '
        'IdCaptionLabel
        '
        Me.IdCaptionLabel.AutoSize = True
        Me.IdCaptionLabel.Location = New System.Drawing.Point(60, 15)
        Me.IdCaptionLabel.Name = "Label1"
        Me.IdCaptionLabel.Size = New System.Drawing.Size(64, 13)
        Me.IdCaptionLabel.TabIndex = 36
        Me.IdCaptionLabel.Text = "Biometric ID"
        '
        'ConnectTimer
        '
        Me.ConnectTimer.Interval = 500
        '
        'ConnectTimerTwo
        '
        Me.ConnectTimerTwo.Interval = 500
        '
        'CancelTimerTwo
        '
        Me.CancelTimerTwo.Interval = 1000
        '
        'UserBiometricForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(470, 190)
        Me.Controls.Add(Me.UploadLink)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.ConnectingLabel)
        Me.Controls.Add(Me.DoorButton)
        Me.Controls.Add(Me.DisableButton)
        Me.Controls.Add(Me.NameLabel)
        Me.Controls.Add(Me.CreateButton)
        Me.Controls.Add(Me.IdCaptionLabel)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.NameCaptionLabel)
        Me.Controls.Add(Me.IdLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmuserbiometric"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Biometric"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StatusLabel As Label
    Friend WithEvents MessageTimer As Timer
    Friend WithEvents CancelTimer As Timer
    Friend WithEvents NameLabel As Label
    Friend WithEvents NameCaptionLabel As Label
    Friend WithEvents DoorButton As Button
    Friend WithEvents DisableButton As Button
    Friend WithEvents CreateButton As Button
    Friend WithEvents DeleteButton As Button
    Friend WithEvents IdLabel As Label
    Friend WithEvents IdCaptionLabel As Label
    Friend WithEvents ConnectingLabel As Label
    Friend WithEvents ConnectTimer As Timer
    Friend WithEvents UploadLink As LinkLabel
    Friend WithEvents ConnectTimerTwo As Timer
    Friend WithEvents CancelTimerTwo As Timer
End Class
