' Sets up the sale order form when it loads and keeps the customer and invoice-type controls in
' step afterwards. On Load it applies user rights and the Defaults and DashboardForm settings to
' the controls, binds the lookup lists, and adds the columns of ItemsTable and _summaryTable. It
' then either starts a new order, optionally prefilled from a client id handed over through
' DashboardForm.SelectedId, or loads the order named by DashboardForm.DocumentNumber. Each
' handover value is cleared once it has been read. Event handlers are detached around programmatic
' changes to StateBox, ClientTypeBox, ClientBox and UomBox so that their handlers do not run
' during setup. The handlers for state and invoice type end by calling ApplyTaxColumnLayout, and
' each database read opens and closes the shared _connection itself.
Partial Public Class SaleOrderForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These grid columns, labels and menu items are declared WithEvents so that Handles clauses
    ''' elsewhere in the class can bind to them.
    ''' </summary>
    Friend WithEvents PurchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstRateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents UomErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SignLabel As System.Windows.Forms.Label
    Friend WithEvents MrpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DetailLabel As System.Windows.Forms.Label
    Friend WithEvents PurchaseDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RightContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ItemwiseDiscountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddItemButton As System.Windows.Forms.PictureBox
    Friend WithEvents SearchItemButton As System.Windows.Forms.PictureBox
    Friend WithEvents AreaCalculatorLink As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Runs once on Load. The lookup lists are bound before StateBox gets its default value, and
    ''' the table columns are built before the branch that loads a client or an existing order.
    ''' </summary>
    Private Sub InitializeForm(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The form reuses the icon associated with the running executable.
        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user who holds the "View" right on "global_date_lock" cannot change the order date.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then

            DatePicker.Enabled = False

        End If

        ' Pairs with the ResumeLayout at the end, so the many visibility and text changes below
        ' are laid out in one pass.
        Me.SuspendLayout()

        If My.Forms.DashboardForm.UsePriceCategory = True Then
            PriceSelectLink.Visible = True
            RefreshPriceLevelLabel()

        End If

        ' The search label and _serialLabelPrefix follow Defaults.SerialLabel; an unknown value
        ' falls back to serial number.
        Select Case Defaults.SerialLabel
            Case "Part No" : TaggingTextLabel.Text = "Part No." : _serialLabelPrefix = "Part No. :"
            Case "Barcode" : TaggingTextLabel.Text = "Barcode" : _serialLabelPrefix = "Barcode :"
            Case "Batch No" : TaggingTextLabel.Text = "Batch No." : _serialLabelPrefix = "Batch No. :"
            Case Else : TaggingTextLabel.Text = "Serial No." : _serialLabelPrefix = "S/N :"
        End Select

        ' With ShowRate on, the sale price can be typed and the calculator button is offered.
        ' Otherwise the price is read-only and the button is hidden.
        If Defaults.ShowRate = True Then

            SalePriceTextBox.ReadOnly = False

            SalePriceCalcButton.Visible = True
        Else

            SalePriceCalcButton.Visible = False

            SalePriceTextBox.ReadOnly = True

        End If

        ApplyCurrencySymbol()

        ' A new form starts in walk-in mode, where ClientTextBox is visible for free text and the
        ' ClientBox list is hidden.
        Text = "Unsaved Sale Order"
        Me.MobileMandatoryLabel.Visible = False
        ClientBox.Visible = False
        ClientTextBox.Text = ""
        ClientTextBox.Visible = True

        _docTaxMethod = My.Forms.DashboardForm.DefaultTaxMethod

        ' Both pickers stop 365 days after the current time, as computed by
        ' AppUtilities.AddDaysTo.
        ValidTillPicker.MaxDate = AppUtilities.AddDaysTo(DateAndTime.Now, 365)
        DatePicker.MaxDate = AppUtilities.AddDaysTo(DateAndTime.Now, 365)

        ' Maps the default invoice type to a list index: "GST" gives 1, "Bill of Supply" gives 2
        ' and any other value gives 0. GstTypeChanged is detached for the assignment, so SaleType
        ' is set here by hand, and the GSTIN box and shipping-tax controls keep their designer
        ' state.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType

            Case Is = "GST"
                RemoveHandler ClientTypeBox.SelectedIndexChanged, AddressOf GstTypeChanged
                ClientTypeBox.SelectedIndex = 1

                SaleType = "GST"
                AddHandler ClientTypeBox.SelectedIndexChanged, AddressOf GstTypeChanged

            Case Is = "Bill of Supply"
                RemoveHandler ClientTypeBox.SelectedIndexChanged, AddressOf GstTypeChanged
                ClientTypeBox.SelectedIndex = 2

                SaleType = "Bill of Supply"
                AddHandler ClientTypeBox.SelectedIndexChanged, AddressOf GstTypeChanged

            Case Else
                RemoveHandler ClientTypeBox.SelectedIndexChanged, AddressOf GstTypeChanged
                ClientTypeBox.SelectedIndex = 0

                SaleType = "Non GST"
                AddHandler ClientTypeBox.SelectedIndexChanged, AddressOf GstTypeChanged


        End Select

        ' Enabled and TabStop move together, so a disabled box is also skipped by the Tab key.
        If My.Forms.DashboardForm.GstCessEnabled = True Then
            CessBox.Enabled = True
            CessBox.TabStop = True
        Else
            CessBox.Enabled = False
            CessBox.TabStop = False
        End If

        If My.Forms.DashboardForm.ItemTaxEditable = True Then
            ItemTaxBox.Enabled = True
            ItemTaxBox.TabStop = True
        Else
            ItemTaxBox.Enabled = False
            ItemTaxBox.TabStop = False
        End If

        ' Focus goes to the invoice-type list when it may be changed and to the date picker
        ' otherwise.
        If My.Forms.DashboardForm.AllowInvoiceTypeChange = False Then
            ClientTypeBox.Enabled = False

            DatePicker.Focus()
        Else
            ClientTypeBox.Enabled = True
            ClientTypeBox.Focus()

        End If

        ' A DefaultCustomerType of 1 selects a registered client. Setting Checked raises
        ' RegisteredModeChanged or WalkInModeChanged, which switch between ClientBox and
        ' ClientTextBox.
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            ClientRadioButton.Checked = True
        Else
            GuestRadioButton.Checked = True
        End If

        If My.Forms.DashboardForm.AllowCustomerTypeChange = True Then
            ClientRadioButton.Enabled = True
            GuestRadioButton.Enabled = True
        Else
            ClientRadioButton.Enabled = False
            GuestRadioButton.Enabled = False
        End If

        ' StateBox and ClientBox are bound here, before LoadClientDetails writes into them further
        ' down.
        BindStateList()

        BindClientNames()

        ' UomBox gets its unit list only when ShowLogo is False.
        If Defaults.ShowLogo = False Then
            BindUnitList()
        End If

        BindCessList()
        LoadProductNames()
        BindTaxRateList()

        If Defaults.SmtpHost <> String.Empty Then
            ' The default state is written with the handler detached, so StateSelectionChanged
            ' does not run here and does not reset _isSameState or call ApplyTaxColumnLayout.
            RemoveHandler StateBox.SelectedIndexChanged, AddressOf StateSelectionChanged
            StateBox.Text = Defaults.SmtpHost
            AddHandler StateBox.SelectedIndexChanged, AddressOf StateSelectionChanged
        End If

        ' Columns are added, not replaced. ItemsTable and _summaryTable must already exist, and a
        ' second call throws because the column names would be duplicated.
        BuildItemColumns()
        BuildTaxColumns() 'datatable for tax

        ' With AutoGenerateColumns off, the grid shows only its own declared columns and does not
        ' add one for every DataTable column.
        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.RowTemplate.Height = 30

        ResetLookupPanels()
        HideLookupPanels()

        ' An empty DocumentNumber means a new order. ApplyTaxColumnLayout is called directly
        ' because StateSelectionChanged was kept from running above. SelectedId is cleared after
        ' it is read so a later open does not reuse it; a value of "17" would load client 17.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            ApplyTaxColumnLayout()
            _clientId = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty


            If _clientId <> String.Empty Then
                Me.LoadClientDetails(_clientId)

            End If
        Else
            ' The document number is copied and cleared before LoadSaleOrder runs, so the handover
            ' is used only once.
            _docNumber = My.Forms.DashboardForm.DocumentNumber

            My.Forms.DashboardForm.DocumentNumber = String.Empty

            LoadSaleOrder(_docNumber)

        End If

        ' Setting Checked raises RefreshSearchHint or ResetSearchHint. If TaggingRadioButton is
        ' already checked, no event fires and the label set by the Select Case above stays.
        If My.Forms.DashboardForm.DefaultItemSearchBy = "Item Code" Then
            CodeRadioButton.Checked = True
        Else
            TaggingRadioButton.Checked = True
        End If

        Me.ResumeLayout()
    End Sub

    Private Sub HideLookupPanels()
        Me.ShippingCurrencyLabel.Visible = False
        Me.ShippingAmountTextBox.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the shipping amount and the discount-for-all controls and empties the discount text.
    ''' </summary>
    Private Sub ResetLookupPanels()
        Me.ShippingAmountTextBox.Visible = False
        Me.ShippingCurrencyLabel.Visible = False
        Me.DiscountAllTextBox.Visible = False
        Me.DiscountPercentSignLabel.Visible = False
        Me.DiscountAllTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Adds 17 columns. SalePrice and MRP are Decimal, while Qty, TotalPrice and every rate and
    ''' discount column are String, so code reading them must convert before doing arithmetic.
    ''' </summary>
    Private Sub BuildItemColumns()
        ItemsTable.Columns.Add("Id", GetType(Integer))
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
        ItemsTable.Columns.Add("MRP", GetType(Decimal))
        ItemsTable.Columns.Add("CessRate", GetType(String))
        ItemsTable.Columns.Add("UIUoM", GetType(String))
        ItemsTable.Columns.Add("UIQty", GetType(String))

    End Sub

    ''' <summary>
    ''' Defines the four-column tax summary table of type, GST percent, display text and Decimal
    ''' amount.
    ''' </summary>
    Private Sub BuildTaxColumns()
        _summaryTable.Columns.Add("Type", GetType(String))
        _summaryTable.Columns.Add("GstPercent", GetType(String))
        _summaryTable.Columns.Add("Text", GetType(String))
        _summaryTable.Columns.Add("Amount", GetType(Decimal))

    End Sub

    ''' <summary>
    ''' Copies Defaults.CurrencySymbol into all five currency labels.
    ''' </summary>
    Private Sub ApplyCurrencySymbol()
        SignLabel1.Text = Defaults.CurrencySymbol
        SignLabel2.Text = Defaults.CurrencySymbol
        SignLabel.Text = Defaults.CurrencySymbol
        DiscountAllSignLabel.Text = Defaults.CurrencySymbol
        ShippingCurrencyLabel.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' Checking ClientRadioButton first, when it was not already checked, runs
    ''' RegisteredModeChanged, which shows and clears ClientBox before FullName is written into it.
    ''' </summary>
    Private Sub LoadClientDetails(ByVal data_load As String)
        ClientRadioButton.Checked = True


        ' This uses the shared connection, which must be closed on entry because opening an
        ' already open connection throws. A null mobile, address or GSTIN blanks its box, any
        ' other null column leaves its field unchanged, and when no row is found nothing on the
        ' form changes.
        _connection.Open()
        Dim cmd As SqlServerCe.SqlCeCommand
        Dim rdr As SqlServerCe.SqlCeDataReader
        Dim sql As String

        ' The client id is passed as a parameter rather than joined into the SQL text.
        sql = "Select FullName, MobileNo, Address, State, GSTIN, PriceCategory from ClientRegister where ClientId = @ClientId"
        cmd = New SqlServerCe.SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("ClientId", data_load)

        rdr = cmd.ExecuteReader

        If rdr.Read Then

            If Not rdr("FullName") Is DBNull.Value Then

                ClientBox.Text = rdr("FullName").ToString()

            End If

            If Not rdr("MobileNo") Is DBNull.Value Then

                MobileTextBox.Text = rdr("MobileNo").ToString()

            Else
                MobileTextBox.Text = ""
            End If

            If Not rdr("Address") Is DBNull.Value Then

                AddressTextBox.Text = rdr("Address").ToString()

            Else
                AddressTextBox.Text = ""
            End If

            If Not rdr("State") Is DBNull.Value Then

                ' Setting Text on the bound StateBox can select a matching item and raise
                ' StateSelectionChanged, which updates _isSameState and the tax columns.
                StateBox.Text = rdr("State").ToString()

            End If

            If Not rdr("GSTIN") Is DBNull.Value Then

                ClientGstinTextBox.Text = rdr("GSTIN").ToString()

            Else
                ClientGstinTextBox.Text = ""
            End If

            ' The price category is updated only while price categories are in use.
            ' RefreshPriceLevelLabel still runs after the read, even when no row was found.
            If My.Forms.DashboardForm.UsePriceCategory = True Then
                If Not rdr("PriceCategory") Is DBNull.Value Then

                    ' Val reads the leading number and CInt rounds it to even, so "2" gives 2,
                    ' "2.5" gives 2 and text with no leading digits gives 0.
                    _priceCategory = CInt(Val(rdr("PriceCategory")))
                Else
                    _priceCategory = 0

                End If
            End If
        End If

        rdr.Close()
        _connection.Close()

        RefreshPriceLevelLabel()


    End Sub

    ''' <summary>
    ''' While StateSelectionChanged is detached, binding the data source and clearing the text
    ''' cannot run it, so _isSameState and the tax columns stay as they were.
    ''' </summary>
    Private Sub BindStateList()
        RemoveHandler StateBox.SelectedIndexChanged, AddressOf StateSelectionChanged
        Me.StateBox.ValueMember = "StateName"
        Me.StateBox.DisplayMember = "StateName"
        Me.StateBox.DataSource = BillingData.LoadLookupTable("statename")


        Me.StateBox.Text = ""
        AddHandler StateBox.SelectedIndexChanged, AddressOf StateSelectionChanged

    End Sub

    ''' <summary>
    ''' Lists units by UnitName, which serves as both the shown text and the value.
    ''' </summary>
    Private Sub BindUnitList()
        Me.UomBox.ValueMember = "UnitName"
        Me.UomBox.DisplayMember = "UnitName"
        Me.UomBox.DataSource = BillingData.LoadLookupTable("unit")

        ' Clearing the UoM with the handler detached keeps UomBox_SelectedIndexChanged from running on an
        ' empty unit. _firstUnitPricesSaved is reset with it.
        RemoveHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
        Me.UomBox.Text = ""
        _firstUnitPricesSaved = False
        AddHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Lists the IGST rates and clears the text, so no rate is preselected.
    ''' </summary>
    Private Sub BindTaxRateList()
        Me.ItemTaxBox.ValueMember = "IGSTRate"
        Me.ItemTaxBox.DisplayMember = "IGSTRate"

        Me.ItemTaxBox.DataSource = BillingData.LoadLookupTable("taxrates")
        Me.ItemTaxBox.Text = ""

    End Sub

    ''' <summary>
    ''' Loads the distinct names of clients not marked deleted, sorted A to Z. The connection is
    ''' closed before the names are bound to ClientBox.
    ''' </summary>
    Private Sub BindClientNames()

        Dim dbDataAdapter9 As New SqlServerCe.SqlCeDataAdapter
        Dim dbCommand9 As SqlServerCe.SqlCeCommand
        Dim ds9 As New DataSet
        Dim sSQL9 As String = Nothing


        sSQL9 = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"

        _connection.Open()
        dbCommand9 = New SqlServerCe.SqlCeCommand(sSQL9, _connection)
        dbDataAdapter9.SelectCommand = dbCommand9
        dbDataAdapter9.Fill(ds9)
        dbDataAdapter9.Dispose()
        dbCommand9.Dispose()
        _connection.Close()


        ' While ClientNameChanged is detached, binding and clearing ClientBox cannot call
        ' SearchClientByName for the first name in the list.
        RemoveHandler ClientBox.SelectedIndexChanged, AddressOf ClientNameChanged
        ClientBox.DataSource = ds9.Tables(0)
        ClientBox.ValueMember = "FullName"
        ClientBox.DisplayMember = "FullName"

        ClientBox.Text = ""

        AddHandler ClientBox.SelectedIndexChanged, AddressOf ClientNameChanged

    End Sub

    ''' <summary>
    ''' Hides the same shipping amount box and currency label as HideLookupPanels.
    ''' </summary>
    Private Sub HideSearchPanels()
        Me.ShippingAmountTextBox.Visible = False

        Me.ShippingCurrencyLabel.Visible = False
    End Sub

    ''' <summary>
    ''' Runs on user selection and also when LoadClientDetails or LoadClientContact sets
    ''' StateBox.Text to a listed state.
    ''' </summary>
    Private Sub StateSelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StateBox.SelectedIndexChanged


        ' _isSameState is True only when the chosen state text equals Defaults.SmtpHost
        ' exactly; an empty state gives False unless that value is empty too.
        If Defaults.SmtpHost = StateBox.Text Then
            _isSameState = True
        Else
            _isSameState = False
        End If

        ApplyTaxColumnLayout()

    End Sub

    ''' <summary>
    ''' Lists the cess rates and clears the text, so no rate is preselected.
    ''' </summary>
    Private Sub BindCessList()
        Me.CessBox.ValueMember = "CessRate"
        Me.CessBox.DisplayMember = "CessRate"

        Me.CessBox.DataSource = BillingData.LoadLookupTable("cessrates")
        Me.CessBox.Text = ""
    End Sub

    ''' <summary>
    ''' Index 0 (Non GST) disables and clears the client GSTIN, and any other index enables it.
    ''' Index -1 matches no case below, so SaleType keeps its last value.
    ''' </summary>
    Private Sub GstTypeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientTypeBox.SelectedIndexChanged

        If Me.ClientTypeBox.SelectedIndex = 0 Then

            ClientGstinTextBox.Enabled = False
            ClientGstinTextBox.Text = ""
        Else
            ClientGstinTextBox.Enabled = True
        End If


        Select Case ClientTypeBox.SelectedIndex
            Case 0
                SaleType = "Non GST"
                ShippingTaxBox.Text = ""
                ShippingTaxBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon.Visible = False


            ' For GST the shipping-tax controls appear only when shipping is ticked, and any
            ' shipping tax already typed is kept. The other two types clear and hide it.
            Case 1
                SaleType = "GST"
                If ShippingCheckBox.Checked = True Then
                    ShippingTaxBox.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxErrorIcon.Visible = False
                End If

            Case 2
                SaleType = "Bill of Supply"
                ShippingTaxBox.Text = ""
                ShippingTaxBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon.Visible = False
        End Select

        ApplyTaxColumnLayout()

    End Sub

    ''' <summary>
    ''' Acts only when walk-in becomes checked. The customer name is then free text in
    ''' ClientTextBox.
    ''' </summary>
    Private Sub WalkInModeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuestRadioButton.CheckedChanged

        If GuestRadioButton.Checked = True Then

            Me.MobileMandatoryLabel.Visible = False
            ClientBox.Visible = False
            ClientTextBox.Text = ""
            ClientTextBox.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' ValidateNewClient is removed before it is added, so repeated switches to a registered client
    ''' leave it attached only once from here, and it is not attached while ClientBox is being shown
    ''' and cleared.
    ''' </summary>
    Private Sub RegisteredModeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientRadioButton.CheckedChanged

        If ClientRadioButton.Checked = True Then

            Me.MobileMandatoryLabel.Visible = True
            ClientTextBox.Visible = False
            RemoveHandler ClientBox.Leave, AddressOf ValidateNewClient
            ClientBox.Visible = True
            ClientBox.Text = ""

            AddHandler ClientBox.Leave, AddressOf ValidateNewClient

        End If

    End Sub

    ''' <summary>
    ''' A lookup runs only for a non-empty name that matches a list entry. Typed text with no match
    ''' leaves SelectedIndex at -1 and does nothing.
    ''' </summary>
    Private Sub ClientNameChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientBox.SelectedIndexChanged

        If ClientBox.Text <> "" Then

            If ClientBox.SelectedIndex >= 0 Then
                SearchClientByName()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills the contact fields for a client id without touching the name. When no row is found,
    ''' mobile, address and GSTIN are blanked, while the state and the price category stay as they
    ''' were.
    ''' </summary>
    Private Sub LoadClientContact(ByVal code As String)
        _connection.Open()
        Dim cmd As SqlServerCe.SqlCeCommand
        Dim rdr As SqlServerCe.SqlCeDataReader
        Dim sql As String

        sql = "Select MobileNo, Address, State, GSTIN, PriceCategory from ClientRegister where ClientId = @ClientId"
        cmd = New SqlServerCe.SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("ClientId", code)

        rdr = cmd.ExecuteReader

        If rdr.Read Then

            If Not rdr("MobileNo") Is DBNull.Value Then

                MobileTextBox.Text = rdr("MobileNo").ToString()

            Else
                MobileTextBox.Text = ""
            End If

            If Not rdr("Address") Is DBNull.Value Then

                AddressTextBox.Text = rdr("Address").ToString()

            Else
                AddressTextBox.Text = ""
            End If

            If Not rdr("State") Is DBNull.Value Then

                StateBox.Text = rdr("State").ToString()

            End If

            If Not rdr("GSTIN") Is DBNull.Value Then

                ClientGstinTextBox.Text = rdr("GSTIN").ToString()

            Else
                ClientGstinTextBox.Text = ""
            End If

            If My.Forms.DashboardForm.UsePriceCategory = True Then
                If Not rdr("PriceCategory") Is DBNull.Value Then

                    _priceCategory = CInt(Val(rdr("PriceCategory")))
                Else
                    _priceCategory = 0

                End If
            End If

        Else

            MobileTextBox.Text = ""
            AddressTextBox.Text = ""
            ClientGstinTextBox.Text = ""

        End If

        rdr.Close()
        _connection.Close()

        RefreshPriceLevelLabel()
    End Sub

    ''' <summary>
    ''' Uses the same label mapping as InitializeForm but leaves _serialLabelPrefix unchanged.
    ''' </summary>
    Private Sub RefreshSearchHint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaggingRadioButton.CheckedChanged
        If TaggingRadioButton.Checked = True Then

            Select Case Defaults.SerialLabel
                Case Is = "Part No" : TaggingTextLabel.Text = "Part No."
                Case Is = "Barcode" : TaggingTextLabel.Text = "Barcode"
                Case Is = "Batch No" : TaggingTextLabel.Text = "Batch No."
                Case Else : TaggingTextLabel.Text = "Serial No."
            End Select

        End If
    End Sub

    Private Sub ResetSearchHint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodeRadioButton.CheckedChanged
        If CodeRadioButton.Checked = True Then

            TaggingTextLabel.Text = "Item Code"

        End If
    End Sub

    'PART NO. TEXTBOX FETCHING ITEM DETAILS
    Private Sub SearchKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodeTextBox.KeyDown

        ' Only Enter starts a lookup. After a failure, the catch closes a connection left open so
        ' the next Open call does not throw, then shows the error text.
        If e.KeyCode = Keys.Enter Then

            If CodeRadioButton.Checked = True Then

                Try
                    LoadProductByCode(Trim(CodeTextBox.Text))
                Catch ex As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show(ex.Message)
                End Try

            End If
            If TaggingRadioButton.Checked = True Then

                Try
                    LookupBarcode()
                Catch ex As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show(ex.Message)
                End Try

            End If

        End If

    End Sub


    ''' <summary>
    ''' Empties every item-entry field. The UoM is cleared with UomBox_SelectedIndexChanged
    ''' detached, and _firstUnitPricesSaved is reset, as in BindUnitList.
    ''' </summary>
    Private Sub ClearItemFields()
        ItemTextBox.Text = ""
        ItemTaxBox.Text = ""
        RemoveHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
        UomBox.Text = ""
        _firstUnitPricesSaved = False
        AddHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
        MrpTextBox.Text = ""
        QuantityTextBox.Text = ""
        SalePriceTextBox.Text = ""
        TotalPriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CessBox.Text = ""
        PriceInfoLabel.Visible = False

    End Sub

    ''' <summary>
    ''' Has the EventHandler signature but no Handles clause. It clears both the editing flag and
    ''' the events-suspended flag.
    ''' </summary>
    Private Sub ResetFlags(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _isEditing = False
        _eventsSuspended = False

    End Sub


End Class
