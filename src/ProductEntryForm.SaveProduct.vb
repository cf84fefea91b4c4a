' Handles the Save button of the product entry form. It first checks licence mode and user rights,
' then validates required fields, the uniqueness of code and name, the existence of brand and
' group, that opening stock and its value agree, and the HSN code, then asks for confirmation. It
' then writes the product to ProductMaster, its opening-stock row to ItemRegister and its
' auto-saved barcode to BarcodeAutoSaved inside one SqlCe transaction on the form's shared
' _connection, rolling back and closing on a failure. ProductId decides throughout whether a row
' is updated or inserted, and CurrentScreen decides how success is reported and whether the form
' closes.
Imports System.Data.SqlServerCe
Imports BarcodeLib
Imports BarcodeLib.Barcode
Imports System.Text.RegularExpressions

Partial Public Class ProductEntryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each failed check shows a message and leaves with Exit Sub before the connection is opened,
    ''' so nothing is written until every check and confirmation has passed. An empty ProductId
    ''' means a new product; a non-empty one is the Id of the row being edited.
    ''' </summary>
    Private Sub SaveProductClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' New products are refused outright when AccessControl reports both admin mode and
        ' accountant; edits of existing products pass this check.
        If ProductId = String.Empty AndAlso AccessControl.IsAdminMode AndAlso AccessControl.IsAccountant() Then
            MessageBox.Show($"Oops!! It seems that you have exceeded item limit.{Environment.NewLine + Environment.NewLine}You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' When the form was opened from item search, the search form's selected id decides which
        ' right is needed: no selection means adding, so the Add right is required. And evaluates
        ' both sides, so _selectedItemId is read even on other screens.
        If My.Forms.ItemSearchForm._selectedItemId = String.Empty And CurrentScreen = "Item Search" Then
            If Not UserRights.IsAllowed("item_master", "Add") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' A selected item on the search screen means an edit, which needs the Update right
        ' instead.
        If My.Forms.ItemSearchForm._selectedItemId <> String.Empty And CurrentScreen = "Item Search" Then
            If Not UserRights.IsAllowed("item_master", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        TrimInputs()
        ' Any one blank required field takes this branch. The save stops here without an Exit Sub
        ' because the Else branch holds all remaining work. Minimum sale price, MRP, HSN, product
        ' code and the SGST, IGST and cess boxes are optional.
        If Trim(GroupComboBox.Text) = "" Or Trim(BrandComboBox.Text) = "" Or Trim(ProductNameBox.Text) = "" Or Trim(PrintNameBox.Text) = "" Or
            Trim(PurchasePriceBox.Text) = "" Or Trim(SalePriceBox.Text) = "" Or Trim(CgstRateBox.Text) = "" Or Trim(Cmbuom.Text) = "" Then
            ' Each marker is switched on or off independently, so a second attempt hides the
            ' markers of fields that have since been filled.
            If Trim(GroupComboBox.Text) = "" Then
                GroupError.Visible = True
            Else
                GroupError.Visible = False
            End If
            If Trim(BrandComboBox.Text) = "" Then
                BrandError.Visible = True
            Else
                BrandError.Visible = False
            End If
            If Trim(ProductNameBox.Text) = "" Then
                ProductError.Visible = True
            Else
                ProductError.Visible = False
            End If
            If Trim(PrintNameBox.Text) = "" Then
                ErrorPrint.Visible = True
            Else
                ErrorPrint.Visible = False
            End If
            If Trim(Cmbuom.Text) = "" Then
                UoMError.Visible = True
            Else
                UoMError.Visible = False
            End If
            If Trim(PurchasePriceBox.Text) = "" Then
                PurchasePriceError.Visible = True
            Else
                PurchasePriceError.Visible = False
            End If
            If Trim(SalePriceBox.Text) = "" Then
                SalePriceError.Visible = True
            Else
                SalePriceError.Visible = False
            End If
            If Trim(CgstRateBox.Text) = "" Then
                GstError.Visible = True
            Else
                GstError.Visible = False
            End If

            ' The summary box appears only when confirmations are enabled on the dashboard;
            ' otherwise the markers are the only feedback.
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' All required fields are present, so earlier markers are cleared before the checks
            ' below may set some of them again.
            GroupError.Visible = False
            BrandError.Visible = False
            ProductError.Visible = False
            ErrorPrint.Visible = False
            PurchasePriceError.Visible = False
            SalePriceError.Visible = False
            GstError.Visible = False
            ' The product code is optional, and its uniqueness is checked only when one is typed.
            ' Focus goes back to the offending box so the user can correct it directly.
            If Trim(TxtProductCode.Text) <> "" Then
                If ProductCodeExists(Trim(TxtProductCode.Text)) Then
                    MessageBox.Show("Item Code Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ErrorCode.Visible = True
                    TxtProductCode.Focus()
                    Exit Sub
                Else
                    ErrorCode.Visible = False
                End If
            End If

            ' ProductNameExists is called with the name as typed for adds and edits alike; a true
            ' result blocks the save.
            If ProductNameExists(Trim(ProductNameBox.Text)) Then
                MessageBox.Show("Product Name Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ProductError.Visible = True
                ProductNameBox.Focus()
                Exit Sub
            Else
                ProductError.Visible = False
            End If
            ' Brand and group must name existing records, because their ids are looked up from the
            ' typed text and stored in place of the text.
            If Not BrandExists(Trim(BrandComboBox.Text)) Then
                MessageBox.Show("Invalid Brand Name!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                BrandError.Visible = True
                BrandComboBox.Focus()
                Exit Sub
            Else
                BrandError.Visible = False
            End If
            If Not GroupExists(Trim(GroupComboBox.Text)) Then
                MessageBox.Show("Invalid Group Name!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GroupError.Visible = True
                GroupComboBox.Focus()
                Exit Sub
            Else
                GroupError.Visible = False
            End If

            ' Opening stock and its value must be given together. Val reads a leading number and
            ' gives 0 for blank or non-numeric text, so stock "10" with value "" gives 10 and 0
            ' and stops here, while both blank or both "0" pass both checks.
            If Not (Val(Trim(OpeningStockBox.Text)) = 0) And Val(Trim(TxtOpStockVal.Text)) = 0 Then
                ErrorOpStockVal.Visible = True
                TxtOpStockVal.Focus()
                MessageBox.Show("Please enter opening stock value!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                ErrorOpStockVal.Visible = False
            End If
            ' The mirror case: a value such as "500" with the stock left blank or "0" stops here.
            If (Val(Trim(OpeningStockBox.Text)) = 0) And Not (Val(Trim(TxtOpStockVal.Text)) = 0) Then
                ErrorOpStock.Visible = True
                OpeningStockBox.Focus()
                MessageBox.Show("Please enter opening stock!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                ErrorOpStock.Visible = False
            End If
            ' HSN is optional. A non-empty code is looked up in PairTable only when that table has
            ' been filled. An unknown code is not fatal: Yes keeps it, while No returns focus to
            ' the box.
            If Trim(HsnBox.Text) <> "" Then
                If PairTable.IsPopulated Then
                    If Not PairTable.HasKey(Trim(HsnBox.Text)) Then
                        If MessageBox.Show($"Oops!! It seems that entered HSN/SAC code is invalid. Do you want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                            HsnBox.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Rights are checked again from ProductId, which covers screens other than item search
            ' where the earlier checks do not run. The edit confirmation names _loadedProductName,
            ' not the text now in the name box.
            If ProductId <> String.Empty Then
                If Not UserRights.IsAllowed("item_master", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    If My.Forms.DashboardForm.ConfirmActions Then
                        If MessageBox.Show($"Are you sure to update product '{_loadedProductName}'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' Adding needs the Add right, and the confirmation names the product as typed.
                If Not UserRights.IsAllowed("item_master", "Add") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    If My.Forms.DashboardForm.ConfirmActions Then
                        If MessageBox.Show($"Are you sure to add product '{Trim(ProductNameBox.Text)}'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' A trailing dot left while typing is dropped by removing every dot, so "18." becomes
            ' "18". Only a value that ends with a dot is changed, so "2.5" is kept.
            If Trim(CgstRateBox.Text).EndsWith(".") Then CgstRateBox.Text = Trim(CgstRateBox.Text).Replace(".", "")

            Dim pId As String = String.Empty
            ' GetGroupId and GetBrandId turn the validated names into ids; these ids, not the
            ' names, go into the GroupName and Brand columns.
            Dim pGroup As String = GetGroupId(Trim(GroupComboBox.Text))
            Dim pBrand As String = GetBrandId(Trim(BrandComboBox.Text))
            Dim pProductCode As String = Trim(TxtProductCode.Text)
            Dim pProductType As String = CmbProductType.SelectedItem
            Dim pProductName As String = Trim(ProductNameBox.Text)
            Dim pPrintName As String = Trim(PrintNameBox.Text)
            Dim pUoM As String = Trim(Cmbuom.Text)
            Dim pOpeningStock As String = Trim(OpeningStockBox.Text)
            Dim pOpeningStockValue As String = Trim(TxtOpStockVal.Text)
            Dim pPurchasePrice As String = Trim(PurchasePriceBox.Text)
            Dim pSalePrice As String = Trim(SalePriceBox.Text)
            Dim pMinSalePrice As String = Trim(MinSalePriceBox.Text)
            Dim pMRP As String = Trim(MrpBox.Text)
            Dim pHSN As String = Trim(HsnBox.Text)
            ' Tax rates pass through Val and back to text. A blank or non-numeric rate is stored
            ' as "0", and "12.5%" becomes "12.5". The price fields keep the trimmed text as typed.
            Dim pCGSTRate As String = Val(Trim(CgstRateBox.Text))
            Dim pSGSTRate As String = Val(Trim(SgstRateBox.Text))
            Dim pIGSTRate As String = Val(Trim(IgstRateBox.Text))
            Dim pCessRate As String = Val(Trim(TxtCess.Text))
            Dim ppSaleDiscount As String = Trim(SaleDiscountBox.Text)
            Dim pReorderingLevel As String = Trim(ReorderLevelBox.Text)
            Dim pDescription As String = Trim(DescriptionBox.Text)
            Dim pInternalProduct As Boolean = False
            Dim pPrintDesc As Boolean = False
            Dim pPrintSerial As Boolean = False
            Dim pSerialTracking As Boolean = False
            Dim pQuickSale As Boolean = False
            Dim pPrintExpiry As Boolean = False
            Dim pKoTPrint As Boolean = False
            Dim pBarcode As String = Trim(TxtBarcode.Text)
            Dim pShelfLocation As String = Trim(CmbLocation.Text)
            Dim pWarranty As String = Trim(WarrantyTextBox.Text)
            Dim pWarrantyType As String = WarrantyTypeCombo.SelectedItem

            ' Print expiry is recorded only while its checkbox is shown; a hidden box leaves it
            ' False even if checked.
            If ChkPrintExpiry.Visible = True Then
                If ChkPrintExpiry.Checked = True Then
                    pPrintExpiry = True
                End If
            End If
            If PrintDescCheck.Checked = True Then pPrintDesc = True
            If PrintSerialCheck.Checked = True Then pPrintSerial = True
            If KotPrintCheckBox.Checked = True Then pKoTPrint = True
            If ChkInternal.Checked = True Then pInternalProduct = True Else pInternalProduct = False
            If ChkTracking.Checked = True Then pSerialTracking = True Else pSerialTracking = False
            If ChkOneClick.Checked = True Then pQuickSale = True Else pQuickSale = False

            ' A blank, zero or negative discount is cleared so it is saved as NULL below. For
            ' example, "0" and "-5" both end up NULL, while "2.5" is kept.
            If Trim(SaleDiscountBox.Text) = "" Then
                ppSaleDiscount = String.Empty
            Else
                If CDec(ppSaleDiscount) <= 0 Then
                    ppSaleDiscount = String.Empty
                End If
            End If

            If pPrintName = "" Then pPrintName = pProductName

            ' The connection opens only now, after all prompts. Every command below joins this one
            ' transaction, so the product, its opening-stock row and its barcode row are committed
            ' together or rolled back together.
            _connection.Open()
            Dim trans As SqlCeTransaction = _connection.BeginTransaction
            Dim Query As String
            Dim ccID As Integer

            Query = String.Empty
            ' Restaurant mode writes the kitchen and KoT fields and leaves out the second-unit,
            ' print, tracking, location and warranty columns; other businesses write those and
            ' leave out KitchenId and KoTPrint. Updates match the row by Id and fill UpdatedBy and
            ' UpdatedOn from the parameters that inserts use for CreatedBy and CreatedOn.
            If My.Forms.DashboardForm.BusinessType = "Restaurant" Then
                If ProductId <> String.Empty Then
                    Query += "Update ProductMaster set KitchenId = @KitchenId, KoTPrint = @KoTPrint, GroupName = @Group, Brand = @Brand, ProductCode = @ProductCode, ProductName = @ProductName, PrintName = @PrintName, UoM = @UoM, OpeningStock = @OpeningStock, OpStockValue = @OpStockValue, PurchasePrice = @PurchasePrice, SalePrice = @SalePrice, SalePrice2 = @SalePrice2, SalePrice3 = @SalePrice3, MinSalePrice = @MinSalePrice, MRP = @MRP, HSN = @HSN, CGSTRate = @CGSTRate, "
                    Query += "SGSTRate = @SGSTRate, IGSTRate = @IGSTRate, CessRate = @CessRate, SaleDiscount = @SaleDiscount, ReorderingLevel = @ReorderingLevel, Description = @Description, InternalProduct = @InternalProduct, ProductType = @ProductType, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
                Else
                    ' New rows get Type set to the literal "Product" through @Type.
                    Query += "INSERT INTO ProductMaster (GroupName, Brand, Type, ProductCode, ProductName, PrintName, UoM, OpeningStock, OpStockValue, PurchasePrice, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, HSN, CGSTRate, SGSTRate, IGSTRate, CessRate, SaleDiscount, ReorderingLevel, Description, InternalProduct, ProductType, KitchenId, KoTPrint, CreatedBy, CreatedOn) "
                    Query += "VALUES (@Group, @Brand, @Type, @ProductCode, @ProductName, @PrintName, @UoM, @OpeningStock, @OpStockValue, @PurchasePrice, @SalePrice, @SalePrice2, @SalePrice3, @MinSalePrice, @MRP, @HSN, @CGSTRate, @SGSTRate, @IGSTRate, @CessRate, @SaleDiscount, @ReorderingLevel, @Description, @InternalProduct, @ProductType, @KitchenId, @KoTPrint, @CreatedBy, @CreatedOn)"
                End If
            Else
                If ProductId <> String.Empty Then
                    Query += "Update ProductMaster set DefSalesUnit = @DefSalesUnit, SecondUnitMRP = @SecondUnitMRP, SecondUnitMinSalePrice = @SecondUnitMinSalePrice, SecondUnit = @SecondUnit, ConvFactor = @ConvFactor, SecondUoMpriceType = @SecondUoMpriceType, SecondUoMpriceValue = @SecondUoMpriceValue, GroupName = @Group, Brand = @Brand, ProductCode = @ProductCode, ProductName = @ProductName, PrintName = @PrintName, UoM = @UoM, OpeningStock = @OpeningStock, OpStockValue = @OpStockValue, PurchasePrice = @PurchasePrice, SalePrice = @SalePrice, SalePrice2 = @SalePrice2, SalePrice3 = @SalePrice3, MinSalePrice = @MinSalePrice, MRP = @MRP, HSN = @HSN, CGSTRate = @CGSTRate, "
                    Query += "SGSTRate = @SGSTRate, IGSTRate = @IGSTRate, CessRate = @CessRate, SaleDiscount = @SaleDiscount, ReorderingLevel = @ReorderingLevel, Description = @Description, PrintDesc = @PrintDesc, PrintSerial = @PrintSerial, InternalProduct = @InternalProduct, SerialTracking = @SerialTracking, PrintExpiry = @PrintExpiry, QuickSale = @QuickSale, ProductType = @ProductType, LocationRack = @LocationRack, Warranty = @Warranty, WarrantyType = @WarrantyType, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
                Else
                    Query += "INSERT INTO ProductMaster (DefSalesUnit, SecondUnitMRP, SecondUnitMinSalePrice, SecondUnit, ConvFactor, SecondUoMpriceType, SecondUoMpriceValue, GroupName, Brand, Type, ProductCode, ProductName, PrintName, UoM, OpeningStock, OpStockValue, PurchasePrice, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, HSN, CGSTRate, SGSTRate, IGSTRate, CessRate, SaleDiscount, ReorderingLevel, Description, PrintDesc, PrintSerial, InternalProduct, SerialTracking, PrintExpiry, QuickSale, ProductType, LocationRack, Warranty, WarrantyType, CreatedBy, CreatedOn) "
                    Query += "VALUES (@DefSalesUnit, @SecondUnitMRP, @SecondUnitMinSalePrice, @SecondUnit, @ConvFactor, @SecondUoMpriceType, @SecondUoMpriceValue, @Group, @Brand, @Type, @ProductCode, @ProductName, @PrintName, @UoM, @OpeningStock, @OpStockValue, @PurchasePrice, @SalePrice, @SalePrice2, @SalePrice3, @MinSalePrice, @MRP, @HSN, @CGSTRate, @SGSTRate, @IGSTRate, @CessRate, @SaleDiscount, @ReorderingLevel, @Description, @PrintDesc, @PrintSerial, @InternalProduct, @SerialTracking, @PrintExpiry, @QuickSale, @ProductType, @LocationRack, @Warranty, @WarrantyType, @CreatedBy, @CreatedOn)"
                End If
            End If

            ' One parameter set serves every query variant, so each parameter is added whether or
            ' not the chosen statement names it; @Id receives ProductId even for inserts.
            Using sqlCmd As New SqlCeCommand
                With sqlCmd
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = Query
                    .Parameters.AddWithValue("@Id", ProductId)
                    .Parameters.AddWithValue("@Group", pGroup)
                    .Parameters.AddWithValue("@Brand", pBrand)
                    .Parameters.AddWithValue("@Type", "Product")
                    .Parameters.AddWithValue("@ProductName", pProductName)
                    .Parameters.AddWithValue("@ProductCode", pProductCode)
                    .Parameters.AddWithValue("@PrintName", pPrintName)
                    .Parameters.AddWithValue("@UoM", pUoM)
                    ' CmbLocation serves two roles: its SelectedValue becomes KitchenId in
                    ' restaurant mode, while its text is stored as LocationRack further down for
                    ' other businesses.
                    .Parameters.AddWithValue("@KitchenId", CmbLocation.SelectedValue)
                    .Parameters.AddWithValue("@KoTPrint", pKoTPrint)
                    ' Each optional value follows the same rule: empty text becomes DBNull so the
                    ' column holds NULL rather than an empty string; otherwise the trimmed text is
                    ' passed as is.
                    If pOpeningStock = "" Then
                        .Parameters.AddWithValue("@OpeningStock", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@OpeningStock", pOpeningStock)
                    End If
                    If pOpeningStockValue = "" Then
                        .Parameters.AddWithValue("@OpStockValue", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@OpStockValue", pOpeningStockValue)
                    End If
                    If pPurchasePrice = "" Then
                        .Parameters.AddWithValue("@PurchasePrice", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@PurchasePrice", pPurchasePrice)
                    End If
                    If pSalePrice = "" Then
                        .Parameters.AddWithValue("@SalePrice", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SalePrice", pSalePrice)
                    End If
                    ' SalePrice2 and SalePrice3 receive the form fields SelectedGroupId and
                    ' SelectedBrandId, which are set elsewhere, and become NULL when empty.
                    If SelectedGroupId = "" Then
                        .Parameters.AddWithValue("@SalePrice2", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SalePrice2", SelectedGroupId)
                    End If
                    If SelectedBrandId = "" Then
                        .Parameters.AddWithValue("@SalePrice3", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SalePrice3", SelectedBrandId)
                    End If

                    If pMinSalePrice = "" Then
                        .Parameters.AddWithValue("@MinSalePrice", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MinSalePrice", pMinSalePrice)
                    End If
                    If pMRP = "" Then
                        .Parameters.AddWithValue("@MRP", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", pMRP)
                    End If
                    ' The warranty type is kept only when a warranty is given; with no warranty,
                    ' both columns become NULL even if a type is selected.
                    If pWarranty = "" Then
                        .Parameters.AddWithValue("@Warranty", System.DBNull.Value)
                        .Parameters.AddWithValue("@WarrantyType", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@Warranty", pWarranty)
                        .Parameters.AddWithValue("@WarrantyType", pWarrantyType)
                    End If
                    .Parameters.AddWithValue("@HSN", pHSN)
                    .Parameters.AddWithValue("@CGSTRate", pCGSTRate)
                    .Parameters.AddWithValue("@SGSTRate", pSGSTRate)
                    .Parameters.AddWithValue("@IGSTRate", pIGSTRate)
                    .Parameters.AddWithValue("@CessRate", pCessRate)
                    ' The second-unit values come from form-level fields filled elsewhere, with an
                    ' empty string meaning not set; only the non-restaurant statements use them.
                    If _defaultSaleUnit = "" Then
                        .Parameters.AddWithValue("@DefSalesUnit", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DefSalesUnit", _defaultSaleUnit)
                    End If
                    If _secondUnit = "" Then
                        .Parameters.AddWithValue("@SecondUnit", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SecondUnit", _secondUnit)
                    End If
                    If _conversionFactor = "" Then
                        .Parameters.AddWithValue("@ConvFactor", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ConvFactor", _conversionFactor)
                    End If
                    If _secondUnitPriceType = "" Then
                        .Parameters.AddWithValue("@SecondUoMPriceType", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SecondUoMPriceType", _secondUnitPriceType)
                    End If
                    If _secondUnitPriceValue = "" Then
                        .Parameters.AddWithValue("@SecondUoMPriceValue", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SecondUoMPriceValue", _secondUnitPriceValue)
                    End If
                    If _secondUnitMrp = "" Then
                        .Parameters.AddWithValue("@SecondUnitMRP", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SecondUnitMRP", _secondUnitMrp)
                    End If
                    If _secondUnitMinSalePrice = "" Then
                        .Parameters.AddWithValue("@SecondUnitMinSalePrice", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SecondUnitMinSalePrice", _secondUnitMinSalePrice)
                    End If
                    If ppSaleDiscount = "" Then
                        .Parameters.AddWithValue("@SaleDiscount", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SaleDiscount", ppSaleDiscount)
                    End If
                    If pReorderingLevel = "" Then
                        .Parameters.AddWithValue("@ReorderingLevel", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ReorderingLevel", pReorderingLevel)
                    End If
                    If pDescription = "" Then
                        .Parameters.AddWithValue("@Description", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@Description", pDescription)
                    End If
                    If pShelfLocation = "" Then
                        .Parameters.AddWithValue("@LocationRack", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@LocationRack", pShelfLocation)
                    End If
                    .Parameters.AddWithValue("@PrintDesc", pPrintDesc)
                    .Parameters.AddWithValue("@PrintSerial", pPrintSerial)
                    .Parameters.AddWithValue("@InternalProduct", pInternalProduct)
                    .Parameters.AddWithValue("@SerialTracking", pSerialTracking)
                    .Parameters.AddWithValue("@QuickSale", pQuickSale)
                    .Parameters.AddWithValue("@PrintExpiry", pPrintExpiry)
                    .Parameters.AddWithValue("@ProductType", pProductType)
                    ' The creator or updater is recorded as Defaults.CompanyName, and the
                    ' timestamp is typed explicitly as DateTime rather than inferred from the
                    ' value.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    ' For a new product, the same command is reused to read @@IDENTITY, the last
                    ' identity value generated on this connection. That is the new row's Id
                    ' because the insert just ran here, and this Id links the ItemRegister and
                    ' barcode rows below.
                    sqlCmd.ExecuteNonQuery()
                    If ProductId = String.Empty Then
                        sqlCmd.CommandText = "Select @@IDENTITY"
                        ccID = Convert.ToInt32(sqlCmd.ExecuteScalar())
                        pId = ccID.ToString
                    Else
                        pId = ProductId
                    End If
                Catch ex As Exception
                    ' On failure the transaction is rolled back before the connection is closed.
                    ' If the rollback itself throws, that error is logged instead and the method
                    ' returns at once. Only the first 250 characters of the exception text are
                    ' logged.
                    Try
                        trans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Product Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' The close runs only if the connection is still open; nothing is committed on
                    ' this path.
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Product Save")
                    Exit Sub
                End Try
            End Using

            ' Opening stock lives in ItemRegister as a row of type "OPENING STOCK" for the
            ' product. An edit rewrites that row's description and quantity, while a new product
            ' gets a fresh row dated today.
            Query = String.Empty
            If ProductId <> String.Empty Then
                Query += "UPDATE ItemRegister SET Description = @Description, CrQty = @CrQty, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Type = @Type and ItemId = @ItemId"
            Else
                Query += "INSERT INTO ItemRegister (Type, TranDate, ItemId, Description, CrQty, CreatedBy, CreatedOn) "
                Query += "VALUES (@Type, @TranDate, @ItemId, @Description, @CrQty, @CreatedBy, @CreatedOn)"
            End If
            Using sqlCmd1 As New SqlCeCommand
                With sqlCmd1
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = Query
                    .Parameters.AddWithValue("@Type", "OPENING STOCK")
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                    .Parameters.AddWithValue("@ItemId", pId)
                    .Parameters.AddWithValue("@Description", "Opening Stock")
                    ' A blank opening stock is recorded here as quantity 0, unlike ProductMaster
                    ' above, where it becomes NULL.
                    If pOpeningStock = "" Then
                        .Parameters.AddWithValue("@CrQty", "0")
                    Else
                        .Parameters.AddWithValue("@CrQty", pOpeningStock)
                    End If
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    sqlCmd1.ExecuteNonQuery()
                Catch ex As Exception
                    ' Same rollback pattern as the product save; because both commands share the
                    ' transaction, this also undoes the ProductMaster write.
                    Try
                        trans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Product Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Product Save 2")
                    Exit Sub
                End Try
            End Using

            ' Any barcode previously auto-saved for this product is deleted first. Saving with an
            ' empty barcode box therefore clears it, a new barcode replaces it, and each save
            ' leaves at most one such row from this path.
            Query = String.Empty
            Query += "DELETE FROM BarcodeAutoSaved WHERE AccountType = 'PRODUCT MASTER' and ProductId = @ProductId"
            Using sqlCmd3 As New SqlCeCommand
                With sqlCmd3
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = Query
                    .Parameters.AddWithValue("@ProductId", pId)
                    Try
                        sqlCmd3.ExecuteNonQuery()
                    Catch ex As Exception
                        ' Same rollback handling; a rollback that throws is logged, and the method
                        ' returns straight away.
                        Try
                            trans.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Product Save 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Product Save 3")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Only a non-empty barcode is inserted, under the account type "PRODUCT MASTER" that
            ' the delete above matches.
            If pBarcode <> "" Then
                Query = String.Empty
                Query += "INSERT INTO BarcodeAutoSaved (ProductId, BarcodeId, AccountType) "
                Query += "VALUES (@ProductId, @BarcodeId, @AccountType)"
                Using sqlCmd2 As New SqlCeCommand
                    With sqlCmd2
                        .Transaction = trans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = Query
                        .Parameters.AddWithValue("@ProductId", pId)
                        .Parameters.AddWithValue("@BarcodeId", pBarcode)
                        .Parameters.AddWithValue("@AccountType", "PRODUCT MASTER")
                        Try
                            sqlCmd2.ExecuteNonQuery()
                        Catch ex As Exception
                            ' Here a failed rollback is only logged; the method still closes the
                            ' connection, shows the error and returns.
                            Try
                                trans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Product Save 4 RB")
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Product Save 4")
                            Exit Sub
                        End Try
                    End With
                End Using
            End If
            ' CommitMode.Immediate makes SqlCe flush the changes to the database file at commit
            ' instead of deferring the write.
            trans.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then _connection.Close()
            ' On the item search screen, the form reloads its own list and the search form's
            ' items, reports success on the search form, hands focus back and closes itself.
            If ProductId = String.Empty And CurrentScreen = "Item Search" Then
                FillExistingItems()
                My.Forms.ItemSearchForm.RefreshItems()
                My.Forms.ItemSearchForm.ShowMessage($"You successfully added new product '{pProductName}' !!")
                DatabaseLogging.LogEvent($"'{pProductName}' product added successfully", "User", "Product Save 1")
                My.Forms.ItemSearchForm.Focus()
                Close()
            ElseIf ProductId <> String.Empty And CurrentScreen = "Item Search" Then
                FillExistingItems()
                My.Forms.ItemSearchForm.RefreshItems()
                My.Forms.ItemSearchForm.ShowMessage($"You successfully updated product '{_loadedProductName}' !!")
                DatabaseLogging.LogEvent($"'{_loadedProductName}' product updated successfully", "User", "Product Save 2")
                My.Forms.ItemSearchForm.Focus()
                Close()
            Else
                ' On other screens, success is shown in a message box with the name as typed. When
                ' IsClosing is set, the dashboard is told which product was added before the form
                ' closes.
                MessageBox.Show(If(ProductId = String.Empty, $"New Product '{pProductName}' Added Successfully !!", $"Product '{pProductName}' Updated Successfully !!"), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DatabaseLogging.LogEvent($"'{pProductName}' product {If(ProductId = String.Empty, "added", "updated")} successfully", "User", "Product Save 3")
                If IsClosing Then
                    My.Forms.DashboardForm.DocumentType = "Product Added"
                    My.Forms.DashboardForm.DocumentNumber = pProductName
                    Close()
                End If
                ' The form is then cleared and its item list reloaded for the next entry, with
                ' focus back on the group box.
                ClearFields()
                FillExistingItems()
                GroupComboBox.Focus()
            End If
        End If
    End Sub

End Class
