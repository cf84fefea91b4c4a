<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StaffAdjustmentEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StaffAdjustmentEditForm))
        Me.EntryGroupBox = New System.Windows.Forms.GroupBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.TypeMessageLabel = New System.Windows.Forms.Label()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.CreditNoteRadioButton = New System.Windows.Forms.RadioButton()
        Me.DebitNoteRadioButton = New System.Windows.Forms.RadioButton()
        Me.CurrencySignLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountErrorPictureBox = New System.Windows.Forms.PictureBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.EntryGroupBox.SuspendLayout()
        CType(Me.AmountErrorPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'EntryGroupBox
        '
        Me.EntryGroupBox.Controls.Add(Me.DatePicker)
        Me.EntryGroupBox.Controls.Add(Me.DateLabel)
        Me.EntryGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.EntryGroupBox.Controls.Add(Me.TypeMessageLabel)
        Me.EntryGroupBox.Controls.Add(Me.TypeLabel)
        Me.EntryGroupBox.Controls.Add(Me.CreditNoteRadioButton)
        Me.EntryGroupBox.Controls.Add(Me.DebitNoteRadioButton)
        Me.EntryGroupBox.Controls.Add(Me.CurrencySignLabel)
        Me.EntryGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.EntryGroupBox.Controls.Add(Me.AmountTextBox)
        Me.EntryGroupBox.Controls.Add(Me.AmountErrorPictureBox)
        Me.EntryGroupBox.Controls.Add(Me.RemarksLabel)
        Me.EntryGroupBox.Controls.Add(Me.AmountLabel)
        Me.EntryGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryGroupBox.Location = New System.Drawing.Point(12, 11)
        Me.EntryGroupBox.Name = "GroupBox3"
        Me.EntryGroupBox.Size = New System.Drawing.Size(839, 188)
        Me.EntryGroupBox.TabIndex = 176
        Me.EntryGroupBox.TabStop = False
        Me.EntryGroupBox.Text = "Edit Adjustment Entry"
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
        Me.TypeMessageLabel.Location = New System.Drawing.Point(152, 50)
        Me.TypeMessageLabel.Name = "lbltypemsg"
        Me.TypeMessageLabel.Size = New System.Drawing.Size(684, 30)
        Me.TypeMessageLabel.TabIndex = 185
        Me.TypeMessageLabel.Text = "Will add a debit of the amount entered to the account. i.e. If 100 is entered then" &
    " the staff account will be in debit by 100."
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
        'CreditNoteRadioButton
        '
        Me.CreditNoteRadioButton.AutoSize = True
        Me.CreditNoteRadioButton.Location = New System.Drawing.Point(276, 28)
        Me.CreditNoteRadioButton.Name = "rbcreditnote"
        Me.CreditNoteRadioButton.Size = New System.Drawing.Size(105, 19)
        Me.CreditNoteRadioButton.TabIndex = 1
        Me.CreditNoteRadioButton.Text = "Credit Note (+)"
        Me.CreditNoteRadioButton.UseVisualStyleBackColor = True
        '
        'DebitNoteRadioButton
        '
        Me.DebitNoteRadioButton.AutoSize = True
        Me.DebitNoteRadioButton.Checked = True
        Me.DebitNoteRadioButton.Location = New System.Drawing.Point(152, 28)
        Me.DebitNoteRadioButton.Name = "rbreverse"
        Me.DebitNoteRadioButton.Size = New System.Drawing.Size(98, 19)
        Me.DebitNoteRadioButton.TabIndex = 0
        Me.DebitNoteRadioButton.TabStop = True
        Me.DebitNoteRadioButton.Text = "Debit Note (-)"
        Me.DebitNoteRadioButton.UseVisualStyleBackColor = True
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
        'AmountErrorPictureBox
        '
        Me.AmountErrorPictureBox.Image = ImageResources.IconError24
        Me.AmountErrorPictureBox.Location = New System.Drawing.Point(401, 107)
        Me.AmountErrorPictureBox.Name = "ErrorAmt"
        Me.AmountErrorPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorPictureBox.TabIndex = 132
        Me.AmountErrorPictureBox.TabStop = False
        Me.AmountErrorPictureBox.Visible = False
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
        Me.ButtonGroupBox.Location = New System.Drawing.Point(751, 205)
        Me.ButtonGroupBox.Name = "GroupBox7"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(100, 60)
        Me.ButtonGroupBox.TabIndex = 177
        Me.ButtonGroupBox.TabStop = False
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
        Me.DateLabel.TabIndex = 190
        Me.DateLabel.Text = "Date"
        '
        'StaffAdjustmentEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(863, 275)
        Me.Controls.Add(Me.EntryGroupBox)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstaffacadjustedit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Staff Adjustment"
        Me.EntryGroupBox.ResumeLayout(False)
        Me.EntryGroupBox.PerformLayout()
        CType(Me.AmountErrorPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents EntryGroupBox As GroupBox
    Friend WithEvents RemarksTextBox As TextBox
    Friend WithEvents TypeMessageLabel As Label
    Friend WithEvents TypeLabel As Label
    Friend WithEvents CreditNoteRadioButton As RadioButton
    Friend WithEvents DebitNoteRadioButton As RadioButton
    Friend WithEvents CurrencySignLabel As Label
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents AmountErrorPictureBox As PictureBox
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents ButtonGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents DateLabel As Label
End Class
