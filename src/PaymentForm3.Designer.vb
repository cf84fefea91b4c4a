<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PaymentForm3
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentForm3))
        Me.TranIdTextBox = New System.Windows.Forms.TextBox()
        Me.TranIdLabel = New System.Windows.Forms.Label()
        Me.ExistingPaymentsGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.PaymentGrid = New System.Windows.Forms.DataGridView()
        Me.TranDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddPaymentGroup = New System.Windows.Forms.GroupBox()
        Me.PaymentModeCombo = New System.Windows.Forms.ComboBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.SignLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.ErrorAmountIcon = New System.Windows.Forms.PictureBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ButtonGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistingPaymentsGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AddPaymentGroup.SuspendLayout()
        CType(Me.ErrorAmountIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroup.SuspendLayout()
        Me.GridContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TranIdTextBox
        '
        Me.TranIdTextBox.Enabled = False
        Me.TranIdTextBox.Location = New System.Drawing.Point(151, 58)
        Me.TranIdTextBox.MaxLength = 20
        Me.TranIdTextBox.Name = "txttranid"
        Me.TranIdTextBox.Size = New System.Drawing.Size(244, 23)
        Me.TranIdTextBox.TabIndex = 1
        '
        'TranIdLabel
        '
        Me.TranIdLabel.AutoSize = True
        Me.TranIdLabel.Location = New System.Drawing.Point(22, 61)
        Me.TranIdLabel.Name = "lbltranid"
        Me.TranIdLabel.Size = New System.Drawing.Size(81, 15)
        Me.TranIdLabel.TabIndex = 192
        Me.TranIdLabel.Text = "Transaction ID"
        '
        'ExistingPaymentsGroup
        '
        Me.ExistingPaymentsGroup.Controls.Add(Me.LoadingImage)
        Me.ExistingPaymentsGroup.Controls.Add(Me.NoRecordsImage)
        Me.ExistingPaymentsGroup.Controls.Add(Me.PaymentGrid)
        Me.ExistingPaymentsGroup.Location = New System.Drawing.Point(12, 290)
        Me.ExistingPaymentsGroup.Name = "GroupBox13"
        Me.ExistingPaymentsGroup.Size = New System.Drawing.Size(832, 359)
        Me.ExistingPaymentsGroup.TabIndex = 174
        Me.ExistingPaymentsGroup.TabStop = False
        Me.ExistingPaymentsGroup.Text = "Existing Payment(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(391, 152)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 178
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(328, 124)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 177
        Me.NoRecordsImage.TabStop = False
        '
        'PaymentGrid
        '
        Me.PaymentGrid.AllowUserToAddRows = False
        Me.PaymentGrid.AllowUserToDeleteRows = False
        Me.PaymentGrid.AllowUserToResizeColumns = False
        Me.PaymentGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PaymentGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.PaymentGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PaymentGrid.CausesValidation = False
        Me.PaymentGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PaymentGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.PaymentGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PaymentGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TranDateColumn, Me.DescriptionColumn, Me.AmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PaymentGrid.DefaultCellStyle = DataGridViewCellStyle16
        Me.PaymentGrid.EnableHeadersVisualStyles = False
        Me.PaymentGrid.Location = New System.Drawing.Point(6, 22)
        Me.PaymentGrid.Name = "DataGridView1"
        Me.PaymentGrid.ReadOnly = True
        Me.PaymentGrid.RowHeadersVisible = False
        Me.PaymentGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.PaymentGrid.ShowCellErrors = False
        Me.PaymentGrid.ShowCellToolTips = False
        Me.PaymentGrid.ShowEditingIcon = False
        Me.PaymentGrid.ShowRowErrors = False
        Me.PaymentGrid.Size = New System.Drawing.Size(819, 331)
        Me.PaymentGrid.TabIndex = 100
        Me.PaymentGrid.TabStop = False
        '
        'TranDateColumn
        '
        Me.TranDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle17.Format = "dd-MMM-yyyy"
        Me.TranDateColumn.DefaultCellStyle = DataGridViewCellStyle17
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
        DataGridViewCellStyle18.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 295
        '
        'AddPaymentGroup
        '
        Me.AddPaymentGroup.Controls.Add(Me.PaymentModeCombo)
        Me.AddPaymentGroup.Controls.Add(Me.DatePicker)
        Me.AddPaymentGroup.Controls.Add(Me.DateLabel)
        Me.AddPaymentGroup.Controls.Add(Me.TranIdTextBox)
        Me.AddPaymentGroup.Controls.Add(Me.TranIdLabel)
        Me.AddPaymentGroup.Controls.Add(Me.RemarksTextBox)
        Me.AddPaymentGroup.Controls.Add(Me.PaymentModeLabel)
        Me.AddPaymentGroup.Controls.Add(Me.SignLabel)
        Me.AddPaymentGroup.Controls.Add(Me.RequiredMarkLabel)
        Me.AddPaymentGroup.Controls.Add(Me.AmountTextBox)
        Me.AddPaymentGroup.Controls.Add(Me.ErrorAmountIcon)
        Me.AddPaymentGroup.Controls.Add(Me.RemarksLabel)
        Me.AddPaymentGroup.Controls.Add(Me.AmountLabel)
        Me.AddPaymentGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddPaymentGroup.Location = New System.Drawing.Point(12, 12)
        Me.AddPaymentGroup.Name = "GroupBox3"
        Me.AddPaymentGroup.Size = New System.Drawing.Size(832, 206)
        Me.AddPaymentGroup.TabIndex = 172
        Me.AddPaymentGroup.TabStop = False
        Me.AddPaymentGroup.Text = "Add Payment Entry"
        '
        'PaymentModeCombo
        '
        Me.PaymentModeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeCombo.FormattingEnabled = True
        Me.PaymentModeCombo.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeCombo.Location = New System.Drawing.Point(151, 24)
        Me.PaymentModeCombo.MaxLength = 50
        Me.PaymentModeCombo.Name = "cmbpaymode"
        Me.PaymentModeCombo.Size = New System.Drawing.Size(244, 23)
        Me.PaymentModeCombo.TabIndex = 0
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(152, 92)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(243, 23)
        Me.DatePicker.TabIndex = 2
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(22, 98)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 196
        Me.DateLabel.Text = "Date"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(151, 160)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarksTextBox.Size = New System.Drawing.Size(605, 38)
        Me.RemarksTextBox.TabIndex = 4
        '
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Location = New System.Drawing.Point(22, 27)
        Me.PaymentModeLabel.Name = "Label1"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(88, 15)
        Me.PaymentModeLabel.TabIndex = 184
        Me.PaymentModeLabel.Text = "Payment Mode"
        '
        'SignLabel
        '
        Me.SignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignLabel.ForeColor = System.Drawing.Color.White
        Me.SignLabel.Location = New System.Drawing.Point(152, 126)
        Me.SignLabel.Name = "lblsign1"
        Me.SignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignLabel.TabIndex = 181
        Me.SignLabel.Text = "Rs."
        Me.SignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.AmountTextBox.TabIndex = 3
        '
        'ErrorAmountIcon
        '
        Me.ErrorAmountIcon.Image = ImageResources.IconError24
        Me.ErrorAmountIcon.Location = New System.Drawing.Point(401, 125)
        Me.ErrorAmountIcon.Name = "ErrorAmt"
        Me.ErrorAmountIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAmountIcon.TabIndex = 132
        Me.ErrorAmountIcon.TabStop = False
        Me.ErrorAmountIcon.Visible = False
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
        'ButtonGroup
        '
        Me.ButtonGroup.Controls.Add(Me.SaveButton)
        Me.ButtonGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroup.Location = New System.Drawing.Point(750, 224)
        Me.ButtonGroup.Name = "GroupBox7"
        Me.ButtonGroup.Size = New System.Drawing.Size(94, 60)
        Me.ButtonGroup.TabIndex = 173
        Me.ButtonGroup.TabStop = False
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
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'PaymentForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(856, 661)
        Me.Controls.Add(Me.ExistingPaymentsGroup)
        Me.Controls.Add(Me.AddPaymentGroup)
        Me.Controls.Add(Me.ButtonGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsuppacpayment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Supplier Account Payment"
        Me.ExistingPaymentsGroup.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AddPaymentGroup.ResumeLayout(False)
        Me.AddPaymentGroup.PerformLayout()
        CType(Me.ErrorAmountIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroup.ResumeLayout(False)
        Me.GridContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TranIdTextBox As TextBox
    Friend WithEvents TranIdLabel As Label
    Friend WithEvents ErrorAmountIcon As PictureBox
    Friend WithEvents ExistingPaymentsGroup As GroupBox
    Friend WithEvents PaymentGrid As DataGridView
    Friend WithEvents AddPaymentGroup As GroupBox
    Friend WithEvents RemarksTextBox As TextBox
    Friend WithEvents PaymentModeLabel As Label
    Friend WithEvents SignLabel As Label
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents SaveButton As Button
    Friend WithEvents ButtonGroup As GroupBox
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TranDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents DescriptionColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
    Friend WithEvents GridContextMenu As ContextMenuStrip
    Friend WithEvents EditMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents DateLabel As Label
    Friend WithEvents PaymentModeCombo As ComboBox
End Class
