' Prepares the proforma invoice form when it loads. It applies user rights and dashboard and
' default settings to the controls, binds the state, client, unit, cess, product and tax-rate
' lists, and builds the in-memory item and tax tables. It then starts a new document (optionally
' for a client picked on the dashboard), loads an existing proforma invoice, or loads a quotation
' to convert. The dashboard form acts as shared state: its DocumentNumber, SelectedId and
' CallerForm values are read here and then cleared. Combo box handlers are detached around many
' programmatic changes so that setup does not set off their side effects, and every query in this
' file opens and closes the shared sqlcon connection itself.
Imports System.Data.SqlServerCe

Partial Public Class ProformaInvoiceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of the proforma invoice being edited; set only when an existing proforma is loaded,
    ''' and emptied again after a quotation conversion.
    ''' </summary>
    Dim _documentNo As String
    ''' <summary>
    ''' Client id handed over from the dashboard's SelectedId when a new document is opened for a
    ''' chosen client.
    ''' </summary>
    Dim _pendingClientId As String
    ''' <summary>
    ''' Invoice type text, one of "GST", "Bill of Supply" or "Non GST", kept in step with
    ''' TypeComboBox's index 1, 2 or 0.
    ''' </summary>
    Friend _ratetaxinclusive As String
    ''' <summary>
    ''' Header prefix for the tagging number, such as "Part No. :" or "S/N :", chosen from
    ''' Defaults.SerialLabel during load.
    ''' </summary>
    Dim _partheader As String
    Dim cmb_itemnameischanged As Boolean
    Dim cmb_cessischanged As Boolean
    ''' <summary>
    ''' Reset to False each time UomComboBox is cleared by code, with ProcessQuantityChange detached
    ''' at the same time.
    ''' </summary>
    Dim cmb_unitChanged As Boolean

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' The date is locked whenever the user holds the "View" right on global_date_lock.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DocumentDatePicker.Enabled = False
        End If

        ' Layout is suspended while many controls change visibility and values, then resumed once
        ' at the end of the load.
        Me.SuspendLayout()

        If My.Forms.DashboardForm.UsePriceCategory = True Then
            PriceSelectLink.Visible = True
            UpdatePriceLevelLabel()
        End If

        ' Any SerialLabel other than the three known texts falls back to serial numbers.
        Select Case Defaults.SerialLabel
            Case Is = "Part No"
                TaggingTextLabel.Text = "Part No."
                _partheader = "Part No. :"
            Case Is = "Barcode"
                TaggingTextLabel.Text = "Barcode"
                _partheader = "Barcode :"
            Case Is = "Batch No"
                TaggingTextLabel.Text = "Batch No."
                _partheader = "Batch No. :"
            Case Else
                TaggingTextLabel.Text = "Serial No."
                _partheader = "S/N :"
        End Select

        ' When ShowRate is off, the sale price box is read-only and its calculator button is
        ' hidden.
        If Defaults.ShowRate = True Then
            SalePriceTextBox.ReadOnly = False
            SalePriceCalcButton.Visible = True
        Else
            SalePriceCalcButton.Visible = False
            SalePriceTextBox.ReadOnly = True
        End If

        SetSummaryTexts()

        Me.Text = "Unsaved Proforma Invoice"

        MobileMandatoryLabel.Visible = False
        ClientComboBox.Visible = False
        ClientTextBox.Text = ""
        ClientTextBox.Visible = True
        _docTaxMethod = My.Forms.DashboardForm.DefaultTaxMethod

        ' Both pickers are capped one year ahead of the current moment; earlier dates are not
        ' limited here.
        ValidTillPicker.MaxDate = AppUtilities.AddDaysTo(Now(), 365)
        DocumentDatePicker.MaxDate = AppUtilities.AddDaysTo(Now(), 365)

        ' GstTypeChanged is detached while the index is set, so it does not touch the GSTIN box or
        ' shipping tax controls or call ApplyGstColumns before the tables below are built.
        ' _ratetaxinclusive is therefore assigned by hand to match the index. Any default other
        ' than "GST" or "Bill of Supply" becomes Non GST.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case Is = "GST"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf GstTypeChanged
                TypeComboBox.SelectedIndex = 1
                _ratetaxinclusive = "GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf GstTypeChanged
            Case Is = "Bill of Supply"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf GstTypeChanged
                TypeComboBox.SelectedIndex = 2
                _ratetaxinclusive = "Bill of Supply"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf GstTypeChanged
            Case Else
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf GstTypeChanged
                TypeComboBox.SelectedIndex = 0
                _ratetaxinclusive = "Non GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf GstTypeChanged

        End Select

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

        ' Focus goes to the first editable control: the type box when it can be changed, otherwise
        ' the date.
        If My.Forms.DashboardForm.AllowInvoiceTypeChange = False Then
            TypeComboBox.Enabled = False
            DocumentDatePicker.Focus()
        Else
            TypeComboBox.Enabled = True
            TypeComboBox.Focus()
        End If

        ' A DefaultCustomerType of 1 means registered client; every other value means guest.
        ' Checking a radio button runs ShowClientSearch or ResetClientPanel.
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

        ' Lookup lists are bound before any document or client is loaded, so the state, unit and
        ' tax values written later by the load routines have a list to match.
        BindStateList()
        LoadClientNames()
        BindUnitList()
        BindCessList()
        LoadProductNames()
        BindTaxRateList()

        ' A non-empty Defaults.SmtpHost becomes the starting state. StateChanged is detached, so
        ' _isIntraState keeps its prior value until the state is changed again.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged
        End If

        ' Both tables only gain columns here. A second call would throw, because
        ' DataColumnCollection.Add rejects duplicate names.
        CreateItemsTable()
        CreateTaxTable()
        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.RowTemplate.Height = 30
        HideOptionalPanels()
        HideSecondaryPanels()

        ' An empty DocumentNumber means a new document. SelectedId is cleared once it has been
        ' read, so a later opening of the form does not pick up the same client again.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            ApplyGstColumns()
            _pendingClientId = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty
            If _pendingClientId <> String.Empty Then
                LoadClientDetails(_pendingClientId)
            End If
        Else
            _documentNo = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            ' A quotation is converted into a new, unsaved proforma. CallerForm and _documentNo
            ' are cleared, so the quotation's number is not kept as this form's document number.
            If My.Forms.DashboardForm.CallerForm = "Convert Quotation" Then
                LoadQuotation(_documentNo)
                My.Forms.DashboardForm.CallerForm = String.Empty
                _documentNo = String.Empty
            Else
                LoadProformaInvoice(_documentNo)

            End If

        End If

        If My.Forms.DashboardForm.DefaultItemSearchBy = "Item Code" Then
            CodeRadioButton.Checked = True

        Else
            TaggingRadioButton.Checked = True
        End If

        Me.ResumeLayout()

    End Sub

    Private Sub HideSecondaryPanels()
        ShippingCurrencyLabel.Visible = False
        ShippingAmountTextBox.Visible = False
    End Sub
    Private Sub HideOptionalPanels()
        ShippingAmountTextBox.Visible = False
        ShippingCurrencyLabel.Visible = False
        DiscountAllTextBox.Visible = False
        DiscountPercentSignLabel.Visible = False
        DiscountAllTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Row schema for the item grid's data. Qty, TotalPrice and the tax and discount rates are
    ''' stored as text, while SalePrice and MRP are decimals. UIUoM and UIQty sit alongside UoM and
    ''' Qty.
    ''' </summary>
    Private Sub CreateItemsTable()

        dtCloneTable.Columns.Add("Id", GetType(System.Int32))

        dtCloneTable.Columns.Add("ItemId", GetType(System.Int32))

        dtCloneTable.Columns.Add("ItemName", GetType(System.String))
        dtCloneTable.Columns.Add("UoM", GetType(System.String))
        dtCloneTable.Columns.Add("Qty", GetType(System.String))
        dtCloneTable.Columns.Add("SalePrice", GetType(System.Decimal))
        dtCloneTable.Columns.Add("TotalPrice", GetType(System.String))
        dtCloneTable.Columns.Add("CgstRate", GetType(System.String))
        dtCloneTable.Columns.Add("SgstRate", GetType(System.String))
        dtCloneTable.Columns.Add("IgstRate", GetType(System.String))
        dtCloneTable.Columns.Add("DiscountPercent", GetType(System.String))
        dtCloneTable.Columns.Add("Description", GetType(System.String))
        dtCloneTable.Columns.Add("ItemNameDescription", GetType(System.String))
        dtCloneTable.Columns.Add("MRP", GetType(System.Decimal))
        dtCloneTable.Columns.Add("CessRate", GetType(System.String))
        dtCloneTable.Columns.Add("UIUoM", GetType(System.String))
        dtCloneTable.Columns.Add("UIQty", GetType(System.String))

    End Sub

    ''' <summary>
    ''' One row per tax line in the summary: the tax type, its GST percent, the display text and the
    ''' decimal amount.
    ''' </summary>
    Private Sub CreateTaxTable()
        TaxTable.Columns.Add("Type", GetType(System.String))
        TaxTable.Columns.Add("GstPercent", GetType(System.String))
        TaxTable.Columns.Add("Text", GetType(System.String))
        TaxTable.Columns.Add("Amount", GetType(System.Decimal))
    End Sub

    Private Sub SetSummaryTexts()

        SignatureLabelOne.Text = Defaults.CurrencySymbol
        SignatureLabelTwo.Text = Defaults.CurrencySymbol
        SignLabel.Text = Defaults.CurrencySymbol
        DiscountAllSignLabel.Text = Defaults.CurrencySymbol
        ShippingCurrencyLabel.Text = Defaults.CurrencySymbol

    End Sub


    ''' <summary>
    ''' Fills the client fields from ClientRegister for one ClientId. The client radio button is
    ''' checked first because its handler clears ClientComboBox.Text; setting the name afterwards
    ''' keeps it from being wiped. When no row matches, the fields are left unchanged. Null columns
    ''' leave their controls as they were.
    ''' </summary>
    Private Sub LoadClientDetails(clientid_name As String)
        ClientRadioButton.Checked = True
        sqlcon.Open()
        Dim sqlQuery As String = "Select FullName, MobileNo, Address, State, GSTIN, PriceCategory from ClientRegister where ClientId = @ClientId"
        Dim cmd As New SqlCeCommand(sqlQuery, sqlcon)
        cmd.Parameters.AddWithValue("ClientId", clientid_name)
        Dim dr As SqlCeDataReader
        dr = cmd.ExecuteReader()
        If dr.Read() Then
            If dr("FullName") IsNot DBNull.Value Then
                ClientComboBox.Text = dr("FullName").ToString()
            End If
            If dr("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = dr("MobileNo").ToString()
            End If
            If dr("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = dr("Address").ToString()
            End If

            If dr("State") IsNot DBNull.Value Then
                StateComboBox.Text = dr("State").ToString()
            End If

            If dr("GSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = dr("GSTIN").ToString()
            End If

            If My.Forms.DashboardForm.UsePriceCategory = True Then
                If dr("PriceCategory") IsNot DBNull.Value Then
                    ' Val turns non-numeric text into 0, so "3" gives category 3 and "abc" gives
                    ' 0. CInt then rounds any fraction to the nearest whole number.
                    PriceCategory = CInt(Val(dr("PriceCategory")))
                Else
                    PriceCategory = 0
                End If

            End If

        End If
        dr.Close()
        sqlcon.Close()

        ' Runs whether or not a row was found, so the label always shows the current
        ' PriceCategory.
        UpdatePriceLevelLabel()
    End Sub

    ''' <summary>
    ''' StateChanged is detached while the data source is set, because binding selects the first row
    ''' and would otherwise change _isIntraState and the GST columns. Clearing Text afterwards
    ''' leaves no state shown.
    ''' </summary>
    Private Sub BindStateList()
        RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged
        StateComboBox.ValueMember = "StateName"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        StateComboBox.Text = ""

        AddHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged

    End Sub
    ''' <summary>
    ''' Binding and clearing the unit list with ProcessQuantityChange detached stops a quantity
    ''' recalculation during setup.
    ''' </summary>
    Private Sub BindUnitList()
        UomComboBox.ValueMember = "UnitName"
        UomComboBox.DisplayMember = "UnitName"
        UomComboBox.DataSource = BillingData.LoadLookupTable("unit")
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
        UomComboBox.Text = ""
        cmb_unitChanged = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
    End Sub
    Private Sub BindTaxRateList()

        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxComboBox.Text = ""

    End Sub

    ''' <summary>
    ''' Loads the distinct names of clients not marked deleted, in A to Z order. The connection is
    ''' closed before binding, so the combo box holds its own DataSet.
    ''' </summary>
    Private Sub LoadClientNames()

        Dim dt As New DataTable
        Dim da As New SqlCeDataAdapter
        Dim ds As New DataSet
        Dim str As String
        Dim sqlCommand As SqlCeCommand

        ds = New DataSet
        str = Nothing
        str = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"
        sqlcon.Open()
        sqlCommand = New SqlCeCommand(str, sqlcon)
        da.SelectCommand = sqlCommand
        da.Fill(ds)
        da.Dispose()
        sqlCommand.Dispose()
        sqlcon.Close()

        ' Binding selects the first name. ClientSelectionChanged is detached so this does not run
        ' CheckClientMatches, and clearing Text shows an empty box.
        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientSelectionChanged
        ClientComboBox.DataSource = ds.Tables(0)
        ClientComboBox.ValueMember = "FullName"
        ClientComboBox.DisplayMember = "FullName"
        ClientComboBox.Text = ""
        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientSelectionChanged

    End Sub

    Private Sub HidePanels()
        ShippingAmountTextBox.Visible = False
        ShippingCurrencyLabel.Visible = False
    End Sub
    ''' <summary>
    ''' The document counts as intra-state only when the chosen state text equals Defaults.SmtpHost
    ''' exactly. ApplyGstColumns then reshapes the grid to match.
    ''' </summary>
    Private Sub StateChanged(sender As Object, e As EventArgs) Handles StateComboBox.SelectedIndexChanged
        If Defaults.SmtpHost = StateComboBox.Text Then
            _isIntraState = True
        Else
            _isIntraState = False
        End If
        ApplyGstColumns()
    End Sub
    Private Sub BindCessList()

        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""

    End Sub

    ''' <summary>
    ''' Index 0 (Non GST) disables and empties the GSTIN box, while the other types enable it.
    ''' </summary>
    Private Sub GstTypeChanged(sender As Object, e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        If TypeComboBox.SelectedIndex = 0 Then
            ClientGstinTextBox.Enabled = False
            ClientGstinTextBox.Text = ""
        Else
            ClientGstinTextBox.Enabled = True
        End If


        Select Case TypeComboBox.SelectedIndex
            Case Is = 0
                _ratetaxinclusive = "Non GST"
                ShippingTaxComboBox.Text = ""
                ShippingTaxComboBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon.Visible = False
            Case Is = 1
                _ratetaxinclusive = "GST"
                ' Under GST the shipping tax controls appear only when shipping is already
                ' checked. Under the other two types they are hidden and their text cleared.
                If ShippingCheckBox.Checked = True Then
                    ShippingTaxComboBox.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxErrorIcon.Visible = False
                End If
            Case Is = 2
                _ratetaxinclusive = "Bill of Supply"
                ShippingTaxComboBox.Text = ""
                ShippingTaxComboBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon.Visible = False
        End Select

        ApplyGstColumns()
    End Sub

    ''' <summary>
    ''' Guest mode swaps the client combo box for a free-text name box and hides the
    ''' mandatory-mobile marker.
    ''' </summary>
    Private Sub ResetClientPanel(sender As Object, e As EventArgs) Handles GuestRadioButton.CheckedChanged

        If GuestRadioButton.Checked = True Then
            MobileMandatoryLabel.Visible = False
            ClientComboBox.Visible = False
            ClientTextBox.Text = ""
            ClientTextBox.Visible = True

        End If
    End Sub

    Private Sub ShowClientSearch(sender As Object, e As EventArgs) Handles ClientRadioButton.CheckedChanged
        If ClientRadioButton.Checked = True Then

            MobileMandatoryLabel.Visible = True
            ClientTextBox.Visible = False
            ' ValidateNewClient is detached while the combo box is shown and cleared, so that
            ' clearing does not run the new-client check.
            RemoveHandler ClientComboBox.Leave, AddressOf ValidateNewClient
            ClientComboBox.Visible = True
            ClientComboBox.Text = ""
            AddHandler ClientComboBox.Leave, AddressOf ValidateNewClient


        End If
    End Sub


    ''' <summary>
    ''' CheckClientMatches runs only for a non-empty name that is an actual list entry. Typed text
    ''' that is not in the list leaves SelectedIndex at -1.
    ''' </summary>
    Private Sub ClientSelectionChanged(sender As Object, e As EventArgs) Handles ClientComboBox.SelectedIndexChanged

        If ClientComboBox.Text = "" Then

        Else
            If ClientComboBox.SelectedIndex >= 0 Then
                CheckClientMatches()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Unlike LoadClientDetails, this clears the mobile, address and GSTIN boxes when a column is
    ''' null or no row matches, so a previous client's details do not linger. The state is left as
    ''' it was in both cases.
    ''' </summary>
    Private Sub LoadClientContact(mobile_no As String)

        sqlcon.Open()
        Dim sqlQuery As String = "Select MobileNo, Address, State, GSTIN, PriceCategory from ClientRegister where ClientId = @ClientId"
        Dim cmd As New SqlCeCommand(sqlQuery, sqlcon)
        cmd.Parameters.AddWithValue("ClientId", mobile_no)
        Dim dr As SqlCeDataReader
        dr = cmd.ExecuteReader()
        If dr.Read() Then
            If dr("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = dr("MobileNo").ToString()
            Else
                MobileTextBox.Text = ""
            End If
            If dr("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = dr("Address").ToString()
            Else
                AddressTextBox.Text = ""
            End If

            If dr("State") IsNot DBNull.Value Then
                StateComboBox.Text = dr("State").ToString()
            End If

            If dr("GSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = dr("GSTIN").ToString()
            Else
                ClientGstinTextBox.Text = ""
            End If

            If My.Forms.DashboardForm.UsePriceCategory = True Then
                If dr("PriceCategory") IsNot DBNull.Value Then
                    PriceCategory = CInt(Val(dr("PriceCategory")))
                Else
                    PriceCategory = 0
                End If

            End If
        Else
            MobileTextBox.Text = ""
            AddressTextBox.Text = ""
            ClientGstinTextBox.Text = ""
        End If
        dr.Close()
        sqlcon.Close()
        UpdatePriceLevelLabel()

    End Sub


    ''' <summary>
    ''' Restores the tagging label from Defaults.SerialLabel whenever the tagging search mode is
    ''' chosen again after item code mode.
    ''' </summary>
    Private Sub UpdateItemLabel(sender As Object, e As EventArgs) Handles TaggingRadioButton.CheckedChanged
        If TaggingRadioButton.Checked = True Then
            Select Case Defaults.SerialLabel
                Case Is = "Part No"
                    TaggingTextLabel.Text = "Part No."
                Case Is = "Barcode"
                    TaggingTextLabel.Text = "Barcode"
                Case Is = "Batch No"
                    TaggingTextLabel.Text = "Batch No."
                Case Else
                    TaggingTextLabel.Text = "Serial No."
            End Select
        Else
        End If

    End Sub

    Private Sub ItemCodeModeChecked(sender As Object, e As EventArgs) Handles CodeRadioButton.CheckedChanged
        If CodeRadioButton.Checked = True Then
            TaggingTextLabel.Text = "Item Code"
        Else
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the search for the checked mode; the two radio buttons are exclusive, so only one
    ''' search runs. On failure the shared connection is closed if a query left it open, so the next
    ''' Open does not throw, and the message is shown.
    ''' </summary>
    Private Sub HandleSearchKeyDown(sender As Object, e As KeyEventArgs) Handles CodeTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CodeRadioButton.Checked = True Then
                Try


                    LoadProductByCode(Trim(CodeTextBox.Text))
                Catch ex As Exception
                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                    MessageBox.Show(ex.Message)
                End Try
            Else
            End If

            If TaggingRadioButton.Checked = True Then
                Try
                    SearchProductByText()
                Catch ex As Exception
                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Clears every item entry field after an item is handled. ProcessQuantityChange is detached
    ''' while the unit is cleared, so no recalculation runs on empty fields.
    ''' </summary>
    Private Sub ClearItemFields()
        ItemTextBox.Text = ""
        ItemTaxComboBox.Text = ""
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
        UomComboBox.Text = ""
        cmb_unitChanged = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
        MrpTextBox.Text = ""
        QuantityTextBox.Text = ""
        SalePriceTextBox.Text = ""
        TotalPriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CessComboBox.Text = ""
        PriceInfoLabel.Visible = False


    End Sub

    ''' <summary>
    ''' Puts the item name and cess change flags back to False.
    ''' </summary>
    Private Sub ResetFlags(sender As Object, e As EventArgs)
        cmb_itemnameischanged = False
        cmb_cessischanged = False
    End Sub


End Class
