' Sets up the invoice entry form when it loads and fills its lookup lists. OnFormLoad reads
' Defaults and DashboardForm settings to show, hide or lock controls. It binds the combo boxes
' from BillingData lookup tables and the SQL CE database, and builds the item and tax table
' schemas. It then starts a new invoice, or loads an existing or converted document named by
' DashboardForm.DocumentNumber. DocumentNumber, CallerForm and SelectedId on the dashboard are
' read once and reset to empty, and many bindings detach their SelectedIndexChanged handlers while
' setting text so setup does not trigger tax relayout or client searches.
Imports System.Data.SqlServerCe
Imports Newtonsoft.Json
Imports System.Management
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports Microsoft.PointOfService
Imports DevExpress.XtraEditors

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    Friend WithEvents MrpTextBox As TextBox
    Friend WithEvents PurchaseDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents ColumnThree As DataGridViewTextBoxColumn
    Friend WithEvents ColumnFour As DataGridViewTextBoxColumn
    Friend WithEvents LastUomColumn As DataGridViewTextBoxColumn
    Friend WithEvents ColumnSix As DataGridViewTextBoxColumn
    Friend WithEvents AutoLabel As Label
    Friend WithEvents ItemSearchButton As PictureBox
    Friend WithEvents ItemAddButton As PictureBox
    Friend WithEvents SerialNumberColumn As DataGridViewTextBoxColumn
    Friend WithEvents SessionColumn As DataGridViewTextBoxColumn
    Friend WithEvents SerialTagColumn As DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As DataGridViewTextBoxColumn
    Friend WithEvents UomColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As DataGridViewTextBoxColumn
    Friend WithEvents GstRateColumn As DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As DataGridViewTextBoxColumn
    Friend WithEvents NetPriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Filled in the Shown handler from Defaults.InvoiceTemplate, so it is still unset while
    ''' OnFormLoad runs.
    ''' </summary>
    Private _invoiceTemplate As String

    ''' <summary>
    ''' Order matters here: lists are bound before defaults are written into them, both DataTable
    ''' schemas exist before the new-or-load branch runs, and GstMode is set before
    ''' GenerateInvoiceNumber uses it.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user granted View on "global_date_lock" gets a disabled date picker and keeps the
        ' default invoice date.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If

        ' Paired with ResumeLayout near the end, so the many visibility and size changes below
        ' cause a single relayout.
        Me.SuspendLayout()

        'Disable Sale Price editing for Non-Authorized Users
        If Defaults.ShowRate Then
            SalePriceTextBox.ReadOnly = False
            SalePriceCalcButton.Visible = True
        Else
            SalePriceCalcButton.Visible = False
            SalePriceTextBox.ReadOnly = True
        End If

        ' The tab is always removed first and re-added only when reward points are on, so it
        ' appears at most once and, when present, as the last page.
        MainTabs.TabPages.Remove(RewardTab)
        If My.Forms.DashboardForm.RewardPointsEnabled Then
            MainTabs.TabPages.Add(RewardTab)
        End If

        If My.Forms.DashboardForm.UsePriceCategory Then
            'Price Category
            PriceSelectLink.Visible = True
            ShowPriceLevelLabel()
        End If

        'Display the hide/show Description as Part No, Barcode, Serial No & Batch no Based on Setting Configuration
        Select Case Defaults.SerialLabel
            ' Three named settings get matching captions, and any other value, including empty,
            ' falls back to serial numbers; for example "Batch No" gives _serialLabel "Batch No.
            ' :" and an empty setting gives "S/N :".
            Case "Part No"
                TaggingTextLabel.Text = "Part No."
                SerialNoLabel.Text = "Part No."
                _serialLabel = "Part No. :"
            Case "Barcode"
                TaggingTextLabel.Text = "Barcode"
                SerialNoLabel.Text = "Barcode"
                _serialLabel = "Barcode :"
            Case "Batch No"
                TaggingTextLabel.Text = "Batch No."
                SerialNoLabel.Text = "Batch No."
                _serialLabel = "Batch No. :"
            Case Else
                TaggingTextLabel.Text = "Serial No."
                SerialNoLabel.Text = "Serial No."
                _serialLabel = "S/N :"
        End Select
        If Defaults.ShowSerialColumn = False Then
            SerialNoTextBox.Visible = False
            SerialNoLabel.Visible = False
            ' With the serial box hidden, the description box is widened to 928 so it fills the
            ' freed space.
            ProductDescriptionTextBox.Width = 928
        End If

        Call ApplyCaptionText()

        'billing form title
        If My.Forms.DashboardForm.IsInvoiceSaved Then
            Me.Text = "Invoice"
        Else
            Me.Text = "Unsaved Invoice"
        End If

        'set default
        TotalQuantityLabel.Text = "0"
        ' These defaults are rewritten by OnCashChecked or OnCreditChecked when a customer radio
        ' button is checked further down.
        MobileRequiredLabel.Visible = False
        ClientComboBox.Visible = False
        ClientNameTextBox.Text = ""
        ClientNameTextBox.Visible = True

        'invoice no increment and gorvernment calculation
        _docTaxMethod = My.Forms.DashboardForm.DefaultTaxMethod
        ' The invoice date can be picked up to 365 days after the current date and time.
        DatePicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)

        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                'gorvernment calculation
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged
                GstMode = "GST"
                TypeComboBox.SelectedIndex = 1
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged
            Case "Bill of Supply"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged
                GstMode = "Bill of Supply"
                TypeComboBox.SelectedIndex = 2
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged
            Case Else
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged
                GstMode = "Non GST"
                TypeComboBox.SelectedIndex = 0
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged
        End Select

        'cess, igst rate autofill
        If My.Forms.DashboardForm.GstCessEnabled = True Then
            ' TabStop follows Enabled so keyboard navigation skips the cess box when cess is
            ' turned off.
            CessComboBox.Enabled = True
            CessComboBox.TabStop = True
        Else
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
        End If

        If My.Forms.DashboardForm.ItemTaxEditable = True Then
            ItemTaxComboBox.Enabled = True
            ItemTaxComboBox.TabStop = True
        Else
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
        End If

        If My.Forms.DashboardForm.AllowInvoiceTypeChange = False Then
            ' Only the invoice type box is locked here; the state box gets focus in both branches.
            TypeComboBox.Enabled = False
            ' Focus has no effect during Load because the form is not yet visible.
            ' InvoiceForm2_Shown repeats it on Shown.
            StateComboBox.Focus()
        Else
            TypeComboBox.Enabled = True
            StateComboBox.Focus()
        End If

        ' A setting of 1 starts with a registered client; any other value starts as a guest named
        ' "CASH".
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            ClientRadioButton.Checked = True
        Else
            GuestRadioButton.Checked = True
            ClientNameTextBox.Text = "CASH"
        End If

        If My.Forms.DashboardForm.AllowCustomerTypeChange = True Then
            ClientRadioButton.Enabled = True
            GuestRadioButton.Enabled = True
        Else
            ClientRadioButton.Enabled = False
            GuestRadioButton.Enabled = False
        End If


        ' These binders must run before the payment indexes, the default state and any client load
        ' below write into the lists they fill.
        Call LoadProductNames()
        Call BindStates()
        Call BindClients()
        Call BindUnits()
        Call BindEmployees()
        Call BindCessRates()
        Call BindIgstRates()
        Call BindPaymentModes()

        'payment mode autoselect
        PaymentModeComboBox.SelectedIndex = 0
        SecondPaymentModeBox.SelectedIndex = 0

        If My.Forms.DashboardForm.RewardPointsEnabled Then
            Call LoadRewardSettings()
        End If


        ' Defaults.SmtpHost is used as the default state name. The handler is detached so this
        ' initial value does not run ApplyTaxLayout yet; OnStateChanged later compares against the
        ' same setting.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        End If

        ' Each schema can be built only once per form instance, because adding an existing column
        ' name to a DataColumnCollection throws.
        Call CreateItemColumns()
        Call CreateTaxColumns()
        Call RunStartupChecks()

        'items grid
        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.RowTemplate.MinimumHeight = 30
        ItemsGrid.RowTemplate.Height = 30

        Call HideSuggestionPanels()

        Call HideOptionalPanels()

        'new/redirect
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then

            If My.Forms.DashboardForm.CallerForm <> String.Empty Then
                _conversionMode = My.Forms.DashboardForm.CallerForm
                My.Forms.DashboardForm.CallerForm = String.Empty
            End If

            'delivery terms
            If My.Forms.DashboardForm.AutoFillDeliveryTerms Then
                DeliveryTermsTextBox.Text = BillingData.GetAutoSavedDelTerms("")
            End If
            Call GenerateInvoiceNumber(GstMode)

            Call ApplyTaxLayout()

            ' Cleared on the dashboard right after reading so a later opening of the form does not
            ' reload the same client.
            _clientIdToLoad = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty

            'load client
            If _clientIdToLoad <> String.Empty Then
                Call LoadClient(_clientIdToLoad)
            End If

            _isConverted = False
            ' The cancel button is made visible only for new invoices; the load branch leaves it
            ' as designed.
            CancelButton.Visible = True
        Else

            If My.Forms.DashboardForm.CallerForm <> String.Empty Then
                _conversionMode = My.Forms.DashboardForm.CallerForm
                My.Forms.DashboardForm.CallerForm = String.Empty
            End If

            ' The dashboard's document number is kept here and cleared there. While this field is
            ' non-empty, OnGstModeChanged does not regenerate the invoice number.
            _alternateRedeemRate = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty

            ' The seven conversion modes each call their own loader and then clear the number and
            ' mode, so a later GST type change regenerates the number for the converted document.
            ' Any other mode, including empty, edits the existing invoice and keeps the number.
            If (_conversionMode = "Delivery Note Merged Invoice") OrElse (_conversionMode = "Convert Online Order") OrElse (_conversionMode = "Convert Delivery Note") OrElse (_conversionMode = "Convert Quotation") OrElse (_conversionMode = "Convert Proforma Invoice") OrElse (_conversionMode = "Invoice Clone") OrElse (_conversionMode = "Convert Sale Order") Then
                Select Case _conversionMode
                    Case "Convert Online Order"
                        LoadOrder(_alternateRedeemRate)
                    Case "Convert Quotation"
                        LoadQuotation(_alternateRedeemRate)
                    Case "Convert Proforma Invoice"
                        LoadPerformaInvoice(_alternateRedeemRate)
                    Case "Convert Sale Order"
                        LoadOrder2(_alternateRedeemRate)
                    Case "Invoice Clone"
                        LoadSaleInvoice(_alternateRedeemRate)
                    Case "Convert Delivery Note"
                        LoadTransactionDetails(_alternateRedeemRate)
                    Case "Delivery Note Merged Invoice"
                        LoadDeliveryNotes(_alternateRedeemRate)
                End Select
                _alternateRedeemRate = String.Empty
                _conversionMode = String.Empty
                _isConverted = True
            Else
                LoadInvoice(_alternateRedeemRate)
                _isConverted = True
            End If
        End If

        'Search Item Seting
        If My.Forms.DashboardForm.DefaultItemSearchBy = "Item Code" Then
            CodeRadioButton.Checked = True
        Else
            TaggingRadioButton.Checked = True
        End If
        Me.ResumeLayout()

        ' In admin mode, a user without the "barcode.scan" role gets a read-only code box with an
        ' explanatory tooltip.
        If AccessControl.IsAdminMode Then
            If AccessControl.IsRoleValid("barcode.scan") = False Then
                CodeTextBox.ReadOnly = True
                ItemHints.SetToolTip(CodeTextBox, "This feature is not available in the Lite Edition.")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs once the form is visible, so the focus call here takes effect, unlike the one in
    ''' OnFormLoad.
    ''' </summary>
    Private Sub InvoiceForm2_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        _invoiceTemplate = Defaults.InvoiceTemplate

        'call->billing binding
        Call LoadPrintSettings()

        StateComboBox.Focus()

    End Sub


    ''' <summary>
    ''' Hides the shipping amount and all bill-level discount controls. Its first two lines hide the
    ''' same controls as HideSuggestionPanels and HideSearchPanels.
    ''' </summary>
    Private Sub HideOptionalPanels()

        ShippingCurrencyLabel.Visible = False
        ShippingAmountTextBox.Visible = False
        DiscountPercentSignLabel.Visible = False
        DiscountAllTextBox.Visible = False
        DiscountOrLabel.Visible = False
        DiscountAllAmountTextBox.Visible = False
        DiscountAllSignLabel.Visible = False

    End Sub

    Private Sub HideSuggestionPanels()

        ShippingAmountTextBox.Visible = False
        ShippingCurrencyLabel.Visible = False

    End Sub
    ''' <summary>
    ''' Quantity, totals and tax and discount rates are stored as strings, while the four price
    ''' columns are Decimal, so code reading rows must convert the string columns before doing
    ''' arithmetic. UIUoM and UIQty are separate from UoM and Qty.
    ''' </summary>
    Private Sub CreateItemColumns()

        ItemsTable.Columns.Add("Id", GetType(Int32))
        ItemsTable.Columns.Add("ItemId", GetType(Int32))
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
        ItemsTable.Columns.Add("NetPrice", GetType(Decimal))
        ItemsTable.Columns.Add("UIUoM", GetType(String))
        ItemsTable.Columns.Add("UIQty", GetType(String))

    End Sub


    ''' <summary>
    ''' Holds tax summary lines with a type, rate, caption text and Decimal amount.
    ''' </summary>
    Private Sub CreateTaxColumns()
        _detailTable.Columns.Add("Type", GetType(String))
        _detailTable.Columns.Add("GstPercent", GetType(String))
        _detailTable.Columns.Add("Text", GetType(String))
        _detailTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Runs after both table schemas exist, passing this form and a fixed integer to
    ''' NumericTypes.Execute.
    ''' </summary>
    Private Sub RunStartupChecks()
        Call New NumericTypes().Execute(New Object() {Me}, 1112612)
    End Sub
    ''' <summary>
    ''' Puts the same currency symbol on each amount label, including the shipping and discount ones
    ''' hidden later in the load.
    ''' </summary>
    Private Sub ApplyCaptionText()

        FirstSignatureLabel.Text = Defaults.CurrencySymbol
        SecondSignatureLabel.Text = Defaults.CurrencySymbol
        ThirdSignLabel.Text = Defaults.CurrencySymbol
        ShippingCurrencyLabel.Text = Defaults.CurrencySymbol
        PaymentAmountSignLabel.Text = Defaults.CurrencySymbol
        SecondPayAmountSignLabel.Text = Defaults.CurrencySymbol
        DiscountAllSignLabel.Text = Defaults.CurrencySymbol

    End Sub

    ''' <summary>
    ''' Checking the client radio first matters: OnCreditChecked shows and clears ClientComboBox, so
    ''' running it after the name was filled would wipe the name. Only the first matching row is
    ''' read, and null columns leave their boxes unchanged.
    ''' </summary>
    Private Sub LoadClient(clientId As String)

        Dim client_query As String
        Dim client_command As SqlCeCommand
        Dim client_reader As SqlCeDataReader

        ClientRadioButton.Checked = True

        'client details
        _sqlConnection.Open()

        client_query = "Select FullName, MobileNo, Address, State, GSTIN, PriceCategory from ClientRegister where ClientId = @ClientId"
        client_command = New SqlCeCommand(client_query, _sqlConnection)
        client_command.Parameters.AddWithValue("ClientId", clientId)
        client_reader = client_command.ExecuteReader

        If client_reader.Read Then

            If client_reader("FullName") IsNot DBNull.Value Then
                ' Detached so filling the name does not run SearchClientsByName for the same
                ' client.
                RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                ClientComboBox.Text = client_reader("FullName").ToString
                AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
            End If

            If client_reader("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = client_reader("MobileNo").ToString
            End If

            If client_reader("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = client_reader("Address").ToString
            End If

            If client_reader("State") IsNot DBNull.Value Then
                ' Set with the state handler attached, so a matching state may run OnStateChanged
                ' and relayout taxes.
                StateComboBox.Text = client_reader("State").ToString
            End If

            If client_reader("GSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = client_reader("GSTIN").ToString
            End If

            ' The price category is updated only when price categories are in use. Val reads the
            ' leading number, so "2" gives 2 and a non-numeric value gives 0, the same as a null.
            If My.Forms.DashboardForm.UsePriceCategory Then
                If client_reader("PriceCategory") IsNot DBNull.Value Then
                    _priceCategory = CInt(Val(client_reader("PriceCategory")))
                Else
                    _priceCategory = 0
                End If
            End If
        End If

        client_reader.Close()
        _sqlConnection.Close()

        'price category
        Call ShowPriceLevelLabel()

    End Sub

    Private Sub BindCessRates()

        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        ' Clearing Text after binding leaves no cess rate preselected, even though binding a
        ' DataSource normally selects the first row.
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""

    End Sub
    Private Sub BindIgstRates()

        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxComboBox.Text = ""

    End Sub
    ''' <summary>
    ''' Both payment boxes get the same items: the first column of each "bank" row, then five fixed
    ''' modes. For example, two bank rows give seven items. Items are appended, not bound, so
    ''' calling this twice would duplicate every entry.
    ''' </summary>
    Private Sub BindPaymentModes()

        Dim ms_table As DataTable = BillingData.LoadLookupTable("bank")

        PaymentModeComboBox.BeginUpdate()
        SecondPaymentModeBox.BeginUpdate()
        For ra As Integer = 0 To ms_table.Rows.Count - 1
            PaymentModeComboBox.Items.Add(ms_table.Rows(ra).Item(0).ToString)
            SecondPaymentModeBox.Items.Add(ms_table.Rows(ra).Item(0).ToString)
        Next
        PaymentModeComboBox.Items.Add("Cheque")
        PaymentModeComboBox.Items.Add("Card Payment")
        PaymentModeComboBox.Items.Add("Mobile Wallet")
        PaymentModeComboBox.Items.Add("Demand Draft")
        PaymentModeComboBox.Items.Add("Bank Transfer")
        SecondPaymentModeBox.Items.Add("Cheque")
        SecondPaymentModeBox.Items.Add("Card Payment")
        SecondPaymentModeBox.Items.Add("Mobile Wallet")
        SecondPaymentModeBox.Items.Add("Demand Draft")
        SecondPaymentModeBox.Items.Add("Bank Transfer")
        PaymentModeComboBox.EndUpdate()
        SecondPaymentModeBox.EndUpdate()

    End Sub

    Private Sub BindStates()

        ' Detached so binding and clearing the list does not run ApplyTaxLayout during setup.
        RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        StateComboBox.ValueMember = "StateName"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        StateComboBox.Text = ""
        AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged

    End Sub
    Private Sub BindUnits()

        UomComboBox.ValueMember = "UnitName"
        UomComboBox.DisplayMember = "UnitName"
        UomComboBox.DataSource = BillingData.LoadLookupTable("unit")
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        ' Resets the unit-change flag after clearing the box, while the selection handler is
        ' detached.
        IsUnitChanging = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Lists undeleted employees, newest id first, shown as "Name (Id)". A "Select" row with EmpId
    ''' "0" is inserted at the top and selected, so index 0 means no salesperson is chosen.
    ''' </summary>
    Private Sub BindEmployees()

        Dim adapter As New SqlCeDataAdapter
        Dim command As SqlCeCommand
        Dim employeeSet As New DataSet
        Dim query As String = Nothing

        query = "SELECT EmpId, EmpName + ' (' + EmpId + ')' as EmpName FROM EmployeeRegister where Deleted = 0 order by id desc"

        _sqlConnection.Open()
        command = New SqlCeCommand(query, _sqlConnection)
        adapter.SelectCommand = command
        adapter.Fill(employeeSet)
        adapter.Dispose()
        command.Dispose()
        _sqlConnection.Close()

        'Select
        Dim selectRow As DataRow = employeeSet.Tables(0).NewRow
        selectRow("EmpId") = "0"
        selectRow("EmpName") = "Select"
        employeeSet.Tables(0).Rows.InsertAt(selectRow, 0)

        SoldByComboBox.DataSource = employeeSet.Tables(0)
        SoldByComboBox.ValueMember = "EmpId"
        SoldByComboBox.DisplayMember = "EmpName"
        SoldByComboBox.SelectedIndex = 0

    End Sub
    Private Sub BindClients()

        Dim adapter As New SqlCeDataAdapter
        Dim command As SqlCeCommand
        Dim clientSet As New DataSet
        Dim query As String = Nothing

        ' Only distinct names are fetched, so two clients sharing a full name appear once and the
        ' name itself is the value.
        query = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"

        _sqlConnection.Open()
        command = New SqlCeCommand(query, _sqlConnection)
        adapter.SelectCommand = command
        adapter.Fill(clientSet)
        adapter.Dispose()
        command.Dispose()
        _sqlConnection.Close()

        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
        ClientComboBox.DataSource = clientSet.Tables(0)
        ClientComboBox.ValueMember = "FullName"
        ClientComboBox.DisplayMember = "FullName"
        ClientComboBox.Text = ""
        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged

    End Sub

    Private Sub HideSearchPanels()

        ShippingAmountTextBox.Visible = False
        ShippingCurrencyLabel.Visible = False

    End Sub

    ''' <summary>
    ''' _autoRefresh is True only when the chosen state equals the default state held in
    ''' Defaults.SmtpHost; the tax layout is then rebuilt in either case.
    ''' </summary>
    Private Sub OnStateChanged(sender As Object, e As EventArgs) Handles StateComboBox.SelectedIndexChanged

        If Defaults.SmtpHost = StateComboBox.Text Then
            _autoRefresh = True
        Else
            _autoRefresh = False
        End If

        ApplyTaxLayout()
    End Sub
    ''' <summary>
    ''' Index 0 (Non GST) disables and clears the client GSTIN. Indexes 0 and 2 also hide and clear
    ''' the shipping tax. Index 1 shows the shipping tax only when shipping is checked. The number
    ''' is regenerated only while _alternateRedeemRate is empty, so edited invoices keep theirs.
    ''' </summary>
    Private Sub OnGstModeChanged(sender As Object, e As EventArgs) Handles TypeComboBox.SelectedIndexChanged

        'GSTIN autoEnable
        If TypeComboBox.SelectedIndex = 0 Then
            ClientGstinTextBox.Enabled = False
            ClientGstinTextBox.Text = ""
        Else
            ClientGstinTextBox.Enabled = True
        End If

        Select Case TypeComboBox.SelectedIndex
            Case 0
                GstMode = "Non GST"
                ShippingTaxComboBox.Text = ""
                ShippingTaxComboBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon.Visible = False
            Case 1
                GstMode = "GST"
                If ShippingCheckBox.Checked Then
                    ShippingTaxComboBox.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxErrorIcon.Visible = False
                End If
            Case 2
                GstMode = "Bill of Supply"
                ShippingTaxComboBox.Text = ""
                ShippingTaxComboBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon.Visible = False
        End Select

        If _alternateRedeemRate = String.Empty Then
            GenerateInvoiceNumber(GstMode)
        End If

        ApplyTaxLayout()
    End Sub

    Private Sub OnCashChecked(sender As Object, e As EventArgs) Handles GuestRadioButton.CheckedChanged
        ' A guest sale uses the fixed name "CASH" and flags the amount as mandatory instead of the
        ' mobile number.
        If GuestRadioButton.Checked Then
            MobileRequiredLabel.Visible = False
            AmountMandatoryLabel.Visible = True
            ClientComboBox.Visible = False
            ClientNameTextBox.Text = "CASH"
            ClientNameTextBox.Visible = True
            ClientInfoLabel.Visible = False
        End If
    End Sub

    Private Sub OnCreditChecked(sender As Object, e As EventArgs) Handles ClientRadioButton.CheckedChanged
        If ClientRadioButton.Checked Then
            MobileRequiredLabel.Visible = True
            AmountMandatoryLabel.Visible = False
            ClientNameTextBox.Visible = False
            ' The Leave validation is detached while the combo is shown and cleared, so
            ' ValidateClientMobileAndName is not triggered by these changes.
            RemoveHandler ClientComboBox.Leave, AddressOf ValidateClientMobileAndName
            ClientComboBox.Visible = True
            ClientComboBox.Text = ""
            AddHandler ClientComboBox.Leave, AddressOf ValidateClientMobileAndName
        End If
    End Sub

    Private Sub OnClientChanged(sender As Object, e As EventArgs) Handles ClientComboBox.SelectedIndexChanged
        ' Stops when the text is empty or no list row is selected (index -1), for example when a
        ' typed name is not in the list.
        If ClientComboBox.Text = "" OrElse ClientComboBox.SelectedIndex < 0 Then
            Exit Sub
        Else
            Call SearchClientsByName()
        End If
    End Sub
End Class
