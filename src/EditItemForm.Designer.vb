<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditItemForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditItemForm))
        Me.NineButton = New System.Windows.Forms.Button()
        Me.RupeeLabel = New System.Windows.Forms.Label()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.DotButton = New System.Windows.Forms.Button()
        Me.Digit0Button = New System.Windows.Forms.Button()
        Me.Digit7Button = New System.Windows.Forms.Button()
        Me.QtyRequiredMark = New System.Windows.Forms.Label()
        Me.RateRequiredMark = New System.Windows.Forms.Label()
        Me.QtyTextBox = New System.Windows.Forms.TextBox()
        Me.Digit8Button = New System.Windows.Forms.Button()
        Me.RateTextBox = New System.Windows.Forms.TextBox()
        Me.QtyLabel = New System.Windows.Forms.Label()
        Me.Digit6Button = New System.Windows.Forms.Button()
        Me.Digit5Button = New System.Windows.Forms.Button()
        Me.Digit3Button = New System.Windows.Forms.Button()
        Me.Digit2Button = New System.Windows.Forms.Button()
        Me.Digit1Button = New System.Windows.Forms.Button()
        Me.RateLabel = New System.Windows.Forms.Label()
        Me.Digit4Button = New System.Windows.Forms.Button()
        Me.ItemGroupBox = New System.Windows.Forms.GroupBox()
        Me.MrpRupeeLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.RateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.CancelActionButton = New System.Windows.Forms.Button()
        Me.BackspaceButton = New System.Windows.Forms.Button()
        Me.UpdateButton = New System.Windows.Forms.Button()
        Me.ItemGroupBox.SuspendLayout()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NineButton
        '
        Me.NineButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.NineButton.FlatAppearance.BorderSize = 0
        Me.NineButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NineButton.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NineButton.ForeColor = System.Drawing.Color.White
        Me.NineButton.Location = New System.Drawing.Point(663, 133)
        Me.NineButton.Name = "btn9"
        Me.NineButton.Size = New System.Drawing.Size(75, 40)
        Me.NineButton.TabIndex = 159
        Me.NineButton.TabStop = False
        Me.NineButton.Text = "9"
        Me.NineButton.UseVisualStyleBackColor = False
        '
        'RupeeLabel
        '
        Me.RupeeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.RupeeLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.RupeeLabel.ForeColor = System.Drawing.Color.White
        Me.RupeeLabel.Location = New System.Drawing.Point(152, 97)
        Me.RupeeLabel.Name = "lbls1"
        Me.RupeeLabel.Size = New System.Drawing.Size(32, 32)
        Me.RupeeLabel.TabIndex = 184
        Me.RupeeLabel.Text = "Rs"
        Me.RupeeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.Red
        Me.ClearButton.FlatAppearance.BorderSize = 0
        Me.ClearButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClearButton.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.ForeColor = System.Drawing.Color.White
        Me.ClearButton.Location = New System.Drawing.Point(572, 244)
        Me.ClearButton.Name = "btnempty"
        Me.ClearButton.Size = New System.Drawing.Size(75, 40)
        Me.ClearButton.TabIndex = 163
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
        Me.DotButton.Location = New System.Drawing.Point(572, 188)
        Me.DotButton.Name = "btndot"
        Me.DotButton.Size = New System.Drawing.Size(75, 40)
        Me.DotButton.TabIndex = 161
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
        Me.Digit0Button.Location = New System.Drawing.Point(481, 188)
        Me.Digit0Button.Name = "btn0"
        Me.Digit0Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit0Button.TabIndex = 160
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
        Me.Digit7Button.Location = New System.Drawing.Point(481, 133)
        Me.Digit7Button.Name = "btn7"
        Me.Digit7Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit7Button.TabIndex = 157
        Me.Digit7Button.TabStop = False
        Me.Digit7Button.Text = "7"
        Me.Digit7Button.UseVisualStyleBackColor = False
        '
        'QtyRequiredMark
        '
        Me.QtyRequiredMark.AutoSize = True
        Me.QtyRequiredMark.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.QtyRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.QtyRequiredMark.Location = New System.Drawing.Point(97, 37)
        Me.QtyRequiredMark.Name = "Label7"
        Me.QtyRequiredMark.Size = New System.Drawing.Size(20, 25)
        Me.QtyRequiredMark.TabIndex = 129
        Me.QtyRequiredMark.Text = "*"
        '
        'RateRequiredMark
        '
        Me.RateRequiredMark.AutoSize = True
        Me.RateRequiredMark.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.RateRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.RateRequiredMark.Location = New System.Drawing.Point(103, 96)
        Me.RateRequiredMark.Name = "Label3"
        Me.RateRequiredMark.Size = New System.Drawing.Size(20, 25)
        Me.RateRequiredMark.TabIndex = 128
        Me.RateRequiredMark.Text = "*"
        '
        'QtyTextBox
        '
        Me.QtyTextBox.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.QtyTextBox.Location = New System.Drawing.Point(151, 39)
        Me.QtyTextBox.MaxLength = 10
        Me.QtyTextBox.Name = "txtqty"
        Me.QtyTextBox.Size = New System.Drawing.Size(244, 32)
        Me.QtyTextBox.TabIndex = 0
        '
        'Digit8Button
        '
        Me.Digit8Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit8Button.FlatAppearance.BorderSize = 0
        Me.Digit8Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit8Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit8Button.ForeColor = System.Drawing.Color.White
        Me.Digit8Button.Location = New System.Drawing.Point(572, 133)
        Me.Digit8Button.Name = "btn8"
        Me.Digit8Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit8Button.TabIndex = 158
        Me.Digit8Button.TabStop = False
        Me.Digit8Button.Text = "8"
        Me.Digit8Button.UseVisualStyleBackColor = False
        '
        'RateTextBox
        '
        Me.RateTextBox.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.RateTextBox.Location = New System.Drawing.Point(181, 97)
        Me.RateTextBox.MaxLength = 10
        Me.RateTextBox.Name = "txtrate"
        Me.RateTextBox.Size = New System.Drawing.Size(214, 32)
        Me.RateTextBox.TabIndex = 1
        '
        'QtyLabel
        '
        Me.QtyLabel.AutoSize = True
        Me.QtyLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.QtyLabel.Location = New System.Drawing.Point(20, 42)
        Me.QtyLabel.Name = "Label5"
        Me.QtyLabel.Size = New System.Drawing.Size(84, 25)
        Me.QtyLabel.TabIndex = 5
        Me.QtyLabel.Text = "Quantity"
        '
        'Digit6Button
        '
        Me.Digit6Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit6Button.FlatAppearance.BorderSize = 0
        Me.Digit6Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit6Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit6Button.ForeColor = System.Drawing.Color.White
        Me.Digit6Button.Location = New System.Drawing.Point(663, 77)
        Me.Digit6Button.Name = "btn6"
        Me.Digit6Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit6Button.TabIndex = 156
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
        Me.Digit5Button.Location = New System.Drawing.Point(572, 77)
        Me.Digit5Button.Name = "btn5"
        Me.Digit5Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit5Button.TabIndex = 155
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
        Me.Digit3Button.Location = New System.Drawing.Point(663, 21)
        Me.Digit3Button.Name = "btn3"
        Me.Digit3Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit3Button.TabIndex = 153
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
        Me.Digit2Button.Location = New System.Drawing.Point(572, 21)
        Me.Digit2Button.Name = "btn2"
        Me.Digit2Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit2Button.TabIndex = 152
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
        Me.Digit1Button.Location = New System.Drawing.Point(481, 21)
        Me.Digit1Button.Name = "btn1"
        Me.Digit1Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit1Button.TabIndex = 151
        Me.Digit1Button.TabStop = False
        Me.Digit1Button.Text = "1"
        Me.Digit1Button.UseVisualStyleBackColor = False
        '
        'RateLabel
        '
        Me.RateLabel.AutoSize = True
        Me.RateLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.RateLabel.Location = New System.Drawing.Point(21, 101)
        Me.RateLabel.Name = "Label4"
        Me.RateLabel.Size = New System.Drawing.Size(89, 25)
        Me.RateLabel.TabIndex = 4
        Me.RateLabel.Text = "Unit Rate"
        '
        'Digit4Button
        '
        Me.Digit4Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Digit4Button.FlatAppearance.BorderSize = 0
        Me.Digit4Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Digit4Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Digit4Button.ForeColor = System.Drawing.Color.White
        Me.Digit4Button.Location = New System.Drawing.Point(481, 77)
        Me.Digit4Button.Name = "btn4"
        Me.Digit4Button.Size = New System.Drawing.Size(75, 40)
        Me.Digit4Button.TabIndex = 154
        Me.Digit4Button.TabStop = False
        Me.Digit4Button.Text = "4"
        Me.Digit4Button.UseVisualStyleBackColor = False
        '
        'ItemGroupBox
        '
        Me.ItemGroupBox.Controls.Add(Me.MrpRupeeLabel)
        Me.ItemGroupBox.Controls.Add(Me.MrpTextBox)
        Me.ItemGroupBox.Controls.Add(Me.MrpLabel)
        Me.ItemGroupBox.Controls.Add(Me.RupeeLabel)
        Me.ItemGroupBox.Controls.Add(Me.QtyErrorIcon)
        Me.ItemGroupBox.Controls.Add(Me.RateErrorIcon)
        Me.ItemGroupBox.Controls.Add(Me.QtyRequiredMark)
        Me.ItemGroupBox.Controls.Add(Me.RateRequiredMark)
        Me.ItemGroupBox.Controls.Add(Me.QtyTextBox)
        Me.ItemGroupBox.Controls.Add(Me.RateTextBox)
        Me.ItemGroupBox.Controls.Add(Me.QtyLabel)
        Me.ItemGroupBox.Controls.Add(Me.RateLabel)
        Me.ItemGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ItemGroupBox.Name = "GroupBox1"
        Me.ItemGroupBox.Size = New System.Drawing.Size(436, 216)
        Me.ItemGroupBox.TabIndex = 150
        Me.ItemGroupBox.TabStop = False
        Me.ItemGroupBox.Text = "Edit Item"
        '
        'MrpRupeeLabel
        '
        Me.MrpRupeeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpRupeeLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.MrpRupeeLabel.ForeColor = System.Drawing.Color.White
        Me.MrpRupeeLabel.Location = New System.Drawing.Point(152, 155)
        Me.MrpRupeeLabel.Name = "lbls2"
        Me.MrpRupeeLabel.Size = New System.Drawing.Size(32, 32)
        Me.MrpRupeeLabel.TabIndex = 196
        Me.MrpRupeeLabel.Text = "Rs"
        Me.MrpRupeeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.MrpTextBox.Location = New System.Drawing.Point(181, 155)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(214, 32)
        Me.MrpTextBox.TabIndex = 194
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.MrpLabel.Location = New System.Drawing.Point(21, 159)
        Me.MrpLabel.Name = "Label6"
        Me.MrpLabel.Size = New System.Drawing.Size(63, 25)
        Me.MrpLabel.TabIndex = 195
        Me.MrpLabel.Text = "M.R.P."
        '
        'QtyErrorIcon
        '
        Me.QtyErrorIcon.Image = ImageResources.IconError24
        Me.QtyErrorIcon.Location = New System.Drawing.Point(401, 43)
        Me.QtyErrorIcon.Name = "ErrorQty"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.QtyErrorIcon.TabIndex = 133
        Me.QtyErrorIcon.TabStop = False
        Me.QtyErrorIcon.Visible = False
        '
        'RateErrorIcon
        '
        Me.RateErrorIcon.Image = ImageResources.IconError24
        Me.RateErrorIcon.Location = New System.Drawing.Point(401, 101)
        Me.RateErrorIcon.Name = "ErrorSalePrice"
        Me.RateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.RateErrorIcon.TabIndex = 132
        Me.RateErrorIcon.TabStop = False
        Me.RateErrorIcon.Visible = False
        '
        'CancelActionButton
        '
        Me.CancelActionButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelActionButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelActionButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelActionButton.FlatAppearance.BorderSize = 0
        Me.CancelActionButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelActionButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelActionButton.ForeColor = System.Drawing.Color.Black
        Me.CancelActionButton.Image = ImageResources.IconDeleteBlack18
        Me.CancelActionButton.Location = New System.Drawing.Point(12, 243)
        Me.CancelActionButton.Name = "btncancel"
        Me.CancelActionButton.Size = New System.Drawing.Size(214, 47)
        Me.CancelActionButton.TabIndex = 149
        Me.CancelActionButton.Text = "     Cancel"
        Me.CancelActionButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancelActionButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CancelActionButton.UseVisualStyleBackColor = False
        '
        'BackspaceButton
        '
        Me.BackspaceButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.BackspaceButton.FlatAppearance.BorderSize = 0
        Me.BackspaceButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BackspaceButton.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackspaceButton.ForeColor = System.Drawing.Color.White
        Me.BackspaceButton.Image = ImageResources.IconClearSymbol25
        Me.BackspaceButton.Location = New System.Drawing.Point(663, 188)
        Me.BackspaceButton.Name = "btnclear"
        Me.BackspaceButton.Size = New System.Drawing.Size(75, 40)
        Me.BackspaceButton.TabIndex = 162
        Me.BackspaceButton.TabStop = False
        Me.BackspaceButton.UseVisualStyleBackColor = False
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
        Me.UpdateButton.Location = New System.Drawing.Point(234, 243)
        Me.UpdateButton.Name = "btnupdate"
        Me.UpdateButton.Size = New System.Drawing.Size(214, 47)
        Me.UpdateButton.TabIndex = 148
        Me.UpdateButton.Text = "     Update"
        Me.UpdateButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UpdateButton.UseVisualStyleBackColor = False
        '
        'EditItemForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelActionButton
        Me.ClientSize = New System.Drawing.Size(753, 303)
        Me.Controls.Add(Me.NineButton)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.CancelActionButton)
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
        Me.Controls.Add(Me.UpdateButton)
        Me.Controls.Add(Me.Digit4Button)
        Me.Controls.Add(Me.ItemGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditpositem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Item"
        Me.ItemGroupBox.ResumeLayout(False)
        Me.ItemGroupBox.PerformLayout()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RateErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NineButton As Button
    Friend WithEvents RupeeLabel As Label
    Friend WithEvents QtyErrorIcon As PictureBox
    Friend WithEvents ClearButton As Button
    Friend WithEvents CancelActionButton As Button
    Friend WithEvents DotButton As Button
    Friend WithEvents Digit0Button As Button
    Friend WithEvents Digit7Button As Button
    Friend WithEvents RateErrorIcon As PictureBox
    Friend WithEvents QtyRequiredMark As Label
    Friend WithEvents RateRequiredMark As Label
    Friend WithEvents QtyTextBox As TextBox
    Friend WithEvents Digit8Button As Button
    Friend WithEvents RateTextBox As TextBox
    Friend WithEvents BackspaceButton As Button
    Friend WithEvents QtyLabel As Label
    Friend WithEvents Digit6Button As Button
    Friend WithEvents Digit5Button As Button
    Friend WithEvents Digit3Button As Button
    Friend WithEvents Digit2Button As Button
    Friend WithEvents Digit1Button As Button
    Friend WithEvents RateLabel As Label
    Friend WithEvents UpdateButton As Button
    Friend WithEvents Digit4Button As Button
    Friend WithEvents ItemGroupBox As GroupBox
    Friend WithEvents MrpRupeeLabel As Label
    Friend WithEvents MrpTextBox As TextBox
    Friend WithEvents MrpLabel As Label
End Class
