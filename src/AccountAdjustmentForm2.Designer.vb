<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountAdjustmentForm2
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountAdjustmentForm2))
        Me.EntryGroupBox = New System.Windows.Forms.GroupBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.TypeMessageLabel = New System.Windows.Forms.Label()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.CreditRadioButton = New System.Windows.Forms.RadioButton()
        Me.DebitRadioButton = New System.Windows.Forms.RadioButton()
        Me.CurrencySignLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.RemarksCaptionLabel = New System.Windows.Forms.Label()
        Me.AmountCaptionLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ExistingGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.AdjustmentsGrid = New System.Windows.Forms.DataGridView()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntryGroupBox.SuspendLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroupBox.SuspendLayout()
        Me.ExistingGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdjustmentsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'EntryGroupBox
        '
        Me.EntryGroupBox.Controls.Add(Me.DatePicker)
        Me.EntryGroupBox.Controls.Add(Me.DateLabel)
        Me.EntryGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.EntryGroupBox.Controls.Add(Me.TypeMessageLabel)
        Me.EntryGroupBox.Controls.Add(Me.TypeLabel)
        Me.EntryGroupBox.Controls.Add(Me.CreditRadioButton)
        Me.EntryGroupBox.Controls.Add(Me.DebitRadioButton)
        Me.EntryGroupBox.Controls.Add(Me.CurrencySignLabel)
        Me.EntryGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.EntryGroupBox.Controls.Add(Me.AmountTextBox)
        Me.EntryGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.EntryGroupBox.Controls.Add(Me.RemarksCaptionLabel)
        Me.EntryGroupBox.Controls.Add(Me.AmountCaptionLabel)
        Me.EntryGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.EntryGroupBox.Name = "GroupBox3"
        Me.EntryGroupBox.Size = New System.Drawing.Size(832, 193)
        Me.EntryGroupBox.TabIndex = 203
        Me.EntryGroupBox.TabStop = False
        Me.EntryGroupBox.Text = "Adjustment Entry"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(140, 76)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(243, 23)
        Me.DatePicker.TabIndex = 2
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(23, 82)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 188
        Me.DateLabel.Text = "Date"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(139, 144)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarksTextBox.Size = New System.Drawing.Size(605, 38)
        Me.RemarksTextBox.TabIndex = 4
        '
        'TypeMessageLabel
        '
        Me.TypeMessageLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TypeMessageLabel.Location = New System.Drawing.Point(137, 47)
        Me.TypeMessageLabel.Name = "lbltypemsg"
        Me.TypeMessageLabel.Size = New System.Drawing.Size(689, 26)
        Me.TypeMessageLabel.TabIndex = 185
        Me.TypeMessageLabel.Text = "Will add a debit of the amount entered to the account. i.e. If 100 is entered then" & _
    " the account will be in debit by 100."
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Location = New System.Drawing.Point(22, 27)
        Me.TypeLabel.Name = "Label1"
        Me.TypeLabel.Size = New System.Drawing.Size(31, 15)
        Me.TypeLabel.TabIndex = 184
        Me.TypeLabel.Text = "Type"
        '
        'CreditRadioButton
        '
        Me.CreditRadioButton.AutoSize = True
        Me.CreditRadioButton.Checked = True
        Me.CreditRadioButton.Location = New System.Drawing.Point(140, 25)
        Me.CreditRadioButton.Name = "rbcreditnote"
        Me.CreditRadioButton.Size = New System.Drawing.Size(76, 19)
        Me.CreditRadioButton.TabIndex = 0
        Me.CreditRadioButton.TabStop = True
        Me.CreditRadioButton.Text = "Credit (+)"
        Me.CreditRadioButton.UseVisualStyleBackColor = True
        '
        'DebitRadioButton
        '
        Me.DebitRadioButton.AutoSize = True
        Me.DebitRadioButton.Location = New System.Drawing.Point(222, 25)
        Me.DebitRadioButton.Name = "rbreverse"
        Me.DebitRadioButton.Size = New System.Drawing.Size(69, 19)
        Me.DebitRadioButton.TabIndex = 1
        Me.DebitRadioButton.Text = "Debit (-)"
        Me.DebitRadioButton.UseVisualStyleBackColor = True
        '
        'CurrencySignLabel
        '
        Me.CurrencySignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySignLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencySignLabel.Location = New System.Drawing.Point(140, 110)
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
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(69, 110)
        Me.RequiredMarkLabel.Name = "Label19"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 149
        Me.RequiredMarkLabel.Text = "*"
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(169, 110)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountTextBox.TabIndex = 3
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(389, 109)
        Me.AmountErrorIcon.Name = "ErrorAmt"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 132
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'RemarksCaptionLabel
        '
        Me.RemarksCaptionLabel.AutoSize = True
        Me.RemarksCaptionLabel.Location = New System.Drawing.Point(23, 147)
        Me.RemarksCaptionLabel.Name = "Label11"
        Me.RemarksCaptionLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksCaptionLabel.TabIndex = 4
        Me.RemarksCaptionLabel.Text = "Remarks"
        '
        'AmountCaptionLabel
        '
        Me.AmountCaptionLabel.AutoSize = True
        Me.AmountCaptionLabel.Location = New System.Drawing.Point(22, 113)
        Me.AmountCaptionLabel.Name = "Label12"
        Me.AmountCaptionLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountCaptionLabel.TabIndex = 0
        Me.AmountCaptionLabel.Text = "Amount"
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(750, 211)
        Me.SaveGroupBox.Name = "GroupBox7"
        Me.SaveGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroupBox.TabIndex = 204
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
        Me.SaveButton.TabIndex = 4
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ExistingGroupBox
        '
        Me.ExistingGroupBox.Controls.Add(Me.LoadingImage)
        Me.ExistingGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.ExistingGroupBox.Controls.Add(Me.AdjustmentsGrid)
        Me.ExistingGroupBox.Location = New System.Drawing.Point(12, 277)
        Me.ExistingGroupBox.Name = "GroupBox13"
        Me.ExistingGroupBox.Size = New System.Drawing.Size(832, 374)
        Me.ExistingGroupBox.TabIndex = 205
        Me.ExistingGroupBox.TabStop = False
        Me.ExistingGroupBox.Text = "Existing Adjustment(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(391, 160)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 183
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(328, 132)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 182
        Me.NoRecordsImage.TabStop = False
        '
        'AdjustmentsGrid
        '
        Me.AdjustmentsGrid.AllowUserToAddRows = False
        Me.AdjustmentsGrid.AllowUserToDeleteRows = False
        Me.AdjustmentsGrid.AllowUserToResizeColumns = False
        Me.AdjustmentsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.AdjustmentsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.AdjustmentsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.AdjustmentsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AdjustmentsGrid.CausesValidation = False
        Me.AdjustmentsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AdjustmentsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.AdjustmentsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AdjustmentsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateColumn, Me.TypeColumn, Me.AmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AdjustmentsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.AdjustmentsGrid.EnableHeadersVisualStyles = False
        Me.AdjustmentsGrid.Location = New System.Drawing.Point(6, 22)
        Me.AdjustmentsGrid.Name = "DataGridView1"
        Me.AdjustmentsGrid.ReadOnly = True
        Me.AdjustmentsGrid.RowHeadersVisible = False
        Me.AdjustmentsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.AdjustmentsGrid.ShowCellErrors = False
        Me.AdjustmentsGrid.ShowCellToolTips = False
        Me.AdjustmentsGrid.ShowEditingIcon = False
        Me.AdjustmentsGrid.ShowRowErrors = False
        Me.AdjustmentsGrid.Size = New System.Drawing.Size(819, 346)
        Me.AdjustmentsGrid.TabIndex = 100
        Me.AdjustmentsGrid.TabStop = False
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "AdjDate"
        DataGridViewCellStyle4.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "DataGridViewTextBoxColumn7"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.Width = 122
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "AdjType"
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "AdjType"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 150
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "AdjAmt"
        DataGridViewCellStyle5.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amt"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 395
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(160, 48)
        Me.RowContextMenu.Text = "Manage Alert"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.BackColor = System.Drawing.Color.White
        Me.EditMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditMenuItem.Name = "ToolStripMenuEdit"
        Me.EditMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.EditMenuItem.Text = "Edit Adjustment"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "ToolStripMenuDelete"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'AccountAdjustmentForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(857, 661)
        Me.Controls.Add(Me.ExistingGroupBox)
        Me.Controls.Add(Me.EntryGroupBox)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbankadjust"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Adjustment"
        Me.EntryGroupBox.ResumeLayout(False)
        Me.EntryGroupBox.PerformLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroupBox.ResumeLayout(False)
        Me.ExistingGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdjustmentsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EntryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TypeMessageLabel As System.Windows.Forms.Label
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents CreditRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DebitRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CurrencySignLabel As System.Windows.Forms.Label
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents RemarksCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents AmountCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ExistingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents AdjustmentsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
