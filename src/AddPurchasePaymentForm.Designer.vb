<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddPurchasePaymentForm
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddPurchasePaymentForm))
        Me.AddPaymentGroupBox = New System.Windows.Forms.GroupBox()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.PaidAmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountPaidLabel = New System.Windows.Forms.Label()
        Me.TransactionIdTextBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdLabel = New System.Windows.Forms.Label()
        Me.PaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PaymentsGridView = New System.Windows.Forms.DataGridView()
        Me.RecentPaymentsGroupBox = New System.Windows.Forms.GroupBox()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.AddPaymentGroupBox.SuspendLayout()
        Me.SaveGroupBox.SuspendLayout()
        CType(Me.PaymentsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RecentPaymentsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddPaymentGroupBox
        '
        Me.AddPaymentGroupBox.Controls.Add(Me.DatePicker)
        Me.AddPaymentGroupBox.Controls.Add(Me.DateLabel)
        Me.AddPaymentGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.AddPaymentGroupBox.Controls.Add(Me.PaidAmountTextBox)
        Me.AddPaymentGroupBox.Controls.Add(Me.AmountPaidLabel)
        Me.AddPaymentGroupBox.Controls.Add(Me.TransactionIdTextBox)
        Me.AddPaymentGroupBox.Controls.Add(Me.TransactionIdLabel)
        Me.AddPaymentGroupBox.Controls.Add(Me.PaymentModeComboBox)
        Me.AddPaymentGroupBox.Controls.Add(Me.PaymentModeLabel)
        Me.AddPaymentGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AddPaymentGroupBox.Name = "GroupBox8"
        Me.AddPaymentGroupBox.Size = New System.Drawing.Size(545, 93)
        Me.AddPaymentGroupBox.TabIndex = 197
        Me.AddPaymentGroupBox.TabStop = False
        Me.AddPaymentGroupBox.Text = "Add Payment"
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(103, 55)
        Me.CurrencyLabel.Name = "lblsign3"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 219
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PaidAmountTextBox
        '
        Me.PaidAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidAmountTextBox.Location = New System.Drawing.Point(132, 55)
        Me.PaidAmountTextBox.MaxLength = 10
        Me.PaidAmountTextBox.Name = "txtpaidamt"
        Me.PaidAmountTextBox.Size = New System.Drawing.Size(131, 23)
        Me.PaidAmountTextBox.TabIndex = 216
        '
        'AmountPaidLabel
        '
        Me.AmountPaidLabel.AutoSize = True
        Me.AmountPaidLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AmountPaidLabel.Location = New System.Drawing.Point(6, 58)
        Me.AmountPaidLabel.Name = "Label33"
        Me.AmountPaidLabel.Size = New System.Drawing.Size(77, 15)
        Me.AmountPaidLabel.TabIndex = 215
        Me.AmountPaidLabel.Text = "Amount Paid"
        '
        'TransactionIdTextBox
        '
        Me.TransactionIdTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionIdTextBox.Location = New System.Drawing.Point(375, 56)
        Me.TransactionIdTextBox.MaxLength = 20
        Me.TransactionIdTextBox.Name = "txttranid"
        Me.TransactionIdTextBox.Size = New System.Drawing.Size(160, 23)
        Me.TransactionIdTextBox.TabIndex = 213
        '
        'TransactionIdLabel
        '
        Me.TransactionIdLabel.AutoSize = True
        Me.TransactionIdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionIdLabel.Location = New System.Drawing.Point(278, 59)
        Me.TransactionIdLabel.Name = "lbltranid"
        Me.TransactionIdLabel.Size = New System.Drawing.Size(82, 15)
        Me.TransactionIdLabel.TabIndex = 214
        Me.TransactionIdLabel.Text = "Transaction ID"
        '
        'PaymentModeComboBox
        '
        Me.PaymentModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeComboBox.FormattingEnabled = True
        Me.PaymentModeComboBox.Items.AddRange(New Object() {"Cash", "Cheque", "Card Payment", "Mobile Wallet", "Demand Draft", "Bank Transfer"})
        Me.PaymentModeComboBox.Location = New System.Drawing.Point(375, 22)
        Me.PaymentModeComboBox.MaxLength = 50
        Me.PaymentModeComboBox.Name = "cmbpaymode"
        Me.PaymentModeComboBox.Size = New System.Drawing.Size(160, 23)
        Me.PaymentModeComboBox.TabIndex = 207
        '
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeLabel.Location = New System.Drawing.Point(278, 26)
        Me.PaymentModeLabel.Name = "Label28"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(88, 15)
        Me.PaymentModeLabel.TabIndex = 206
        Me.PaymentModeLabel.Text = "Payment Mode"
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(464, 111)
        Me.SaveGroupBox.Name = "GroupBox3"
        Me.SaveGroupBox.Size = New System.Drawing.Size(93, 61)
        Me.SaveGroupBox.TabIndex = 198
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
        Me.SaveButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'PaymentsGridView
        '
        Me.PaymentsGridView.AllowUserToAddRows = False
        Me.PaymentsGridView.AllowUserToDeleteRows = False
        Me.PaymentsGridView.AllowUserToResizeColumns = False
        Me.PaymentsGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PaymentsGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.PaymentsGridView.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentsGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PaymentsGridView.CausesValidation = False
        Me.PaymentsGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PaymentsGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.PaymentsGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PaymentsGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateColumn, Me.ReceiptNoColumn, Me.DescriptionColumn, Me.AmountColumn})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PaymentsGridView.DefaultCellStyle = DataGridViewCellStyle7
        Me.PaymentsGridView.EnableHeadersVisualStyles = False
        Me.PaymentsGridView.Location = New System.Drawing.Point(6, 22)
        Me.PaymentsGridView.MultiSelect = False
        Me.PaymentsGridView.Name = "DataGridView1"
        Me.PaymentsGridView.ReadOnly = True
        Me.PaymentsGridView.RowHeadersVisible = False
        Me.PaymentsGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PaymentsGridView.ShowCellErrors = False
        Me.PaymentsGridView.ShowCellToolTips = False
        Me.PaymentsGridView.ShowEditingIcon = False
        Me.PaymentsGridView.ShowRowErrors = False
        Me.PaymentsGridView.Size = New System.Drawing.Size(532, 170)
        Me.PaymentsGridView.TabIndex = 100
        Me.PaymentsGridView.TabStop = False
        '
        'RecentPaymentsGroupBox
        '
        Me.RecentPaymentsGroupBox.Controls.Add(Me.PaymentsGridView)
        Me.RecentPaymentsGroupBox.Location = New System.Drawing.Point(12, 178)
        Me.RecentPaymentsGroupBox.Name = "GroupBox13"
        Me.RecentPaymentsGroupBox.Size = New System.Drawing.Size(545, 200)
        Me.RecentPaymentsGroupBox.TabIndex = 199
        Me.RecentPaymentsGroupBox.TabStop = False
        Me.RecentPaymentsGroupBox.Text = "Recent Payment(s)"
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle11.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "TranDate"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.Width = 122
        '
        'ReceiptNoColumn
        '
        Me.ReceiptNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReceiptNoColumn.DataPropertyName = "ReceiptNo"
        Me.ReceiptNoColumn.HeaderText = "Receipt No."
        Me.ReceiptNoColumn.Name = "RNo"
        Me.ReceiptNoColumn.ReadOnly = True
        Me.ReceiptNoColumn.Width = 125
        '
        'DescriptionColumn
        '
        Me.DescriptionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DescriptionColumn.DataPropertyName = "Description"
        Me.DescriptionColumn.HeaderText = "Description"
        Me.DescriptionColumn.Name = "Description"
        Me.DescriptionColumn.ReadOnly = True
        Me.DescriptionColumn.Width = 250
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle8.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(103, 24)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(160, 20)
        Me.DatePicker.TabIndex = 223
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(6, 29)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(30, 13)
        Me.DateLabel.TabIndex = 224
        Me.DateLabel.Text = "Date"
        '
        'AddPurchasePaymentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(569, 389)
        Me.Controls.Add(Me.RecentPaymentsGroupBox)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.AddPaymentGroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpurchasepayment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Purchase Payment"
        Me.AddPaymentGroupBox.ResumeLayout(False)
        Me.AddPaymentGroupBox.PerformLayout()
        Me.SaveGroupBox.ResumeLayout(False)
        CType(Me.PaymentsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RecentPaymentsGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddPaymentGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents PaidAmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountPaidLabel As System.Windows.Forms.Label
    Friend WithEvents TransactionIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TransactionIdLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PaymentModeLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents PaymentsGridView As System.Windows.Forms.DataGridView
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecentPaymentsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateLabel As System.Windows.Forms.Label
End Class
