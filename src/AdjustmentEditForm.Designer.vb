<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdjustmentEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdjustmentEditForm))
        Me.EntryGroupBox = New System.Windows.Forms.GroupBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.TypeMessageLabel = New System.Windows.Forms.Label()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.CreditNoteRadio = New System.Windows.Forms.RadioButton()
        Me.DebitNoteRadio = New System.Windows.Forms.RadioButton()
        Me.CurrencySignLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.ErrorAmtPictureBox = New System.Windows.Forms.PictureBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.EntryGroupBox.SuspendLayout()
        CType(Me.ErrorAmtPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'EntryGroupBox
        '
        Me.EntryGroupBox.Controls.Add(Me.DatePicker)
        Me.EntryGroupBox.Controls.Add(Me.DateLabel)
        Me.EntryGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.EntryGroupBox.Controls.Add(Me.TypeMessageLabel)
        Me.EntryGroupBox.Controls.Add(Me.TypeLabel)
        Me.EntryGroupBox.Controls.Add(Me.CreditNoteRadio)
        Me.EntryGroupBox.Controls.Add(Me.DebitNoteRadio)
        Me.EntryGroupBox.Controls.Add(Me.CurrencySignLabel)
        Me.EntryGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.EntryGroupBox.Controls.Add(Me.AmountTextBox)
        Me.EntryGroupBox.Controls.Add(Me.ErrorAmtPictureBox)
        Me.EntryGroupBox.Controls.Add(Me.RemarksLabel)
        Me.EntryGroupBox.Controls.Add(Me.AmountLabel)
        Me.EntryGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.EntryGroupBox.Name = "GroupBox3"
        Me.EntryGroupBox.Size = New System.Drawing.Size(839, 188)
        Me.EntryGroupBox.TabIndex = 168
        Me.EntryGroupBox.TabStop = False
        Me.EntryGroupBox.Text = "Edit Adjustment Entry"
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
        Me.DateLabel.Location = New System.Drawing.Point(23, 80)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 188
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
        Me.TypeMessageLabel.Text = "Will add a debit of the amount entered to the customer account. i.e. If 100 is ent" & _
    "ered then the account will be in debit by 100."
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Location = New System.Drawing.Point(22, 30)
        Me.TypeLabel.Name = "Label1"
        Me.TypeLabel.Size = New System.Drawing.Size(31, 15)
        Me.TypeLabel.TabIndex = 184
        Me.TypeLabel.Text = "Type"
        '
        'CreditNoteRadio
        '
        Me.CreditNoteRadio.AutoSize = True
        Me.CreditNoteRadio.Location = New System.Drawing.Point(276, 28)
        Me.CreditNoteRadio.Name = "rbcreditnote"
        Me.CreditNoteRadio.Size = New System.Drawing.Size(105, 19)
        Me.CreditNoteRadio.TabIndex = 1
        Me.CreditNoteRadio.Text = "Credit Note (+)"
        Me.CreditNoteRadio.UseVisualStyleBackColor = True
        '
        'DebitNoteRadio
        '
        Me.DebitNoteRadio.AutoSize = True
        Me.DebitNoteRadio.Checked = True
        Me.DebitNoteRadio.Location = New System.Drawing.Point(152, 28)
        Me.DebitNoteRadio.Name = "rbreverse"
        Me.DebitNoteRadio.Size = New System.Drawing.Size(98, 19)
        Me.DebitNoteRadio.TabIndex = 0
        Me.DebitNoteRadio.TabStop = True
        Me.DebitNoteRadio.Text = "Debit Note (-)"
        Me.DebitNoteRadio.UseVisualStyleBackColor = True
        '
        'CurrencySignLabel
        '
        Me.CurrencySignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySignLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencySignLabel.Location = New System.Drawing.Point(152, 108)
        Me.CurrencySignLabel.Name = "lblsign1"
        Me.CurrencySignLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencySignLabel.TabIndex = 181
        Me.CurrencySignLabel.Text = "Rs."
        Me.CurrencySignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(69, 108)
        Me.RequiredMarkLabel.Name = "Label19"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 149
        Me.RequiredMarkLabel.Text = "*"
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(181, 108)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountTextBox.TabIndex = 3
        '
        'ErrorAmtPictureBox
        '
        Me.ErrorAmtPictureBox.Image = ImageResources.IconError24
        Me.ErrorAmtPictureBox.Location = New System.Drawing.Point(401, 106)
        Me.ErrorAmtPictureBox.Name = "ErrorAmt"
        Me.ErrorAmtPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAmtPictureBox.TabIndex = 132
        Me.ErrorAmtPictureBox.TabStop = False
        Me.ErrorAmtPictureBox.Visible = False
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
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(751, 206)
        Me.SaveGroupBox.Name = "GroupBox7"
        Me.SaveGroupBox.Size = New System.Drawing.Size(100, 60)
        Me.SaveGroupBox.TabIndex = 173
        Me.SaveGroupBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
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
        'AdjustmentEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(863, 275)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.EntryGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmemeditadjustment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Customer Adjustment"
        Me.EntryGroupBox.ResumeLayout(False)
        Me.EntryGroupBox.PerformLayout()
        CType(Me.ErrorAmtPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EntryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TypeMessageLabel As System.Windows.Forms.Label
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents CreditNoteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DebitNoteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CurrencySignLabel As System.Windows.Forms.Label
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ErrorAmtPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateLabel As System.Windows.Forms.Label
End Class
