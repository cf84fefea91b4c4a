' Sets up a purchase-bill entry form when it loads and adds line items to the bill. InitializeForm
' renames the serial-number controls, picks the invoice type and fills the lookup combo boxes from
' BillingData and a SQL CE table. It then builds the columns of ItemsTable and SupplierTable, and
' either starts an empty bill, converts a purchase order or loads an existing purchase.
' FillItemById and FillItemByName fill the unit, price, tax and cess from ProductMaster.
' AddItemToBill checks the entry, works out the discounted price and the tax split, and then
' appends or merges a row in ItemsTable, which is bound to ItemsGrid. Several combo box handlers
' are detached while code sets their values, and most changes end by calling UpdateTaxColumns.
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class PurchaseEntryForm
    Inherits Form

    'DECLARATIONS
    Dim previousState As String
    ''' <summary>
    ''' OnStateChanged sets this just before it calls UpdateTaxColumns, recording whether the chosen
    ''' state matched the reference value.
    ''' </summary>
    Dim sameState As Boolean

    Private Sub InitializeForm(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user who holds the View right on "global_date_lock" gets a disabled date picker.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DatePicker.Enabled = False
        End If

        ' Paired with ResumeLayout at the end of the method, so the many caption, position and
        ' visibility changes below are laid out once rather than one by one.
        Me.SuspendLayout()
        ResetLabelTexts()
        Me.Text = "Unsaved Purchase Bill"

        ' Any SerialLabel value other than the three named ones falls through to the serial-number
        ' captions.
        Select Case Defaults.SerialLabel
            Case "Part No"
                SerialsTabPage.Text = "Part Numbers"
                SerialNoLabel.Text = "Part No."
                SerialListGroupBox.Text = "Existing part number(s)"
                SerialGroupBox.Text = "Add part number"
                SerialNumberColumn.HeaderText = "Part Number"
                SerialMenuItem.Text = "Edit Part Number"
            Case "Barcode"
                SerialsTabPage.Text = "Barcode"
                SerialNoLabel.Text = "Barcode"
                SerialListGroupBox.Text = "Existing barcode(s)"
                SerialGroupBox.Text = "Add barcode number"
                SerialNumberColumn.HeaderText = "Barcode"
                SerialMenuItem.Text = "Edit Barcode"
            Case "Batch No"
                SerialsTabPage.Text = "Batch Numbers"
                SerialNoLabel.Text = "Batch No."
                SerialListGroupBox.Text = "Existing batch number(s)"
                SerialGroupBox.Text = "Add batch number"
                SerialNumberColumn.HeaderText = "Batch Number"
                SerialMenuItem.Text = "Edit Batch Number"
            Case Else
                SerialsTabPage.Text = "Serial Numbers"
                SerialNoLabel.Text = "Serial No."
                SerialListGroupBox.Text = "Existing serial number(s)"
                SerialGroupBox.Text = "Add serial number"
                SerialNumberColumn.HeaderText = "Serial Number"
                SerialMenuItem.Text = "Edit Serial Number"
        End Select
        ' This runs after the captions are set; it moves and hides the price and serial controls
        ' according to SerialLabel and the IMEI setting.
        ArrangeSerialControls()

        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                ' The handler is detached so that setting the type during load does not run
                ' PurchaseTypeComboBox_SelectedIndexChanged. Index 0 is Non GST, 1 is GST and 2 is
                ' Bill of Supply, and Reference is set to match.
                RemoveHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf PurchaseTypeComboBox_SelectedIndexChanged
                PurchaseTypeComboBox.SelectedIndex = 1
                Reference = "GST"
                AddHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf PurchaseTypeComboBox_SelectedIndexChanged
            Case "Bill of Supply"
                RemoveHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf PurchaseTypeComboBox_SelectedIndexChanged
                PurchaseTypeComboBox.SelectedIndex = 2
                Reference = "Bill of Supply"
                AddHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf PurchaseTypeComboBox_SelectedIndexChanged
            Case Else
                RemoveHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf PurchaseTypeComboBox_SelectedIndexChanged
                PurchaseTypeComboBox.SelectedIndex = 0
                Reference = "Non GST"
                AddHandler PurchaseTypeComboBox.SelectedIndexChanged, AddressOf PurchaseTypeComboBox_SelectedIndexChanged
        End Select

        'FUNCTIONS CALLED TO PERFORM TASKS
        loadingitems()
        LoadSuppliers()
        LoadStates()
        LoadUnits()
        LoadCessRates()
        LoadIgstRates()
        LoadPaymentModes()

        ' This needs LoadPaymentModes to have run first; index 0 is the first bank row, or
        ' "Cheque" when the bank table has no rows.
        PaymentModeComboBox.SelectedIndex = 0

        'DISABLE UNIT COMBO BOX IN CASE OF SINGLE UNIT
        If Defaults.ShowLogo = True Then
            ' When Defaults.ShowLogo is True the user cannot pick a unit, but FillItemById and
            ' FillItemByName still write the product's unit into the box.
            UnitComboBox.Enabled = False
            UnitComboBox.DropDownStyle = ComboBoxStyle.Simple
        End If

        'TCS SALES
        If Defaults.ShowTax = True Then
            ' The TCS label and combo box are shown only when Defaults.ShowTax is True, and only
            ' then are the TCS rates loaded below.
            NoteLabelB.Visible = True
            TcsComboBox.Visible = True
        Else
            NoteLabelB.Visible = False
            TcsComboBox.Visible = False
        End If

        If Defaults.ShowTax = True Then
            LoadTcsRates()
        End If

        If Defaults.SmtpHost <> String.Empty Then
            ' This must come after LoadStates, which blanks the state text. OnStateChanged is
            ' detached, so setting the default state here does not compute sameState or refresh
            ' the tax columns.
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        End If

        'SHOW CESS FIELDS
        If My.Forms.DashboardForm.GstCessEnabled = True Then
            ' Cess can be chosen and reached with Tab only when the dashboard enables GST cess;
            ' otherwise it is skipped in tab order.
            CessComboBox.Enabled = True
            CessComboBox.TabStop = True
        Else
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
        End If

        ' The per-item tax box follows the same rule; AddItemToBill uses its value only when
        ' ItemTaxEditable is True.
        If My.Forms.DashboardForm.ItemTaxEditable = True Then
            ItemTaxComboBox.Enabled = True
            ItemTaxComboBox.TabStop = True
        Else
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
        End If

        ' The tables get their columns once, before AddItemToBill adds any row; the order of
        ' ItemsTable columns must match the object array passed to Rows.Add there.
        AddItemColumns()
        AddTaxColumns()

        ' With auto-generation off, binding ItemsTable to the grid does not create extra grid
        ' columns for the table's fields.
        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.RowTemplate.MinimumHeight = 30
        ItemsGrid.RowTemplate.Height = 30

        HideOptionalControls()

        ' An empty SelectedId means a new bill; in that case the only pre-filling is a
        ' purchase-order conversion, chosen by the dashboard's CallerForm.
        If String.IsNullOrEmpty(My.Forms.DashboardForm.SelectedId) Then
            DisableItemSelector()
            UpdateTaxColumns()
            If My.Forms.DashboardForm.CallerForm = "Convert Purchase Order" Then
                ' The document number is copied and then cleared on the dashboard before
                ' loadorderdetails runs, and CallerForm is cleared afterwards, so each request is
                ' used only once.
                Dim localInvId As String = String.Empty
                localInvId = My.Forms.DashboardForm.DocumentNumber
                My.Forms.DashboardForm.DocumentNumber = String.Empty
                loadorderdetails(localInvId)
                My.Forms.DashboardForm.CallerForm = String.Empty
            End If
        Else
            ' The selected id is copied into ItemCode and cleared on the dashboard, then the
            ' existing purchase is loaded before the tax columns are refreshed.
            ItemCode = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty
            LoadPurchase(ItemCode)
            UpdateTaxColumns()
        End If
        Me.ResumeLayout()
    End Sub

    Private Sub ArrangeSerialControls()

        ' The IMEI layout is kept only when the label is exactly "Serial No" and IMEI tracking is
        ' on; there only the sale price width changes when price categories are used.
        If Defaults.SerialLabel = "Serial No" AndAlso My.Forms.DashboardForm.ImeiTrackingEnabled = True Then
            If My.Forms.DashboardForm.UsePriceCategory = True Then
                SalePriceTextBox.Width = 65
                CatalogPicture.Visible = True
            End If
        Else
            ' With Defaults.ShowUnitColumn True, the expiry button is shown and the serial box's
            ' PreviewKeyDown handler, OnQuantityPreviewKeyDown, is detached.
            If Defaults.ShowUnitColumn = True Then
                ExpiryButton.Visible = True
                ExpiryButton.Width = 154
                ExpiryButton.Text = "Set Expiry Date"
                RemoveHandler SerialNoBox.PreviewKeyDown, AddressOf OnQuantityPreviewKeyDown
            End If

            ' For every other label the IMEI controls are hidden, and the controls after them are
            ' moved left to fixed pixel positions.
            ImeiOneBox.Visible = False
            ImeiTwoBox.Visible = False
            ImeiHeaderLabel.Visible = False
            ImeiCaptionLabel.Visible = False

            ' The coordinates fit together as one row; moving or widening one control means
            ' checking the positions of the ones to its right.
            MrpLabel.Location = New Point(254, 24)
            MrpSignLabel.Location = New Point(257, 40)
            MrpTextBox.Location = New Point(286, 40)

            PriceLabel.Location = New Point(418, 24)
            CaptionLabel.Location = New Point(422, 40)
            SalePriceTextBox.Location = New Point(451, 40)

            CatalogPicture.Location = New Point(528, 40)

            DiscountLabel.Location = New Point(584, 24)
            MinSalePriceLabel.Location = New Point(587, 40)
            MinSalePriceTextBox.Location = New Point(616, 40)

            SerialNoLabel.Location = New Point(746, 24)
            Me.SerialNoBox.Location = New Point(778, 40)
            Me.HeaderLabel3.Location = New Point(749, 40)
            Me.ExpiryButton.Location = New Point(749, 62)

            SerialNoErrorIcon.Location = New Point(908, 39)
            SerialProductErrorIcon.Location = New Point(227, 39)

            MrpTextBox.Width = 100
            MinSalePriceTextBox.Width = 100
            SerialNoBox.Width = 125

            ' The sale price box is made narrower, 75 instead of 100, to leave room for
            ' CatalogPicture when price categories are used.
            If My.Forms.DashboardForm.UsePriceCategory = True Then
                SalePriceTextBox.Width = 75
                CatalogPicture.Visible = True
            Else
                SalePriceTextBox.Width = 100
            End If

        End If

    End Sub

    Private Sub ResetLabelTexts()

        ' Each currency label gets the configured symbol, so no amount caption keeps the symbol
        ' set in the designer.
        FirstSignLabel.Text = Defaults.CurrencySymbol
        SecondSignLabel.Text = Defaults.CurrencySymbol
        SignThreeLabel.Text = Defaults.CurrencySymbol
        SignFourLabel.Text = Defaults.CurrencySymbol
        MrpSignLabel.Text = Defaults.CurrencySymbol
        CaptionLabel.Text = Defaults.CurrencySymbol
        MinSalePriceLabel.Text = Defaults.CurrencySymbol
        ShippingSignLabel.Text = Defaults.CurrencySymbol
        DiscountAllSignLabel.Text = Defaults.CurrencySymbol

    End Sub

    ''' <summary>
    ''' Qty and TotalPrice are string columns, but AddItemToBill converts them to numbers when it
    ''' merges a repeated item.
    ''' </summary>
    Private Sub AddItemColumns()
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
        ItemsTable.Columns.Add("PriceBeforeDiscount", GetType(Decimal))
        ItemsTable.Columns.Add("Description", GetType(String))
        ItemsTable.Columns.Add("ItemNameDescription", GetType(String))
    End Sub

    Private Sub AddTaxColumns()
        ' SupplierTable gets Type, GstPercent, Text and Amount columns; only Amount is typed as
        ' Decimal.
        SupplierTable.Columns.Add("Type", GetType(String))
        SupplierTable.Columns.Add("GstPercent", GetType(String))
        SupplierTable.Columns.Add("Text", GetType(String))
        SupplierTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Only the serials tab is disabled here, whereas EnableItemSelector also enables
    ''' MoreOptionsButton.
    ''' </summary>
    Private Sub DisableItemSelector()
        SerialsTabPage.Enabled = False
    End Sub

    Private Sub EnableItemSelector()
        SerialsTabPage.Enabled = True
        MoreOptionsButton.Enabled = True
    End Sub

    Private Sub LoadSuppliers()
        ' The handler is detached because setting DataSource can select the first supplier and
        ' raise SelectedIndexChanged. The blank text then leaves no supplier chosen once binding
        ' is done.
        RemoveHandler VendorComboBox.SelectedIndexChanged, AddressOf VendorComboBox_SelectedIndexChanged
        VendorComboBox.ValueMember = "Id"
        VendorComboBox.DisplayMember = "CompanyName"
        VendorComboBox.DataSource = BillingData.LoadLookupTable("supplier")
        VendorComboBox.Text = ""
        AddHandler VendorComboBox.SelectedIndexChanged, AddressOf VendorComboBox_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' GET TCS RATES
    ''' </summary>
    Private Sub LoadTcsRates()
        ' OnTcsRateChanged is detached while the list is rebuilt and selected, so loading does not
        ' trigger UpdateTaxColumns.
        RemoveHandler TcsComboBox.SelectedIndexChanged, AddressOf OnTcsRateChanged

        Dim da As New SqlCeDataAdapter
        Dim cmd As SqlCeCommand
        Dim ds As New DataSet
        Dim sql As String = Nothing

        sql = "SELECT TcsName, TcsName FROM TcsRates order by id desc"
        ' The shared _connection is opened only for the fill and closed before the result is
        ' bound.
        _connection.Open()
        cmd = New SqlCeCommand(sql, _connection)
        da.SelectCommand = cmd
        da.Fill(ds)
        da.Dispose()
        cmd.Dispose()
        _connection.Close()
        ' A placeholder row reading "Select" is put at index 0 and chosen at the end, so no TCS
        ' rate is picked until the user chooses one.
        Dim dr As DataRow = ds.Tables(0).NewRow
        dr("TcsName") = "0"
        dr("TcsName") = "Select"
        ds.Tables(0).Rows.InsertAt(dr, 0)
        TcsComboBox.DataSource = ds.Tables(0)
        TcsComboBox.ValueMember = "TcsName"
        TcsComboBox.DisplayMember = "TcsName"
        TcsComboBox.SelectedIndex = 0

        AddHandler TcsComboBox.SelectedIndexChanged, AddressOf OnTcsRateChanged
    End Sub

    Private Sub OnTcsRateChanged(sender As Object, e As EventArgs) Handles TcsComboBox.SelectedIndexChanged
        ' Any TCS rate change leads straight to a tax column refresh.
        UpdateTaxColumns()
    End Sub

    Private Sub LoadStates()
        ' As with suppliers, OnStateChanged is detached during binding, and the text is blanked so
        ' no state appears chosen.
        RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        StateComboBox.ValueMember = "StateName"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        StateComboBox.Text = ""
        AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
    End Sub


    Private Sub LoadPaymentModes()
        ' The first column of each bank row becomes a payment mode, followed by five fixed modes.
        ' Items are appended to whatever the list already holds.
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To dt.Rows.Count - 1
            PaymentModeComboBox.Items.Add(dt.Rows(i)(0).ToString)
        Next
        PaymentModeComboBox.Items.Add("Cheque")
        PaymentModeComboBox.Items.Add("Card Payment")
        PaymentModeComboBox.Items.Add("Mobile Wallet")
        PaymentModeComboBox.Items.Add("Demand Draft")
        PaymentModeComboBox.Items.Add("Bank Transfer")

    End Sub

    Private Sub LoadUnits()
        UnitComboBox.ValueMember = "UnitName"
        UnitComboBox.DisplayMember = "UnitName"
        UnitComboBox.DataSource = BillingData.LoadLookupTable("unit")
        ' "NOS" is shown as the default unit until a product lookup replaces it.
        UnitComboBox.Text = "NOS"
    End Sub

    Private Sub HideOptionalControls()
        ' The shipping amount and overall discount controls start hidden; OnTaxModeChanged shows
        ' the shipping ones when its box is checked.
        ShippingAmountTextBox.Visible = False
        ShippingSignLabel.Visible = False
        DiscountPercentSignLabel.Visible = False
        DiscountAllBox.Visible = False
        DiscountAllAmountBox.Visible = False
        DiscountAllSignLabel.Visible = False
    End Sub

    Private Sub LoadIgstRates()
        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxComboBox.Text = ""
    End Sub

    Private Sub LoadCessRates()
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""
    End Sub

    Private Sub OnTaxModeChanged(sender As Object, e As EventArgs) Handles ShippingCheckBox.CheckedChanged
        ' The purchase type decides the shipping controls: index 0 (Non GST) and 2 (Bill of
        ' Supply) show only the amount and clear the shipping tax, and index 1 (GST) also shows
        ' the shipping tax box.
        If ShippingCheckBox.Checked Then
            Select Case PurchaseTypeComboBox.SelectedIndex
                Case 0
                    ShippingSignLabel.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ShippingAmountTextBox.Text = ""
                    ShippingTaxComboBox.Text = ""
                    ShippingTaxComboBox.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorPicture.Visible = False
                    ShippingErrorPicture.Visible = False
                    ShippingAmountLabel.Visible = True
                Case 1
                    ' In the GST case the amount and tax texts are kept rather than cleared,
                    ' unlike the other two types.
                    ShippingSignLabel.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxComboBox.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ShippingSignLabel.Text = Defaults.CurrencySymbol
                    ShippingErrorPicture.Visible = False
                    ShippingAmountLabel.Visible = True
                Case 2
                    ShippingSignLabel.Visible = True
                    ShippingAmountTextBox.Text = ""
                    ShippingAmountTextBox.Visible = True
                    ShippingTaxComboBox.Text = ""
                    ShippingTaxComboBox.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorPicture.Visible = False
                    ShippingErrorPicture.Visible = False
                    ShippingAmountLabel.Visible = True
            End Select
            UpdateTaxColumns()
        Else
            ' Unchecking hides and clears every shipping field, and the tax columns are refreshed
            ' in both branches.
            ShippingAmountLabel.Visible = False
            TaxPercentLabel.Visible = False
            ShippingAmountTextBox.Visible = False
            ShippingSignLabel.Visible = False
            ShippingAmountTextBox.Text = ""
            ShippingTaxComboBox.Text = ""
            ShippingErrorPicture.Visible = False
            ShippingTaxErrorPicture.Visible = False
            ShippingTaxComboBox.Visible = False
            UpdateTaxColumns()
        End If
    End Sub

    Private Sub OnStateChanged(sender As Object, e As EventArgs) Handles StateComboBox.SelectedIndexChanged
        ' VB string comparison treats Nothing as equal to String.Empty, so an unset previousState
        ' goes to the Defaults.SmtpHost branch. For example, previousState "A" and state text "A "
        ' give True after Trim.
        If previousState <> String.Empty Then
            If previousState = Trim(StateComboBox.Text) Then
                sameState = True
            Else
                sameState = False
            End If
        Else
            ' This branch compares the untrimmed combo text, so trailing spaces make sameState
            ' False.
            If Defaults.SmtpHost = Me.StateComboBox.Text Then
                sameState = True
            Else
                sameState = False
            End If
        End If
        UpdateTaxColumns()
    End Sub

    'FILL DATA ACCORDING TO ITEM NAME FROM PRODUCT MASTER BY ID

    Private Sub FillItemById(itemId As String)

        ' The shared _connection is opened here and closed after the reader is closed; only an
        ' active, undeleted product with this Id is read.
        _connection.Open()

        Dim sql = "select UoM, PurchasePrice, CessRate from ProductMaster where Id = @Id and Deleted = 0 and Status = 1"
        Dim cmd = New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("Id", itemId)
        Dim sdr = cmd.ExecuteReader()
        ' When no product matches, quantity, unit, price, cess and discount are cleared instead.
        If sdr.Read() Then
            If Not sdr("UoM") Is DBNull.Value Then
                UnitComboBox.Text = sdr("UoM").ToString
            Else
                UnitComboBox.Text = ""
            End If

            If Not sdr("PurchasePrice") Is DBNull.Value Then
                PurchasePriceBox.Text = AppUtilities.FormatAmount(CDec(sdr("PurchasePrice")))
            End If

            ' Quantity is forced to 1, so the total equals the price; for example a price of
            ' 120.50 gives a total of 120.50. No discount is applied here.
            QuantityBox.Text = "1"

            Dim decTotalPrice As Decimal = 0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(decTotalPrice)
            Else
                decTotalPrice = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                TotalPriceBox.Text = AppUtilities.FormatAmount(decTotalPrice)
            End If

            ' Cess is copied only when cess is enabled and the type is "GST". Val strips trailing
            ' zeros, so a stored 12.00 shows as "12".
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                If PurchaseTypeComboBox.SelectedItem.ToString() = "GST" Then
                    If Not sdr("CessRate") Is DBNull.Value Then
                        CessComboBox.Text = CStr(Val(sdr("CessRate")))
                    End If
                End If
            End If
        Else
            QuantityBox.Text = ""
            UnitComboBox.Text = ""
            PurchasePriceBox.Text = ""
            CessComboBox.Text = ""
            ProductDiscountTextBox.Text = ""
        End If
        sdr.Close()
        _connection.Close()
    End Sub

    'FILL DATA ACCORDING TO ITEM NAME FROM PRODUCT MASTER BY PRODUCT NAME

    Private Sub FillItemByName(item As String)

        _connection.Open()
        ' Unlike the lookup by Id, this query also reads IGSTRate, and a miss clears the item tax
        ' box as well.
        Dim sql = "select UoM, PurchasePrice, CessRate, IGSTRate from ProductMaster where ProductName = @Name and Deleted = 0 and Status = 1"
        Dim cmd = New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("Name", item)
        Dim sdr = cmd.ExecuteReader()
        If sdr.Read() Then
            If Not sdr("UoM") Is DBNull.Value Then
                UnitComboBox.Text = sdr("UoM").ToString
            Else
                UnitComboBox.Text = ""
            End If

            If Not sdr("PurchasePrice") Is DBNull.Value Then
                PurchasePriceBox.Text = AppUtilities.FormatAmount(CDec(sdr("PurchasePrice")))
            End If

            QuantityBox.Text = "1"

            Dim decTotalPrice As Decimal = 0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(decTotalPrice)
            Else
                decTotalPrice = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                TotalPriceBox.Text = AppUtilities.FormatAmount(decTotalPrice)
            End If

            If Not sdr("IGSTRate") Is DBNull.Value Then
                ' The product's IGST rate goes into the item tax box only for GST purchases,
                ' formatted by AppUtilities.FormatAmount.
                If (PurchaseTypeComboBox.SelectedItem.ToString() = "GST") Then
                    ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(sdr("IGSTRate")))
                End If
            End If

            If My.Forms.DashboardForm.GstCessEnabled = True Then
                If PurchaseTypeComboBox.SelectedItem.ToString() = "GST" Then
                    If Not sdr("CessRate") Is DBNull.Value Then
                        CessComboBox.Text = CStr(Val(sdr("CessRate")))
                    End If
                End If
            End If

            ' When units are locked (ShowLogo True), focus moves to quantity so the user can type
            ' it next.
            If Defaults.ShowLogo = True Then
                QuantityBox.Focus()
            End If
        Else
            QuantityBox.Text = ""
            UnitComboBox.Text = ""
            PurchasePriceBox.Text = ""
            CessComboBox.Text = ""
            ItemTaxComboBox.Text = ""
            ProductDiscountTextBox.Text = ""
        End If
        sdr.Close()
        _connection.Close()
    End Sub

    'PERFORM CALCULATION WHEN QTY CHANGE IN DETAILS
    Private Sub RecalculateAmount(sender As Object, e As EventArgs) Handles QuantityBox.TextChanged
        ' Only typing in the quantity box recalculates; quantity text set by code, as in
        ' FillItemById, does not, because the box is not focused then.
        If QuantityBox.Focused = True Then
            Dim decTotalPrice As Decimal = 0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(decTotalPrice)
            Else
                ' Total is quantity times price less the percent discount, rounded to 2 places;
                ' for example 3 × 200 with 10 gives 600 − 60 = 540.00.
                decTotalPrice = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                Dim decDiscPrice As Decimal = 0
                If Val(ProductDiscountTextBox.Text) > 0 Then
                    decDiscPrice = decTotalPrice * Val(ProductDiscountTextBox.Text) / 100
                End If
                decTotalPrice = decTotalPrice - decDiscPrice
                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(decTotalPrice, 2))
            End If
        End If
    End Sub

    Private Sub DispatchEvent(sender As Object, e As EventArgs) Handles TotalPriceBox.TextChanged
        ' Every change to the total text is passed to NumericTypes.Execute, together with the
        ' form, the sender and the event arguments.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub AddItemToBill(sender As Object, e As EventArgs) Handles AddButton.Click

        ' Adding a line needs either the Add or the Update right on "purchase_bill"; a user with
        ' neither gets the access-denied message.
        If UserRights.IsAllowed("purchase_bill", "Add") = False And UserRights.IsAllowed("purchase_bill", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            'FUNCTION CALLED TO VALIDATE ITEM NAME
            If DatabaseChecks.ProductNameExists(Trim(ItemNameBox.Text)) = False Then
                ' An unknown product name shows the product error icon, shows a message only if
                ' ConfirmActions is on, returns focus to the name box and stops.
                If My.Forms.DashboardForm.AllowQuickProductAdd = True Then
                    ProductErrorIcon.Visible = True
                    If My.Forms.DashboardForm.ConfirmActions = True Then
                        MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemNameBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    ItemNameBox.Focus()
                    Exit Sub
                Else
                    ProductErrorIcon.Visible = True
                    If My.Forms.DashboardForm.ConfirmActions = True Then
                        MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemNameBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    ItemNameBox.Focus()
                    Exit Sub
                End If
            Else
                ProductErrorIcon.Visible = False
            End If

            ' A product that exists but is inactive is refused with a message, whatever
            ' ConfirmActions says.
            If DatabaseChecks.IsActiveProductName(Trim(ItemNameBox.Text)) = False Then
                MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemNameBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim itemName As String = Trim(ItemNameBox.Text)
            Dim unit As String = Trim(UnitComboBox.Text)
            Dim qty As String = Trim(QuantityBox.Text)
            ' Passing the price through Val gives a plain number string; for example " 250.00 "
            ' becomes "250". It is stored as PriceBeforeDiscount.
            Dim price As String = Val(Trim(PurchasePriceBox.Text)).ToString
            Dim paidOnPrice As String = String.Empty
            Dim totalPrice As String = Trim(TotalPriceBox.Text)
            Dim itemType As String = BillingData.GetProductTypeByName(itemName)
            Dim Discount As String = Trim(ProductDiscountTextBox.Text)
            Dim cess As String = Trim(CessComboBox.Text)
            Dim description As String = Trim(ProductDescriptionBox.Text)
            Dim itemNameDescription As String = String.Empty

            ' Any empty required field, or a zero quantity or total, shows the matching error
            ' icons; the add steps lie in the Else branch, so no row is added even when no message
            ' appears.
            If itemName = "" Or
               unit = "" Or
               qty = "" Or
               Trim(PurchasePriceBox.Text) = "" Or
               totalPrice = "" Or
               Val(totalPrice) = 0 Or
               Val(qty) = 0 Then

                If unit = "" Then
                    UomErrorIcon.Visible = True
                Else
                    UomErrorIcon.Visible = False
                End If

                If itemName = "" Then
                    ProductErrorIcon.Visible = True
                Else
                    ProductErrorIcon.Visible = False
                End If

                If qty = "" Or Val(qty) = 0 Then
                    QuantityErrorIcon.Visible = True
                Else
                    QuantityErrorIcon.Visible = False
                End If

                If Trim(PurchasePriceBox.Text) = "" Then
                    PurchasePriceErrorIcon.Visible = True
                Else
                    PurchasePriceErrorIcon.Visible = False
                End If

                If totalPrice = "" Or Val(totalPrice) = 0 Then
                    AmountErrorIcon.Visible = True
                Else
                    AmountErrorIcon.Visible = False
                End If


                If My.Forms.DashboardForm.ConfirmActions = True Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

            Else
                UomErrorIcon.Visible = False
                ProductErrorIcon.Visible = False
                QuantityErrorIcon.Visible = False
                PurchasePriceErrorIcon.Visible = False
                AmountErrorIcon.Visible = False

                Dim decPrice As Decimal = 0
                ' The stored purchase price is the price after the item discount; for example 250
                ' with 10 gives 250 − 25 = 225.00, saved as paidOnPrice.
                decPrice = CType(Val(PurchasePriceBox.Text), Decimal)
                Dim decDiscPrice As Decimal = 0
                decDiscPrice = decPrice * Val(ProductDiscountTextBox.Text) / 100
                decPrice = Decimal.Round(decPrice - decDiscPrice, 2)

                paidOnPrice = decPrice.ToString

                Dim ProductId As String = BillingData.GetProductIdByName(itemName)
                ' The product type looked up by Id supplies the category, such as "Apparel", used
                ' for the tax overrides below.
                Dim itemCategory As String = BillingData.GetProductType(ProductId)

                ' Without a description the grid text is just the name; otherwise the description
                ' follows the name on a new line.
                If Trim(ProductDescriptionBox.Text) = "" Then
                    itemNameDescription = itemName
                Else
                    itemNameDescription = itemName & Environment.NewLine & description
                End If

                Dim rowId As Integer
                ' New rows are numbered by count; for example, with 3 rows already present the new
                ' row gets Id 4.
                If ItemsTable.Rows.Count <= 0 Then
                    rowId = 1
                Else
                    rowId = ItemsTable.Rows.Count + 1
                End If

                Dim cgst As String = String.Empty
                Dim sgst As String = String.Empty
                Dim igst As String = String.Empty
                ' The product's stored rates come back in order: CGST, SGST, IGST.
                Dim taxRates As String() = BillingData.GetProductTaxRatesByName(itemName)
                cgst = taxRates(0)
                sgst = taxRates(1)
                igst = taxRates(2)

                ' An edited item tax replaces the stored rates, split evenly; for example an IGST
                ' of 18 gives CGST 9 and SGST 9.
                If My.Forms.DashboardForm.ItemTaxEditable = True AndAlso ItemTaxComboBox.Text <> "" Then
                    igst = Trim(ItemTaxComboBox.Text)
                    cgst = CStr(Math.Round(Val(igst) / 2, 2))
                    sgst = cgst
                End If

                ' For products, Apparel and Footwear use their own tax rate when a price limit is
                ' set and the pre-discount price is at or below it. For example, with a limit of
                ' 1000 and a price of 800, the Apparel rate applies and is split in half.
                If itemType = "Product" Then
                    Select Case itemCategory
                        Case "Apparel"
                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(Trim(PurchasePriceBox.Text)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                igst = My.Forms.DashboardForm.ApparelTaxRate
                                cgst = CStr(Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2))
                                sgst = cgst
                            End If
                        Case "Footwear"
                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(Trim(PurchasePriceBox.Text)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                igst = My.Forms.DashboardForm.FootwearTaxRate
                                cgst = CStr(Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2))
                                sgst = cgst
                            End If
                    End Select
                End If

                Dim I As Integer = 0
                ' Looks for a row with the same product and the same discounted price. When none
                ' matches the index is negative and a new row is added; the same product at a
                ' different price gets its own row.
                I = ItemsTable.Rows.IndexOf(ItemsTable.Select(String.Format("ItemId = {0} and PurchasePrice = {1}", ProductId, paidOnPrice)).FirstOrDefault())

                If I < 0 Then
                    ' The values follow the ItemsTable column order: Id, ItemId, name, unit, qty,
                    ' discounted price, total, CGST, SGST, IGST, cess, discount, pre-discount
                    ' price, description, and name with description.
                    ItemsTable.Rows.Add(New Object() {rowId,
                                            ProductId,
                                            itemName,
                                            unit,
                                            qty,
                                            paidOnPrice,
                                            totalPrice,
                                            Val(cgst),
                                            Val(sgst),
                                            Val(igst),
                                            cess,
                                            Discount,
                                            price,
                                            description,
                                            itemNameDescription})
                Else
                    'Add qty and total price
                    If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
                        ' A repeat adds to the existing line; for example an existing Qty of 2
                        ' plus 3 gives 5, summed as Decimal or Integer depending on
                        ' DecimalQuantityEnabled, and the totals are summed as Decimal.
                        ItemsTable.Rows(I).Item("Qty") = CType(qty, Decimal) + CType(ItemsTable.Rows(I).Item("Qty"), Decimal)
                    Else
                        ItemsTable.Rows(I).Item("Qty") = CType(qty, Integer) + CType(ItemsTable.Rows(I).Item("Qty"), Integer)
                    End If
                    ItemsTable.Rows(I).Item("TotalPrice") = CType(totalPrice, Decimal) + CType(ItemsTable.Rows(I).Item("TotalPrice"), Decimal)
                End If

                'Set Format and Datasource

                ItemsGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
                ' Grid columns 4 and 5 are formatted with the en-IN culture before the table is
                ' bound again and the selection is cleared.
                ItemsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
                ItemsGrid.DataSource = CType(ItemsTable, DataTable)
                ItemsGrid.ClearSelection()

                ' Once the row is stored the inputs are cleared and the tax columns refreshed,
                ' then focus returns to the empty code box, ready for the next item.
                ClearInputs()
                UpdateTaxColumns()

                CodeTextBox.Focus()
                CodeTextBox.Text = ""
            End If
        End If

    End Sub

End Class
