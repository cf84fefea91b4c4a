' Sets up the purchase order screen when it loads and handles adding line items to it. On load,
' the form reads defaults and dashboard settings to choose captions, the tax type (GST, Bill of
' Supply or Non GST) and which tax inputs are enabled. It fills its combo boxes from BillingData
' lookup tables and builds the columns of ItemsTable and TaxSummaryTable. It then either loads the
' pending order whose number the dashboard handed over or shows a blank one. Choosing or typing a
' product pulls its unit, price and cess from ProductMaster through the shared _connection and
' recomputes the line total from quantity, price and discount. The Add button validates the entry,
' resolves the tax rates, and either appends a row to ItemsTable or merges the entry into a
' matching row, after which ApplyTaxTypeLayout refreshes the grid columns and totals.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseOrderForm
    Inherits Form

    ' Declaration Part


    ' Declaration For The Variable Part
    Dim global_continuity As Integer
    ''' <summary>
    ''' While True, ItemSelectionChanged ignores product selection changes and leaves the item
    ''' fields untouched.
    ''' </summary>
    Dim ignore_item_selection As Boolean

    ' Page Load Section
    Private Sub InitializeOrderScreen(sender As Object, e As EventArgs) Handles MyBase.Load

        ' To set the icon file for the form that is currently active
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user with the View right on global_date_lock gets the second date picker disabled, so
        ' that date can't be changed on this screen.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker2.Enabled = False
        End If

        ' Layout stays suspended while many controls change and is resumed at the end of this
        ' method, so the form lays itself out once.
        Me.SuspendLayout()

        ' Check For Different Part Criteria
        Dim part_criteria As String = Defaults.SerialLabel
        ' The serial label default picks the caption for the tagging search option; any value
        ' other than the three listed falls back to Serial No.
        Select Case part_criteria
            Case "Part No"
                TaggingTextLabel2.Text = "Part No."
            Case "Barcode"
                TaggingTextLabel2.Text = "Barcode"
            Case "Batch No"
                TaggingTextLabel2.Text = "Batch No."
            Case Else
                TaggingTextLabel2.Text = "Serial No."
        End Select

        ClearDisplayLabels()
        Me.Text = "Unsaved Purchase Order"

        ' Create Table And Columns
        global_continuity = My.Forms.DashboardForm.DefaultTaxMethod
        ' Both tables need their columns before any rows arrive from LoadPurchaseOrder or
        ' AddItemToOrder, so this runs ahead of loading an order.
        ConfigureItemsTable()
        ConfigureTaxSummaryTable()

        ' To check the business type
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                ' The handler is detached while the index is set, so choosing the default type
                ' doesn't run OnGstTypeChanged during load. Index 1 is GST, 2 is Bill of Supply
                ' and 0 is Non GST, the same order that RefreshTaxFieldVisibility relies on, and
                ' sOType keeps the type as text.
                RemoveHandler TypeCombo.SelectedIndexChanged, AddressOf OnGstTypeChanged
                TypeCombo.SelectedIndex = 1
                sOType = "GST"
                AddHandler TypeCombo.SelectedIndexChanged, AddressOf OnGstTypeChanged
            Case "Bill of Supply"
                RemoveHandler TypeCombo.SelectedIndexChanged, AddressOf OnGstTypeChanged
                TypeCombo.SelectedIndex = 2
                sOType = "Bill of Supply"
                AddHandler TypeCombo.SelectedIndexChanged, AddressOf OnGstTypeChanged
            Case Else
                RemoveHandler TypeCombo.SelectedIndexChanged, AddressOf OnGstTypeChanged
                TypeCombo.SelectedIndex = 0
                sOType = "Non GST"
                AddHandler TypeCombo.SelectedIndexChanged, AddressOf OnGstTypeChanged
        End Select

        ' Cess and per-item tax inputs are enabled only when the dashboard settings allow them;
        ' TabStop follows Enabled so that tabbing skips a disabled input.
        If My.Forms.DashboardForm.GstCessEnabled = True Then
            CessCombo.Enabled = True
            CessCombo.TabStop = True
        Else
            CessCombo.Enabled = False
            CessCombo.TabStop = False
        End If

        If My.Forms.DashboardForm.ItemTaxEditable = True Then
            ItemTaxCombo.Enabled = True
            ItemTaxCombo.TabStop = True
        Else
            ItemTaxCombo.Enabled = False
            ItemTaxCombo.TabStop = False
        End If

        ' Load Combo Box
        LoadProductNames()
        ' The lookups are filled before the state text is set and before any order is loaded, so
        ' those later steps find the lists already populated.
        LoadStateList()
        LoadSupplierList()
        LoadUnits()
        LoadCessRates()
        LoadBankOptions()
        LoadIgstRates()

        ' Index 0 is the first row of the bank lookup, or Cheque when that lookup returns no rows.
        PaymentModeCombo.SelectedIndex = 0

        ' With Defaults.ShowLogo on, the unit box is disabled and drawn as a Simple combo, so the
        ' unit shown comes from the product lookups.
        If Defaults.ShowLogo = True Then
            UnitCombo.Enabled = False
            UnitCombo.DropDownStyle = ComboBoxStyle.Simple
        End If

        ' To fill the pre selected state name
        If Defaults.SmtpHost <> String.Empty Then
            ' Defaults.SmtpHost is used as the preselected state name. The state handler is
            ' detached so that setting it doesn't run StateSelectionChanged and a layout pass
            ' before the grid is set up.
            RemoveHandler StateCombo.SelectedIndexChanged, AddressOf StateSelectionChanged
            StateCombo.Text = Defaults.SmtpHost
            AddHandler StateCombo.SelectedIndexChanged, AddressOf StateSelectionChanged
        End If

        ' Columns are not generated from ItemsTable; the grid keeps its predefined columns, which
        ' ApplyTaxTypeLayout addresses by index.
        ItemsGrid2.AutoGenerateColumns = False
        ItemsGrid2.RowTemplate.MinimumHeight = 30
        ItemsGrid2.RowTemplate.Height = 30

        ' To hide fields
        HideSecondaryTaxPanels()
        HideTaxPanels()


        ' To fill the data grid view with the selection of the unsaved transactions
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            ApplyTaxTypeLayout()
        Else
            _orderId = My.Forms.DashboardForm.DocumentNumber
            ' To set the data to empty string
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            LoadPurchaseOrder(_orderId)
        End If


        ' Item Code selects code search; any other setting selects the tagging search.
        If My.Forms.DashboardForm.DefaultItemSearchBy = "Item Code" Then
            CodeRadio.Checked = True
        Else
            TaggingRadio.Checked = True
        End If


        Me.ResumeLayout()

    End Sub

    ' To Hide All The Caution Fields Reverse
    Private Sub HideTaxPanels()
        ShippingCurrencyLabel2.Visible = False
        ShippingAmountTextBox2.Visible = False
    End Sub

    ' To Unset The Cautioned Fields
    Private Sub HideSecondaryTaxPanels()
        ShippingAmountTextBox2.Visible = False
        ShippingCurrencyLabel2.Visible = False
    End Sub

    ''' <summary>
    ''' Defines the item rows shown in the grid. The column order matters because AddItemToOrder
    ''' adds rows by position in exactly this order. Qty, TotalPrice and the rates are kept as
    ''' strings, while PurchasePrice is Decimal so that the duplicate filter in AddItemToOrder
    ''' compares it as a number.
    ''' </summary>
    Private Sub ConfigureItemsTable()
        ' To Create Columns
        ItemsTable.Columns.Add("Id", GetType(Integer))
        ItemsTable.Columns.Add("ItemId", GetType(Integer))
        ItemsTable.Columns.Add("ItemName", GetType(String))
        ItemsTable.Columns.Add("UoM", GetType(String))
        ItemsTable.Columns.Add("Qty", GetType(String))
        ItemsTable.Columns.Add("PurchasePrice", GetType(Decimal))
        ItemsTable.Columns.Add("TotalPrice", GetType(String))
        ItemsTable.Columns.Add("CgstRate", GetType(String))
        ItemsTable.Columns.Add("SgstRate", GetType(String))
        ItemsTable.Columns.Add("IgstRate", GetType(String))
        ItemsTable.Columns.Add("CessRate", GetType(String))
        ItemsTable.Columns.Add("DiscountPercent", GetType(String))
        ItemsTable.Columns.Add("Description", GetType(String))
        ItemsTable.Columns.Add("ItemNameDescription", GetType(String))
    End Sub

    ''' <summary>
    ''' Tax summary rows hold a type, the rate as text, a label and a Decimal amount.
    ''' </summary>
    Private Sub ConfigureTaxSummaryTable()
        ' To Create Columns
        TaxSummaryTable.Columns.Add("Type", GetType(String))
        TaxSummaryTable.Columns.Add("GstPercent", GetType(String))
        TaxSummaryTable.Columns.Add("Text", GetType(String))
        TaxSummaryTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ' To Set The Currency Symbol Labels
    Private Sub ClearDisplayLabels()
        ' Every amount label shows the configured currency symbol.
        FirstSignLabel.Text = Defaults.CurrencySymbol
        SecondSignLabel.Text = Defaults.CurrencySymbol
        BalanceSignLabel.Text = Defaults.CurrencySymbol
        TaxSignLabel.Text = Defaults.CurrencySymbol
        ShippingCurrencyLabel2.Text = Defaults.CurrencySymbol
    End Sub

    ' To Fill The Mode Of Payment
    Private Sub LoadBankOptions()
        ' Rows from the bank lookup come first and the fixed payment modes follow, so the
        ' positions of those fixed modes shift with the number of banks.
        Dim bank_table As DataTable = BillingData.LoadLookupTable("bank")
        For mode As Integer = 0 To bank_table.Rows.Count - 1
            PaymentModeCombo.Items.Add(bank_table.Rows(mode).Item(0).ToString)
        Next
        PaymentModeCombo.Items.Add("Cheque")
        PaymentModeCombo.Items.Add("Card Payment")
        PaymentModeCombo.Items.Add("Mobile Wallet")
        PaymentModeCombo.Items.Add("Demand Draft")
        PaymentModeCombo.Items.Add("Bank Transfer")
    End Sub

    ''' <summary>
    ''' Binds the product combo to the item lookup, with Id as the value and ProductName as the
    ''' text. The handler is detached during binding because setting DataSource raises
    ''' SelectedIndexChanged, and the text is blanked so that no product appears chosen.
    ''' </summary>
    Private Sub LoadItemList()
        RemoveHandler ProductCombo.SelectedIndexChanged, AddressOf ItemSelectionChanged

        ' To fill item name
        ProductCombo.ValueMember = "Id"
        ProductCombo.DisplayMember = "ProductName"
        ProductCombo.DataSource = BillingData.LoadLookupTable("item")
        ProductCombo.Text = ""

        AddHandler ProductCombo.SelectedIndexChanged, AddressOf ItemSelectionChanged
    End Sub

    ' Function During Index Change
    Private Sub ItemSelectionChanged(sender As Object, e As EventArgs) Handles ProductCombo.SelectedIndexChanged
        ' Only a selection that has text reacts. Quantity, price, total, discount and cess are
        ' cleared first, so LoadProductById starts from an empty quantity and sets it to 1.
        If Not ignore_item_selection AndAlso ProductCombo.Text <> "" Then
            QuantityTextBox2.Text = ""
            PurchasePriceTextBox2.Text = ""
            TotalPriceTextBox2.Text = ""
            ProductDiscountBox.Text = ""
            CessCombo.Text = ""

            ' SelectedValue holds the product Id from the item lookup binding.
            If ProductCombo.SelectedIndex <> -1 Then
                LoadProductById(ProductCombo.SelectedValue.ToString())
            End If
        End If
    End Sub

    ' To Fill The Place Of Supply
    Private Sub LoadStateList()
        ' Detached while binding so that the data source change doesn't run StateSelectionChanged;
        ' value and display both use StateName, so the selected value equals the shown name.
        RemoveHandler StateCombo.SelectedIndexChanged, AddressOf StateSelectionChanged
        StateCombo.ValueMember = "StateName"
        StateCombo.DisplayMember = "StateName"
        StateCombo.DataSource = BillingData.LoadLookupTable("statename")
        StateCombo.Text = ""
        AddHandler StateCombo.SelectedIndexChanged, AddressOf StateSelectionChanged
    End Sub

    ' To Fill The Cess Rate
    Private Sub LoadCessRates()
        ' The cess text typed or chosen here goes into the item row as is, so value and display
        ' use the same column.
        CessCombo.ValueMember = "CessRate"
        CessCombo.DisplayMember = "CessRate"
        CessCombo.DataSource = BillingData.LoadLookupTable("cessrates")
        CessCombo.Text = ""
    End Sub

    ' To Fill The Gst Rate
    Private Sub LoadIgstRates()
        ' Rates come from the taxrates lookup. AddItemToOrder reads this text as the IGST rate and
        ' halves it for CGST and SGST.
        ItemTaxCombo.ValueMember = "IGSTRate"
        ItemTaxCombo.DisplayMember = "IGSTRate"
        ItemTaxCombo.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxCombo.Text = ""
    End Sub

    Private Sub LoadSupplierList()
        ' Detached while binding so that OnSupplierSelected doesn't run for the first supplier
        ' during setup.
        RemoveHandler VendorCombo.SelectedIndexChanged, AddressOf OnSupplierSelected

        VendorCombo.ValueMember = "Id"
        VendorCombo.DisplayMember = "CompanyName"
        VendorCombo.DataSource = BillingData.LoadLookupTable("supplier")
        VendorCombo.Text = ""

        AddHandler VendorCombo.SelectedIndexChanged, AddressOf OnSupplierSelected
    End Sub

    ' To Fill The Unit Name
    Private Sub LoadUnits()
        UnitCombo.ValueMember = "UnitName"
        UnitCombo.DisplayMember = "UnitName"
        UnitCombo.DataSource = BillingData.LoadLookupTable("unit")
        ' NOS is the unit shown before any product sets one.
        UnitCombo.Text = "NOS"
    End Sub

    ''' <summary>
    ''' Sets _isSameTaxState by comparing the chosen state with _previousState when that is set, and
    ''' otherwise with the default state held in Defaults.SmtpHost, then reapplies the layout. For
    ''' example, a default of A and a chosen A gives True, while a chosen B gives False. Only the
    ''' _previousState comparison trims the combo text.
    ''' </summary>
    Private Sub StateSelectionChanged(sender As Object, e As EventArgs) Handles StateCombo.SelectedIndexChanged
        If _previousState <> String.Empty Then
            If _previousState = Trim(StateCombo.Text) Then
                _isSameTaxState = True
            Else
                _isSameTaxState = False
            End If
        Else

            If Defaults.SmtpHost = StateCombo.Text Then
                _isSameTaxState = True
            Else
                _isSameTaxState = False
            End If
        End If

        ApplyTaxTypeLayout()
    End Sub

    ''' <summary>
    ''' Indexes 0, 1 and 2 match Non GST, GST and Bill of Supply as set on load. Only GST shows the
    ''' shipping tax combo; the other two clear and hide it. When the box is unticked, every
    ''' shipping control is hidden and cleared. Either way the layout and totals are recomputed
    ''' afterwards.
    ''' </summary>
    Private Sub RefreshTaxFieldVisibility(sender As Object, e As EventArgs) Handles ShippingCheck.CheckedChanged
        If ShippingCheck.Checked = True Then
            Select Case TypeCombo.SelectedIndex

                ' TypeCombo.SelectedItem.ToString() = "Non GST"
                Case 0
                    ShippingCurrencyLabel2.Visible = True
                    ShippingAmountTextBox2.Visible = True
                    ShippingAmountTextBox2.Text = ""
                    ShippingTaxCombo.Text = ""
                    ShippingTaxCombo.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorIcon2.Visible = False
                    ShippingErrorIcon2.Visible = False
                    ShippingAmountLabel.Visible = True
                    ' TypeCombo.SelectedItem.ToString() = "GST"
                Case 1
                    ' For GST Types Of Transactions
                    ShippingCurrencyLabel2.Visible = True
                    ' Unlike the other two cases, the amount and tax text are not cleared here, so
                    ' an earlier shipping amount stays.
                    TaxPercentLabel.Visible = True
                    ShippingTaxCombo.Visible = True
                    ShippingAmountTextBox2.Visible = True
                    ShippingCurrencyLabel2.Text = Defaults.CurrencySymbol
                    ShippingErrorIcon2.Visible = False
                    ShippingAmountLabel.Visible = True

                    ' TypeCombo.SelectedItem.ToString() = "Bill of Supply"
                Case 2
                    ShippingCurrencyLabel2.Visible = True
                    ShippingAmountTextBox2.Text = ""
                    ShippingAmountTextBox2.Visible = True
                    ShippingTaxCombo.Text = ""
                    ShippingTaxCombo.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorIcon2.Visible = False
                    ShippingErrorIcon2.Visible = False
                    ShippingAmountLabel.Visible = True
            End Select
            ApplyTaxTypeLayout()
            Return
        End If
        ShippingAmountTextBox2.Visible = False
        ShippingCurrencyLabel2.Visible = False
        ShippingAmountTextBox2.Text = ""
        ShippingTaxCombo.Text = ""
        ShippingErrorIcon2.Visible = False
        ShippingTaxErrorIcon2.Visible = False
        TaxPercentLabel.Visible = False
        ShippingTaxCombo.Visible = False
        ShippingAmountLabel.Visible = False
        ApplyTaxTypeLayout()
    End Sub

    ' Function To Auto Fill And Validate General Information Of Item While Typing The Part No
    Private Sub ClearItemFieldsIfEmpty(sender As Object, e As EventArgs) Handles ProductCombo.TextUpdate
        ' Runs as the user types in the product box; any non-empty text clears the item's
        ' quantity, price, total, discount and cess.
        If ProductCombo.Text <> "" Then
            QuantityTextBox2.Text = ""
            PurchasePriceTextBox2.Text = ""
            TotalPriceTextBox2.Text = ""
            ProductDiscountBox.Text = ""
            CessCombo.Text = ""

            If ProductCombo.SelectedValue Is Nothing OrElse String.IsNullOrEmpty(ProductCombo.SelectedValue.ToString()) Then
                If ProductCombo.SelectedIndex <> -1 Then
                    LoadProductById(ProductCombo.SelectedValue.ToString())
                End If
            End If
        End If
    End Sub

    ' To Fill The General Information Of Item By Its Id
    Private Sub LoadProductById(product_id As String)
        ' The shared _connection is opened here and closed at the end, so it has to be closed on
        ' entry. The query matches only products that are not deleted and have Status 1.
        _connection.Open()
        Dim query As String = "select UoM, PurchasePrice, CessRate from ProductMaster where Id = @Id and Deleted = 0 and Status = 1"
        Dim command As SqlCeCommand = New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", product_id)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        ' When a row is found, the unit, price, quantity, total and cess are filled in; when none
        ' is found, the item fields are cleared.
        If reader.Read() Then
            If reader("UoM") IsNot DBNull.Value Then
                UnitCombo.Text = reader("UoM").ToString()
            Else
                UnitCombo.Text = ""
            End If

            ' A null price leaves the existing price text unchanged.
            If reader("PurchasePrice") IsNot DBNull.Value Then
                PurchasePriceTextBox2.Text = AppUtilities.FormatAmount(CDec(reader("PurchasePrice")))
            End If

            ' A blank quantity becomes 1, so a chosen product shows a total right away.
            If Trim(QuantityTextBox2.Text) = "" Then
                QuantityTextBox2.Text = "1"
            End If

            Dim total_price As Decimal
            total_price = 0
            ' The total is quantity times price less a percentage discount. For example, quantity
            ' 3, price 50 and discount 10 give 150 minus 15, which is 135. Val reads only leading
            ' digits, so text gives 0, and a zero or negative quantity shows a total of 0.
            If Val(QuantityTextBox2.Text) <= 0 Then
                TotalPriceTextBox2.Text = AppUtilities.FormatAmount(total_price)
            Else
                total_price = Val(QuantityTextBox2.Text) * Val(PurchasePriceTextBox2.Text)

                Dim discount_value As Decimal
                discount_value = 0

                If Val(ProductDiscountBox.Text) > 0 Then
                    discount_value = Convert.ToDouble(total_price) * Val(ProductDiscountBox.Text) / 100
                End If

                total_price = total_price - discount_value
                TotalPriceTextBox2.Text = AppUtilities.FormatAmount(Decimal.Round(total_price, 2))

                TotalPriceTextBox2.Text = AppUtilities.FormatAmount(total_price)
            End If

            ' Cess is copied only for GST orders with cess enabled on the dashboard; passing it
            ' through Val and CStr turns it into plain number text.
            If My.Forms.DashboardForm.GstCessEnabled AndAlso TypeCombo.SelectedItem.ToString() = "GST" AndAlso reader("CessRate") IsNot DBNull.Value Then
                CessCombo.Text = CStr(Val(reader("CessRate")))
            End If
        Else
            QuantityTextBox2.Text = ""
            UnitCombo.Text = ""
            PurchasePriceTextBox2.Text = ""
            CessCombo.Text = ""
            ProductDiscountBox.Text = ""
        End If
        reader.Close()
        _connection.Close()
    End Sub

    ' To Fill The General Information Of Item By Its Name
    Private Sub LoadProductByName(product_name As String)
        ' Same lookup as LoadProductById but keyed on the product name. It also reads IGSTRate to
        ' prefill the item tax for GST orders, and it moves focus to the quantity box when
        ' Defaults.ShowLogo is set.
        _connection.Open()
        Dim query As String = "select UoM, PurchasePrice, CessRate, IGSTRate from ProductMaster where ProductName = @Name and Deleted = 0 and Status = 1"
        Dim command As SqlCeCommand = New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Name", product_name)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        ' Only the first matching row is read, so if several active products share a name, the
        ' first one returned is used.
        If reader.Read() Then
            If reader("UoM") IsNot DBNull.Value Then
                UnitCombo.Text = reader("UoM").ToString()
            Else
                UnitCombo.Text = ""
            End If

            If reader("PurchasePrice") IsNot DBNull.Value Then
                PurchasePriceTextBox2.Text = AppUtilities.FormatAmount(CDec(reader("PurchasePrice")))
            End If

            If Trim(QuantityTextBox2.Text) = "" Then
                QuantityTextBox2.Text = "1"
            End If

            ' The item tax is prefilled only for GST orders; the not-found branch clears it
            ' together with the other fields.
            If reader("IGSTRate") IsNot DBNull.Value AndAlso TypeCombo.SelectedItem.ToString() = "GST" Then
                ItemTaxCombo.Text = AppUtilities.FormatAmount(CDec(reader("IGSTRate")))
            End If

            Dim total_price As Decimal
            total_price = 0
            If Val(QuantityTextBox2.Text) <= 0 Then
                TotalPriceTextBox2.Text = AppUtilities.FormatAmount(total_price)
            Else
                total_price = Val(QuantityTextBox2.Text) * Val(PurchasePriceTextBox2.Text)

                Dim discount_value As Decimal
                discount_value = 0

                If Val(ProductDiscountBox.Text) > 0 Then
                    discount_value = Convert.ToDouble(total_price) * Val(ProductDiscountBox.Text) / 100
                End If

                total_price = total_price - discount_value
                TotalPriceTextBox2.Text = AppUtilities.FormatAmount(Decimal.Round(total_price, 2))

                TotalPriceTextBox2.Text = AppUtilities.FormatAmount(total_price)
            End If

            If My.Forms.DashboardForm.GstCessEnabled AndAlso TypeCombo.SelectedItem.ToString() = "GST" AndAlso reader("CessRate") IsNot DBNull.Value Then
                CessCombo.Text = CStr(Val(reader("CessRate")))
            End If

            ' With ShowLogo on, the unit box is disabled, so focus jumps straight to the quantity
            ' box.
            If Defaults.ShowLogo Then
                QuantityTextBox2.Focus()
            End If
        Else
            QuantityTextBox2.Text = ""
            UnitCombo.Text = ""
            PurchasePriceTextBox2.Text = ""
            CessCombo.Text = ""
            ItemTaxCombo.Text = ""
            ProductDiscountBox.Text = ""
        End If
        reader.Close()
        _connection.Close()
    End Sub

    ' Function During Text Changed Of Quantity
    Private Sub RecalculateAmount(sender As Object, e As EventArgs) Handles QuantityTextBox2.TextChanged
        ' Only typing in the quantity box recomputes the total; changes made in code, such as
        ' LoadProductById setting 1, are ignored because the box isn't focused then. For example,
        ' quantity 2, price 100 and discount 5 give 200 minus 10, which is 190.00.
        If QuantityTextBox2.Focused = True Then
            Dim total_price As Decimal
            total_price = 0
            If Val(QuantityTextBox2.Text) <= 0 Then
                TotalPriceTextBox2.Text = AppUtilities.FormatAmount(total_price)
            Else
                total_price = Val(QuantityTextBox2.Text) * Val(PurchasePriceTextBox2.Text)

                Dim discount_value As Decimal
                discount_value = 0


                If Val(ProductDiscountBox.Text) > 0 Then
                    discount_value = Convert.ToDouble(total_price) * Val(ProductDiscountBox.Text) / 100
                End If

                total_price = total_price - discount_value
                TotalPriceTextBox2.Text = AppUtilities.FormatAmount(Decimal.Round(total_price, 2))

            End If
        End If
    End Sub

    ' Function For The Add Button
    Private Sub AddItemToOrder(sender As Object, e As EventArgs) Handles AddButton2.Click
        ' Either the Add or the Update right on purchase_order is enough to add items.
        If Not UserRights.IsAllowed("purchase_order", "Add") And Not UserRights.IsAllowed("purchase_order", "Update") Then
            Call MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' To error tracking
        If DatabaseChecks.ProductNameExists(Trim(ItemBox.Text)) = False Then

            If My.Forms.DashboardForm.AllowQuickProductAdd Then
                ProductErrorIcon2.Visible = True
                If My.Forms.DashboardForm.ConfirmActions Then
                    Call MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ItemBox.Focus()
            Else
                ProductErrorIcon2.Visible = True
                If My.Forms.DashboardForm.ConfirmActions Then
                    Call MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ItemBox.Focus()
            End If
            Exit Sub

        End If
        ProductErrorIcon2.Visible = False


        ' To check whether the part state is active or not
        If DatabaseChecks.IsActiveProductName(Trim(ItemBox.Text)) = False Then
            Call MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim product_name As String = Trim(ItemBox.Text)
        ' The id is looked up from the typed name, so the row stores the product matching ItemBox
        ' rather than a combo selection.
        Dim product_id As String = BillingData.GetProductIdByName(Trim(ItemBox.Text))
        Dim purchase_unit As String = Trim(UnitCombo.Text)
        Dim purchase_quantity As String = Trim(QuantityTextBox2.Text)
        ' The rate goes through Val, so 12.50 becomes 12.5 and text without leading digits becomes
        ' 0.
        Dim purchase_rate As String = Val(Trim(PurchasePriceTextBox2.Text)).ToString
        Dim purchase_amount As String = Trim(TotalPriceTextBox2.Text)
        ' part_type_check is the type looked up by id and purchase_type the type looked up by
        ' name; both feed the apparel and footwear rate rules below.
        Dim part_type_check As String = BillingData.GetProductType(product_id)
        Dim purchase_type As String = BillingData.GetProductTypeByName(product_name)
        Dim discount_percent As String = Trim(ProductDiscountBox.Text)
        Dim cess_rate As String = Trim(CessCombo.Text)
        Dim part_description As String = Trim(ProductDescriptionBox.Text)
        Dim part_name_description As String = String.Empty

        ' To Check For Empty Values Before Entering The Data
        If product_name = "" OrElse purchase_unit = "" OrElse purchase_quantity = "" OrElse purchase_rate = "" OrElse purchase_amount = "" OrElse Val(purchase_amount) = 0 OrElse Val(purchase_quantity) = 0 Then
            ' To display the error tracking 
            If purchase_unit = "" Then
                ' Each error icon is shown or hidden separately, so only the fields that failed
                ' the check above are marked.
                UomErrorIcon.Visible = True
            Else
                UomErrorIcon.Visible = False
            End If

            If product_name = "" Then
                ProductErrorIcon2.Visible = True
            Else
                ProductErrorIcon2.Visible = False
            End If
            If purchase_quantity = "" OrElse Val(purchase_quantity) = 0 Then
                QuantityErrorIcon2.Visible = True
            Else
                QuantityErrorIcon2.Visible = False
            End If

            If purchase_rate = "" Then
                PurchasePriceErrorIcon2.Visible = True
            Else
                PurchasePriceErrorIcon2.Visible = False
            End If

            If purchase_amount = "" OrElse Val(purchase_amount) = 0 Then
                AmountErrorIcon2.Visible = True
            Else
                AmountErrorIcon2.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions Then
                Call MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else

            ' To remove the error tracking 

            UomErrorIcon.Visible = False

            ' On success, every error icon is cleared before the row is built.
            ProductErrorIcon2.Visible = False
            QuantityErrorIcon2.Visible = False
            PurchasePriceErrorIcon2.Visible = False
            AmountErrorIcon2.Visible = False

            ' To Pass The Description To The Datatable
            If Trim(ProductDescriptionBox.Text) = "" Then
                ' With no description, the display text is just the product name.
                part_name_description = product_name

            Else

                ' Otherwise the description goes on a second line when Defaults.ShowBarcode is set
                ' or the product has description printing enabled. For example, Pen with Blue
                ' gives Pen, a newline, then Blue.
                If Defaults.ShowBarcode = True Then
                    part_name_description = product_name & Environment.NewLine & part_description
                Else
                    If AppUtilities.IsPrintDescEnabled(product_id) = True Then
                        part_name_description = product_name & Environment.NewLine & part_description
                    Else
                        part_name_description = product_name
                    End If
                End If
            End If

            ' To Tracking The S.no In Data Grid View
            Dim s_no_continuity As Integer
            ' The serial number is one more than the current row count, so 3 existing rows give 4;
            ' it is stored in the Id column.
            If ItemsTable.Rows.Count <= 0 Then ' ItemsTable defines the name of the temp table
                s_no_continuity = 1 ' set's the continuity to 1
            Else
                s_no_continuity = ItemsTable.Rows.Count + 1
            End If
            ' Gets The value added into the Datagridview and the Database Matches

            Dim cgst_rate As String = String.Empty
            Dim sgst_rate As String = String.Empty
            Dim igst_rate As String = String.Empty
            ' Positions 0, 1 and 2 of the array hold the product's CGST, SGST and IGST rates.
            Dim total_tax_value As String() = BillingData.GetProductTaxRatesByName(product_name)
            cgst_rate = total_tax_value(0)
            sgst_rate = total_tax_value(1)
            igst_rate = total_tax_value(2)

            ' An item tax entered by the user replaces the stored rates. It becomes IGST, and half
            ' of it, rounded to two places, becomes both CGST and SGST; for example, 18 gives 9
            ' and 9, and 5 gives 2.5 and 2.5.
            If My.Forms.DashboardForm.ItemTaxEditable = True AndAlso ItemTaxCombo.Text <> "" Then

                igst_rate = Trim(ItemTaxCombo.Text)
                cgst_rate = Math.Round((Val(igst_rate) / 2), 2)
                sgst_rate = cgst_rate

            End If


            ' For goods typed Apparel or Footwear, a purchase price at or below the dashboard
            ' limit for that type replaces all three rates with that type's rate, split as above.
            ' This runs after the user override, so it wins over it. For example, limit 1000, rate
            ' 5 and price 800 give IGST 5 and CGST and SGST of 2.5 each. An empty limit skips the
            ' rule.
            Select Case purchase_type
                Case "Product"
                    Select Case part_type_check
                        Case "Apparel"
                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(Trim(PurchasePriceTextBox2.Text)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                igst_rate = My.Forms.DashboardForm.ApparelTaxRate
                                cgst_rate = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                                sgst_rate = cgst_rate
                            End If
                        Case "Footwear"
                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(Trim(PurchasePriceTextBox2.Text)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                igst_rate = My.Forms.DashboardForm.FootwearTaxRate
                                cgst_rate = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                                sgst_rate = cgst_rate
                            End If

                    End Select
            End Select
            ' Single quotes are doubled so the description can sit inside the quoted DataTable
            ' filter below; they are undoubled again before a new row is stored.
            part_description = part_description.Replace("'", "''")
            Dim index As Integer = 0
            ' To check the selected id and part rate

            index = ItemsTable.Rows.IndexOf((ItemsTable.Select(String.Format("ItemId = {0} and PurchasePrice = {1} and Description = '{2}'", product_id, purchase_rate, part_description))).FirstOrDefault)
            If index < 0 Then
                ' For adding the datas
                part_description = part_description.Replace("''", "'")
                ' Values are passed in the column order defined by ConfigureItemsTable.
                ItemsTable.Rows.Add(s_no_continuity, product_id, product_name, purchase_unit, purchase_quantity, purchase_rate, purchase_amount, cgst_rate, sgst_rate, igst_rate, cess_rate, discount_percent, part_description, part_name_description)
            Else
                ' For editing the existing row
                If My.Forms.DashboardForm.DecimalQuantityEnabled Then
                    ' Quantities are summed as decimals when decimal quantity is enabled and as
                    ' integers otherwise; for example, an existing 2 plus a new 3 gives 5. Only
                    ' quantity and total change, so unit, cess and discount keep the values of the
                    ' first entry.
                    ItemsTable.Rows(index)("Qty") = CDec(purchase_quantity) + CDec(ItemsTable.Rows(index)("Qty"))
                Else
                    ItemsTable.Rows(index)("Qty") = CInt(purchase_quantity) + CInt(ItemsTable.Rows(index)("Qty"))
                End If


                ' The new line total is added to the stored one; for example, 200 plus 300 gives
                ' 500.
                ItemsTable.Rows(index)("TotalPrice") = CDec(purchase_amount) + CDec(ItemsTable.Rows(index)("TotalPrice"))
            End If
            ' Rebinding, clearing the inputs and reapplying the layout refresh the grid and
            ' totals; focus then returns to the code box for the next item.
            ItemsGrid2.DataSource = ItemsTable
            ItemsGrid2.ClearSelection()
            ClearItemInputs()
            ApplyTaxTypeLayout()

            CodeTextBox2.Focus()
            CodeTextBox2.Text = ""

        End If

    End Sub

    Private Sub ApplyTaxTypeLayout()
        ' For Non GST and Bill of Supply, the cess and item tax inputs are disabled and cleared.
        ' Grid columns 6 and 7 are hidden while column 1 widens to 482, and the totals are built
        ' without tax.
        If TypeCombo.SelectedItem.ToString() = "Non GST" OrElse TypeCombo.SelectedItem.ToString() = "Bill of Supply" Then
            CessCombo.Enabled = False
            CessCombo.TabStop = False
            CessCombo.Text = ""

            ItemTaxCombo.Enabled = False
            ItemTaxCombo.TabStop = False
            ItemTaxCombo.Text = ""

            ItemsGrid2.Columns(6).Visible = False
            ItemsGrid2.Columns(7).Visible = False
            ItemsGrid2.Columns(1).Width = 482

            BuildTotalsWithoutTax()
        End If

        ' For GST, the inputs are re-enabled where the dashboard settings allow. The item tax is
        ' prefilled from the typed product's IGST rate, columns 6 and 7 return, column 1 narrows
        ' to 332, and totals are computed with tax.
        If TypeCombo.SelectedItem.ToString() = "GST" Then
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                CessCombo.Enabled = True
            End If

            If My.Forms.DashboardForm.ItemTaxEditable = True Then
                ItemTaxCombo.Enabled = True
            End If

            If Trim(ItemBox.Text) <> "" Then
                Dim total_tax_value As String() = BillingData.GetProductTaxRatesByName(Trim(ItemBox.Text))
                ItemTaxCombo.Text = total_tax_value(2)
            End If

            ItemsGrid2.Columns(6).Visible = True
            ItemsGrid2.Columns(7).Visible = True
            ItemsGrid2.Columns(1).Width = 332

            RecalculateTotals()
        End If
        ' The balance is the grand total less the paid amount, so it must follow the totals
        ' rebuild above; for example, a total of 1180 with 500 paid shows 680.
        BalanceBox.Text = Convert.ToDouble(GrandTotal) - Val(PaidAmountBox.Text)
        ' Each shipping error icon sits 75 pixels right of its control, on the same row.
        ShippingErrorIcon2.Location = New Point(ShippingAmountTextBox2.Location.X + 75, ShippingAmountTextBox2.Location.Y)
        ShippingTaxErrorIcon2.Location = New Point(ShippingTaxCombo.Location.X + 75, ShippingTaxCombo.Location.Y)
    End Sub

    ' Function For The Reset The General Information Of Item
    Private Sub ClearItemInputs()
        ' Resets every item entry field after an add, leaving the form ready for the next product
        ' name in ItemBox.
        ItemBox.Text = ""
        ItemTaxCombo.Text = ""
        ProductDescriptionBox.Text = ""
        UnitCombo.Text = ""
        QuantityTextBox2.Text = ""
        PurchasePriceTextBox2.Text = ""
        TotalPriceTextBox2.Text = ""
        ProductDiscountBox.Text = ""
        CessCombo.Text = ""
    End Sub

    ' Function For Reset All The Item Related Information
    Public Sub RefreshItemGrid()
        ' Other forms call this to rebind the grid after changing ItemsTable, and it
        ' reapplies the tax layout and totals.
        ItemsGrid2.DataSource = ItemsTable
        ' Clearing the selection after rebinding stops the first row from showing as selected.
        ItemsGrid2.ClearSelection()
        ApplyTaxTypeLayout()
    End Sub
End Class
