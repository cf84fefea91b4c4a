<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GstCalculatorForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GstCalculatorForm))
        Me.RateGroupBox = New System.Windows.Forms.GroupBox()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.CustomRateLabel = New System.Windows.Forms.Label()
        Me.OrLabel = New System.Windows.Forms.Label()
        Me.RateComboBox = New System.Windows.Forms.ComboBox()
        Me.CustomRateTextBox = New System.Windows.Forms.TextBox()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectLabel = New System.Windows.Forms.Label()
        Me.SelectRateLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.AmountPanel = New System.Windows.Forms.Panel()
        Me.AmountValueLabel = New System.Windows.Forms.Label()
        Me.AmountCaptionLabel = New System.Windows.Forms.Label()
        Me.GstPanel = New System.Windows.Forms.Panel()
        Me.GstValueLabel = New System.Windows.Forms.Label()
        Me.GstCaptionLabel = New System.Windows.Forms.Label()
        Me.GstAmountPanel = New System.Windows.Forms.Panel()
        Me.GstAmountValueLabel = New System.Windows.Forms.Label()
        Me.GstAmountCaptionLabel = New System.Windows.Forms.Label()
        Me.NetAmountPanel = New System.Windows.Forms.Panel()
        Me.NetAmountValueLabel = New System.Windows.Forms.Label()
        Me.NetAmountCaptionLabel = New System.Windows.Forms.Label()
        Me.RateGroupBox.SuspendLayout()
        Me.AmountPanel.SuspendLayout()
        Me.GstPanel.SuspendLayout()
        Me.GstAmountPanel.SuspendLayout()
        Me.NetAmountPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'RateGroupBox
        '
        Me.RateGroupBox.Controls.Add(Me.PercentLabel)
        Me.RateGroupBox.Controls.Add(Me.CustomRateLabel)
        Me.RateGroupBox.Controls.Add(Me.OrLabel)
        Me.RateGroupBox.Controls.Add(Me.RateComboBox)
        Me.RateGroupBox.Controls.Add(Me.CustomRateTextBox)
        Me.RateGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.RateGroupBox.Controls.Add(Me.AmountTextBox)
        Me.RateGroupBox.Controls.Add(Me.TypeComboBox)
        Me.RateGroupBox.Controls.Add(Me.SelectLabel)
        Me.RateGroupBox.Controls.Add(Me.SelectRateLabel)
        Me.RateGroupBox.Controls.Add(Me.AmountLabel)
        Me.RateGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RateGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.RateGroupBox.Name = "GroupBox1"
        Me.RateGroupBox.Size = New System.Drawing.Size(618, 186)
        Me.RateGroupBox.TabIndex = 132
        Me.RateGroupBox.TabStop = False
        Me.RateGroupBox.Text = "Goods and Service Tax Calculator"
        '
        'PercentLabel
        '
        Me.PercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PercentLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.PercentLabel.ForeColor = System.Drawing.Color.White
        Me.PercentLabel.Location = New System.Drawing.Point(549, 136)
        Me.PercentLabel.Name = "Label14"
        Me.PercentLabel.Size = New System.Drawing.Size(30, 27)
        Me.PercentLabel.TabIndex = 188
        Me.PercentLabel.Text = "%"
        Me.PercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CustomRateLabel
        '
        Me.CustomRateLabel.AutoSize = True
        Me.CustomRateLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.CustomRateLabel.Location = New System.Drawing.Point(331, 113)
        Me.CustomRateLabel.Name = "Label6"
        Me.CustomRateLabel.Size = New System.Drawing.Size(123, 20)
        Me.CustomRateLabel.TabIndex = 187
        Me.CustomRateLabel.Text = "Custom GST Rate"
        '
        'OrLabel
        '
        Me.OrLabel.AutoSize = True
        Me.OrLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.OrLabel.Location = New System.Drawing.Point(292, 139)
        Me.OrLabel.Name = "Label1"
        Me.OrLabel.Size = New System.Drawing.Size(33, 20)
        Me.OrLabel.TabIndex = 186
        Me.OrLabel.Text = "(or)"
        '
        'RateComboBox
        '
        Me.RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RateComboBox.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.RateComboBox.FormattingEnabled = True
        Me.RateComboBox.Items.AddRange(New Object() {"5%", "12%", "18%", "28%"})
        Me.RateComboBox.Location = New System.Drawing.Point(38, 136)
        Me.RateComboBox.Name = "cmbrate"
        Me.RateComboBox.Size = New System.Drawing.Size(244, 28)
        Me.RateComboBox.TabIndex = 2
        '
        'CustomRateTextBox
        '
        Me.CustomRateTextBox.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.CustomRateTextBox.Location = New System.Drawing.Point(335, 136)
        Me.CustomRateTextBox.MaxLength = 5
        Me.CustomRateTextBox.Name = "txtrate"
        Me.CustomRateTextBox.Size = New System.Drawing.Size(244, 27)
        Me.CustomRateTextBox.TabIndex = 7
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(39, 62)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 27)
        Me.CurrencyLabel.TabIndex = 184
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.AmountTextBox.Location = New System.Drawing.Point(68, 62)
        Me.AmountTextBox.MaxLength = 8
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(214, 27)
        Me.AmountTextBox.TabIndex = 0
        '
        'TypeComboBox
        '
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"Add GST", "Remove GST"})
        Me.TypeComboBox.Location = New System.Drawing.Point(334, 61)
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(244, 28)
        Me.TypeComboBox.TabIndex = 1
        '
        'SelectLabel
        '
        Me.SelectLabel.AutoSize = True
        Me.SelectLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.SelectLabel.Location = New System.Drawing.Point(331, 39)
        Me.SelectLabel.Name = "Label9"
        Me.SelectLabel.Size = New System.Drawing.Size(49, 20)
        Me.SelectLabel.TabIndex = 9
        Me.SelectLabel.Text = "Select"
        '
        'SelectRateLabel
        '
        Me.SelectRateLabel.AutoSize = True
        Me.SelectRateLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.SelectRateLabel.Location = New System.Drawing.Point(35, 113)
        Me.SelectRateLabel.Name = "Label5"
        Me.SelectRateLabel.Size = New System.Drawing.Size(113, 20)
        Me.SelectRateLabel.TabIndex = 5
        Me.SelectRateLabel.Text = "Select GST Rate"
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.AmountLabel.Location = New System.Drawing.Point(35, 39)
        Me.AmountLabel.Name = "Label4"
        Me.AmountLabel.Size = New System.Drawing.Size(62, 20)
        Me.AmountLabel.TabIndex = 4
        Me.AmountLabel.Text = "Amount"
        '
        'AmountPanel
        '
        Me.AmountPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AmountPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AmountPanel.Controls.Add(Me.AmountValueLabel)
        Me.AmountPanel.Controls.Add(Me.AmountCaptionLabel)
        Me.AmountPanel.Location = New System.Drawing.Point(12, 204)
        Me.AmountPanel.Name = "Panel1"
        Me.AmountPanel.Size = New System.Drawing.Size(150, 100)
        Me.AmountPanel.TabIndex = 133
        '
        'AmountValueLabel
        '
        Me.AmountValueLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.AmountValueLabel.ForeColor = System.Drawing.Color.White
        Me.AmountValueLabel.Location = New System.Drawing.Point(-1, 49)
        Me.AmountValueLabel.Name = "lblamt"
        Me.AmountValueLabel.Size = New System.Drawing.Size(150, 29)
        Me.AmountValueLabel.TabIndex = 135
        Me.AmountValueLabel.Text = "Rs. 0.00"
        Me.AmountValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountCaptionLabel
        '
        Me.AmountCaptionLabel.AutoSize = True
        Me.AmountCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AmountCaptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AmountCaptionLabel.Location = New System.Drawing.Point(45, 10)
        Me.AmountCaptionLabel.Name = "Label2"
        Me.AmountCaptionLabel.Size = New System.Drawing.Size(59, 19)
        Me.AmountCaptionLabel.TabIndex = 134
        Me.AmountCaptionLabel.Text = "Amount"
        '
        'GstPanel
        '
        Me.GstPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.GstPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GstPanel.Controls.Add(Me.GstValueLabel)
        Me.GstPanel.Controls.Add(Me.GstCaptionLabel)
        Me.GstPanel.Location = New System.Drawing.Point(168, 204)
        Me.GstPanel.Name = "Panel2"
        Me.GstPanel.Size = New System.Drawing.Size(150, 100)
        Me.GstPanel.TabIndex = 136
        '
        'GstValueLabel
        '
        Me.GstValueLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.GstValueLabel.ForeColor = System.Drawing.Color.White
        Me.GstValueLabel.Location = New System.Drawing.Point(-1, 49)
        Me.GstValueLabel.Name = "lblgst"
        Me.GstValueLabel.Size = New System.Drawing.Size(150, 29)
        Me.GstValueLabel.TabIndex = 135
        Me.GstValueLabel.Text = "0%"
        Me.GstValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GstCaptionLabel
        '
        Me.GstCaptionLabel.AutoSize = True
        Me.GstCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.GstCaptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GstCaptionLabel.Location = New System.Drawing.Point(49, 10)
        Me.GstCaptionLabel.Name = "Label8"
        Me.GstCaptionLabel.Size = New System.Drawing.Size(48, 19)
        Me.GstCaptionLabel.TabIndex = 134
        Me.GstCaptionLabel.Text = "GST %"
        Me.GstCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GstAmountPanel
        '
        Me.GstAmountPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.GstAmountPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GstAmountPanel.Controls.Add(Me.GstAmountValueLabel)
        Me.GstAmountPanel.Controls.Add(Me.GstAmountCaptionLabel)
        Me.GstAmountPanel.Location = New System.Drawing.Point(324, 204)
        Me.GstAmountPanel.Name = "Panel3"
        Me.GstAmountPanel.Size = New System.Drawing.Size(150, 100)
        Me.GstAmountPanel.TabIndex = 136
        '
        'GstAmountValueLabel
        '
        Me.GstAmountValueLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.GstAmountValueLabel.ForeColor = System.Drawing.Color.White
        Me.GstAmountValueLabel.Location = New System.Drawing.Point(-1, 49)
        Me.GstAmountValueLabel.Name = "lblgstamt"
        Me.GstAmountValueLabel.Size = New System.Drawing.Size(150, 29)
        Me.GstAmountValueLabel.TabIndex = 135
        Me.GstAmountValueLabel.Text = "Rs. 0.00"
        Me.GstAmountValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GstAmountCaptionLabel
        '
        Me.GstAmountCaptionLabel.AutoSize = True
        Me.GstAmountCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.GstAmountCaptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GstAmountCaptionLabel.Location = New System.Drawing.Point(29, 10)
        Me.GstAmountCaptionLabel.Name = "Label11"
        Me.GstAmountCaptionLabel.Size = New System.Drawing.Size(87, 19)
        Me.GstAmountCaptionLabel.TabIndex = 134
        Me.GstAmountCaptionLabel.Text = "GST Amount"
        '
        'NetAmountPanel
        '
        Me.NetAmountPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.NetAmountPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NetAmountPanel.Controls.Add(Me.NetAmountValueLabel)
        Me.NetAmountPanel.Controls.Add(Me.NetAmountCaptionLabel)
        Me.NetAmountPanel.Location = New System.Drawing.Point(480, 204)
        Me.NetAmountPanel.Name = "Panel4"
        Me.NetAmountPanel.Size = New System.Drawing.Size(150, 100)
        Me.NetAmountPanel.TabIndex = 136
        '
        'NetAmountValueLabel
        '
        Me.NetAmountValueLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.NetAmountValueLabel.ForeColor = System.Drawing.Color.White
        Me.NetAmountValueLabel.Location = New System.Drawing.Point(-1, 49)
        Me.NetAmountValueLabel.Name = "lblnetamt"
        Me.NetAmountValueLabel.Size = New System.Drawing.Size(150, 29)
        Me.NetAmountValueLabel.TabIndex = 135
        Me.NetAmountValueLabel.Text = "Rs. 0.00"
        Me.NetAmountValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NetAmountCaptionLabel
        '
        Me.NetAmountCaptionLabel.AutoSize = True
        Me.NetAmountCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.NetAmountCaptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.NetAmountCaptionLabel.Location = New System.Drawing.Point(31, 10)
        Me.NetAmountCaptionLabel.Name = "Label13"
        Me.NetAmountCaptionLabel.Size = New System.Drawing.Size(85, 19)
        Me.NetAmountCaptionLabel.TabIndex = 134
        Me.NetAmountCaptionLabel.Text = "Net Amount"
        '
        'GstCalculatorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(646, 316)
        Me.Controls.Add(Me.NetAmountPanel)
        Me.Controls.Add(Me.GstAmountPanel)
        Me.Controls.Add(Me.GstPanel)
        Me.Controls.Add(Me.AmountPanel)
        Me.Controls.Add(Me.RateGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtoolgstcalculator"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GST Calculator"
        Me.RateGroupBox.ResumeLayout(False)
        Me.RateGroupBox.PerformLayout()
        Me.AmountPanel.ResumeLayout(False)
        Me.AmountPanel.PerformLayout()
        Me.GstPanel.ResumeLayout(False)
        Me.GstPanel.PerformLayout()
        Me.GstAmountPanel.ResumeLayout(False)
        Me.GstAmountPanel.PerformLayout()
        Me.NetAmountPanel.ResumeLayout(False)
        Me.NetAmountPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RateGroupBox As GroupBox
    Friend WithEvents CustomRateLabel As Label
    Friend WithEvents OrLabel As Label
    Friend WithEvents RateComboBox As ComboBox
    Friend WithEvents CustomRateTextBox As TextBox
    Friend WithEvents CurrencyLabel As Label
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents TypeComboBox As ComboBox
    Friend WithEvents SelectLabel As Label
    Friend WithEvents SelectRateLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents AmountPanel As Panel
    Friend WithEvents AmountValueLabel As Label
    Friend WithEvents AmountCaptionLabel As Label
    Friend WithEvents GstPanel As Panel
    Friend WithEvents GstValueLabel As Label
    Friend WithEvents GstCaptionLabel As Label
    Friend WithEvents GstAmountPanel As Panel
    Friend WithEvents GstAmountValueLabel As Label
    Friend WithEvents GstAmountCaptionLabel As Label
    Friend WithEvents NetAmountPanel As Panel
    Friend WithEvents NetAmountValueLabel As Label
    Friend WithEvents NetAmountCaptionLabel As Label
    Friend WithEvents PercentLabel As Label
End Class
