<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EditRestroItemForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditRestroItemForm))
        Me.ItemGroupBox = New System.Windows.Forms.GroupBox()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.RateRequiredMark = New System.Windows.Forms.Label()
        Me.RateTextBox = New System.Windows.Forms.TextBox()
        Me.RateLabel = New System.Windows.Forms.Label()
        Me.Digit9Button = New System.Windows.Forms.Button()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.DotButton = New System.Windows.Forms.Button()
        Me.Digit0Button = New System.Windows.Forms.Button()
        Me.Digit7Button = New System.Windows.Forms.Button()
        Me.Digit8Button = New System.Windows.Forms.Button()
        Me.BackspaceButton = New System.Windows.Forms.Button()
        Me.Digit6Button = New System.Windows.Forms.Button()
        Me.Digit5Button = New System.Windows.Forms.Button()
        Me.Digit3Button = New System.Windows.Forms.Button()
        Me.Digit2Button = New System.Windows.Forms.Button()
        Me.Digit1Button = New System.Windows.Forms.Button()
        Me.Digit4Button = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.UpdateButton = New System.Windows.Forms.Button()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityRequiredMark = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.ItemGroupBox.SuspendLayout()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ItemGroupBox
        '
        Me.ItemGroupBox.Controls.Add(Me.QuantityErrorIcon)
        Me.ItemGroupBox.Controls.Add(Me.QuantityRequiredMark)
        Me.ItemGroupBox.Controls.Add(Me.QuantityTextBox)
        Me.ItemGroupBox.Controls.Add(Me.QuantityLabel)
        Me.ItemGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.ItemGroupBox.Controls.Add(Me.SalePriceErrorIcon)
        Me.ItemGroupBox.Controls.Add(Me.RateRequiredMark)
        Me.ItemGroupBox.Controls.Add(Me.RateTextBox)
        Me.ItemGroupBox.Controls.Add(Me.RateLabel)
        Me.ItemGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ItemGroupBox.Name = "GroupBox1"
        Me.ItemGroupBox.Size = New System.Drawing.Size(436, 125)
        Me.ItemGroupBox.TabIndex = 151
        Me.ItemGroupBox.TabStop = False
        Me.ItemGroupBox.Text = "Edit Item"
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(150, 25)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(32, 32)
        Me.CurrencyLabel.TabIndex = 184
        Me.CurrencyLabel.Text = "Rs"
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = ImageResources.IconError24
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(401, 29)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SalePriceErrorIcon.TabIndex = 132
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'RateRequiredMark
        '
        Me.RateRequiredMark.AutoSize = True
        Me.RateRequiredMark.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.RateRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.RateRequiredMark.Location = New System.Drawing.Point(103, 24)
        Me.RateRequiredMark.Name = "Label3"
        Me.RateRequiredMark.Size = New System.Drawing.Size(20, 25)
        Me.RateRequiredMark.TabIndex = 128
        Me.RateRequiredMark.Text = "*"
        '
        'RateTextBox
        '
        Me.RateTextBox.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.RateTextBox.Location = New System.Drawing.Point(181, 25)
        Me.RateTextBox.MaxLength = 10
        Me.RateTextBox.Name = "txtrate"
        Me.RateTextBox.Size = New System.Drawing.Size(214, 32)
        Me.RateTextBox.TabIndex = 1
        '
        'RateLabel
        '
        Me.RateLabel.AutoSize = True
        Me.RateLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.RateLabel.Location = New System.Drawing.Point(21, 29)
        Me.RateLabel.Name = "Label4"
        Me.RateLabel.Size = New System.Drawing.Size(89, 25)
        Me.RateLabel.TabIndex = 4
        Me.RateLabel.Text = "Unit Rate"
        '
        'Digit9Button
        '
        Me.Digit9Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit9Button.FlatAppearance.BorderSize = 0
        Me.Digit9Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit9Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit9Button.ForeColor = System.Drawing.Color.White
        Me.Digit9Button.Location = New System.Drawing.Point(655, 133)
        Me.Digit9Button.Name = "btn9"
        Me.Digit9Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit9Button.TabIndex = 172
        Me.Digit9Button.TabStop = False
        Me.Digit9Button.Text = "9"
        Me.Digit9Button.UseVisualStyleBackColor = False
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.Red
        Me.ClearButton.FlatAppearance.BorderSize = 0
        Me.ClearButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClearButton.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.ForeColor = System.Drawing.Color.White
        Me.ClearButton.Location = New System.Drawing.Point(564, 244)
        Me.ClearButton.Name = "btnempty"
        Me.ClearButton.Size = New System.Drawing.Size(75, 40)
        Me.ClearButton.TabIndex = 176
        Me.ClearButton.TabStop = False
        Me.ClearButton.Text = "CLR"
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'DotButton
        '
        Me.DotButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.DotButton.FlatAppearance.BorderSize = 0
        Me.DotButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DotButton.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DotButton.ForeColor = System.Drawing.Color.White
        Me.DotButton.Location = New System.Drawing.Point(564, 188)
        Me.DotButton.Name = "btndot"
        Me.DotButton.Size = New System.Drawing.Size(75, 40)
        Me.DotButton.TabIndex = 174
        Me.DotButton.TabStop = False
        Me.DotButton.Text = "."
        Me.DotButton.UseVisualStyleBackColor = False
        '
        'Digit0Button
        '
        Me.Digit0Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit0Button.FlatAppearance.BorderSize = 0
        Me.Digit0Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit0Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit0Button.ForeColor = System.Drawing.Color.White
        Me.Digit0Button.Location = New System.Drawing.Point(473, 188)
        Me.Digit0Button.Name = "btn0"
        Me.Digit0Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit0Button.TabIndex = 173
        Me.Digit0Button.TabStop = False
        Me.Digit0Button.Text = "0"
        Me.Digit0Button.UseVisualStyleBackColor = False
        '
        'Digit7Button
        '
        Me.Digit7Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit7Button.FlatAppearance.BorderSize = 0
        Me.Digit7Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit7Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit7Button.ForeColor = System.Drawing.Color.White
        Me.Digit7Button.Location = New System.Drawing.Point(473, 133)
        Me.Digit7Button.Name = "btn7"
        Me.Digit7Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit7Button.TabIndex = 170
        Me.Digit7Button.TabStop = False
        Me.Digit7Button.Text = "7"
        Me.Digit7Button.UseVisualStyleBackColor = False
        '
        'Digit8Button
        '
        Me.Digit8Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit8Button.FlatAppearance.BorderSize = 0
        Me.Digit8Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit8Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit8Button.ForeColor = System.Drawing.Color.White
        Me.Digit8Button.Location = New System.Drawing.Point(564, 133)
        Me.Digit8Button.Name = "btn8"
        Me.Digit8Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit8Button.TabIndex = 171
        Me.Digit8Button.TabStop = False
        Me.Digit8Button.Text = "8"
        Me.Digit8Button.UseVisualStyleBackColor = False
        '
        'BackspaceButton
        '
        Me.BackspaceButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.BackspaceButton.FlatAppearance.BorderSize = 0
        Me.BackspaceButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BackspaceButton.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackspaceButton.ForeColor = System.Drawing.Color.White
        Me.BackspaceButton.Image = ImageResources.IconClearSymbol25
        Me.BackspaceButton.Location = New System.Drawing.Point(655, 188)
        Me.BackspaceButton.Name = "btnclear"
        Me.BackspaceButton.Size = New System.Drawing.Size(75, 40)
        Me.BackspaceButton.TabIndex = 175
        Me.BackspaceButton.TabStop = False
        Me.BackspaceButton.UseVisualStyleBackColor = False
        '
        'Digit6Button
        '
        Me.Digit6Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit6Button.FlatAppearance.BorderSize = 0
        Me.Digit6Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit6Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit6Button.ForeColor = System.Drawing.Color.White
        Me.Digit6Button.Location = New System.Drawing.Point(655, 77)
        Me.Digit6Button.Name = "btn6"
        Me.Digit6Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit6Button.TabIndex = 169
        Me.Digit6Button.TabStop = False
        Me.Digit6Button.Text = "6"
        Me.Digit6Button.UseVisualStyleBackColor = False
        '
        'Digit5Button
        '
        Me.Digit5Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit5Button.FlatAppearance.BorderSize = 0
        Me.Digit5Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit5Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit5Button.ForeColor = System.Drawing.Color.White
        Me.Digit5Button.Location = New System.Drawing.Point(564, 77)
        Me.Digit5Button.Name = "btn5"
        Me.Digit5Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit5Button.TabIndex = 168
        Me.Digit5Button.TabStop = False
        Me.Digit5Button.Text = "5"
        Me.Digit5Button.UseVisualStyleBackColor = False
        '
        'Digit3Button
        '
        Me.Digit3Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit3Button.FlatAppearance.BorderSize = 0
        Me.Digit3Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit3Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit3Button.ForeColor = System.Drawing.Color.White
        Me.Digit3Button.Location = New System.Drawing.Point(655, 21)
        Me.Digit3Button.Name = "btn3"
        Me.Digit3Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit3Button.TabIndex = 166
        Me.Digit3Button.TabStop = False
        Me.Digit3Button.Text = "3"
        Me.Digit3Button.UseVisualStyleBackColor = False
        '
        'Digit2Button
        '
        Me.Digit2Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit2Button.FlatAppearance.BorderSize = 0
        Me.Digit2Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit2Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit2Button.ForeColor = System.Drawing.Color.White
        Me.Digit2Button.Location = New System.Drawing.Point(564, 21)
        Me.Digit2Button.Name = "btn2"
        Me.Digit2Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit2Button.TabIndex = 165
        Me.Digit2Button.TabStop = False
        Me.Digit2Button.Text = "2"
        Me.Digit2Button.UseVisualStyleBackColor = False
        '
        'Digit1Button
        '
        Me.Digit1Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit1Button.FlatAppearance.BorderSize = 0
        Me.Digit1Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit1Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit1Button.ForeColor = System.Drawing.Color.White
        Me.Digit1Button.Location = New System.Drawing.Point(473, 21)
        Me.Digit1Button.Name = "btn1"
        Me.Digit1Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit1Button.TabIndex = 164
        Me.Digit1Button.TabStop = False
        Me.Digit1Button.Text = "1"
        Me.Digit1Button.UseVisualStyleBackColor = False
        '
        'Digit4Button
        '
        Me.Digit4Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit4Button.FlatAppearance.BorderSize = 0
        Me.Digit4Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit4Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit4Button.ForeColor = System.Drawing.Color.White
        Me.Digit4Button.Location = New System.Drawing.Point(473, 77)
        Me.Digit4Button.Name = "btn4"
        Me.Digit4Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit4Button.TabIndex = 167
        Me.Digit4Button.TabStop = False
        Me.Digit4Button.Text = "4"
        Me.Digit4Button.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.Color.Black
        Me.CancelButton.Image = ImageResources.IconDeleteBlack18
        Me.CancelButton.Location = New System.Drawing.Point(12, 237)
        Me.CancelButton.Name = "btncancel"
        Me.CancelButton.Size = New System.Drawing.Size(214, 47)
        Me.CancelButton.TabIndex = 178
        Me.CancelButton.Text = "     Cancel"
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancelButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'UpdateButton
        '
        Me.UpdateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UpdateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UpdateButton.FlatAppearance.BorderSize = 0
        Me.UpdateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UpdateButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateButton.ForeColor = System.Drawing.Color.White
        Me.UpdateButton.Image = ImageResources.IconRefreshWhite18
        Me.UpdateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UpdateButton.Location = New System.Drawing.Point(234, 237)
        Me.UpdateButton.Name = "btnupdate"
        Me.UpdateButton.Size = New System.Drawing.Size(214, 47)
        Me.UpdateButton.TabIndex = 177
        Me.UpdateButton.Text = "     Update"
        Me.UpdateButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UpdateButton.UseVisualStyleBackColor = False
        '
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError24
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(401, 77)
        Me.QuantityErrorIcon.Name = "ErrorQty"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.QuantityErrorIcon.TabIndex = 188
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'QuantityRequiredMark
        '
        Me.QuantityRequiredMark.AutoSize = True
        Me.QuantityRequiredMark.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.QuantityRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.QuantityRequiredMark.Location = New System.Drawing.Point(98, 72)
        Me.QuantityRequiredMark.Name = "Label2"
        Me.QuantityRequiredMark.Size = New System.Drawing.Size(20, 25)
        Me.QuantityRequiredMark.TabIndex = 187
        Me.QuantityRequiredMark.Text = "*"
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.QuantityTextBox.Location = New System.Drawing.Point(150, 73)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(245, 32)
        Me.QuantityTextBox.TabIndex = 2
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.QuantityLabel.Location = New System.Drawing.Point(21, 77)
        Me.QuantityLabel.Name = "Label5"
        Me.QuantityLabel.Size = New System.Drawing.Size(84, 25)
        Me.QuantityLabel.TabIndex = 186
        Me.QuantityLabel.Text = "Quantity"
        '
        'EditRestroItemForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(742, 300)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.UpdateButton)
        Me.Controls.Add(Me.Digit9Button)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.DotButton)
        Me.Controls.Add(Me.Digit0Button)
        Me.Controls.Add(Me.Digit7Button)
        Me.Controls.Add(Me.Digit8Button)
        Me.Controls.Add(Me.BackspaceButton)
        Me.Controls.Add(Me.Digit6Button)
        Me.Controls.Add(Me.Digit5Button)
        Me.Controls.Add(Me.Digit3Button)
        Me.Controls.Add(Me.Digit2Button)
        Me.Controls.Add(Me.Digit1Button)
        Me.Controls.Add(Me.Digit4Button)
        Me.Controls.Add(Me.ItemGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditrestroitem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Item"
        Me.ItemGroupBox.ResumeLayout(False)
        Me.ItemGroupBox.PerformLayout()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents RateRequiredMark As System.Windows.Forms.Label
    Friend WithEvents RateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RateLabel As System.Windows.Forms.Label
    Friend WithEvents Digit9Button As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents DotButton As System.Windows.Forms.Button
    Friend WithEvents Digit0Button As System.Windows.Forms.Button
    Friend WithEvents Digit7Button As System.Windows.Forms.Button
    Friend WithEvents Digit8Button As System.Windows.Forms.Button
    Friend WithEvents BackspaceButton As System.Windows.Forms.Button
    Friend WithEvents Digit6Button As System.Windows.Forms.Button
    Friend WithEvents Digit5Button As System.Windows.Forms.Button
    Friend WithEvents Digit3Button As System.Windows.Forms.Button
    Friend WithEvents Digit2Button As System.Windows.Forms.Button
    Friend WithEvents Digit1Button As System.Windows.Forms.Button
    Friend WithEvents Digit4Button As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents UpdateButton As System.Windows.Forms.Button
    Friend WithEvents QuantityErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QuantityRequiredMark As System.Windows.Forms.Label
    Friend WithEvents QuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
End Class
