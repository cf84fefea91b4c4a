<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServiceMasterForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ServiceMasterForm))
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SaleDiscountPercentLabel = New System.Windows.Forms.Label()
        Me.OtherDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.SaleDiscountTextBox = New System.Windows.Forms.TextBox()
        Me.SaleDiscountLabel = New System.Windows.Forms.Label()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.IgstPercentLabel = New System.Windows.Forms.Label()
        Me.GstDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.CessPercentLabel = New System.Windows.Forms.Label()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.CessTextBox = New System.Windows.Forms.TextBox()
        Me.IgstLabel = New System.Windows.Forms.Label()
        Me.IgstRateTextBox = New System.Windows.Forms.TextBox()
        Me.SgstPercentLabel = New System.Windows.Forms.Label()
        Me.SgstLabel = New System.Windows.Forms.Label()
        Me.SgstRateTextBox = New System.Windows.Forms.TextBox()
        Me.CgstPercentLabel = New System.Windows.Forms.Label()
        Me.CgstLabel = New System.Windows.Forms.Label()
        Me.CgstRateTextBox = New System.Windows.Forms.TextBox()
        Me.GstRateRequiredLabel = New System.Windows.Forms.Label()
        Me.GstErrorIcon = New System.Windows.Forms.PictureBox()
        Me.GstRatesLabel = New System.Windows.Forms.Label()
        Me.HsnCodeTextBox = New System.Windows.Forms.TextBox()
        Me.HsnCodeLabel = New System.Windows.Forms.Label()
        Me.MinSalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.MinSalePriceLabel = New System.Windows.Forms.Label()
        Me.ServiceChargeLabel = New System.Windows.Forms.Label()
        Me.ServiceDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.ProductCodeErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductCodeTextBox = New System.Windows.Forms.TextBox()
        Me.ProductCodeLabel = New System.Windows.Forms.Label()
        Me.ItemCodeRequiredLabel = New System.Windows.Forms.Label()
        Me.PrintNameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ServiceNameRequiredLabel = New System.Windows.Forms.Label()
        Me.GroupErrorIcon = New System.Windows.Forms.PictureBox()
        Me.GroupComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupRequiredLabel = New System.Windows.Forms.Label()
        Me.GroupLabel = New System.Windows.Forms.Label()
        Me.ServiceNameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PrintNameTextBox = New System.Windows.Forms.TextBox()
        Me.ServiceNameTextBox = New System.Windows.Forms.TextBox()
        Me.PrintNameLabel = New System.Windows.Forms.Label()
        Me.ServiceNameLabel = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.PricingGroup = New System.Windows.Forms.GroupBox()
        Me.ImageCatalogButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceSignLabel = New System.Windows.Forms.Label()
        Me.MinSalePriceSignLabel = New System.Windows.Forms.Label()
        Me.SalePriceRequiredLabel = New System.Windows.Forms.Label()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DescriptionGroup = New System.Windows.Forms.GroupBox()
        Me.PrintDescriptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.CharactersLeftLabel = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.SalePriceTypeLabel = New System.Windows.Forms.Label()
        Me.OtherDetailsGroup.SuspendLayout()
        Me.SaveGroup.SuspendLayout()
        Me.GstDetailsGroup.SuspendLayout()
        CType(Me.GstErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ServiceDetailsGroup.SuspendLayout()
        CType(Me.ProductCodeErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintNameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServiceNameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PricingGroup.SuspendLayout()
        CType(Me.ImageCatalogButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DescriptionGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = CType(ImageResources.IconSave24, System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'SaleDiscountPercentLabel
        '
        Me.SaleDiscountPercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaleDiscountPercentLabel.ForeColor = System.Drawing.Color.White
        Me.SaleDiscountPercentLabel.Location = New System.Drawing.Point(366, 26)
        Me.SaleDiscountPercentLabel.Name = "Label2"
        Me.SaleDiscountPercentLabel.Size = New System.Drawing.Size(30, 23)
        Me.SaleDiscountPercentLabel.TabIndex = 179
        Me.SaleDiscountPercentLabel.Text = "%"
        Me.SaleDiscountPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OtherDetailsGroup
        '
        Me.OtherDetailsGroup.Controls.Add(Me.SaleDiscountPercentLabel)
        Me.OtherDetailsGroup.Controls.Add(Me.SaleDiscountTextBox)
        Me.OtherDetailsGroup.Controls.Add(Me.SaleDiscountLabel)
        Me.OtherDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherDetailsGroup.Location = New System.Drawing.Point(12, 280)
        Me.OtherDetailsGroup.Name = "GroupBox5"
        Me.OtherDetailsGroup.Size = New System.Drawing.Size(431, 64)
        Me.OtherDetailsGroup.TabIndex = 157
        Me.OtherDetailsGroup.TabStop = False
        Me.OtherDetailsGroup.Text = "Other Details"
        '
        'SaleDiscountTextBox
        '
        Me.SaleDiscountTextBox.Location = New System.Drawing.Point(152, 26)
        Me.SaleDiscountTextBox.MaxLength = 5
        Me.SaleDiscountTextBox.Name = "txtsalediscount"
        Me.SaleDiscountTextBox.Size = New System.Drawing.Size(214, 23)
        Me.SaleDiscountTextBox.TabIndex = 7
        '
        'SaleDiscountLabel
        '
        Me.SaleDiscountLabel.AutoSize = True
        Me.SaleDiscountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaleDiscountLabel.Location = New System.Drawing.Point(22, 29)
        Me.SaleDiscountLabel.Name = "Label23"
        Me.SaleDiscountLabel.Size = New System.Drawing.Size(78, 15)
        Me.SaleDiscountLabel.TabIndex = 18
        Me.SaleDiscountLabel.Text = "Sale Discount"
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.SaveButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(794, 350)
        Me.SaveGroup.Name = "GroupBox7"
        Me.SaveGroup.Size = New System.Drawing.Size(98, 60)
        Me.SaveGroup.TabIndex = 160
        Me.SaveGroup.TabStop = False
        '
        'IgstPercentLabel
        '
        Me.IgstPercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.IgstPercentLabel.ForeColor = System.Drawing.Color.White
        Me.IgstPercentLabel.Location = New System.Drawing.Point(375, 96)
        Me.IgstPercentLabel.Name = "Label27"
        Me.IgstPercentLabel.Size = New System.Drawing.Size(20, 23)
        Me.IgstPercentLabel.TabIndex = 178
        Me.IgstPercentLabel.Text = "%"
        Me.IgstPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GstDetailsGroup
        '
        Me.GstDetailsGroup.Controls.Add(Me.CessPercentLabel)
        Me.GstDetailsGroup.Controls.Add(Me.CessLabel)
        Me.GstDetailsGroup.Controls.Add(Me.CessTextBox)
        Me.GstDetailsGroup.Controls.Add(Me.IgstPercentLabel)
        Me.GstDetailsGroup.Controls.Add(Me.IgstLabel)
        Me.GstDetailsGroup.Controls.Add(Me.IgstRateTextBox)
        Me.GstDetailsGroup.Controls.Add(Me.SgstPercentLabel)
        Me.GstDetailsGroup.Controls.Add(Me.SgstLabel)
        Me.GstDetailsGroup.Controls.Add(Me.SgstRateTextBox)
        Me.GstDetailsGroup.Controls.Add(Me.CgstPercentLabel)
        Me.GstDetailsGroup.Controls.Add(Me.CgstLabel)
        Me.GstDetailsGroup.Controls.Add(Me.CgstRateTextBox)
        Me.GstDetailsGroup.Controls.Add(Me.GstRateRequiredLabel)
        Me.GstDetailsGroup.Controls.Add(Me.GstErrorIcon)
        Me.GstDetailsGroup.Controls.Add(Me.GstRatesLabel)
        Me.GstDetailsGroup.Controls.Add(Me.HsnCodeTextBox)
        Me.GstDetailsGroup.Controls.Add(Me.HsnCodeLabel)
        Me.GstDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GstDetailsGroup.Location = New System.Drawing.Point(461, 11)
        Me.GstDetailsGroup.Name = "GroupBox4"
        Me.GstDetailsGroup.Size = New System.Drawing.Size(431, 132)
        Me.GstDetailsGroup.TabIndex = 158
        Me.GstDetailsGroup.TabStop = False
        Me.GstDetailsGroup.Text = "GST Details"
        '
        'CessPercentLabel
        '
        Me.CessPercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CessPercentLabel.ForeColor = System.Drawing.Color.White
        Me.CessPercentLabel.Location = New System.Drawing.Point(375, 60)
        Me.CessPercentLabel.Name = "Label7"
        Me.CessPercentLabel.Size = New System.Drawing.Size(20, 23)
        Me.CessPercentLabel.TabIndex = 181
        Me.CessPercentLabel.Text = "%"
        Me.CessPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CessLabel
        '
        Me.CessLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CessLabel.ForeColor = System.Drawing.Color.White
        Me.CessLabel.Location = New System.Drawing.Point(281, 60)
        Me.CessLabel.Name = "Label8"
        Me.CessLabel.Size = New System.Drawing.Size(40, 23)
        Me.CessLabel.TabIndex = 180
        Me.CessLabel.Text = "Cess"
        Me.CessLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CessTextBox
        '
        Me.CessTextBox.Location = New System.Drawing.Point(321, 60)
        Me.CessTextBox.MaxLength = 5
        Me.CessTextBox.Name = "txtcess"
        Me.CessTextBox.Size = New System.Drawing.Size(55, 23)
        Me.CessTextBox.TabIndex = 179
        '
        'IgstLabel
        '
        Me.IgstLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.IgstLabel.ForeColor = System.Drawing.Color.White
        Me.IgstLabel.Location = New System.Drawing.Point(281, 96)
        Me.IgstLabel.Name = "Label30"
        Me.IgstLabel.Size = New System.Drawing.Size(40, 23)
        Me.IgstLabel.TabIndex = 176
        Me.IgstLabel.Text = "IGST"
        Me.IgstLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IgstRateTextBox
        '
        Me.IgstRateTextBox.Location = New System.Drawing.Point(321, 96)
        Me.IgstRateTextBox.MaxLength = 10
        Me.IgstRateTextBox.Name = "txtigstrate"
        Me.IgstRateTextBox.ReadOnly = True
        Me.IgstRateTextBox.Size = New System.Drawing.Size(55, 23)
        Me.IgstRateTextBox.TabIndex = 177
        Me.IgstRateTextBox.TabStop = False
        '
        'SgstPercentLabel
        '
        Me.SgstPercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SgstPercentLabel.ForeColor = System.Drawing.Color.White
        Me.SgstPercentLabel.Location = New System.Drawing.Point(246, 97)
        Me.SgstPercentLabel.Name = "Label25"
        Me.SgstPercentLabel.Size = New System.Drawing.Size(20, 23)
        Me.SgstPercentLabel.TabIndex = 175
        Me.SgstPercentLabel.Text = "%"
        Me.SgstPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SgstLabel
        '
        Me.SgstLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SgstLabel.ForeColor = System.Drawing.Color.White
        Me.SgstLabel.Location = New System.Drawing.Point(152, 97)
        Me.SgstLabel.Name = "Label26"
        Me.SgstLabel.Size = New System.Drawing.Size(40, 23)
        Me.SgstLabel.TabIndex = 173
        Me.SgstLabel.Text = "SGST"
        Me.SgstLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SgstRateTextBox
        '
        Me.SgstRateTextBox.Location = New System.Drawing.Point(192, 97)
        Me.SgstRateTextBox.MaxLength = 10
        Me.SgstRateTextBox.Name = "txtsgstrate"
        Me.SgstRateTextBox.ReadOnly = True
        Me.SgstRateTextBox.Size = New System.Drawing.Size(55, 23)
        Me.SgstRateTextBox.TabIndex = 174
        Me.SgstRateTextBox.TabStop = False
        '
        'CgstPercentLabel
        '
        Me.CgstPercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CgstPercentLabel.ForeColor = System.Drawing.Color.White
        Me.CgstPercentLabel.Location = New System.Drawing.Point(246, 60)
        Me.CgstPercentLabel.Name = "Label29"
        Me.CgstPercentLabel.Size = New System.Drawing.Size(20, 23)
        Me.CgstPercentLabel.TabIndex = 172
        Me.CgstPercentLabel.Text = "%"
        Me.CgstPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CgstLabel
        '
        Me.CgstLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CgstLabel.ForeColor = System.Drawing.Color.White
        Me.CgstLabel.Location = New System.Drawing.Point(152, 60)
        Me.CgstLabel.Name = "Label28"
        Me.CgstLabel.Size = New System.Drawing.Size(40, 23)
        Me.CgstLabel.TabIndex = 170
        Me.CgstLabel.Text = "CGST"
        Me.CgstLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CgstRateTextBox
        '
        Me.CgstRateTextBox.Location = New System.Drawing.Point(192, 60)
        Me.CgstRateTextBox.MaxLength = 5
        Me.CgstRateTextBox.Name = "txtcgstrate"
        Me.CgstRateTextBox.Size = New System.Drawing.Size(55, 23)
        Me.CgstRateTextBox.TabIndex = 6
        '
        'GstRateRequiredLabel
        '
        Me.GstRateRequiredLabel.AutoSize = True
        Me.GstRateRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GstRateRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.GstRateRequiredLabel.Location = New System.Drawing.Point(77, 60)
        Me.GstRateRequiredLabel.Name = "Label21"
        Me.GstRateRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.GstRateRequiredLabel.TabIndex = 154
        Me.GstRateRequiredLabel.Text = "*"
        '
        'GstErrorIcon
        '
        Me.GstErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.GstErrorIcon.Location = New System.Drawing.Point(402, 59)
        Me.GstErrorIcon.Name = "ErrorGST"
        Me.GstErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.GstErrorIcon.TabIndex = 153
        Me.GstErrorIcon.TabStop = False
        Me.GstErrorIcon.Visible = False
        '
        'GstRatesLabel
        '
        Me.GstRatesLabel.AutoSize = True
        Me.GstRatesLabel.Location = New System.Drawing.Point(22, 63)
        Me.GstRatesLabel.Name = "Label17"
        Me.GstRatesLabel.Size = New System.Drawing.Size(59, 15)
        Me.GstRatesLabel.TabIndex = 151
        Me.GstRatesLabel.Text = "GST Rates"
        '
        'HsnCodeTextBox
        '
        Me.HsnCodeTextBox.Location = New System.Drawing.Point(152, 26)
        Me.HsnCodeTextBox.MaxLength = 8
        Me.HsnCodeTextBox.Name = "txthsn"
        Me.HsnCodeTextBox.Size = New System.Drawing.Size(244, 23)
        Me.HsnCodeTextBox.TabIndex = 5
        '
        'HsnCodeLabel
        '
        Me.HsnCodeLabel.AutoSize = True
        Me.HsnCodeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HsnCodeLabel.Location = New System.Drawing.Point(22, 29)
        Me.HsnCodeLabel.Name = "Label14"
        Me.HsnCodeLabel.Size = New System.Drawing.Size(95, 15)
        Me.HsnCodeLabel.TabIndex = 18
        Me.HsnCodeLabel.Text = "HSN / SAC Code"
        '
        'MinSalePriceTextBox
        '
        Me.MinSalePriceTextBox.Location = New System.Drawing.Point(182, 58)
        Me.MinSalePriceTextBox.MaxLength = 10
        Me.MinSalePriceTextBox.Name = "txtminsaleprice"
        Me.MinSalePriceTextBox.Size = New System.Drawing.Size(214, 23)
        Me.MinSalePriceTextBox.TabIndex = 4
        '
        'MinSalePriceLabel
        '
        Me.MinSalePriceLabel.AutoSize = True
        Me.MinSalePriceLabel.Location = New System.Drawing.Point(22, 61)
        Me.MinSalePriceLabel.Name = "Label11"
        Me.MinSalePriceLabel.Size = New System.Drawing.Size(112, 15)
        Me.MinSalePriceLabel.TabIndex = 4
        Me.MinSalePriceLabel.Text = "Min. Service Charge"
        '
        'ServiceChargeLabel
        '
        Me.ServiceChargeLabel.AutoSize = True
        Me.ServiceChargeLabel.Location = New System.Drawing.Point(21, 27)
        Me.ServiceChargeLabel.Name = "Label12"
        Me.ServiceChargeLabel.Size = New System.Drawing.Size(85, 15)
        Me.ServiceChargeLabel.TabIndex = 0
        Me.ServiceChargeLabel.Text = "Service Charge"
        '
        'ServiceDetailsGroup
        '
        Me.ServiceDetailsGroup.Controls.Add(Me.ProductCodeErrorIcon)
        Me.ServiceDetailsGroup.Controls.Add(Me.ProductCodeTextBox)
        Me.ServiceDetailsGroup.Controls.Add(Me.ProductCodeLabel)
        Me.ServiceDetailsGroup.Controls.Add(Me.ItemCodeRequiredLabel)
        Me.ServiceDetailsGroup.Controls.Add(Me.PrintNameErrorIcon)
        Me.ServiceDetailsGroup.Controls.Add(Me.ServiceNameRequiredLabel)
        Me.ServiceDetailsGroup.Controls.Add(Me.GroupErrorIcon)
        Me.ServiceDetailsGroup.Controls.Add(Me.GroupComboBox)
        Me.ServiceDetailsGroup.Controls.Add(Me.GroupRequiredLabel)
        Me.ServiceDetailsGroup.Controls.Add(Me.GroupLabel)
        Me.ServiceDetailsGroup.Controls.Add(Me.ServiceNameErrorIcon)
        Me.ServiceDetailsGroup.Controls.Add(Me.PrintNameTextBox)
        Me.ServiceDetailsGroup.Controls.Add(Me.ServiceNameTextBox)
        Me.ServiceDetailsGroup.Controls.Add(Me.PrintNameLabel)
        Me.ServiceDetailsGroup.Controls.Add(Me.ServiceNameLabel)
        Me.ServiceDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServiceDetailsGroup.Location = New System.Drawing.Point(12, 11)
        Me.ServiceDetailsGroup.Name = "GroupBox1"
        Me.ServiceDetailsGroup.Size = New System.Drawing.Size(431, 163)
        Me.ServiceDetailsGroup.TabIndex = 155
        Me.ServiceDetailsGroup.TabStop = False
        Me.ServiceDetailsGroup.Text = "Service Details"
        '
        'ProductCodeErrorIcon
        '
        Me.ProductCodeErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.ProductCodeErrorIcon.Location = New System.Drawing.Point(402, 59)
        Me.ProductCodeErrorIcon.Name = "ErrorCode"
        Me.ProductCodeErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ProductCodeErrorIcon.TabIndex = 165
        Me.ProductCodeErrorIcon.TabStop = False
        Me.ProductCodeErrorIcon.Visible = False
        '
        'ProductCodeTextBox
        '
        Me.ProductCodeTextBox.Location = New System.Drawing.Point(152, 60)
        Me.ProductCodeTextBox.MaxLength = 50
        Me.ProductCodeTextBox.Name = "txtproductcode"
        Me.ProductCodeTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ProductCodeTextBox.TabIndex = 1
        '
        'ProductCodeLabel
        '
        Me.ProductCodeLabel.AutoSize = True
        Me.ProductCodeLabel.Location = New System.Drawing.Point(22, 64)
        Me.ProductCodeLabel.Name = "Label37"
        Me.ProductCodeLabel.Size = New System.Drawing.Size(62, 15)
        Me.ProductCodeLabel.TabIndex = 164
        Me.ProductCodeLabel.Text = "Item Code"
        '
        'ItemCodeRequiredLabel
        '
        Me.ItemCodeRequiredLabel.AutoSize = True
        Me.ItemCodeRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCodeRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.ItemCodeRequiredLabel.Location = New System.Drawing.Point(85, 128)
        Me.ItemCodeRequiredLabel.Name = "Label3"
        Me.ItemCodeRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.ItemCodeRequiredLabel.TabIndex = 162
        Me.ItemCodeRequiredLabel.Text = "*"
        '
        'PrintNameErrorIcon
        '
        Me.PrintNameErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.PrintNameErrorIcon.Location = New System.Drawing.Point(401, 127)
        Me.PrintNameErrorIcon.Name = "ErrorPrint"
        Me.PrintNameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PrintNameErrorIcon.TabIndex = 161
        Me.PrintNameErrorIcon.TabStop = False
        Me.PrintNameErrorIcon.Visible = False
        '
        'ServiceNameRequiredLabel
        '
        Me.ServiceNameRequiredLabel.AutoSize = True
        Me.ServiceNameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServiceNameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.ServiceNameRequiredLabel.Location = New System.Drawing.Point(97, 94)
        Me.ServiceNameRequiredLabel.Name = "Label1"
        Me.ServiceNameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.ServiceNameRequiredLabel.TabIndex = 151
        Me.ServiceNameRequiredLabel.Text = "*"
        '
        'GroupErrorIcon
        '
        Me.GroupErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.GroupErrorIcon.Location = New System.Drawing.Point(401, 25)
        Me.GroupErrorIcon.Name = "ErrorGroup"
        Me.GroupErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.GroupErrorIcon.TabIndex = 150
        Me.GroupErrorIcon.TabStop = False
        Me.GroupErrorIcon.Visible = False
        '
        'GroupComboBox
        '
        Me.GroupComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GroupComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GroupComboBox.FormattingEnabled = True
        Me.GroupComboBox.Location = New System.Drawing.Point(152, 26)
        Me.GroupComboBox.MaxLength = 50
        Me.GroupComboBox.Name = "cmbgroup"
        Me.GroupComboBox.Size = New System.Drawing.Size(244, 23)
        Me.GroupComboBox.TabIndex = 0
        '
        'GroupRequiredLabel
        '
        Me.GroupRequiredLabel.AutoSize = True
        Me.GroupRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.GroupRequiredLabel.Location = New System.Drawing.Point(58, 26)
        Me.GroupRequiredLabel.Name = "Label6"
        Me.GroupRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.GroupRequiredLabel.TabIndex = 149
        Me.GroupRequiredLabel.Text = "*"
        '
        'GroupLabel
        '
        Me.GroupLabel.AutoSize = True
        Me.GroupLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupLabel.Location = New System.Drawing.Point(22, 29)
        Me.GroupLabel.Name = "Label15"
        Me.GroupLabel.Size = New System.Drawing.Size(40, 15)
        Me.GroupLabel.TabIndex = 148
        Me.GroupLabel.Text = "Group"
        '
        'ServiceNameErrorIcon
        '
        Me.ServiceNameErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.ServiceNameErrorIcon.Location = New System.Drawing.Point(401, 93)
        Me.ServiceNameErrorIcon.Name = "ErrorProduct"
        Me.ServiceNameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ServiceNameErrorIcon.TabIndex = 134
        Me.ServiceNameErrorIcon.TabStop = False
        Me.ServiceNameErrorIcon.Visible = False
        '
        'PrintNameTextBox
        '
        Me.PrintNameTextBox.Location = New System.Drawing.Point(152, 128)
        Me.PrintNameTextBox.MaxLength = 50
        Me.PrintNameTextBox.Name = "txtprintname"
        Me.PrintNameTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PrintNameTextBox.TabIndex = 3
        '
        'ServiceNameTextBox
        '
        Me.ServiceNameTextBox.Location = New System.Drawing.Point(152, 94)
        Me.ServiceNameTextBox.MaxLength = 50
        Me.ServiceNameTextBox.Name = "txtname"
        Me.ServiceNameTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ServiceNameTextBox.TabIndex = 2
        '
        'PrintNameLabel
        '
        Me.PrintNameLabel.AutoSize = True
        Me.PrintNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintNameLabel.Location = New System.Drawing.Point(22, 131)
        Me.PrintNameLabel.Name = "Label5"
        Me.PrintNameLabel.Size = New System.Drawing.Size(67, 15)
        Me.PrintNameLabel.TabIndex = 5
        Me.PrintNameLabel.Text = "Print Name"
        '
        'ServiceNameLabel
        '
        Me.ServiceNameLabel.AutoSize = True
        Me.ServiceNameLabel.Location = New System.Drawing.Point(22, 97)
        Me.ServiceNameLabel.Name = "Label4"
        Me.ServiceNameLabel.Size = New System.Drawing.Size(79, 15)
        Me.ServiceNameLabel.TabIndex = 4
        Me.ServiceNameLabel.Text = "Service Name"
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(182, 24)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(214, 23)
        Me.SalePriceTextBox.TabIndex = 3
        '
        'PricingGroup
        '
        Me.PricingGroup.Controls.Add(Me.ImageCatalogButton)
        Me.PricingGroup.Controls.Add(Me.SalePriceTypeLabel)
        Me.PricingGroup.Controls.Add(Me.SalePriceSignLabel)
        Me.PricingGroup.Controls.Add(Me.MinSalePriceSignLabel)
        Me.PricingGroup.Controls.Add(Me.SalePriceRequiredLabel)
        Me.PricingGroup.Controls.Add(Me.SalePriceTextBox)
        Me.PricingGroup.Controls.Add(Me.SalePriceErrorIcon)
        Me.PricingGroup.Controls.Add(Me.MinSalePriceTextBox)
        Me.PricingGroup.Controls.Add(Me.MinSalePriceLabel)
        Me.PricingGroup.Controls.Add(Me.ServiceChargeLabel)
        Me.PricingGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PricingGroup.Location = New System.Drawing.Point(12, 180)
        Me.PricingGroup.Name = "GroupBox3"
        Me.PricingGroup.Size = New System.Drawing.Size(431, 94)
        Me.PricingGroup.TabIndex = 156
        Me.PricingGroup.TabStop = False
        Me.PricingGroup.Text = "Pricing"
        '
        'ImageCatalogButton
        '
        Me.ImageCatalogButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImageCatalogButton.Image = CType(ImageResources.IconList24, System.Drawing.Image)
        Me.ImageCatalogButton.Location = New System.Drawing.Point(373, 24)
        Me.ImageCatalogButton.Name = "ImageCatalog"
        Me.ImageCatalogButton.Size = New System.Drawing.Size(23, 23)
        Me.ImageCatalogButton.TabIndex = 182
        Me.ImageCatalogButton.TabStop = False
        Me.ImageCatalogButton.Visible = False
        '
        'SalePriceSignLabel
        '
        Me.SalePriceSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalePriceSignLabel.ForeColor = System.Drawing.Color.White
        Me.SalePriceSignLabel.Location = New System.Drawing.Point(153, 24)
        Me.SalePriceSignLabel.Name = "lblsign1"
        Me.SalePriceSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SalePriceSignLabel.TabIndex = 181
        Me.SalePriceSignLabel.Text = "Rs."
        Me.SalePriceSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinSalePriceSignLabel
        '
        Me.MinSalePriceSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MinSalePriceSignLabel.ForeColor = System.Drawing.Color.White
        Me.MinSalePriceSignLabel.Location = New System.Drawing.Point(153, 58)
        Me.MinSalePriceSignLabel.Name = "lblsign2"
        Me.MinSalePriceSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.MinSalePriceSignLabel.TabIndex = 180
        Me.MinSalePriceSignLabel.Text = "Rs."
        Me.MinSalePriceSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalePriceRequiredLabel
        '
        Me.SalePriceRequiredLabel.AutoSize = True
        Me.SalePriceRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.SalePriceRequiredLabel.Location = New System.Drawing.Point(102, 24)
        Me.SalePriceRequiredLabel.Name = "Label19"
        Me.SalePriceRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.SalePriceRequiredLabel.TabIndex = 149
        Me.SalePriceRequiredLabel.Text = "*"
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(402, 23)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SalePriceErrorIcon.TabIndex = 132
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'DescriptionGroup
        '
        Me.DescriptionGroup.Controls.Add(Me.PrintDescriptionCheckBox)
        Me.DescriptionGroup.Controls.Add(Me.CharactersLeftLabel)
        Me.DescriptionGroup.Controls.Add(Me.DescriptionTextBox)
        Me.DescriptionGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionGroup.Location = New System.Drawing.Point(461, 149)
        Me.DescriptionGroup.Name = "GroupBox6"
        Me.DescriptionGroup.Size = New System.Drawing.Size(431, 195)
        Me.DescriptionGroup.TabIndex = 159
        Me.DescriptionGroup.TabStop = False
        Me.DescriptionGroup.Text = "Service Description"
        '
        'PrintDescriptionCheckBox
        '
        Me.PrintDescriptionCheckBox.AutoSize = True
        Me.PrintDescriptionCheckBox.Location = New System.Drawing.Point(25, 171)
        Me.PrintDescriptionCheckBox.Name = "chkprintdesc"
        Me.PrintDescriptionCheckBox.Size = New System.Drawing.Size(163, 19)
        Me.PrintDescriptionCheckBox.TabIndex = 9
        Me.PrintDescriptionCheckBox.Text = "Print Description (Invoice)"
        Me.PrintDescriptionCheckBox.UseVisualStyleBackColor = True
        '
        'CharactersLeftLabel
        '
        Me.CharactersLeftLabel.BackColor = System.Drawing.Color.White
        Me.CharactersLeftLabel.ForeColor = System.Drawing.Color.Green
        Me.CharactersLeftLabel.Location = New System.Drawing.Point(335, 147)
        Me.CharactersLeftLabel.Name = "lblcharleft"
        Me.CharactersLeftLabel.Size = New System.Drawing.Size(60, 15)
        Me.CharactersLeftLabel.TabIndex = 16
        Me.CharactersLeftLabel.Text = "250 chars"
        Me.CharactersLeftLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(25, 27)
        Me.DescriptionTextBox.MaxLength = 250
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "txtdesc"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(371, 138)
        Me.DescriptionTextBox.TabIndex = 8
        '
        'SalePriceTypeLabel
        '
        Me.SalePriceTypeLabel.AutoSize = True
        Me.SalePriceTypeLabel.BackColor = System.Drawing.Color.White
        Me.SalePriceTypeLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SalePriceTypeLabel.ForeColor = System.Drawing.Color.Gray
        Me.SalePriceTypeLabel.Location = New System.Drawing.Point(317, 29)
        Me.SalePriceTypeLabel.Name = "lblsalepricetype"
        Me.SalePriceTypeLabel.Size = New System.Drawing.Size(75, 13)
        Me.SalePriceTypeLabel.TabIndex = 194
        Me.SalePriceTypeLabel.Text = "Excluding Tax"
        '
        'ServiceMasterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(904, 420)
        Me.Controls.Add(Me.DescriptionGroup)
        Me.Controls.Add(Me.OtherDetailsGroup)
        Me.Controls.Add(Me.SaveGroup)
        Me.Controls.Add(Me.GstDetailsGroup)
        Me.Controls.Add(Me.ServiceDetailsGroup)
        Me.Controls.Add(Me.PricingGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmservicemaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Service"
        Me.OtherDetailsGroup.ResumeLayout(False)
        Me.OtherDetailsGroup.PerformLayout()
        Me.SaveGroup.ResumeLayout(False)
        Me.GstDetailsGroup.ResumeLayout(False)
        Me.GstDetailsGroup.PerformLayout()
        CType(Me.GstErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ServiceDetailsGroup.ResumeLayout(False)
        Me.ServiceDetailsGroup.PerformLayout()
        CType(Me.ProductCodeErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintNameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServiceNameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PricingGroup.ResumeLayout(False)
        Me.PricingGroup.PerformLayout()
        CType(Me.ImageCatalogButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DescriptionGroup.ResumeLayout(False)
        Me.DescriptionGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SaleDiscountPercentLabel As System.Windows.Forms.Label
    Friend WithEvents OtherDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaleDiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaleDiscountLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents IgstPercentLabel As System.Windows.Forms.Label
    Friend WithEvents GstDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents IgstLabel As System.Windows.Forms.Label
    Friend WithEvents IgstRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SgstPercentLabel As System.Windows.Forms.Label
    Friend WithEvents SgstLabel As System.Windows.Forms.Label
    Friend WithEvents SgstRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CgstPercentLabel As System.Windows.Forms.Label
    Friend WithEvents CgstLabel As System.Windows.Forms.Label
    Friend WithEvents CgstRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GstRateRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents GstErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents GstRatesLabel As System.Windows.Forms.Label
    Friend WithEvents HsnCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HsnCodeLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents MinSalePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MinSalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents ServiceChargeLabel As System.Windows.Forms.Label
    Friend WithEvents ServiceDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ServiceNameRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents GroupErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents GroupComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents GroupLabel As System.Windows.Forms.Label
    Friend WithEvents ServiceNameErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PrintNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ServiceNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PrintNameLabel As System.Windows.Forms.Label
    Friend WithEvents ServiceNameLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PricingGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SalePriceSignLabel As System.Windows.Forms.Label
    Friend WithEvents MinSalePriceSignLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents ItemCodeRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents PrintNameErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents DescriptionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PrintDescriptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CharactersLeftLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProductCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProductCodeLabel As System.Windows.Forms.Label
    Friend WithEvents ProductCodeErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ImageCatalogButton As System.Windows.Forms.PictureBox
    Friend WithEvents CessPercentLabel As System.Windows.Forms.Label
    Friend WithEvents CessLabel As System.Windows.Forms.Label
    Friend WithEvents CessTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceTypeLabel As System.Windows.Forms.Label
End Class
