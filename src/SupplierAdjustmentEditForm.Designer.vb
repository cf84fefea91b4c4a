<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SupplierAdjustmentEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SupplierAdjustmentEditForm))
        Me.EntryGroup = New System.Windows.Forms.GroupBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.RemarksBox = New System.Windows.Forms.TextBox()
        Me.TypeMessageLabel = New System.Windows.Forms.Label()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.CreditNoteRadio = New System.Windows.Forms.RadioButton()
        Me.DebitNoteRadio = New System.Windows.Forms.RadioButton()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ButtonGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.EntryGroup.SuspendLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.EntryGroup.Controls.Add(Me.DatePicker)
        Me.EntryGroup.Controls.Add(Me.DateLabel)
        Me.EntryGroup.Controls.Add(Me.RemarksBox)
        Me.EntryGroup.Controls.Add(Me.TypeMessageLabel)
        Me.EntryGroup.Controls.Add(Me.TypeLabel)
        Me.EntryGroup.Controls.Add(Me.CreditNoteRadio)
        Me.EntryGroup.Controls.Add(Me.DebitNoteRadio)
        Me.EntryGroup.Controls.Add(Me.CurrencyLabel)
        Me.EntryGroup.Controls.Add(Me.RequiredMarkLabel)
        Me.EntryGroup.Controls.Add(Me.AmountBox)
        Me.EntryGroup.Controls.Add(Me.AmountErrorIcon)
        Me.EntryGroup.Controls.Add(Me.RemarksLabel)
        Me.EntryGroup.Controls.Add(Me.AmountLabel)
        Me.EntryGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryGroup.Location = New System.Drawing.Point(12, 12)
        Me.EntryGroup.Name = "GroupBox3"
        Me.EntryGroup.Size = New System.Drawing.Size(839, 188)
        Me.EntryGroup.TabIndex = 174
        Me.EntryGroup.TabStop = False
        Me.EntryGroup.Text = "Edit Adjustment Entry"
        '
        'dtpdate
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(152, 74)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(243, 23)
        Me.DatePicker.TabIndex = 2
        '
        'Label2
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(22, 80)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 190
        Me.DateLabel.Text = "Date"
        '
        'txtremarks
        '
        Me.RemarksBox.Location = New System.Drawing.Point(152, 142)
        Me.RemarksBox.MaxLength = 200
        Me.RemarksBox.Multiline = True
        Me.RemarksBox.Name = "txtremarks"
        Me.RemarksBox.Size = New System.Drawing.Size(605, 38)
        Me.RemarksBox.TabIndex = 4
        '
        'lbltypemsg
        '
        Me.TypeMessageLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TypeMessageLabel.Location = New System.Drawing.Point(149, 50)
        Me.TypeMessageLabel.Name = "lbltypemsg"
        Me.TypeMessageLabel.Size = New System.Drawing.Size(684, 30)
        Me.TypeMessageLabel.TabIndex = 185
        Me.TypeMessageLabel.Text = "Will add a debit of the amount entered to the account. i.e. If 100 is entered then" &
    " the supplier account will be in debit by 100."
        '
        'Label1
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Location = New System.Drawing.Point(22, 30)
        Me.TypeLabel.Name = "Label1"
        Me.TypeLabel.Size = New System.Drawing.Size(32, 15)
        Me.TypeLabel.TabIndex = 184
        Me.TypeLabel.Text = "Type"
        '
        'rbcreditnote
        '
        Me.CreditNoteRadio.AutoSize = True
        Me.CreditNoteRadio.Location = New System.Drawing.Point(276, 28)
        Me.CreditNoteRadio.Name = "rbcreditnote"
        Me.CreditNoteRadio.Size = New System.Drawing.Size(102, 19)
        Me.CreditNoteRadio.TabIndex = 1
        Me.CreditNoteRadio.Text = "Credit Note (-)"
        Me.CreditNoteRadio.UseVisualStyleBackColor = True
        '
        'rbreverse
        '
        Me.DebitNoteRadio.AutoSize = True
        Me.DebitNoteRadio.Checked = True
        Me.DebitNoteRadio.Location = New System.Drawing.Point(152, 28)
        Me.DebitNoteRadio.Name = "rbreverse"
        Me.DebitNoteRadio.Size = New System.Drawing.Size(101, 19)
        Me.DebitNoteRadio.TabIndex = 0
        Me.DebitNoteRadio.TabStop = True
        Me.DebitNoteRadio.Text = "Debit Note (+)"
        Me.DebitNoteRadio.UseVisualStyleBackColor = True
        '
        'lblsign1
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(152, 108)
        Me.CurrencyLabel.Name = "lblsign1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 181
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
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
        'txtamt
        '
        Me.AmountBox.Location = New System.Drawing.Point(181, 108)
        Me.AmountBox.MaxLength = 10
        Me.AmountBox.Name = "txtamt"
        Me.AmountBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountBox.TabIndex = 3
        '
        'ErrorAmt
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(401, 107)
        Me.AmountErrorIcon.Name = "ErrorAmt"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 132
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'Label11
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(22, 145)
        Me.RemarksLabel.Name = "Label11"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 4
        Me.RemarksLabel.Text = "Remarks"
        '
        'Label12
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(22, 111)
        Me.AmountLabel.Name = "Label12"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 0
        Me.AmountLabel.Text = "Amount"
        '
        'GroupBox7
        '
        Me.ButtonGroup.Controls.Add(Me.SaveButton)
        Me.ButtonGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroup.Location = New System.Drawing.Point(751, 206)
        Me.ButtonGroup.Name = "GroupBox7"
        Me.ButtonGroup.Size = New System.Drawing.Size(100, 60)
        Me.ButtonGroup.TabIndex = 175
        Me.ButtonGroup.TabStop = False
        '
        'btnsave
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
        'frmsuppacadjustedit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(863, 275)
        Me.Controls.Add(Me.EntryGroup)
        Me.Controls.Add(Me.ButtonGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsuppacadjustedit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Supplier Adjustment"
        Me.EntryGroup.ResumeLayout(False)
        Me.EntryGroup.PerformLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents EntryGroup As GroupBox
    Friend WithEvents RemarksBox As TextBox
    Friend WithEvents TypeMessageLabel As Label
    Friend WithEvents TypeLabel As Label
    Friend WithEvents CreditNoteRadio As RadioButton
    Friend WithEvents DebitNoteRadio As RadioButton
    Friend WithEvents CurrencyLabel As Label
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents AmountBox As TextBox
    Friend WithEvents AmountErrorIcon As PictureBox
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents ButtonGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents DateLabel As Label
End Class
