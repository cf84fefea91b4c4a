' Sets up the product entry form for adding or editing a product, adapting its controls to the
' business type and to settings read from DashboardForm and Defaults, then loading the chosen
' product from a SQL Server Compact database. The Load handler fills the group, brand, unit and
' location or kitchen lists first, so that ShowData can then select the stored values by text or
' by value. Dashboard fields that pass in the selected product and the caller are cleared once
' they are read. After loading, FillExistingItems takes a trimmed snapshot of the editable fields,
' and FillChangedItems can rebuild it later in the same field order so the two can be compared.
' KeyPress handlers restrict the numeric boxes to digits and a limited number of decimal places.
Imports System.Data.SqlServerCe
Imports System.Text
Imports BarcodeLib

Partial Public Class ProductEntryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls that the Load handler shows, hides or moves depending on the business type and the
    ''' Defaults flags.
    ''' </summary>
    Friend WithEvents TaxModeLabel As Label
    Friend WithEvents KotPrintCheckBox As CheckBox
    Friend WithEvents MultiUnitLabel As Label
    Friend WithEvents WarrantyTextBox As TextBox
    Friend WithEvents WarrantyLabel As Label
    Friend WithEvents WarrantyTypeCombo As ComboBox

    ''' <summary>
    ''' Runs once when the form opens. Layout stays suspended for the whole handler, so the many
    ''' visibility, size and location changes are applied in one pass at ResumeLayout. Lookup lists
    ''' are filled before ShowData so that assigning stored text or a SelectedValue can find the
    ''' matching list items. FillExistingItems runs last, so its snapshot holds the loaded values
    ''' rather than blanks.
    ''' </summary>
    Private Sub ProductEntry_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The window takes the icon associated with the running executable.
        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        Me.SuspendLayout()

        SetControlLabels()

        ' For a restaurant, the location combo becomes a kitchen picker, barcode entry is disabled
        ' and the other business options are hidden, and the KOT print and internal check boxes
        ' move up into the freed space.
        If My.Forms.DashboardForm.BusinessType = "Restaurant" Then

            LblBarcode.Visible = False
            TxtBarcode.Visible = False

            CmbProductType.Items.Clear()
            CmbProductType.Items.Add("General")
            CmbProductType.Items.Add("Prepared Item")

            ' DropDownList limits the combo to kitchens from the list, which is why the LostFocus
            ' handler that saves a typed location is detached below.
            CmbLocation.DropDownStyle = ComboBoxStyle.DropDownList
            Label43.Text = "Kitchen"

            FillKitchen()

            RemoveHandler CmbLocation.LostFocus, AddressOf SaveNewLocation

            ChkOneClick.Visible = False

            PrintDescCheck.Visible = False

            ChkPrintExpiry.Visible = False

            ChkTracking.Visible = False

            PrintSerialCheck.Visible = False

            KotPrintCheckBox.Visible = True
            KotPrintCheckBox.Location = New Point(25, 23)

            ChkInternal.Location = New Point(25, 48)

            LblBarcode.Text = "Barcode"

            TxtBarcode.Enabled = False

        Else

            KotPrintCheckBox.Visible = False

            ' Other business types keep a free-text location combo filled from the location table.
            FillLocationRack()

            ' The serial field's caption and its print option follow Defaults.SerialLabel; any
            ' value other than the three listed falls back to serial number wording.
            Select Case Defaults.SerialLabel

                Case "Part No"
                    PrintSerialCheck.Text = "Print Part No"

                    LblBarcode.Text = "Part No."

                Case "Barcode"

                    PrintSerialCheck.Text = "Print Barcode"

                    LblBarcode.Text = "Barcode"

                Case "Batch No"
                    PrintSerialCheck.Text = "Print Batch No"

                    LblBarcode.Text = "Batch No."

                Case Else
                    PrintSerialCheck.Text = "Print Serial No"
                    LblBarcode.Text = "Serial No."

            End Select

            ' With price categories on, the sale price box narrows to 186 to make room for
            ' ImageCatalog, and the tax mode label moves beside it.
            If My.Forms.DashboardForm.UsePriceCategory = True Then

                SalePriceBox.Width = 186

                ImageCatalog.Visible = True

                TaxModeLabel.Location = New Point(290, 65)

            End If

            ' When Defaults.ShowUnitColumn is set, ChkPrintExpiry is shown at 155 and ChkInternal
            ' shifts right to 290 so the two don't overlap.
            If Defaults.ShowUnitColumn = True Then

                Me.ChkPrintExpiry.Location = New Point(155, 48)

                Me.ChkPrintExpiry.Visible = True
                Me.ChkInternal.Location = New Point(290, 48)

            End If

        End If

        ' The label only reports whether the sale price is taken as excluding or including tax; no
        ' value is changed here.
        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
            TaxModeLabel.Text = "Exlcuding Tax"
        Else
            TaxModeLabel.Text = "Including Tax"
        End If

        ' The cess box is editable and reachable with Tab only when GST cess is enabled; otherwise
        ' it stays disabled and is skipped in tab order.
        If My.Forms.DashboardForm.GstCessEnabled = True Then
            TxtCess.Enabled = True
            TxtCess.TabStop = True
        Else
            TxtCess.Enabled = False
            TxtCess.TabStop = False
        End If

        ' These lists are bound before any text is assigned, because each Fill method resets its
        ' combo text to empty.
        FillGroupInfo()
        FillBrand()
        FillUnit()

        ' The default unit is applied before ShowData, so when a product is edited its stored UoM
        ' overwrites this default.
        If My.Forms.DashboardForm.DefaultUnit <> String.Empty Then
            Cmbuom.Text = My.Forms.DashboardForm.DefaultUnit
        End If

        If Defaults.ShowLogo = True Then
            MultiUnitLabel.Visible = True
        Else
            MultiUnitLabel.Visible = False
        End If

        ' The warranty controls appear only under Defaults.ShowQrCode. Index 2 makes the third
        ' warranty type item the starting choice, and the product type combo narrows to 80 to fit
        ' them.
        If Defaults.ShowQrCode = True Then
            WarrantyLabel.Visible = True
            WarrantyTextBox.Visible = True
            WarrantyTypeCombo.Visible = True
            CmbProductType.Width = 80
            WarrantyTypeCombo.SelectedIndex = 2
        End If

        Me.Text = "Add New Product"

        ' Product type starts at the first item; ShowData may replace it with the stored type when
        ' editing.
        CmbProductType.SelectedIndex = 0

        ' A non-empty SelectedId on the dashboard means edit mode. The id and the caller are
        ' copied into this form and then cleared on the dashboard, so opening the form again
        ' without a new selection starts in add mode.
        If My.Forms.DashboardForm.SelectedId <> String.Empty Then

            ProductId = My.Forms.DashboardForm.SelectedId

            CurrentScreen = My.Forms.DashboardForm.CallerForm

            My.Forms.DashboardForm.SelectedId = String.Empty

            My.Forms.DashboardForm.CallerForm = String.Empty

            ' ShowData runs only in edit mode, after every lookup list has been bound.
            ShowData(ProductId)

            'Modify button

            SaveButton.Text = "Update"

            ' The image capture control shows only when editing and the dashboard allows item
            ' images; the print name box narrows to 216 to fit it.
            If My.Forms.DashboardForm.ShowItemImage = True Then

                PrintNameBox.Width = 216

                ImageCapture.Visible = True

            Else
                ImageCapture.Visible = False
            End If

        Else

            ' Add mode: GroupBox9 is hidden because there is no stored product yet.
            GroupBox9.Visible = False

            ' When the dashboard hands over a document of type Product, its number becomes the new
            ' product's name and is also kept in _pendingProductName. The hand-over fields are
            ' then emptied so they are used only once, and IsClosing is set True in this case.
            If My.Forms.DashboardForm.DocumentType = "Product" Then
                ProductNameBox.Text = My.Forms.DashboardForm.DocumentNumber
                _pendingProductName = My.Forms.DashboardForm.DocumentNumber

                My.Forms.DashboardForm.DocumentType = ""
                My.Forms.DashboardForm.DocumentNumber = ""

                IsClosing = True

            End If

            ' In add mode only the Item Search caller is remembered; any other caller value is
            ' left on the dashboard untouched.
            If My.Forms.DashboardForm.CallerForm = "Item Search" Then
                CurrentScreen = My.Forms.DashboardForm.CallerForm

                My.Forms.DashboardForm.CallerForm = String.Empty

            End If

        End If

        ' The snapshot is taken after all loading, so it reflects the values as first shown,
        ' including those set by ShowData.
        FillExistingItems()

        ' When ZPL barcodes are enabled, only the button caption changes here.
        If My.Forms.DashboardForm.UseZplBarcode = True Then

            BtnGenerateBarcode.Text = "Barcode (ZPL)"

        End If

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Encodes the fixed text 12345 as a Code 39 barcode image of 460 by 100 pixels, without the
    ''' human-readable label, and shows it in PictureBox2, which is finally sized to match the
    ''' encoded image. Any exception raised while encoding or sizing is caught and ignored.
    ''' </summary>
    Private Sub pBarcodeDisplay()

        Dim w As Integer = Convert.ToInt32(460)
        Dim h As Integer = Convert.ToInt32(100)
        Dim ty As BarcodeLib.TYPE = BarcodeLib.TYPE.CODE39

        Try

            If (ty <> BarcodeLib.TYPE.UNSPECIFIED) Then

                _barcodeGenerator.IncludeLabel = False

                Me.PictureBox2.Image = _barcodeGenerator.Encode(ty, "12345", System.Drawing.Color.Black, System.Drawing.Color.White, w, h)

                Me.PictureBox2.Width = Me.BtnBarcodeClose.Image.Width
                Me.PictureBox2.Height = Me.BtnBarcodeClose.Image.Height

            End If

            Me.PictureBox2.Width = Me.PictureBox2.Image.Width
            Me.PictureBox2.Height = Me.PictureBox2.Image.Height

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds OriginalData by appending the trimmed text of seventeen editable fields with no
    ''' separator, after clearing it so repeated calls don't pile up. FillChangedItems appends the
    ''' same fields in the same order to CurrentData, so equal field values give equal strings.
    ''' Adding or reordering a field here needs the same change there. The SGST and IGST rates, the
    ''' location, the product type and the check boxes are not part of the snapshot.
    ''' </summary>
    Private Sub FillExistingItems()

        OriginalData.Clear()

        OriginalData.Append(Trim(GroupComboBox.Text))
        OriginalData.Append(Trim(BrandComboBox.Text))

        OriginalData.Append(Trim(ProductNameBox.Text))
        OriginalData.Append(Trim(PrintNameBox.Text))
        OriginalData.Append(Trim(Cmbuom.Text))
        OriginalData.Append(Trim(OpeningStockBox.Text))
        OriginalData.Append(Trim(TxtOpStockVal.Text))
        OriginalData.Append(Trim(SaleDiscountBox.Text))
        OriginalData.Append(Trim(ReorderLevelBox.Text))
        OriginalData.Append(Trim(HsnBox.Text))
        OriginalData.Append(Trim(CgstRateBox.Text))
        OriginalData.Append(Trim(PurchasePriceBox.Text))
        OriginalData.Append(Trim(SalePriceBox.Text))
        OriginalData.Append(Trim(MinSalePriceBox.Text))
        OriginalData.Append(Trim(MrpBox.Text))
        OriginalData.Append(Trim(DescriptionBox.Text))
        OriginalData.Append(Trim(TxtCess.Text))

    End Sub

    ''' <summary>
    ''' Rebuilds CurrentData from the current field values, cleared first. Its field order must stay
    ''' identical to FillExistingItems for the two strings to be comparable.
    ''' </summary>
    Private Sub FillChangedItems()

        CurrentData.Clear()

        CurrentData.Append(Trim(GroupComboBox.Text))
        CurrentData.Append(Trim(BrandComboBox.Text))

        CurrentData.Append(Trim(ProductNameBox.Text))
        CurrentData.Append(Trim(PrintNameBox.Text))
        CurrentData.Append(Trim(Cmbuom.Text))
        CurrentData.Append(Trim(OpeningStockBox.Text))
        CurrentData.Append(Trim(TxtOpStockVal.Text))
        CurrentData.Append(Trim(SaleDiscountBox.Text))
        CurrentData.Append(Trim(ReorderLevelBox.Text))
        CurrentData.Append(Trim(HsnBox.Text))
        CurrentData.Append(Trim(CgstRateBox.Text))
        CurrentData.Append(Trim(PurchasePriceBox.Text))
        CurrentData.Append(Trim(SalePriceBox.Text))
        CurrentData.Append(Trim(MinSalePriceBox.Text))
        CurrentData.Append(Trim(MrpBox.Text))
        CurrentData.Append(Trim(DescriptionBox.Text))
        CurrentData.Append(Trim(TxtCess.Text))

    End Sub

    ''' <summary>
    ''' Each of these five labels receives Defaults.CurrencySymbol. This runs once during Load,
    ''' before either business-type branch.
    ''' </summary>
    Private Sub SetControlLabels()

        SalePercentSign.Text = Defaults.CurrencySymbol
        SgstPercentSign.Text = Defaults.CurrencySymbol
        GstPercentSign.Text = Defaults.CurrencySymbol
        CgstPercentSign.Text = Defaults.CurrencySymbol
        IgstPercentSign.Text = Defaults.CurrencySymbol

    End Sub

    ''' <summary>
    ''' Loads one non-deleted product by id into the form. The inner joins to GroupMaster and
    ''' BrandMaster mean that a product whose group or brand row is missing returns no row, and the
    ''' controls keep the state Load gave them. Each column is copied only when it is not DBNull;
    ''' the GST and cess boxes fall back to 0 and the check boxes to unchecked. The connection is
    ''' opened and closed inside this method, so it must be closed on entry.
    ''' </summary>
    Private Sub ShowData(ByVal ProdId As String)

        _connection.Open()

        Dim str As String
        str = "Select " & _
                      "G.GroupName, B.BrandName, P.ProductCode, P.ProductName, P.PrintName, " & _
                      "P.UoM, P.OpeningStock, P.OpStockValue, P.PurchasePrice, P.SalePrice, P.SalePrice2, P.SalePrice3, P.MinSalePrice, P.MRP, " & _
                      "P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.CessRate, P.SaleDiscount, P.ReorderingLevel, P.Id, " & _
                      "P.Type, P.Description, P.PrintDesc, P.PrintSerial, P.InternalProduct, P.SerialTracking, P.QuickSale, P.ProductType, " & _
                      "P.PrintExpiry, P.LocationRack, P.KitchenId, P.KoTPrint, P.Warranty, P.WarrantyType, P.SecondUnit, P.ConvFactor, P.SecondUoMPriceType, " & _
                      "P.SecondUoMPriceValue, P.SecondUnitMRP, P.SecondUnitMinSalePrice, P.DefSalesUnit from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id INNER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and P.Id = @Id"
        ' The id is passed as a parameter rather than joined into the SQL text.
        Dim comm As New SqlCeCommand(str, _connection)
        comm.Parameters.AddWithValue("Id", ProdId)

        Dim reader As SqlCeDataReader
        reader = comm.ExecuteReader

        If reader.Read Then

            ' GroupChanged is detached while the stored group text is assigned, so the
            ' programmatic selection doesn't run the group change logic. It is reattached straight
            ' after.
            If reader("GroupName") IsNot DBNull.Value Then
                RemoveHandler GroupComboBox.SelectedIndexChanged, AddressOf GroupChanged
                GroupComboBox.Text = reader("GroupName").ToString
                AddHandler GroupComboBox.SelectedIndexChanged, AddressOf GroupChanged
            End If

            If reader("BrandName") IsNot DBNull.Value Then
                BrandComboBox.Text = reader("BrandName").ToString
            End If

            ' Setting ProductNameBox raises TextChanged, which copies the name into PrintNameBox;
            ' the stored PrintName assigned further down then overwrites that copy. The window
            ' title also takes the product name.
            If reader("ProductName") IsNot DBNull.Value Then
                ProductNameBox.Text = reader("ProductName").ToString
                _loadedProductName = reader("ProductName").ToString
                Me.Text = _loadedProductName + " - Product Details"
            End If

            If reader("ProductCode") IsNot DBNull.Value Then
                TxtProductCode.Text = reader("ProductCode").ToString
            End If

            ' The stored type is selected only if it exactly matches an item in the list, and the
            ' list differs for restaurants; otherwise the first item is used.
            If reader("ProductType") IsNot DBNull.Value Then
                If CmbProductType.FindStringExact(reader("ProductType").ToString) >= 0 Then
                    CmbProductType.SelectedItem = reader("ProductType").ToString
                Else
                    CmbProductType.SelectedIndex = 0
                End If
            Else
                CmbProductType.SelectedIndex = 0
            End If

            ' Restaurants store a kitchen id, which is matched against the combo's Id value
            ' member, plus a KOT print flag. Other business types store the location as text.
            If My.Forms.DashboardForm.BusinessType = "Restaurant" Then
                If reader("KitchenId") IsNot DBNull.Value Then
                    CmbLocation.SelectedValue = reader("KitchenId").ToString
                End If
                If reader("KoTPrint") IsNot DBNull.Value Then
                    If CBool(reader("KoTPrint")) = True Then
                        KotPrintCheckBox.Checked = True
                    Else
                        KotPrintCheckBox.Checked = False
                    End If
                Else
                    KotPrintCheckBox.Checked = False
                End If
            Else
                If reader("LocationRack") IsNot DBNull.Value Then
                    CmbLocation.Text = reader("LocationRack").ToString
                End If
            End If

            If reader("PrintName") IsNot DBNull.Value Then
                PrintNameBox.Text = reader("PrintName").ToString
            End If

            If reader("UoM") IsNot DBNull.Value Then
                Cmbuom.Text = reader("UoM").ToString
            End If

            ' Opening stock and its value go through Val, so non-numeric text becomes 0 instead of
            ' raising an error. The price columns below pass the text straight to CDec.
            If reader("OpeningStock") IsNot DBNull.Value Then
                OpeningStockBox.Text = AppUtilities.FormatAmount(CDec(Val(reader("OpeningStock").ToString)))
            End If

            If reader("OpStockValue") IsNot DBNull.Value Then
                TxtOpStockVal.Text = AppUtilities.FormatAmount(CDec(Val(reader("OpStockValue").ToString)))
            End If

            If reader("PurchasePrice") IsNot DBNull.Value Then
                PurchasePriceBox.Text = AppUtilities.FormatAmount(CDec(reader("PurchasePrice").ToString))
            End If

            If reader("SalePrice") IsNot DBNull.Value Then
                SalePriceBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice").ToString))
            End If

            If reader("SalePrice2") IsNot DBNull.Value Then
                SelectedGroupId = AppUtilities.FormatAmount(CDec(reader("SalePrice2").ToString))
            End If

            If reader("SalePrice3") IsNot DBNull.Value Then
                SelectedBrandId = AppUtilities.FormatAmount(CDec(reader("SalePrice3").ToString))
            End If

            If reader("MinSalePrice") IsNot DBNull.Value Then
                MinSalePriceBox.Text = AppUtilities.FormatAmount(CDec(reader("MinSalePrice").ToString))
            End If

            If reader("MRP") IsNot DBNull.Value Then
                MrpBox.Text = AppUtilities.FormatAmount(CDec(reader("MRP").ToString))
            End If

            If reader("HSN") IsNot DBNull.Value Then
                HsnBox.Text = reader("HSN").ToString
            End If

            ' When a tax rate is null its box is set to 0, so each rate box gets an explicit value
            ' on both paths.
            If reader("CGSTRate") IsNot DBNull.Value Then
                CgstRateBox.Text = AppUtilities.FormatAmount(CDec(Val(reader("CGSTRate").ToString)))
            Else
                CgstRateBox.Text = "0"
            End If

            If reader("SGSTRate") IsNot DBNull.Value Then
                SgstRateBox.Text = AppUtilities.FormatAmount(CDec(Val(reader("SGSTRate").ToString)))
            Else
                SgstRateBox.Text = "0"
            End If

            If reader("IGSTRate") IsNot DBNull.Value Then
                IgstRateBox.Text = AppUtilities.FormatAmount(CDec(Val(reader("IGSTRate").ToString)))
            Else
                IgstRateBox.Text = "0"
            End If

            If reader("CessRate") IsNot DBNull.Value Then
                TxtCess.Text = AppUtilities.FormatAmount(CDec(Val(reader("CessRate").ToString)))
            Else
                TxtCess.Text = "0"
            End If

            If reader("SaleDiscount") IsNot DBNull.Value Then
                SaleDiscountBox.Text = AppUtilities.FormatAmount(CDec(reader("SaleDiscount").ToString))
            End If

            ' The reordering level is shown as stored, without amount formatting.
            If reader("ReorderingLevel") IsNot DBNull.Value Then
                ReorderLevelBox.Text = reader("ReorderingLevel").ToString
            End If

            If reader("Description") IsNot DBNull.Value Then
                DescriptionBox.Text = reader("Description").ToString
            End If

            ' The second-unit settings are kept as raw text in private fields; no control shows
            ' them here.
            If reader("SecondUnit") IsNot DBNull.Value Then
                _secondUnit = reader("SecondUnit").ToString
            End If

            If reader("ConvFactor") IsNot DBNull.Value Then
                _conversionFactor = reader("ConvFactor").ToString
            End If

            If reader("SecondUOMPriceType") IsNot DBNull.Value Then
                _secondUnitPriceType = reader("SecondUOMPriceType").ToString
            End If

            If reader("SecondUOMPriceValue") IsNot DBNull.Value Then
                _secondUnitPriceValue = reader("SecondUOMPriceValue").ToString
            End If

            If reader("SecondUnitMRP") IsNot DBNull.Value Then
                _secondUnitMrp = reader("SecondUnitMRP").ToString
            End If

            If reader("SecondUnitMinSalePrice") IsNot DBNull.Value Then
                _secondUnitMinSalePrice = reader("SecondUnitMinSalePrice").ToString
            End If

            If reader("DefSalesUnit") IsNot DBNull.Value Then
                _defaultSaleUnit = reader("DefSalesUnit").ToString
            End If

            ' Warranty is read only when the warranty controls are shown, and the warranty type is
            ' selected by its item text.
            If Defaults.ShowQrCode = True Then
                If reader("Warranty") IsNot DBNull.Value Then
                    WarrantyTextBox.Text = reader("Warranty").ToString
                    WarrantyTypeCombo.SelectedItem = reader("WarrantyType").ToString
                End If
            End If

            ' Each flag is converted with CBool, and a null flag unchecks the box, so every check
            ' box gets an explicit state.
            If reader("PrintDesc") IsNot DBNull.Value Then
                If CBool(reader("PrintDesc")) = True Then
                    PrintDescCheck.Checked = True
                Else
                    PrintDescCheck.Checked = False
                End If
            Else
                PrintDescCheck.Checked = False
            End If

            If reader("PrintSerial") IsNot DBNull.Value Then
                If CBool(reader("PrintSerial")) = True Then
                    PrintSerialCheck.Checked = True
                Else
                    PrintSerialCheck.Checked = False
                End If
            Else
                PrintSerialCheck.Checked = False
            End If

            If reader("PrintExpiry") IsNot DBNull.Value Then
                If CBool(reader("PrintExpiry")) = True Then
                    ChkPrintExpiry.Checked = True
                Else
                    ChkPrintExpiry.Checked = False
                End If
            Else
                ChkPrintExpiry.Checked = False
            End If

            If reader("QuickSale") IsNot DBNull.Value Then
                If CBool(reader("QuickSale")) = True Then
                    ChkOneClick.Checked = True
                Else
                    ChkOneClick.Checked = False
                End If
            Else
                ChkOneClick.Checked = False
            End If

            If reader("InternalProduct") IsNot DBNull.Value Then
                If CBool(reader("InternalProduct")) = True Then
                    ChkInternal.Checked = True
                Else
                    ChkInternal.Checked = False
                End If
            Else
                ChkInternal.Checked = False
            End If

            If reader("SerialTracking") IsNot DBNull.Value Then
                If CBool(reader("SerialTracking")) = True Then
                    ChkTracking.Checked = True
                Else
                    ChkTracking.Checked = False
                End If
            Else
                ChkTracking.Checked = False
            End If

        End If

        ' The product reader is closed before the barcode query reuses the same connection and
        ' reader variable.
        reader.Close()

        'Get Autosaved Barcode from BarcodeAutoSaved table

        str = "Select BarcodeId from BarcodeAutoSaved WHERE ProductId = @ProductId and AccountType = 'PRODUCT MASTER'"
        ' The barcode is looked up separately in BarcodeAutoSaved for this product under the
        ' PRODUCT MASTER account type. Only the first matching row is used, and the text box stays
        ' unchanged when no row exists.
        Dim comm1 As New SqlCeCommand(str, _connection)
        comm1.Parameters.AddWithValue("@ProductId", ProdId)

        reader = comm1.ExecuteReader

        If reader.Read Then
            If reader("BarcodeId") IsNot DBNull.Value Then
                TxtBarcode.Text = reader("BarcodeId").ToString
            End If
        End If

        reader.Close()

        _connection.Close()

        ' After loading, focus moves to the group combo.
        GroupComboBox.Focus()

    End Sub

    ''' <summary>
    ''' Keeps the print name equal to the trimmed product name as it is typed, so a hand-edited
    ''' print name is replaced the next time the product name changes.
    ''' </summary>
    Private Sub ProductNameBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles ProductNameBox.TextChanged
        PrintNameBox.Text = Trim(ProductNameBox.Text)
    End Sub

    ''' <summary>
    ''' Binds the group combo to the group lookup table with GroupName as both value and display,
    ''' then clears its text so no group appears chosen. GroupChanged is detached during binding, so
    ''' the selection changes raised by setting DataSource don't trigger it.
    ''' </summary>
    Private Sub FillGroupInfo()

        GroupComboBox.BeginUpdate()

        RemoveHandler GroupComboBox.SelectedIndexChanged, AddressOf GroupChanged

        GroupComboBox.DataSource = BillingData.LoadLookupTable("group")
        GroupComboBox.ValueMember = "GroupName"
        GroupComboBox.DisplayMember = "GroupName"
        GroupComboBox.Text = ""

        AddHandler GroupComboBox.SelectedIndexChanged, AddressOf GroupChanged

        GroupComboBox.EndUpdate()

    End Sub

    ''' <summary>
    ''' Brands bind with BrandName as both value and display, and the text is cleared; no handler is
    ''' detached here.
    ''' </summary>
    Private Sub FillBrand()

        BrandComboBox.BeginUpdate()

        BrandComboBox.DataSource = BillingData.LoadLookupTable("brand")
        BrandComboBox.ValueMember = "BrandName"
        BrandComboBox.DisplayMember = "BrandName"
        BrandComboBox.Text = ""

        BrandComboBox.EndUpdate()

    End Sub

    ''' <summary>
    ''' Units bind by UnitName. The cleared text is later replaced by the dashboard default unit or
    ''' by the stored UoM.
    ''' </summary>
    Private Sub FillUnit()

        Cmbuom.BeginUpdate()

        Cmbuom.DataSource = BillingData.LoadLookupTable("unit")
        Cmbuom.ValueMember = "UnitName"
        Cmbuom.DisplayMember = "UnitName"
        Cmbuom.Text = ""

        Cmbuom.EndUpdate()

    End Sub

    ''' <summary>
    ''' Kitchens bind with Id as the value and KitchenName for display, so ShowData selects a
    ''' kitchen through SelectedValue. The text is not cleared here because in this mode the combo
    ''' is a DropDownList.
    ''' </summary>
    Private Sub FillKitchen()

        CmbLocation.BeginUpdate()

        CmbLocation.DataSource = BillingData.LoadLookupTable("kitchen")
        CmbLocation.ValueMember = "Id"
        CmbLocation.DisplayMember = "KitchenName"

        CmbLocation.EndUpdate()

    End Sub

    ''' <summary>
    ''' Locations bind with LocationName as both value and display, and the text is cleared so add
    ''' mode starts with no rack.
    ''' </summary>
    Private Sub FillLocationRack()

        CmbLocation.BeginUpdate()

        CmbLocation.DataSource = BillingData.LoadLookupTable("location")
        CmbLocation.ValueMember = "LocationName"
        CmbLocation.DisplayMember = "LocationName"
        CmbLocation.Text = ""

        CmbLocation.EndUpdate()

    End Sub

    ''' <summary>
    ''' Accepts only digits and control keys such as Backspace, so the reorder level can't hold a
    ''' decimal point or a sign.
    ''' </summary>
    Private Sub ReorderLevelBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ReorderLevelBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys and a single decimal point, with at most two decimals. Any
    ''' other key is rejected first. The length test counts from the point to the end: for 12.34 the
    ''' length is 5 and the point sits at index 2, so 5 minus 2 is 3 and a further digit is refused,
    ''' while 12.3 gives 2 and a digit is allowed.
    ''' </summary>
    Private Sub MinSalePriceBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MinSalePriceBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        'simple trick to limit more than one occurence of . in textbox

        If MinSalePriceBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'i.e, setting length to 2 ie after the decimal place

        If MinSalePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso MinSalePriceBox.Text.Length - (MinSalePriceBox.Text.IndexOf(".")) = 3 Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Applies the same rule as MinSalePriceBox: digits, one point and two decimals.
    ''' </summary>
    Private Sub MrpBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MrpBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        'simple trick to limit more than one occurence of . in textbox

        If MrpBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'i.e, setting length to 2 ie after the decimal place

        If MrpBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso MrpBox.Text.Length - (MrpBox.Text.IndexOf(".")) = 3 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Applies the same two-decimal rule to the purchase price.
    ''' </summary>
    Private Sub PurchasePriceBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PurchasePriceBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        'simple trick to limit more than one occurence of . in textbox

        If PurchasePriceBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'i.e, setting length to 2 ie after the decimal place

        If PurchasePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso PurchasePriceBox.Text.Length - (PurchasePriceBox.Text.IndexOf(".")) = 3 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Applies the same two-decimal rule to the sale price.
    ''' </summary>
    Private Sub SalePriceBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SalePriceBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        'simple trick to limit more than one occurence of . in textbox

        If SalePriceBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'i.e, setting length to 2 ie after the decimal place

        If SalePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso SalePriceBox.Text.Length - (SalePriceBox.Text.IndexOf(".")) = 3 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Applies the same two-decimal rule to the sale discount.
    ''' </summary>
    Private Sub SaleDiscountBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SaleDiscountBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        'simple trick to limit more than one occurence of . in textbox

        If SaleDiscountBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'i.e, setting length to 2 ie after the decimal place

        If SaleDiscountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso SaleDiscountBox.Text.Length - (SaleDiscountBox.Text.IndexOf(".")) = 3 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Opening stock allows three decimals because the test uses 4. For 1.234 the length is 5 and
    ''' the point sits at index 1, so 5 minus 1 is 4 and a fourth decimal digit is refused.
    ''' </summary>
    Private Sub OpeningStockBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles OpeningStockBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        'simple trick to limit more than one occurence of . in textbox

        If OpeningStockBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'i.e, setting length to 3 ie after the decimal place

        If OpeningStockBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso OpeningStockBox.Text.Length - (OpeningStockBox.Text.IndexOf(".")) = 4 Then e.Handled = True

    End Sub

    ''' <summary>
    ''' The opening stock value follows the two-decimal rule of the price boxes.
    ''' </summary>
    Private Sub TxtOpStockVal_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtOpStockVal.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        'simple trick to limit more than one occurence of . in textbox

        If TxtOpStockVal.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        'i.e, setting length to 2 ie after the decimal place

        If TxtOpStockVal.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso TxtOpStockVal.Text.Length - (TxtOpStockVal.Text.IndexOf(".")) = 3 Then e.Handled = True

    End Sub

End Class
