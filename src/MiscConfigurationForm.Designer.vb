<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MiscConfigurationForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MiscConfigurationForm))
        Me.AdvancedPrintGroup = New System.Windows.Forms.GroupBox()
        Me.ScaleModeCombo = New System.Windows.Forms.ComboBox()
        Me.PosInvoicePrintCheck = New System.Windows.Forms.CheckBox()
        Me.PosInvoiceLabel = New System.Windows.Forms.Label()
        Me.InvoiceCountLabel = New System.Windows.Forms.Label()
        Me.ClientInvoiceCountBox = New System.Windows.Forms.TextBox()
        Me.CounterInvoiceCountBox = New System.Windows.Forms.TextBox()
        Me.ScaleFactorBox = New System.Windows.Forms.TextBox()
        Me.ScaleFactorLabel = New System.Windows.Forms.Label()
        Me.PrintVersionCombo = New System.Windows.Forms.ComboBox()
        Me.PrintingEngineLabel = New System.Windows.Forms.Label()
        Me.InvoiceParamsLabel = New System.Windows.Forms.Label()
        Me.InvoiceHeightBox = New System.Windows.Forms.TextBox()
        Me.InvoiceWidthBox = New System.Windows.Forms.TextBox()
        Me.PosParamsLabel = New System.Windows.Forms.Label()
        Me.PosHeightBox = New System.Windows.Forms.TextBox()
        Me.PosWidthBox = New System.Windows.Forms.TextBox()
        Me.BrandingCheck = New System.Windows.Forms.CheckBox()
        Me.BrandingLabel = New System.Windows.Forms.Label()
        Me.PrintSaveGroup = New System.Windows.Forms.GroupBox()
        Me.PrintSaveButton = New System.Windows.Forms.Button()
        Me.ConfigTabs = New System.Windows.Forms.TabControl()
        Me.PrintingTab = New System.Windows.Forms.TabPage()
        Me.FontLabel = New System.Windows.Forms.Label()
        Me.FontCombo = New System.Windows.Forms.ComboBox()
        Me.FieldMappingTab = New System.Windows.Forms.TabPage()
        Me.TermsTagSaveButton = New System.Windows.Forms.Button()
        Me.DeliveryTermsBox = New System.Windows.Forms.TextBox()
        Me.DeliveryTermsLabel = New System.Windows.Forms.Label()
        Me.SalePriceGroup = New System.Windows.Forms.GroupBox()
        Me.SalePrice3Box = New System.Windows.Forms.TextBox()
        Me.SalePrice2Box = New System.Windows.Forms.TextBox()
        Me.SalePrice2Label = New System.Windows.Forms.Label()
        Me.SalePrice3Label = New System.Windows.Forms.Label()
        Me.GeneralPriceBox = New System.Windows.Forms.TextBox()
        Me.GeneralPriceLabel = New System.Windows.Forms.Label()
        Me.FieldSaveGroup = New System.Windows.Forms.GroupBox()
        Me.FieldMapSaveButton = New System.Windows.Forms.Button()
        Me.RestroTab = New System.Windows.Forms.TabPage()
        Me.RestroSaveGroup = New System.Windows.Forms.GroupBox()
        Me.RestroSaveButton = New System.Windows.Forms.Button()
        Me.RestroOptionsGroup = New System.Windows.Forms.GroupBox()
        Me.TransactionTypeCombo = New System.Windows.Forms.ComboBox()
        Me.TransactionTypeLabel = New System.Windows.Forms.Label()
        Me.OptionalTypeCheck = New System.Windows.Forms.CheckBox()
        Me.LockTypeLabel = New System.Windows.Forms.Label()
        Me.SyncTab = New System.Windows.Forms.TabPage()
        Me.ClearWebStoreButton = New System.Windows.Forms.Button()
        Me.WeightSyncButton = New System.Windows.Forms.Button()
        Me.AdvancedPrintGroup.SuspendLayout()
        Me.PrintSaveGroup.SuspendLayout()
        Me.ConfigTabs.SuspendLayout()
        Me.PrintingTab.SuspendLayout()
        Me.FieldMappingTab.SuspendLayout()
        Me.SalePriceGroup.SuspendLayout()
        Me.FieldSaveGroup.SuspendLayout()
        Me.RestroTab.SuspendLayout()
        Me.RestroSaveGroup.SuspendLayout()
        Me.RestroOptionsGroup.SuspendLayout()
        Me.SyncTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'AdvancedPrintGroup
        '
        Me.AdvancedPrintGroup.Controls.Add(Me.ScaleModeCombo)
        Me.AdvancedPrintGroup.Controls.Add(Me.PosInvoicePrintCheck)
        Me.AdvancedPrintGroup.Controls.Add(Me.PosInvoiceLabel)
        Me.AdvancedPrintGroup.Controls.Add(Me.InvoiceCountLabel)
        Me.AdvancedPrintGroup.Controls.Add(Me.ClientInvoiceCountBox)
        Me.AdvancedPrintGroup.Controls.Add(Me.CounterInvoiceCountBox)
        Me.AdvancedPrintGroup.Controls.Add(Me.ScaleFactorBox)
        Me.AdvancedPrintGroup.Controls.Add(Me.ScaleFactorLabel)
        Me.AdvancedPrintGroup.Controls.Add(Me.PrintVersionCombo)
        Me.AdvancedPrintGroup.Controls.Add(Me.PrintingEngineLabel)
        Me.AdvancedPrintGroup.Controls.Add(Me.InvoiceParamsLabel)
        Me.AdvancedPrintGroup.Controls.Add(Me.InvoiceHeightBox)
        Me.AdvancedPrintGroup.Controls.Add(Me.InvoiceWidthBox)
        Me.AdvancedPrintGroup.Controls.Add(Me.PosParamsLabel)
        Me.AdvancedPrintGroup.Controls.Add(Me.PosHeightBox)
        Me.AdvancedPrintGroup.Controls.Add(Me.PosWidthBox)
        Me.AdvancedPrintGroup.Controls.Add(Me.BrandingCheck)
        Me.AdvancedPrintGroup.Controls.Add(Me.BrandingLabel)
        Me.AdvancedPrintGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AdvancedPrintGroup.Location = New System.Drawing.Point(7, 6)
        Me.AdvancedPrintGroup.Name = "GroupBox11"
        Me.AdvancedPrintGroup.Size = New System.Drawing.Size(552, 260)
        Me.AdvancedPrintGroup.TabIndex = 200
        Me.AdvancedPrintGroup.TabStop = False
        Me.AdvancedPrintGroup.Text = "Advanced options"
        '
        'ScaleModeCombo
        '
        Me.ScaleModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ScaleModeCombo.FormattingEnabled = True
        Me.ScaleModeCombo.Items.AddRange(New Object() {"Actual Size", "Fit"})
        Me.ScaleModeCombo.Location = New System.Drawing.Point(476, 160)
        Me.ScaleModeCombo.Name = "cmbscalemode"
        Me.ScaleModeCombo.Size = New System.Drawing.Size(50, 23)
        Me.ScaleModeCombo.TabIndex = 218
        '
        'PosInvoicePrintCheck
        '
        Me.PosInvoicePrintCheck.AutoSize = True
        Me.PosInvoicePrintCheck.Location = New System.Drawing.Point(405, 228)
        Me.PosInvoicePrintCheck.Name = "chkprintposinv"
        Me.PosInvoicePrintCheck.Size = New System.Drawing.Size(15, 14)
        Me.PosInvoicePrintCheck.TabIndex = 216
        Me.PosInvoicePrintCheck.UseVisualStyleBackColor = True
        '
        'PosInvoiceLabel
        '
        Me.PosInvoiceLabel.AutoSize = True
        Me.PosInvoiceLabel.Location = New System.Drawing.Point(36, 227)
        Me.PosInvoiceLabel.Name = "Label5"
        Me.PosInvoiceLabel.Size = New System.Drawing.Size(96, 15)
        Me.PosInvoiceLabel.TabIndex = 217
        Me.PosInvoiceLabel.Text = "Print PoS Invoice"
        '
        'InvoiceCountLabel
        '
        Me.InvoiceCountLabel.AutoSize = True
        Me.InvoiceCountLabel.Location = New System.Drawing.Point(36, 197)
        Me.InvoiceCountLabel.Name = "Label4"
        Me.InvoiceCountLabel.Size = New System.Drawing.Size(295, 15)
        Me.InvoiceCountLabel.TabIndex = 215
        Me.InvoiceCountLabel.Text = "Invoice Direct Print Count (Counter and Client Invoice)"
        '
        'ClientInvoiceCountBox
        '
        Me.ClientInvoiceCountBox.BackColor = System.Drawing.SystemColors.Window
        Me.ClientInvoiceCountBox.Location = New System.Drawing.Point(476, 194)
        Me.ClientInvoiceCountBox.MaxLength = 1
        Me.ClientInvoiceCountBox.Name = "txtclientinvcount"
        Me.ClientInvoiceCountBox.Size = New System.Drawing.Size(50, 23)
        Me.ClientInvoiceCountBox.TabIndex = 214
        '
        'CounterInvoiceCountBox
        '
        Me.CounterInvoiceCountBox.BackColor = System.Drawing.SystemColors.Window
        Me.CounterInvoiceCountBox.Location = New System.Drawing.Point(405, 194)
        Me.CounterInvoiceCountBox.MaxLength = 1
        Me.CounterInvoiceCountBox.Name = "txtcounterinvcount"
        Me.CounterInvoiceCountBox.Size = New System.Drawing.Size(50, 23)
        Me.CounterInvoiceCountBox.TabIndex = 213
        '
        'ScaleFactorBox
        '
        Me.ScaleFactorBox.BackColor = System.Drawing.SystemColors.Window
        Me.ScaleFactorBox.Location = New System.Drawing.Point(405, 160)
        Me.ScaleFactorBox.MaxLength = 3
        Me.ScaleFactorBox.Name = "txtscalefactor"
        Me.ScaleFactorBox.Size = New System.Drawing.Size(50, 23)
        Me.ScaleFactorBox.TabIndex = 206
        '
        'ScaleFactorLabel
        '
        Me.ScaleFactorLabel.AutoSize = True
        Me.ScaleFactorLabel.Location = New System.Drawing.Point(36, 163)
        Me.ScaleFactorLabel.Name = "Label2"
        Me.ScaleFactorLabel.Size = New System.Drawing.Size(212, 15)
        Me.ScaleFactorLabel.TabIndex = 212
        Me.ScaleFactorLabel.Text = "Scale Factor (Printing Engine Version 2)"
        '
        'PrintVersionCombo
        '
        Me.PrintVersionCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrintVersionCombo.FormattingEnabled = True
        Me.PrintVersionCombo.Items.AddRange(New Object() {"Version 2", "Version 1"})
        Me.PrintVersionCombo.Location = New System.Drawing.Point(405, 58)
        Me.PrintVersionCombo.Name = "cmbprintver"
        Me.PrintVersionCombo.Size = New System.Drawing.Size(121, 23)
        Me.PrintVersionCombo.TabIndex = 201
        '
        'PrintingEngineLabel
        '
        Me.PrintingEngineLabel.AutoSize = True
        Me.PrintingEngineLabel.Location = New System.Drawing.Point(36, 61)
        Me.PrintingEngineLabel.Name = "Label1"
        Me.PrintingEngineLabel.Size = New System.Drawing.Size(88, 15)
        Me.PrintingEngineLabel.TabIndex = 210
        Me.PrintingEngineLabel.Text = "Printing Engine"
        '
        'InvoiceParamsLabel
        '
        Me.InvoiceParamsLabel.AutoSize = True
        Me.InvoiceParamsLabel.Location = New System.Drawing.Point(36, 129)
        Me.InvoiceParamsLabel.Name = "Label48"
        Me.InvoiceParamsLabel.Size = New System.Drawing.Size(277, 15)
        Me.InvoiceParamsLabel.TabIndex = 208
        Me.InvoiceParamsLabel.Text = "Invoice Print Parameters (Printing Engine Version 1)"
        '
        'InvoiceHeightBox
        '
        Me.InvoiceHeightBox.BackColor = System.Drawing.SystemColors.Window
        Me.InvoiceHeightBox.Location = New System.Drawing.Point(476, 126)
        Me.InvoiceHeightBox.MaxLength = 4
        Me.InvoiceHeightBox.Name = "txtinvoiceheight"
        Me.InvoiceHeightBox.Size = New System.Drawing.Size(50, 23)
        Me.InvoiceHeightBox.TabIndex = 205
        '
        'InvoiceWidthBox
        '
        Me.InvoiceWidthBox.BackColor = System.Drawing.SystemColors.Window
        Me.InvoiceWidthBox.Location = New System.Drawing.Point(405, 126)
        Me.InvoiceWidthBox.MaxLength = 4
        Me.InvoiceWidthBox.Name = "txtinvoicewidth"
        Me.InvoiceWidthBox.Size = New System.Drawing.Size(50, 23)
        Me.InvoiceWidthBox.TabIndex = 204
        '
        'PosParamsLabel
        '
        Me.PosParamsLabel.AutoSize = True
        Me.PosParamsLabel.Location = New System.Drawing.Point(36, 95)
        Me.PosParamsLabel.Name = "Label49"
        Me.PosParamsLabel.Size = New System.Drawing.Size(301, 15)
        Me.PosParamsLabel.TabIndex = 205
        Me.PosParamsLabel.Text = "PoS Receipt Print Parameters (Printing Engine Version 1)"
        '
        'PosHeightBox
        '
        Me.PosHeightBox.BackColor = System.Drawing.SystemColors.Window
        Me.PosHeightBox.Location = New System.Drawing.Point(476, 92)
        Me.PosHeightBox.MaxLength = 4
        Me.PosHeightBox.Name = "txtposheight"
        Me.PosHeightBox.Size = New System.Drawing.Size(50, 23)
        Me.PosHeightBox.TabIndex = 203
        '
        'PosWidthBox
        '
        Me.PosWidthBox.BackColor = System.Drawing.SystemColors.Window
        Me.PosWidthBox.Location = New System.Drawing.Point(405, 92)
        Me.PosWidthBox.MaxLength = 4
        Me.PosWidthBox.Name = "txtposwidth"
        Me.PosWidthBox.Size = New System.Drawing.Size(50, 23)
        Me.PosWidthBox.TabIndex = 202
        '
        'BrandingCheck
        '
        Me.BrandingCheck.AutoSize = True
        Me.BrandingCheck.Location = New System.Drawing.Point(405, 33)
        Me.BrandingCheck.Name = "chkbranding"
        Me.BrandingCheck.Size = New System.Drawing.Size(15, 14)
        Me.BrandingCheck.TabIndex = 200
        Me.BrandingCheck.UseVisualStyleBackColor = True
        '
        'BrandingLabel
        '
        Me.BrandingLabel.AutoSize = True
        Me.BrandingLabel.Location = New System.Drawing.Point(36, 32)
        Me.BrandingLabel.Name = "Label47"
        Me.BrandingLabel.Size = New System.Drawing.Size(145, 15)
        Me.BrandingLabel.TabIndex = 201
        Me.BrandingLabel.Text = "Show branding on invoice"
        '
        'PrintSaveGroup
        '
        Me.PrintSaveGroup.Controls.Add(Me.PrintSaveButton)
        Me.PrintSaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PrintSaveGroup.Location = New System.Drawing.Point(466, 300)
        Me.PrintSaveGroup.Name = "GroupBox12"
        Me.PrintSaveGroup.Size = New System.Drawing.Size(93, 60)
        Me.PrintSaveGroup.TabIndex = 201
        Me.PrintSaveGroup.TabStop = False
        '
        'PrintSaveButton
        '
        Me.PrintSaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrintSaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintSaveButton.FlatAppearance.BorderSize = 0
        Me.PrintSaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintSaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintSaveButton.ForeColor = System.Drawing.Color.White
        Me.PrintSaveButton.Image = ImageResources.IconSave24
        Me.PrintSaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintSaveButton.Location = New System.Drawing.Point(6, 16)
        Me.PrintSaveButton.Name = "btnsave"
        Me.PrintSaveButton.Size = New System.Drawing.Size(80, 35)
        Me.PrintSaveButton.TabIndex = 11
        Me.PrintSaveButton.Text = "Save"
        Me.PrintSaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PrintSaveButton.UseVisualStyleBackColor = False
        '
        'ConfigTabs
        '
        Me.ConfigTabs.Controls.Add(Me.PrintingTab)
        Me.ConfigTabs.Controls.Add(Me.FieldMappingTab)
        Me.ConfigTabs.Controls.Add(Me.RestroTab)
        Me.ConfigTabs.Controls.Add(Me.SyncTab)
        Me.ConfigTabs.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ConfigTabs.Location = New System.Drawing.Point(12, 12)
        Me.ConfigTabs.Name = "TabControl1"
        Me.ConfigTabs.SelectedIndex = 0
        Me.ConfigTabs.Size = New System.Drawing.Size(574, 393)
        Me.ConfigTabs.TabIndex = 202
        '
        'PrintingTab
        '
        Me.PrintingTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrintingTab.Controls.Add(Me.FontLabel)
        Me.PrintingTab.Controls.Add(Me.FontCombo)
        Me.PrintingTab.Controls.Add(Me.AdvancedPrintGroup)
        Me.PrintingTab.Controls.Add(Me.PrintSaveGroup)
        Me.PrintingTab.Location = New System.Drawing.Point(4, 24)
        Me.PrintingTab.Name = "TabPage1"
        Me.PrintingTab.Padding = New System.Windows.Forms.Padding(3)
        Me.PrintingTab.Size = New System.Drawing.Size(566, 365)
        Me.PrintingTab.TabIndex = 0
        Me.PrintingTab.Text = "Printing"
        '
        'FontLabel
        '
        Me.FontLabel.AutoSize = True
        Me.FontLabel.Location = New System.Drawing.Point(53, 319)
        Me.FontLabel.Name = "Label3"
        Me.FontLabel.Size = New System.Drawing.Size(86, 15)
        Me.FontLabel.TabIndex = 218
        Me.FontLabel.Text = "Print Item Font"
        Me.FontLabel.Visible = False
        '
        'FontCombo
        '
        Me.FontCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FontCombo.FormattingEnabled = True
        Me.FontCombo.Items.AddRange(New Object() {"Version 2", "Version 1"})
        Me.FontCombo.Location = New System.Drawing.Point(235, 316)
        Me.FontCombo.Name = "cmbfont"
        Me.FontCombo.Size = New System.Drawing.Size(121, 23)
        Me.FontCombo.TabIndex = 219
        Me.FontCombo.Visible = False
        '
        'FieldMappingTab
        '
        Me.FieldMappingTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FieldMappingTab.Controls.Add(Me.TermsTagSaveButton)
        Me.FieldMappingTab.Controls.Add(Me.DeliveryTermsBox)
        Me.FieldMappingTab.Controls.Add(Me.DeliveryTermsLabel)
        Me.FieldMappingTab.Controls.Add(Me.SalePriceGroup)
        Me.FieldMappingTab.Controls.Add(Me.FieldSaveGroup)
        Me.FieldMappingTab.Location = New System.Drawing.Point(4, 24)
        Me.FieldMappingTab.Name = "TabPage3"
        Me.FieldMappingTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FieldMappingTab.Size = New System.Drawing.Size(566, 365)
        Me.FieldMappingTab.TabIndex = 2
        Me.FieldMappingTab.Text = "Field Mapping"
        '
        'TermsTagSaveButton
        '
        Me.TermsTagSaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TermsTagSaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TermsTagSaveButton.FlatAppearance.BorderSize = 0
        Me.TermsTagSaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TermsTagSaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TermsTagSaveButton.ForeColor = System.Drawing.Color.White
        Me.TermsTagSaveButton.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TermsTagSaveButton.Location = New System.Drawing.Point(136, 256)
        Me.TermsTagSaveButton.Name = "btnsavetermstag"
        Me.TermsTagSaveButton.Size = New System.Drawing.Size(43, 25)
        Me.TermsTagSaveButton.TabIndex = 206
        Me.TermsTagSaveButton.Text = "Set"
        Me.TermsTagSaveButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TermsTagSaveButton.UseVisualStyleBackColor = False
        '
        'DeliveryTermsBox
        '
        Me.DeliveryTermsBox.BackColor = System.Drawing.SystemColors.Window
        Me.DeliveryTermsBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DeliveryTermsBox.Location = New System.Drawing.Point(9, 256)
        Me.DeliveryTermsBox.MaxLength = 25
        Me.DeliveryTermsBox.Name = "txtdeliveryterms"
        Me.DeliveryTermsBox.Size = New System.Drawing.Size(121, 25)
        Me.DeliveryTermsBox.TabIndex = 205
        '
        'DeliveryTermsLabel
        '
        Me.DeliveryTermsLabel.AutoSize = True
        Me.DeliveryTermsLabel.Location = New System.Drawing.Point(6, 238)
        Me.DeliveryTermsLabel.Name = "Label6"
        Me.DeliveryTermsLabel.Size = New System.Drawing.Size(104, 15)
        Me.DeliveryTermsLabel.TabIndex = 204
        Me.DeliveryTermsLabel.Text = "Delivery Terms Tag"
        '
        'SalePriceGroup
        '
        Me.SalePriceGroup.Controls.Add(Me.SalePrice3Box)
        Me.SalePriceGroup.Controls.Add(Me.SalePrice2Box)
        Me.SalePriceGroup.Controls.Add(Me.SalePrice2Label)
        Me.SalePriceGroup.Controls.Add(Me.SalePrice3Label)
        Me.SalePriceGroup.Controls.Add(Me.GeneralPriceBox)
        Me.SalePriceGroup.Controls.Add(Me.GeneralPriceLabel)
        Me.SalePriceGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SalePriceGroup.Location = New System.Drawing.Point(7, 6)
        Me.SalePriceGroup.Name = "GroupBox4"
        Me.SalePriceGroup.Size = New System.Drawing.Size(552, 128)
        Me.SalePriceGroup.TabIndex = 202
        Me.SalePriceGroup.TabStop = False
        Me.SalePriceGroup.Text = "Sale price fields"
        '
        'SalePrice3Box
        '
        Me.SalePrice3Box.BackColor = System.Drawing.SystemColors.Window
        Me.SalePrice3Box.Location = New System.Drawing.Point(405, 87)
        Me.SalePrice3Box.MaxLength = 12
        Me.SalePrice3Box.Name = "txtmapsaleprice3"
        Me.SalePrice3Box.Size = New System.Drawing.Size(121, 23)
        Me.SalePrice3Box.TabIndex = 212
        '
        'SalePrice2Box
        '
        Me.SalePrice2Box.BackColor = System.Drawing.SystemColors.Window
        Me.SalePrice2Box.Location = New System.Drawing.Point(405, 58)
        Me.SalePrice2Box.MaxLength = 12
        Me.SalePrice2Box.Name = "txtmapsaleprice2"
        Me.SalePrice2Box.Size = New System.Drawing.Size(121, 23)
        Me.SalePrice2Box.TabIndex = 211
        '
        'SalePrice2Label
        '
        Me.SalePrice2Label.AutoSize = True
        Me.SalePrice2Label.Location = New System.Drawing.Point(36, 61)
        Me.SalePrice2Label.Name = "Label10"
        Me.SalePrice2Label.Size = New System.Drawing.Size(66, 15)
        Me.SalePrice2Label.TabIndex = 210
        Me.SalePrice2Label.Text = "Sale Price 2"
        '
        'SalePrice3Label
        '
        Me.SalePrice3Label.AutoSize = True
        Me.SalePrice3Label.Location = New System.Drawing.Point(36, 90)
        Me.SalePrice3Label.Name = "Label12"
        Me.SalePrice3Label.Size = New System.Drawing.Size(66, 15)
        Me.SalePrice3Label.TabIndex = 205
        Me.SalePrice3Label.Text = "Sale Price 3"
        '
        'GeneralPriceBox
        '
        Me.GeneralPriceBox.BackColor = System.Drawing.SystemColors.Window
        Me.GeneralPriceBox.Location = New System.Drawing.Point(405, 29)
        Me.GeneralPriceBox.MaxLength = 12
        Me.GeneralPriceBox.Name = "txtmapgeneral"
        Me.GeneralPriceBox.Size = New System.Drawing.Size(121, 23)
        Me.GeneralPriceBox.TabIndex = 202
        '
        'GeneralPriceLabel
        '
        Me.GeneralPriceLabel.AutoSize = True
        Me.GeneralPriceLabel.Location = New System.Drawing.Point(36, 32)
        Me.GeneralPriceLabel.Name = "Label13"
        Me.GeneralPriceLabel.Size = New System.Drawing.Size(47, 15)
        Me.GeneralPriceLabel.TabIndex = 201
        Me.GeneralPriceLabel.Text = "General"
        '
        'FieldSaveGroup
        '
        Me.FieldSaveGroup.Controls.Add(Me.FieldMapSaveButton)
        Me.FieldSaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FieldSaveGroup.Location = New System.Drawing.Point(466, 140)
        Me.FieldSaveGroup.Name = "GroupBox5"
        Me.FieldSaveGroup.Size = New System.Drawing.Size(93, 60)
        Me.FieldSaveGroup.TabIndex = 203
        Me.FieldSaveGroup.TabStop = False
        '
        'FieldMapSaveButton
        '
        Me.FieldMapSaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FieldMapSaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FieldMapSaveButton.FlatAppearance.BorderSize = 0
        Me.FieldMapSaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FieldMapSaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FieldMapSaveButton.ForeColor = System.Drawing.Color.White
        Me.FieldMapSaveButton.Image = ImageResources.IconSave24
        Me.FieldMapSaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FieldMapSaveButton.Location = New System.Drawing.Point(6, 16)
        Me.FieldMapSaveButton.Name = "btnsavefieldmap"
        Me.FieldMapSaveButton.Size = New System.Drawing.Size(80, 35)
        Me.FieldMapSaveButton.TabIndex = 11
        Me.FieldMapSaveButton.Text = "Save"
        Me.FieldMapSaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.FieldMapSaveButton.UseVisualStyleBackColor = False
        '
        'RestroTab
        '
        Me.RestroTab.Controls.Add(Me.RestroSaveGroup)
        Me.RestroTab.Controls.Add(Me.RestroOptionsGroup)
        Me.RestroTab.Location = New System.Drawing.Point(4, 24)
        Me.RestroTab.Name = "TabPage2"
        Me.RestroTab.Size = New System.Drawing.Size(566, 365)
        Me.RestroTab.TabIndex = 3
        Me.RestroTab.Text = "Restro"
        Me.RestroTab.UseVisualStyleBackColor = True
        '
        'RestroSaveGroup
        '
        Me.RestroSaveGroup.Controls.Add(Me.RestroSaveButton)
        Me.RestroSaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RestroSaveGroup.Location = New System.Drawing.Point(464, 107)
        Me.RestroSaveGroup.Name = "GroupBox2"
        Me.RestroSaveGroup.Size = New System.Drawing.Size(93, 60)
        Me.RestroSaveGroup.TabIndex = 202
        Me.RestroSaveGroup.TabStop = False
        '
        'RestroSaveButton
        '
        Me.RestroSaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.RestroSaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RestroSaveButton.FlatAppearance.BorderSize = 0
        Me.RestroSaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RestroSaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RestroSaveButton.ForeColor = System.Drawing.Color.White
        Me.RestroSaveButton.Image = ImageResources.IconSave24
        Me.RestroSaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RestroSaveButton.Location = New System.Drawing.Point(6, 16)
        Me.RestroSaveButton.Name = "btnrestrosave"
        Me.RestroSaveButton.Size = New System.Drawing.Size(80, 35)
        Me.RestroSaveButton.TabIndex = 11
        Me.RestroSaveButton.Text = "Save"
        Me.RestroSaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RestroSaveButton.UseVisualStyleBackColor = False
        '
        'RestroOptionsGroup
        '
        Me.RestroOptionsGroup.Controls.Add(Me.TransactionTypeCombo)
        Me.RestroOptionsGroup.Controls.Add(Me.TransactionTypeLabel)
        Me.RestroOptionsGroup.Controls.Add(Me.OptionalTypeCheck)
        Me.RestroOptionsGroup.Controls.Add(Me.LockTypeLabel)
        Me.RestroOptionsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RestroOptionsGroup.Location = New System.Drawing.Point(5, 4)
        Me.RestroOptionsGroup.Name = "GroupBox1"
        Me.RestroOptionsGroup.Size = New System.Drawing.Size(552, 97)
        Me.RestroOptionsGroup.TabIndex = 201
        Me.RestroOptionsGroup.TabStop = False
        Me.RestroOptionsGroup.Text = "Advanced options"
        '
        'TransactionTypeCombo
        '
        Me.TransactionTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TransactionTypeCombo.FormattingEnabled = True
        Me.TransactionTypeCombo.Items.AddRange(New Object() {"Dine-in", "Take Away"})
        Me.TransactionTypeCombo.Location = New System.Drawing.Point(405, 58)
        Me.TransactionTypeCombo.Name = "cmbrestrotrantype"
        Me.TransactionTypeCombo.Size = New System.Drawing.Size(121, 23)
        Me.TransactionTypeCombo.TabIndex = 201
        '
        'TransactionTypeLabel
        '
        Me.TransactionTypeLabel.AutoSize = True
        Me.TransactionTypeLabel.Location = New System.Drawing.Point(36, 61)
        Me.TransactionTypeLabel.Name = "Label9"
        Me.TransactionTypeLabel.Size = New System.Drawing.Size(135, 15)
        Me.TransactionTypeLabel.TabIndex = 210
        Me.TransactionTypeLabel.Text = "Default Transaction Type"
        '
        'OptionalTypeCheck
        '
        Me.OptionalTypeCheck.AutoSize = True
        Me.OptionalTypeCheck.Location = New System.Drawing.Point(405, 33)
        Me.OptionalTypeCheck.Name = "chkestrotrantypeoptional"
        Me.OptionalTypeCheck.Size = New System.Drawing.Size(15, 14)
        Me.OptionalTypeCheck.TabIndex = 200
        Me.OptionalTypeCheck.UseVisualStyleBackColor = True
        '
        'LockTypeLabel
        '
        Me.LockTypeLabel.AutoSize = True
        Me.LockTypeLabel.Location = New System.Drawing.Point(36, 32)
        Me.LockTypeLabel.Name = "Label15"
        Me.LockTypeLabel.Size = New System.Drawing.Size(122, 15)
        Me.LockTypeLabel.TabIndex = 201
        Me.LockTypeLabel.Text = "Lock Transaction Type"
        '
        'SyncTab
        '
        Me.SyncTab.Controls.Add(Me.ClearWebStoreButton)
        Me.SyncTab.Controls.Add(Me.WeightSyncButton)
        Me.SyncTab.Location = New System.Drawing.Point(4, 24)
        Me.SyncTab.Name = "TabPage4"
        Me.SyncTab.Size = New System.Drawing.Size(566, 365)
        Me.SyncTab.TabIndex = 4
        Me.SyncTab.Text = "Sync"
        Me.SyncTab.UseVisualStyleBackColor = True
        '
        'ClearWebStoreButton
        '
        Me.ClearWebStoreButton.Location = New System.Drawing.Point(35, 67)
        Me.ClearWebStoreButton.Name = "Button1"
        Me.ClearWebStoreButton.Size = New System.Drawing.Size(177, 23)
        Me.ClearWebStoreButton.TabIndex = 1
        Me.ClearWebStoreButton.Text = "Clear Web Store Data"
        Me.ClearWebStoreButton.UseVisualStyleBackColor = True
        '
        'WeightSyncButton
        '
        Me.WeightSyncButton.Location = New System.Drawing.Point(13, 12)
        Me.WeightSyncButton.Name = "btnsyncweight"
        Me.WeightSyncButton.Size = New System.Drawing.Size(183, 35)
        Me.WeightSyncButton.TabIndex = 0
        Me.WeightSyncButton.Text = "Weight Machine (Label Based)"
        Me.WeightSyncButton.UseVisualStyleBackColor = True
        '
        'MiscConfigurationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(596, 418)
        Me.Controls.Add(Me.ConfigTabs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdeveloperoptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Misc. Configuration"
        Me.AdvancedPrintGroup.ResumeLayout(False)
        Me.AdvancedPrintGroup.PerformLayout()
        Me.PrintSaveGroup.ResumeLayout(False)
        Me.ConfigTabs.ResumeLayout(False)
        Me.PrintingTab.ResumeLayout(False)
        Me.PrintingTab.PerformLayout()
        Me.FieldMappingTab.ResumeLayout(False)
        Me.FieldMappingTab.PerformLayout()
        Me.SalePriceGroup.ResumeLayout(False)
        Me.SalePriceGroup.PerformLayout()
        Me.FieldSaveGroup.ResumeLayout(False)
        Me.RestroTab.ResumeLayout(False)
        Me.RestroSaveGroup.ResumeLayout(False)
        Me.RestroOptionsGroup.ResumeLayout(False)
        Me.RestroOptionsGroup.PerformLayout()
        Me.SyncTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents AdvancedPrintGroup As System.Windows.Forms.GroupBox
    Friend WithEvents InvoiceParamsLabel As System.Windows.Forms.Label
    Friend WithEvents InvoiceHeightBox As System.Windows.Forms.TextBox
    Friend WithEvents InvoiceWidthBox As System.Windows.Forms.TextBox
    Friend WithEvents PosParamsLabel As System.Windows.Forms.Label
    Friend WithEvents PosHeightBox As System.Windows.Forms.TextBox
    Friend WithEvents PosWidthBox As System.Windows.Forms.TextBox
    Friend WithEvents BrandingCheck As System.Windows.Forms.CheckBox
    Friend WithEvents BrandingLabel As System.Windows.Forms.Label
    Friend WithEvents PrintSaveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PrintSaveButton As System.Windows.Forms.Button
    Friend WithEvents PrintingEngineLabel As System.Windows.Forms.Label
    Friend WithEvents ScaleFactorLabel As System.Windows.Forms.Label
    Friend WithEvents PrintVersionCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ScaleFactorBox As System.Windows.Forms.TextBox
    Friend WithEvents ConfigTabs As System.Windows.Forms.TabControl
    Friend WithEvents PrintingTab As System.Windows.Forms.TabPage
    Friend WithEvents InvoiceCountLabel As System.Windows.Forms.Label
    Friend WithEvents ClientInvoiceCountBox As System.Windows.Forms.TextBox
    Friend WithEvents CounterInvoiceCountBox As System.Windows.Forms.TextBox
    Friend WithEvents PosInvoicePrintCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PosInvoiceLabel As System.Windows.Forms.Label
    Friend WithEvents FieldMappingTab As System.Windows.Forms.TabPage
    Friend WithEvents SalePriceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SalePrice2Label As System.Windows.Forms.Label
    Friend WithEvents SalePrice3Label As System.Windows.Forms.Label
    Friend WithEvents GeneralPriceBox As System.Windows.Forms.TextBox
    Friend WithEvents GeneralPriceLabel As System.Windows.Forms.Label
    Friend WithEvents FieldSaveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FieldMapSaveButton As System.Windows.Forms.Button
    Friend WithEvents SalePrice3Box As System.Windows.Forms.TextBox
    Friend WithEvents SalePrice2Box As System.Windows.Forms.TextBox
    Friend WithEvents ScaleModeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FontCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FontLabel As System.Windows.Forms.Label
    Friend WithEvents RestroTab As System.Windows.Forms.TabPage
    Friend WithEvents RestroOptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TransactionTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TransactionTypeLabel As System.Windows.Forms.Label
    Friend WithEvents OptionalTypeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LockTypeLabel As System.Windows.Forms.Label
    Friend WithEvents RestroSaveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RestroSaveButton As System.Windows.Forms.Button
    Friend WithEvents SyncTab As System.Windows.Forms.TabPage
    Friend WithEvents WeightSyncButton As System.Windows.Forms.Button
    Friend WithEvents ClearWebStoreButton As System.Windows.Forms.Button
    Friend WithEvents DeliveryTermsLabel As System.Windows.Forms.Label
    Friend WithEvents DeliveryTermsBox As System.Windows.Forms.TextBox
    Friend WithEvents TermsTagSaveButton As System.Windows.Forms.Button
End Class
