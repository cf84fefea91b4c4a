<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BomParticularEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BomParticularEditForm))
        Me.ParticularsGroup = New System.Windows.Forms.GroupBox()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.Sign2Label = New System.Windows.Forms.Label()
        Me.QuantityBox = New System.Windows.Forms.TextBox()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.Sign1Label = New System.Windows.Forms.Label()
        Me.QuantityRequiredMark = New System.Windows.Forms.Label()
        Me.AmountRequiredMark = New System.Windows.Forms.Label()
        Me.ErrorQuantityIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorAmountIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.ErrorPurchasePriceIcon = New System.Windows.Forms.PictureBox()
        Me.PurchasePriceRequiredMark = New System.Windows.Forms.Label()
        Me.ItemNameRequiredMark = New System.Windows.Forms.Label()
        Me.TotalPriceBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceBox = New System.Windows.Forms.TextBox()
        Me.UnitCostLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.ActionsGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorUoMIcon = New System.Windows.Forms.PictureBox()
        Me.UomRequiredMark = New System.Windows.Forms.Label()
        Me.ParticularsGroup.SuspendLayout()
        CType(Me.ErrorQuantityIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorAmountIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorPurchasePriceIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionsGroup.SuspendLayout()
        CType(Me.ErrorUoMIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ParticularsGroup
        '
        Me.ParticularsGroup.Controls.Add(Me.UomRequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.ErrorUoMIcon)
        Me.ParticularsGroup.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsGroup.Controls.Add(Me.UomComboBox)
        Me.ParticularsGroup.Controls.Add(Me.Sign2Label)
        Me.ParticularsGroup.Controls.Add(Me.QuantityBox)
        Me.ParticularsGroup.Controls.Add(Me.UnitLabel)
        Me.ParticularsGroup.Controls.Add(Me.Sign1Label)
        Me.ParticularsGroup.Controls.Add(Me.QuantityRequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.AmountRequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.ErrorQuantityIcon)
        Me.ParticularsGroup.Controls.Add(Me.ErrorAmountIcon)
        Me.ParticularsGroup.Controls.Add(Me.QuantityLabel)
        Me.ParticularsGroup.Controls.Add(Me.ErrorPurchasePriceIcon)
        Me.ParticularsGroup.Controls.Add(Me.PurchasePriceRequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.ItemNameRequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.TotalPriceBox)
        Me.ParticularsGroup.Controls.Add(Me.AmountLabel)
        Me.ParticularsGroup.Controls.Add(Me.PurchasePriceBox)
        Me.ParticularsGroup.Controls.Add(Me.UnitCostLabel)
        Me.ParticularsGroup.Controls.Add(Me.ItemNameLabel)
        Me.ParticularsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ParticularsGroup.Location = New System.Drawing.Point(12, 12)
        Me.ParticularsGroup.Name = "GroupBox1"
        Me.ParticularsGroup.Size = New System.Drawing.Size(765, 89)
        Me.ParticularsGroup.TabIndex = 148
        Me.ParticularsGroup.TabStop = False
        Me.ParticularsGroup.Text = "Edit Particulars"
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
        'UomComboBox
        '
        Me.UomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomComboBox.FormattingEnabled = True
        Me.UomComboBox.Location = New System.Drawing.Point(266, 49)
        Me.UomComboBox.MaxLength = 10
        Me.UomComboBox.Name = "cmbuom"
        Me.UomComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UomComboBox.TabIndex = 1
        '
        'Sign2Label
        '
        Me.Sign2Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Sign2Label.ForeColor = System.Drawing.Color.White
        Me.Sign2Label.Location = New System.Drawing.Point(628, 49)
        Me.Sign2Label.Name = "lblsign2"
        Me.Sign2Label.Size = New System.Drawing.Size(30, 23)
        Me.Sign2Label.TabIndex = 185
        Me.Sign2Label.Text = "Rs."
        Me.Sign2Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'QuantityBox
        '
        Me.QuantityBox.Location = New System.Drawing.Point(377, 49)
        Me.QuantityBox.MaxLength = 5
        Me.QuantityBox.Name = "txtqty"
        Me.QuantityBox.Size = New System.Drawing.Size(75, 23)
        Me.QuantityBox.TabIndex = 2
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Location = New System.Drawing.Point(264, 30)
        Me.UnitLabel.Name = "Label6"
        Me.UnitLabel.Size = New System.Drawing.Size(29, 15)
        Me.UnitLabel.TabIndex = 12
        Me.UnitLabel.Text = "Unit"
        '
        'Sign1Label
        '
        Me.Sign1Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Sign1Label.ForeColor = System.Drawing.Color.White
        Me.Sign1Label.Location = New System.Drawing.Point(488, 49)
        Me.Sign1Label.Name = "lblsign1"
        Me.Sign1Label.Size = New System.Drawing.Size(30, 23)
        Me.Sign1Label.TabIndex = 184
        Me.Sign1Label.Text = "Rs."
        Me.Sign1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'QuantityRequiredMark
        '
        Me.QuantityRequiredMark.AutoSize = True
        Me.QuantityRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.QuantityRequiredMark.Location = New System.Drawing.Point(423, 27)
        Me.QuantityRequiredMark.Name = "Label11"
        Me.QuantityRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.QuantityRequiredMark.TabIndex = 132
        Me.QuantityRequiredMark.Text = "*"
        '
        'AmountRequiredMark
        '
        Me.AmountRequiredMark.AutoSize = True
        Me.AmountRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.AmountRequiredMark.Location = New System.Drawing.Point(675, 27)
        Me.AmountRequiredMark.Name = "Label19"
        Me.AmountRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.AmountRequiredMark.TabIndex = 144
        Me.AmountRequiredMark.Text = "*"
        '
        'ErrorQuantityIcon
        '
        Me.ErrorQuantityIcon.Image = ImageResources.IconError24
        Me.ErrorQuantityIcon.Location = New System.Drawing.Point(458, 48)
        Me.ErrorQuantityIcon.Name = "ErrorQuantity"
        Me.ErrorQuantityIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorQuantityIcon.TabIndex = 135
        Me.ErrorQuantityIcon.TabStop = False
        Me.ErrorQuantityIcon.Visible = False
        '
        'ErrorAmountIcon
        '
        Me.ErrorAmountIcon.Image = ImageResources.IconError24
        Me.ErrorAmountIcon.Location = New System.Drawing.Point(738, 48)
        Me.ErrorAmountIcon.Name = "ErrorAmount"
        Me.ErrorAmountIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAmountIcon.TabIndex = 143
        Me.ErrorAmountIcon.TabStop = False
        Me.ErrorAmountIcon.Visible = False
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Location = New System.Drawing.Point(374, 30)
        Me.QuantityLabel.Name = "Label16"
        Me.QuantityLabel.Size = New System.Drawing.Size(53, 15)
        Me.QuantityLabel.TabIndex = 139
        Me.QuantityLabel.Text = "Quantity"
        '
        'ErrorPurchasePriceIcon
        '
        Me.ErrorPurchasePriceIcon.Image = ImageResources.IconError24
        Me.ErrorPurchasePriceIcon.Location = New System.Drawing.Point(598, 48)
        Me.ErrorPurchasePriceIcon.Name = "ErrorPurchasePrice"
        Me.ErrorPurchasePriceIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorPurchasePriceIcon.TabIndex = 136
        Me.ErrorPurchasePriceIcon.TabStop = False
        Me.ErrorPurchasePriceIcon.Visible = False
        '
        'PurchasePriceRequiredMark
        '
        Me.PurchasePriceRequiredMark.AutoSize = True
        Me.PurchasePriceRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PurchasePriceRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PurchasePriceRequiredMark.Location = New System.Drawing.Point(540, 27)
        Me.PurchasePriceRequiredMark.Name = "Label12"
        Me.PurchasePriceRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PurchasePriceRequiredMark.TabIndex = 133
        Me.PurchasePriceRequiredMark.Text = "*"
        '
        'ItemNameRequiredMark
        '
        Me.ItemNameRequiredMark.AutoSize = True
        Me.ItemNameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemNameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.ItemNameRequiredMark.Location = New System.Drawing.Point(65, 27)
        Me.ItemNameRequiredMark.Name = "Label10"
        Me.ItemNameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.ItemNameRequiredMark.TabIndex = 131
        Me.ItemNameRequiredMark.Text = "*"
        '
        'TotalPriceBox
        '
        Me.TotalPriceBox.Location = New System.Drawing.Point(657, 49)
        Me.TotalPriceBox.MaxLength = 10
        Me.TotalPriceBox.Name = "txttotalprice"
        Me.TotalPriceBox.ReadOnly = True
        Me.TotalPriceBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceBox.TabIndex = 4
        Me.TotalPriceBox.TabStop = False
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(628, 30)
        Me.AmountLabel.Name = "Label9"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 49
        Me.AmountLabel.Text = "Amount"
        '
        'PurchasePriceBox
        '
        Me.PurchasePriceBox.Location = New System.Drawing.Point(517, 49)
        Me.PurchasePriceBox.MaxLength = 10
        Me.PurchasePriceBox.Name = "txtpurchaseprice"
        Me.PurchasePriceBox.Size = New System.Drawing.Size(75, 23)
        Me.PurchasePriceBox.TabIndex = 3
        '
        'UnitCostLabel
        '
        Me.UnitCostLabel.AutoSize = True
        Me.UnitCostLabel.Location = New System.Drawing.Point(488, 30)
        Me.UnitCostLabel.Name = "Label8"
        Me.UnitCostLabel.Size = New System.Drawing.Size(56, 15)
        Me.UnitCostLabel.TabIndex = 47
        Me.UnitCostLabel.Text = "Unit Cost"
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Location = New System.Drawing.Point(3, 30)
        Me.ItemNameLabel.Name = "Label7"
        Me.ItemNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameLabel.TabIndex = 10
        Me.ItemNameLabel.Text = "Item Name"
        '
        'ActionsGroup
        '
        Me.ActionsGroup.Controls.Add(Me.SaveButton)
        Me.ActionsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroup.Location = New System.Drawing.Point(684, 107)
        Me.ActionsGroup.Name = "GroupBox3"
        Me.ActionsGroup.Size = New System.Drawing.Size(93, 61)
        Me.ActionsGroup.TabIndex = 149
        Me.ActionsGroup.TabStop = False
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
        'ErrorUoMIcon
        '
        Me.ErrorUoMIcon.Image = ImageResources.IconError24
        Me.ErrorUoMIcon.Location = New System.Drawing.Point(347, 48)
        Me.ErrorUoMIcon.Name = "ErrorUoM"
        Me.ErrorUoMIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorUoMIcon.TabIndex = 187
        Me.ErrorUoMIcon.TabStop = False
        Me.ErrorUoMIcon.Visible = False
        '
        'UomRequiredMark
        '
        Me.UomRequiredMark.AutoSize = True
        Me.UomRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UomRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.UomRequiredMark.Location = New System.Drawing.Point(290, 27)
        Me.UomRequiredMark.Name = "Label1"
        Me.UomRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.UomRequiredMark.TabIndex = 188
        Me.UomRequiredMark.Text = "*"
        '
        'BomParticularEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(788, 178)
        Me.Controls.Add(Me.ParticularsGroup)
        Me.Controls.Add(Me.ActionsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditbomparticular"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit BoM Particular"
        Me.ParticularsGroup.ResumeLayout(False)
        Me.ParticularsGroup.PerformLayout()
        CType(Me.ErrorQuantityIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorAmountIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorPurchasePriceIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionsGroup.ResumeLayout(False)
        CType(Me.ErrorUoMIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ParticularsGroup As GroupBox
    Friend WithEvents Sign2Label As Label
    Friend WithEvents Sign1Label As Label
    Friend WithEvents AmountRequiredMark As Label
    Friend WithEvents ErrorAmountIcon As PictureBox
    Friend WithEvents ErrorPurchasePriceIcon As PictureBox
    Friend WithEvents PurchasePriceRequiredMark As Label
    Friend WithEvents TotalPriceBox As TextBox
    Friend WithEvents AmountLabel As Label
    Friend WithEvents PurchasePriceBox As TextBox
    Friend WithEvents UnitCostLabel As Label
    Friend WithEvents ItemNameLabel As Label
    Friend WithEvents ActionsGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents ProductNameLabel As Label
    Friend WithEvents ToolTipHelper As ToolTip
    Friend WithEvents UnitLabel As Label
    Friend WithEvents QuantityLabel As Label
    Friend WithEvents UomComboBox As ComboBox
    Friend WithEvents QuantityBox As TextBox
    Friend WithEvents QuantityRequiredMark As Label
    Friend WithEvents ErrorQuantityIcon As PictureBox
    Friend WithEvents ItemNameRequiredMark As Label
    Friend WithEvents UomRequiredMark As Label
    Friend WithEvents ErrorUoMIcon As System.Windows.Forms.PictureBox
End Class
