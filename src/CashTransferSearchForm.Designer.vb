<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashTransferSearchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CashTransferSearchForm))
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransfersGrid = New System.Windows.Forms.DataGridView()
        Me.RecentTransfersGroup = New System.Windows.Forms.GroupBox()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.ActionsGroup = New System.Windows.Forms.GroupBox()
        Me.AddTransferButton = New System.Windows.Forms.Button()
        Me.ButtonsGroup = New System.Windows.Forms.GroupBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.PaidToLabel = New System.Windows.Forms.Label()
        Me.SearchGroup = New System.Windows.Forms.GroupBox()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaidToColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenu.SuspendLayout()
        CType(Me.TransfersGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RecentTransfersGroup.SuspendLayout()
        Me.ActionsGroup.SuspendLayout()
        Me.ButtonsGroup.SuspendLayout()
        Me.MessagePanel.SuspendLayout()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SearchGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.DeleteMenuItem})
        Me.ContextMenu.Name = "ContextMenuStrip1"
        Me.ContextMenu.Size = New System.Drawing.Size(138, 48)
        Me.ContextMenu.Text = "Manage Subscription"
        '
        'DetailsMenuItem
        '
        Me.DetailsMenuItem.BackColor = System.Drawing.Color.White
        Me.DetailsMenuItem.Image = ImageResources.IconInfoPopup24
        Me.DetailsMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DetailsMenuItem.Text = "View Details"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'TransfersGrid
        '
        Me.TransfersGrid.AllowUserToAddRows = False
        Me.TransfersGrid.AllowUserToDeleteRows = False
        Me.TransfersGrid.AllowUserToResizeColumns = False
        Me.TransfersGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TransfersGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.TransfersGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.TransfersGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TransfersGrid.CausesValidation = False
        Me.TransfersGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TransfersGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.TransfersGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TransfersGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.DateColumn, Me.PaidToColumn, Me.AmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TransfersGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.TransfersGrid.EnableHeadersVisualStyles = False
        Me.TransfersGrid.Location = New System.Drawing.Point(7, 19)
        Me.TransfersGrid.MultiSelect = False
        Me.TransfersGrid.Name = "DataGridView1"
        Me.TransfersGrid.ReadOnly = True
        Me.TransfersGrid.RowHeadersVisible = False
        Me.TransfersGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.TransfersGrid.ShowCellErrors = False
        Me.TransfersGrid.ShowCellToolTips = False
        Me.TransfersGrid.ShowEditingIcon = False
        Me.TransfersGrid.ShowRowErrors = False
        Me.TransfersGrid.Size = New System.Drawing.Size(1010, 485)
        Me.TransfersGrid.TabIndex = 2
        Me.TransfersGrid.TabStop = False
        '
        'RecentTransfersGroup
        '
        Me.RecentTransfersGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RecentTransfersGroup.Controls.Add(Me.TransfersGrid)
        Me.RecentTransfersGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RecentTransfersGroup.Location = New System.Drawing.Point(11, 159)
        Me.RecentTransfersGroup.Name = "GroupBoxData"
        Me.RecentTransfersGroup.Size = New System.Drawing.Size(1023, 510)
        Me.RecentTransfersGroup.TabIndex = 152
        Me.RecentTransfersGroup.TabStop = False
        Me.RecentTransfersGroup.Text = "Recent Transfer(s)"
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'ActionsGroup
        '
        Me.ActionsGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActionsGroup.Controls.Add(Me.AddTransferButton)
        Me.ActionsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroup.Location = New System.Drawing.Point(854, 99)
        Me.ActionsGroup.Name = "GroupBox4"
        Me.ActionsGroup.Size = New System.Drawing.Size(180, 54)
        Me.ActionsGroup.TabIndex = 153
        Me.ActionsGroup.TabStop = False
        '
        'AddTransferButton
        '
        Me.AddTransferButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddTransferButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddTransferButton.FlatAppearance.BorderSize = 0
        Me.AddTransferButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddTransferButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddTransferButton.ForeColor = System.Drawing.Color.White
        Me.AddTransferButton.Image = ImageResources.IconAddPlus24
        Me.AddTransferButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddTransferButton.Location = New System.Drawing.Point(6, 15)
        Me.AddTransferButton.Name = "btnadd"
        Me.AddTransferButton.Size = New System.Drawing.Size(168, 30)
        Me.AddTransferButton.TabIndex = 7
        Me.AddTransferButton.Text = "Add New Transfer"
        Me.AddTransferButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AddTransferButton.UseVisualStyleBackColor = False
        '
        'ButtonsGroup
        '
        Me.ButtonsGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonsGroup.Controls.Add(Me.ResetButton)
        Me.ButtonsGroup.Controls.Add(Me.SearchButton)
        Me.ButtonsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonsGroup.Location = New System.Drawing.Point(854, 12)
        Me.ButtonsGroup.Name = "GroupBox3"
        Me.ButtonsGroup.Size = New System.Drawing.Size(179, 81)
        Me.ButtonsGroup.TabIndex = 154
        Me.ButtonsGroup.TabStop = False
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.Red
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = ImageResources.IconRestart24
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(92, 23)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 40)
        Me.ResetButton.TabIndex = 8
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.Green
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(6, 23)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 40)
        Me.SearchButton.TabIndex = 7
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'MessageTimer
        '
        Me.MessageTimer.Interval = 3000
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(12, 3)
        Me.MessageLabel.Name = "lblmsg"
        Me.MessageLabel.Size = New System.Drawing.Size(22, 21)
        Me.MessageLabel.TabIndex = 0
        Me.MessageLabel.Text = "--"
        '
        'MessagePanel
        '
        Me.MessagePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessagePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MessagePanel.Controls.Add(Me.MessageLabel)
        Me.MessagePanel.Location = New System.Drawing.Point(-1, 0)
        Me.MessagePanel.Name = "PanelMessage"
        Me.MessagePanel.Size = New System.Drawing.Size(1046, 30)
        Me.MessagePanel.TabIndex = 155
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = ImageResources.IconLoading
        Me.ImageLoading.Location = New System.Drawing.Point(550, 349)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 157
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(487, 319)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 156
        Me.NoRecordsImage.TabStop = False
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(10, 23)
        Me.KeywordTextBox.MaxLength = 30
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(814, 30)
        Me.KeywordTextBox.TabIndex = 135
        '
        'PaidToLabel
        '
        Me.PaidToLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PaidToLabel.AutoSize = True
        Me.PaidToLabel.BackColor = System.Drawing.Color.White
        Me.PaidToLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PaidToLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.PaidToLabel.Location = New System.Drawing.Point(763, 29)
        Me.PaidToLabel.Name = "lblmask"
        Me.PaidToLabel.Size = New System.Drawing.Size(57, 17)
        Me.PaidToLabel.TabIndex = 136
        Me.PaidToLabel.Text = "Paid To"
        '
        'SearchGroup
        '
        Me.SearchGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchGroup.Controls.Add(Me.PaidToLabel)
        Me.SearchGroup.Controls.Add(Me.KeywordTextBox)
        Me.SearchGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchGroup.Location = New System.Drawing.Point(11, 12)
        Me.SearchGroup.Name = "GroupBox1"
        Me.SearchGroup.Size = New System.Drawing.Size(837, 81)
        Me.SearchGroup.TabIndex = 151
        Me.SearchGroup.TabStop = False
        Me.SearchGroup.Text = "Search"
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 70
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle3.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "TranDate"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.Width = 125
        '
        'PaidToColumn
        '
        Me.PaidToColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PaidToColumn.DataPropertyName = "FullName"
        Me.PaidToColumn.HeaderText = "Paid To"
        Me.PaidToColumn.Name = "PaidTo"
        Me.PaidToColumn.ReadOnly = True
        Me.PaidToColumn.Width = 250
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle4.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 125
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 438
        '
        'CashTransferSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1044, 681)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.ImageLoading)
        Me.Controls.Add(Me.NoRecordsImage)
        Me.Controls.Add(Me.RecentTransfersGroup)
        Me.Controls.Add(Me.ActionsGroup)
        Me.Controls.Add(Me.ButtonsGroup)
        Me.Controls.Add(Me.SearchGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchcashtransfers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Cash Transfers"
        Me.ContextMenu.ResumeLayout(False)
        CType(Me.TransfersGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RecentTransfersGroup.ResumeLayout(False)
        Me.ActionsGroup.ResumeLayout(False)
        Me.ButtonsGroup.ResumeLayout(False)
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SearchGroup.ResumeLayout(False)
        Me.SearchGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageLoading As PictureBox
    Friend WithEvents DetailsMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenu As ContextMenuStrip
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents TransfersGrid As DataGridView
    Friend WithEvents RecentTransfersGroup As GroupBox
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents AddTransferButton As Button
    Friend WithEvents ActionsGroup As GroupBox
    Friend WithEvents ResetButton As Button
    Friend WithEvents SearchButton As Button
    Friend WithEvents ButtonsGroup As GroupBox
    Friend WithEvents MessageTimer As System.Windows.Forms.Timer
    Friend WithEvents MessageLabel As Label
    Friend WithEvents MessagePanel As Panel
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents KeywordTextBox As TextBox
    Friend WithEvents PaidToLabel As Label
    Friend WithEvents SearchGroup As GroupBox
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As DataGridViewTextBoxColumn
    Friend WithEvents PaidToColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
End Class
