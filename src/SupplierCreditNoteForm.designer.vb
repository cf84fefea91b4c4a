Partial Class SupplierCreditNoteForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SupplierCreditNoteForm))
        Me.GroupBoxHeader = New System.Windows.Forms.GroupBox()
        Me.BillNoTextBox = New System.Windows.Forms.TextBox()
        Me.LabelHeaderNote = New System.Windows.Forms.Label()
        Me.ErrorStatePicture = New System.Windows.Forms.PictureBox()
        Me.LabelTwo = New System.Windows.Forms.Label()
        Me.VendorComboBox = New System.Windows.Forms.ComboBox()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.LabelTwentyThree = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.ErrorClientPicture = New System.Windows.Forms.PictureBox()
        Me.ClientNameMandatoryLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.LabelTwentyOne = New System.Windows.Forms.Label()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.LabelTwentyFive = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.LabelOne = New System.Windows.Forms.Label()
        Me.LabelThree = New System.Windows.Forms.Label()
        Me.GroupBoxOne = New System.Windows.Forms.GroupBox()
        Me.ErrorUomPicture = New System.Windows.Forms.PictureBox()
        Me.LabelForty = New System.Windows.Forms.Label()
        Me.LabelFour = New System.Windows.Forms.Label()
        Me.ItemsListBox = New System.Windows.Forms.ListBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescTextBox = New System.Windows.Forms.TextBox()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.LabelThirtyOne = New System.Windows.Forms.Label()
        Me.ItemTextBox = New System.Windows.Forms.TextBox()
        Me.BarcodeLabel = New System.Windows.Forms.Label()
        Me.ErrorAmountPicture = New System.Windows.Forms.PictureBox()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.LabelThirtyEight = New System.Windows.Forms.Label()
        Me.LabelThirtyFive = New System.Windows.Forms.Label()
        Me.ProductDiscTextBox = New System.Windows.Forms.TextBox()
        Me.LabelThirtySix = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.TaggingTextLabel = New System.Windows.Forms.Label()
        Me.CodeRadioButton = New System.Windows.Forms.RadioButton()
        Me.TaggingRadioButton = New System.Windows.Forms.RadioButton()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.SignLabel2 = New System.Windows.Forms.Label()
        Me.SignLabel1 = New System.Windows.Forms.Label()
        Me.LabelNineteen = New System.Windows.Forms.Label()
        Me.LabelSixteen = New System.Windows.Forms.Label()
        Me.ErrorPurchasePricePicture = New System.Windows.Forms.PictureBox()
        Me.ErrorQuantityPicture = New System.Windows.Forms.PictureBox()
        Me.ErrorProductPicture = New System.Windows.Forms.PictureBox()
        Me.LabelTwelve = New System.Windows.Forms.Label()
        Me.LabelTen = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.LabelEleven = New System.Windows.Forms.Label()
        Me.ItemsGridView = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PurchasePriceTextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemGrid = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ModifyParticularMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TcsComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBoxHeader.SuspendLayout()
        CType(Me.ErrorStatePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorClientPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxOne.SuspendLayout()
        CType(Me.ErrorUomPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorAmountPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorPurchasePricePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorQuantityPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProductPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ItemGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox7
        '
        Me.GroupBoxHeader.Controls.Add(Me.BillNoTextBox)
        Me.GroupBoxHeader.Controls.Add(Me.LabelHeaderNote)
        Me.GroupBoxHeader.Controls.Add(Me.ErrorStatePicture)
        Me.GroupBoxHeader.Controls.Add(Me.LabelTwo)
        Me.GroupBoxHeader.Controls.Add(Me.VendorComboBox)
        Me.GroupBoxHeader.Controls.Add(Me.StateComboBox)
        Me.GroupBoxHeader.Controls.Add(Me.LabelTwentyThree)
        Me.GroupBoxHeader.Controls.Add(Me.MobileTextBox)
        Me.GroupBoxHeader.Controls.Add(Me.ErrorClientPicture)
        Me.GroupBoxHeader.Controls.Add(Me.ClientNameMandatoryLabel)
        Me.GroupBoxHeader.Controls.Add(Me.ClientNameLabel)
        Me.GroupBoxHeader.Controls.Add(Me.LabelTwentyOne)
        Me.GroupBoxHeader.Controls.Add(Me.TypeComboBox)
        Me.GroupBoxHeader.Controls.Add(Me.LabelTwentyFive)
        Me.GroupBoxHeader.Controls.Add(Me.DatePicker)
        Me.GroupBoxHeader.Controls.Add(Me.LabelOne)
        Me.GroupBoxHeader.Controls.Add(Me.LabelThree)
        Me.GroupBoxHeader.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxHeader.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxHeader.Name = "GroupBox7"
        Me.GroupBoxHeader.Size = New System.Drawing.Size(1140, 98)
        Me.GroupBoxHeader.TabIndex = 268
        Me.GroupBoxHeader.TabStop = False
        Me.GroupBoxHeader.Text = "Credit note information"
        '
        'txtpbillno
        '
        Me.BillNoTextBox.Location = New System.Drawing.Point(879, 29)
        Me.BillNoTextBox.MaxLength = 20
        Me.BillNoTextBox.Name = "txtpbillno"
        Me.BillNoTextBox.Size = New System.Drawing.Size(220, 23)
        Me.BillNoTextBox.TabIndex = 2
        '
        'Label29
        '
        Me.LabelHeaderNote.AutoSize = True
        Me.LabelHeaderNote.Location = New System.Drawing.Point(777, 32)
        Me.LabelHeaderNote.Name = "Label29"
        Me.LabelHeaderNote.Size = New System.Drawing.Size(96, 15)
        Me.LabelHeaderNote.TabIndex = 168
        Me.LabelHeaderNote.Text = "Purchase Bill No."
        '
        'ErrorState
        '
        Me.ErrorStatePicture.Image = ImageResources.IconError24
        Me.ErrorStatePicture.Location = New System.Drawing.Point(1105, 62)
        Me.ErrorStatePicture.Name = "ErrorState"
        Me.ErrorStatePicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorStatePicture.TabIndex = 166
        Me.ErrorStatePicture.TabStop = False
        Me.ErrorStatePicture.Visible = False
        '
        'Label2
        '
        Me.LabelTwo.AutoSize = True
        Me.LabelTwo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTwo.ForeColor = System.Drawing.Color.Red
        Me.LabelTwo.Location = New System.Drawing.Point(861, 63)
        Me.LabelTwo.Name = "Label2"
        Me.LabelTwo.Size = New System.Drawing.Size(12, 15)
        Me.LabelTwo.TabIndex = 165
        Me.LabelTwo.Text = "*"
        '
        'cmbvendor
        '
        Me.VendorComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.VendorComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.VendorComboBox.FormattingEnabled = True
        Me.VendorComboBox.Location = New System.Drawing.Point(107, 63)
        Me.VendorComboBox.MaxLength = 50
        Me.VendorComboBox.Name = "cmbvendor"
        Me.VendorComboBox.Size = New System.Drawing.Size(220, 23)
        Me.VendorComboBox.TabIndex = 3
        '
        'cmbstate
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Location = New System.Drawing.Point(879, 63)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(220, 23)
        Me.StateComboBox.TabIndex = 5
        '
        'Label23
        '
        Me.LabelTwentyThree.AutoSize = True
        Me.LabelTwentyThree.Location = New System.Drawing.Point(777, 66)
        Me.LabelTwentyThree.Name = "Label23"
        Me.LabelTwentyThree.Size = New System.Drawing.Size(88, 15)
        Me.LabelTwentyThree.TabIndex = 146
        Me.LabelTwentyThree.Text = "Place of Supply"
        '
        'txtmobile
        '
        Me.MobileTextBox.Location = New System.Drawing.Point(497, 64)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(220, 23)
        Me.MobileTextBox.TabIndex = 4
        '
        'ErrorClient
        '
        Me.ErrorClientPicture.Image = ImageResources.IconError24
        Me.ErrorClientPicture.Location = New System.Drawing.Point(333, 62)
        Me.ErrorClientPicture.Name = "ErrorClient"
        Me.ErrorClientPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorClientPicture.TabIndex = 156
        Me.ErrorClientPicture.TabStop = False
        Me.ErrorClientPicture.Visible = False
        '
        'lblclientnamemandatory
        '
        Me.ClientNameMandatoryLabel.AutoSize = True
        Me.ClientNameMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientNameMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientNameMandatoryLabel.Location = New System.Drawing.Point(86, 64)
        Me.ClientNameMandatoryLabel.Name = "lblclientnamemandatory"
        Me.ClientNameMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameMandatoryLabel.TabIndex = 154
        Me.ClientNameMandatoryLabel.Text = "*"
        '
        'lblclientname
        '
        Me.ClientNameLabel.AutoSize = True
        Me.ClientNameLabel.Location = New System.Drawing.Point(5, 67)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(85, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Supplier Name"
        '
        'Label21
        '
        Me.LabelTwentyOne.AutoSize = True
        Me.LabelTwentyOne.Location = New System.Drawing.Point(393, 32)
        Me.LabelTwentyOne.Name = "Label21"
        Me.LabelTwentyOne.Size = New System.Drawing.Size(31, 15)
        Me.LabelTwentyOne.TabIndex = 144
        Me.LabelTwentyOne.Text = "Date"
        '
        'cmbtype
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.TypeComboBox.Location = New System.Drawing.Point(107, 29)
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(220, 23)
        Me.TypeComboBox.TabIndex = 0
        '
        'Label25
        '
        Me.LabelTwentyFive.AutoSize = True
        Me.LabelTwentyFive.Location = New System.Drawing.Point(393, 68)
        Me.LabelTwentyFive.Name = "Label25"
        Me.LabelTwentyFive.Size = New System.Drawing.Size(71, 15)
        Me.LabelTwentyFive.TabIndex = 30
        Me.LabelTwentyFive.Text = "Contact No."
        '
        'dtpdate
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(497, 29)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(220, 23)
        Me.DatePicker.TabIndex = 1
        '
        'Label1
        '
        Me.LabelOne.AutoSize = True
        Me.LabelOne.Location = New System.Drawing.Point(6, 32)
        Me.LabelOne.Name = "Label1"
        Me.LabelOne.Size = New System.Drawing.Size(60, 15)
        Me.LabelOne.TabIndex = 10
        Me.LabelOne.Text = "Note Type"
        '
        'Label3
        '
        Me.LabelThree.AutoSize = True
        Me.LabelThree.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelThree.ForeColor = System.Drawing.Color.Red
        Me.LabelThree.Location = New System.Drawing.Point(62, 29)
        Me.LabelThree.Name = "Label3"
        Me.LabelThree.Size = New System.Drawing.Size(12, 15)
        Me.LabelThree.TabIndex = 128
        Me.LabelThree.Text = "*"
        '
        'GroupBox1
        '
        Me.GroupBoxOne.Controls.Add(Me.ErrorUomPicture)
        Me.GroupBoxOne.Controls.Add(Me.LabelForty)
        Me.GroupBoxOne.Controls.Add(Me.LabelFour)
        Me.GroupBoxOne.Controls.Add(Me.ItemsListBox)
        Me.GroupBoxOne.Controls.Add(Me.DescriptionLabel)
        Me.GroupBoxOne.Controls.Add(Me.ProductDescTextBox)
        Me.GroupBoxOne.Controls.Add(Me.ItemTaxComboBox)
        Me.GroupBoxOne.Controls.Add(Me.LabelThirtyOne)
        Me.GroupBoxOne.Controls.Add(Me.ItemTextBox)
        Me.GroupBoxOne.Controls.Add(Me.BarcodeLabel)
        Me.GroupBoxOne.Controls.Add(Me.ErrorAmountPicture)
        Me.GroupBoxOne.Controls.Add(Me.CessComboBox)
        Me.GroupBoxOne.Controls.Add(Me.LabelThirtyEight)
        Me.GroupBoxOne.Controls.Add(Me.LabelThirtyFive)
        Me.GroupBoxOne.Controls.Add(Me.ProductDiscTextBox)
        Me.GroupBoxOne.Controls.Add(Me.LabelThirtySix)
        Me.GroupBoxOne.Controls.Add(Me.CodeTextBox)
        Me.GroupBoxOne.Controls.Add(Me.TaggingTextLabel)
        Me.GroupBoxOne.Controls.Add(Me.CodeRadioButton)
        Me.GroupBoxOne.Controls.Add(Me.TaggingRadioButton)
        Me.GroupBoxOne.Controls.Add(Me.UomComboBox)
        Me.GroupBoxOne.Controls.Add(Me.SignLabel2)
        Me.GroupBoxOne.Controls.Add(Me.SignLabel1)
        Me.GroupBoxOne.Controls.Add(Me.LabelNineteen)
        Me.GroupBoxOne.Controls.Add(Me.LabelSixteen)
        Me.GroupBoxOne.Controls.Add(Me.ErrorPurchasePricePicture)
        Me.GroupBoxOne.Controls.Add(Me.ErrorQuantityPicture)
        Me.GroupBoxOne.Controls.Add(Me.ErrorProductPicture)
        Me.GroupBoxOne.Controls.Add(Me.LabelTwelve)
        Me.GroupBoxOne.Controls.Add(Me.LabelTen)
        Me.GroupBoxOne.Controls.Add(Me.AddButton)
        Me.GroupBoxOne.Controls.Add(Me.LabelEleven)
        Me.GroupBoxOne.Controls.Add(Me.ItemsGridView)
        Me.GroupBoxOne.Controls.Add(Me.TotalPriceTextBox)
        Me.GroupBoxOne.Controls.Add(Me.Label9)
        Me.GroupBoxOne.Controls.Add(Me.PurchasePriceTextBox)
        Me.GroupBoxOne.Controls.Add(Me.Label8)
        Me.GroupBoxOne.Controls.Add(Me.Label7)
        Me.GroupBoxOne.Controls.Add(Me.QuantityTextBox)
        Me.GroupBoxOne.Controls.Add(Me.Label6)
        Me.GroupBoxOne.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxOne.Location = New System.Drawing.Point(12, 116)
        Me.GroupBoxOne.Name = "GroupBox1"
        Me.GroupBoxOne.Size = New System.Drawing.Size(1140, 310)
        Me.GroupBoxOne.TabIndex = 269
        Me.GroupBoxOne.TabStop = False
        Me.GroupBoxOne.Text = "Particulars"
        '
        'ErrorUoM
        '
        Me.ErrorUomPicture.Image = ImageResources.IconError16
        Me.ErrorUomPicture.Location = New System.Drawing.Point(517, 22)
        Me.ErrorUomPicture.Name = "ErrorUoM"
        Me.ErrorUomPicture.Size = New System.Drawing.Size(16, 16)
        Me.ErrorUomPicture.TabIndex = 309
        Me.ErrorUomPicture.TabStop = False
        Me.ErrorUomPicture.Visible = False
        '
        'Label40
        '
        Me.LabelForty.AutoSize = True
        Me.LabelForty.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelForty.ForeColor = System.Drawing.Color.Red
        Me.LabelForty.Location = New System.Drawing.Point(482, 20)
        Me.LabelForty.Name = "Label40"
        Me.LabelForty.Size = New System.Drawing.Size(12, 15)
        Me.LabelForty.TabIndex = 308
        Me.LabelForty.Text = "*"
        '
        'Label4
        '
        Me.LabelFour.AutoSize = True
        Me.LabelFour.Location = New System.Drawing.Point(620, 23)
        Me.LabelFour.Name = "Label4"
        Me.LabelFour.Size = New System.Drawing.Size(84, 15)
        Me.LabelFour.TabIndex = 279
        Me.LabelFour.Text = "Purchase Price"
        '
        'listitems
        '
        Me.ItemsListBox.CausesValidation = False
        Me.ItemsListBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsListBox.ItemHeight = 15
        Me.ItemsListBox.Location = New System.Drawing.Point(178, 65)
        Me.ItemsListBox.Name = "listitems"
        Me.ItemsListBox.Size = New System.Drawing.Size(269, 244)
        Me.ItemsListBox.TabIndex = 273
        Me.ItemsListBox.TabStop = False
        Me.ItemsListBox.UseTabStops = False
        Me.ItemsListBox.Visible = False
        '
        'lbldescription
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(181, 72)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 278
        Me.DescriptionLabel.Text = "Item Description"
        '
        'txtproddesc
        '
        Me.ProductDescTextBox.AcceptsReturn = True
        Me.ProductDescTextBox.Location = New System.Drawing.Point(178, 69)
        Me.ProductDescTextBox.MaxLength = 1000
        Me.ProductDescTextBox.Multiline = True
        Me.ProductDescTextBox.Name = "txtproddesc"
        Me.ProductDescTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescTextBox.Size = New System.Drawing.Size(913, 36)
        Me.ProductDescTextBox.TabIndex = 14
        '
        'cmbitemtax
        '
        Me.ItemTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxComboBox.FormattingEnabled = True
        Me.ItemTaxComboBox.Location = New System.Drawing.Point(820, 41)
        Me.ItemTaxComboBox.MaxLength = 10
        Me.ItemTaxComboBox.Name = "cmbitemtax"
        Me.ItemTaxComboBox.Size = New System.Drawing.Size(75, 23)
        Me.ItemTaxComboBox.TabIndex = 12
        '
        'Label31
        '
        Me.LabelThirtyOne.AutoSize = True
        Me.LabelThirtyOne.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LabelThirtyOne.Location = New System.Drawing.Point(817, 23)
        Me.LabelThirtyOne.Name = "Label31"
        Me.LabelThirtyOne.Size = New System.Drawing.Size(41, 13)
        Me.LabelThirtyOne.TabIndex = 275
        Me.LabelThirtyOne.Text = "Tax (%)"
        '
        'txtitem
        '
        Me.ItemTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemTextBox.Location = New System.Drawing.Point(178, 41)
        Me.ItemTextBox.MaxLength = 50
        Me.ItemTextBox.Name = "txtitem"
        Me.ItemTextBox.Size = New System.Drawing.Size(269, 23)
        Me.ItemTextBox.TabIndex = 7
        '
        'lblbarcode
        '
        Me.BarcodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BarcodeLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeLabel.ForeColor = System.Drawing.Color.White
        Me.BarcodeLabel.Location = New System.Drawing.Point(7, 41)
        Me.BarcodeLabel.Name = "lblbarcode"
        Me.BarcodeLabel.Size = New System.Drawing.Size(30, 23)
        Me.BarcodeLabel.TabIndex = 211
        Me.BarcodeLabel.Text = "lllllll"
        Me.BarcodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErrorAmount
        '
        Me.ErrorAmountPicture.Image = ImageResources.IconError16
        Me.ErrorAmountPicture.Location = New System.Drawing.Point(1075, 22)
        Me.ErrorAmountPicture.Name = "ErrorAmount"
        Me.ErrorAmountPicture.Size = New System.Drawing.Size(16, 16)
        Me.ErrorAmountPicture.TabIndex = 210
        Me.ErrorAmountPicture.TabStop = False
        Me.ErrorAmountPicture.Visible = False
        '
        'cmbcess
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(901, 41)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(75, 23)
        Me.CessComboBox.TabIndex = 13
        '
        'Label38
        '
        Me.LabelThirtyEight.AutoSize = True
        Me.LabelThirtyEight.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LabelThirtyEight.Location = New System.Drawing.Point(898, 23)
        Me.LabelThirtyEight.Name = "Label38"
        Me.LabelThirtyEight.Size = New System.Drawing.Size(48, 13)
        Me.LabelThirtyEight.TabIndex = 208
        Me.LabelThirtyEight.Text = "Cess (%)"
        '
        'Label35
        '
        Me.LabelThirtyFive.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LabelThirtyFive.ForeColor = System.Drawing.Color.White
        Me.LabelThirtyFive.Location = New System.Drawing.Point(784, 41)
        Me.LabelThirtyFive.Name = "Label35"
        Me.LabelThirtyFive.Size = New System.Drawing.Size(30, 23)
        Me.LabelThirtyFive.TabIndex = 207
        Me.LabelThirtyFive.Text = "%"
        Me.LabelThirtyFive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtproddisc
        '
        Me.ProductDiscTextBox.Location = New System.Drawing.Point(739, 41)
        Me.ProductDiscTextBox.MaxLength = 5
        Me.ProductDiscTextBox.Name = "txtproddisc"
        Me.ProductDiscTextBox.Size = New System.Drawing.Size(49, 23)
        Me.ProductDiscTextBox.TabIndex = 11
        '
        'Label36
        '
        Me.LabelThirtySix.AutoSize = True
        Me.LabelThirtySix.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LabelThirtySix.Location = New System.Drawing.Point(736, 23)
        Me.LabelThirtySix.Name = "Label36"
        Me.LabelThirtySix.Size = New System.Drawing.Size(53, 13)
        Me.LabelThirtySix.TabIndex = 206
        Me.LabelThirtySix.Text = "Discount"
        '
        'txtcode
        '
        Me.CodeTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodeTextBox.Location = New System.Drawing.Point(36, 41)
        Me.CodeTextBox.MaxLength = 20
        Me.CodeTextBox.Name = "txtcode"
        Me.CodeTextBox.Size = New System.Drawing.Size(119, 23)
        Me.CodeTextBox.TabIndex = 6
        '
        'lbltaggingtext
        '
        Me.TaggingTextLabel.AutoSize = True
        Me.TaggingTextLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingTextLabel.Location = New System.Drawing.Point(5, 25)
        Me.TaggingTextLabel.Name = "lbltaggingtext"
        Me.TaggingTextLabel.Size = New System.Drawing.Size(135, 13)
        Me.TaggingTextLabel.TabIndex = 188
        Me.TaggingTextLabel.Text = "Barcode / Serial No. / Tag"
        '
        'rbcode
        '
        Me.CodeRadioButton.AutoSize = True
        Me.CodeRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CodeRadioButton.Location = New System.Drawing.Point(81, 71)
        Me.CodeRadioButton.Name = "rbcode"
        Me.CodeRadioButton.Size = New System.Drawing.Size(77, 17)
        Me.CodeRadioButton.TabIndex = 5
        Me.CodeRadioButton.Text = "Item Code"
        Me.CodeRadioButton.UseVisualStyleBackColor = True
        '
        'rbtagging
        '
        Me.TaggingRadioButton.AutoSize = True
        Me.TaggingRadioButton.Checked = True
        Me.TaggingRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingRadioButton.Location = New System.Drawing.Point(8, 71)
        Me.TaggingRadioButton.Name = "rbtagging"
        Me.TaggingRadioButton.Size = New System.Drawing.Size(68, 17)
        Me.TaggingRadioButton.TabIndex = 4
        Me.TaggingRadioButton.TabStop = True
        Me.TaggingRadioButton.Text = "Item Tag"
        Me.TaggingRadioButton.UseVisualStyleBackColor = True
        '
        'cmbuom
        '
        Me.UomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomComboBox.FormattingEnabled = True
        Me.UomComboBox.Location = New System.Drawing.Point(458, 41)
        Me.UomComboBox.MaxLength = 10
        Me.UomComboBox.Name = "cmbuom"
        Me.UomComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UomComboBox.TabIndex = 8
        '
        'lblsign2
        '
        Me.SignLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignLabel2.ForeColor = System.Drawing.Color.White
        Me.SignLabel2.Location = New System.Drawing.Point(987, 41)
        Me.SignLabel2.Name = "lblsign2"
        Me.SignLabel2.Size = New System.Drawing.Size(30, 23)
        Me.SignLabel2.TabIndex = 184
        Me.SignLabel2.Text = "Rs."
        Me.SignLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblsign1
        '
        Me.SignLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignLabel1.ForeColor = System.Drawing.Color.White
        Me.SignLabel1.Location = New System.Drawing.Point(624, 41)
        Me.SignLabel1.Name = "lblsign1"
        Me.SignLabel1.Size = New System.Drawing.Size(30, 23)
        Me.SignLabel1.TabIndex = 183
        Me.SignLabel1.Text = "Rs."
        Me.SignLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.LabelNineteen.AutoSize = True
        Me.LabelNineteen.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNineteen.ForeColor = System.Drawing.Color.Red
        Me.LabelNineteen.Location = New System.Drawing.Point(1029, 20)
        Me.LabelNineteen.Name = "Label19"
        Me.LabelNineteen.Size = New System.Drawing.Size(12, 15)
        Me.LabelNineteen.TabIndex = 144
        Me.LabelNineteen.Text = "*"
        '
        'Label16
        '
        Me.LabelSixteen.AutoSize = True
        Me.LabelSixteen.Location = New System.Drawing.Point(535, 23)
        Me.LabelSixteen.Name = "Label16"
        Me.LabelSixteen.Size = New System.Drawing.Size(53, 15)
        Me.LabelSixteen.TabIndex = 139
        Me.LabelSixteen.Text = "Quantity"
        '
        'ErrorPurchasePrice
        '
        Me.ErrorPurchasePricePicture.Image = ImageResources.IconError16
        Me.ErrorPurchasePricePicture.Location = New System.Drawing.Point(712, 22)
        Me.ErrorPurchasePricePicture.Name = "ErrorPurchasePrice"
        Me.ErrorPurchasePricePicture.Size = New System.Drawing.Size(16, 16)
        Me.ErrorPurchasePricePicture.TabIndex = 136
        Me.ErrorPurchasePricePicture.TabStop = False
        Me.ErrorPurchasePricePicture.Visible = False
        '
        'ErrorQuantity
        '
        Me.ErrorQuantityPicture.Image = ImageResources.IconError16
        Me.ErrorQuantityPicture.Location = New System.Drawing.Point(597, 22)
        Me.ErrorQuantityPicture.Name = "ErrorQuantity"
        Me.ErrorQuantityPicture.Size = New System.Drawing.Size(16, 16)
        Me.ErrorQuantityPicture.TabIndex = 135
        Me.ErrorQuantityPicture.TabStop = False
        Me.ErrorQuantityPicture.Visible = False
        '
        'ErrorProduct
        '
        Me.ErrorProductPicture.Image = ImageResources.IconError16
        Me.ErrorProductPicture.Location = New System.Drawing.Point(259, 22)
        Me.ErrorProductPicture.Name = "ErrorProduct"
        Me.ErrorProductPicture.Size = New System.Drawing.Size(16, 16)
        Me.ErrorProductPicture.TabIndex = 134
        Me.ErrorProductPicture.TabStop = False
        Me.ErrorProductPicture.Visible = False
        '
        'Label12
        '
        Me.LabelTwelve.AutoSize = True
        Me.LabelTwelve.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTwelve.ForeColor = System.Drawing.Color.Red
        Me.LabelTwelve.Location = New System.Drawing.Point(701, 20)
        Me.LabelTwelve.Name = "Label12"
        Me.LabelTwelve.Size = New System.Drawing.Size(12, 15)
        Me.LabelTwelve.TabIndex = 133
        Me.LabelTwelve.Text = "*"
        '
        'Label10
        '
        Me.LabelTen.AutoSize = True
        Me.LabelTen.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTen.ForeColor = System.Drawing.Color.Red
        Me.LabelTen.Location = New System.Drawing.Point(238, 20)
        Me.LabelTen.Name = "Label10"
        Me.LabelTen.Size = New System.Drawing.Size(12, 15)
        Me.LabelTen.TabIndex = 131
        Me.LabelTen.Text = "*"
        '
        'btnadd
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(1099, 49)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 15
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.LabelEleven.AutoSize = True
        Me.LabelEleven.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEleven.ForeColor = System.Drawing.Color.Red
        Me.LabelEleven.Location = New System.Drawing.Point(585, 20)
        Me.LabelEleven.Name = "Label11"
        Me.LabelEleven.Size = New System.Drawing.Size(12, 15)
        Me.LabelEleven.TabIndex = 132
        Me.LabelEleven.Text = "*"
        '
        'DataGridView1
        '
        Me.ItemsGridView.AllowUserToAddRows = False
        Me.ItemsGridView.AllowUserToDeleteRows = False
        Me.ItemsGridView.AllowUserToResizeColumns = False
        Me.ItemsGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.ItemsGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGridView.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGridView.CausesValidation = False
        Me.ItemsGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle19.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.ItemsGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.QuantityColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.GstRateColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGridView.DefaultCellStyle = DataGridViewCellStyle20
        Me.ItemsGridView.EnableHeadersVisualStyles = False
        Me.ItemsGridView.Location = New System.Drawing.Point(6, 115)
        Me.ItemsGridView.MultiSelect = False
        Me.ItemsGridView.Name = "DataGridView1"
        Me.ItemsGridView.ReadOnly = True
        Me.ItemsGridView.RowHeadersVisible = False
        Me.ItemsGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGridView.ShowCellErrors = False
        Me.ItemsGridView.ShowCellToolTips = False
        Me.ItemsGridView.ShowEditingIcon = False
        Me.ItemsGridView.ShowRowErrors = False
        Me.ItemsGridView.Size = New System.Drawing.Size(1128, 190)
        Me.ItemsGridView.TabIndex = 13
        Me.ItemsGridView.TabStop = False
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 75
        '
        'Session
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemNameDescription"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle21
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 332
        '
        'Quantity
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UoM
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "UoM"
        Me.UomColumn.HeaderText = "Unit"
        Me.UomColumn.Name = "UoM"
        Me.UomColumn.ReadOnly = True
        Me.UomColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UomColumn.Width = 75
        '
        'PurchasePrice
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "PurchasePrice"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.PurchasePriceColumn.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 160
        '
        'Discount
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        Me.DiscountColumn.HeaderText = "Disc (%)"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 75
        '
        'GSTRate
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "IGSTRate"
        Me.GstRateColumn.HeaderText = "Tax (%)"
        Me.GstRateColumn.Name = "GSTRate"
        Me.GstRateColumn.ReadOnly = True
        Me.GstRateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GstRateColumn.Width = 75
        '
        'Cess
        '
        Me.CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessColumn.DataPropertyName = "CessRate"
        Me.CessColumn.HeaderText = "Cess (%)"
        Me.CessColumn.Name = "Cess"
        Me.CessColumn.ReadOnly = True
        Me.CessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CessColumn.Width = 75
        '
        'TotalPrice
        '
        Me.TotalPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalPriceColumn.DataPropertyName = "TotalPrice"
        DataGridViewCellStyle23.Format = "c"
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 160
        '
        'txttotalprice
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(1016, 41)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox.TabIndex = 13
        Me.TotalPriceTextBox.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(982, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 15)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "Amount"
        '
        'txtpurchaseprice
        '
        Me.PurchasePriceTextBox.Location = New System.Drawing.Point(653, 41)
        Me.PurchasePriceTextBox.MaxLength = 10
        Me.PurchasePriceTextBox.Name = "txtpurchaseprice"
        Me.PurchasePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.PurchasePriceTextBox.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(620, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 15)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Purchase Price"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(175, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 15)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Item Name"
        '
        'txtqty
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(538, 41)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(75, 23)
        Me.QuantityTextBox.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(455, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 15)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Unit"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RemarksTextBox)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 432)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(263, 83)
        Me.GroupBox4.TabIndex = 277
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Remarks (Private Use)"
        '
        'txtremarks
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(9, 19)
        Me.RemarksTextBox.MaxLength = 150
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(246, 55)
        Me.RemarksTextBox.TabIndex = 214
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.SaveButton)
        Me.Panel1.Controls.Add(Me.CalcButton)
        Me.Panel1.Controls.Add(Me.ReminderButton)
        Me.Panel1.Location = New System.Drawing.Point(0, 622)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1168, 35)
        Me.Panel1.TabIndex = 303
        '
        'btnsave
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.Location = New System.Drawing.Point(1024, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 15
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveButton.UseVisualStyleBackColor = False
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
        Me.CalcButton.Image = ImageResources.IconBlueCalculator20
        Me.CalcButton.Location = New System.Drawing.Point(56, 0)
        Me.CalcButton.Name = "btncalc"
        Me.CalcButton.Size = New System.Drawing.Size(50, 35)
        Me.CalcButton.TabIndex = 304
        Me.CalcButton.TabStop = False
        Me.CalcButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CalcButton.UseVisualStyleBackColor = False
        '
        'btnreminder
        '
        Me.ReminderButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ReminderButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReminderButton.FlatAppearance.BorderSize = 0
        Me.ReminderButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ReminderButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ReminderButton.ForeColor = System.Drawing.Color.White
        Me.ReminderButton.Image = ImageResources.IconBlueBell24
        Me.ReminderButton.Location = New System.Drawing.Point(0, 0)
        Me.ReminderButton.Name = "btnreminder"
        Me.ReminderButton.Size = New System.Drawing.Size(50, 35)
        Me.ReminderButton.TabIndex = 298
        Me.ReminderButton.TabStop = False
        Me.ReminderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ReminderButton.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ItemGrid, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(872, 429)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(280, 175)
        Me.TableLayoutPanel1.TabIndex = 304
        '
        'DataGridView2
        '
        Me.ItemGrid.AllowUserToAddRows = False
        Me.ItemGrid.AllowUserToDeleteRows = False
        Me.ItemGrid.AllowUserToResizeColumns = False
        Me.ItemGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ItemGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        Me.ItemGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemGrid.CausesValidation = False
        Me.ItemGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ItemGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(254, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle25.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.ItemGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemGrid.ColumnHeadersVisible = False
        Me.ItemGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.AmountColumn})
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(254, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemGrid.DefaultCellStyle = DataGridViewCellStyle26
        Me.ItemGrid.EnableHeadersVisualStyles = False
        Me.ItemGrid.Location = New System.Drawing.Point(3, 3)
        Me.ItemGrid.MultiSelect = False
        Me.ItemGrid.Name = "DataGridView2"
        Me.ItemGrid.ReadOnly = True
        Me.ItemGrid.RowHeadersVisible = False
        Me.ItemGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemGrid.ShowCellErrors = False
        Me.ItemGrid.ShowCellToolTips = False
        Me.ItemGrid.ShowEditingIcon = False
        Me.ItemGrid.ShowRowErrors = False
        Me.ItemGrid.Size = New System.Drawing.Size(274, 168)
        Me.ItemGrid.TabIndex = 185
        Me.ItemGrid.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Text"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn1.FillWeight = 2.538071!
        Me.DataGridViewTextBoxColumn1.HeaderText = "Text"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 120
        '
        'Amount
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "c"
        DataGridViewCellStyle28.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle28
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyParticularMenuItem, Me.DeleteMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(148, 48)
        Me.ContextMenuStrip1.Text = "Manage Subscription"
        '
        'ModifyParticularToolStripMenuItem
        '
        Me.ModifyParticularMenuItem.BackColor = System.Drawing.Color.White
        Me.ModifyParticularMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ModifyParticularMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.ModifyParticularMenuItem.ShortcutKeyDisplayString = ""
        Me.ModifyParticularMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ModifyParticularMenuItem.Text = "Edit Particular"
        Me.ModifyParticularMenuItem.Visible = False
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.ShortcutKeyDisplayString = ""
        Me.DeleteMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.DeleteMenuItem.Text = "Remove"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(305, 443)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(26, 15)
        Me.Label41.TabIndex = 457
        Me.Label41.Text = "TCS"
        Me.Label41.Visible = False
        '
        'cmbtcs
        '
        Me.TcsComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TcsComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TcsComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TcsComboBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TcsComboBox.FormattingEnabled = True
        Me.TcsComboBox.Location = New System.Drawing.Point(345, 438)
        Me.TcsComboBox.MaxLength = 50
        Me.TcsComboBox.Name = "cmbtcs"
        Me.TcsComboBox.Size = New System.Drawing.Size(105, 25)
        Me.TcsComboBox.TabIndex = 456
        Me.TcsComboBox.Visible = False
        '
        'frmsuppcreditnote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1163, 657)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.TcsComboBox)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBoxOne)
        Me.Controls.Add(Me.GroupBoxHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsuppcreditnote"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Supplier Credit Note"
        Me.GroupBoxHeader.ResumeLayout(False)
        Me.GroupBoxHeader.PerformLayout()
        CType(Me.ErrorStatePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorClientPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxOne.ResumeLayout(False)
        Me.GroupBoxOne.PerformLayout()
        CType(Me.ErrorUomPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorAmountPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorPurchasePricePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorQuantityPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProductPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ItemGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
