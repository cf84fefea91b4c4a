<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CapitalEntryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CapitalEntryForm))
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.PayModeErrorIcon = New System.Windows.Forms.PictureBox()
        Me.TransactionTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.TransactionTypeLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PayModeComboBox = New System.Windows.Forms.ComboBox()
        Me.PayModeLabel = New System.Windows.Forms.Label()
        Me.ButtonGroupBox.SuspendLayout()
        Me.DetailsGroupBox.SuspendLayout()
        CType(Me.PayModeErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(13, 22)
        Me.DateLabel.Name = "Label7"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 209
        Me.DateLabel.Text = "Date"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(17, 40)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(210, 23)
        Me.DatePicker.TabIndex = 0
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(266, 40)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 202
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(296, 40)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(180, 23)
        Me.AmountTextBox.TabIndex = 1
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.Location = New System.Drawing.Point(263, 22)
        Me.AmountLabel.Name = "Label29"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 201
        Me.AmountLabel.Text = "Amount"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(17, 132)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(210, 23)
        Me.RemarksTextBox.TabIndex = 4
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(14, 114)
        Me.RemarksLabel.Name = "Label3"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 129
        Me.RemarksLabel.Text = "Remarks"
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(428, 184)
        Me.ButtonGroupBox.Name = "GroupBox7"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ButtonGroupBox.TabIndex = 181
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
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'DetailsGroupBox
        '
        Me.DetailsGroupBox.Controls.Add(Me.PayModeErrorIcon)
        Me.DetailsGroupBox.Controls.Add(Me.TransactionTypeComboBox)
        Me.DetailsGroupBox.Controls.Add(Me.TransactionTypeLabel)
        Me.DetailsGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.DetailsGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.DetailsGroupBox.Controls.Add(Me.PayModeComboBox)
        Me.DetailsGroupBox.Controls.Add(Me.PayModeLabel)
        Me.DetailsGroupBox.Controls.Add(Me.DateLabel)
        Me.DetailsGroupBox.Controls.Add(Me.DatePicker)
        Me.DetailsGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.DetailsGroupBox.Controls.Add(Me.AmountTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.AmountLabel)
        Me.DetailsGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.RemarksLabel)
        Me.DetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DetailsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.DetailsGroupBox.Name = "GroupBox1"
        Me.DetailsGroupBox.Size = New System.Drawing.Size(510, 166)
        Me.DetailsGroupBox.TabIndex = 180
        Me.DetailsGroupBox.TabStop = False
        Me.DetailsGroupBox.Text = "Entry details"
        '
        'PayModeErrorIcon
        '
        Me.PayModeErrorIcon.Image = ImageResources.IconError24
        Me.PayModeErrorIcon.Location = New System.Drawing.Point(482, 85)
        Me.PayModeErrorIcon.Name = "ErrorPayMode"
        Me.PayModeErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PayModeErrorIcon.TabIndex = 217
        Me.PayModeErrorIcon.TabStop = False
        Me.PayModeErrorIcon.Visible = False
        '
        'TransactionTypeComboBox
        '
        Me.TransactionTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TransactionTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TransactionTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TransactionTypeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionTypeComboBox.FormattingEnabled = True
        Me.TransactionTypeComboBox.Items.AddRange(New Object() {"Capital Introduced", "Capital Interest", "Drawings", "Drawings Interest", "Current Year Profit", "Current Year Loss"})
        Me.TransactionTypeComboBox.Location = New System.Drawing.Point(17, 86)
        Me.TransactionTypeComboBox.MaxLength = 50
        Me.TransactionTypeComboBox.Name = "cmbtrantype"
        Me.TransactionTypeComboBox.Size = New System.Drawing.Size(210, 23)
        Me.TransactionTypeComboBox.TabIndex = 2
        '
        'TransactionTypeLabel
        '
        Me.TransactionTypeLabel.AutoSize = True
        Me.TransactionTypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionTypeLabel.Location = New System.Drawing.Point(14, 68)
        Me.TransactionTypeLabel.Name = "Label1"
        Me.TransactionTypeLabel.Size = New System.Drawing.Size(94, 15)
        Me.TransactionTypeLabel.TabIndex = 216
        Me.TransactionTypeLabel.Text = "Transaction Type"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(310, 20)
        Me.RequiredMarkLabel.Name = "Label2"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 178
        Me.RequiredMarkLabel.Text = "*"
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(482, 39)
        Me.AmountErrorIcon.Name = "ErrorAmt"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 214
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'PayModeComboBox
        '
        Me.PayModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PayModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PayModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PayModeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeComboBox.FormattingEnabled = True
        Me.PayModeComboBox.Items.AddRange(New Object() {"Select", "Cash"})
        Me.PayModeComboBox.Location = New System.Drawing.Point(266, 86)
        Me.PayModeComboBox.MaxLength = 50
        Me.PayModeComboBox.Name = "cmbpaymode"
        Me.PayModeComboBox.Size = New System.Drawing.Size(210, 23)
        Me.PayModeComboBox.TabIndex = 3
        '
        'PayModeLabel
        '
        Me.PayModeLabel.AutoSize = True
        Me.PayModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeLabel.Location = New System.Drawing.Point(263, 68)
        Me.PayModeLabel.Name = "Label8"
        Me.PayModeLabel.Size = New System.Drawing.Size(60, 15)
        Me.PayModeLabel.TabIndex = 213
        Me.PayModeLabel.Text = "Pay Mode"
        '
        'CapitalEntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(532, 252)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.Controls.Add(Me.DetailsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcapitaladdentry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Capital Entry"
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.DetailsGroupBox.ResumeLayout(False)
        Me.DetailsGroupBox.PerformLayout()
        CType(Me.PayModeErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DetailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents AmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PayModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PayModeLabel As System.Windows.Forms.Label
    Friend WithEvents TransactionTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TransactionTypeLabel As System.Windows.Forms.Label
    Friend WithEvents PayModeErrorIcon As System.Windows.Forms.PictureBox

End Class
