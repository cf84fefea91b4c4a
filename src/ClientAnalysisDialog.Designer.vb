<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ClientAnalysisDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientAnalysisDialog))
        Me.StatsPanel = New System.Windows.Forms.Panel()
        Me.DueAmountLabel = New System.Windows.Forms.Label()
        Me.TotalItemsLabel = New System.Windows.Forms.Label()
        Me.PaymentHeaderLabel = New System.Windows.Forms.Label()
        Me.TotalPaymentLabel = New System.Windows.Forms.Label()
        Me.InvoicesHeaderLabel = New System.Windows.Forms.Label()
        Me.ProfitLabel = New System.Windows.Forms.Label()
        Me.ProfitHeaderLabel = New System.Windows.Forms.Label()
        Me.InvoiceCountLabel = New System.Windows.Forms.Label()
        Me.TotalSaleLabel = New System.Windows.Forms.Label()
        Me.TotalSaleHeaderLabel = New System.Windows.Forms.Label()
        Me.PeriodComboBox = New System.Windows.Forms.ComboBox()
        Me.StatsTitleLabel = New System.Windows.Forms.Label()
        Me.StatsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatsPanel
        '
        Me.StatsPanel.BackColor = System.Drawing.Color.White
        Me.StatsPanel.Controls.Add(Me.DueAmountLabel)
        Me.StatsPanel.Controls.Add(Me.TotalItemsLabel)
        Me.StatsPanel.Controls.Add(Me.PaymentHeaderLabel)
        Me.StatsPanel.Controls.Add(Me.TotalPaymentLabel)
        Me.StatsPanel.Controls.Add(Me.InvoicesHeaderLabel)
        Me.StatsPanel.Controls.Add(Me.ProfitLabel)
        Me.StatsPanel.Controls.Add(Me.ProfitHeaderLabel)
        Me.StatsPanel.Controls.Add(Me.InvoiceCountLabel)
        Me.StatsPanel.Controls.Add(Me.TotalSaleLabel)
        Me.StatsPanel.Controls.Add(Me.TotalSaleHeaderLabel)
        Me.StatsPanel.Controls.Add(Me.PeriodComboBox)
        Me.StatsPanel.Controls.Add(Me.StatsTitleLabel)
        Me.StatsPanel.Location = New System.Drawing.Point(12, 12)
        Me.StatsPanel.Name = "StatsPanel"
        Me.StatsPanel.Size = New System.Drawing.Size(494, 170)
        Me.StatsPanel.TabIndex = 3
        '
        'DueAmountLabel
        '
        Me.DueAmountLabel.AutoSize = True
        Me.DueAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.DueAmountLabel.ForeColor = System.Drawing.Color.Gray
        Me.DueAmountLabel.Location = New System.Drawing.Point(5, 153)
        Me.DueAmountLabel.Name = "DueAmountLabel"
        Me.DueAmountLabel.Size = New System.Drawing.Size(135, 13)
        Me.DueAmountLabel.TabIndex = 309
        Me.DueAmountLabel.Text = "CURRENT DUE AMOUNT"
        '
        'TotalItemsLabel
        '
        Me.TotalItemsLabel.AutoSize = True
        Me.TotalItemsLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.TotalItemsLabel.ForeColor = System.Drawing.Color.Gray
        Me.TotalItemsLabel.Location = New System.Drawing.Point(4, 132)
        Me.TotalItemsLabel.Name = "TotalItemsLabel"
        Me.TotalItemsLabel.Size = New System.Drawing.Size(19, 21)
        Me.TotalItemsLabel.TabIndex = 308
        Me.TotalItemsLabel.Text = "0"
        '
        'PaymentHeaderLabel
        '
        Me.PaymentHeaderLabel.AutoSize = True
        Me.PaymentHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.PaymentHeaderLabel.ForeColor = System.Drawing.Color.Gray
        Me.PaymentHeaderLabel.Location = New System.Drawing.Point(240, 105)
        Me.PaymentHeaderLabel.Name = "PaymentHeaderLabel"
        Me.PaymentHeaderLabel.Size = New System.Drawing.Size(148, 13)
        Me.PaymentHeaderLabel.TabIndex = 307
        Me.PaymentHeaderLabel.Text = "TOTAL PAYMENT RECIEVED"
        '
        'TotalPaymentLabel
        '
        Me.TotalPaymentLabel.AutoSize = True
        Me.TotalPaymentLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.TotalPaymentLabel.ForeColor = System.Drawing.Color.Gray
        Me.TotalPaymentLabel.Location = New System.Drawing.Point(239, 84)
        Me.TotalPaymentLabel.Name = "TotalPaymentLabel"
        Me.TotalPaymentLabel.Size = New System.Drawing.Size(19, 21)
        Me.TotalPaymentLabel.TabIndex = 306
        Me.TotalPaymentLabel.Text = "0"
        '
        'InvoicesHeaderLabel
        '
        Me.InvoicesHeaderLabel.AutoSize = True
        Me.InvoicesHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.InvoicesHeaderLabel.ForeColor = System.Drawing.Color.Gray
        Me.InvoicesHeaderLabel.Location = New System.Drawing.Point(5, 105)
        Me.InvoicesHeaderLabel.Name = "InvoicesHeaderLabel"
        Me.InvoicesHeaderLabel.Size = New System.Drawing.Size(96, 13)
        Me.InvoicesHeaderLabel.TabIndex = 305
        Me.InvoicesHeaderLabel.Text = "NO. OF INVOICES"
        '
        'ProfitLabel
        '
        Me.ProfitLabel.AutoSize = True
        Me.ProfitLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.ProfitLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ProfitLabel.Location = New System.Drawing.Point(238, 34)
        Me.ProfitLabel.Name = "ProfitLabel"
        Me.ProfitLabel.Size = New System.Drawing.Size(23, 25)
        Me.ProfitLabel.TabIndex = 304
        Me.ProfitLabel.Text = "0"
        '
        'ProfitHeaderLabel
        '
        Me.ProfitHeaderLabel.AutoSize = True
        Me.ProfitHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ProfitHeaderLabel.ForeColor = System.Drawing.Color.Gray
        Me.ProfitHeaderLabel.Location = New System.Drawing.Point(240, 59)
        Me.ProfitHeaderLabel.Name = "ProfitHeaderLabel"
        Me.ProfitHeaderLabel.Size = New System.Drawing.Size(91, 13)
        Me.ProfitHeaderLabel.TabIndex = 303
        Me.ProfitHeaderLabel.Text = "PROFIT EARNED"
        '
        'InvoiceCountLabel
        '
        Me.InvoiceCountLabel.AutoSize = True
        Me.InvoiceCountLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.InvoiceCountLabel.ForeColor = System.Drawing.Color.Gray
        Me.InvoiceCountLabel.Location = New System.Drawing.Point(4, 84)
        Me.InvoiceCountLabel.Name = "InvoiceCountLabel"
        Me.InvoiceCountLabel.Size = New System.Drawing.Size(19, 21)
        Me.InvoiceCountLabel.TabIndex = 302
        Me.InvoiceCountLabel.Text = "0"
        '
        'TotalSaleLabel
        '
        Me.TotalSaleLabel.AutoSize = True
        Me.TotalSaleLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TotalSaleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TotalSaleLabel.Location = New System.Drawing.Point(3, 34)
        Me.TotalSaleLabel.Name = "TotalSaleLabel"
        Me.TotalSaleLabel.Size = New System.Drawing.Size(23, 25)
        Me.TotalSaleLabel.TabIndex = 298
        Me.TotalSaleLabel.Text = "0"
        '
        'TotalSaleHeaderLabel
        '
        Me.TotalSaleHeaderLabel.AutoSize = True
        Me.TotalSaleHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.TotalSaleHeaderLabel.ForeColor = System.Drawing.Color.Gray
        Me.TotalSaleHeaderLabel.Location = New System.Drawing.Point(5, 59)
        Me.TotalSaleHeaderLabel.Name = "TotalSaleHeaderLabel"
        Me.TotalSaleHeaderLabel.Size = New System.Drawing.Size(69, 13)
        Me.TotalSaleHeaderLabel.TabIndex = 297
        Me.TotalSaleHeaderLabel.Text = "TOTAL SALE"
        '
        'PeriodComboBox
        '
        Me.PeriodComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PeriodComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.PeriodComboBox.FormattingEnabled = True
        Me.PeriodComboBox.Items.AddRange(New Object() {"All time", "Today", "Yesterday", "This week", "Last 7 days", "Last 14 days", "This month", "Last 30 days", "Last month", "This year"})
        Me.PeriodComboBox.Location = New System.Drawing.Point(378, 3)
        Me.PeriodComboBox.Name = "PeriodComboBox"
        Me.PeriodComboBox.Size = New System.Drawing.Size(109, 21)
        Me.PeriodComboBox.TabIndex = 296
        '
        'StatsTitleLabel
        '
        Me.StatsTitleLabel.BackColor = System.Drawing.Color.White
        Me.StatsTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatsTitleLabel.ForeColor = System.Drawing.Color.Gray
        Me.StatsTitleLabel.Location = New System.Drawing.Point(3, 3)
        Me.StatsTitleLabel.Name = "StatsTitleLabel"
        Me.StatsTitleLabel.Size = New System.Drawing.Size(48, 18)
        Me.StatsTitleLabel.TabIndex = 295
        Me.StatsTitleLabel.Text = "STATS"
        Me.StatsTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ClientAnalysisDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(518, 194)
        Me.Controls.Add(Me.StatsPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ClientAnalysisDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Client Analysis"
        Me.StatsPanel.ResumeLayout(False)
        Me.StatsPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents StatsPanel As Panel
    Friend WithEvents DueAmountLabel As Label
    Friend WithEvents TotalItemsLabel As Label
    Friend WithEvents PaymentHeaderLabel As Label
    Friend WithEvents TotalPaymentLabel As Label
    Friend WithEvents InvoicesHeaderLabel As Label
    Friend WithEvents ProfitLabel As Label
    Friend WithEvents ProfitHeaderLabel As Label
    Friend WithEvents InvoiceCountLabel As Label
    Friend WithEvents TotalSaleLabel As Label
    Friend WithEvents TotalSaleHeaderLabel As Label
    Friend WithEvents PeriodComboBox As ComboBox
    Friend WithEvents StatsTitleLabel As Label
End Class
