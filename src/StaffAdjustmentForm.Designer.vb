<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StaffAdjustmentForm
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StaffAdjustmentForm))
        Me.ExistingGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.AdjustmentGrid = New System.Windows.Forms.DataGridView()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EntryGroup = New System.Windows.Forms.GroupBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.RemarksBox = New System.Windows.Forms.TextBox()
        Me.TypeHintLabel = New System.Windows.Forms.Label()
        Me.TypeCaptionLabel = New System.Windows.Forms.Label()
        Me.CreditNoteRadio = New System.Windows.Forms.RadioButton()
        Me.ReverseRadio = New System.Windows.Forms.RadioButton()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.RequiredMark = New System.Windows.Forms.Label()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.ErrorAmtIcon = New System.Windows.Forms.PictureBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ActionGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.RowMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistingGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdjustmentGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EntryGroup.SuspendLayout()
        CType(Me.ErrorAmtIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionGroup.SuspendLayout()
        Me.RowMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExistingGroup
        '
        Me.ExistingGroup.Controls.Add(Me.LoadingImage)
        Me.ExistingGroup.Controls.Add(Me.NoRecordsImage)
        Me.ExistingGroup.Controls.Add(Me.AdjustmentGrid)
        Me.ExistingGroup.Location = New System.Drawing.Point(12, 275)
        Me.ExistingGroup.Name = "GroupBox13"
        Me.ExistingGroup.Size = New System.Drawing.Size(832, 374)
        Me.ExistingGroup.TabIndex = 179
        Me.ExistingGroup.TabStop = False
        Me.ExistingGroup.Text = "Existing Adjustment(s)"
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
        'AdjustmentGrid
        '
        Me.AdjustmentGrid.AllowUserToAddRows = False
        Me.AdjustmentGrid.AllowUserToDeleteRows = False
        Me.AdjustmentGrid.AllowUserToResizeColumns = False
        Me.AdjustmentGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.AdjustmentGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.AdjustmentGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.AdjustmentGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AdjustmentGrid.CausesValidation = False
        Me.AdjustmentGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AdjustmentGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.AdjustmentGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AdjustmentGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateColumn, Me.TypeColumn, Me.AmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AdjustmentGrid.DefaultCellStyle = DataGridViewCellStyle17
        Me.AdjustmentGrid.EnableHeadersVisualStyles = False
        Me.AdjustmentGrid.Location = New System.Drawing.Point(6, 22)
        Me.AdjustmentGrid.Name = "DataGridView1"
        Me.AdjustmentGrid.ReadOnly = True
        Me.AdjustmentGrid.RowHeadersVisible = False
        Me.AdjustmentGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.AdjustmentGrid.ShowCellErrors = False
        Me.AdjustmentGrid.ShowCellToolTips = False
        Me.AdjustmentGrid.ShowEditingIcon = False
        Me.AdjustmentGrid.ShowRowErrors = False
        Me.AdjustmentGrid.Size = New System.Drawing.Size(819, 346)
        Me.AdjustmentGrid.TabIndex = 100
        Me.AdjustmentGrid.TabStop = False
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "AdjDate"
        DataGridViewCellStyle18.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle18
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
        DataGridViewCellStyle19.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amt"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle20
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 395
        '
        'EntryGroup
        '
        Me.EntryGroup.Controls.Add(Me.DatePicker)
        Me.EntryGroup.Controls.Add(Me.DateLabel)
        Me.EntryGroup.Controls.Add(Me.RemarksBox)
        Me.EntryGroup.Controls.Add(Me.TypeHintLabel)
        Me.EntryGroup.Controls.Add(Me.TypeCaptionLabel)
        Me.EntryGroup.Controls.Add(Me.CreditNoteRadio)
        Me.EntryGroup.Controls.Add(Me.ReverseRadio)
        Me.EntryGroup.Controls.Add(Me.CurrencyLabel)
        Me.EntryGroup.Controls.Add(Me.RequiredMark)
        Me.EntryGroup.Controls.Add(Me.AmountBox)
        Me.EntryGroup.Controls.Add(Me.ErrorAmtIcon)
        Me.EntryGroup.Controls.Add(Me.RemarksLabel)
        Me.EntryGroup.Controls.Add(Me.AmountLabel)
        Me.EntryGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryGroup.Location = New System.Drawing.Point(12, 11)
        Me.EntryGroup.Name = "GroupBox3"
        Me.EntryGroup.Size = New System.Drawing.Size(832, 193)
        Me.EntryGroup.TabIndex = 177
        Me.EntryGroup.TabStop = False
        Me.EntryGroup.Text = "Adjustment Entry"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(140, 79)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(243, 23)
        Me.DatePicker.TabIndex = 2
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(23, 85)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 188
        Me.DateLabel.Text = "Date"
        '
        'RemarksBox
        '
        Me.RemarksBox.Location = New System.Drawing.Point(139, 147)
        Me.RemarksBox.MaxLength = 200
        Me.RemarksBox.Multiline = True
        Me.RemarksBox.Name = "txtremarks"
        Me.RemarksBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarksBox.Size = New System.Drawing.Size(605, 38)
        Me.RemarksBox.TabIndex = 4
        '
        'TypeHintLabel
        '
        Me.TypeHintLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TypeHintLabel.Location = New System.Drawing.Point(137, 50)
        Me.TypeHintLabel.Name = "lbltypemsg"
        Me.TypeHintLabel.Size = New System.Drawing.Size(689, 26)
        Me.TypeHintLabel.TabIndex = 185
        Me.TypeHintLabel.Text = "Will add a debit of the amount entered to the account. i.e. If 100 is entered then" &
    " the staff account will be in debit by 100."
        '
        'TypeCaptionLabel
        '
        Me.TypeCaptionLabel.AutoSize = True
        Me.TypeCaptionLabel.Location = New System.Drawing.Point(22, 30)
        Me.TypeCaptionLabel.Name = "Label1"
        Me.TypeCaptionLabel.Size = New System.Drawing.Size(31, 15)
        Me.TypeCaptionLabel.TabIndex = 184
        Me.TypeCaptionLabel.Text = "Type"
        '
        'CreditNoteRadio
        '
        Me.CreditNoteRadio.AutoSize = True
        Me.CreditNoteRadio.Location = New System.Drawing.Point(263, 28)
        Me.CreditNoteRadio.Name = "rbcreditnote"
        Me.CreditNoteRadio.Size = New System.Drawing.Size(76, 19)
        Me.CreditNoteRadio.TabIndex = 1
        Me.CreditNoteRadio.Text = "Credit (+)"
        Me.CreditNoteRadio.UseVisualStyleBackColor = True
        '
        'ReverseRadio
        '
        Me.ReverseRadio.AutoSize = True
        Me.ReverseRadio.Checked = True
        Me.ReverseRadio.Location = New System.Drawing.Point(139, 28)
        Me.ReverseRadio.Name = "rbreverse"
        Me.ReverseRadio.Size = New System.Drawing.Size(69, 19)
        Me.ReverseRadio.TabIndex = 0
        Me.ReverseRadio.TabStop = True
        Me.ReverseRadio.Text = "Debit (-)"
        Me.ReverseRadio.UseVisualStyleBackColor = True
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(140, 113)
        Me.CurrencyLabel.Name = "lblsign1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 181
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RequiredMark
        '
        Me.RequiredMark.AutoSize = True
        Me.RequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMark.ForeColor = System.Drawing.Color.Red
        Me.RequiredMark.Location = New System.Drawing.Point(69, 113)
        Me.RequiredMark.Name = "Label19"
        Me.RequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMark.TabIndex = 149
        Me.RequiredMark.Text = "*"
        '
        'AmountBox
        '
        Me.AmountBox.Location = New System.Drawing.Point(169, 113)
        Me.AmountBox.MaxLength = 10
        Me.AmountBox.Name = "txtamt"
        Me.AmountBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountBox.TabIndex = 3
        '
        'ErrorAmtIcon
        '
        Me.ErrorAmtIcon.Image = ImageResources.IconError24
        Me.ErrorAmtIcon.Location = New System.Drawing.Point(389, 112)
        Me.ErrorAmtIcon.Name = "ErrorAmt"
        Me.ErrorAmtIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAmtIcon.TabIndex = 132
        Me.ErrorAmtIcon.TabStop = False
        Me.ErrorAmtIcon.Visible = False
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(23, 150)
        Me.RemarksLabel.Name = "Label11"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 4
        Me.RemarksLabel.Text = "Remarks"
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(22, 116)
        Me.AmountLabel.Name = "Label12"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 0
        Me.AmountLabel.Text = "Amount"
        '
        'ActionGroup
        '
        Me.ActionGroup.Controls.Add(Me.SaveButton)
        Me.ActionGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroup.Location = New System.Drawing.Point(750, 210)
        Me.ActionGroup.Name = "GroupBox7"
        Me.ActionGroup.Size = New System.Drawing.Size(94, 60)
        Me.ActionGroup.TabIndex = 178
        Me.ActionGroup.TabStop = False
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
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'RowMenu
        '
        Me.RowMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.RowMenu.Name = "ContextMenuStrip1"
        Me.RowMenu.Size = New System.Drawing.Size(160, 48)
        Me.RowMenu.Text = "Manage Alert"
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
        'StaffAdjustmentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(856, 661)
        Me.Controls.Add(Me.ExistingGroup)
        Me.Controls.Add(Me.EntryGroup)
        Me.Controls.Add(Me.ActionGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstaffacadjust"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Staff Account Adjustments"
        Me.ExistingGroup.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdjustmentGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EntryGroup.ResumeLayout(False)
        Me.EntryGroup.PerformLayout()
        CType(Me.ErrorAmtIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionGroup.ResumeLayout(False)
        Me.RowMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ExistingGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AdjustmentGrid As System.Windows.Forms.DataGridView
    Friend WithEvents EntryGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RemarksBox As System.Windows.Forms.TextBox
    Friend WithEvents TypeHintLabel As System.Windows.Forms.Label
    Friend WithEvents TypeCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents CreditNoteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ReverseRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents RequiredMark As System.Windows.Forms.Label
    Friend WithEvents AmountBox As System.Windows.Forms.TextBox
    Friend WithEvents ErrorAmtIcon As System.Windows.Forms.PictureBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ActionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RowMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
End Class
