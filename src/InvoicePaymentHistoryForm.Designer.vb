<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoicePaymentHistoryForm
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvoicePaymentHistoryForm))
        Me.ExistingRecordsGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.PaymentGridView = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayModeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaidLabel = New System.Windows.Forms.Label()
        Me.ExistingRecordsGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExistingRecordsGroup
        '
        Me.ExistingRecordsGroup.Controls.Add(Me.LoadingImage)
        Me.ExistingRecordsGroup.Controls.Add(Me.NoRecordsImage)
        Me.ExistingRecordsGroup.Controls.Add(Me.PaymentGridView)
        Me.ExistingRecordsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingRecordsGroup.Location = New System.Drawing.Point(12, 12)
        Me.ExistingRecordsGroup.Name = "GroupBoxData"
        Me.ExistingRecordsGroup.Size = New System.Drawing.Size(1018, 435)
        Me.ExistingRecordsGroup.TabIndex = 218
        Me.ExistingRecordsGroup.TabStop = False
        Me.ExistingRecordsGroup.Text = "Existing Record(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(484, 203)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 169
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(421, 173)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 168
        Me.NoRecordsImage.TabStop = False
        '
        'PaymentGridView
        '
        Me.PaymentGridView.AllowUserToAddRows = False
        Me.PaymentGridView.AllowUserToDeleteRows = False
        Me.PaymentGridView.AllowUserToResizeColumns = False
        Me.PaymentGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PaymentGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.PaymentGridView.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PaymentGridView.CausesValidation = False
        Me.PaymentGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PaymentGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.PaymentGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PaymentGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.TranDateColumn, Me.ReceiptNoColumn, Me.AmountColumn, Me.PayModeColumn, Me.NumberColumn, Me.RemarksColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PaymentGridView.DefaultCellStyle = DataGridViewCellStyle3
        Me.PaymentGridView.EnableHeadersVisualStyles = False
        Me.PaymentGridView.Location = New System.Drawing.Point(6, 22)
        Me.PaymentGridView.Name = "DataGridView1"
        Me.PaymentGridView.ReadOnly = True
        Me.PaymentGridView.RowHeadersVisible = False
        Me.PaymentGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.PaymentGridView.ShowCellErrors = False
        Me.PaymentGridView.ShowCellToolTips = False
        Me.PaymentGridView.ShowEditingIcon = False
        Me.PaymentGridView.ShowRowErrors = False
        Me.PaymentGridView.Size = New System.Drawing.Size(1007, 407)
        Me.PaymentGridView.TabIndex = 163
        Me.PaymentGridView.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.HeaderText = "S.No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'TranDateColumn
        '
        Me.TranDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.TranDateColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.TranDateColumn.HeaderText = "Date"
        Me.TranDateColumn.Name = "TranDate"
        Me.TranDateColumn.ReadOnly = True
        '
        'ReceiptNoColumn
        '
        Me.ReceiptNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReceiptNoColumn.DataPropertyName = "ReceiptNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ReceiptNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.ReceiptNoColumn.HeaderText = "Receipt No."
        Me.ReceiptNoColumn.Name = "ReceiptNo"
        Me.ReceiptNoColumn.ReadOnly = True
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 90
        '
        'PayModeColumn
        '
        Me.PayModeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayModeColumn.DataPropertyName = "PaymentMode"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayModeColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.PayModeColumn.HeaderText = "Pay Mode"
        Me.PayModeColumn.Name = "PayMode"
        Me.PayModeColumn.ReadOnly = True
        Me.PayModeColumn.Width = 125
        '
        'NumberColumn
        '
        Me.NumberColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NumberColumn.DataPropertyName = "PaymentRef"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NumberColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.NumberColumn.HeaderText = "Payment Ref."
        Me.NumberColumn.Name = "Number"
        Me.NumberColumn.ReadOnly = True
        Me.NumberColumn.Width = 125
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 400
        '
        'PaidLabel
        '
        Me.PaidLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaidLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaidLabel.Location = New System.Drawing.Point(9, 453)
        Me.PaidLabel.Name = "lblpaid"
        Me.PaidLabel.Size = New System.Drawing.Size(165, 19)
        Me.PaidLabel.TabIndex = 260
        Me.PaidLabel.Text = "Total : 0"
        Me.PaidLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InvoicePaymentHistoryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1041, 478)
        Me.Controls.Add(Me.PaidLabel)
        Me.Controls.Add(Me.ExistingRecordsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frminvpayhistory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice Payment History"
        Me.ExistingRecordsGroup.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ExistingRecordsGroup As GroupBox
    Friend WithEvents PaymentGridView As DataGridView
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents TranDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReceiptNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents PayModeColumn As DataGridViewTextBoxColumn
    Friend WithEvents NumberColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents PaidLabel As Label
End Class
