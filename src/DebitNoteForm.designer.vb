Partial Class DebitNoteForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DebitNoteForm))
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.ModifyParticularMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemGroupBox = New System.Windows.Forms.GroupBox()
        Me.SignatureLabel3 = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SecondaryLabel = New System.Windows.Forms.Label()
        Me.UomErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.IconPictureBox = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SignatureLabel1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.SignatureLabel2 = New System.Windows.Forms.Label()
        Me.ProductDiscountTextBox = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialTagColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ProductComboBox = New System.Windows.Forms.ComboBox()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaryGrid = New System.Windows.Forms.DataGridView()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.DetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.ErrorState = New System.Windows.Forms.PictureBox()
        Me.ErrorClient = New System.Windows.Forms.PictureBox()
        Me.ErrorMobile = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ReasonCombo = New System.Windows.Forms.ComboBox()
        Me.InvoiceNoCombo = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ClientInfoLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ClientCombo = New System.Windows.Forms.ComboBox()
        Me.ClientGstinTextBox = New System.Windows.Forms.TextBox()
        Me.StateCombo = New System.Windows.Forms.ComboBox()
        Me.ClientRadio = New System.Windows.Forms.RadioButton()
        Me.GuestRadio = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.ClientTextBox = New System.Windows.Forms.TextBox()
        Me.ClientNameMandatoryLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MobileMandatoryLabel = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.DateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MainPanel.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        Me.ItemGroupBox.SuspendLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutPanel.SuspendLayout()
        Me.DetailsGroupBox.SuspendLayout()
        CType(Me.ErrorState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorMobile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label26
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(930, 76)
        Me.TitleLabel.Name = "Label26"
        Me.TitleLabel.Size = New System.Drawing.Size(94, 15)
        Me.TitleLabel.TabIndex = 150
        Me.TitleLabel.Text = "Customer GSTIN"
        '
        'cmbtype
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.TypeComboBox.Location = New System.Drawing.Point(239, 43)
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(195, 23)
        Me.TypeComboBox.TabIndex = 1
        '
        'Panel1
        '
        Me.MainPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.MainPanel.Controls.Add(Me.SaveButton)
        Me.MainPanel.Controls.Add(Me.PrintButton)
        Me.MainPanel.Controls.Add(Me.CalculateButton)
        Me.MainPanel.Controls.Add(Me.ReminderButton)
        Me.MainPanel.Location = New System.Drawing.Point(1, 625)
        Me.MainPanel.Name = "Panel1"
        Me.MainPanel.Size = New System.Drawing.Size(1173, 35)
        Me.MainPanel.TabIndex = 343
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
        Me.SaveButton.Location = New System.Drawing.Point(1028, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 28
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HintToolTip.SetToolTip(Me.SaveButton, "Ctrl + S")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'btnprint
        '
        Me.PrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.FlatAppearance.BorderSize = 0
        Me.PrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintButton.ForeColor = System.Drawing.Color.White
        Me.PrintButton.Image = ImageResources.IconPrintWhite20
        Me.PrintButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton.Location = New System.Drawing.Point(887, 0)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(130, 35)
        Me.PrintButton.TabIndex = 27
        Me.PrintButton.Text = "Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintToolTip.SetToolTip(Me.PrintButton, "Ctrl + P")
        Me.PrintButton.UseVisualStyleBackColor = False
        '
        'btncalc
        '
        Me.CalculateButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CalculateButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CalculateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalculateButton.FlatAppearance.BorderSize = 0
        Me.CalculateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalculateButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CalculateButton.ForeColor = System.Drawing.Color.White
        Me.CalculateButton.Image = ImageResources.IconBlueCalculator20
        Me.CalculateButton.Location = New System.Drawing.Point(56, 0)
        Me.CalculateButton.Name = "btncalc"
        Me.CalculateButton.Size = New System.Drawing.Size(50, 35)
        Me.CalculateButton.TabIndex = 304
        Me.CalculateButton.TabStop = False
        Me.CalculateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintToolTip.SetToolTip(Me.CalculateButton, "Calculator")
        Me.CalculateButton.UseVisualStyleBackColor = False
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
        Me.HintToolTip.SetToolTip(Me.ReminderButton, "Reminder")
        Me.ReminderButton.UseVisualStyleBackColor = False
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
        'ContextMenuStrip2
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyParticularMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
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
        'GroupBox1
        '
        Me.ItemGroupBox.Controls.Add(Me.SignatureLabel3)
        Me.ItemGroupBox.Controls.Add(Me.MrpTextBox)
        Me.ItemGroupBox.Controls.Add(Me.Label8)
        Me.ItemGroupBox.Controls.Add(Me.SecondaryLabel)
        Me.ItemGroupBox.Controls.Add(Me.UomErrorIcon)
        Me.ItemGroupBox.Controls.Add(Me.ItemTaxComboBox)
        Me.ItemGroupBox.Controls.Add(Me.TaxLabel)
        Me.ItemGroupBox.Controls.Add(Me.CessComboBox)
        Me.ItemGroupBox.Controls.Add(Me.CessLabel)
        Me.ItemGroupBox.Controls.Add(Me.UomComboBox)
        Me.ItemGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.ItemGroupBox.Controls.Add(Me.ProductDescriptionTextBox)
        Me.ItemGroupBox.Controls.Add(Me.IconPictureBox)
        Me.ItemGroupBox.Controls.Add(Me.SalePriceErrorIcon)
        Me.ItemGroupBox.Controls.Add(Me.QuantityErrorIcon)
        Me.ItemGroupBox.Controls.Add(Me.ProductErrorIcon)
        Me.ItemGroupBox.Controls.Add(Me.SignatureLabel1)
        Me.ItemGroupBox.Controls.Add(Me.Label18)
        Me.ItemGroupBox.Controls.Add(Me.SignatureLabel2)
        Me.ItemGroupBox.Controls.Add(Me.ProductDiscountTextBox)
        Me.ItemGroupBox.Controls.Add(Me.Label32)
        Me.ItemGroupBox.Controls.Add(Me.Label9)
        Me.ItemGroupBox.Controls.Add(Me.Label12)
        Me.ItemGroupBox.Controls.Add(Me.Label10)
        Me.ItemGroupBox.Controls.Add(Me.AddButton)
        Me.ItemGroupBox.Controls.Add(Me.Label11)
        Me.ItemGroupBox.Controls.Add(Me.ItemsGrid)
        Me.ItemGroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.ItemGroupBox.Controls.Add(Me.Label14)
        Me.ItemGroupBox.Controls.Add(Me.SalePriceTextBox)
        Me.ItemGroupBox.Controls.Add(Me.Label17)
        Me.ItemGroupBox.Controls.Add(Me.Label22)
        Me.ItemGroupBox.Controls.Add(Me.QuantityTextBox)
        Me.ItemGroupBox.Controls.Add(Me.Label24)
        Me.ItemGroupBox.Controls.Add(Me.ProductComboBox)
        Me.ItemGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemGroupBox.Location = New System.Drawing.Point(13, 143)
        Me.ItemGroupBox.Name = "GroupBox1"
        Me.ItemGroupBox.Size = New System.Drawing.Size(1150, 315)
        Me.ItemGroupBox.TabIndex = 345
        Me.ItemGroupBox.TabStop = False
        Me.ItemGroupBox.Text = "Particulars"
        '
        'lblsign3
        '
        Me.SignatureLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignatureLabel3.ForeColor = System.Drawing.Color.White
        Me.SignatureLabel3.Location = New System.Drawing.Point(600, 36)
        Me.SignatureLabel3.Name = "lblsign3"
        Me.SignatureLabel3.Size = New System.Drawing.Size(30, 23)
        Me.SignatureLabel3.TabIndex = 338
        Me.SignatureLabel3.Text = "Rs."
        Me.SignatureLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtmrp
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(629, 36)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label8.Location = New System.Drawing.Point(598, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 337
        Me.Label8.Text = "M.R.P."
        '
        'Label5
        '
        Me.SecondaryLabel.AutoSize = True
        Me.SecondaryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryLabel.ForeColor = System.Drawing.Color.Red
        Me.SecondaryLabel.Location = New System.Drawing.Point(357, 16)
        Me.SecondaryLabel.Name = "Label5"
        Me.SecondaryLabel.Size = New System.Drawing.Size(12, 15)
        Me.SecondaryLabel.TabIndex = 334
        Me.SecondaryLabel.Text = "*"
        '
        'ErrorUoM
        '
        Me.UomErrorIcon.Image = ImageResources.IconError16
        Me.UomErrorIcon.Location = New System.Drawing.Point(387, 19)
        Me.UomErrorIcon.Name = "ErrorUoM"
        Me.UomErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UomErrorIcon.TabIndex = 333
        Me.UomErrorIcon.TabStop = False
        Me.UomErrorIcon.Visible = False
        '
        'cmbitemtax
        '
        Me.ItemTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxComboBox.FormattingEnabled = True
        Me.ItemTaxComboBox.Location = New System.Drawing.Point(795, 36)
        Me.ItemTaxComboBox.MaxLength = 10
        Me.ItemTaxComboBox.Name = "cmbitemtax"
        Me.ItemTaxComboBox.Size = New System.Drawing.Size(60, 23)
        Me.ItemTaxComboBox.TabIndex = 17
        '
        'Label31
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxLabel.Location = New System.Drawing.Point(792, 18)
        Me.TaxLabel.Name = "Label31"
        Me.TaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxLabel.TabIndex = 238
        Me.TaxLabel.Text = "Tax (%)"
        '
        'cmbcess
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(861, 36)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(60, 23)
        Me.CessComboBox.TabIndex = 18
        '
        'Label38
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(858, 20)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 212
        Me.CessLabel.Text = "Cess (%)"
        '
        'cmbuom
        '
        Me.UomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomComboBox.FormattingEnabled = True
        Me.UomComboBox.Location = New System.Drawing.Point(333, 36)
        Me.UomComboBox.MaxLength = 10
        Me.UomComboBox.Name = "cmbuom"
        Me.UomComboBox.Size = New System.Drawing.Size(70, 23)
        Me.UomComboBox.TabIndex = 12
        '
        'lbldescription
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 68)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 192
        Me.DescriptionLabel.Text = "Item Description"
        '
        'txtproddesc
        '
        Me.ProductDescriptionTextBox.AcceptsReturn = True
        Me.ProductDescriptionTextBox.Location = New System.Drawing.Point(9, 65)
        Me.ProductDescriptionTextBox.MaxLength = 1000
        Me.ProductDescriptionTextBox.Multiline = True
        Me.ProductDescriptionTextBox.Name = "txtproddesc"
        Me.ProductDescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionTextBox.Size = New System.Drawing.Size(1047, 36)
        Me.ProductDescriptionTextBox.TabIndex = 19
        '
        'PictureBox7
        '
        Me.IconPictureBox.Image = ImageResources.IconError16
        Me.IconPictureBox.Location = New System.Drawing.Point(1040, 19)
        Me.IconPictureBox.Name = "PictureBox7"
        Me.IconPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.IconPictureBox.TabIndex = 190
        Me.IconPictureBox.TabStop = False
        Me.IconPictureBox.Visible = False
        '
        'ErrorSalePrice
        '
        Me.SalePriceErrorIcon.Image = ImageResources.IconError16
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(552, 19)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SalePriceErrorIcon.TabIndex = 189
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'ErrorQty
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError16
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(463, 19)
        Me.QuantityErrorIcon.Name = "ErrorQty"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QuantityErrorIcon.TabIndex = 188
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'ErrorProduct
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError16
        Me.ProductErrorIcon.Location = New System.Drawing.Point(306, 19)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ProductErrorIcon.TabIndex = 166
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'lblsign1
        '
        Me.SignatureLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignatureLabel1.ForeColor = System.Drawing.Color.White
        Me.SignatureLabel1.Location = New System.Drawing.Point(485, 36)
        Me.SignatureLabel1.Name = "lblsign1"
        Me.SignatureLabel1.Size = New System.Drawing.Size(30, 23)
        Me.SignatureLabel1.TabIndex = 186
        Me.SignatureLabel1.Text = "Rs."
        Me.SignatureLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(759, 36)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 23)
        Me.Label18.TabIndex = 185
        Me.Label18.Text = "%"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblsign2
        '
        Me.SignatureLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignatureLabel2.ForeColor = System.Drawing.Color.White
        Me.SignatureLabel2.Location = New System.Drawing.Point(937, 36)
        Me.SignatureLabel2.Name = "lblsign2"
        Me.SignatureLabel2.Size = New System.Drawing.Size(30, 23)
        Me.SignatureLabel2.TabIndex = 184
        Me.SignatureLabel2.Text = "Rs."
        Me.SignatureLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtproddisc
        '
        Me.ProductDiscountTextBox.Location = New System.Drawing.Point(710, 36)
        Me.ProductDiscountTextBox.MaxLength = 5
        Me.ProductDiscountTextBox.Name = "txtproddisc"
        Me.ProductDiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ProductDiscountTextBox.TabIndex = 16
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label32.Location = New System.Drawing.Point(707, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(49, 13)
        Me.Label32.TabIndex = 164
        Me.Label32.Text = "Disc. (%)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label9.Location = New System.Drawing.Point(332, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 139
        Me.Label9.Text = "Unit"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(534, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 15)
        Me.Label12.TabIndex = 133
        Me.Label12.Text = "*"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(63, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 15)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "*"
        '
        'btnadd
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(1085, 48)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 21
        Me.HintToolTip.SetToolTip(Me.AddButton, "Ctrl + A")
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(430, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(12, 15)
        Me.Label11.TabIndex = 132
        Me.Label11.Text = "*"
        '
        'DataGridView1
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.SerialTagColumn, Me.QuantityColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.GstRateColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle15
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(10, 118)
        Me.ItemsGrid.MultiSelect = False
        Me.ItemsGrid.Name = "DataGridView1"
        Me.ItemsGrid.ReadOnly = True
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellErrors = False
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.ShowEditingIcon = False
        Me.ItemsGrid.ShowRowErrors = False
        Me.ItemsGrid.Size = New System.Drawing.Size(1132, 188)
        Me.ItemsGrid.TabIndex = 51
        Me.ItemsGrid.TabStop = False
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 65
        '
        'Session
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemNameDescription"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 305
        '
        'SerialTag
        '
        Me.SerialTagColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialTagColumn.DataPropertyName = "SerialNo"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SerialTagColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.SerialTagColumn.HeaderText = "Tag"
        Me.SerialTagColumn.Name = "SerialTag"
        Me.SerialTagColumn.ReadOnly = True
        Me.SerialTagColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialTagColumn.Width = 120
        '
        'Quantity
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 75
        '
        'UoM
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "UoM"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UomColumn.DefaultCellStyle = DataGridViewCellStyle20
        Me.UomColumn.HeaderText = "Unit"
        Me.UomColumn.Name = "UoM"
        Me.UomColumn.ReadOnly = True
        Me.UomColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UomColumn.Width = 75
        '
        'PurchasePrice
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.PurchasePriceColumn.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 130
        '
        'Discount
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.DiscountColumn.HeaderText = "Disc.(%)"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 75
        '
        'GSTRate
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "IGSTRate"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GstRateColumn.DefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CessColumn.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 136
        '
        'txttotalprice
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(966, 36)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(90, 23)
        Me.TotalPriceTextBox.TabIndex = 16
        Me.TotalPriceTextBox.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label14.Location = New System.Drawing.Point(935, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "Amount"
        '
        'txtsaleprice
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(514, 36)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(80, 23)
        Me.SalePriceTextBox.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label17.Location = New System.Drawing.Point(483, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 13)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Sale Price"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label22.Location = New System.Drawing.Point(6, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Item Name"
        '
        'txtqty
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(409, 36)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(70, 23)
        Me.QuantityTextBox.TabIndex = 13
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label24.Location = New System.Drawing.Point(407, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 13)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "Qty."
        '
        'cmbproductname
        '
        Me.ProductComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProductComboBox.FormattingEnabled = True
        Me.ProductComboBox.Location = New System.Drawing.Point(9, 36)
        Me.ProductComboBox.MaxLength = 50
        Me.ProductComboBox.Name = "cmbproductname"
        Me.ProductComboBox.Size = New System.Drawing.Size(313, 23)
        Me.ProductComboBox.TabIndex = 11
        '
        'Amount
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'DataGridViewTextBoxColumn1
        '
        Me.ExtraColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn.DataPropertyName = "Text"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ExtraColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.ExtraColumn.FillWeight = 2.538071!
        Me.ExtraColumn.HeaderText = "Text"
        Me.ExtraColumn.Name = "DataGridViewTextBoxColumn1"
        Me.ExtraColumn.ReadOnly = True
        Me.ExtraColumn.Width = 120
        '
        'DataGridView2
        '
        Me.SummaryGrid.AllowUserToAddRows = False
        Me.SummaryGrid.AllowUserToDeleteRows = False
        Me.SummaryGrid.AllowUserToResizeColumns = False
        Me.SummaryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SummaryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.SummaryGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.SummaryGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.SummaryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SummaryGrid.CausesValidation = False
        Me.SummaryGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.SummaryGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SummaryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.SummaryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SummaryGrid.ColumnHeadersVisible = False
        Me.SummaryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ExtraColumn, Me.AmountColumn})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SummaryGrid.DefaultCellStyle = DataGridViewCellStyle10
        Me.SummaryGrid.EnableHeadersVisualStyles = False
        Me.SummaryGrid.Location = New System.Drawing.Point(3, 3)
        Me.SummaryGrid.MultiSelect = False
        Me.SummaryGrid.Name = "DataGridView2"
        Me.SummaryGrid.ReadOnly = True
        Me.SummaryGrid.RowHeadersVisible = False
        Me.SummaryGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SummaryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SummaryGrid.ShowCellErrors = False
        Me.SummaryGrid.ShowCellToolTips = False
        Me.SummaryGrid.ShowEditingIcon = False
        Me.SummaryGrid.ShowRowErrors = False
        Me.SummaryGrid.Size = New System.Drawing.Size(274, 145)
        Me.SummaryGrid.TabIndex = 185
        Me.SummaryGrid.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.LayoutPanel.AutoSize = True
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Controls.Add(Me.SummaryGrid, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(883, 460)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 151.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(280, 151)
        Me.LayoutPanel.TabIndex = 346
        '
        'GroupBox4
        '
        Me.DetailsGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.DetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsGroupBox.Location = New System.Drawing.Point(13, 464)
        Me.DetailsGroupBox.Name = "GroupBox4"
        Me.DetailsGroupBox.Size = New System.Drawing.Size(270, 72)
        Me.DetailsGroupBox.TabIndex = 342
        Me.DetailsGroupBox.TabStop = False
        Me.DetailsGroupBox.Text = "Remarks (Private Use)"
        '
        'txtremarks
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(9, 18)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(252, 45)
        Me.RemarksTextBox.TabIndex = 214
        '
        'ErrorState
        '
        Me.ErrorState.Image = ImageResources.IconError24
        Me.ErrorState.Location = New System.Drawing.Point(903, 92)
        Me.ErrorState.Name = "ErrorState"
        Me.ErrorState.Size = New System.Drawing.Size(24, 24)
        Me.ErrorState.TabIndex = 166
        Me.ErrorState.TabStop = False
        Me.ErrorState.Visible = False
        '
        'ErrorClient
        '
        Me.ErrorClient.Image = ImageResources.IconError24
        Me.ErrorClient.Location = New System.Drawing.Point(441, 92)
        Me.ErrorClient.Name = "ErrorClient"
        Me.ErrorClient.Size = New System.Drawing.Size(24, 24)
        Me.ErrorClient.TabIndex = 156
        Me.ErrorClient.TabStop = False
        Me.ErrorClient.Visible = False
        '
        'ErrorMobile
        '
        Me.ErrorMobile.Image = ImageResources.IconError24
        Me.ErrorMobile.Location = New System.Drawing.Point(210, 92)
        Me.ErrorMobile.Name = "ErrorMobile"
        Me.ErrorMobile.Size = New System.Drawing.Size(24, 24)
        Me.ErrorMobile.TabIndex = 136
        Me.ErrorMobile.TabStop = False
        Me.ErrorMobile.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(699, 76)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 15)
        Me.Label23.TabIndex = 146
        Me.Label23.Text = "Place of Supply"
        '
        'cmbreason
        '
        Me.ReasonCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReasonCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReasonCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReasonCombo.FormattingEnabled = True
        Me.ReasonCombo.Items.AddRange(New Object() {"Post Sale Discount", "Wrong Invoice Tax", "Wrong Invoice Amount", "Other"})
        Me.ReasonCombo.Location = New System.Drawing.Point(471, 43)
        Me.ReasonCombo.Name = "cmbreason"
        Me.ReasonCombo.Size = New System.Drawing.Size(195, 23)
        Me.ReasonCombo.TabIndex = 2
        '
        'cmbinvoiceno
        '
        Me.InvoiceNoCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.InvoiceNoCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.InvoiceNoCombo.FormattingEnabled = True
        Me.InvoiceNoCombo.Location = New System.Drawing.Point(9, 43)
        Me.InvoiceNoCombo.MaxLength = 50
        Me.InvoiceNoCombo.Name = "cmbinvoiceno"
        Me.InvoiceNoCombo.Size = New System.Drawing.Size(195, 23)
        Me.InvoiceNoCombo.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ReasonCombo)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.InvoiceNoCombo)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.ClientInfoLabel)
        Me.GroupBox7.Controls.Add(Me.ErrorState)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.ClientCombo)
        Me.GroupBox7.Controls.Add(Me.ClientGstinTextBox)
        Me.GroupBox7.Controls.Add(Me.TitleLabel)
        Me.GroupBox7.Controls.Add(Me.StateCombo)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Controls.Add(Me.ClientRadio)
        Me.GroupBox7.Controls.Add(Me.GuestRadio)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.MobileTextBox)
        Me.GroupBox7.Controls.Add(Me.ErrorClient)
        Me.GroupBox7.Controls.Add(Me.ClientTextBox)
        Me.GroupBox7.Controls.Add(Me.ClientNameMandatoryLabel)
        Me.GroupBox7.Controls.Add(Me.ClientNameLabel)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.TypeComboBox)
        Me.GroupBox7.Controls.Add(Me.AddressTextBox)
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Controls.Add(Me.ErrorMobile)
        Me.GroupBox7.Controls.Add(Me.MobileMandatoryLabel)
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Controls.Add(Me.DateTimePicker)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox7.Location = New System.Drawing.Point(13, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1150, 131)
        Me.GroupBox7.TabIndex = 344
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Invoice information"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(468, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 203
        Me.Label4.Text = "Reason"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(68, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 15)
        Me.Label3.TabIndex = 201
        Me.Label3.Text = "*"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 15)
        Me.Label7.TabIndex = 200
        Me.Label7.Text = "Invoice No."
        '
        'lblclientinfo
        '
        Me.ClientInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientInfoLabel.Location = New System.Drawing.Point(237, 0)
        Me.ClientInfoLabel.Name = "lblclientinfo"
        Me.ClientInfoLabel.Size = New System.Drawing.Size(198, 20)
        Me.ClientInfoLabel.TabIndex = 196
        Me.ClientInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ClientInfoLabel.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(783, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 15)
        Me.Label2.TabIndex = 165
        Me.Label2.Text = "*"
        '
        'cmbclient
        '
        Me.ClientCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClientCombo.FormattingEnabled = True
        Me.ClientCombo.Location = New System.Drawing.Point(240, 93)
        Me.ClientCombo.MaxLength = 50
        Me.ClientCombo.Name = "cmbclient"
        Me.ClientCombo.Size = New System.Drawing.Size(195, 23)
        Me.ClientCombo.TabIndex = 7
        '
        'txtclientgstin
        '
        Me.ClientGstinTextBox.Location = New System.Drawing.Point(933, 93)
        Me.ClientGstinTextBox.MaxLength = 15
        Me.ClientGstinTextBox.Name = "txtclientgstin"
        Me.ClientGstinTextBox.Size = New System.Drawing.Size(195, 23)
        Me.ClientGstinTextBox.TabIndex = 10
        '
        'cmbstate
        '
        Me.StateCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateCombo.FormattingEnabled = True
        Me.StateCombo.Location = New System.Drawing.Point(702, 93)
        Me.StateCombo.MaxLength = 50
        Me.StateCombo.Name = "cmbstate"
        Me.StateCombo.Size = New System.Drawing.Size(195, 23)
        Me.StateCombo.TabIndex = 9
        '
        'rbclient
        '
        Me.ClientRadio.AutoSize = True
        Me.ClientRadio.Location = New System.Drawing.Point(1020, 43)
        Me.ClientRadio.Name = "rbclient"
        Me.ClientRadio.Size = New System.Drawing.Size(99, 19)
        Me.ClientRadio.TabIndex = 5
        Me.ClientRadio.Text = "Customer A/c"
        Me.ClientRadio.UseVisualStyleBackColor = True
        '
        'rbguest
        '
        Me.GuestRadio.AutoSize = True
        Me.GuestRadio.Checked = True
        Me.GuestRadio.Location = New System.Drawing.Point(933, 43)
        Me.GuestRadio.Name = "rbguest"
        Me.GuestRadio.Size = New System.Drawing.Size(73, 19)
        Me.GuestRadio.TabIndex = 4
        Me.GuestRadio.TabStop = True
        Me.GuestRadio.Text = "Cash A/c"
        Me.GuestRadio.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(930, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 15)
        Me.Label6.TabIndex = 158
        Me.Label6.Text = "Bill To"
        '
        'txtmobile
        '
        Me.MobileTextBox.Location = New System.Drawing.Point(9, 93)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(195, 23)
        Me.MobileTextBox.TabIndex = 6
        '
        'txtclient
        '
        Me.ClientTextBox.Location = New System.Drawing.Point(240, 93)
        Me.ClientTextBox.MaxLength = 50
        Me.ClientTextBox.Name = "txtclient"
        Me.ClientTextBox.Size = New System.Drawing.Size(195, 23)
        Me.ClientTextBox.TabIndex = 7
        Me.ClientTextBox.Visible = False
        '
        'lblclientnamemandatory
        '
        Me.ClientNameMandatoryLabel.AutoSize = True
        Me.ClientNameMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientNameMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientNameMandatoryLabel.Location = New System.Drawing.Point(293, 73)
        Me.ClientNameMandatoryLabel.Name = "lblclientnamemandatory"
        Me.ClientNameMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameMandatoryLabel.TabIndex = 154
        Me.ClientNameMandatoryLabel.Text = "*"
        '
        'lblclientname
        '
        Me.ClientNameLabel.AutoSize = True
        Me.ClientNameLabel.Location = New System.Drawing.Point(237, 76)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(59, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Customer"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(699, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 15)
        Me.Label21.TabIndex = 144
        Me.Label21.Text = "Note Date"
        '
        'txtaddress
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(471, 93)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.Size = New System.Drawing.Size(195, 23)
        Me.AddressTextBox.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(468, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 15)
        Me.Label13.TabIndex = 137
        Me.Label13.Text = "Address"
        '
        'lblmobilemandatory
        '
        Me.MobileMandatoryLabel.AutoSize = True
        Me.MobileMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.MobileMandatoryLabel.Location = New System.Drawing.Point(73, 73)
        Me.MobileMandatoryLabel.Name = "lblmobilemandatory"
        Me.MobileMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.MobileMandatoryLabel.TabIndex = 129
        Me.MobileMandatoryLabel.Text = "*"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 76)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(71, 15)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "Contact No."
        '
        'dtpdate
        '
        Me.DateTimePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker.Location = New System.Drawing.Point(702, 43)
        Me.DateTimePicker.Name = "dtpdate"
        Me.DateTimePicker.Size = New System.Drawing.Size(195, 23)
        Me.DateTimePicker.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(236, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 15)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Note Type"
        '
        'frmdebitnote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1174, 661)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.ItemGroupBox)
        Me.Controls.Add(Me.LayoutPanel)
        Me.Controls.Add(Me.DetailsGroupBox)
        Me.Controls.Add(Me.GroupBox7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdebitnote"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Debit Note"
        Me.MainPanel.ResumeLayout(False)
        Me.RowContextMenu.ResumeLayout(False)
        Me.ItemGroupBox.ResumeLayout(False)
        Me.ItemGroupBox.PerformLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutPanel.ResumeLayout(False)
        Me.DetailsGroupBox.ResumeLayout(False)
        Me.DetailsGroupBox.PerformLayout()
        CType(Me.ErrorState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorMobile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
