<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StaffPaymentForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StaffPaymentForm))
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.BackgroundLoadGrid = New System.ComponentModel.BackgroundWorker()
        Me.PaymentGroupBox = New System.Windows.Forms.GroupBox()
        Me.AdvanceCheckBox = New System.Windows.Forms.CheckBox()
        Me.PaymentModeCombo = New System.Windows.Forms.ComboBox()
        Me.PaymentDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.PaymentDateLabel = New System.Windows.Forms.Label()
        Me.TransactionIdBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdLabel = New System.Windows.Forms.Label()
        Me.RemarksBox = New System.Windows.Forms.TextBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.AmountErrorPicture = New System.Windows.Forms.PictureBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ExistingPaymentsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingPicture = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPicture = New System.Windows.Forms.PictureBox()
        Me.PaymentsGrid = New System.Windows.Forms.DataGridView()
        Me.TranDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActionGroupBox.SuspendLayout()
        Me.PaymentGroupBox.SuspendLayout()
        CType(Me.AmountErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExistingPaymentsGroupBox.SuspendLayout()
        CType(Me.LoadingPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ActionGroupBox
        '
        Me.ActionGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroupBox.Location = New System.Drawing.Point(750, 224)
        Me.ActionGroupBox.Name = "GroupBox7"
        Me.ActionGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ActionGroupBox.TabIndex = 177
        Me.ActionGroupBox.TabStop = False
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
        Me.SaveButton.TabIndex = 4
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'BackgroundLoadGrid
        '
        Me.BackgroundLoadGrid.WorkerSupportsCancellation = True
        '
        'PaymentGroupBox
        '
        Me.PaymentGroupBox.Controls.Add(Me.AdvanceCheckBox)
        Me.PaymentGroupBox.Controls.Add(Me.PaymentModeCombo)
        Me.PaymentGroupBox.Controls.Add(Me.PaymentDatePicker)
        Me.PaymentGroupBox.Controls.Add(Me.PaymentDateLabel)
        Me.PaymentGroupBox.Controls.Add(Me.TransactionIdBox)
        Me.PaymentGroupBox.Controls.Add(Me.TransactionIdLabel)
        Me.PaymentGroupBox.Controls.Add(Me.RemarksBox)
        Me.PaymentGroupBox.Controls.Add(Me.PaymentModeLabel)
        Me.PaymentGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.PaymentGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.PaymentGroupBox.Controls.Add(Me.AmountBox)
        Me.PaymentGroupBox.Controls.Add(Me.AmountErrorPicture)
        Me.PaymentGroupBox.Controls.Add(Me.RemarksLabel)
        Me.PaymentGroupBox.Controls.Add(Me.AmountLabel)
        Me.PaymentGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.PaymentGroupBox.Name = "GroupBox3"
        Me.PaymentGroupBox.Size = New System.Drawing.Size(832, 206)
        Me.PaymentGroupBox.TabIndex = 176
        Me.PaymentGroupBox.TabStop = False
        Me.PaymentGroupBox.Text = "Add Payment Entry"
        '
        'AdvanceCheckBox
        '
        Me.AdvanceCheckBox.AutoSize = True
        Me.AdvanceCheckBox.Location = New System.Drawing.Point(448, 129)
        Me.AdvanceCheckBox.Name = "chkadvance"
        Me.AdvanceCheckBox.Size = New System.Drawing.Size(136, 19)
        Me.AdvanceCheckBox.TabIndex = 4
        Me.AdvanceCheckBox.Text = "Is this salary advance"
        Me.AdvanceCheckBox.UseVisualStyleBackColor = True
        '
        'PaymentModeCombo
        '
        Me.PaymentModeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeCombo.FormattingEnabled = True
        Me.PaymentModeCombo.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeCombo.Location = New System.Drawing.Point(151, 27)
        Me.PaymentModeCombo.MaxLength = 50
        Me.PaymentModeCombo.Name = "cmbpaymode"
        Me.PaymentModeCombo.Size = New System.Drawing.Size(244, 23)
        Me.PaymentModeCombo.TabIndex = 0
        '
        'PaymentDatePicker
        '
        Me.PaymentDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.PaymentDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PaymentDatePicker.Location = New System.Drawing.Point(151, 92)
        Me.PaymentDatePicker.Name = "dtpdate"
        Me.PaymentDatePicker.Size = New System.Drawing.Size(243, 23)
        Me.PaymentDatePicker.TabIndex = 2
        '
        'PaymentDateLabel
        '
        Me.PaymentDateLabel.AutoSize = True
        Me.PaymentDateLabel.Location = New System.Drawing.Point(22, 98)
        Me.PaymentDateLabel.Name = "Label2"
        Me.PaymentDateLabel.Size = New System.Drawing.Size(81, 15)
        Me.PaymentDateLabel.TabIndex = 196
        Me.PaymentDateLabel.Text = "Payment Date"
        '
        'TransactionIdBox
        '
        Me.TransactionIdBox.Enabled = False
        Me.TransactionIdBox.Location = New System.Drawing.Point(151, 58)
        Me.TransactionIdBox.MaxLength = 20
        Me.TransactionIdBox.Name = "txttranid"
        Me.TransactionIdBox.Size = New System.Drawing.Size(244, 23)
        Me.TransactionIdBox.TabIndex = 1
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
        'RemarksBox
        '
        Me.RemarksBox.Location = New System.Drawing.Point(151, 160)
        Me.RemarksBox.MaxLength = 200
        Me.RemarksBox.Multiline = True
        Me.RemarksBox.Name = "txtremarks"
        Me.RemarksBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarksBox.Size = New System.Drawing.Size(605, 38)
        Me.RemarksBox.TabIndex = 5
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
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(152, 126)
        Me.CurrencyLabel.Name = "lblsign1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 181
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(69, 127)
        Me.RequiredMarkLabel.Name = "Label19"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 149
        Me.RequiredMarkLabel.Text = "*"
        '
        'AmountBox
        '
        Me.AmountBox.Location = New System.Drawing.Point(181, 126)
        Me.AmountBox.MaxLength = 10
        Me.AmountBox.Name = "txtamt"
        Me.AmountBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountBox.TabIndex = 3
        '
        'AmountErrorPicture
        '
        Me.AmountErrorPicture.Image = ImageResources.IconError24
        Me.AmountErrorPicture.Location = New System.Drawing.Point(401, 125)
        Me.AmountErrorPicture.Name = "ErrorAmt"
        Me.AmountErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorPicture.TabIndex = 132
        Me.AmountErrorPicture.TabStop = False
        Me.AmountErrorPicture.Visible = False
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
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(22, 130)
        Me.AmountLabel.Name = "Label12"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 0
        Me.AmountLabel.Text = "Amount"
        '
        'ExistingPaymentsGroupBox
        '
        Me.ExistingPaymentsGroupBox.Controls.Add(Me.LoadingPicture)
        Me.ExistingPaymentsGroupBox.Controls.Add(Me.NoRecordsPicture)
        Me.ExistingPaymentsGroupBox.Controls.Add(Me.PaymentsGrid)
        Me.ExistingPaymentsGroupBox.Location = New System.Drawing.Point(12, 290)
        Me.ExistingPaymentsGroupBox.Name = "GroupBox13"
        Me.ExistingPaymentsGroupBox.Size = New System.Drawing.Size(832, 359)
        Me.ExistingPaymentsGroupBox.TabIndex = 178
        Me.ExistingPaymentsGroupBox.TabStop = False
        Me.ExistingPaymentsGroupBox.Text = "Existing Payment(s)"
        '
        'LoadingPicture
        '
        Me.LoadingPicture.Image = ImageResources.IconLoading
        Me.LoadingPicture.Location = New System.Drawing.Point(391, 153)
        Me.LoadingPicture.Name = "ImageLoading"
        Me.LoadingPicture.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPicture.TabIndex = 182
        Me.LoadingPicture.TabStop = False
        Me.LoadingPicture.Visible = False
        '
        'NoRecordsPicture
        '
        Me.NoRecordsPicture.Image = ImageResources.IconNoResult
        Me.NoRecordsPicture.Location = New System.Drawing.Point(328, 124)
        Me.NoRecordsPicture.Name = "ImageNoRecords"
        Me.NoRecordsPicture.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPicture.TabIndex = 181
        Me.NoRecordsPicture.TabStop = False
        '
        'PaymentsGrid
        '
        Me.PaymentsGrid.AllowUserToAddRows = False
        Me.PaymentsGrid.AllowUserToDeleteRows = False
        Me.PaymentsGrid.AllowUserToResizeColumns = False
        Me.PaymentsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PaymentsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.PaymentsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PaymentsGrid.CausesValidation = False
        Me.PaymentsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PaymentsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.PaymentsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PaymentsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TranDateColumn, Me.DescriptionColumn, Me.AmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PaymentsGrid.DefaultCellStyle = DataGridViewCellStyle8
        Me.PaymentsGrid.EnableHeadersVisualStyles = False
        Me.PaymentsGrid.Location = New System.Drawing.Point(6, 22)
        Me.PaymentsGrid.Name = "DataGridView1"
        Me.PaymentsGrid.ReadOnly = True
        Me.PaymentsGrid.RowHeadersVisible = False
        Me.PaymentsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.PaymentsGrid.ShowCellErrors = False
        Me.PaymentsGrid.ShowCellToolTips = False
        Me.PaymentsGrid.ShowEditingIcon = False
        Me.PaymentsGrid.ShowRowErrors = False
        Me.PaymentsGrid.Size = New System.Drawing.Size(819, 331)
        Me.PaymentsGrid.TabIndex = 100
        Me.PaymentsGrid.TabStop = False
        '
        'TranDateColumn
        '
        Me.TranDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle1.Format = "dd-MMM-yyyy"
        Me.TranDateColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.TranDateColumn.HeaderText = "Date"
        Me.TranDateColumn.Name = "TranDate"
        Me.TranDateColumn.ReadOnly = True
        Me.TranDateColumn.Width = 122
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
        DataGridViewCellStyle9.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 295
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(145, 48)
        Me.GridContextMenu.Text = "Manage Alert"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.BackColor = System.Drawing.Color.White
        Me.EditMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditMenuItem.Name = "ToolStripMenuEdit"
        Me.EditMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.EditMenuItem.Text = "Edit Payment"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "ToolStripMenuDelete"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'StaffPaymentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(856, 661)
        Me.Controls.Add(Me.ActionGroupBox)
        Me.Controls.Add(Me.PaymentGroupBox)
        Me.Controls.Add(Me.ExistingPaymentsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(ComponentResourceManager.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstaffacpayment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Staff Account Payment"
        Me.ActionGroupBox.ResumeLayout(False)
        Me.PaymentGroupBox.ResumeLayout(False)
        Me.PaymentGroupBox.PerformLayout()
        CType(Me.AmountErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExistingPaymentsGroupBox.ResumeLayout(False)
        CType(Me.LoadingPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SaveButton As Button
    Friend WithEvents ActionGroupBox As GroupBox
    Friend WithEvents BackgroundLoadGrid As System.ComponentModel.BackgroundWorker
    Friend WithEvents PaymentGroupBox As GroupBox
    Friend WithEvents TransactionIdBox As TextBox
    Friend WithEvents TransactionIdLabel As Label
    Friend WithEvents RemarksBox As TextBox
    Friend WithEvents PaymentModeLabel As Label
    Friend WithEvents CurrencyLabel As Label
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents AmountBox As TextBox
    Friend WithEvents AmountErrorPicture As PictureBox
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents ExistingPaymentsGroupBox As GroupBox
    Friend WithEvents PaymentsGrid As DataGridView
    Friend WithEvents TranDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents DescriptionColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
    Friend WithEvents GridContextMenu As ContextMenuStrip
    Friend WithEvents EditMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents PaymentDatePicker As DateTimePicker
    Friend WithEvents PaymentDateLabel As Label
    Friend WithEvents LoadingPicture As PictureBox
    Friend WithEvents NoRecordsPicture As PictureBox
    Friend WithEvents PaymentModeCombo As ComboBox
    Friend WithEvents AdvanceCheckBox As CheckBox
End Class
