' Sets up the debit note form when it opens, fills its lookup lists, and keeps the party, tax-mode
' and line-total fields in step as the user edits. OnFormLoad reads defaults and switches from
' DashboardForm, fills each combo through the Load methods, builds the item and tax tables, and
' then either starts a blank note or loads the existing one named by DashboardForm.DocumentNumber.
' Each database loader opens the shared _connection, fills a DataSet and closes the connection
' before binding. It binds with the combo's SelectedIndexChanged handler detached, so binding does
' not run selection logic. The state and invoice-type handlers end in UpdateTaxControls, and the
' three text handlers recompute the line total.
Imports System.Data.SqlServerCe

Partial Public Class DebitNoteForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls are declared WithEvents so the Handles clauses in this class can attach to
    ''' their events.
    ''' </summary>
    Friend WithEvents ErrorState As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorClient As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorMobile As System.Windows.Forms.PictureBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ReasonCombo As System.Windows.Forms.ComboBox
    Friend WithEvents InvoiceNoCombo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ClientInfoLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ClientCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ClientGstinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StateCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ClientRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GuestRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClientTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClientNameMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents ClientNameLabel As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MobileMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Declaration of global variables 

    ''' <summary>
    ''' This is the initial form load function of the form.This function will be executed when the form is loaded.
    ''' It declares the initial values of the variables and assigns the data table values of the controls
    ''' </summary>
    ''' <param name="sender">By default,takes sender as object type</param>
    ''' <param name="e">Every event handler in the .NET framework passes a parameter of type EventArgs or a type that derives from EventArgs.</param>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        'Initial load and set the icon
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' The date is locked when the user has the "View" right on "global_date_lock", so the note
        ' keeps its default date.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DateTimePicker.Enabled = False
        End If
        ' Layout stays suspended until ResumeLayout at the end of load, so the many visibility and
        ' binding changes below do not relayout the form one by one.
        Me.SuspendLayout()
        If Defaults.ShowRate = True Then
            SalePriceTextBox.ReadOnly = False
        Else
            SalePriceTextBox.ReadOnly = True
        End If
        If My.Forms.DashboardForm.RewardPointsEnabled = True Then
            LoadRewardSettings()
        End If
        ShowEmptyTotals()

        ' The first reason is preselected, so a new note never starts with an empty reason.
        ReasonCombo.SelectedIndex = 0
        MobileMandatoryLabel.Visible = False
        ClientCombo.Visible = False
        ClientTextBox.Text = ""
        ClientTextBox.Visible = True
        _gstMode = My.Forms.DashboardForm.DefaultTaxMethod
        ' Dates can be picked up to the limit AppUtilities.AddDaysTo gives for 365 days past Now,
        ' and no further.
        DateTimePicker.MaxDate = AppUtilities.AddDaysTo(Now(), 365)

        ' The handler is detached while the default type is applied, because _invoiceType is set
        ' directly in each case and the tax controls are refreshed later in load. The index
        ' mapping must match OnInvoiceTypeChanged: 0 is Non GST, 1 is GST and 2 is Bill of Supply.
        RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnInvoiceTypeChanged
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                TypeComboBox.SelectedIndex = 1
                _invoiceType = "GST"
            Case "Bill of Supply"
                TypeComboBox.SelectedIndex = 2
                _invoiceType = "Bill of Supply"
            ' Any default other than "GST" or "Bill of Supply", including an empty one, falls back
            ' to Non GST at index 0.
            Case Else
                TypeComboBox.SelectedIndex = 0
                _invoiceType = "Non GST"
        End Select
        AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnInvoiceTypeChanged

        If My.Forms.DashboardForm.GstCessEnabled = True Then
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
        ' Focus goes to the type combo only when the type may be changed; otherwise it starts on
        ' the date picker.
        If My.Forms.DashboardForm.AllowInvoiceTypeChange = False Then
            TypeComboBox.Enabled = False
            DateTimePicker.Focus()
        Else
            TypeComboBox.Enabled = True
            TypeComboBox.Focus()
        End If
        ' A default customer type of 1 starts in client mode. Any other value starts as a guest
        ' named "CASH", and OnGuestChecked sets the same text.
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            ClientRadio.Checked = True
        Else
            GuestRadio.Checked = True
            ClientTextBox.Text = "CASH"
        End If
        If My.Forms.DashboardForm.AllowCustomerTypeChange = True Then
            ClientRadio.Enabled = True
            GuestRadio.Enabled = True
        Else
            ClientRadio.Enabled = False
            GuestRadio.Enabled = False
        End If
        ' The lookups must be bound before the state text is applied below and before any existing
        ' note is loaded, since both set text on these combos.
        LoadStates()
        LoadClients()
        LoadUnits()
        LoadRecentInvoices()
        LoadCessRates()
        LoadIgstRates()

        ' The state combo is preset to the value of Defaults.SmtpHost, which OnStateChanged
        ' compares against to set _isIntraState. OnStateChanged is detached here, so _isIntraState
        ' is not recomputed at this point.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateCombo.SelectedIndexChanged, AddressOf OnStateChanged
            StateCombo.Text = Defaults.SmtpHost
            AddHandler StateCombo.SelectedIndexChanged, AddressOf OnStateChanged
        End If
        ' Both tables get their columns once, here. Adding a column name that already exists to a
        ' DataTable throws, so these builders must not run again on the same tables.
        BuildInvoiceItemsTable()
        BuildTaxTable()
        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.RowTemplate.Height = 30
        ' An empty DocumentNumber means a new note. In both branches each DashboardForm value is
        ' copied and then cleared, so the next time the form opens it does not pick up stale
        ' values.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            If My.Forms.DashboardForm.CallerForm <> String.Empty Then
                _clientMobileValue = My.Forms.DashboardForm.CallerForm
                My.Forms.DashboardForm.CallerForm = String.Empty
            End If
            UpdateTaxControls()
            _clientAddressValue = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty
        Else
            If My.Forms.DashboardForm.CallerForm <> String.Empty Then
                _clientMobileValue = My.Forms.DashboardForm.CallerForm
                My.Forms.DashboardForm.CallerForm = String.Empty
            End If
            ' For an existing note, the document number is kept in _clientNameValue and passed to
            ' LoadDebitNote, which fills the form.
            _clientNameValue = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            LoadDebitNote(_clientNameValue)
        End If
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Initialize invoice item table to initialize it as Datatable.
    ''' </summary>
    Private Sub BuildInvoiceItemsTable()
        ' Qty, TotalPrice and the tax and discount rates are stored as strings, while SalePrice,
        ' FinalSalePrice and MRP are Decimal. Code that reads these columns must convert them to
        ' match.
        _invoiceItems.Columns.Add("Id", GetType(Integer))
        _invoiceItems.Columns.Add("RecordId", GetType(Integer))
        _invoiceItems.Columns.Add("ItemId", GetType(Integer))
        _invoiceItems.Columns.Add("ItemName", GetType(String))
        _invoiceItems.Columns.Add("UoM", GetType(String))
        _invoiceItems.Columns.Add("Qty", GetType(String))
        _invoiceItems.Columns.Add("SalePrice", GetType(Decimal))
        _invoiceItems.Columns.Add("TotalPrice", GetType(String))
        _invoiceItems.Columns.Add("CgstRate", GetType(String))
        _invoiceItems.Columns.Add("SgstRate", GetType(String))
        _invoiceItems.Columns.Add("IgstRate", GetType(String))
        _invoiceItems.Columns.Add("DiscountPercent", GetType(String))
        _invoiceItems.Columns.Add("Description", GetType(String))
        _invoiceItems.Columns.Add("ItemNameDescription", GetType(String))
        _invoiceItems.Columns.Add("SerialNo", GetType(String))
        _invoiceItems.Columns.Add("FinalSalePrice", GetType(Decimal))
        _invoiceItems.Columns.Add("MRP", GetType(Decimal))
        _invoiceItems.Columns.Add("ExpiryDate", GetType(String))
        _invoiceItems.Columns.Add("CessRate", GetType(String))
        _invoiceItems.Columns.Add("UIUoM", GetType(String))
        _invoiceItems.Columns.Add("UIQty", GetType(String))
    End Sub

    ''' <summary>
    ''' Initialize tax table to initialize it as Datatable.
    ''' </summary>
    Private Sub BuildTaxTable()
        ' Each row holds one tax line, with its type, GST percent and display text as strings and
        ' its amount as a Decimal.
        _taxTable.Columns.Add("Type", GetType(String))
        _taxTable.Columns.Add("GstPercent", GetType(String))
        _taxTable.Columns.Add("Text", GetType(String))
        _taxTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Shows the currency symbol on the total labels.
    ''' </summary>
    Private Sub ShowEmptyTotals()

        ' The three signature labels show only the currency symbol until totals are computed.
        SignatureLabel1.Text = Defaults.CurrencySymbol
        SignatureLabel2.Text = Defaults.CurrencySymbol
        SignatureLabel3.Text = Defaults.CurrencySymbol

    End Sub

    'Fill Combobox with state name
    Private Sub LoadStates()
        ' Binding and clearing the text would change the selection. The handler is detached so the
        ' intra-state flag and tax controls are not recomputed during the fill.
        RemoveHandler StateCombo.SelectedIndexChanged, AddressOf OnStateChanged
        StateCombo.ValueMember = "StateName"
        StateCombo.DisplayMember = "StateName"
        StateCombo.DataSource = BillingData.LoadLookupTable("statename")
        ' With the text cleared, no state is chosen until a client or the local default sets one.
        StateCombo.Text = ""
        AddHandler StateCombo.SelectedIndexChanged, AddressOf OnStateChanged
    End Sub

    'Fill Unit Combobox
    Private Sub LoadUnits()
        UomComboBox.ValueMember = "UnitName"
        UomComboBox.DisplayMember = "UnitName"
        UomComboBox.DataSource = BillingData.LoadLookupTable("unit")
        ' The handler is detached before clearing the unit, so an empty unit does not run
        ' OnUnitChanged. _suppressUnitChange is reset so the next real selection is handled.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
        UomComboBox.Text = ""
        _suppressUnitChange = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
    End Sub

    'Fill Cess rates Combobox
    Private Sub LoadCessRates()
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        ' Clearing the text after binding leaves no cess rate chosen, so a rate is never applied
        ' unless the user picks one.
        CessComboBox.Text = ""
    End Sub

    Private Sub LoadIgstRates()
        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ' As with cess, no tax rate is preselected after binding.
        ItemTaxComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the product combo with the live lines of the sale invoice whose transaction id is
    ''' given.
    ''' </summary>
    Private Sub LoadSaleItems(invtranid As String)
        ' An empty id empties the product list and returns without touching the database.
        ' ClearItemFields is detached so clearing does not run it.
        If invtranid = String.Empty Then
            RemoveHandler ProductComboBox.SelectedIndexChanged, AddressOf ClearItemFields
            ProductComboBox.Items.Clear()
            ProductComboBox.Text = ""
            AddHandler ProductComboBox.SelectedIndexChanged, AddressOf ClearItemFields
            Exit Sub
        End If
        Dim dta As New SqlCeDataAdapter
        Dim ds As New DataSet
        Dim sql As String = Nothing
        ' The @InvTranId parameter limits rows to the given invoice. Deleted lines are skipped,
        ' and ordering by Id keeps the lines in the order they were entered.
        sql = "Select Id, ItemName from SaleInvoiceParticulars where InvTranId = @InvTranId and Deleted = 0 order by Id ASC"
        _connection.Open()
        Dim cmd As New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("InvTranId", invtranid)
        dta.SelectCommand = cmd
        dta.Fill(ds)
        dta.Dispose()
        cmd.Dispose()

        _connection.Close()

        ' A "Select" row with Id 0 is inserted at the top, so an Id of 0 means that no real line
        ' is chosen.
        Dim row As DataRow = ds.Tables(0).NewRow
        row("Id") = "0"
        row("ItemName") = "Select"
        ds.Tables(0).Rows.InsertAt(row, 0)

        RemoveHandler ProductComboBox.SelectedIndexChanged, AddressOf ClearItemFields
        ' The DataSource is set before ValueMember and DisplayMember while ClearItemFields is
        ' detached, so the intermediate selection changes during binding do not clear the item
        ' fields.
        ProductComboBox.DataSource = ds.Tables(0)

        ProductComboBox.ValueMember = "Id"
        ProductComboBox.DisplayMember = "ItemName"
        ProductComboBox.Text = ""
        AddHandler ProductComboBox.SelectedIndexChanged, AddressOf ClearItemFields
    End Sub

    ' Fill Client Name in Clientregistration combobox
    Private Sub LoadClients()
        Dim e As New SqlCeDataAdapter
        Dim df As New DataSet
        Dim sql As String = Nothing
        ' DISTINCT lists each non-deleted client name once, even when several client records share
        ' a name.
        sql = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"
        _connection.Open()
        Dim cm As New SqlCeCommand(sql, _connection)
        e.SelectCommand = cm
        e.Fill(df)
        e.Dispose()
        cm.Dispose()
        _connection.Close()

        ' OnClientSelected is detached during binding, so the first bound name is not looked up
        ' automatically.
        RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientSelected
        ClientCombo.DataSource = df.Tables(0)
        ClientCombo.ValueMember = "FullName"
        ClientCombo.DisplayMember = "FullName"
        ClientCombo.Text = ""
        AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientSelected
    End Sub

    'Fill Invoice No in Invoice No Combobox
    Private Sub LoadRecentInvoices()
        Dim dta As New SqlCeDataAdapter
        Dim ds As New DataSet
        Dim sql As String = Nothing
        ' Only the 100 newest non-deleted sale invoices are listed, newest first, by descending
        ' Id. The list shows InvoiceNo, and its value is the invoice Id.
        sql = "SELECT TOP 100 Id, InvoiceNo FROM SaleInvoices where Deleted = 0 ORDER BY ID DESC"
        _connection.Open()
        Dim cmd As New SqlCeCommand(sql, _connection)
        dta.SelectCommand = cmd
        dta.Fill(ds)
        dta.Dispose()
        cmd.Dispose()
        _connection.Close()

        RemoveHandler InvoiceNoCombo.SelectedIndexChanged, AddressOf OnInvoiceSelected
        InvoiceNoCombo.DataSource = ds.Tables(0)
        InvoiceNoCombo.ValueMember = "Id"
        InvoiceNoCombo.DisplayMember = "InvoiceNo"
        InvoiceNoCombo.Text = ""
        AddHandler InvoiceNoCombo.SelectedIndexChanged, AddressOf OnInvoiceSelected
    End Sub

    ''' <summary>
    ''' Marks whether the selected state is the local tax state and refreshes the tax controls.
    ''' </summary>
    ''' <param name="sender">By default, takes sender as object type</param>
    ''' <param name="e">By default,Takes the arguments given by the event in event argumetns(e)</param>
    Private Sub OnStateChanged(sender As Object, e As EventArgs) Handles StateCombo.SelectedIndexChanged
        ' The selected state counts as intra-state only when its text exactly equals
        ' Defaults.SmtpHost. For example, an empty state text gives False unless that value is
        ' also empty.
        If Defaults.SmtpHost = StateCombo.Text Then
            _isIntraState = True
        Else
            _isIntraState = False
        End If
        UpdateTaxControls()
    End Sub

    Private Sub OnInvoiceTypeChanged(sender As Object, e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        ' Non GST, at index 0, takes no client GSTIN, so the box is cleared as well as disabled.
        ' This keeps a GSTIN typed under another type from being kept.
        If TypeComboBox.SelectedIndex = 0 Then
            ClientGstinTextBox.Enabled = False
            ClientGstinTextBox.Text = ""
        Else
            ClientGstinTextBox.Enabled = True
        End If
        ' An index outside 0 to 2, such as -1, leaves _invoiceType unchanged, but the tax controls
        ' are still refreshed.
        Select Case TypeComboBox.SelectedIndex
            Case 0
                _invoiceType = "Non GST"
            Case 1
                _invoiceType = "GST"
            Case 2
                _invoiceType = "Bill of Supply"
        End Select
        UpdateTaxControls()
    End Sub

    Private Sub OnGuestChecked(sender As Object, e As EventArgs) Handles GuestRadio.CheckedChanged
        ' CheckedChanged also fires when the radio is unchecked, so the guest layout is applied
        ' only when Guest becomes checked.
        If GuestRadio.Checked = True Then
            MobileMandatoryLabel.Visible = False
            ClientCombo.Visible = False
            ClientTextBox.Text = "CASH"
            ClientTextBox.Visible = True
            ClientInfoLabel.Visible = False
        End If
    End Sub

    Private Sub OnClientChecked(sender As Object, e As EventArgs) Handles ClientRadio.CheckedChanged
        If ClientRadio.Checked = True Then
            MobileMandatoryLabel.Visible = True
            ClientTextBox.Visible = False
            ' The Leave handler is detached while the combo is shown and cleared, so
            ' CheckClientNameAvailable does not run on the empty name during the switch.
            RemoveHandler ClientCombo.Leave, AddressOf CheckClientNameAvailable
            ClientCombo.Visible = True
            ClientCombo.Text = ""
            AddHandler ClientCombo.Leave, AddressOf CheckClientNameAvailable
        End If
    End Sub

    Private Sub OnClientSelected(sender As Object, e As EventArgs) Handles ClientCombo.SelectedIndexChanged
        ' A lookup runs only when there is text and a real list item is selected. Typed text that
        ' matches no listed client leaves SelectedIndex at -1 and does nothing.
        If ClientCombo.Text <> "" Then
            If ClientCombo.SelectedIndex >= 0 Then
                LookupClientName()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads contact details for one client id onto the form, using only the first matching row.
    ''' </summary>
    Private Sub LoadClientDetails(clntid As String)
        _connection.Open()
        Dim query As String = "Select MobileNo, Address, State, GSTIN from ClientRegister where ClientId = @ClientId"
        Dim viewquery As New SqlCeCommand(query, _connection)
        viewquery.Parameters.AddWithValue("ClientId", clntid)
        ' The reader runs on the shared _connection, which stays open until the end of this
        ' method, so ShowClientBalance is called while it is still open.
        Dim reader As SqlCeDataReader = viewquery.ExecuteReader()
        If reader.Read() Then
            ' A DBNull mobile, address or GSTIN blanks its box, so an earlier client's value is
            ' not kept. A DBNull state leaves the state shown.
            If reader("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = reader("MobileNo").ToString()
            Else
                MobileTextBox.Text = ""
            End If
            If reader("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = reader("Address").ToString()
            Else
                AddressTextBox.Text = ""
            End If
            If reader("State") IsNot DBNull.Value Then
                ' When the text matches a listed state, the selection moves and OnStateChanged
                ' recomputes the intra-state flag and the tax controls.
                StateCombo.Text = reader("State").ToString()
            End If
            If reader("GSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = reader("GSTIN").ToString()
            Else
                ClientGstinTextBox.Text = ""
            End If
            ShowClientBalance(clntid)

        Else
            MobileTextBox.Text = ""
            AddressTextBox.Text = ""
            ClientGstinTextBox.Text = ""
            ClientInfoLabel.Visible = False
        End If
        reader.Close()
        _connection.Close()
    End Sub

    ''' <summary>
    ''' Clears the item entry fields.
    ''' </summary>
    Private Sub ClearFormFields()
        ProductComboBox.Text = ""
        ' As in LoadUnits, OnUnitChanged is detached while the unit is blanked, and
        ' _suppressUnitChange is reset so the next real unit pick is handled.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
        UomComboBox.Text = ""
        _suppressUnitChange = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
        MrpTextBox.Text = ""
        QuantityTextBox.Text = ""
        SalePriceTextBox.Text = ""
        TotalPriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CessComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' This runs when QuantityTextBox changes. OnPriceChanged and OnDiscountChanged repeat the
    ''' same formula, so a change to the calculation must be made in all three.
    ''' </summary>
    Private Sub OnQuantityChanged(sender As Object, e As EventArgs) Handles QuantityTextBox.TextChanged
        Dim amount As Decimal = 0
        ' Val reads the leading number and gives 0 for empty or non-numeric text. Any quantity of
        ' 0 or below shows a total of 0.00 and skips the price and discount.
        If Val(QuantityTextBox.Text) <= 0.0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
            Exit Sub
        End If
        ' The total is quantity times price less a percent discount, rounded to 2 places. For
        ' example, quantity 3 at price 50 with discount 10 gives 150 less 15, which is 135.00.
        amount = New Decimal(Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
        Dim discount As Decimal = 0
        ' Discounts of 0 or below are ignored, so a negative discount never raises the total.
        If Val(ProductDiscountTextBox.Text) > 0.0 Then
            discount = New Decimal(amount * Val(ProductDiscountTextBox.Text) / 100)
        End If
        amount = amount - discount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
    End Sub

    Private Sub OnPriceChanged(sender As Object, e As EventArgs) Handles SalePriceTextBox.TextChanged
        Dim amount As Decimal = 0
        If Val(QuantityTextBox.Text) <= 0.0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
            Exit Sub
        End If
        ' The total is recomputed when the price changes. A price with no quantity still shows
        ' 0.00 from the check above.
        amount = New Decimal(Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
        Dim discount As Decimal = 0
        If Val(ProductDiscountTextBox.Text) > 0.0 Then
            discount = New Decimal(amount * Val(ProductDiscountTextBox.Text) / 100)
        End If
        amount = amount - discount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
    End Sub

    Private Sub OnDiscountChanged(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.TextChanged

        ' Discounts above 100 are clamped. If "150" is typed, the box becomes "100" with the caret
        ' at the end. Setting the text raises this handler again, and at 100 percent the line
        ' total comes to 0.00.
        If Val(ProductDiscountTextBox.Text) > 100.0 Then
            ProductDiscountTextBox.Text = "100"
            ProductDiscountTextBox.Select(ProductDiscountTextBox.Text.Length, 0)
        End If
        Dim amount As Decimal = 0
        If Val(QuantityTextBox.Text) <= 0.0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
            Exit Sub
        End If
        ' The same total is applied after clamping. For example, quantity 2 at price 40 with
        ' discount 25 gives 80 less 20, which is 60.00.
        amount = New Decimal(Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
        Dim discount As Decimal = 0
        If Val(ProductDiscountTextBox.Text) > 0.0 Then
            discount = New Decimal(amount * Val(ProductDiscountTextBox.Text) / 100)
        End If
        amount = amount - discount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
    End Sub

End Class
