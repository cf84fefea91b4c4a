<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SendEmailForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SendEmailForm))
        Me.SendGroup = New System.Windows.Forms.GroupBox()
        Me.SendButton = New System.Windows.Forms.Button()
        Me.MessageGroup = New System.Windows.Forms.GroupBox()
        Me.AttachmentLink = New System.Windows.Forms.LinkLabel()
        Me.MessageRequiredMark = New System.Windows.Forms.Label()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.MessageErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SubjectRequiredMark = New System.Windows.Forms.Label()
        Me.SubjectErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SubjectTextBox = New System.Windows.Forms.TextBox()
        Me.SubjectLabel = New System.Windows.Forms.Label()
        Me.CcErrorIcon = New System.Windows.Forms.PictureBox()
        Me.CcTextBox = New System.Windows.Forms.TextBox()
        Me.CcLabel = New System.Windows.Forms.Label()
        Me.SendToRequiredMark = New System.Windows.Forms.Label()
        Me.SendToErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SendToTextBox = New System.Windows.Forms.TextBox()
        Me.SendToLabel = New System.Windows.Forms.Label()
        Me.CharCountLabel = New System.Windows.Forms.Label()
        Me.MessageTextBox = New System.Windows.Forms.TextBox()
        Me.SendGroup.SuspendLayout()
        Me.MessageGroup.SuspendLayout()
        CType(Me.MessageErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubjectErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SendToErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SendGroup
        '
        Me.SendGroup.Controls.Add(Me.SendButton)
        Me.SendGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SendGroup.Location = New System.Drawing.Point(539, 402)
        Me.SendGroup.Name = "GroupBox4"
        Me.SendGroup.Size = New System.Drawing.Size(93, 62)
        Me.SendGroup.TabIndex = 135
        Me.SendGroup.TabStop = False
        '
        'SendButton
        '
        Me.SendButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SendButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SendButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SendButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SendButton.ForeColor = System.Drawing.Color.White
        Me.SendButton.Image = ImageResources.IconEmail24
        Me.SendButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SendButton.Location = New System.Drawing.Point(7, 17)
        Me.SendButton.Name = "btnsend"
        Me.SendButton.Size = New System.Drawing.Size(80, 35)
        Me.SendButton.TabIndex = 19
        Me.SendButton.Text = "Send"
        Me.SendButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SendButton.UseVisualStyleBackColor = False
        '
        'MessageGroup
        '
        Me.MessageGroup.Controls.Add(Me.AttachmentLink)
        Me.MessageGroup.Controls.Add(Me.MessageRequiredMark)
        Me.MessageGroup.Controls.Add(Me.MessageLabel)
        Me.MessageGroup.Controls.Add(Me.MessageErrorIcon)
        Me.MessageGroup.Controls.Add(Me.SubjectRequiredMark)
        Me.MessageGroup.Controls.Add(Me.SubjectErrorIcon)
        Me.MessageGroup.Controls.Add(Me.SubjectTextBox)
        Me.MessageGroup.Controls.Add(Me.SubjectLabel)
        Me.MessageGroup.Controls.Add(Me.CcErrorIcon)
        Me.MessageGroup.Controls.Add(Me.CcTextBox)
        Me.MessageGroup.Controls.Add(Me.CcLabel)
        Me.MessageGroup.Controls.Add(Me.SendToRequiredMark)
        Me.MessageGroup.Controls.Add(Me.SendToErrorIcon)
        Me.MessageGroup.Controls.Add(Me.SendToTextBox)
        Me.MessageGroup.Controls.Add(Me.SendToLabel)
        Me.MessageGroup.Controls.Add(Me.CharCountLabel)
        Me.MessageGroup.Controls.Add(Me.MessageTextBox)
        Me.MessageGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageGroup.Location = New System.Drawing.Point(12, 12)
        Me.MessageGroup.Name = "GroupBox1"
        Me.MessageGroup.Size = New System.Drawing.Size(620, 384)
        Me.MessageGroup.TabIndex = 134
        Me.MessageGroup.TabStop = False
        Me.MessageGroup.Text = "Message"
        '
        'AttachmentLink
        '
        Me.AttachmentLink.AutoSize = True
        Me.AttachmentLink.Location = New System.Drawing.Point(112, 357)
        Me.AttachmentLink.Name = "LinkAttachment"
        Me.AttachmentLink.Size = New System.Drawing.Size(88, 15)
        Me.AttachmentLink.TabIndex = 166
        Me.AttachmentLink.Text = "AttachmentFile"
        '
        'MessageRequiredMark
        '
        Me.MessageRequiredMark.AutoSize = True
        Me.MessageRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.MessageRequiredMark.Location = New System.Drawing.Point(70, 147)
        Me.MessageRequiredMark.Name = "Label8"
        Me.MessageRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.MessageRequiredMark.TabIndex = 165
        Me.MessageRequiredMark.Text = "*"
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Location = New System.Drawing.Point(20, 150)
        Me.MessageLabel.Name = "Label6"
        Me.MessageLabel.Size = New System.Drawing.Size(53, 15)
        Me.MessageLabel.TabIndex = 163
        Me.MessageLabel.Text = "Message"
        '
        'MessageErrorIcon
        '
        Me.MessageErrorIcon.Image = ImageResources.IconError24
        Me.MessageErrorIcon.Location = New System.Drawing.Point(583, 147)
        Me.MessageErrorIcon.Name = "ErrorMessage"
        Me.MessageErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.MessageErrorIcon.TabIndex = 162
        Me.MessageErrorIcon.TabStop = False
        Me.MessageErrorIcon.Visible = False
        '
        'SubjectRequiredMark
        '
        Me.SubjectRequiredMark.AutoSize = True
        Me.SubjectRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubjectRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.SubjectRequiredMark.Location = New System.Drawing.Point(62, 103)
        Me.SubjectRequiredMark.Name = "Label4"
        Me.SubjectRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.SubjectRequiredMark.TabIndex = 161
        Me.SubjectRequiredMark.Text = "*"
        '
        'SubjectErrorIcon
        '
        Me.SubjectErrorIcon.Image = ImageResources.IconError24
        Me.SubjectErrorIcon.Location = New System.Drawing.Point(583, 102)
        Me.SubjectErrorIcon.Name = "ErrorSubject"
        Me.SubjectErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SubjectErrorIcon.TabIndex = 160
        Me.SubjectErrorIcon.TabStop = False
        Me.SubjectErrorIcon.Visible = False
        '
        'SubjectTextBox
        '
        Me.SubjectTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.SubjectTextBox.Location = New System.Drawing.Point(115, 103)
        Me.SubjectTextBox.MaxLength = 100
        Me.SubjectTextBox.Name = "txtsubject"
        Me.SubjectTextBox.Size = New System.Drawing.Size(462, 23)
        Me.SubjectTextBox.TabIndex = 2
        '
        'SubjectLabel
        '
        Me.SubjectLabel.AutoSize = True
        Me.SubjectLabel.Location = New System.Drawing.Point(20, 106)
        Me.SubjectLabel.Name = "Label5"
        Me.SubjectLabel.Size = New System.Drawing.Size(46, 15)
        Me.SubjectLabel.TabIndex = 159
        Me.SubjectLabel.Text = "Subject"
        '
        'CcErrorIcon
        '
        Me.CcErrorIcon.Image = ImageResources.IconError24
        Me.CcErrorIcon.Location = New System.Drawing.Point(583, 63)
        Me.CcErrorIcon.Name = "ErrorCc"
        Me.CcErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.CcErrorIcon.TabIndex = 156
        Me.CcErrorIcon.TabStop = False
        Me.CcErrorIcon.Visible = False
        '
        'CcTextBox
        '
        Me.CcTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.CcTextBox.Location = New System.Drawing.Point(115, 64)
        Me.CcTextBox.MaxLength = 100
        Me.CcTextBox.Name = "txtcc"
        Me.CcTextBox.Size = New System.Drawing.Size(462, 23)
        Me.CcTextBox.TabIndex = 1
        '
        'CcLabel
        '
        Me.CcLabel.AutoSize = True
        Me.CcLabel.Location = New System.Drawing.Point(20, 67)
        Me.CcLabel.Name = "Label3"
        Me.CcLabel.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel.TabIndex = 155
        Me.CcLabel.Text = "Cc"
        '
        'SendToRequiredMark
        '
        Me.SendToRequiredMark.AutoSize = True
        Me.SendToRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SendToRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.SendToRequiredMark.Location = New System.Drawing.Point(65, 27)
        Me.SendToRequiredMark.Name = "Label15"
        Me.SendToRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.SendToRequiredMark.TabIndex = 153
        Me.SendToRequiredMark.Text = "*"
        '
        'SendToErrorIcon
        '
        Me.SendToErrorIcon.Image = ImageResources.IconError24
        Me.SendToErrorIcon.Location = New System.Drawing.Point(583, 26)
        Me.SendToErrorIcon.Name = "ErrorSendTo"
        Me.SendToErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SendToErrorIcon.TabIndex = 152
        Me.SendToErrorIcon.TabStop = False
        Me.SendToErrorIcon.Visible = False
        '
        'SendToTextBox
        '
        Me.SendToTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.SendToTextBox.Location = New System.Drawing.Point(115, 27)
        Me.SendToTextBox.MaxLength = 50
        Me.SendToTextBox.Name = "txtsendto"
        Me.SendToTextBox.Size = New System.Drawing.Size(462, 23)
        Me.SendToTextBox.TabIndex = 0
        '
        'SendToLabel
        '
        Me.SendToLabel.AutoSize = True
        Me.SendToLabel.Location = New System.Drawing.Point(20, 30)
        Me.SendToLabel.Name = "Label1"
        Me.SendToLabel.Size = New System.Drawing.Size(48, 15)
        Me.SendToLabel.TabIndex = 151
        Me.SendToLabel.Text = "Send To"
        '
        'CharCountLabel
        '
        Me.CharCountLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CharCountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CharCountLabel.ForeColor = System.Drawing.Color.Gray
        Me.CharCountLabel.Location = New System.Drawing.Point(578, 329)
        Me.CharCountLabel.Name = "lblcount"
        Me.CharCountLabel.Size = New System.Drawing.Size(35, 23)
        Me.CharCountLabel.TabIndex = 134
        Me.CharCountLabel.Text = "1000"
        Me.CharCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MessageTextBox
        '
        Me.MessageTextBox.Location = New System.Drawing.Point(115, 147)
        Me.MessageTextBox.MaxLength = 1000
        Me.MessageTextBox.Multiline = True
        Me.MessageTextBox.Name = "txtmsg"
        Me.MessageTextBox.Size = New System.Drawing.Size(462, 201)
        Me.MessageTextBox.TabIndex = 3
        '
        'SendEmailForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(644, 473)
        Me.Controls.Add(Me.SendGroup)
        Me.Controls.Add(Me.MessageGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsendemail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send Email"
        Me.SendGroup.ResumeLayout(False)
        Me.MessageGroup.ResumeLayout(False)
        Me.MessageGroup.PerformLayout()
        CType(Me.MessageErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubjectErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SendToErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SendGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents MessageGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CharCountLabel As System.Windows.Forms.Label
    Friend WithEvents MessageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MessageErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SubjectRequiredMark As System.Windows.Forms.Label
    Friend WithEvents SubjectErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SubjectTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SubjectLabel As System.Windows.Forms.Label
    Friend WithEvents CcErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents CcTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CcLabel As System.Windows.Forms.Label
    Friend WithEvents SendToRequiredMark As System.Windows.Forms.Label
    Friend WithEvents SendToErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SendToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SendToLabel As System.Windows.Forms.Label
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents MessageRequiredMark As System.Windows.Forms.Label
    Friend WithEvents AttachmentLink As System.Windows.Forms.LinkLabel
End Class
