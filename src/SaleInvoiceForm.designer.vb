Partial Class SaleInvoiceForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaleInvoiceForm))
        Me.ClientGroup = New System.Windows.Forms.GroupBox()
        Me.MobileErrorIcon2 = New System.Windows.Forms.PictureBox()
        Me.MobileBox = New System.Windows.Forms.TextBox()
        Me.ClientErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ClientBox = New System.Windows.Forms.TextBox()
        Me.ClientNameRequiredLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.TypeCombo = New System.Windows.Forms.ComboBox()
        Me.TypeHintLabel = New System.Windows.Forms.Label()
        Me.InfoLabelA = New System.Windows.Forms.Label()
        Me.InfoLabelB = New System.Windows.Forms.Label()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.CessCombo = New System.Windows.Forms.ComboBox()
        Me.InfoLabelL = New System.Windows.Forms.Label()
        Me.ExpiryDateLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.PriceInfoLabel2 = New System.Windows.Forms.Label()
        Me.ItemLabel = New System.Windows.Forms.Label()
        Me.SerialNoBox = New System.Windows.Forms.TextBox()
        Me.SerialNoLabel = New System.Windows.Forms.Label()
        Me.UomCombo = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionBox = New System.Windows.Forms.TextBox()
        Me.InfoIconA = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QtyErrorIcon2 = New System.Windows.Forms.PictureBox()
        Me.SignLabelOne = New System.Windows.Forms.Label()
        Me.InfoLabelC = New System.Windows.Forms.Label()
        Me.SignLabelTwo = New System.Windows.Forms.Label()
        Me.DiscountBox = New System.Windows.Forms.TextBox()
        Me.InfoLabelD = New System.Windows.Forms.Label()
        Me.InfoLabelE = New System.Windows.Forms.Label()
        Me.InfoLabelF = New System.Windows.Forms.Label()
        Me.InfoLabelG = New System.Windows.Forms.Label()
        Me.TotalPriceBox = New System.Windows.Forms.TextBox()
        Me.InfoLabelH = New System.Windows.Forms.Label()
        Me.SalePriceBox = New System.Windows.Forms.TextBox()
        Me.InfoLabelI = New System.Windows.Forms.Label()
        Me.InfoLabelJ = New System.Windows.Forms.Label()
        Me.QtyBox = New System.Windows.Forms.TextBox()
        Me.InfoLabelK = New System.Windows.Forms.Label()
        Me.LayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.ItemsGridTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalsGroup2 = New System.Windows.Forms.GroupBox()
        Me.PrintButton2 = New System.Windows.Forms.Button()
        Me.SaveButton2 = New System.Windows.Forms.Button()
        Me.HintProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.AreaCalcLink = New System.Windows.Forms.LinkLabel()
        Me.ClientGroup.SuspendLayout()
        CType(Me.MobileErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailsGroup.SuspendLayout()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoIconA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtyErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutPanel2.SuspendLayout()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalsGroup2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ClientGroup
        '
        Me.ClientGroup.Controls.Add(Me.MobileErrorIcon2)
        Me.ClientGroup.Controls.Add(Me.MobileBox)
        Me.ClientGroup.Controls.Add(Me.ClientErrorIcon)
        Me.ClientGroup.Controls.Add(Me.ClientBox)
        Me.ClientGroup.Controls.Add(Me.ClientNameRequiredLabel)
        Me.ClientGroup.Controls.Add(Me.ClientNameLabel)
        Me.ClientGroup.Controls.Add(Me.TypeCombo)
        Me.ClientGroup.Controls.Add(Me.TypeHintLabel)
        Me.ClientGroup.Controls.Add(Me.InfoLabelA)
        Me.ClientGroup.Controls.Add(Me.InfoLabelB)
        Me.ClientGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientGroup.Location = New System.Drawing.Point(12, 12)
        Me.ClientGroup.Name = "GroupBox7"
        Me.ClientGroup.Size = New System.Drawing.Size(933, 69)
        Me.ClientGroup.TabIndex = 254
        Me.ClientGroup.TabStop = False
        Me.ClientGroup.Text = "Invoice information"
        '
        'MobileErrorIcon2
        '
        Me.MobileErrorIcon2.Image = ImageResources.IconError24
        Me.MobileErrorIcon2.Location = New System.Drawing.Point(552, 28)
        Me.MobileErrorIcon2.Name = "ErrorMobile"
        Me.MobileErrorIcon2.Size = New System.Drawing.Size(24, 24)
        Me.MobileErrorIcon2.TabIndex = 157
        Me.MobileErrorIcon2.TabStop = False
        Me.MobileErrorIcon2.Visible = False
        '
        'MobileBox
        '
        Me.MobileBox.Location = New System.Drawing.Point(396, 29)
        Me.MobileBox.MaxLength = 10
        Me.MobileBox.Name = "txtmobile"
        Me.MobileBox.Size = New System.Drawing.Size(150, 23)
        Me.MobileBox.TabIndex = 1
        '
        'ClientErrorIcon
        '
        Me.ClientErrorIcon.Image = ImageResources.IconError24
        Me.ClientErrorIcon.Location = New System.Drawing.Point(863, 29)
        Me.ClientErrorIcon.Name = "ErrorClient"
        Me.ClientErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ClientErrorIcon.TabIndex = 156
        Me.ClientErrorIcon.TabStop = False
        Me.ClientErrorIcon.Visible = False
        '
        'ClientBox
        '
        Me.ClientBox.Location = New System.Drawing.Point(707, 30)
        Me.ClientBox.MaxLength = 50
        Me.ClientBox.Name = "txtclient"
        Me.ClientBox.Size = New System.Drawing.Size(150, 23)
        Me.ClientBox.TabIndex = 2
        Me.ClientBox.Text = "CASH"
        '
        'ClientNameRequiredLabel
        '
        Me.ClientNameRequiredLabel.AutoSize = True
        Me.ClientNameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientNameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientNameRequiredLabel.Location = New System.Drawing.Point(656, 30)
        Me.ClientNameRequiredLabel.Name = "lblclientnamemandatory"
        Me.ClientNameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameRequiredLabel.TabIndex = 154
        Me.ClientNameRequiredLabel.Text = "*"
        '
        'ClientNameLabel
        '
        Me.ClientNameLabel.AutoSize = True
        Me.ClientNameLabel.Location = New System.Drawing.Point(600, 33)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(59, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Customer"
        '
        'TypeCombo
        '
        Me.TypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeCombo.FormattingEnabled = True
        Me.TypeCombo.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.TypeCombo.Location = New System.Drawing.Point(107, 29)
        Me.TypeCombo.Name = "cmbtype"
        Me.TypeCombo.Size = New System.Drawing.Size(150, 23)
        Me.TypeCombo.TabIndex = 0
        '
        'TypeHintLabel
        '
        Me.TypeHintLabel.AutoSize = True
        Me.TypeHintLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TypeHintLabel.ForeColor = System.Drawing.Color.Red
        Me.TypeHintLabel.Location = New System.Drawing.Point(75, 30)
        Me.TypeHintLabel.Name = "Label3"
        Me.TypeHintLabel.Size = New System.Drawing.Size(12, 15)
        Me.TypeHintLabel.TabIndex = 128
        Me.TypeHintLabel.Text = "*"
        '
        'InfoLabelA
        '
        Me.InfoLabelA.AutoSize = True
        Me.InfoLabelA.Location = New System.Drawing.Point(307, 32)
        Me.InfoLabelA.Name = "Label25"
        Me.InfoLabelA.Size = New System.Drawing.Size(71, 15)
        Me.InfoLabelA.TabIndex = 30
        Me.InfoLabelA.Text = "Contact No."
        '
        'InfoLabelB
        '
        Me.InfoLabelB.AutoSize = True
        Me.InfoLabelB.Location = New System.Drawing.Point(6, 32)
        Me.InfoLabelB.Name = "Label1"
        Me.InfoLabelB.Size = New System.Drawing.Size(72, 15)
        Me.InfoLabelB.TabIndex = 10
        Me.InfoLabelB.Text = "Invoice Type"
        '
        'DetailsGroup
        '
        Me.DetailsGroup.Controls.Add(Me.AreaCalcLink)
        Me.DetailsGroup.Controls.Add(Me.CessCombo)
        Me.DetailsGroup.Controls.Add(Me.InfoLabelL)
        Me.DetailsGroup.Controls.Add(Me.ExpiryDateLabel)
        Me.DetailsGroup.Controls.Add(Me.DiscountCalcButton)
        Me.DetailsGroup.Controls.Add(Me.SalePriceCalcButton)
        Me.DetailsGroup.Controls.Add(Me.PriceInfoLabel2)
        Me.DetailsGroup.Controls.Add(Me.ItemLabel)
        Me.DetailsGroup.Controls.Add(Me.SerialNoBox)
        Me.DetailsGroup.Controls.Add(Me.SerialNoLabel)
        Me.DetailsGroup.Controls.Add(Me.UomCombo)
        Me.DetailsGroup.Controls.Add(Me.DescriptionLabel)
        Me.DetailsGroup.Controls.Add(Me.DescriptionBox)
        Me.DetailsGroup.Controls.Add(Me.InfoIconA)
        Me.DetailsGroup.Controls.Add(Me.SalePriceErrorIcon)
        Me.DetailsGroup.Controls.Add(Me.QtyErrorIcon2)
        Me.DetailsGroup.Controls.Add(Me.SignLabelOne)
        Me.DetailsGroup.Controls.Add(Me.InfoLabelC)
        Me.DetailsGroup.Controls.Add(Me.SignLabelTwo)
        Me.DetailsGroup.Controls.Add(Me.DiscountBox)
        Me.DetailsGroup.Controls.Add(Me.InfoLabelD)
        Me.DetailsGroup.Controls.Add(Me.InfoLabelE)
        Me.DetailsGroup.Controls.Add(Me.InfoLabelF)
        Me.DetailsGroup.Controls.Add(Me.InfoLabelG)
        Me.DetailsGroup.Controls.Add(Me.TotalPriceBox)
        Me.DetailsGroup.Controls.Add(Me.InfoLabelH)
        Me.DetailsGroup.Controls.Add(Me.SalePriceBox)
        Me.DetailsGroup.Controls.Add(Me.InfoLabelI)
        Me.DetailsGroup.Controls.Add(Me.InfoLabelJ)
        Me.DetailsGroup.Controls.Add(Me.QtyBox)
        Me.DetailsGroup.Controls.Add(Me.InfoLabelK)
        Me.DetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DetailsGroup.Location = New System.Drawing.Point(12, 87)
        Me.DetailsGroup.Name = "GroupBox1"
        Me.DetailsGroup.Size = New System.Drawing.Size(933, 125)
        Me.DetailsGroup.TabIndex = 255
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "Particular"
        '
        'CessCombo
        '
        Me.CessCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessCombo.FormattingEnabled = True
        Me.CessCombo.Location = New System.Drawing.Point(680, 41)
        Me.CessCombo.MaxLength = 10
        Me.CessCombo.Name = "cmbcess"
        Me.CessCombo.Size = New System.Drawing.Size(75, 23)
        Me.CessCombo.TabIndex = 271
        '
        'InfoLabelL
        '
        Me.InfoLabelL.AutoSize = True
        Me.InfoLabelL.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InfoLabelL.Location = New System.Drawing.Point(677, 25)
        Me.InfoLabelL.Name = "Label38"
        Me.InfoLabelL.Size = New System.Drawing.Size(48, 13)
        Me.InfoLabelL.TabIndex = 272
        Me.InfoLabelL.Text = "Cess (%)"
        '
        'ExpiryDateLabel
        '
        Me.ExpiryDateLabel.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.ExpiryDateLabel.ForeColor = System.Drawing.Color.Red
        Me.ExpiryDateLabel.Location = New System.Drawing.Point(791, 106)
        Me.ExpiryDateLabel.Name = "lblexpirydate"
        Me.ExpiryDateLabel.Size = New System.Drawing.Size(130, 16)
        Me.ExpiryDateLabel.TabIndex = 270
        Me.ExpiryDateLabel.Text = "----"
        Me.ExpiryDateLabel.Visible = False
        '
        'DiscountCalcButton
        '
        Me.DiscountCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.DiscountCalcButton.Location = New System.Drawing.Point(656, 22)
        Me.DiscountCalcButton.Name = "btndiscountcal"
        Me.DiscountCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcButton.TabIndex = 198
        Me.DiscountCalcButton.TabStop = False
        Me.HintProvider.SetToolTip(Me.DiscountCalcButton, "Calculate discount percentage from amount")
        '
        'SalePriceCalcButton
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(541, 22)
        Me.SalePriceCalcButton.Name = "btnsalepricecal"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 197
        Me.SalePriceCalcButton.TabStop = False
        Me.HintProvider.SetToolTip(Me.SalePriceCalcButton, "Sale price calculator (with or without GST)")
        '
        'PriceInfoLabel2
        '
        Me.PriceInfoLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PriceInfoLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PriceInfoLabel2.Location = New System.Drawing.Point(389, -2)
        Me.PriceInfoLabel2.Name = "lblpriceinfo"
        Me.PriceInfoLabel2.Size = New System.Drawing.Size(502, 20)
        Me.PriceInfoLabel2.TabIndex = 196
        Me.PriceInfoLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PriceInfoLabel2.Visible = False
        '
        'ItemLabel
        '
        Me.ItemLabel.AutoSize = True
        Me.ItemLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemLabel.Location = New System.Drawing.Point(6, 46)
        Me.ItemLabel.Name = "lblitem"
        Me.ItemLabel.Size = New System.Drawing.Size(22, 15)
        Me.ItemLabel.TabIndex = 195
        Me.ItemLabel.Text = "---"
        '
        'SerialNoBox
        '
        Me.SerialNoBox.Location = New System.Drawing.Point(792, 83)
        Me.SerialNoBox.MaxLength = 30
        Me.SerialNoBox.Name = "txtserialno"
        Me.SerialNoBox.Size = New System.Drawing.Size(98, 23)
        Me.SerialNoBox.TabIndex = 8
        '
        'SerialNoLabel
        '
        Me.SerialNoLabel.AutoSize = True
        Me.SerialNoLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SerialNoLabel.Location = New System.Drawing.Point(789, 67)
        Me.SerialNoLabel.Name = "lblserialtext"
        Me.SerialNoLabel.Size = New System.Drawing.Size(53, 13)
        Me.SerialNoLabel.TabIndex = 194
        Me.SerialNoLabel.Text = "Serial No"
        '
        'UomCombo
        '
        Me.UomCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomCombo.FormattingEnabled = True
        Me.UomCombo.Location = New System.Drawing.Point(288, 41)
        Me.UomCombo.MaxLength = 10
        Me.UomCombo.Name = "cmbuom"
        Me.UomCombo.Size = New System.Drawing.Size(65, 23)
        Me.UomCombo.TabIndex = 3
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 73)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 192
        Me.DescriptionLabel.Text = "Item Description"
        '
        'DescriptionBox
        '
        Me.DescriptionBox.AcceptsReturn = True
        Me.DescriptionBox.Location = New System.Drawing.Point(9, 70)
        Me.DescriptionBox.MaxLength = 250
        Me.DescriptionBox.Multiline = True
        Me.DescriptionBox.Name = "txtproddesc"
        Me.DescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionBox.Size = New System.Drawing.Size(746, 36)
        Me.DescriptionBox.TabIndex = 7
        '
        'InfoIconA
        '
        Me.InfoIconA.Image = ImageResources.IconError24
        Me.InfoIconA.Location = New System.Drawing.Point(896, 39)
        Me.InfoIconA.Name = "PictureBox7"
        Me.InfoIconA.Size = New System.Drawing.Size(24, 24)
        Me.InfoIconA.TabIndex = 190
        Me.InfoIconA.TabStop = False
        Me.InfoIconA.Visible = False
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = ImageResources.IconError24
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(565, 40)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SalePriceErrorIcon.TabIndex = 189
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'QtyErrorIcon2
        '
        Me.QtyErrorIcon2.Image = ImageResources.IconError24
        Me.QtyErrorIcon2.Location = New System.Drawing.Point(430, 40)
        Me.QtyErrorIcon2.Name = "ErrorQty"
        Me.QtyErrorIcon2.Size = New System.Drawing.Size(24, 24)
        Me.QtyErrorIcon2.TabIndex = 188
        Me.QtyErrorIcon2.TabStop = False
        Me.QtyErrorIcon2.Visible = False
        '
        'SignLabelOne
        '
        Me.SignLabelOne.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignLabelOne.ForeColor = System.Drawing.Color.White
        Me.SignLabelOne.Location = New System.Drawing.Point(460, 41)
        Me.SignLabelOne.Name = "lblsign1"
        Me.SignLabelOne.Size = New System.Drawing.Size(30, 23)
        Me.SignLabelOne.TabIndex = 186
        Me.SignLabelOne.Text = "Rs."
        Me.SignLabelOne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InfoLabelC
        '
        Me.InfoLabelC.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.InfoLabelC.ForeColor = System.Drawing.Color.White
        Me.InfoLabelC.Location = New System.Drawing.Point(644, 41)
        Me.InfoLabelC.Name = "Label18"
        Me.InfoLabelC.Size = New System.Drawing.Size(30, 23)
        Me.InfoLabelC.TabIndex = 185
        Me.InfoLabelC.Text = "%"
        Me.InfoLabelC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SignLabelTwo
        '
        Me.SignLabelTwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignLabelTwo.ForeColor = System.Drawing.Color.White
        Me.SignLabelTwo.Location = New System.Drawing.Point(791, 41)
        Me.SignLabelTwo.Name = "lblsign2"
        Me.SignLabelTwo.Size = New System.Drawing.Size(30, 23)
        Me.SignLabelTwo.TabIndex = 184
        Me.SignLabelTwo.Text = "Rs."
        Me.SignLabelTwo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountBox
        '
        Me.DiscountBox.Location = New System.Drawing.Point(595, 41)
        Me.DiscountBox.MaxLength = 5
        Me.DiscountBox.Name = "txtproddisc"
        Me.DiscountBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountBox.TabIndex = 6
        '
        'InfoLabelD
        '
        Me.InfoLabelD.AutoSize = True
        Me.InfoLabelD.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InfoLabelD.Location = New System.Drawing.Point(592, 25)
        Me.InfoLabelD.Name = "Label32"
        Me.InfoLabelD.Size = New System.Drawing.Size(49, 13)
        Me.InfoLabelD.TabIndex = 164
        Me.InfoLabelD.Text = "Disc. (%)"
        '
        'InfoLabelE
        '
        Me.InfoLabelE.AutoSize = True
        Me.InfoLabelE.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InfoLabelE.Location = New System.Drawing.Point(287, 25)
        Me.InfoLabelE.Name = "Label9"
        Me.InfoLabelE.Size = New System.Drawing.Size(29, 13)
        Me.InfoLabelE.TabIndex = 139
        Me.InfoLabelE.Text = "Unit"
        '
        'InfoLabelF
        '
        Me.InfoLabelF.AutoSize = True
        Me.InfoLabelF.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabelF.ForeColor = System.Drawing.Color.Red
        Me.InfoLabelF.Location = New System.Drawing.Point(509, 20)
        Me.InfoLabelF.Name = "Label12"
        Me.InfoLabelF.Size = New System.Drawing.Size(12, 15)
        Me.InfoLabelF.TabIndex = 133
        Me.InfoLabelF.Text = "*"
        '
        'InfoLabelG
        '
        Me.InfoLabelG.AutoSize = True
        Me.InfoLabelG.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabelG.ForeColor = System.Drawing.Color.Red
        Me.InfoLabelG.Location = New System.Drawing.Point(405, 20)
        Me.InfoLabelG.Name = "Label11"
        Me.InfoLabelG.Size = New System.Drawing.Size(12, 15)
        Me.InfoLabelG.TabIndex = 132
        Me.InfoLabelG.Text = "*"
        '
        'TotalPriceBox
        '
        Me.TotalPriceBox.Location = New System.Drawing.Point(820, 41)
        Me.TotalPriceBox.MaxLength = 10
        Me.TotalPriceBox.Name = "txttotalprice"
        Me.TotalPriceBox.ReadOnly = True
        Me.TotalPriceBox.Size = New System.Drawing.Size(70, 23)
        Me.TotalPriceBox.TabIndex = 16
        Me.TotalPriceBox.TabStop = False
        '
        'InfoLabelH
        '
        Me.InfoLabelH.AutoSize = True
        Me.InfoLabelH.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InfoLabelH.Location = New System.Drawing.Point(789, 25)
        Me.InfoLabelH.Name = "Label14"
        Me.InfoLabelH.Size = New System.Drawing.Size(48, 13)
        Me.InfoLabelH.TabIndex = 49
        Me.InfoLabelH.Text = "Amount"
        '
        'SalePriceBox
        '
        Me.SalePriceBox.Location = New System.Drawing.Point(489, 41)
        Me.SalePriceBox.MaxLength = 10
        Me.SalePriceBox.Name = "txtsaleprice"
        Me.SalePriceBox.Size = New System.Drawing.Size(70, 23)
        Me.SalePriceBox.TabIndex = 5
        '
        'InfoLabelI
        '
        Me.InfoLabelI.AutoSize = True
        Me.InfoLabelI.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InfoLabelI.Location = New System.Drawing.Point(458, 25)
        Me.InfoLabelI.Name = "Label17"
        Me.InfoLabelI.Size = New System.Drawing.Size(55, 13)
        Me.InfoLabelI.TabIndex = 47
        Me.InfoLabelI.Text = "Sale Price"
        '
        'InfoLabelJ
        '
        Me.InfoLabelJ.AutoSize = True
        Me.InfoLabelJ.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InfoLabelJ.Location = New System.Drawing.Point(6, 25)
        Me.InfoLabelJ.Name = "Label22"
        Me.InfoLabelJ.Size = New System.Drawing.Size(61, 13)
        Me.InfoLabelJ.TabIndex = 10
        Me.InfoLabelJ.Text = "Item Name"
        '
        'QtyBox
        '
        Me.QtyBox.Location = New System.Drawing.Point(359, 41)
        Me.QtyBox.MaxLength = 10
        Me.QtyBox.Name = "txtqty"
        Me.QtyBox.Size = New System.Drawing.Size(65, 23)
        Me.QtyBox.TabIndex = 4
        '
        'InfoLabelK
        '
        Me.InfoLabelK.AutoSize = True
        Me.InfoLabelK.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InfoLabelK.Location = New System.Drawing.Point(357, 25)
        Me.InfoLabelK.Name = "Label24"
        Me.InfoLabelK.Size = New System.Drawing.Size(51, 13)
        Me.InfoLabelK.TabIndex = 12
        Me.InfoLabelK.Text = "Quantity"
        '
        'LayoutPanel2
        '
        Me.LayoutPanel2.AutoSize = True
        Me.LayoutPanel2.ColumnCount = 1
        Me.LayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel2.Controls.Add(Me.ItemsGrid, 0, 0)
        Me.LayoutPanel2.Location = New System.Drawing.Point(12, 218)
        Me.LayoutPanel2.Name = "TableLayoutPanel1"
        Me.LayoutPanel2.RowCount = 1
        Me.LayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 112.0!))
        Me.LayoutPanel2.Size = New System.Drawing.Size(280, 112)
        Me.LayoutPanel2.TabIndex = 269
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.ColumnHeadersVisible = False
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemsGridTextColumn, Me.AmountColumn2})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle4
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(3, 3)
        Me.ItemsGrid.MultiSelect = False
        Me.ItemsGrid.Name = "DataGridView2"
        Me.ItemsGrid.ReadOnly = True
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellErrors = False
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.ShowEditingIcon = False
        Me.ItemsGrid.ShowRowErrors = False
        Me.ItemsGrid.Size = New System.Drawing.Size(274, 106)
        Me.ItemsGrid.TabIndex = 185
        Me.ItemsGrid.TabStop = False
        '
        'ItemsGridTextColumn
        '
        Me.ItemsGridTextColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemsGridTextColumn.DataPropertyName = "Text"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemsGridTextColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ItemsGridTextColumn.FillWeight = 2.538071!
        Me.ItemsGridTextColumn.HeaderText = "Text"
        Me.ItemsGridTextColumn.Name = "DataGridViewTextBoxColumn1"
        Me.ItemsGridTextColumn.ReadOnly = True
        Me.ItemsGridTextColumn.Width = 150
        '
        'AmountColumn2
        '
        Me.AmountColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn2.DataPropertyName = "Amount"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "c"
        Me.AmountColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.AmountColumn2.HeaderText = "Amount"
        Me.AmountColumn2.Name = "Amount"
        Me.AmountColumn2.ReadOnly = True
        Me.AmountColumn2.Width = 120
        '
        'TotalsGroup2
        '
        Me.TotalsGroup2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TotalsGroup2.Controls.Add(Me.PrintButton2)
        Me.TotalsGroup2.Controls.Add(Me.SaveButton2)
        Me.TotalsGroup2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TotalsGroup2.Location = New System.Drawing.Point(671, 269)
        Me.TotalsGroup2.Name = "GroupBox3"
        Me.TotalsGroup2.Size = New System.Drawing.Size(274, 62)
        Me.TotalsGroup2.TabIndex = 256
        Me.TotalsGroup2.TabStop = False
        '
        'PrintButton2
        '
        Me.PrintButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrintButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton2.FlatAppearance.BorderSize = 0
        Me.PrintButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintButton2.ForeColor = System.Drawing.Color.White
        Me.PrintButton2.Image = ImageResources.IconPrintWhite20
        Me.PrintButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton2.Location = New System.Drawing.Point(10, 17)
        Me.PrintButton2.Name = "btnprint"
        Me.PrintButton2.Size = New System.Drawing.Size(145, 35)
        Me.PrintButton2.TabIndex = 19
        Me.PrintButton2.Text = "Save and Print"
        Me.PrintButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintProvider.SetToolTip(Me.PrintButton2, "Ctrl + P")
        Me.PrintButton2.UseVisualStyleBackColor = False
        '
        'SaveButton2
        '
        Me.SaveButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton2.FlatAppearance.BorderSize = 0
        Me.SaveButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton2.ForeColor = System.Drawing.Color.White
        Me.SaveButton2.Image = ImageResources.IconSave24
        Me.SaveButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton2.Location = New System.Drawing.Point(183, 17)
        Me.SaveButton2.Name = "btnsave"
        Me.SaveButton2.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton2.TabIndex = 15
        Me.SaveButton2.Text = "Save"
        Me.SaveButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintProvider.SetToolTip(Me.SaveButton2, "Ctrl + S")
        Me.SaveButton2.UseVisualStyleBackColor = False
        '
        'AreaCalcLink
        '
        Me.AreaCalcLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AreaCalcLink.Location = New System.Drawing.Point(318, 21)
        Me.AreaCalcLink.Name = "LinkAreaCalculator"
        Me.AreaCalcLink.Size = New System.Drawing.Size(35, 20)
        Me.AreaCalcLink.TabIndex = 286
        Me.AreaCalcLink.TabStop = True
        Me.AreaCalcLink.Text = "Area"
        Me.AreaCalcLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalcLink.Visible = False
        '
        'SaleInvoiceForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(958, 343)
        Me.Controls.Add(Me.LayoutPanel2)
        Me.Controls.Add(Me.TotalsGroup2)
        Me.Controls.Add(Me.DetailsGroup)
        Me.Controls.Add(Me.ClientGroup)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmquicksale"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "One Click Sale"
        Me.ClientGroup.ResumeLayout(False)
        Me.ClientGroup.PerformLayout()
        CType(Me.MobileErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsGroup.PerformLayout()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoIconA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtyErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutPanel2.ResumeLayout(False)
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalsGroup2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
