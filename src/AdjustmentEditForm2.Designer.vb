<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdjustmentEditForm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdjustmentEditForm2))
        Me.DetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.TypeMessageLabel = New System.Windows.Forms.Label()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.CreditNoteRadio = New System.Windows.Forms.RadioButton()
        Me.DebitRadio = New System.Windows.Forms.RadioButton()
        Me.SignLabel = New System.Windows.Forms.Label()
        Me.AmountRequiredLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.ErrorAmountPicture = New System.Windows.Forms.PictureBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DetailsGroupBox.SuspendLayout()
        CType(Me.ErrorAmountPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'DetailsGroupBox
        '
        Me.DetailsGroupBox.Controls.Add(Me.DatePicker)
        Me.DetailsGroupBox.Controls.Add(Me.DateLabel)
        Me.DetailsGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.TypeMessageLabel)
        Me.DetailsGroupBox.Controls.Add(Me.TypeLabel)
        Me.DetailsGroupBox.Controls.Add(Me.CreditNoteRadio)
        Me.DetailsGroupBox.Controls.Add(Me.DebitRadio)
        Me.DetailsGroupBox.Controls.Add(Me.SignLabel)
        Me.DetailsGroupBox.Controls.Add(Me.AmountRequiredLabel)
        Me.DetailsGroupBox.Controls.Add(Me.AmountTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.ErrorAmountPicture)
        Me.DetailsGroupBox.Controls.Add(Me.RemarksLabel)
        Me.DetailsGroupBox.Controls.Add(Me.AmountLabel)
        Me.DetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.DetailsGroupBox.Name = "GroupBox3"
        Me.DetailsGroupBox.Size = New System.Drawing.Size(839, 188)
        Me.DetailsGroupBox.TabIndex = 176
        Me.DetailsGroupBox.TabStop = False
        Me.DetailsGroupBox.Text = "Edit Adjustment Entry"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(152, 74)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(243, 23)
        Me.DatePicker.TabIndex = 2
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(22, 80)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 190
        Me.DateLabel.Text = "Date"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(152, 142)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(605, 38)
        Me.RemarksTextBox.TabIndex = 4
        '
        'TypeMessageLabel
        '
        Me.TypeMessageLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TypeMessageLabel.Location = New System.Drawing.Point(149, 50)
        Me.TypeMessageLabel.Name = "lbltypemsg"
        Me.TypeMessageLabel.Size = New System.Drawing.Size(684, 30)
        Me.TypeMessageLabel.TabIndex = 185
        Me.TypeMessageLabel.Text = "Will add a debit of the amount entered to the account. i.e. If 100 is entered the" &
    "n the account will be in debit by 100."
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Location = New System.Drawing.Point(22, 30)
        Me.TypeLabel.Name = "Label1"
        Me.TypeLabel.Size = New System.Drawing.Size(32, 15)
        Me.TypeLabel.TabIndex = 184
        Me.TypeLabel.Text = "Type"
        '
        'CreditNoteRadio
        '
        Me.CreditNoteRadio.AutoSize = True
        Me.CreditNoteRadio.Checked = True
        Me.CreditNoteRadio.Location = New System.Drawing.Point(152, 26)
        Me.CreditNoteRadio.Name = "rbcreditnote"
        Me.CreditNoteRadio.Size = New System.Drawing.Size(76, 19)
        Me.CreditNoteRadio.TabIndex = 0
        Me.CreditNoteRadio.TabStop = True
        Me.CreditNoteRadio.Text = "Credit (+)"
        Me.CreditNoteRadio.UseVisualStyleBackColor = True
        '
        'DebitRadio
        '
        Me.DebitRadio.AutoSize = True
        Me.DebitRadio.Location = New System.Drawing.Point(234, 26)
        Me.DebitRadio.Name = "rbreverse"
        Me.DebitRadio.Size = New System.Drawing.Size(69, 19)
        Me.DebitRadio.TabIndex = 1
        Me.DebitRadio.Text = "Debit (-)"
        Me.DebitRadio.UseVisualStyleBackColor = True
        '
        'SignLabel
        '
        Me.SignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignLabel.ForeColor = System.Drawing.Color.White
        Me.SignLabel.Location = New System.Drawing.Point(152, 108)
        Me.SignLabel.Name = "lblsign1"
        Me.SignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignLabel.TabIndex = 181
        Me.SignLabel.Text = "Rs."
        Me.SignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountRequiredLabel
        '
        Me.AmountRequiredLabel.AutoSize = True
        Me.AmountRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountRequiredLabel.Location = New System.Drawing.Point(69, 108)
        Me.AmountRequiredLabel.Name = "Label19"
        Me.AmountRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountRequiredLabel.TabIndex = 149
        Me.AmountRequiredLabel.Text = "*"
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(181, 108)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountTextBox.TabIndex = 3
        '
        'ErrorAmountPicture
        '
        Me.ErrorAmountPicture.Image = ImageResources.IconError24
        Me.ErrorAmountPicture.Location = New System.Drawing.Point(401, 107)
        Me.ErrorAmountPicture.Name = "ErrorAmt"
        Me.ErrorAmountPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAmountPicture.TabIndex = 132
        Me.ErrorAmountPicture.TabStop = False
        Me.ErrorAmountPicture.Visible = False
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(22, 145)
        Me.RemarksLabel.Name = "Label11"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 4
        Me.RemarksLabel.Text = "Remarks"
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(22, 111)
        Me.AmountLabel.Name = "Label12"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 0
        Me.AmountLabel.Text = "Amount"
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(751, 206)
        Me.ButtonGroupBox.Name = "GroupBox7"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(100, 60)
        Me.ButtonGroupBox.TabIndex = 177
        Me.ButtonGroupBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(8, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(85, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Update"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'frmbankadjedit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(863, 275)
        Me.Controls.Add(Me.DetailsGroupBox)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbankadjedit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Adjustment"
        Me.DetailsGroupBox.ResumeLayout(False)
        Me.DetailsGroupBox.PerformLayout()
        CType(Me.ErrorAmountPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DetailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TypeMessageLabel As System.Windows.Forms.Label
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents CreditNoteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DebitRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SignLabel As System.Windows.Forms.Label
    Friend WithEvents AmountRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ErrorAmountPicture As System.Windows.Forms.PictureBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
End Class
