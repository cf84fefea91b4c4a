' Sets up the credit note form when it loads, fills its lookup lists and handles item entry.
' FormLoad applies user rights and dashboard defaults to the controls. It then calls the loaders
' that bind states, clients, units, recent invoices, cess rates and tax rates. Next it builds the
' empty item and tax summary tables, and finally either prepares a new note or loads the one named
' by the dashboard's DocumentNumber. Each database loader opens and closes the shared _connection
' itself, so that connection must be closed whenever a loader starts. Selection handlers are
' detached while a list is rebound or cleared, then attached again, so binding does not trigger
' their side effects.
Imports System.Data.SqlServerCe

Partial Public Class CreditNoteForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents ItemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TotalPriceBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents ProductGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityBox As System.Windows.Forms.TextBox
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents ProductNameCombo As System.Windows.Forms.ComboBox
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxGrid As System.Windows.Forms.DataGridView
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RemarksGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RemarksBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents ReasonCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialTagColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstRateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Variables"

#End Region

    ''' <summary>
    ''' Runs once when the form loads. It pulls settings from Defaults and DashboardForm into the
    ''' controls, loads every list, then branches on DocumentNumber: empty means a new note,
    ''' anything else is the Id of a note to load.
    ''' </summary>
    Private Sub FormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'Check Global Date Lock
        Dim dll As Boolean = UserRights.IsAllowed("global_date_lock", "View")
        ' When the user holds the "View" right on "global_date_lock", the date cannot be changed
        ' on this form.
        If dll = True Then
            DatePicker.Enabled = False
        End If

        ' Paired with ResumeLayout at the end, so the many control changes below are laid out once
        ' rather than one at a time.
        Me.SuspendLayout()

        ' The sale price box is editable only when Defaults.ShowRate is set; otherwise the price
        ' can only be filled by code.
        If Defaults.ShowRate = True Then
            SalePriceBox.ReadOnly = False
        Else
            SalePriceBox.ReadOnly = True
        End If

        If My.Forms.DashboardForm.RewardPointsEnabled Then
            LoadRewardSettings()
        End If

        ResetTotalLabels()
        ' Assumes ReasonCombo already holds at least one item; an empty list makes index 0
        ' invalid.
        ReasonCombo.SelectedIndex = 0

        MobileMandatoryLabel.Visible = False
        ClientComboBox.Visible = False

        ClientTextBox.Text = ""
        ClientTextBox.Visible = True

        ' SelectedRowIndex starts from the dashboard's DefaultTaxMethod.
        SelectedRowIndex = My.Forms.DashboardForm.DefaultTaxMethod

        ' Limits the note date to at most 365 days after today.
        DatePicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)

        'load values from sale config variables
        RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxModeChanged
        ' OnTaxModeChanged is detached so setting the default type does not run it early;
        ' SearchText is set here by hand with the same index mapping that handler uses (0 Non GST,
        ' 1 GST, 2 Bill of Supply). Any other DefaultInvoiceType, including an empty one, falls to
        ' Non GST.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                TypeComboBox.SelectedIndex = 1
                SearchText = "GST"
            Case "Bill of Supply"
                TypeComboBox.SelectedIndex = 2
                SearchText = "Bill of Supply"
            Case Else
                TypeComboBox.SelectedIndex = 0
                SearchText = "Non GST"
        End Select
        AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxModeChanged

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

        ' When the invoice type is locked, focus starts on the date instead of the type box.
        If My.Forms.DashboardForm.AllowInvoiceTypeChange <> True Then
            Me.TypeComboBox.Enabled = False
            Me.DatePicker.Focus()
        Else
            Me.TypeComboBox.Enabled = True
            Me.TypeComboBox.Focus()
        End If

        ' Checking a radio button raises its CheckedChanged handler, so OnCreditChecked or
        ' OnCashChecked adjusts the client controls from here. Any value other than 1 selects the
        ' walk-in customer labelled "CASH".
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            ClientRadioButton.Checked = True
        Else
            GuestRadioButton.Checked = True
            ClientTextBox.Text = "CASH"
        End If

        If My.Forms.DashboardForm.AllowCustomerTypeChange = True Then
            ClientRadioButton.Enabled = True
            GuestRadioButton.Enabled = True
        Else
            ClientRadioButton.Enabled = False
            GuestRadioButton.Enabled = False
        End If

        ' These loaders run before the tables are created and before a note is loaded, so the
        ' combo boxes have their lists when LoadCreditNote fills them.
        LoadStates()
        LoadClients()
        LoadUnits()
        LoadRecentInvoices()
        LoadCessRates()
        LoadTaxRates()

        ' A non-empty Defaults.SmtpHost is used as the starting state text. OnStateChanged is
        ' detached so this assignment does not set IsNewEntry or call UpdateTaxControls yet.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        End If

        ' Each table gets its columns added once per form instance; adding a column name that
        ' already exists in a DataTable raises an exception.
        CreateItemsTable()
        CreateTaxTable()

        ' Stops the grid from creating a column for every table field, so only the designer
        ' columns show.
        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.RowTemplate.Height = 30

        ' CallerForm, SelectedId and DocumentNumber are cleared on the dashboard after reading.
        ' This makes them one-shot values that the next form opened does not pick up again.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            If My.Forms.DashboardForm.CallerForm <> String.Empty Then
                ItemName = My.Forms.DashboardForm.CallerForm
                My.Forms.DashboardForm.CallerForm = String.Empty
            End If

            ' Only the new-note path calls UpdateTaxControls here, because the tax-mode handler
            ' was detached when the type was set.
            UpdateTaxControls()
            ItemUnit = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty
        Else
            If My.Forms.DashboardForm.CallerForm <> String.Empty Then
                ItemName = My.Forms.DashboardForm.CallerForm
                My.Forms.DashboardForm.CallerForm = String.Empty
            End If
            NoteId = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            ' NoteId keeps the loaded note's number on the form after the dashboard copy is
            ' cleared.
            LoadCreditNote(NoteId)
        End If


        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' This Subroutine is to danamically create datatable columns for SaleItemdataView Table
    ''' </summary>
    Private Sub CreateItemsTable()


        ' Quantity, total and rate columns are String while the price columns are Decimal, so code
        ' reading Qty or TotalPrice has to convert them before doing arithmetic.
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

    Private Sub CreateTaxTable()


        ' Holds the tax summary lines, each carrying a type, a GST percent, a display text and a
        ' Decimal amount.
        SummaryTable.Columns.Add("Type", GetType(String))
        SummaryTable.Columns.Add("GstPercent", GetType(String))
        SummaryTable.Columns.Add("Text", GetType(String))
        SummaryTable.Columns.Add("Amount", GetType(Decimal))

    End Sub

    ''' <summary>
    ''' The three signature labels start out showing only the currency symbol.
    ''' </summary>
    Private Sub ResetTotalLabels()
        Me.Signature1Label.Text = Defaults.CurrencySymbol
        Me.Signature2Label.Text = Defaults.CurrencySymbol
        Me.Signature3Label.Text = Defaults.CurrencySymbol
    End Sub

    Private Sub LoadStates()
        ' Bind state 
        RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        ' The state list binds display and value to the same StateName column, so the selected
        ' value is the name itself. The text is cleared so no state starts selected.
        StateComboBox.ValueMember = "StateName"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        StateComboBox.Text = ""
        AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
    End Sub

    Private Sub LoadUnits()
        UomComboBox.ValueMember = "UnitName"
        UomComboBox.DisplayMember = "UnitName"
        UomComboBox.DataSource = BillingData.LoadLookupTable("unit")
        ' The handler is detached so clearing the unit does not run UomComboBox_SelectedIndexChanged.
        ' IsSalePriceStored is reset together with the unit.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        IsSalePriceStored = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Cess and tax rate lists are bound without detaching handlers, and their text is blanked so
    ''' no rate is preselected.
    ''' </summary>
    Private Sub LoadCessRates()
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""
    End Sub

    Private Sub LoadTaxRates()
        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the product list with the lines of one sale invoice, identified by its InvTranId. An
    ''' empty id clears the list and returns without touching the database.
    ''' </summary>
    Private Sub LoadProducts(ByVal invoicetrantid As String)

        If invoicetrantid = String.Empty Then
            ' Detaching ClearFormFields stops the clearing from wiping the other item inputs as a
            ' side effect.
            RemoveHandler ProductNameCombo.SelectedIndexChanged, AddressOf ClearFormFields
            ProductNameCombo.Items.Clear()
            ProductNameCombo.Text = ""
            AddHandler ProductNameCombo.SelectedIndexChanged, AddressOf ClearFormFields
            Exit Sub
        End If

        ' Bind Products in a Combobox
        Dim adp As New SqlCeDataAdapter
        Dim cmd As SqlCeCommand
        Dim ds As New DataSet
        Dim sql As String = Nothing

        ' Only lines not marked deleted are listed, in insertion order by Id.
        sql = "Select Id, ItemName from SaleInvoiceParticulars where InvTranId = @InvTranId and Deleted = 0 order by Id ASC"

        _connection.Open()

        cmd = New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("InvTranId", invoicetrantid)
        adp.SelectCommand = cmd
        adp.Fill(ds)
        adp.Dispose()
        cmd.Dispose()
        _connection.Close()

        'Add 1st Row Value as Select
        Dim dr As DataRow
        ' A placeholder row with Id 0 and text "Select" goes at index 0, so real lines start at
        ' index 1 and an Id of 0 means no product chosen.
        dr = ds.Tables(0).NewRow
        dr("Id") = "0"
        dr("ItemName") = "Select"
        ds.Tables(0).Rows.InsertAt(dr, 0)

        RemoveHandler ProductNameCombo.SelectedIndexChanged, AddressOf ClearFormFields
        ProductNameCombo.DataSource = ds.Tables(0)
        ProductNameCombo.ValueMember = "Id"
        ProductNameCombo.DisplayMember = "ItemName"
        ProductNameCombo.Text = ""
        AddHandler ProductNameCombo.SelectedIndexChanged, AddressOf ClearFormFields

    End Sub
    ''' <summary>
    ''' this subroutin bind combobox one  with value
    ''' </summary>

    Private Sub LoadClients()

        Dim adp As New SqlCeDataAdapter
        Dim cmd As SqlCeCommand
        Dim ds As New DataSet
        Dim sql As String = Nothing
        sql = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"
        _connection.Open()
        cmd = New SqlCeCommand(sql, _connection)
        adp.SelectCommand = cmd
        adp.Fill(ds)
        adp.Dispose()
        cmd.Dispose()
        _connection.Close()
        ' OnClientChanged is detached so setting the data source does not look up a client while
        ' the list is being bound.
        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
        ClientComboBox.DataSource = ds.Tables(0)
        ClientComboBox.ValueMember = "FullName"
        ClientComboBox.DisplayMember = "FullName"
        ClientComboBox.Text = ""
        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
    End Sub

    ''' <summary>
    ''' Offers only the 100 newest non-deleted sale invoices, newest first by Id. Each is shown by
    ''' its InvoiceNo and carries its Id as the value.
    ''' </summary>
    Private Sub LoadRecentInvoices()
        Dim adp As New SqlCeDataAdapter
        Dim cmd As SqlCeCommand
        Dim ds As New DataSet
        Dim sql As String = Nothing

        sql = "SELECT TOP 100 Id, InvoiceNo FROM SaleInvoices where Deleted = 0 ORDER BY ID DESC"

        _connection.Open()
        cmd = New SqlCeCommand(sql, _connection)
        adp.SelectCommand = cmd
        adp.Fill(ds)
        adp.Dispose()
        cmd.Dispose()
        _connection.Close()


        RemoveHandler InvoiceNoComboBox.SelectedIndexChanged, AddressOf SelectInvoiceFromList
        InvoiceNoComboBox.DataSource = ds.Tables(0)
        InvoiceNoComboBox.ValueMember = "Id"
        InvoiceNoComboBox.DisplayMember = "InvoiceNo"
        InvoiceNoComboBox.Text = ""

        AddHandler InvoiceNoComboBox.SelectedIndexChanged, AddressOf SelectInvoiceFromList

    End Sub

#Region "Events"

    Private Sub OnStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles StateComboBox.SelectedIndexChanged
        ' IsNewEntry becomes True only when the chosen state text equals Defaults.SmtpHost, the
        ' same value FormLoad uses as the starting state. The tax controls are then refreshed for
        ' the change.
        If Defaults.SmtpHost = StateComboBox.Text Then
            IsNewEntry = True
        Else
            IsNewEntry = False
        End If

        UpdateTaxControls()
    End Sub


    ''' <summary>
    ''' Index 0 (Non GST) disables the client GSTIN box and empties it. An index outside 0 to 2
    ''' leaves SearchText as it was.
    ''' </summary>
    Private Sub OnTaxModeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        If TypeComboBox.SelectedIndex = 0 Then
            ClientGstinTextBox.Enabled = False
            ClientGstinTextBox.Text = ""
        Else
            ClientGstinTextBox.Enabled = True
        End If

        Select Case TypeComboBox.SelectedIndex
            Case 0
                SearchText = "Non GST"
            Case 1
                SearchText = "GST"
            Case 2
                SearchText = "Bill of Supply"
        End Select

        UpdateTaxControls()
    End Sub

    ''' <summary>
    ''' Runs only when the guest button becomes checked; unchecking it is handled by OnCreditChecked
    ''' on the client button.
    ''' </summary>
    Private Sub OnCashChecked(sender As Object, e As EventArgs) Handles GuestRadioButton.CheckedChanged
        If Me.GuestRadioButton.Checked = True Then
            MobileMandatoryLabel.Visible = False
            ClientComboBox.Visible = False
            ClientTextBox.Text = "CASH"
            ClientTextBox.Visible = True
            ClientInfoLabel.Visible = False
        End If
    End Sub

    Private Sub OnCreditChecked(sender As Object, e As EventArgs) Handles ClientRadioButton.CheckedChanged

        If Me.ClientRadioButton.Checked = True Then
            MobileMandatoryLabel.Visible = True
            ClientTextBox.Visible = False
            ' CheckClientUnique is detached while the client box is shown and cleared, so these
            ' changes cannot raise its Leave check; it is attached again afterwards.
            RemoveHandler ClientComboBox.Leave, AddressOf CheckClientUnique
            ClientComboBox.Visible = True
            ClientComboBox.Text = ""
            AddHandler ClientComboBox.Leave, AddressOf CheckClientUnique
        End If

    End Sub

    Private Sub OnClientChanged(sender As Object, e As EventArgs) Handles ClientComboBox.SelectedIndexChanged
        ' SelectedIndex is -1 when the typed text matches no list entry, so the lookup runs only
        ' for an actual list selection.
        If ClientComboBox.Text <> "" AndAlso ClientComboBox.SelectedIndex >= 0 Then
            SearchClientByName()
        End If
    End Sub

    ''' <summary>
    ''' Fills the contact fields from ClientRegister for one ClientId. It opens the shared
    ''' connection itself and closes it after reading.
    ''' </summary>
    Private Sub LoadClientDetails(ByVal clientId As String)
        _connection.Open()
        Dim clientidsql As String = "Select MobileNo, Address, State, GSTIN from ClientRegister where ClientId = @ClientId"
        Dim cmd As New SqlCeCommand(clientidsql, _connection)
        cmd.Parameters.AddWithValue("ClientId", clientId)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        If dr.Read() Then
            ' Null fields blank their box, so an earlier client's details are not kept.
            If dr.Item("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = dr.Item("MobileNo").ToString
            Else
                MobileTextBox.Text = ""
            End If

            If dr.Item("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = dr.Item("Address").ToString
            Else
                AddressTextBox.Text = ""
            End If

            ' A null State leaves the state box as it was. Setting the text of this bound combo
            ' can select a matching item, which raises OnStateChanged and refreshes the tax
            ' controls.
            If dr.Item("State") IsNot DBNull.Value Then
                StateComboBox.Text = dr.Item("State").ToString
            End If


            If dr.Item("GSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = dr.Item("GSTIN").ToString
            Else
                ClientGstinTextBox.Text = ""
            End If

            ' The balance is shown only when the client record exists; with no record the info
            ' label is hidden instead.
            ShowClientBalance(clientId)

        Else
            MobileTextBox.Text = ""


            AddressTextBox.Text = ""

            ClientGstinTextBox.Text = ""

            ClientInfoLabel.Visible = False

        End If
        dr.Close()
        _connection.Close()

    End Sub

    ''' <summary>
    ''' Blanks every item input after an entry. The unit is cleared the same way as in LoadUnits,
    ''' with its handler detached and IsSalePriceStored reset.
    ''' </summary>
    Private Sub ResetItemInputs()

        ProductNameCombo.Text = ""

        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        IsSalePriceStored = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        MrpTextBox.Text = ""
        QuantityBox.Text = ""
        SalePriceBox.Text = ""
        TotalPriceBox.Text = ""
        ProductDiscountTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CessComboBox.Text = ""
    End Sub


    ''' <summary>
    ''' Line total is quantity times sale price, less a percentage discount, rounded to 2 places.
    ''' For example, quantity 3, price 50 and discount 10 give 150 - 15 = 135.00. Val reads only the
    ''' leading number of each box, so blank or non-numeric text counts as 0.
    ''' </summary>
    Private Sub UpdateAmount(sender As Object, e As EventArgs) Handles QuantityBox.TextChanged

        Dim tot As Decimal = 0
        ' A quantity of zero, negative or unreadable shows a total of 0 and skips the price and
        ' discount entirely.
        If Val(QuantityBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(tot, 2))
            Exit Sub
        End If
        tot = Val(QuantityBox.Text) * Val(SalePriceBox.Text)

        Dim disc As Decimal = 0
        If Val(ProductDiscountTextBox.Text) > 0 Then
            disc = tot * Val(ProductDiscountTextBox.Text) / 100
        End If

        tot = tot - disc
        TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(tot, 2))

    End Sub

    ''' <summary>
    ''' Repeats the same total calculation as UpdateAmount, so editing the price updates the line
    ''' total just as editing the quantity does.
    ''' </summary>
    Private Sub UpdateAmountOnSalePrice(sender As Object, e As EventArgs) Handles SalePriceBox.TextChanged

        Dim tot As Decimal = 0
        If Val(QuantityBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(tot, 2))
            Exit Sub
        End If
        tot = Val(QuantityBox.Text) * Val(SalePriceBox.Text)

        Dim disc As Decimal = 0
        If Val(ProductDiscountTextBox.Text) > 0 Then
            disc = tot * Val(ProductDiscountTextBox.Text) / 100
        End If

        tot = tot - disc
        TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(tot, 2))

    End Sub


    ''' <summary>
    ''' A discount above 100 is capped at "100" and the caret moved to the end. Setting the text
    ''' raises this handler again, and that second run computes the total with the capped value.
    ''' </summary>
    Private Sub OnDiscountChanged(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.TextChanged
        If Val(ProductDiscountTextBox.Text) > 100 Then
            ProductDiscountTextBox.Text = "100"
            ProductDiscountTextBox.Select(ProductDiscountTextBox.Text.Length, 0)
        End If

        Dim tot As Decimal = 0
        If Val(QuantityBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(tot, 2))
            Exit Sub
        End If

        tot = Val(QuantityBox.Text) * Val(SalePriceBox.Text)
        Dim disc As Decimal = 0

        ' A discount of 0 or less is ignored. With quantity 2, price 40 and discount 25 this gives
        ' 80 - 20 = 60.00.
        If Val(ProductDiscountTextBox.Text) > 0 Then
            disc = tot * Val(ProductDiscountTextBox.Text) / 100
        End If

        tot = tot - disc
        TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(tot, 2))

    End Sub


#End Region

End Class
