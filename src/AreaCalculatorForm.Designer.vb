<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AreaCalculatorForm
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
        Me.CloseLabel = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.WidthTextBox = New System.Windows.Forms.TextBox()
        Me.WidthLabel = New System.Windows.Forms.Label()
        Me.HeightTextBox = New System.Windows.Forms.TextBox()
        Me.HeightLabel = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.CreateDescriptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloseLabel
        '
        Me.CloseLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CloseLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CloseLabel.ForeColor = System.Drawing.Color.White
        Me.CloseLabel.Location = New System.Drawing.Point(674, -3)
        Me.CloseLabel.Name = "lblclose"
        Me.CloseLabel.Size = New System.Drawing.Size(25, 25)
        Me.CloseLabel.TabIndex = 199
        Me.CloseLabel.Text = "x"
        Me.CloseLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.ForeColor = System.Drawing.Color.Gray
        Me.HintLabel.Location = New System.Drawing.Point(17, 158)
        Me.HintLabel.Name = "Label2"
        Me.HintLabel.Size = New System.Drawing.Size(278, 17)
        Me.HintLabel.TabIndex = 196
        Me.HintLabel.Text = "Press 'Enter' to calculate area or 'ESC' to close"
        '
        'WidthTextBox
        '
        Me.WidthTextBox.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.WidthTextBox.Location = New System.Drawing.Point(100, 12)
        Me.WidthTextBox.MaxLength = 10
        Me.WidthTextBox.Name = "txtwidth"
        Me.WidthTextBox.Size = New System.Drawing.Size(223, 29)
        Me.WidthTextBox.TabIndex = 0
        '
        'WidthLabel
        '
        Me.WidthLabel.AutoSize = True
        Me.WidthLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.WidthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WidthLabel.Location = New System.Drawing.Point(12, 15)
        Me.WidthLabel.Name = "Label1"
        Me.WidthLabel.Size = New System.Drawing.Size(52, 21)
        Me.WidthLabel.TabIndex = 193
        Me.WidthLabel.Text = "Width"
        '
        'HeightTextBox
        '
        Me.HeightTextBox.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.HeightTextBox.Location = New System.Drawing.Point(100, 52)
        Me.HeightTextBox.MaxLength = 10
        Me.HeightTextBox.Name = "txtheight"
        Me.HeightTextBox.Size = New System.Drawing.Size(223, 29)
        Me.HeightTextBox.TabIndex = 1
        '
        'HeightLabel
        '
        Me.HeightLabel.AutoSize = True
        Me.HeightLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.HeightLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeightLabel.Location = New System.Drawing.Point(12, 55)
        Me.HeightLabel.Name = "Label3"
        Me.HeightLabel.Size = New System.Drawing.Size(56, 21)
        Me.HeightLabel.TabIndex = 200
        Me.HeightLabel.Text = "Height"
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.QuantityTextBox.Location = New System.Drawing.Point(100, 92)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(223, 29)
        Me.QuantityTextBox.TabIndex = 2
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.QuantityLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.QuantityLabel.Location = New System.Drawing.Point(12, 95)
        Me.QuantityLabel.Name = "Label4"
        Me.QuantityLabel.Size = New System.Drawing.Size(70, 21)
        Me.QuantityLabel.TabIndex = 202
        Me.QuantityLabel.Text = "Quantity"
        '
        'CreateDescriptionCheckBox
        '
        Me.CreateDescriptionCheckBox.AutoSize = True
        Me.CreateDescriptionCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateDescriptionCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CreateDescriptionCheckBox.Location = New System.Drawing.Point(100, 127)
        Me.CreateDescriptionCheckBox.Name = "chkcreatedesc"
        Me.CreateDescriptionCheckBox.Size = New System.Drawing.Size(123, 19)
        Me.CreateDescriptionCheckBox.TabIndex = 203
        Me.CreateDescriptionCheckBox.TabStop = False
        Me.CreateDescriptionCheckBox.Text = "Create Description"
        Me.CreateDescriptionCheckBox.UseVisualStyleBackColor = True
        '
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonPanel.Controls.Add(Me.CalcButton)
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Location = New System.Drawing.Point(-1, 184)
        Me.ButtonPanel.Name = "Panel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(422, 35)
        Me.ButtonPanel.TabIndex = 315
        '
        'CalcButton
        '
        Me.CalcButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CalcButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalcButton.FlatAppearance.BorderSize = 0
        Me.CalcButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalcButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CalcButton.ForeColor = System.Drawing.Color.White
        Me.CalcButton.Image = ImageResources.IconBlueCalculator20
        Me.CalcButton.Location = New System.Drawing.Point(2, 0)
        Me.CalcButton.Name = "btncalc"
        Me.CalcButton.Size = New System.Drawing.Size(50, 35)
        Me.CalcButton.TabIndex = 304
        Me.CalcButton.TabStop = False
        Me.CalcButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CalcButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.OkButton.ForeColor = System.Drawing.Color.White
        Me.OkButton.Image = ImageResources.IconExit18
        Me.OkButton.Location = New System.Drawing.Point(219, 0)
        Me.OkButton.Name = "btnok"
        Me.OkButton.Size = New System.Drawing.Size(124, 35)
        Me.OkButton.TabIndex = 5
        Me.OkButton.Text = "     Calculate"
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OkButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'AreaCalculatorForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(342, 219)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.CreateDescriptionCheckBox)
        Me.Controls.Add(Me.QuantityTextBox)
        Me.Controls.Add(Me.QuantityLabel)
        Me.Controls.Add(Me.HeightTextBox)
        Me.Controls.Add(Me.HeightLabel)
        Me.Controls.Add(Me.CloseLabel)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.WidthTextBox)
        Me.Controls.Add(Me.WidthLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmareacalculator"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calculate Area"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CloseLabel As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents WidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WidthLabel As System.Windows.Forms.Label
    Friend WithEvents HeightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HeightLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents CreateDescriptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents CalcButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
End Class
