<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuantityDialog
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
        Me.Key1Button = New System.Windows.Forms.Button()
        Me.CustomQuantityLabel = New System.Windows.Forms.Label()
        Me.Key2Button = New System.Windows.Forms.Button()
        Me.AddQuantityButton = New System.Windows.Forms.Button()
        Me.Key3Button = New System.Windows.Forms.Button()
        Me.CustomQuantityTextBox = New System.Windows.Forms.TextBox()
        Me.Key4Button = New System.Windows.Forms.Button()
        Me.Key8Button = New System.Windows.Forms.Button()
        Me.Key5Button = New System.Windows.Forms.Button()
        Me.Key7Button = New System.Windows.Forms.Button()
        Me.Key6Button = New System.Windows.Forms.Button()
        Me.Key9Button = New System.Windows.Forms.Button()
        Me.Key10Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Key1Button
        '
        Me.Key1Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Key1Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Key1Button.FlatAppearance.BorderSize = 0
        Me.Key1Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Key1Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Key1Button.ForeColor = System.Drawing.Color.White
        Me.Key1Button.Location = New System.Drawing.Point(12, 12)
        Me.Key1Button.Name = "btn1"
        Me.Key1Button.Size = New System.Drawing.Size(75, 40)
        Me.Key1Button.TabIndex = 200
        Me.Key1Button.TabStop = False
        Me.Key1Button.Text = "1"
        Me.Key1Button.UseVisualStyleBackColor = False
        '
        'CustomQuantityLabel
        '
        Me.CustomQuantityLabel.AutoSize = True
        Me.CustomQuantityLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.CustomQuantityLabel.Location = New System.Drawing.Point(8, 122)
        Me.CustomQuantityLabel.Name = "Label5"
        Me.CustomQuantityLabel.Size = New System.Drawing.Size(128, 21)
        Me.CustomQuantityLabel.TabIndex = 209
        Me.CustomQuantityLabel.Text = "Custom Quantity"
        '
        'Key2Button
        '
        Me.Key2Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Key2Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Key2Button.FlatAppearance.BorderSize = 0
        Me.Key2Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Key2Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Key2Button.ForeColor = System.Drawing.Color.White
        Me.Key2Button.Location = New System.Drawing.Point(113, 12)
        Me.Key2Button.Name = "btn2"
        Me.Key2Button.Size = New System.Drawing.Size(75, 40)
        Me.Key2Button.TabIndex = 201
        Me.Key2Button.TabStop = False
        Me.Key2Button.Text = "2"
        Me.Key2Button.UseVisualStyleBackColor = False
        '
        'AddQuantityButton
        '
        Me.AddQuantityButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddQuantityButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddQuantityButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddQuantityButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddQuantityButton.ForeColor = System.Drawing.Color.White
        Me.AddQuantityButton.Image = ImageResources.IconExit24
        Me.AddQuantityButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddQuantityButton.Location = New System.Drawing.Point(346, 144)
        Me.AddQuantityButton.Name = "btnapply"
        Me.AddQuantityButton.Size = New System.Drawing.Size(144, 36)
        Me.AddQuantityButton.TabIndex = 208
        Me.AddQuantityButton.Text = "Add Quantity"
        Me.AddQuantityButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AddQuantityButton.UseVisualStyleBackColor = False
        '
        'Key3Button
        '
        Me.Key3Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Key3Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Key3Button.FlatAppearance.BorderSize = 0
        Me.Key3Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Key3Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Key3Button.ForeColor = System.Drawing.Color.White
        Me.Key3Button.Location = New System.Drawing.Point(214, 12)
        Me.Key3Button.Name = "btn3"
        Me.Key3Button.Size = New System.Drawing.Size(75, 40)
        Me.Key3Button.TabIndex = 202
        Me.Key3Button.TabStop = False
        Me.Key3Button.Text = "3"
        Me.Key3Button.UseVisualStyleBackColor = False
        '
        'CustomQuantityTextBox
        '
        Me.CustomQuantityTextBox.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.CustomQuantityTextBox.Location = New System.Drawing.Point(12, 146)
        Me.CustomQuantityTextBox.MaxLength = 5
        Me.CustomQuantityTextBox.Name = "txtcustom"
        Me.CustomQuantityTextBox.Size = New System.Drawing.Size(317, 34)
        Me.CustomQuantityTextBox.TabIndex = 199
        '
        'Key4Button
        '
        Me.Key4Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Key4Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Key4Button.FlatAppearance.BorderSize = 0
        Me.Key4Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Key4Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Key4Button.ForeColor = System.Drawing.Color.White
        Me.Key4Button.Location = New System.Drawing.Point(315, 12)
        Me.Key4Button.Name = "btn4"
        Me.Key4Button.Size = New System.Drawing.Size(75, 40)
        Me.Key4Button.TabIndex = 203
        Me.Key4Button.TabStop = False
        Me.Key4Button.Text = "4"
        Me.Key4Button.UseVisualStyleBackColor = False
        '
        'Key8Button
        '
        Me.Key8Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Key8Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Key8Button.FlatAppearance.BorderSize = 0
        Me.Key8Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Key8Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Key8Button.ForeColor = System.Drawing.Color.White
        Me.Key8Button.Location = New System.Drawing.Point(214, 72)
        Me.Key8Button.Name = "btn8"
        Me.Key8Button.Size = New System.Drawing.Size(75, 40)
        Me.Key8Button.TabIndex = 207
        Me.Key8Button.TabStop = False
        Me.Key8Button.Text = "8"
        Me.Key8Button.UseVisualStyleBackColor = False
        '
        'Key5Button
        '
        Me.Key5Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Key5Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Key5Button.FlatAppearance.BorderSize = 0
        Me.Key5Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Key5Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Key5Button.ForeColor = System.Drawing.Color.White
        Me.Key5Button.Location = New System.Drawing.Point(415, 12)
        Me.Key5Button.Name = "btn5"
        Me.Key5Button.Size = New System.Drawing.Size(75, 40)
        Me.Key5Button.TabIndex = 204
        Me.Key5Button.TabStop = False
        Me.Key5Button.Text = "5"
        Me.Key5Button.UseVisualStyleBackColor = False
        '
        'Key7Button
        '
        Me.Key7Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Key7Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Key7Button.FlatAppearance.BorderSize = 0
        Me.Key7Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Key7Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Key7Button.ForeColor = System.Drawing.Color.White
        Me.Key7Button.Location = New System.Drawing.Point(113, 72)
        Me.Key7Button.Name = "btn7"
        Me.Key7Button.Size = New System.Drawing.Size(75, 40)
        Me.Key7Button.TabIndex = 206
        Me.Key7Button.TabStop = False
        Me.Key7Button.Text = "7"
        Me.Key7Button.UseVisualStyleBackColor = False
        '
        'Key6Button
        '
        Me.Key6Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Key6Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Key6Button.FlatAppearance.BorderSize = 0
        Me.Key6Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Key6Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Key6Button.ForeColor = System.Drawing.Color.White
        Me.Key6Button.Location = New System.Drawing.Point(12, 72)
        Me.Key6Button.Name = "btn6"
        Me.Key6Button.Size = New System.Drawing.Size(75, 40)
        Me.Key6Button.TabIndex = 205
        Me.Key6Button.TabStop = False
        Me.Key6Button.Text = "6"
        Me.Key6Button.UseVisualStyleBackColor = False
        '
        'Key9Button
        '
        Me.Key9Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Key9Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Key9Button.FlatAppearance.BorderSize = 0
        Me.Key9Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Key9Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Key9Button.ForeColor = System.Drawing.Color.White
        Me.Key9Button.Location = New System.Drawing.Point(315, 72)
        Me.Key9Button.Name = "btn9"
        Me.Key9Button.Size = New System.Drawing.Size(75, 40)
        Me.Key9Button.TabIndex = 210
        Me.Key9Button.TabStop = False
        Me.Key9Button.Text = "9"
        Me.Key9Button.UseVisualStyleBackColor = False
        '
        'Key10Button
        '
        Me.Key10Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Key10Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Key10Button.FlatAppearance.BorderSize = 0
        Me.Key10Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Key10Button.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Key10Button.ForeColor = System.Drawing.Color.White
        Me.Key10Button.Location = New System.Drawing.Point(415, 72)
        Me.Key10Button.Name = "btn10"
        Me.Key10Button.Size = New System.Drawing.Size(75, 40)
        Me.Key10Button.TabIndex = 211
        Me.Key10Button.TabStop = False
        Me.Key10Button.Text = "10"
        Me.Key10Button.UseVisualStyleBackColor = False
        '
        'QuantityDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(502, 193)
        Me.Controls.Add(Me.Key10Button)
        Me.Controls.Add(Me.Key9Button)
        Me.Controls.Add(Me.Key1Button)
        Me.Controls.Add(Me.CustomQuantityLabel)
        Me.Controls.Add(Me.Key2Button)
        Me.Controls.Add(Me.AddQuantityButton)
        Me.Controls.Add(Me.Key3Button)
        Me.Controls.Add(Me.CustomQuantityTextBox)
        Me.Controls.Add(Me.Key4Button)
        Me.Controls.Add(Me.Key8Button)
        Me.Controls.Add(Me.Key5Button)
        Me.Controls.Add(Me.Key7Button)
        Me.Controls.Add(Me.Key6Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaddrestroqty"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Quantity"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Key1Button As Button
    Friend WithEvents CustomQuantityLabel As Label
    Friend WithEvents Key2Button As Button
    Friend WithEvents AddQuantityButton As Button
    Friend WithEvents Key3Button As Button
    Friend WithEvents CustomQuantityTextBox As TextBox
    Friend WithEvents Key4Button As Button
    Friend WithEvents Key8Button As Button
    Friend WithEvents Key5Button As Button
    Friend WithEvents Key7Button As Button
    Friend WithEvents Key6Button As Button
    Friend WithEvents Key9Button As Button
    Friend WithEvents Key10Button As Button
End Class
