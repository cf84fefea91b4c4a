<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerPaymentForm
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomerPaymentForm))
        Me.Loader = New System.ComponentModel.BackgroundWorker()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.AmountCurrencyLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.RecentPaymentsGrid = New System.Windows.Forms.DataGridView()
        Me.TranDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.RecentPaymentsGroupBox = New System.Windows.Forms.GroupBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.AddPaymentGroupBox = New System.Windows.Forms.GroupBox()
        Me.PaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.TransactionIdTextBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdLabel = New System.Windows.Forms.Label()
        Me.ErrorAmountIcon = New System.Windows.Forms.PictureBox()
        Me.TransactionMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.RecentPaymentsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroupBox.SuspendLayout()
        Me.RecentPaymentsGroupBox.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AddPaymentGroupBox.SuspendLayout()
        CType(Me.ErrorAmountIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TransactionMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Loader
        '
        Me.Loader.WorkerSupportsCancellation = True
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(151, 160)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(605, 38)
        Me.RemarksTextBox.TabIndex = 9
        '
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Location = New System.Drawing.Point(22, 30)
        Me.PaymentModeLabel.Name = "Label1"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(88, 15)
        Me.PaymentModeLabel.TabIndex = 184
        Me.PaymentModeLabel.Text = "Payment Mode"
        '
        'AmountCurrencyLabel
        '
        Me.AmountCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AmountCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.AmountCurrencyLabel.Location = New System.Drawing.Point(152, 126)
        Me.AmountCurrencyLabel.Name = "lblsign1"
        Me.AmountCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.AmountCurrencyLabel.TabIndex = 181
        Me.AmountCurrencyLabel.Text = "Rs."
        Me.AmountCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(69, 128)
        Me.RequiredMarkLabel.Name = "Label19"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 149
        Me.RequiredMarkLabel.Text = "*"
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(181, 126)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountTextBox.TabIndex = 8
        '
        'RecentPaymentsGrid
        '
        Me.RecentPaymentsGrid.AllowUserToAddRows = False
        Me.RecentPaymentsGrid.AllowUserToDeleteRows = False
        Me.RecentPaymentsGrid.AllowUserToResizeColumns = False
        Me.RecentPaymentsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RecentPaymentsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.RecentPaymentsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.RecentPaymentsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RecentPaymentsGrid.CausesValidation = False
        Me.RecentPaymentsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RecentPaymentsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.RecentPaymentsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RecentPaymentsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TranDateColumn, Me.ReceiptNoColumn, Me.DescriptionColumn, Me.AmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RecentPaymentsGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.RecentPaymentsGrid.EnableHeadersVisualStyles = False
        Me.RecentPaymentsGrid.Location = New System.Drawing.Point(6, 22)
        Me.RecentPaymentsGrid.Name = "DataGridView1"
        Me.RecentPaymentsGrid.ReadOnly = True
        Me.RecentPaymentsGrid.RowHeadersVisible = False
        Me.RecentPaymentsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RecentPaymentsGrid.ShowCellErrors = False
        Me.RecentPaymentsGrid.ShowCellToolTips = False
        Me.RecentPaymentsGrid.ShowEditingIcon = False
        Me.RecentPaymentsGrid.ShowRowErrors = False
        Me.RecentPaymentsGrid.Size = New System.Drawing.Size(819, 331)
        Me.RecentPaymentsGrid.TabIndex = 100
        Me.RecentPaymentsGrid.TabStop = False
        '
        'TranDateColumn
        '
        Me.TranDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Format = "dd-MMM-yyyy"
        Me.TranDateColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.TranDateColumn.HeaderText = "Date"
        Me.TranDateColumn.Name = "TranDate"
        Me.TranDateColumn.ReadOnly = True
        Me.TranDateColumn.Width = 122
        '
        'ReceiptNoColumn
        '
        Me.ReceiptNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReceiptNoColumn.DataPropertyName = "ReceiptNo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ReceiptNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ReceiptNoColumn.HeaderText = "Receipt No."
        Me.ReceiptNoColumn.Name = "RNo"
        Me.ReceiptNoColumn.ReadOnly = True
        Me.ReceiptNoColumn.Width = 125
        '
        'DescriptionColumn
        '
        Me.DescriptionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DescriptionColumn.DataPropertyName = "Description"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DescriptionColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.DescriptionColumn.HeaderText = "Description"
        Me.DescriptionColumn.Name = "Description"
        Me.DescriptionColumn.ReadOnly = True
        Me.DescriptionColumn.Width = 250
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 250
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(22, 163)
        Me.RemarksLabel.Name = "Label11"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 4
        Me.RemarksLabel.Text = "Remarks"
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(750, 224)
        Me.SaveGroupBox.Name = "GroupBox7"
        Me.SaveGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroupBox.TabIndex = 170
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
        Me.SaveButton.Image = Global.ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(22, 130)
        Me.AmountLabel.Name = "Label12"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 0
        Me.AmountLabel.Text = "Amount"
        '
        'RecentPaymentsGroupBox
        '
        Me.RecentPaymentsGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.RecentPaymentsGroupBox.Controls.Add(Me.RecentPaymentsGrid)
        Me.RecentPaymentsGroupBox.Location = New System.Drawing.Point(12, 290)
        Me.RecentPaymentsGroupBox.Name = "GroupBox13"
        Me.RecentPaymentsGroupBox.Size = New System.Drawing.Size(832, 359)
        Me.RecentPaymentsGroupBox.TabIndex = 171
        Me.RecentPaymentsGroupBox.TabStop = False
        Me.RecentPaymentsGroupBox.Text = "Recent Payment(s)"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = Global.ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(328, 124)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 177
        Me.NoRecordsImage.TabStop = False
        '
        'AddPaymentGroupBox
        '
        Me.AddPaymentGroupBox.Controls.Add(Me.PaymentModeComboBox)
        Me.AddPaymentGroupBox.Controls.Add(Me.DatePicker)
        Me.AddPaymentGroupBox.Controls.Add(Me.DateLabel)
        Me.AddPaymentGroupBox.Controls.Add(Me.TransactionIdTextBox)
        Me.AddPaymentGroupBox.Controls.Add(Me.TransactionIdLabel)
        Me.AddPaymentGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.AddPaymentGroupBox.Controls.Add(Me.PaymentModeLabel)
        Me.AddPaymentGroupBox.Controls.Add(Me.AmountCurrencyLabel)
        Me.AddPaymentGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.AddPaymentGroupBox.Controls.Add(Me.AmountTextBox)
        Me.AddPaymentGroupBox.Controls.Add(Me.ErrorAmountIcon)
        Me.AddPaymentGroupBox.Controls.Add(Me.RemarksLabel)
        Me.AddPaymentGroupBox.Controls.Add(Me.AmountLabel)
        Me.AddPaymentGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddPaymentGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AddPaymentGroupBox.Name = "GroupBox3"
        Me.AddPaymentGroupBox.Size = New System.Drawing.Size(832, 206)
        Me.AddPaymentGroupBox.TabIndex = 169
        Me.AddPaymentGroupBox.TabStop = False
        Me.AddPaymentGroupBox.Text = "Add Payment Entry"
        '
        'PaymentModeComboBox
        '
        Me.PaymentModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeComboBox.FormattingEnabled = True
        Me.PaymentModeComboBox.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeComboBox.Location = New System.Drawing.Point(152, 27)
        Me.PaymentModeComboBox.MaxLength = 50
        Me.PaymentModeComboBox.Name = "cmbpaymode"
        Me.PaymentModeComboBox.Size = New System.Drawing.Size(244, 23)
        Me.PaymentModeComboBox.TabIndex = 0
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(152, 92)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(243, 23)
        Me.DatePicker.TabIndex = 7
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(22, 98)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 194
        Me.DateLabel.Text = "Date"
        '
        'TransactionIdTextBox
        '
        Me.TransactionIdTextBox.Enabled = False
        Me.TransactionIdTextBox.Location = New System.Drawing.Point(152, 58)
        Me.TransactionIdTextBox.MaxLength = 20
        Me.TransactionIdTextBox.Name = "txttranid"
        Me.TransactionIdTextBox.Size = New System.Drawing.Size(243, 23)
        Me.TransactionIdTextBox.TabIndex = 6
        '
        'TransactionIdLabel
        '
        Me.TransactionIdLabel.AutoSize = True
        Me.TransactionIdLabel.Location = New System.Drawing.Point(22, 61)
        Me.TransactionIdLabel.Name = "lbltranid"
        Me.TransactionIdLabel.Size = New System.Drawing.Size(81, 15)
        Me.TransactionIdLabel.TabIndex = 192
        Me.TransactionIdLabel.Text = "Transaction ID"
        '
        'ErrorAmountIcon
        '
        Me.ErrorAmountIcon.Image = Global.ImageResources.IconError24
        Me.ErrorAmountIcon.Location = New System.Drawing.Point(401, 125)
        Me.ErrorAmountIcon.Name = "ErrorAmt"
        Me.ErrorAmountIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAmountIcon.TabIndex = 132
        Me.ErrorAmountIcon.TabStop = False
        Me.ErrorAmountIcon.Visible = False
        '
        'TransactionMenu
        '
        Me.TransactionMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.TransactionMenu.Name = "ContextMenuStrip1"
        Me.TransactionMenu.Size = New System.Drawing.Size(145, 48)
        Me.TransactionMenu.Text = "Manage Alert"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.BackColor = System.Drawing.Color.White
        Me.EditMenuItem.Image = Global.ImageResources.IconInfoPopup24
        Me.EditMenuItem.Name = "ToolStripMenuEdit"
        Me.EditMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.EditMenuItem.Text = "Edit Payment"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.Image = Global.ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "ToolStripMenuDelete"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'CustomerPaymentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(856, 661)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.RecentPaymentsGroupBox)
        Me.Controls.Add(Me.AddPaymentGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmemacpayment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Account Payment"
        CType(Me.RecentPaymentsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroupBox.ResumeLayout(False)
        Me.RecentPaymentsGroupBox.ResumeLayout(False)
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AddPaymentGroupBox.ResumeLayout(False)
        Me.AddPaymentGroupBox.PerformLayout()
        CType(Me.ErrorAmountIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TransactionMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Loader As System.ComponentModel.BackgroundWorker
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PaymentModeLabel As System.Windows.Forms.Label
    Friend WithEvents AmountCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ErrorAmountIcon As System.Windows.Forms.PictureBox
    Friend WithEvents RecentPaymentsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents RecentPaymentsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents AddPaymentGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TransactionIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TransactionIdLabel As System.Windows.Forms.Label
    Friend WithEvents TransactionMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents DateLabel As Label
    Friend WithEvents PaymentModeComboBox As ComboBox
    Friend WithEvents TranDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReceiptNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents DescriptionColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
End Class
