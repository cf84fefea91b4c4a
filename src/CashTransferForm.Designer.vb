<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashTransferForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CashTransferForm))
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.PaidToRequiredMark = New System.Windows.Forms.Label()
        Me.AmountRequiredMark = New System.Windows.Forms.Label()
        Me.PaidToBox = New System.Windows.Forms.TextBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.RemarksBox = New System.Windows.Forms.TextBox()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.PaidToLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.PaidToErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.BalancePanel = New System.Windows.Forms.Panel()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox.SuspendLayout()
        Me.DetailsGroupBox.SuspendLayout()
        CType(Me.PaidToErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BalancePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(153, 70)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 184
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PaidToRequiredMark
        '
        Me.PaidToRequiredMark.AutoSize = True
        Me.PaidToRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaidToRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PaidToRequiredMark.Location = New System.Drawing.Point(64, 109)
        Me.PaidToRequiredMark.Name = "Label7"
        Me.PaidToRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PaidToRequiredMark.TabIndex = 129
        Me.PaidToRequiredMark.Text = "*"
        '
        'AmountRequiredMark
        '
        Me.AmountRequiredMark.AutoSize = True
        Me.AmountRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.AmountRequiredMark.Location = New System.Drawing.Point(69, 71)
        Me.AmountRequiredMark.Name = "Label3"
        Me.AmountRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.AmountRequiredMark.TabIndex = 128
        Me.AmountRequiredMark.Text = "*"
        '
        'PaidToBox
        '
        Me.PaidToBox.Location = New System.Drawing.Point(152, 109)
        Me.PaidToBox.MaxLength = 50
        Me.PaidToBox.Name = "txtpaidto"
        Me.PaidToBox.Size = New System.Drawing.Size(244, 23)
        Me.PaidToBox.TabIndex = 3
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(152, 31)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(244, 23)
        Me.DatePicker.TabIndex = 0
        '
        'RemarksBox
        '
        Me.RemarksBox.Location = New System.Drawing.Point(152, 148)
        Me.RemarksBox.MaxLength = 200
        Me.RemarksBox.Multiline = True
        Me.RemarksBox.Name = "txtremarks"
        Me.RemarksBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarksBox.Size = New System.Drawing.Size(244, 70)
        Me.RemarksBox.TabIndex = 4
        '
        'AmountBox
        '
        Me.AmountBox.Location = New System.Drawing.Point(182, 70)
        Me.AmountBox.MaxLength = 10
        Me.AmountBox.Name = "txtamt"
        Me.AmountBox.ReadOnly = True
        Me.AmountBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountBox.TabIndex = 2
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel.Location = New System.Drawing.Point(22, 34)
        Me.DateLabel.Name = "Label15"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 18
        Me.DateLabel.Text = "Date"
        '
        'PaidToLabel
        '
        Me.PaidToLabel.AutoSize = True
        Me.PaidToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaidToLabel.Location = New System.Drawing.Point(21, 112)
        Me.PaidToLabel.Name = "Label5"
        Me.PaidToLabel.Size = New System.Drawing.Size(46, 15)
        Me.PaidToLabel.TabIndex = 5
        Me.PaidToLabel.Text = "Paid To"
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(22, 74)
        Me.AmountLabel.Name = "Label4"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 4
        Me.AmountLabel.Text = "Amount"
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(21, 151)
        Me.RemarksLabel.Name = "Label2"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 2
        Me.RemarksLabel.Text = "Remarks"
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(355, 249)
        Me.SaveGroupBox.Name = "GroupBox3"
        Me.SaveGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroupBox.TabIndex = 134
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
        Me.SaveButton.Location = New System.Drawing.Point(5, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'DetailsGroupBox
        '
        Me.DetailsGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.DetailsGroupBox.Controls.Add(Me.PaidToErrorIcon)
        Me.DetailsGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.DetailsGroupBox.Controls.Add(Me.PaidToRequiredMark)
        Me.DetailsGroupBox.Controls.Add(Me.AmountRequiredMark)
        Me.DetailsGroupBox.Controls.Add(Me.PaidToBox)
        Me.DetailsGroupBox.Controls.Add(Me.DatePicker)
        Me.DetailsGroupBox.Controls.Add(Me.RemarksBox)
        Me.DetailsGroupBox.Controls.Add(Me.AmountBox)
        Me.DetailsGroupBox.Controls.Add(Me.DateLabel)
        Me.DetailsGroupBox.Controls.Add(Me.PaidToLabel)
        Me.DetailsGroupBox.Controls.Add(Me.AmountLabel)
        Me.DetailsGroupBox.Controls.Add(Me.RemarksLabel)
        Me.DetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.DetailsGroupBox.Name = "GroupBox1"
        Me.DetailsGroupBox.Size = New System.Drawing.Size(437, 231)
        Me.DetailsGroupBox.TabIndex = 133
        Me.DetailsGroupBox.TabStop = False
        Me.DetailsGroupBox.Text = "Cash Transfer Details"
        '
        'PaidToErrorIcon
        '
        Me.PaidToErrorIcon.Image = ImageResources.IconError24
        Me.PaidToErrorIcon.Location = New System.Drawing.Point(402, 108)
        Me.PaidToErrorIcon.Name = "ErrorPaidTo"
        Me.PaidToErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PaidToErrorIcon.TabIndex = 134
        Me.PaidToErrorIcon.TabStop = False
        Me.PaidToErrorIcon.Visible = False
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(402, 69)
        Me.AmountErrorIcon.Name = "ErrorAmount"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 133
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'BalancePanel
        '
        Me.BalancePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BalancePanel.Controls.Add(Me.BalanceLabel)
        Me.BalancePanel.Location = New System.Drawing.Point(12, 270)
        Me.BalancePanel.Name = "Panel1"
        Me.BalancePanel.Size = New System.Drawing.Size(285, 30)
        Me.BalancePanel.TabIndex = 165
        '
        'BalanceLabel
        '
        Me.BalanceLabel.AutoSize = True
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BalanceLabel.Location = New System.Drawing.Point(3, 7)
        Me.BalanceLabel.Name = "lbltotal"
        Me.BalanceLabel.Size = New System.Drawing.Size(153, 17)
        Me.BalanceLabel.TabIndex = 9
        Me.BalanceLabel.Text = "Available Balance : 0.00"
        '
        'CashTransferForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(461, 319)
        Me.Controls.Add(Me.BalancePanel)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.DetailsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcashtransfer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Cash Transfer"
        Me.SaveGroupBox.ResumeLayout(False)
        Me.DetailsGroupBox.ResumeLayout(False)
        Me.DetailsGroupBox.PerformLayout()
        CType(Me.PaidToErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BalancePanel.ResumeLayout(False)
        Me.BalancePanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents PaidToErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PaidToRequiredMark As System.Windows.Forms.Label
    Friend WithEvents AmountRequiredMark As System.Windows.Forms.Label
    Friend WithEvents PaidToBox As System.Windows.Forms.TextBox
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents RemarksBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountBox As System.Windows.Forms.TextBox
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents PaidToLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents DetailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents BalancePanel As System.Windows.Forms.Panel
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
End Class
