' Sets up the sale-return form when it loads and fills its lookup lists. The Load handler reads
' switches from Defaults and the dashboard form. It binds the state, client, unit, invoice, cess,
' tax and payment lists through the shared _connection, and builds the columns of ItemsTable and
' SummaryTable. It then either starts a blank return or loads the one whose document number the
' dashboard handed over. The state, client, invoice, unit and product lists have their
' SelectedIndexChanged handlers detached around programmatic changes, so a reset doesn't run their
' handlers. The line-total handlers work out the total from quantity, rate and discount, and
' RefreshTaxDisplay switches the tax controls and grid columns by invoice type before it sets the
' balance.
Imports System.Data.SqlServerCe

Partial Public Class SaleReturnForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copied from DashboardForm.DefaultTaxMethod at load. RefreshTaxDisplay shows the GST columns
    ''' and tax summary only when it is 0 or 1. Any other value gives the summary without tax, even
    ''' for a GST invoice.
    ''' </summary>
    Private invoiceDateAllow As Integer
    ''' <summary>
    ''' Kept in step with TypeComboBox: index 0 is "Non GST", 1 is "GST" and 2 is "Bill of Supply".
    ''' It is set at load and by OnGstTypeChanged.
    ''' </summary>
    Friend InvoiceSaleType As String
    ''' <summary>
    ''' True only when the state text equals Defaults.SmtpHost. Only OnStateChanged sets it.
    ''' </summary>
    Private isLocalState As Boolean
    ''' <summary>
    ''' Chosen together with SerialNumberLabel from Defaults.SerialLabel. For example, "Barcode"
    ''' gives "Barcode :", and any value not listed gives "S/N :".
    ''' </summary>
    Private serialCaption As String
    ''' <summary>
    ''' Reset to False wherever the unit text is cleared with the handler detached.
    ''' </summary>
    Private isUOMComboKeyPress As Boolean

    ''' <summary>
    ''' RefreshTaxDisplay reads TypeComboBox.SelectedItem, so the type index must be set first, as
    ''' the Select Case below does before any refresh can run.
    ''' </summary>
    Private Sub InitializeSaleForm(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        ' A user who holds the View right on "global_date_lock" can't change the date.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DatePicker.Enabled = False
        End If
        ' Layout stays suspended until ResumeLayout at the end, so the many visibility and width
        ' changes are laid out once.
        Me.SuspendLayout()
        ' With ShowRate the rate can be typed and the calculator icon is shown; without it the
        ' rate is read-only.
        If Defaults.ShowRate Then
            SalePriceTextBox.ReadOnly = False
            SalePriceCalcIcon.Visible = True
        Else
            SalePriceCalcIcon.Visible = False
            SalePriceTextBox.ReadOnly = True
        End If
        Select Case Defaults.SerialLabel
            Case "Part No"
                SerialNumberLabel.Text = "Part No."
                serialCaption = "Part No. :"
            Case "Barcode"
                SerialNumberLabel.Text = "Barcode"
                serialCaption = "Barcode :"
            Case "Batch No"
                SerialNumberLabel.Text = "Batch No."
                serialCaption = "Batch No. :"
            Case Else
                SerialNumberLabel.Text = "Serial No."
                serialCaption = "S/N :"
        End Select
        If Not Defaults.ShowSerialColumn Then
            SerialNumberTextBox.Visible = False
            SerialNumberLabel.Visible = False
            ' With the serial box and label hidden, the description box is widened to 1047 to take
            ' their room.
            ProductDescriptionTextBox.Width = 1047
        End If
        If My.Forms.DashboardForm.RewardPointsEnabled Then
            LoadRewardSettings()
        End If
        ResetLabelCaptions()
        ' Needs at least one reason item in the list, or setting index 0 throws.
        ReasonComboBox.SelectedIndex = 0
        MobileMandatoryLabel.Visible = False
        ClientComboBox.Visible = False
        ClientNameTextBox.Text = ""
        ClientNameTextBox.Visible = True
        invoiceDateAllow = My.Forms.DashboardForm.DefaultTaxMethod
        DatePicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)

        ' The handler is detached while the index is set, so OnGstTypeChanged doesn't run here.
        ' InvoiceSaleType is set by hand instead, and the GSTIN and shipping-tax controls keep
        ' their designed state.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
                TypeComboBox.SelectedIndex = 1
                InvoiceSaleType = "GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
            Case "Bill of Supply"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
                TypeComboBox.SelectedIndex = 2
                InvoiceSaleType = "Bill of Supply"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
            Case Else
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
                TypeComboBox.SelectedIndex = 0
                InvoiceSaleType = "Non GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
        End Select
        ' These switches only set the starting state. RefreshTaxDisplay later disables both combos
        ' again for Non GST and Bill of Supply.
        If My.Forms.DashboardForm.GstCessEnabled Then
            CessComboBox.Enabled = True
            CessComboBox.TabStop = True
        Else
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
        End If
        If My.Forms.DashboardForm.ItemTaxEditable Then
            ItemTaxComboBox.Enabled = True
            ItemTaxComboBox.TabStop = True
        Else
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
        End If
        ' Focus goes to the first control the user can change: the type combo if changing the type
        ' is allowed, else the date.
        If My.Forms.DashboardForm.AllowInvoiceTypeChange Then
            TypeComboBox.Enabled = True
            TypeComboBox.Focus()
        Else
            TypeComboBox.Enabled = False
            DatePicker.Focus()
        End If
        ' DefaultCustomerType 1 picks the client radio. Any other value picks guest and names the
        ' customer "CASH". Checking a radio runs OnCreditChecked or OnCashChecked.
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            ClientRadio.Checked = True
        Else
            GuestRadio.Checked = True
            ClientNameTextBox.Text = "CASH"
        End If
        If My.Forms.DashboardForm.AllowCustomerTypeChange Then
            ClientRadio.Enabled = True
            GuestRadio.Enabled = True
        Else
            ClientRadio.Enabled = False
            GuestRadio.Enabled = False
        End If
        ' Each loader opens and closes _connection itself, so they run one after another. Index 0
        ' of the payment list always exists, because BindPaymentModes always appends five fixed
        ' modes.
        BindStateList()
        BindClients()
        BindUnitList()
        BindRecentInvoices()
        BindCessRateList()
        BindIgstRateList()
        BindPaymentModes()
        PaymentModeComboBox.SelectedIndex = 0
        ' A non-empty Defaults.SmtpHost presets the state with OnStateChanged detached.
        ' isLocalState therefore keeps its default False, and no tax refresh runs from this step.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        End If
        ' Columns are added to the tables once per load. Adding the same names again would throw a
        ' duplicate-name error.
        CreateItemsColumns()
        CreateTaxColumns()
        ItemsGridView.AutoGenerateColumns = False
        ItemsGridView.RowTemplate.Height = 30
        HideTertiaryPanels()
        HideSecondaryPanels()
        ' An empty DocumentNumber starts a new return; otherwise that number is loaded. In both
        ' cases CallerForm is moved into _pendingClientId and cleared on the dashboard, so a later
        ' form won't pick it up again.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            If My.Forms.DashboardForm.CallerForm <> String.Empty Then
                _pendingClientId = My.Forms.DashboardForm.CallerForm
                My.Forms.DashboardForm.CallerForm = String.Empty
            End If
            If My.Forms.DashboardForm.AutoFillDeliveryTerms Then
                DeliveryTermsTextBox.Text = BillingData.GetAutoSavedDelTerms("")
            End If
            ' For a new return the tax display is refreshed now, and SelectedId is taken into
            ' _pendingReference and cleared the same way.
            RefreshTaxDisplay()
            _pendingReference = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty
        Else
            If My.Forms.DashboardForm.CallerForm <> String.Empty Then
                _pendingClientId = My.Forms.DashboardForm.CallerForm
                My.Forms.DashboardForm.CallerForm = String.Empty
            End If
            ' The number is kept in _moduleName before the dashboard copy is cleared, and
            ' LoadSaleReturn is called with it.
            _moduleName = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            LoadSaleReturn(_moduleName)
        End If
        Me.ResumeLayout()
    End Sub

    Private Sub HideSecondaryPanels()
        ShippingCurrencyLabel.Visible = False
        ShippingAmountTextBox.Visible = False
    End Sub

    Private Sub HideTertiaryPanels()
        ShippingAmountTextBox.Visible = False
        ShippingCurrencyLabel.Visible = False
    End Sub

    ''' <summary>
    ''' Qty, TotalPrice, the rates and DiscountPercent are String columns, while SalePrice,
    ''' FinalSalePrice and MRP are Decimal. Code that reads the text columns must parse them.
    ''' </summary>
    Private Sub CreateItemsColumns()
        ItemsTable.Columns.Add("Id", GetType(Integer))
        ItemsTable.Columns.Add("RecordId", GetType(Integer))
        ItemsTable.Columns.Add("ItemId", GetType(Integer))
        ItemsTable.Columns.Add("ItemName", GetType(String))
        ItemsTable.Columns.Add("UoM", GetType(String))
        ItemsTable.Columns.Add("Qty", GetType(String))
        ItemsTable.Columns.Add("SalePrice", GetType(Decimal))
        ItemsTable.Columns.Add("TotalPrice", GetType(String))
        ItemsTable.Columns.Add("CgstRate", GetType(String))
        ItemsTable.Columns.Add("SgstRate", GetType(String))
        ItemsTable.Columns.Add("IgstRate", GetType(String))
        ItemsTable.Columns.Add("DiscountPercent", GetType(String))
        ItemsTable.Columns.Add("Description", GetType(String))
        ItemsTable.Columns.Add("ItemNameDescription", GetType(String))
        ItemsTable.Columns.Add("SerialNo", GetType(String))
        ItemsTable.Columns.Add("FinalSalePrice", GetType(Decimal))
        ItemsTable.Columns.Add("MRP", GetType(Decimal))
        ItemsTable.Columns.Add("ExpiryDate", GetType(String))
        ItemsTable.Columns.Add("CessRate", GetType(String))
        ItemsTable.Columns.Add("UIUoM", GetType(String))
        ItemsTable.Columns.Add("UIQty", GetType(String))

    End Sub
    ''' <summary>
    ''' Summary rows carry a type, GST percent and caption as text, with only Amount stored as
    ''' Decimal.
    ''' </summary>
    Private Sub CreateTaxColumns()
        SummaryTable.Columns.Add("Type", GetType(String))
        SummaryTable.Columns.Add("GstPercent", GetType(String))
        SummaryTable.Columns.Add("Text", GetType(String))
        SummaryTable.Columns.Add("Amount", GetType(Decimal))
    End Sub
    ''' <summary>
    ''' Every currency label shows Defaults.CurrencySymbol.
    ''' </summary>
    Private Sub ResetLabelCaptions()
        Sign1Label.Text = Defaults.CurrencySymbol
        Sign2Label.Text = Defaults.CurrencySymbol
        PriceSignLabel.Text = Defaults.CurrencySymbol
        BalanceSignLabel.Text = Defaults.CurrencySymbol
        ShippingCurrencyLabel.Text = Defaults.CurrencySymbol
        PayAmountSignLabel.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' With OnStateChanged detached, binding and blanking the text neither set isLocalState nor
    ''' refresh the tax display. The empty text leaves no state chosen.
    ''' </summary>
    Private Sub BindStateList()
        RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        StateComboBox.ValueMember = "StateName"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")

        StateComboBox.Text = ""
        AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
    End Sub
    ''' <summary>
    ''' The DataSource is set while UomComboBox_SelectedIndexChanged is still attached, so the
    ''' binding itself can raise it.
    ''' </summary>
    Private Sub BindUnitList()
        UomComboBox.ValueMember = "UnitName"
        UomComboBox.DisplayMember = "UnitName"
        UomComboBox.DataSource = BillingData.LoadLookupTable("unit")

        ' Only the text reset is kept away from UomComboBox_SelectedIndexChanged. The flag is reset together
        ' with the text.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        isUOMComboKeyPress = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' The cess list, like the tax list below, is bound from its lookup table and then has its text
    ''' cleared, so no rate is preselected.
    ''' </summary>
    Private Sub BindCessRateList()
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")

        CessComboBox.Text = ""
    End Sub
    Private Sub BindIgstRateList()

        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")

        ItemTaxComboBox.Text = ""
    End Sub
    ''' <summary>
    ''' Bank rows come first, from the first column of each row, then the five fixed modes. With no
    ''' bank rows, index 0 is "Cheque".
    ''' </summary>
    Private Sub BindPaymentModes()
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To dt.Rows.Count - 1
            PaymentModeComboBox.Items.Add(dt.Rows.Item(i).Item(0).ToString)
        Next

        PaymentModeComboBox.Items.Add("Cheque")
        PaymentModeComboBox.Items.Add("Card Payment")
        PaymentModeComboBox.Items.Add("Mobile Wallet")
        PaymentModeComboBox.Items.Add("Demand Draft")
        PaymentModeComboBox.Items.Add("Bank Transfer")
    End Sub
    ''' <summary>
    ''' The argument is matched against InvTranId, so it selects the lines of one invoice. An empty
    ''' argument unbinds and clears the product list instead.
    ''' </summary>
    Private Sub LoadParticulars(ClientId As String)
        If ClientId = String.Empty Then
            RemoveHandler ProductNameComboBox.SelectedIndexChanged, AddressOf OnItemChanged
            ProductNameComboBox.DataSource = Nothing
            ProductNameComboBox.Items.Clear()
            ProductNameComboBox.Text = ""
            AddHandler ProductNameComboBox.SelectedIndexChanged, AddressOf OnItemChanged
        Else
            Dim selectedInvDa As New SqlCeDataAdapter
            Dim selectedInvSelectCommand As SqlCeCommand
            Dim selectedInvDs As New DataSet()
            Dim selectedInvSelectQuery As String = Nothing
            selectedInvSelectQuery = "Select Id, ItemName from SaleInvoiceParticulars where InvTranId = @InvTranId and Deleted = 0 order by Id ASC"
            ' _connection is shared by every loader in this form. It must be closed on entry,
            ' because each method opens it and closes it again itself.
            _connection.Open()
            selectedInvSelectCommand = New SqlCeCommand(selectedInvSelectQuery, _connection)
            selectedInvSelectCommand.Parameters.AddWithValue("InvTranId", ClientId)
            selectedInvDa.SelectCommand = selectedInvSelectCommand
            selectedInvDa.Fill(selectedInvDs)
            selectedInvDa.Dispose()
            selectedInvSelectCommand.Dispose()
            _connection.Close()
            ' A "Select" row with Id 0 is put at index 0, so real items start at index 1.
            ' RefreshTaxDisplay relies on this when it checks SelectedIndex > 0.
            Dim newClientRowBlank As DataRow = selectedInvDs.Tables(0).NewRow()
            newClientRowBlank("Id") = "0"
            newClientRowBlank("ItemName") = "Select"
            selectedInvDs.Tables(0).Rows.InsertAt(newClientRowBlank, 0)
            ' Detached so that binding and blanking the text don't run OnItemChanged.
            RemoveHandler ProductNameComboBox.SelectedIndexChanged, AddressOf OnItemChanged
            ProductNameComboBox.DataSource = selectedInvDs.Tables(0)
            ProductNameComboBox.ValueMember = "Id"
            ProductNameComboBox.DisplayMember = "ItemName"
            ProductNameComboBox.Text = ""
            AddHandler ProductNameComboBox.SelectedIndexChanged, AddressOf OnItemChanged
        End If
    End Sub
    ''' <summary>
    ''' Loads the distinct names of clients that aren't deleted, sorted. The name is both value and
    ''' display, so a selection is resolved by name in SearchClientsByName.
    ''' </summary>
    Private Sub BindClients()
        Dim clientDa As New SqlCeDataAdapter
        Dim clientSelectCommand As SqlCeCommand
        Dim clientDs As New DataSet()
        Dim clientSelectQuery As String = Nothing

        clientSelectQuery = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"

        _connection.Open()

        clientSelectCommand = New SqlCeCommand(clientSelectQuery, _connection)
        clientDa.SelectCommand = clientSelectCommand
        clientDa.Fill(clientDs)

        clientDa.Dispose()
        clientSelectCommand.Dispose()
        _connection.Close()
        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientSelected
        ClientComboBox.DataSource = clientDs.Tables(0)
        ClientComboBox.ValueMember = "FullName"
        ClientComboBox.DisplayMember = "FullName"
        ClientComboBox.Text = ""
        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientSelected
    End Sub
    ''' <summary>
    ''' Only the 100 newest invoices that aren't deleted, by descending Id, are offered. Older ones
    ''' can't be picked here.
    ''' </summary>
    Private Sub BindRecentInvoices()
        Dim selectedInvDa As New SqlCeDataAdapter
        Dim selectedInvSelectComment As SqlCeCommand
        Dim selectedInvDs As New DataSet()
        Dim selectedInvSelectQuery As String = Nothing

        selectedInvSelectQuery = "SELECT TOP 100 Id, InvoiceNo FROM SaleInvoices where Deleted = 0 ORDER BY ID DESC"

        _connection.Open()

        selectedInvSelectComment = New SqlCeCommand(selectedInvSelectQuery, _connection)
        selectedInvDa.SelectCommand = selectedInvSelectComment
        selectedInvDa.Fill(selectedInvDs)

        selectedInvDa.Dispose()
        selectedInvSelectComment.Dispose()
        _connection.Close()
        RemoveHandler InvoiceNoComboBox.SelectedIndexChanged, AddressOf OnInvoiceSelected
        InvoiceNoComboBox.DataSource = selectedInvDs.Tables(0)
        InvoiceNoComboBox.ValueMember = "Id"
        InvoiceNoComboBox.DisplayMember = "InvoiceNo"
        InvoiceNoComboBox.Text = ""
        AddHandler InvoiceNoComboBox.SelectedIndexChanged, AddressOf OnInvoiceSelected
    End Sub
    Private Sub HideOptionalPanels()
        ShippingAmountTextBox.Visible = False
        ShippingCurrencyLabel.Visible = False
    End Sub
    ''' <summary>
    ''' Compares the state text exactly with Defaults.SmtpHost, then redraws the tax display so the
    ''' local flag is applied.
    ''' </summary>
    Private Sub OnStateChanged(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles StateComboBox.SelectedIndexChanged
        If Defaults.SmtpHost = StateComboBox.Text Then
            isLocalState = True
        Else
            isLocalState = False
        End If
        RefreshTaxDisplay()
    End Sub
    Private Sub OnGstTypeChanged(ByVal sender As Object, e As System.EventArgs) Handles TypeComboBox.SelectedIndexChanged

        ' Non GST (index 0) disables the GSTIN box and empties it. The other two types enable it.
        If TypeComboBox.SelectedIndex = 0 Then
            ClientGstinTextBox.Enabled = False
            ClientGstinTextBox.Text = ""
        Else
            ClientGstinTextBox.Enabled = True
        End If

        Select Case TypeComboBox.SelectedIndex
            Case 0

                InvoiceSaleType = "Non GST"
                ShippingTaxComboBox.Text = ""
                ShippingTaxComboBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorPicture.Visible = False
            ' GST shows the shipping tax controls only when shipping is checked. With shipping
            ' unchecked they stay as they were.
            Case 1

                InvoiceSaleType = "GST"
                If Me.ShippingCheckBox.Checked = True Then
                    ShippingTaxComboBox.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxErrorPicture.Visible = False

                End If
            ' Bill of Supply clears and hides the shipping tax controls, the same as Non GST.
            Case 2
                InvoiceSaleType = "Bill of Supply"
                ShippingTaxComboBox.Text = ""
                ShippingTaxComboBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorPicture.Visible = False

        End Select

        RefreshTaxDisplay()
    End Sub
    ''' <summary>
    ''' A guest sale is named "CASH". The amount mark is shown and the mobile mark is hidden.
    ''' </summary>
    Private Sub OnCashChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuestRadio.CheckedChanged
        If GuestRadio.Checked = True Then

            MobileMandatoryLabel.Visible = False
            AmountMandatoryLabel.Visible = True
            ClientComboBox.Visible = False
            ClientNameTextBox.Text = "CASH"
            ClientNameTextBox.Visible = True
            ClientInfoLabel.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' ValidateNewClientName is detached while the combo is shown and blanked, so the reset isn't
    ''' checked as a new name.
    ''' </summary>
    Private Sub OnCreditChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientRadio.CheckedChanged
        If ClientRadio.Checked = True Then

            MobileMandatoryLabel.Visible = True
            AmountMandatoryLabel.Visible = False
            ClientNameTextBox.Visible = False
            RemoveHandler Me.ClientComboBox.Leave, AddressOf ValidateNewClientName
            ClientComboBox.Visible = True
            ClientComboBox.Text = ""
            AddHandler Me.ClientComboBox.Leave, AddressOf ValidateNewClientName


        End If
    End Sub
    Private Sub OnClientSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientComboBox.SelectedIndexChanged
        ' Runs the search only for non-empty text with a real selection. An index of -1 or blank
        ' text does nothing.
        If ClientComboBox.Text <> "" AndAlso ClientComboBox.SelectedIndex >= 0 Then
            SearchClientsByName()
        End If
    End Sub
    ''' <summary>
    ''' Reads one client row by ClientId into the boxes. ShowClientBalance runs only when the row is
    ''' found.
    ''' </summary>
    Private Sub LoadClientDetails(ClientId As String)
        _connection.Open()
        Dim qry As String = "Select MobileNo, Address, State, GSTIN from ClientRegister where ClientId = @ClientId"
        Dim ClientAddCmd As SqlCeCommand = New SqlCeCommand(qry, _connection)
        ClientAddCmd.Parameters.AddWithValue("ClientId", ClientId)
        Dim ClientAddDR As SqlCeDataReader = ClientAddCmd.ExecuteReader
        ' A NULL mobile, address or GSTIN blanks its box, and a NULL state is left as shown. A
        ' client that isn't found clears the boxes.
        If ClientAddDR.Read Then
            If ClientAddDR("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = ClientAddDR("MobileNo").ToString
            Else
                MobileTextBox.Text = ""
            End If
            If ClientAddDR("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = ClientAddDR("Address").ToString
            Else
                AddressTextBox.Text = ""
            End If
            If ClientAddDR("State") IsNot DBNull.Value Then
                StateComboBox.Text = ClientAddDR("State").ToString
            End If
            If ClientAddDR("GSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = ClientAddDR("GSTIN").ToString
            Else
                ClientGstinTextBox.Text = ""
            End If
            ShowClientBalance(ClientId)
        Else
            MobileTextBox.Text = ""
            AddressTextBox.Text = ""
            ClientGstinTextBox.Text = ""
            ClientInfoLabel.Visible = False
        End If
        ClientAddDR.Close()
        _connection.Close()
    End Sub
    ''' <summary>
    ''' Clears the item-entry boxes. The unit text is cleared with its handler detached and the flag
    ''' reset, as in BindUnitList.
    ''' </summary>
    Private Sub ClearFormFields()
        ProductNameComboBox.Text = ""
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        isUOMComboKeyPress = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        MrpTextBox.Text = ""
        QuantityTextBox.Text = ""
        SalePriceTextBox.Text = ""
        ' The total is blanked after quantity and rate, because clearing those makes their
        ' TextChanged handlers write a zero total.
        TotalPriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CessComboBox.Text = ""

    End Sub
    ''' <summary>
    ''' Val reads the leading number, so text that isn't a number counts as 0. A quantity of 0 or
    ''' less gives a zero total. Example: qty 3, rate 50 and discount 10 give 150 - 15 = 135, shown
    ''' as FormatAmount(135.00).
    ''' </summary>
    Private Sub QuantityTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuantityTextBox.TextChanged
        Dim totalPrice As Decimal = 0
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalPrice, 2))
            Exit Sub
        End If
        totalPrice = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
        Dim discountAmount As Decimal = 0
        If Val(ProductDiscountTextBox.Text) > 0 Then
            discountAmount = Convert.ToDouble(totalPrice) * Val(ProductDiscountTextBox.Text) / 100
        End If
        totalPrice = totalPrice - discountAmount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalPrice, 2))
    End Sub
    ''' <summary>
    ''' Uses the same formula as the quantity handler, so changing the rate updates the total in the
    ''' same way.
    ''' </summary>
    Private Sub OnRateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalePriceTextBox.TextChanged
        Dim totalPrice As Decimal = 0
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalPrice, 2))
            Exit Sub
        End If
        totalPrice = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
        Dim discountAmount As Decimal = 0
        If Val(ProductDiscountTextBox.Text) > 0 Then
            discountAmount = Convert.ToDouble(totalPrice) * Val(ProductDiscountTextBox.Text) / 100
        End If
        totalPrice = totalPrice - discountAmount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalPrice, 2))
    End Sub
    Private Sub OnDiscountPercentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductDiscountTextBox.TextChanged
        ' A discount above 100 is replaced by "100", with the caret put at the end. That
        ' assignment raises this handler again, and both passes give the same total: at 100
        ' percent the total is 0.
        If (Val(ProductDiscountTextBox.Text) > 100) Then
            ProductDiscountTextBox.Text = "100"
            ProductDiscountTextBox.Select(ProductDiscountTextBox.Text.Length, 0)
        End If

        Dim totalPrice As Decimal = 0
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalPrice, 2))
            Exit Sub
        End If
        totalPrice = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
        Dim discountAmount As Decimal = 0
        If Val(ProductDiscountTextBox.Text) > 0 Then
            discountAmount = Convert.ToDouble(totalPrice) * Val(ProductDiscountTextBox.Text) / 100
        End If
        totalPrice = totalPrice - discountAmount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalPrice, 2))
    End Sub
    ''' <summary>
    ''' Non GST and Bill of Supply disable and clear cess and item tax, hide grid columns 6 and 7,
    ''' widen column 1 from 308 to 458, and build the summary without tax.
    ''' </summary>
    Private Sub RefreshTaxDisplay()
        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
            ItemTaxComboBox.Text = ""
            ItemsGridView.Columns(6).Visible = False
            ItemsGridView.Columns(7).Visible = False
            ItemsGridView.Columns(1).Width = 458
            BuildSummaryWithoutTax()
        End If
        If TypeComboBox.SelectedItem.ToString = "GST" Then
            ' Only tax methods 0 and 1 show the tax columns. TabStop isn't set back in this
            ' branch, so after a switch from a non-GST type the combos are enabled but skipped by
            ' Tab.
            If invoiceDateAllow = 1 OrElse invoiceDateAllow = 0 Then
                If My.Forms.DashboardForm.GstCessEnabled Then
                    CessComboBox.Enabled = True
                End If
                If My.Forms.DashboardForm.ItemTaxEditable Then
                    ItemTaxComboBox.Enabled = True
                End If
                ' Index 0 is the "Select" row, so only a real product looks up its rates. The
                ' third entry from GetProductTaxRatesByName fills the item tax box.
                If ProductNameComboBox.SelectedIndex > 0 Then
                    Dim strTempQtyName As String = (CType(ProductNameComboBox.SelectedItem, DataRowView)).Row.Field(Of String)("ItemName")

                    If strTempQtyName <> "" Then
                        Dim tempChargeGst As String() = BillingData.GetProductTaxRatesByName(strTempQtyName)
                        ItemTaxComboBox.Text = tempChargeGst(2)
                    End If
                End If
                ItemsGridView.Columns(6).Visible = True
                ItemsGridView.Columns(7).Visible = True
                ItemsGridView.Columns(1).Width = 308
                BuildTaxSummary()
            Else
                BuildSummaryWithoutTax()
            End If
        End If
        ' A guest is taken to pay the whole grand total.
        If GuestRadio.Checked = True Then
            InvoiceAmountPaidTextBox.Text = _grandTotal.ToString
        End If
        ' Example: grand total 500 and paid 200 give a balance of 300. For a guest, paid equals
        ' the total, so the balance is 0.
        BalanceTextBox.Text = Convert.ToDouble(_grandTotal) - Val(InvoiceAmountPaidTextBox.Text)
    End Sub
End Class
