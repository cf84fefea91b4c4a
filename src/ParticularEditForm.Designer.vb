<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParticularEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ParticularEditForm))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.Sign2Label = New System.Windows.Forms.Label()
        Me.UnitCaptionLabel = New System.Windows.Forms.Label()
        Me.Sign1Label = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel1 = New System.Windows.Forms.Label()
        Me.SummaryGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.QuantityCaptionLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel2 = New System.Windows.Forms.Label()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.AmountCaptionLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceTextBox = New System.Windows.Forms.TextBox()
        Me.UnitCostCaptionLabel = New System.Windows.Forms.Label()
        Me.ItemNameCaptionLabel = New System.Windows.Forms.Label()
        Me.ParticularsGroupBox = New System.Windows.Forms.GroupBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.ErrorAmountPictureBox = New System.Windows.Forms.PictureBox()
        Me.ErrorPurchasePricePictureBox = New System.Windows.Forms.PictureBox()
        Me.SummaryGroupBox.SuspendLayout()
        Me.ParticularsGroupBox.SuspendLayout()
        CType(Me.ErrorAmountPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorPurchasePricePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.ProductNameLabel.Location = New System.Drawing.Point(4, 53)
        Me.ProductNameLabel.Name = "lblproductname"
        Me.ProductNameLabel.Size = New System.Drawing.Size(256, 30)
        Me.ProductNameLabel.TabIndex = 186
        Me.ProductNameLabel.Text = "----"
        '
        'Sign2Label
        '
        Me.Sign2Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Sign2Label.ForeColor = System.Drawing.Color.White
        Me.Sign2Label.Location = New System.Drawing.Point(598, 49)
        Me.Sign2Label.Name = "lblsign2"
        Me.Sign2Label.Size = New System.Drawing.Size(30, 23)
        Me.Sign2Label.TabIndex = 185
        Me.Sign2Label.Text = "Rs."
        Me.Sign2Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UnitCaptionLabel
        '
        Me.UnitCaptionLabel.AutoSize = True
        Me.UnitCaptionLabel.Location = New System.Drawing.Point(264, 30)
        Me.UnitCaptionLabel.Name = "Label6"
        Me.UnitCaptionLabel.Size = New System.Drawing.Size(29, 15)
        Me.UnitCaptionLabel.TabIndex = 12
        Me.UnitCaptionLabel.Text = "Unit"
        '
        'Sign1Label
        '
        Me.Sign1Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Sign1Label.ForeColor = System.Drawing.Color.White
        Me.Sign1Label.Location = New System.Drawing.Point(458, 49)
        Me.Sign1Label.Name = "lblsign1"
        Me.Sign1Label.Size = New System.Drawing.Size(30, 23)
        Me.Sign1Label.TabIndex = 184
        Me.Sign1Label.Text = "Rs."
        Me.Sign1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RequiredMarkLabel1
        '
        Me.RequiredMarkLabel1.AutoSize = True
        Me.RequiredMarkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel1.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel1.Location = New System.Drawing.Point(645, 27)
        Me.RequiredMarkLabel1.Name = "Label19"
        Me.RequiredMarkLabel1.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel1.TabIndex = 144
        Me.RequiredMarkLabel1.Text = "*"
        '
        'SummaryGroupBox
        '
        Me.SummaryGroupBox.Controls.Add(Me.SaveButton)
        Me.SummaryGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SummaryGroupBox.Location = New System.Drawing.Point(656, 107)
        Me.SummaryGroupBox.Name = "GroupBox3"
        Me.SummaryGroupBox.Size = New System.Drawing.Size(93, 61)
        Me.SummaryGroupBox.TabIndex = 151
        Me.SummaryGroupBox.TabStop = False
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
        Me.SaveButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'QuantityCaptionLabel
        '
        Me.QuantityCaptionLabel.AutoSize = True
        Me.QuantityCaptionLabel.Location = New System.Drawing.Point(344, 30)
        Me.QuantityCaptionLabel.Name = "Label16"
        Me.QuantityCaptionLabel.Size = New System.Drawing.Size(53, 15)
        Me.QuantityCaptionLabel.TabIndex = 139
        Me.QuantityCaptionLabel.Text = "Quantity"
        '
        'RequiredMarkLabel2
        '
        Me.RequiredMarkLabel2.AutoSize = True
        Me.RequiredMarkLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel2.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel2.Location = New System.Drawing.Point(510, 27)
        Me.RequiredMarkLabel2.Name = "Label12"
        Me.RequiredMarkLabel2.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel2.TabIndex = 133
        Me.RequiredMarkLabel2.Text = "*"
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(627, 49)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox.TabIndex = 4
        Me.TotalPriceTextBox.TabStop = False
        '
        'AmountCaptionLabel
        '
        Me.AmountCaptionLabel.AutoSize = True
        Me.AmountCaptionLabel.Location = New System.Drawing.Point(598, 30)
        Me.AmountCaptionLabel.Name = "Label9"
        Me.AmountCaptionLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountCaptionLabel.TabIndex = 49
        Me.AmountCaptionLabel.Text = "Amount"
        '
        'PurchasePriceTextBox
        '
        Me.PurchasePriceTextBox.Location = New System.Drawing.Point(487, 49)
        Me.PurchasePriceTextBox.MaxLength = 10
        Me.PurchasePriceTextBox.Name = "txtpurchaseprice"
        Me.PurchasePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.PurchasePriceTextBox.TabIndex = 3
        '
        'UnitCostCaptionLabel
        '
        Me.UnitCostCaptionLabel.AutoSize = True
        Me.UnitCostCaptionLabel.Location = New System.Drawing.Point(458, 30)
        Me.UnitCostCaptionLabel.Name = "Label8"
        Me.UnitCostCaptionLabel.Size = New System.Drawing.Size(56, 15)
        Me.UnitCostCaptionLabel.TabIndex = 47
        Me.UnitCostCaptionLabel.Text = "Unit Cost"
        '
        'ItemNameCaptionLabel
        '
        Me.ItemNameCaptionLabel.AutoSize = True
        Me.ItemNameCaptionLabel.Location = New System.Drawing.Point(3, 30)
        Me.ItemNameCaptionLabel.Name = "Label7"
        Me.ItemNameCaptionLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameCaptionLabel.TabIndex = 10
        Me.ItemNameCaptionLabel.Text = "Item Name"
        '
        'ParticularsGroupBox
        '
        Me.ParticularsGroupBox.Controls.Add(Me.QuantityLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.Sign2Label)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.Sign1Label)
        Me.ParticularsGroupBox.Controls.Add(Me.RequiredMarkLabel1)
        Me.ParticularsGroupBox.Controls.Add(Me.ErrorAmountPictureBox)
        Me.ParticularsGroupBox.Controls.Add(Me.QuantityCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ErrorPurchasePricePictureBox)
        Me.ParticularsGroupBox.Controls.Add(Me.RequiredMarkLabel2)
        Me.ParticularsGroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.AmountCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.PurchasePriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitCostCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ItemNameCaptionLabel)
        Me.ParticularsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ParticularsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ParticularsGroupBox.Name = "GroupBox1"
        Me.ParticularsGroupBox.Size = New System.Drawing.Size(737, 89)
        Me.ParticularsGroupBox.TabIndex = 150
        Me.ParticularsGroupBox.TabStop = False
        Me.ParticularsGroupBox.Text = "Edit Particulars"
        '
        'QuantityLabel
        '
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.QuantityLabel.Location = New System.Drawing.Point(344, 53)
        Me.QuantityLabel.Name = "lblqty"
        Me.QuantityLabel.Size = New System.Drawing.Size(61, 19)
        Me.QuantityLabel.TabIndex = 188
        Me.QuantityLabel.Text = "----"
        '
        'UnitLabel
        '
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.UnitLabel.Location = New System.Drawing.Point(264, 53)
        Me.UnitLabel.Name = "lblunit"
        Me.UnitLabel.Size = New System.Drawing.Size(61, 19)
        Me.UnitLabel.TabIndex = 187
        Me.UnitLabel.Text = "----"
        '
        'ErrorAmountPictureBox
        '
        Me.ErrorAmountPictureBox.Image = ImageResources.IconError24
        Me.ErrorAmountPictureBox.Location = New System.Drawing.Point(708, 48)
        Me.ErrorAmountPictureBox.Name = "ErrorAmount"
        Me.ErrorAmountPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAmountPictureBox.TabIndex = 143
        Me.ErrorAmountPictureBox.TabStop = False
        Me.ErrorAmountPictureBox.Visible = False
        '
        'ErrorPurchasePricePictureBox
        '
        Me.ErrorPurchasePricePictureBox.Image = ImageResources.IconError24
        Me.ErrorPurchasePricePictureBox.Location = New System.Drawing.Point(568, 48)
        Me.ErrorPurchasePricePictureBox.Name = "ErrorPurchasePrice"
        Me.ErrorPurchasePricePictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ErrorPurchasePricePictureBox.TabIndex = 136
        Me.ErrorPurchasePricePictureBox.TabStop = False
        Me.ErrorPurchasePricePictureBox.Visible = False
        '
        'ParticularEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(760, 178)
        Me.Controls.Add(Me.SummaryGroupBox)
        Me.Controls.Add(Me.ParticularsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditassembleditem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Particular"
        Me.SummaryGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.PerformLayout()
        CType(Me.ErrorAmountPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorPurchasePricePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
    Friend WithEvents Sign2Label As System.Windows.Forms.Label
    Friend WithEvents UnitCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents Sign1Label As System.Windows.Forms.Label
    Friend WithEvents RequiredMarkLabel1 As System.Windows.Forms.Label
    Friend WithEvents ErrorAmountPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents SummaryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents QuantityCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents RequiredMarkLabel2 As System.Windows.Forms.Label
    Friend WithEvents TotalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UnitCostCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorPurchasePricePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ParticularsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
End Class
