' Sets up the delivery note form on load and keeps its tax, state, customer and search controls in
' step with user choices. FormLoad reads defaults from Defaults and DashboardForm, fills the
' lookup combo boxes, builds the in-memory items and tax tables, then either applies tax columns
' for a blank note or loads the document whose number DashboardForm handed over. Where a value is
' set in code, the matching SelectedIndexChanged handler is usually detached first and reattached
' after, so StateChanged, TaxTypeChanged, ClientChanged or OnUnitChanged do not run during setup.
' StateChanged and TaxTypeChanged both end in ApplyTaxColumns, so a change of state or invoice
' type refreshes the tax columns. LoadClientNames and LoadClientDetails open the shared
' _connection and close it once their reads finish.
Imports System.Data.SqlServerCe

Partial Public Class DeliveryNoteForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents, which lets Handles clauses in this class bind to the events of these
    ''' controls.
    ''' </summary>
    Friend WithEvents UoMColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstRateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitSignLabel2 As System.Windows.Forms.Label
    Friend WithEvents MrpTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents MrpLabel2 As System.Windows.Forms.Label
    Friend WithEvents UoMErrorPicture2 As System.Windows.Forms.PictureBox
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents PurchaseDateColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SpareColumnOne2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SpareColumnTwo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastUnitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SpareColumnThree As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ItemwiseDiscountMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemAddButton2 As System.Windows.Forms.PictureBox
    Friend WithEvents ItemSearchButton As System.Windows.Forms.PictureBox


    ''' <summary>
    ''' Order matters here: the lookup lists are bound before the home state is preset, and the
    ''' items and tax tables exist before a document is loaded into them. SuspendLayout and
    ''' ResumeLayout bracket the whole setup.
    ''' </summary>
    Private Sub FormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' A user holding the View right on global_date_lock gets a fixed document date.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DatePicker.Enabled = False
        End If
        Me.SuspendLayout()
        If My.Forms.DashboardForm.UsePriceCategory Then
            PriceSelectLink.Visible = True
            UpdatePriceLevelLabel()
        End If
        ' Any SerialLabel other than the three listed, including an empty one, falls through to
        ' the serial number texts. _clientGstin receives the matching caption with a trailing
        ' colon.
        Select Case Defaults.SerialLabel
            Case "Part No"
                TaggingTextLabel.Text = "Part No."
                _clientGstin = "Part No. :"
            Case "Barcode"
                TaggingTextLabel.Text = "Barcode"
                _clientGstin = "Barcode :"
            Case "Batch No"
                TaggingTextLabel.Text = "Batch No."
                _clientGstin = "Batch No. :"
            Case Else
                TaggingTextLabel.Text = "Serial No."
                _clientGstin = "S/N :"
        End Select

        ' With ShowRate off, the sale price box is read-only and its calculator icon is hidden.
        If Defaults.ShowRate Then
            SalePriceTextBox.ReadOnly = False
            SalePriceCalPicture.Visible = True
        Else
            SalePriceCalPicture.Visible = False
            SalePriceTextBox.ReadOnly = True
        End If

        SetDocumentNumberLabels()
        ' A new form starts in guest mode, with the same control states that OnNoClientSelected
        ' sets.
        Me.Text = "Unsaved Delivery Note"
        MobileMandatoryLabel.Visible = False
        ClientComboBox.Visible = False
        ClientTextBox.Text = ""
        ClientTextBox.Visible = True
        _taxMethod = My.Forms.DashboardForm.DefaultTaxMethod
        ' Both pickers are capped 365 days after the current time, so a date up to a year ahead
        ' can be chosen.
        ValidTillPicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)
        DatePicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)
        ' TaxTypeChanged is detached, so setting the index here only sets _gstMode and leaves the
        ' GSTIN box and shipping tax controls as designed. Index 0 is Non GST, 1 is GST and 2 is
        ' Bill of Supply; an unknown default type falls to Non GST.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf TaxTypeChanged
                TypeComboBox.SelectedIndex = 1
                _gstMode = "GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf TaxTypeChanged
            Case "Bill of Supply"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf TaxTypeChanged
                TypeComboBox.SelectedIndex = 2
                _gstMode = "Bill of Supply"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf TaxTypeChanged
            Case Else
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf TaxTypeChanged
                TypeComboBox.SelectedIndex = 0
                _gstMode = "Non GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf TaxTypeChanged
        End Select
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

        ' Focus goes to the type combo when the type may change, otherwise to the date picker.
        If My.Forms.DashboardForm.AllowInvoiceTypeChange Then
            TypeComboBox.Enabled = True
            TypeComboBox.Focus()
        Else
            TypeComboBox.Enabled = False
            DatePicker.Focus()
        End If

        ' Only a DefaultCustomerType of 1 selects client mode; any other value selects guest.
        ' Checking a radio runs OnClientSelected or OnNoClientSelected when its state actually
        ' changes.
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            ClientRadio.Checked = True
        Else
            GuestRadio.Checked = True
        End If

        If My.Forms.DashboardForm.AllowCustomerTypeChange Then
            ClientRadio.Enabled = True
            GuestRadio.Enabled = True
        Else
            ClientRadio.Enabled = False
            GuestRadio.Enabled = False
        End If

        ' The state list must be bound before the home state is preset below, or the preset text
        ' would have no item to match.
        LoadStateList()
        LoadClientNames()
        LoadUnitList()
        LoadCessRates()
        LoadActiveItems()
        LoadIgstRates()
        ' StateChanged is detached, so IsIntraState is not set by this preset; the tax columns are
        ' applied afterwards by ApplyTaxColumns or by the document load.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged
        End If
        ' These add columns to the tables, so they must run once per form instance, because a
        ' DataColumnCollection rejects a second column with the same name.
        CreateItemsTable()
        CreateTaxTable()
        ' With AutoGenerateColumns off, the grid shows only its declared columns and does not add
        ' one per table column.
        FirstGrid.AutoGenerateColumns = False
        FirstGrid.RowTemplate.Height = 30

        ResetItemControls()
        HideItemPanel()

        ' DocumentNumber is a one-shot handoff: it is cleared as soon as it is read, so the next
        ' form opened starts blank. An empty number leaves a new note with tax columns applied for
        ' the current state and type.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            ApplyTaxColumns()
        Else
            _documentNo = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            ' From an invoice, the invoice is loaded into this note and both _documentNo and
            ' CallerForm are cleared, so the form does not keep the invoice number as its own. Any
            ' other caller loads an existing delivery note by that number.
            If My.Forms.DashboardForm.CallerForm = "Generate From Invoice" Then
                LoadInvoice(_documentNo)
                My.Forms.DashboardForm.CallerForm = String.Empty
                _documentNo = String.Empty
            Else
                LoadDeliveryNote(_documentNo)
            End If
        End If
        ' Only "Item Code" selects code search; any other default selects tagging search.
        If My.Forms.DashboardForm.DefaultItemSearchBy = "Item Code" Then CodeRadio.Checked = True Else TaggingRadio.Checked = True

        Me.ResumeLayout()
    End Sub

    Private Sub HideItemPanel()
        ShippingCurrencyLabel.Visible = False
        ShippingAmountTextBox.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the discount-all and shipping inputs and empties the discount text.
    ''' </summary>
    Private Sub ResetItemControls()
        ShippingAmountTextBox.Visible = False
        ShippingCurrencyLabel.Visible = False
        DiscountAllTextBox.Visible = False
        DiscountPercentSignLabel.Visible = False
        DiscountAllTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Qty, TotalPrice and the rate and discount columns are stored as String, while SalePrice and
    ''' MRP are Decimal, so readers of these columns must convert accordingly.
    ''' </summary>
    Private Sub CreateItemsTable()
        _itemsTable.Columns.Add("Id", GetType(Integer))
        _itemsTable.Columns.Add("ItemId", GetType(Integer))
        _itemsTable.Columns.Add("ItemName", GetType(String))
        _itemsTable.Columns.Add("UoM", GetType(String))
        _itemsTable.Columns.Add("Qty", GetType(String))
        _itemsTable.Columns.Add("SalePrice", GetType(Decimal))
        _itemsTable.Columns.Add("TotalPrice", GetType(String))
        _itemsTable.Columns.Add("CgstRate", GetType(String))
        _itemsTable.Columns.Add("SgstRate", GetType(String))
        _itemsTable.Columns.Add("IgstRate", GetType(String))
        _itemsTable.Columns.Add("DiscountPercent", GetType(String))
        _itemsTable.Columns.Add("Description", GetType(String))
        _itemsTable.Columns.Add("ItemNameDescription", GetType(String))
        _itemsTable.Columns.Add("MRP", GetType(Decimal))
        _itemsTable.Columns.Add("CessRate", GetType(String))
        _itemsTable.Columns.Add("UIUoM", GetType(String))
        _itemsTable.Columns.Add("UIQty", GetType(String))
    End Sub

    ''' <summary>
    ''' Holds one row per tax line, with its type, GST percent, display text and Decimal amount.
    ''' </summary>
    Private Sub CreateTaxTable()
        TaxTable.Columns.Add("Type", GetType(String))
        TaxTable.Columns.Add("GstPercent", GetType(String))
        TaxTable.Columns.Add("Text", GetType(String))
        TaxTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Copies Defaults.CurrencySymbol into the five currency sign labels.
    ''' </summary>
    Private Sub SetDocumentNumberLabels()
        SignOneLabel.Text = Defaults.CurrencySymbol
        SignTwoLabel.Text = Defaults.CurrencySymbol
        UnitSignLabel2.Text = Defaults.CurrencySymbol
        DiscountAllSignLabel.Text = Defaults.CurrencySymbol
        ShippingCurrencyLabel.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' StateChanged is detached while binding, because assigning DataSource can move the selection
    ''' and raise SelectedIndexChanged. Clearing the text leaves no state shown at start.
    ''' </summary>
    Private Sub LoadStateList()
        RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged
        StateComboBox.ValueMember = "StateName"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        StateComboBox.Text = ""
        AddHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged
    End Sub

    Private Sub LoadUnitList()
        UnitComboBox.ValueMember = "UnitName"
        UnitComboBox.DisplayMember = "UnitName"
        UnitComboBox.DataSource = BillingData.LoadLookupTable("unit")
        ' OnUnitChanged is detached while the unit text is cleared, and _isBaseSaved is
        ' reset with it.
        RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
        UnitComboBox.Text = ""
        _isBaseSaved = False
        AddHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
    End Sub

    ''' <summary>
    ''' Reads the distinct names of clients not marked deleted, sorted A to Z. Fill still creates
    ''' Tables(0) when no rows match, so an empty register binds an empty list.
    ''' </summary>
    Private Sub LoadClientNames()
        Dim oDataSet3 As New DataSet
        Dim oDataAdapter3 As New SqlCeDataAdapter
        Dim SQLSelect As String = Nothing

        SQLSelect = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"
        _connection.Open()

        Dim oCommand As New SqlCeCommand(SQLSelect, _connection)
        oDataAdapter3.SelectCommand = oCommand
        oDataAdapter3.Fill(oDataSet3)
        oDataAdapter3.Dispose()
        oCommand.Dispose()
        _connection.Close()
        ' ClientChanged is detached while binding so that no client lookup runs before the user
        ' picks one.
        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientChanged
        ClientComboBox.DataSource = oDataSet3.Tables(0)
        ClientComboBox.ValueMember = "FullName"
        ClientComboBox.DisplayMember = "FullName"
        ClientComboBox.Text = ""
        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientChanged
    End Sub

    Private Sub HideItemPanelOverlays()
        ShippingAmountTextBox.Visible = False
        ShippingCurrencyLabel.Visible = False
    End Sub

    ''' <summary>
    ''' Text is cleared after binding so no cess rate is preselected.
    ''' </summary>
    Private Sub LoadCessRates()
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Binds tax rates the same way, with no rate preselected.
    ''' </summary>
    Private Sub LoadIgstRates()
        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' A state whose text equals Defaults.SmtpHost counts as intra-state, any other as inter-state;
    ''' for example, if both read "Kerala" IsIntraState becomes True, and "Goa" against "Kerala"
    ''' makes it False.
    ''' </summary>
    Private Sub StateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StateComboBox.SelectedIndexChanged
        If Defaults.SmtpHost = StateComboBox.Text Then
            IsIntraState = True
        Else
            IsIntraState = False
        End If
        ApplyTaxColumns()
    End Sub

    ''' <summary>
    ''' Non GST disables and empties the client GSTIN box. The shipping tax combo is cleared and
    ''' hidden for Non GST and Bill of Supply; for GST it is shown only when shipping is checked,
    ''' and otherwise its visibility is left as it was.
    ''' </summary>
    Private Sub TaxTypeChanged(sender As Object, e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        If TypeComboBox.SelectedIndex = 0 Then
            ClientGstinTextBox.Enabled = False
            ClientGstinTextBox.Text = ""
        Else
            ClientGstinTextBox.Enabled = True
        End If
        Select Case TypeComboBox.SelectedIndex
            Case 0
                _gstMode = "Non GST"
                ShippingTaxComboBox.Text = ""
                ShippingTaxComboBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorPictureBox.Visible = False
            Case 1
                _gstMode = "GST"
                If ShippingCheckBox.Checked Then
                    ShippingTaxComboBox.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxErrorPictureBox.Visible = False
                End If
            Case 2
                _gstMode = "Bill of Supply"
                ShippingTaxComboBox.Text = ""
                ShippingTaxComboBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorPictureBox.Visible = False
        End Select
        ApplyTaxColumns()
    End Sub

    ''' <summary>
    ''' Guest mode uses the free-text name box and hides the mobile-required marker.
    ''' </summary>
    Private Sub OnNoClientSelected(sender As Object, e As EventArgs) Handles GuestRadio.CheckedChanged
        If GuestRadio.Checked Then
            MobileMandatoryLabel.Visible = False
            ClientComboBox.Visible = False
            ClientTextBox.Text = ""
            ClientTextBox.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Client mode swaps the name box for the client combo and shows the mobile-required marker.
    ''' ValidateNewClient is detached from Leave while the combo is shown and emptied.
    ''' </summary>
    Private Sub OnClientSelected(sender As Object, e As EventArgs) Handles ClientRadio.CheckedChanged
        If ClientRadio.Checked Then
            MobileMandatoryLabel.Visible = True
            ClientTextBox.Visible = False
            RemoveHandler ClientComboBox.Leave, AddressOf ValidateNewClient
            ClientComboBox.Visible = True
            ClientComboBox.Text = ""
            AddHandler ClientComboBox.Leave, AddressOf ValidateNewClient
        End If
    End Sub

    ''' <summary>
    ''' An empty name, or text that matches no list item (SelectedIndex of -1), runs no search.
    ''' </summary>
    Private Sub ClientChanged(sender As Object, e As EventArgs) Handles ClientComboBox.SelectedIndexChanged
        If ClientComboBox.Text = "" Then Exit Sub
        If ClientComboBox.SelectedIndex >= 0 Then SearchClientsByName()
    End Sub

    ''' <summary>
    ''' Reads one client by id with a parameterised query. Setting StateComboBox.Text to a listed
    ''' state can change its selection and so run StateChanged and ApplyTaxColumns.
    ''' </summary>
    Private Sub LoadClientDetails(cid As String)
        _connection.Open()

        Dim SQLSelectQuery As String = "Select MobileNo, Address, State, GSTIN, PriceCategory from ClientRegister where ClientId = @ClientId"
        Dim oCommand As New SqlCeCommand(SQLSelectQuery, _connection)
        oCommand.Parameters.AddWithValue("ClientId", cid)
        Dim drtVal As SqlCeDataReader = oCommand.ExecuteReader()
        ' A NULL mobile, address or GSTIN blanks its box, and a NULL state is left as shown. A
        ' missing client clears mobile, address and GSTIN, but not the state or _priceLevel.
        If drtVal.Read() = True Then
            If drtVal("MobileNo") IsNot DBNull.Value Then MobileTextBox.Text = drtVal("MobileNo").ToString Else MobileTextBox.Text = ""
            If drtVal("Address") IsNot DBNull.Value Then AddressTextBox.Text = drtVal("Address").ToString Else AddressTextBox.Text = ""
            If drtVal("State") IsNot DBNull.Value Then StateComboBox.Text = drtVal("State").ToString
            If drtVal("GSTIN") IsNot DBNull.Value Then ClientGstinTextBox.Text = drtVal("GSTIN").ToString Else ClientGstinTextBox.Text = ""
            ' The price level changes only when price categories are in use. Val reads the leading
            ' number, so "2" gives 2, "2.7" rounds through CInt to 3, and text starting with a
            ' letter gives 0.
            If My.Forms.DashboardForm.UsePriceCategory Then
                If drtVal("PriceCategory") IsNot DBNull.Value Then
                    _priceLevel = CInt(Val(drtVal("PriceCategory")))
                Else
                    _priceLevel = 0
                End If
            End If
        Else
            MobileTextBox.Text = ""
            AddressTextBox.Text = ""
            ClientGstinTextBox.Text = ""
        End If
        drtVal.Close()
        _connection.Close()
        ' Runs whether or not the client was found, so the label always shows the current
        ' _priceLevel.
        UpdatePriceLevelLabel()
    End Sub

    ''' <summary>
    ''' Uses the same SerialLabel mapping as FormLoad but leaves _clientGstin untouched.
    ''' </summary>
    Private Sub UpdateSearchLabel(sender As Object, e As EventArgs) Handles TaggingRadio.CheckedChanged
        If TaggingRadio.Checked = True Then
            Dim SecondChecker As String = Defaults.SerialLabel
            Select Case SecondChecker
                Case "Part No"
                    TaggingTextLabel.Text = "Part No."
                Case "Barcode"
                    TaggingTextLabel.Text = "Barcode"
                Case "Batch No"
                    TaggingTextLabel.Text = "Batch No."
                Case Else
                    TaggingTextLabel.Text = "Serial No."
            End Select
        End If

    End Sub

    Private Sub ShowItemCodeLabel(sender As Object, e As EventArgs) Handles CodeRadio.CheckedChanged
        If CodeRadio.Checked = True Then
            TaggingTextLabel.Text = "Item Code"
        End If
    End Sub

    ''' <summary>
    ''' Only Enter starts a search; which search runs depends on the radio that is checked.
    ''' </summary>
    Private Sub SearchKeyDown(sender As Object, e As KeyEventArgs) Handles CodeTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CodeRadio.Checked = True Then
                Try
                    ' Leading and trailing spaces are trimmed before the code lookup. Any
                    ' exception from either search is shown to the user in a message box.
                    LoadProductByCode(Trim(CodeTextBox.Text))
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            End If
            If TaggingRadio.Checked = True Then
                Try
                    SearchSerialOrBarcode()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If
    End Sub

#Region "Items Management"
    ''' <summary>
    ''' Empties the item entry fields, the tax and cess choices and the description, and hides the
    ''' price info label, ready for the next item.
    ''' </summary>
    Private Sub ClearItemInputs()
        ItemTextBox.Text = ""
        ItemTaxComboBox.Text = ""
        ' OnUnitChanged is detached while the unit is cleared, so clearing the inputs
        ' does not recompute a line. _isBaseSaved is reset to match.
        RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
        UnitComboBox.Text = ""
        _isBaseSaved = False
        AddHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged

        MrpTextBox2.Text = ""
        QtyTextBox.Text = ""
        SalePriceTextBox.Text = ""

        TotalPriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""

        CessComboBox.Text = ""
        PriceInfoLabel.Visible = False
    End Sub

    ''' <summary>
    ''' Has the EventHandler signature but no Handles clause, so it runs only where it is attached
    ''' with AddHandler; it clears both the editing and modified flags.
    ''' </summary>
    Private Sub ResetFlags(sender As Object, e As EventArgs)
        _isEditing = False
        _isModified = False
    End Sub
#End Region
End Class
