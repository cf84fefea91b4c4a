<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DrawingInterestForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DrawingInterestForm))
        Me.DateLabel = New System.Windows.Forms.Label
        Me.DatePicker = New System.Windows.Forms.DateTimePicker
        Me.CurrencyLabel = New System.Windows.Forms.Label
        Me.AmountTextBox = New System.Windows.Forms.TextBox
        Me.AmountLabel = New System.Windows.Forms.Label
        Me.RemarksTextBox = New System.Windows.Forms.TextBox
        Me.RemarksLabel = New System.Windows.Forms.Label
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox
        Me.DrawingDetailsGroupBox = New System.Windows.Forms.GroupBox
        Me.RequiredMarkLabel = New System.Windows.Forms.Label
        Me.SaveButton = New System.Windows.Forms.Button
        Me.ErrorAmountPictureBox = New System.Windows.Forms.PictureBox
        Me.ButtonGroupBox.SuspendLayout()
        Me.DrawingDetailsGroupBox.SuspendLayout()
        CType(Me.ErrorAmountPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(13, 23)
        Me.DateLabel.Name = "Label7"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 209
        Me.DateLabel.Text = "Date"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(17, 41)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(210, 23)
        Me.DatePicker.TabIndex = 0
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(266, 41)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 202
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(296, 41)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(180, 23)
        Me.AmountTextBox.TabIndex = 1
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.Location = New System.Drawing.Point(263, 23)
        Me.AmountLabel.Name = "Label29"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 201
        Me.AmountLabel.Text = "Amount"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(17, 87)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(459, 23)
        Me.RemarksTextBox.TabIndex = 2
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(13, 69)
        Me.RemarksLabel.Name = "Label3"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 129
        Me.RemarksLabel.Text = "Remarks"
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(427, 141)
        Me.ButtonGroupBox.Name = "GroupBox7"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ButtonGroupBox.TabIndex = 183
        Me.ButtonGroupBox.TabStop = False
        '
        'DrawingDetailsGroupBox
        '
        Me.DrawingDetailsGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.DrawingDetailsGroupBox.Controls.Add(Me.ErrorAmountPictureBox)
        Me.DrawingDetailsGroupBox.Controls.Add(Me.DateLabel)
        Me.DrawingDetailsGroupBox.Controls.Add(Me.DatePicker)
        Me.DrawingDetailsGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.DrawingDetailsGroupBox.Controls.Add(Me.AmountTextBox)
        Me.DrawingDetailsGroupBox.Controls.Add(Me.AmountLabel)
        Me.DrawingDetailsGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.DrawingDetailsGroupBox.Controls.Add(Me.RemarksLabel)
        Me.DrawingDetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DrawingDetailsGroupBox.Location = New System.Drawing.Point(11, 10)
        Me.DrawingDetailsGroupBox.Name = "GroupBox1"
        Me.DrawingDetailsGroupBox.Size = New System.Drawing.Size(510, 125)
        Me.DrawingDetailsGroupBox.TabIndex = 182
        Me.DrawingDetailsGroupBox.TabStop = False
        Me.DrawingDetailsGroupBox.Text = "Drawing details"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(310, 21)
        Me.RequiredMarkLabel.Name = "Label2"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 178
        Me.RequiredMarkLabel.Text = "*"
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
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ErrorAmountPictureBox
        '
        Me.ErrorAmountPictureBox.Image = ImageResources.IconError24
        Me.ErrorAmountPictureBox.Location = New System.Drawing.Point(482, 40)
        Me.ErrorAmountPictureBox.Name = "ErrorAmt"
        Me.ErrorAmountPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAmountPictureBox.TabIndex = 214
        Me.ErrorAmountPictureBox.TabStop = False
        Me.ErrorAmountPictureBox.Visible = False
        '
        'DrawingInterestForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(532, 209)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.Controls.Add(Me.DrawingDetailsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcapitaldrawinginterest"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drawing Interest"
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.DrawingDetailsGroupBox.ResumeLayout(False)
        Me.DrawingDetailsGroupBox.PerformLayout()
        CType(Me.ErrorAmountPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents DrawingDetailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorAmountPictureBox As System.Windows.Forms.PictureBox
End Class
