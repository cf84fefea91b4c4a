Partial Class EditRecipeParticularForm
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
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditRecipeParticularForm))
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.QuantityMarkLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.ItemNameMarkLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.ParticularsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UomTextBox = New System.Windows.Forms.TextBox()
        Me.UomLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox.SuspendLayout()
        Me.ParticularsGroupBox.SuspendLayout()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(266, 50)
        Me.QuantityTextBox.MaxLength = 5
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(75, 23)
        Me.QuantityTextBox.TabIndex = 0
        '
        'QuantityMarkLabel
        '
        Me.QuantityMarkLabel.AutoSize = True
        Me.QuantityMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.QuantityMarkLabel.Location = New System.Drawing.Point(312, 28)
        Me.QuantityMarkLabel.Name = "Label11"
        Me.QuantityMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.QuantityMarkLabel.TabIndex = 132
        Me.QuantityMarkLabel.Text = "*"
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(656, 107)
        Me.SaveGroupBox.Name = "GroupBox3"
        Me.SaveGroupBox.Size = New System.Drawing.Size(93, 61)
        Me.SaveGroupBox.TabIndex = 151
        Me.SaveGroupBox.TabStop = False
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Location = New System.Drawing.Point(263, 31)
        Me.QuantityLabel.Name = "Label16"
        Me.QuantityLabel.Size = New System.Drawing.Size(53, 15)
        Me.QuantityLabel.TabIndex = 139
        Me.QuantityLabel.Text = "Quantity"
        '
        'ItemNameMarkLabel
        '
        Me.ItemNameMarkLabel.AutoSize = True
        Me.ItemNameMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemNameMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.ItemNameMarkLabel.Location = New System.Drawing.Point(65, 27)
        Me.ItemNameMarkLabel.Name = "Label10"
        Me.ItemNameMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.ItemNameMarkLabel.TabIndex = 131
        Me.ItemNameMarkLabel.Text = "*"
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
        'ParticularsGroupBox
        '
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.UomTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.UomLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QuantityTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.QuantityMarkLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QuantityErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.QuantityLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ItemNameMarkLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ItemNameLabel)
        Me.ParticularsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ParticularsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ParticularsGroupBox.Name = "GroupBox1"
        Me.ParticularsGroupBox.Size = New System.Drawing.Size(737, 89)
        Me.ParticularsGroupBox.TabIndex = 150
        Me.ParticularsGroupBox.TabStop = False
        Me.ParticularsGroupBox.Text = "Edit Particulars"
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
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError24
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(347, 49)
        Me.QuantityErrorIcon.Name = "ErrorQuantity"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.QuantityErrorIcon.TabIndex = 135
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(488, 50)
        Me.DescriptionTextBox.MaxLength = 200
        Me.DescriptionTextBox.Name = "txtdescription"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(242, 23)
        Me.DescriptionTextBox.TabIndex = 2
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.Location = New System.Drawing.Point(486, 31)
        Me.DescriptionLabel.Name = "Label6"
        Me.DescriptionLabel.Size = New System.Drawing.Size(66, 13)
        Me.DescriptionLabel.TabIndex = 253
        Me.DescriptionLabel.Text = "Description"
        '
        'DescriptionErrorIcon
        '
        Me.DescriptionErrorIcon.Image = ImageResources.IconError24
        Me.DescriptionErrorIcon.Location = New System.Drawing.Point(458, 49)
        Me.DescriptionErrorIcon.Name = "PictureBox1"
        Me.DescriptionErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.DescriptionErrorIcon.TabIndex = 252
        Me.DescriptionErrorIcon.TabStop = False
        Me.DescriptionErrorIcon.Visible = False
        '
        'UomTextBox
        '
        Me.UomTextBox.Enabled = False
        Me.UomTextBox.Location = New System.Drawing.Point(377, 50)
        Me.UomTextBox.MaxLength = 10
        Me.UomTextBox.Name = "txtuom"
        Me.UomTextBox.Size = New System.Drawing.Size(75, 23)
        Me.UomTextBox.TabIndex = 1
        Me.UomTextBox.TabStop = False
        '
        'UomLabel
        '
        Me.UomLabel.AutoSize = True
        Me.UomLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UomLabel.Location = New System.Drawing.Point(375, 31)
        Me.UomLabel.Name = "Label5"
        Me.UomLabel.Size = New System.Drawing.Size(29, 13)
        Me.UomLabel.TabIndex = 251
        Me.UomLabel.Text = "Unit"
        '
        'EditRecipeParticularForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(760, 178)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.ParticularsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditrecipeparticular"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Recipe Particular"
        Me.SaveGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.PerformLayout()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents ProductNameLabel As Label
    Friend WithEvents QuantityTextBox As TextBox
    Friend WithEvents QuantityMarkLabel As Label
    Friend WithEvents QuantityErrorIcon As PictureBox
    Friend WithEvents SaveGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents QuantityLabel As Label
    Friend WithEvents ItemNameMarkLabel As Label
    Friend WithEvents ItemNameLabel As Label
    Friend WithEvents ParticularsGroupBox As GroupBox
    Friend WithEvents DescriptionTextBox As TextBox
    Friend WithEvents DescriptionLabel As Label
    Friend WithEvents DescriptionErrorIcon As PictureBox
    Friend WithEvents UomTextBox As TextBox
    Friend WithEvents UomLabel As Label
End Class
