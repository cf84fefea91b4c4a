<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountAdjustmentForm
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
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountAdjustmentForm))
        Me.AddEntryGroupBox = New System.Windows.Forms.GroupBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.TypeMessageLabel = New System.Windows.Forms.Label()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.CreditNoteRadio = New System.Windows.Forms.RadioButton()
        Me.DebitNoteRadio = New System.Windows.Forms.RadioButton()
        Me.CurrencySignLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountErrorPicture = New System.Windows.Forms.PictureBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.RecentGroupBox = New System.Windows.Forms.GroupBox()
        Me.NoRecordsPicture = New System.Windows.Forms.PictureBox()
        Me.RecentAdjustmentsGrid = New System.Windows.Forms.DataGridView()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddEntryGroupBox.SuspendLayout()
        CType(Me.AmountErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroupBox.SuspendLayout()
        Me.RecentGroupBox.SuspendLayout()
        CType(Me.NoRecordsPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecentAdjustmentsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddEntryGroupBox
        '
        Me.AddEntryGroupBox.Controls.Add(Me.DatePicker)
        Me.AddEntryGroupBox.Controls.Add(Me.DateLabel)
        Me.AddEntryGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.AddEntryGroupBox.Controls.Add(Me.TypeMessageLabel)
        Me.AddEntryGroupBox.Controls.Add(Me.TypeLabel)
        Me.AddEntryGroupBox.Controls.Add(Me.CreditNoteRadio)
        Me.AddEntryGroupBox.Controls.Add(Me.DebitNoteRadio)
        Me.AddEntryGroupBox.Controls.Add(Me.CurrencySignLabel)
        Me.AddEntryGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.AddEntryGroupBox.Controls.Add(Me.AmountTextBox)
        Me.AddEntryGroupBox.Controls.Add(Me.AmountErrorPicture)
        Me.AddEntryGroupBox.Controls.Add(Me.RemarksLabel)
        Me.AddEntryGroupBox.Controls.Add(Me.AmountLabel)
        Me.AddEntryGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddEntryGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AddEntryGroupBox.Name = "GroupBox3"
        Me.AddEntryGroupBox.Size = New System.Drawing.Size(832, 193)
        Me.AddEntryGroupBox.TabIndex = 163
        Me.AddEntryGroupBox.TabStop = False
        Me.AddEntryGroupBox.Text = "Add Adjustment Entry"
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
        Me.DateLabel.TabIndex = 186
        Me.DateLabel.Text = "Date"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(139, 147)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(605, 38)
        Me.RemarksTextBox.TabIndex = 4
        '
        'TypeMessageLabel
        '
        Me.TypeMessageLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TypeMessageLabel.Location = New System.Drawing.Point(137, 50)
        Me.TypeMessageLabel.Name = "lbltypemsg"
        Me.TypeMessageLabel.Size = New System.Drawing.Size(689, 26)
        Me.TypeMessageLabel.TabIndex = 185
        Me.TypeMessageLabel.Text = "Will add a debit of the amount entered to the customer account. i.e. If 100 is ent" & _
    "ered then the account will be in debit by 100."
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Location = New System.Drawing.Point(22, 30)
        Me.TypeLabel.Name = "Label1"
        Me.TypeLabel.Size = New System.Drawing.Size(31, 15)
        Me.TypeLabel.TabIndex = 184
        Me.TypeLabel.Text = "Type"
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
        'DebitNoteRadio
        '
        Me.DebitNoteRadio.AutoSize = True
        Me.DebitNoteRadio.Checked = True
        Me.DebitNoteRadio.Location = New System.Drawing.Point(139, 28)
        Me.DebitNoteRadio.Name = "rbreverse"
        Me.DebitNoteRadio.Size = New System.Drawing.Size(69, 19)
        Me.DebitNoteRadio.TabIndex = 0
        Me.DebitNoteRadio.TabStop = True
        Me.DebitNoteRadio.Text = "Debit (-)"
        Me.DebitNoteRadio.UseVisualStyleBackColor = True
        '
        'CurrencySignLabel
        '
        Me.CurrencySignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySignLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencySignLabel.Location = New System.Drawing.Point(140, 113)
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
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(69, 113)
        Me.RequiredMarkLabel.Name = "Label19"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 149
        Me.RequiredMarkLabel.Text = "*"
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(169, 113)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountTextBox.TabIndex = 3
        '
        'AmountErrorPicture
        '
        Me.AmountErrorPicture.Image = ImageResources.IconError24
        Me.AmountErrorPicture.Location = New System.Drawing.Point(389, 112)
        Me.AmountErrorPicture.Name = "ErrorAmt"
        Me.AmountErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorPicture.TabIndex = 132
        Me.AmountErrorPicture.TabStop = False
        Me.AmountErrorPicture.Visible = False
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
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(750, 209)
        Me.SaveGroupBox.Name = "GroupBox7"
        Me.SaveGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroupBox.TabIndex = 167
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
        'RecentGroupBox
        '
        Me.RecentGroupBox.Controls.Add(Me.NoRecordsPicture)
        Me.RecentGroupBox.Controls.Add(Me.RecentAdjustmentsGrid)
        Me.RecentGroupBox.Location = New System.Drawing.Point(12, 275)
        Me.RecentGroupBox.Name = "GroupBox13"
        Me.RecentGroupBox.Size = New System.Drawing.Size(832, 374)
        Me.RecentGroupBox.TabIndex = 168
        Me.RecentGroupBox.TabStop = False
        Me.RecentGroupBox.Text = "Recent Adjustment(s)"
        '
        'NoRecordsPicture
        '
        Me.NoRecordsPicture.Image = ImageResources.IconNoResult
        Me.NoRecordsPicture.Location = New System.Drawing.Point(328, 131)
        Me.NoRecordsPicture.Name = "ImageNoRecords"
        Me.NoRecordsPicture.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPicture.TabIndex = 177
        Me.NoRecordsPicture.TabStop = False
        '
        'RecentAdjustmentsGrid
        '
        Me.RecentAdjustmentsGrid.AllowUserToAddRows = False
        Me.RecentAdjustmentsGrid.AllowUserToDeleteRows = False
        Me.RecentAdjustmentsGrid.AllowUserToResizeColumns = False
        Me.RecentAdjustmentsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RecentAdjustmentsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.RecentAdjustmentsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.RecentAdjustmentsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RecentAdjustmentsGrid.CausesValidation = False
        Me.RecentAdjustmentsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RecentAdjustmentsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.RecentAdjustmentsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RecentAdjustmentsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateColumn, Me.TypeColumn, Me.AmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RecentAdjustmentsGrid.DefaultCellStyle = DataGridViewCellStyle25
        Me.RecentAdjustmentsGrid.EnableHeadersVisualStyles = False
        Me.RecentAdjustmentsGrid.Location = New System.Drawing.Point(6, 17)
        Me.RecentAdjustmentsGrid.Name = "DataGridView1"
        Me.RecentAdjustmentsGrid.ReadOnly = True
        Me.RecentAdjustmentsGrid.RowHeadersVisible = False
        Me.RecentAdjustmentsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RecentAdjustmentsGrid.ShowCellErrors = False
        Me.RecentAdjustmentsGrid.ShowCellToolTips = False
        Me.RecentAdjustmentsGrid.ShowEditingIcon = False
        Me.RecentAdjustmentsGrid.ShowRowErrors = False
        Me.RecentAdjustmentsGrid.Size = New System.Drawing.Size(819, 354)
        Me.RecentAdjustmentsGrid.TabIndex = 100
        Me.RecentAdjustmentsGrid.TabStop = False
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "AdjDate"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle21
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "DataGridViewTextBoxColumn7"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.Width = 122
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "AdjType"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "AdjType"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 150
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "AdjAmt"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amt"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle24
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 395
        '
        'LoadGridWorker
        '
        Me.LoadGridWorker.WorkerSupportsCancellation = True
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
        'AccountAdjustmentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(856, 661)
        Me.Controls.Add(Me.RecentGroupBox)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.AddEntryGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmemaccountadjust"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account Adjustments"
        Me.AddEntryGroupBox.ResumeLayout(False)
        Me.AddEntryGroupBox.PerformLayout()
        CType(Me.AmountErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroupBox.ResumeLayout(False)
        Me.RecentGroupBox.ResumeLayout(False)
        CType(Me.NoRecordsPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecentAdjustmentsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddEntryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CurrencySignLabel As System.Windows.Forms.Label
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountErrorPicture As System.Windows.Forms.PictureBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents TypeMessageLabel As System.Windows.Forms.Label
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents CreditNoteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DebitNoteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents RecentGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RecentAdjustmentsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents NoRecordsPicture As System.Windows.Forms.PictureBox
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
