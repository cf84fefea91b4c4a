<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SalePriceForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SalePriceForm))
        Me.CancelOptionButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.SignLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.GstCheckBox = New System.Windows.Forms.CheckBox()
        Me.CloseLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btncancel
        '
        Me.CancelOptionButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelOptionButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelOptionButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.CancelOptionButton.Location = New System.Drawing.Point(27, 80)
        Me.CancelOptionButton.Name = "btncancel"
        Me.CancelOptionButton.Size = New System.Drawing.Size(19, 23)
        Me.CancelOptionButton.TabIndex = 197
        Me.CancelOptionButton.Text = "Cancel"
        Me.CancelOptionButton.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.OkButton.Location = New System.Drawing.Point(2, 80)
        Me.OkButton.Name = "btnok"
        Me.OkButton.Size = New System.Drawing.Size(19, 23)
        Me.OkButton.TabIndex = 196
        Me.OkButton.Text = "Ok"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.ForeColor = System.Drawing.Color.Gray
        Me.HintLabel.Location = New System.Drawing.Point(62, 133)
        Me.HintLabel.Name = "Label2"
        Me.HintLabel.Size = New System.Drawing.Size(407, 17)
        Me.HintLabel.TabIndex = 195
        Me.HintLabel.Text = "Press 'Enter' to calculate new sale price or 'ESC' to close this window"
        '
        'lblsign1
        '
        Me.SignLabel.BackColor = System.Drawing.Color.Green
        Me.SignLabel.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SignLabel.ForeColor = System.Drawing.Color.White
        Me.SignLabel.Location = New System.Drawing.Point(204, 25)
        Me.SignLabel.Name = "lblsign1"
        Me.SignLabel.Size = New System.Drawing.Size(51, 43)
        Me.SignLabel.TabIndex = 194
        Me.SignLabel.Text = "Rs."
        Me.SignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtamt
        '
        Me.AmountTextBox.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountTextBox.Location = New System.Drawing.Point(254, 25)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(208, 43)
        Me.AmountTextBox.TabIndex = 0
        '
        'Label1
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceLabel.ForeColor = System.Drawing.Color.White
        Me.SalePriceLabel.Location = New System.Drawing.Point(37, 32)
        Me.SalePriceLabel.Name = "Label1"
        Me.SalePriceLabel.Size = New System.Drawing.Size(102, 30)
        Me.SalePriceLabel.TabIndex = 192
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'chkgst
        '
        Me.GstCheckBox.AutoSize = True
        Me.GstCheckBox.Checked = True
        Me.GstCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GstCheckBox.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GstCheckBox.ForeColor = System.Drawing.Color.White
        Me.GstCheckBox.Location = New System.Drawing.Point(203, 81)
        Me.GstCheckBox.Name = "chkgst"
        Me.GstCheckBox.Size = New System.Drawing.Size(110, 25)
        Me.GstCheckBox.TabIndex = 198
        Me.GstCheckBox.Text = "Deduct GST"
        Me.GstCheckBox.UseVisualStyleBackColor = True
        '
        'lblclose
        '
        Me.CloseLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CloseLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CloseLabel.ForeColor = System.Drawing.Color.White
        Me.CloseLabel.Location = New System.Drawing.Point(449, -1)
        Me.CloseLabel.Name = "lblclose"
        Me.CloseLabel.Size = New System.Drawing.Size(25, 25)
        Me.CloseLabel.TabIndex = 199
        Me.CloseLabel.Text = "x"
        Me.CloseLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmgstcalculator
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.CancelButton = Me.CancelOptionButton
        Me.ClientSize = New System.Drawing.Size(474, 162)
        Me.Controls.Add(Me.CloseLabel)
        Me.Controls.Add(Me.GstCheckBox)
        Me.Controls.Add(Me.CancelOptionButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.SignLabel)
        Me.Controls.Add(Me.AmountTextBox)
        Me.Controls.Add(Me.SalePriceLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgstcalculator"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sale Price Calculator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CancelOptionButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents SignLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents GstCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CloseLabel As System.Windows.Forms.Label
End Class
