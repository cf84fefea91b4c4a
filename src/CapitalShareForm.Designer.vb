<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CapitalShareForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CapitalShareForm))
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ShareDetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.RequiredLabel = New System.Windows.Forms.Label()
        Me.ErrorPictureBox = New System.Windows.Forms.PictureBox()
        Me.ShareTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.ShareTypeLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox.SuspendLayout()
        Me.ShareDetailsGroupBox.SuspendLayout()
        CType(Me.ErrorPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RemarksTextBox.Location = New System.Drawing.Point(266, 87)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(210, 23)
        Me.RemarksTextBox.TabIndex = 3
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(263, 69)
        Me.RemarksLabel.Name = "Label3"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 129
        Me.RemarksLabel.Text = "Remarks"
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(427, 141)
        Me.SaveGroupBox.Name = "GroupBox7"
        Me.SaveGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroupBox.TabIndex = 185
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
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ShareDetailsGroupBox
        '
        Me.ShareDetailsGroupBox.Controls.Add(Me.RequiredLabel)
        Me.ShareDetailsGroupBox.Controls.Add(Me.ErrorPictureBox)
        Me.ShareDetailsGroupBox.Controls.Add(Me.ShareTypeComboBox)
        Me.ShareDetailsGroupBox.Controls.Add(Me.ShareTypeLabel)
        Me.ShareDetailsGroupBox.Controls.Add(Me.DateLabel)
        Me.ShareDetailsGroupBox.Controls.Add(Me.DatePicker)
        Me.ShareDetailsGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.ShareDetailsGroupBox.Controls.Add(Me.AmountTextBox)
        Me.ShareDetailsGroupBox.Controls.Add(Me.AmountLabel)
        Me.ShareDetailsGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.ShareDetailsGroupBox.Controls.Add(Me.RemarksLabel)
        Me.ShareDetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShareDetailsGroupBox.Location = New System.Drawing.Point(11, 10)
        Me.ShareDetailsGroupBox.Name = "GroupBox1"
        Me.ShareDetailsGroupBox.Size = New System.Drawing.Size(510, 125)
        Me.ShareDetailsGroupBox.TabIndex = 184
        Me.ShareDetailsGroupBox.TabStop = False
        Me.ShareDetailsGroupBox.Text = "Share details"
        '
        'RequiredLabel
        '
        Me.RequiredLabel.AutoSize = True
        Me.RequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredLabel.Location = New System.Drawing.Point(310, 21)
        Me.RequiredLabel.Name = "Label2"
        Me.RequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredLabel.TabIndex = 178
        Me.RequiredLabel.Text = "*"
        '
        'ErrorPictureBox
        '
        Me.ErrorPictureBox.Image = ImageResources.IconError24
        Me.ErrorPictureBox.Location = New System.Drawing.Point(482, 40)
        Me.ErrorPictureBox.Name = "ErrorAmt"
        Me.ErrorPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ErrorPictureBox.TabIndex = 214
        Me.ErrorPictureBox.TabStop = False
        Me.ErrorPictureBox.Visible = False
        '
        'ShareTypeComboBox
        '
        Me.ShareTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShareTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShareTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ShareTypeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShareTypeComboBox.FormattingEnabled = True
        Me.ShareTypeComboBox.Items.AddRange(New Object() {"Profit", "Loss"})
        Me.ShareTypeComboBox.Location = New System.Drawing.Point(17, 87)
        Me.ShareTypeComboBox.MaxLength = 50
        Me.ShareTypeComboBox.Name = "cmbpaymode"
        Me.ShareTypeComboBox.Size = New System.Drawing.Size(210, 23)
        Me.ShareTypeComboBox.TabIndex = 2
        '
        'ShareTypeLabel
        '
        Me.ShareTypeLabel.AutoSize = True
        Me.ShareTypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShareTypeLabel.Location = New System.Drawing.Point(14, 69)
        Me.ShareTypeLabel.Name = "Label8"
        Me.ShareTypeLabel.Size = New System.Drawing.Size(63, 15)
        Me.ShareTypeLabel.TabIndex = 213
        Me.ShareTypeLabel.Text = "Share Type"
        '
        'frmcapitaladdshare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(532, 209)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.ShareDetailsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcapitaladdshare"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Profit/Loss Share"
        Me.SaveGroupBox.ResumeLayout(False)
        Me.ShareDetailsGroupBox.ResumeLayout(False)
        Me.ShareDetailsGroupBox.PerformLayout()
        CType(Me.ErrorPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ShareDetailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RequiredLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ShareTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ShareTypeLabel As System.Windows.Forms.Label
End Class
