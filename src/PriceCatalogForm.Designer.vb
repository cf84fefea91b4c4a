<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceCatalogForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriceCatalogForm))
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.SalePriceBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.SalePrice2Box = New System.Windows.Forms.TextBox()
        Me.SalePrice2Label = New System.Windows.Forms.Label()
        Me.SalePrice3Box = New System.Windows.Forms.TextBox()
        Me.SalePrice3Label = New System.Windows.Forms.Label()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.SalePrice2PercentBox = New System.Windows.Forms.TextBox()
        Me.SalePrice3PercentBox = New System.Windows.Forms.TextBox()
        Me.CurrencySign1Label = New System.Windows.Forms.Label()
        Me.PercentSign2Label = New System.Windows.Forms.Label()
        Me.CurrencySign2Label = New System.Windows.Forms.Label()
        Me.CurrencySign3Label = New System.Windows.Forms.Label()
        Me.PercentSign3Label = New System.Windows.Forms.Label()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.HelpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MarginLabel = New System.Windows.Forms.Label()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.ForeColor = System.Drawing.Color.Gray
        Me.HintLabel.Location = New System.Drawing.Point(15, 153)
        Me.HintLabel.Name = "Label2"
        Me.HintLabel.Size = New System.Drawing.Size(373, 17)
        Me.HintLabel.TabIndex = 207
        Me.HintLabel.Text = "Press 'Enter' to add price catalog or 'ESC' to close this window"
        '
        'txtsaleprice
        '
        Me.SalePriceBox.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.SalePriceBox.Location = New System.Drawing.Point(146, 19)
        Me.SalePriceBox.MaxLength = 10
        Me.SalePriceBox.Name = "txtsaleprice"
        Me.SalePriceBox.Size = New System.Drawing.Size(223, 29)
        Me.SalePriceBox.TabIndex = 0
        '
        'lblsaleprice
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.SalePriceLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SalePriceLabel.Location = New System.Drawing.Point(12, 24)
        Me.SalePriceLabel.Name = "lblsaleprice"
        Me.SalePriceLabel.Size = New System.Drawing.Size(77, 21)
        Me.SalePriceLabel.TabIndex = 205
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'txtsaleprice2
        '
        Me.SalePrice2Box.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.SalePrice2Box.Location = New System.Drawing.Point(146, 67)
        Me.SalePrice2Box.MaxLength = 10
        Me.SalePrice2Box.Name = "txtsaleprice2"
        Me.SalePrice2Box.Size = New System.Drawing.Size(141, 29)
        Me.SalePrice2Box.TabIndex = 1
        '
        'lblsaleprice2
        '
        Me.SalePrice2Label.AutoSize = True
        Me.SalePrice2Label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.SalePrice2Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SalePrice2Label.Location = New System.Drawing.Point(12, 73)
        Me.SalePrice2Label.Name = "lblsaleprice2"
        Me.SalePrice2Label.Size = New System.Drawing.Size(90, 21)
        Me.SalePrice2Label.TabIndex = 210
        Me.SalePrice2Label.Text = "Sale Price 2"
        '
        'txtsaleprice3
        '
        Me.SalePrice3Box.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.SalePrice3Box.Location = New System.Drawing.Point(146, 108)
        Me.SalePrice3Box.MaxLength = 10
        Me.SalePrice3Box.Name = "txtsaleprice3"
        Me.SalePrice3Box.Size = New System.Drawing.Size(141, 29)
        Me.SalePrice3Box.TabIndex = 3
        '
        'lblsaleprice3
        '
        Me.SalePrice3Label.AutoSize = True
        Me.SalePrice3Label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.SalePrice3Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SalePrice3Label.Location = New System.Drawing.Point(12, 114)
        Me.SalePrice3Label.Name = "lblsaleprice3"
        Me.SalePrice3Label.Size = New System.Drawing.Size(90, 21)
        Me.SalePrice3Label.TabIndex = 212
        Me.SalePrice3Label.Text = "Sale Price 3"
        '
        'btnok
        '
        Me.OkButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.OkButton.ForeColor = System.Drawing.Color.White
        Me.OkButton.Image = CType(ImageResources.IconExit18, System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(296, 0)
        Me.OkButton.Name = "btnok"
        Me.OkButton.Size = New System.Drawing.Size(105, 35)
        Me.OkButton.TabIndex = 5
        Me.OkButton.Text = "     Add"
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OkButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'txtsaleprice2percent
        '
        Me.SalePrice2PercentBox.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.SalePrice2PercentBox.Location = New System.Drawing.Point(293, 67)
        Me.SalePrice2PercentBox.MaxLength = 10
        Me.SalePrice2PercentBox.Name = "txtsaleprice2percent"
        Me.SalePrice2PercentBox.Size = New System.Drawing.Size(47, 29)
        Me.SalePrice2PercentBox.TabIndex = 2
        Me.HelpTooltip.SetToolTip(Me.SalePrice2PercentBox, "Margin/discount in percentage")
        '
        'txtsaleprice3percent
        '
        Me.SalePrice3PercentBox.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.SalePrice3PercentBox.Location = New System.Drawing.Point(293, 108)
        Me.SalePrice3PercentBox.MaxLength = 10
        Me.SalePrice3PercentBox.Name = "txtsaleprice3percent"
        Me.SalePrice3PercentBox.Size = New System.Drawing.Size(47, 29)
        Me.SalePrice3PercentBox.TabIndex = 4
        Me.HelpTooltip.SetToolTip(Me.SalePrice3PercentBox, "Margin/discount in percentage")
        '
        'lblsign2
        '
        Me.CurrencySign1Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySign1Label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.CurrencySign1Label.ForeColor = System.Drawing.Color.White
        Me.CurrencySign1Label.Location = New System.Drawing.Point(117, 19)
        Me.CurrencySign1Label.Name = "lblsign2"
        Me.CurrencySign1Label.Size = New System.Drawing.Size(30, 29)
        Me.CurrencySign1Label.TabIndex = 215
        Me.CurrencySign1Label.Text = "Rs."
        Me.CurrencySign1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.PercentSign2Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PercentSign2Label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.PercentSign2Label.ForeColor = System.Drawing.Color.White
        Me.PercentSign2Label.Location = New System.Drawing.Point(339, 67)
        Me.PercentSign2Label.Name = "Label1"
        Me.PercentSign2Label.Size = New System.Drawing.Size(30, 29)
        Me.PercentSign2Label.TabIndex = 216
        Me.PercentSign2Label.Text = "%"
        Me.PercentSign2Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblsign1
        '
        Me.CurrencySign2Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySign2Label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.CurrencySign2Label.ForeColor = System.Drawing.Color.White
        Me.CurrencySign2Label.Location = New System.Drawing.Point(117, 67)
        Me.CurrencySign2Label.Name = "lblsign1"
        Me.CurrencySign2Label.Size = New System.Drawing.Size(30, 29)
        Me.CurrencySign2Label.TabIndex = 217
        Me.CurrencySign2Label.Text = "Rs."
        Me.CurrencySign2Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblsign3
        '
        Me.CurrencySign3Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySign3Label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.CurrencySign3Label.ForeColor = System.Drawing.Color.White
        Me.CurrencySign3Label.Location = New System.Drawing.Point(117, 108)
        Me.CurrencySign3Label.Name = "lblsign3"
        Me.CurrencySign3Label.Size = New System.Drawing.Size(30, 29)
        Me.CurrencySign3Label.TabIndex = 218
        Me.CurrencySign3Label.Text = "Rs."
        Me.CurrencySign3Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.PercentSign3Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PercentSign3Label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.PercentSign3Label.ForeColor = System.Drawing.Color.White
        Me.PercentSign3Label.Location = New System.Drawing.Point(339, 108)
        Me.PercentSign3Label.Name = "Label5"
        Me.PercentSign3Label.Size = New System.Drawing.Size(30, 29)
        Me.PercentSign3Label.TabIndex = 219
        Me.PercentSign3Label.Text = "%"
        Me.PercentSign3Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonPanel.Controls.Add(Me.CalcButton)
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Location = New System.Drawing.Point(-1, 184)
        Me.ButtonPanel.Name = "Panel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(422, 35)
        Me.ButtonPanel.TabIndex = 314
        '
        'btncalc
        '
        Me.CalcButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CalcButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalcButton.FlatAppearance.BorderSize = 0
        Me.CalcButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalcButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CalcButton.ForeColor = System.Drawing.Color.White
        Me.CalcButton.Image = CType(ImageResources.IconBlueCalculator20, System.Drawing.Image)
        Me.CalcButton.Location = New System.Drawing.Point(2, 0)
        Me.CalcButton.Name = "btncalc"
        Me.CalcButton.Size = New System.Drawing.Size(50, 35)
        Me.CalcButton.TabIndex = 304
        Me.CalcButton.TabStop = False
        Me.CalcButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CalcButton.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.MarginLabel.AutoSize = True
        Me.MarginLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MarginLabel.ForeColor = System.Drawing.Color.Silver
        Me.MarginLabel.Location = New System.Drawing.Point(300, 51)
        Me.MarginLabel.Name = "Label3"
        Me.MarginLabel.Size = New System.Drawing.Size(62, 13)
        Me.MarginLabel.TabIndex = 315
        Me.MarginLabel.Text = "MARGIN %"
        '
        'frmpricecatalog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(400, 219)
        Me.Controls.Add(Me.MarginLabel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.PercentSign3Label)
        Me.Controls.Add(Me.CurrencySign3Label)
        Me.Controls.Add(Me.CurrencySign2Label)
        Me.Controls.Add(Me.PercentSign2Label)
        Me.Controls.Add(Me.CurrencySign1Label)
        Me.Controls.Add(Me.SalePrice3PercentBox)
        Me.Controls.Add(Me.SalePrice2PercentBox)
        Me.Controls.Add(Me.SalePrice3Box)
        Me.Controls.Add(Me.SalePrice3Label)
        Me.Controls.Add(Me.SalePrice2Box)
        Me.Controls.Add(Me.SalePrice2Label)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.SalePriceBox)
        Me.Controls.Add(Me.SalePriceLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpricecatalog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Price Catalog"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents SalePrice2Box As System.Windows.Forms.TextBox
    Friend WithEvents SalePrice2Label As System.Windows.Forms.Label
    Friend WithEvents SalePrice3Box As System.Windows.Forms.TextBox
    Friend WithEvents SalePrice3Label As System.Windows.Forms.Label
    Friend WithEvents SalePrice2PercentBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePrice3PercentBox As System.Windows.Forms.TextBox
    Friend WithEvents CurrencySign1Label As System.Windows.Forms.Label
    Friend WithEvents PercentSign2Label As System.Windows.Forms.Label
    Friend WithEvents CurrencySign2Label As System.Windows.Forms.Label
    Friend WithEvents CurrencySign3Label As System.Windows.Forms.Label
    Friend WithEvents PercentSign3Label As System.Windows.Forms.Label
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents CalcButton As System.Windows.Forms.Button
    Friend WithEvents HelpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents MarginLabel As System.Windows.Forms.Label
End Class
