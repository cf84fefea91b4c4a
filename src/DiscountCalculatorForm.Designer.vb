<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiscountCalculatorForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DiscountCalculatorForm))
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.CloseLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'DiscountAmountLabel
        '
        Me.DiscountAmountLabel.AutoSize = True
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountAmountLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(12, 31)
        Me.DiscountAmountLabel.Name = "DiscountAmountLabel"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(176, 30)
        Me.DiscountAmountLabel.TabIndex = 0
        Me.DiscountAmountLabel.Text = "Discount Amount"
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.Green
        Me.CurrencyLabel.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(204, 25)
        Me.CurrencyLabel.Name = "CurrencyLabel"
        Me.CurrencyLabel.Size = New System.Drawing.Size(51, 43)
        Me.CurrencyLabel.TabIndex = 188
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountBox
        '
        Me.AmountBox.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountBox.Location = New System.Drawing.Point(254, 25)
        Me.AmountBox.MaxLength = 10
        Me.AmountBox.Name = "AmountBox"
        Me.AmountBox.Size = New System.Drawing.Size(208, 43)
        Me.AmountBox.TabIndex = 187
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.ForeColor = System.Drawing.Color.Gray
        Me.HintLabel.Location = New System.Drawing.Point(77, 86)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(390, 17)
        Me.HintLabel.TabIndex = 189
        Me.HintLabel.Text = "Press 'Enter' to calculate percentage or 'ESC' to close this window"
        '
        'OkButton
        '
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.OkButton.Location = New System.Drawing.Point(2, 80)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(19, 23)
        Me.OkButton.TabIndex = 190
        Me.OkButton.TabStop = False
        Me.OkButton.Text = "Ok"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.CancelButton.Location = New System.Drawing.Point(27, 80)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(19, 23)
        Me.CancelButton.TabIndex = 191
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'CloseLabel
        '
        Me.CloseLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CloseLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CloseLabel.ForeColor = System.Drawing.Color.White
        Me.CloseLabel.Location = New System.Drawing.Point(452, -1)
        Me.CloseLabel.Name = "CloseLabel"
        Me.CloseLabel.Size = New System.Drawing.Size(25, 25)
        Me.CloseLabel.TabIndex = 192
        Me.CloseLabel.Text = "x"
        Me.CloseLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DiscountCalculatorForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(474, 106)
        Me.Controls.Add(Me.CloseLabel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.CurrencyLabel)
        Me.Controls.Add(Me.AmountBox)
        Me.Controls.Add(Me.DiscountAmountLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdiscountcalculator"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Discount Calculator (Amount to Percentage)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DiscountAmountLabel As Windows.Forms.Label
    Friend WithEvents CurrencyLabel As Windows.Forms.Label
    Friend WithEvents AmountBox As Windows.Forms.TextBox
    Friend WithEvents HintLabel As Windows.Forms.Label
    Friend WithEvents OkButton As Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As Windows.Forms.Button
    Friend WithEvents CloseLabel As Windows.Forms.Label
End Class
