<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeedbackForm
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FeedbackForm))
		Me.TitleLabel = New System.Windows.Forms.Label()
		Me.FeedbackTextBox = New System.Windows.Forms.TextBox()
		Me.ContactCheckBox = New System.Windows.Forms.CheckBox()
		Me.MobileTextBox = New System.Windows.Forms.TextBox()
		Me.NoteLabel = New System.Windows.Forms.Label()
		Me.FeedbackHintLabel = New System.Windows.Forms.Label()
		Me.MobileHintLabel = New System.Windows.Forms.Label()
		Me.SendButton = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'TitleLabel
		'
		Me.TitleLabel.AutoSize = True
		Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
		Me.TitleLabel.Location = New System.Drawing.Point(8, 11)
		Me.TitleLabel.Name = "Label1"
		Me.TitleLabel.Size = New System.Drawing.Size(458, 20)
		Me.TitleLabel.TabIndex = 0
		Me.TitleLabel.Text = "Thanks for your feedback. What is your opinion about this program?"
		'
		'FeedbackTextBox
		'
		Me.FeedbackTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FeedbackTextBox.Location = New System.Drawing.Point(12, 36)
		Me.FeedbackTextBox.MaxLength = 1000
		Me.FeedbackTextBox.Multiline = True
		Me.FeedbackTextBox.Name = "txtfeedback"
		Me.FeedbackTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.FeedbackTextBox.Size = New System.Drawing.Size(578, 181)
		Me.FeedbackTextBox.TabIndex = 0
		'
		'ContactCheckBox
		'
		Me.ContactCheckBox.AutoSize = True
		Me.ContactCheckBox.Checked = True
		Me.ContactCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
		Me.ContactCheckBox.Enabled = False
		Me.ContactCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ContactCheckBox.Location = New System.Drawing.Point(12, 224)
		Me.ContactCheckBox.Name = "chkmobile"
		Me.ContactCheckBox.Size = New System.Drawing.Size(236, 21)
		Me.ContactCheckBox.TabIndex = 1
		Me.ContactCheckBox.Text = "Can contact me about this feedback"
		Me.ContactCheckBox.UseVisualStyleBackColor = True
		'
		'MobileTextBox
		'
		Me.MobileTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MobileTextBox.Location = New System.Drawing.Point(388, 224)
		Me.MobileTextBox.MaxLength = 10
		Me.MobileTextBox.Name = "txtmobile"
		Me.MobileTextBox.Size = New System.Drawing.Size(202, 23)
		Me.MobileTextBox.TabIndex = 2
		'
		'NoteLabel
		'
		Me.NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NoteLabel.Location = New System.Drawing.Point(9, 258)
		Me.NoteLabel.Name = "Label2"
		Me.NoteLabel.Size = New System.Drawing.Size(585, 37)
		Me.NoteLabel.TabIndex = 4
		Me.NoteLabel.Text = "Thank you for taking the time to send us feedback. We may not be able to repond t" & _
			"o each piece of feedback, but we will make sure it is reviewed."
		'
		'FeedbackHintLabel
		'
		Me.FeedbackHintLabel.AutoSize = True
		Me.FeedbackHintLabel.BackColor = System.Drawing.Color.White
		Me.FeedbackHintLabel.ForeColor = System.Drawing.Color.Gray
		Me.FeedbackHintLabel.Location = New System.Drawing.Point(19, 40)
		Me.FeedbackHintLabel.Name = "lblfeedback"
		Me.FeedbackHintLabel.Size = New System.Drawing.Size(392, 13)
		Me.FeedbackHintLabel.TabIndex = 6
		Me.FeedbackHintLabel.Text = "Tell us about your opinion, suggestion or any other information you wish to convey"
		'
		'MobileHintLabel
		'
		Me.MobileHintLabel.AutoSize = True
		Me.MobileHintLabel.BackColor = System.Drawing.Color.White
		Me.MobileHintLabel.ForeColor = System.Drawing.Color.Gray
		Me.MobileHintLabel.Location = New System.Drawing.Point(394, 229)
		Me.MobileHintLabel.Name = "lblmobile"
		Me.MobileHintLabel.Size = New System.Drawing.Size(78, 13)
		Me.MobileHintLabel.TabIndex = 7
		Me.MobileHintLabel.Text = "Mobile Number"
		'
		'SendButton
		'
		Me.SendButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
		Me.SendButton.Cursor = System.Windows.Forms.Cursors.Hand
		Me.SendButton.FlatAppearance.BorderSize = 0
		Me.SendButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.SendButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
		Me.SendButton.ForeColor = System.Drawing.Color.White
		Me.SendButton.Image = ImageResources.IconUploadCloud24
		Me.SendButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.SendButton.Location = New System.Drawing.Point(510, 308)
		Me.SendButton.Name = "btnsend"
		Me.SendButton.Size = New System.Drawing.Size(80, 35)
		Me.SendButton.TabIndex = 3
		Me.SendButton.Text = "Send"
		Me.SendButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.SendButton.UseVisualStyleBackColor = False
		'
		'FeedbackForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.WhiteSmoke
		Me.ClientSize = New System.Drawing.Size(601, 353)
		Me.Controls.Add(Me.MobileHintLabel)
		Me.Controls.Add(Me.FeedbackHintLabel)
		Me.Controls.Add(Me.SendButton)
		Me.Controls.Add(Me.NoteLabel)
		Me.Controls.Add(Me.MobileTextBox)
		Me.Controls.Add(Me.ContactCheckBox)
		Me.Controls.Add(Me.FeedbackTextBox)
		Me.Controls.Add(Me.TitleLabel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmfeedback"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Feedback"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents TitleLabel As System.Windows.Forms.Label
	Friend WithEvents FeedbackTextBox As System.Windows.Forms.TextBox
	Friend WithEvents ContactCheckBox As System.Windows.Forms.CheckBox
	Friend WithEvents MobileTextBox As System.Windows.Forms.TextBox
	Friend WithEvents NoteLabel As System.Windows.Forms.Label
	Friend WithEvents SendButton As System.Windows.Forms.Button
	Friend WithEvents FeedbackHintLabel As System.Windows.Forms.Label
	Friend WithEvents MobileHintLabel As System.Windows.Forms.Label
End Class
