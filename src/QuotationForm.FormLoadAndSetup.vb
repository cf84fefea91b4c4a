' Sets up the quotation entry form when it opens and wires the lookups, client details and
' item-entry controls it uses. The Load handler reads dashboard and Defaults settings to configure
' controls. It binds the state, client, unit, cess and tax combos from the database, builds the
' in-memory item and tax tables, and then either starts a new quotation or loads an existing one
' by the document number handed over from the dashboard. Combo events are often detached while a
' value is set from code, so that change handlers run only for user selections. The shared
' sqlceConn is opened and closed inside each data method.
Imports System.Data.SqlServerCe

Partial Public Class QuotationForm
    Inherits Form

    Friend WithEvents QuantityColumn As DataGridViewTextBoxColumn
    Friend WithEvents UoMColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents SignLabel As Label
    Friend WithEvents MrpTextBox As TextBox
    Friend WithEvents UnitLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents ErrorUoMIcon As PictureBox
    Friend WithEvents RightContextMenu As ContextMenuStrip
    Friend WithEvents ItemwiseDiscountMenuItem As ToolStripMenuItem
    Friend WithEvents RecurringButton As Button
    Friend WithEvents AddItemButton As PictureBox
    Friend WithEvents SearchItemButton As PictureBox
    Friend WithEvents AreaCalculatorLink As LinkLabel
    Friend WithEvents PurchaseDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumnThree As DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumnFour As DataGridViewTextBoxColumn
    Friend WithEvents UnitColumn As DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumnSix As DataGridViewTextBoxColumn
    Friend WithEvents ProfitButton As Button

    Dim _defaultClientId As String ' ClientId that is to be selected by default
    Friend _selectedBillType As String ' what type is selected in combobox
    Dim _isLocalState As Boolean ' this value is true if client state and GST state are same otherwise False
    ''' <summary>
    ''' Set once in Load from Defaults.SerialLabel, alongside the tagging label text; e.g. "Batch
    ''' No" gives "Batch No. :".
    ''' </summary>
    Dim _serialCaption As String
    ''' <summary>
    ''' Reset to False whenever the unit combo is cleared, in LoadUnits and ClearItemFields.
    ''' </summary>
    Dim _unitSelected As Boolean

    ''' <summary>
    ''' Order matters here: the lookup combos and the item and tax tables are built before an
    ''' existing quotation is loaded or a default client is applied, because both of those fill
    ''' controls and tables that must already exist.
    ''' </summary>
    Private Sub QuotationForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' The date picker is disabled when UserRights.IsAllowed returns True for the
        ' "global_date_lock" View right.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DtpDate.Enabled = False
        End If
        ' Layout is suspended while many control properties change, and resumed at the end of
        ' Load.
        Me.SuspendLayout()

        If My.Forms.DashboardForm.UsePriceCategory Then
            PriceSelectLink.Visible = True
            RefreshPriceLevelLabel()
        End If

        ' Any SerialLabel other than the three listed, including an empty one, falls back to
        ' "Serial No." and the caption "S/N :".
        Select Case Defaults.SerialLabel
            Case "Part No"
                LblTaggingText.Text = "Part No."
                _serialCaption = "Part No. :"
            Case "Barcode"
                LblTaggingText.Text = "Barcode"
                _serialCaption = "Barcode :"
            Case "Batch No"
                LblTaggingText.Text = "Batch No."
                _serialCaption = "Batch No. :"
            Case Else
                LblTaggingText.Text = "Serial No."
                _serialCaption = "S/N :"
        End Select

        ' With ShowRate off the sale price can't be typed and its calculator icon is hidden.
        If Defaults.ShowRate Then
            SalePriceBox.ReadOnly = False
            SalePriceCalcIcon.Visible = True
        Else
            SalePriceCalcIcon.Visible = False
            SalePriceBox.ReadOnly = True
        End If
        ApplyCurrencySymbols()
        Me.Text = "Unsaved Quotation"
        LblMobileMandatory.Visible = False
        CmbClient.Visible = False
        TxtClient.Text = ""
        TxtClient.Visible = True
        vatMethod = My.Forms.DashboardForm.DefaultTaxMethod
        ' Both the quotation date and the valid-till date are capped at AddDaysTo(Now, 365).
        ValidTillPicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)
        DtpDate.MaxDate = AppUtilities.AddDaysTo(Now, 365)

        ' Combo index mapping is 0 = Non GST, 1 = GST, 2 = Bill of Supply, the same as in
        ' CmbType_SelectedIndexChanged. The handler is detached, so _selectedBillType is set by
        ' hand, and the handler's GSTIN and shipping-tax field changes do not run here.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                RemoveHandler CmbType.SelectedIndexChanged, AddressOf CmbType_SelectedIndexChanged
                CmbType.SelectedIndex = 1
                _selectedBillType = "GST"
                AddHandler CmbType.SelectedIndexChanged, AddressOf CmbType_SelectedIndexChanged
            Case "Bill of Supply"
                RemoveHandler CmbType.SelectedIndexChanged, AddressOf CmbType_SelectedIndexChanged
                CmbType.SelectedIndex = 2
                _selectedBillType = "Bill of Supply"
                AddHandler CmbType.SelectedIndexChanged, AddressOf CmbType_SelectedIndexChanged
            Case Else 'Non GST
                RemoveHandler CmbType.SelectedIndexChanged, AddressOf CmbType_SelectedIndexChanged
                CmbType.SelectedIndex = 0
                _selectedBillType = "Non GST"
                AddHandler CmbType.SelectedIndexChanged, AddressOf CmbType_SelectedIndexChanged
        End Select

        ' Disabled combos also drop out of the tab order, so keyboard entry skips cess or item tax
        ' when those settings are off.
        If My.Forms.DashboardForm.GstCessEnabled Then
            CessCombo.Enabled = True
            CessCombo.TabStop = True
        Else
            CessCombo.Enabled = False
            CessCombo.TabStop = False
        End If
        If My.Forms.DashboardForm.ItemTaxEditable Then
            ItemTaxCombo.Enabled = True
            ItemTaxCombo.TabStop = True
        Else
            ItemTaxCombo.Enabled = False
            ItemTaxCombo.TabStop = False
        End If
        ' Initial focus goes to the type combo only when the invoice type may be changed;
        ' otherwise it starts at the date.
        If Not My.Forms.DashboardForm.AllowInvoiceTypeChange Then
            CmbType.Enabled = False
            DtpDate.Focus()
        Else
            CmbType.Enabled = True
            CmbType.Focus()
        End If
        ' A DefaultCustomerType of 1 selects the registered-client mode; any other value selects
        ' guest mode, which triggers the matching CheckedChanged handler below.
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            RbClient.Checked = True
        Else
            RbGuest.Checked = True
        End If
        If My.Forms.DashboardForm.AllowCustomerTypeChange Then
            RbClient.Enabled = True
            RbGuest.Enabled = True
        Else
            RbClient.Enabled = False
            RbGuest.Enabled = False
        End If

        LoadActiveItemsIndex()
        LoadStates()
        LoadClientNames()
        LoadUnits()
        LoadCessRates()
        LoadTaxRates()

        If Not Defaults.SmtpHost = String.Empty Then
            ' CmbState is bound by LoadStates above, so this default state is set after binding.
            ' With the handler detached, _isLocalState is computed here directly.
            RemoveHandler CmbState.SelectedIndexChanged, AddressOf CmbState_SelectedIndexChanged
            CmbState.Text = Defaults.SmtpHost
            _isLocalState = (Defaults.SmtpHost = CmbState.Text)
            AddHandler CmbState.SelectedIndexChanged, AddressOf CmbState_SelectedIndexChanged
        End If

        ' Each table has columns added once per form instance; adding a column name that already
        ' exists would throw, so these run only from Load.
        BuildItemsTable()
        BuildTaxLinesTable()

        ' Grid columns are the designer-defined ones, not generated from the DataTable.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowTemplate.Height = 30

        ResetShippingAndDiscount()
        HideShippingFields()

        ' An empty DocumentNumber means a new quotation. Otherwise the number is taken as the
        ' quotation to edit and cleared on the dashboard, so the next form opened starts fresh.
        ' The profit button is enabled only for new quotations.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            ProfitButton.Enabled = True
            ApplyTaxModeColumns()
            ' SelectedId is a one-shot hand-off from the dashboard: it is copied, then cleared,
            ' and a client is loaded only when it held a value.
            _defaultClientId = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty
            If _defaultClientId <> String.Empty Then
                LoadClientById(_defaultClientId)
            End If
        Else
            ProfitButton.Enabled = False
            _quotationId = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            TvcEditPopulateGridWithParticulars(_quotationId)
        End If

        ' Any value other than "Item Code" makes the serial/tagging search the default.
        If My.Forms.DashboardForm.DefaultItemSearchBy = "Item Code" Then
            RbCode.Checked = True
        Else
            RbTagging.Checked = True
        End If

        Me.ResumeLayout()

    End Sub
    Private Sub HideShippingFields()
        LblShippingCurr.Visible = False
        TxtShippingAmt.Visible = False
    End Sub

    Private Sub ResetShippingAndDiscount()
        TxtShippingAmt.Visible = False
        LblShippingCurr.Visible = False
        DiscountAllBox.Visible = False
        DiscountPercentSignLabel.Visible = False
        DiscountAllBox.Text = ""
    End Sub

    ''' <summary>
    ''' Qty and TotalPrice are stored as strings while SalePrice and MRP are Decimal. UIUoM and
    ''' UIQty sit beside UoM and Qty as separate columns.
    ''' </summary>
    Private Sub BuildItemsTable() 'Main Datatable for Listing Items
        dtItems.Columns.Add("Id", GetType(Integer))
        dtItems.Columns.Add("ItemId", GetType(Integer))
        dtItems.Columns.Add("ItemName", GetType(String))
        dtItems.Columns.Add("UoM", GetType(String))
        dtItems.Columns.Add("Qty", GetType(String))
        dtItems.Columns.Add("SalePrice", GetType(Decimal))
        dtItems.Columns.Add("TotalPrice", GetType(String))
        dtItems.Columns.Add("CgstRate", GetType(String))
        dtItems.Columns.Add("SgstRate", GetType(String))
        dtItems.Columns.Add("IgstRate", GetType(String))
        dtItems.Columns.Add("DiscountPercent", GetType(String))
        dtItems.Columns.Add("Description", GetType(String))
        dtItems.Columns.Add("ItemNameDescription", GetType(String))
        dtItems.Columns.Add("MRP", GetType(Decimal))
        dtItems.Columns.Add("CessRate", GetType(String))
        dtItems.Columns.Add("UIUoM", GetType(String))
        dtItems.Columns.Add("UIQty", GetType(String))
    End Sub

    ''' <summary>
    ''' One row per tax line, with the rate kept as text and the amount as Decimal.
    ''' </summary>
    Private Sub BuildTaxLinesTable() 'For Printing
        taxSummaryTable.Columns.Add("Type", GetType(String))
        taxSummaryTable.Columns.Add("GstPercent", GetType(String))
        taxSummaryTable.Columns.Add("Text", GetType(String))
        taxSummaryTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    Private Sub ApplyCurrencySymbols()
        LblSign1.Text = Defaults.CurrencySymbol
        LblSign2.Text = Defaults.CurrencySymbol
        SignLabel.Text = Defaults.CurrencySymbol
        DiscountAllSignLabel.Text = Defaults.CurrencySymbol
        LblShippingCurr.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' Fills the client fields from ClientRegister for one ClientId. If no row matches, every field
    ''' keeps its current value.
    ''' </summary>
    Friend Sub LoadClientById(ByVal clientId As String)  'sets Values in all fields selected from clientid 
        ' Checking RbClient first fires RbClient_CheckedChanged when it was not already checked,
        ' which shows CmbClient and blanks it. Doing this after the name was filled would wipe the
        ' name.
        RbClient.Checked = True
        sqlceConn.Open()
        Dim sql As String = "Select FullName, MobileNo, Address, State, GSTIN, PriceCategory from ClientRegister where ClientId = @ClientId"
        Dim cmd As New SqlCeCommand(sql, sqlceConn)
        cmd.Parameters.AddWithValue("ClientId", clientId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read Then
            If reader("FullName") IsNot DBNull.Value Then
                ' Setting the text with the handler detached keeps TvcNameSearchResults from
                ' querying the same client a second time.
                RemoveHandler CmbClient.SelectedIndexChanged, AddressOf CmbClient_SelectedIndexChanged
                CmbClient.Text = reader("FullName").ToString
                AddHandler CmbClient.SelectedIndexChanged, AddressOf CmbClient_SelectedIndexChanged
            End If
            If reader("MobileNo") IsNot DBNull.Value Then
                TxtMobile.Text = reader("MobileNo").ToString
            Else
                TxtMobile.Text = ""
            End If
            If reader("Address") IsNot DBNull.Value Then
                TxtAddress.Text = reader("Address").ToString
            Else
                TxtAddress.Text = ""
            End If
            ' The state is set without detaching CmbState's handler, so a changed selection
            ' recomputes _isLocalState and the tax columns. A null state leaves the previous state
            ' in place.
            If reader("State") IsNot DBNull.Value Then
                CmbState.Text = reader("State").ToString
            End If
            If reader("GSTIN") IsNot DBNull.Value Then
                TxtClientGstin.Text = reader("GSTIN").ToString
            Else
                TxtClientGstin.Text = ""
            End If
            ' priceCat changes only when price categories are in use. Val turns text such as "2"
            ' into 2, and non-numeric text into 0. The price-level label is refreshed afterwards
            ' in every case.
            If My.Forms.DashboardForm.UsePriceCategory Then
                If reader("PriceCategory") IsNot DBNull.Value Then
                    priceCat = CInt(Val(reader("PriceCategory")))
                Else
                    priceCat = 0
                End If
            End If
        End If
        reader.Close()
        sqlceConn.Close()
        RefreshPriceLevelLabel()
    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource so the combo binds to StateName. The
    ''' handler is detached so binding and clearing don't recompute _isLocalState.
    ''' </summary>
    Private Sub LoadStates()
        RemoveHandler CmbState.SelectedIndexChanged, AddressOf CmbState_SelectedIndexChanged
        CmbState.ValueMember = "StateName"
        CmbState.DisplayMember = "StateName"
        CmbState.DataSource = BillingData.LoadLookupTable("statename")
        ' Clearing the text removes the row that binding preselects, so no state is chosen until a
        ' client or default supplies one.
        CmbState.Text = ""
        AddHandler CmbState.SelectedIndexChanged, AddressOf CmbState_SelectedIndexChanged
    End Sub

    Private Sub LoadUnits()
        UnitOfMeasureCombo.ValueMember = "UnitName"
        UnitOfMeasureCombo.DisplayMember = "UnitName"
        UnitOfMeasureCombo.DataSource = BillingData.LoadLookupTable("unit")
        ' The handler is detached only around the text reset, so blanking the unit does not
        ' trigger ProcessLineUpdate.
        RemoveHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
        UnitOfMeasureCombo.Text = ""
        _unitSelected = False
        AddHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
    End Sub

    ''' <summary>
    ''' Lists each non-deleted client name once, in ascending order. The combo's value is the name
    ''' itself, not a ClientId.
    ''' </summary>
    Private Sub LoadClientNames() 'used for Clientid
        Dim ds As DataSet
        Dim adt As SqlCeDataAdapter
        Dim cmd As SqlCeCommand
        Dim sql As String
        adt = New SqlCeDataAdapter()
        ds = New DataSet()
        sql = Nothing
        sql = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"
        sqlceConn.Open()
        cmd = New SqlCeCommand(sql, sqlceConn)
        adt.SelectCommand = cmd
        adt.Fill(ds)
        adt.Dispose()
        cmd.Dispose()
        sqlceConn.Close()
        ' The handler is detached while the data is bound and the text is blanked, so binding
        ' doesn't trigger a client lookup.
        RemoveHandler CmbClient.SelectedIndexChanged, AddressOf CmbClient_SelectedIndexChanged
        CmbClient.DataSource = ds.Tables(0)
        CmbClient.ValueMember = "FullName"
        CmbClient.DisplayMember = "FullName"
        CmbClient.Text = ""
        AddHandler CmbClient.SelectedIndexChanged, AddressOf CmbClient_SelectedIndexChanged
    End Sub

    Private Sub HideShippingAmount()
        TxtShippingAmt.Visible = False
        LblShippingCurr.Visible = False
    End Sub

    ''' <summary>
    ''' The chosen state's text is compared with Defaults.SmtpHost: equal means local, anything
    ''' else, including an empty state, means not local. Tax columns are then re-applied for the new
    ''' mode.
    ''' </summary>
    Private Sub CmbState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbState.SelectedIndexChanged
        If Defaults.SmtpHost = CmbState.Text Then
            _isLocalState = True
        Else
            _isLocalState = False
        End If
        ApplyTaxModeColumns()
    End Sub

    Private Sub LoadCessRates()

        CessCombo.ValueMember = "CessRate"
        CessCombo.DisplayMember = "CessRate"
        CessCombo.DataSource = BillingData.LoadLookupTable("cessrates")
        CessCombo.Text = ""
    End Sub

    ''' <summary>
    ''' Item tax choices come from the IGSTRate column, and the text is cleared so no rate is
    ''' preselected. The cess combo above follows the same pattern.
    ''' </summary>
    Private Sub LoadTaxRates()
        ItemTaxCombo.ValueMember = "IGSTRate"
        ItemTaxCombo.DisplayMember = "IGSTRate"
        ItemTaxCombo.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxCombo.Text = ""
    End Sub

    Private Sub CmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbType.SelectedIndexChanged
        ' Non GST (index 0) disables the client GSTIN and clears it. The other two types enable it
        ' but keep any GSTIN already typed.
        If CmbType.SelectedIndex = 0 Then
            TxtClientGstin.Enabled = False
            TxtClientGstin.Text = ""
        Else
            TxtClientGstin.Enabled = True
        End If

        Select Case CmbType.SelectedIndex
            Case 0
                _selectedBillType = "Non GST"
                ShippingTaxCombo.Text = ""
                ShippingTaxCombo.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon.Visible = False
            Case 1
                _selectedBillType = "GST"
                ' For GST, the shipping tax controls appear only when shipping is ticked.
                ' Otherwise they are left as they were.
                If ChkShipping.Checked = True Then
                    ShippingTaxCombo.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxErrorIcon.Visible = False
                End If
            Case 2
                _selectedBillType = "Bill of Supply"
                ShippingTaxCombo.Text = ""
                ShippingTaxCombo.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon.Visible = False
        End Select
        ApplyTaxModeColumns()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the button being cleared and being set, so only the set case
    ''' switches to the free-text guest name.
    ''' </summary>
    Private Sub RbGuest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbGuest.CheckedChanged
        If RbGuest.Checked = True Then
            LblMobileMandatory.Visible = False
            CmbClient.Visible = False
            TxtClient.Text = ""
            TxtClient.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Client mode shows the name combo and marks mobile as mandatory.
    ''' </summary>
    Private Sub RbClient_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbClient.CheckedChanged
        If RbClient.Checked = True Then
            LblMobileMandatory.Visible = True
            TxtClient.Visible = False
            ' TvcNameField_LostFocus is detached while the combo is shown and blanked, then
            ' reattached for the user's own edits.
            RemoveHandler CmbClient.Leave, AddressOf TvcNameField_LostFocus
            CmbClient.Visible = True
            CmbClient.Text = ""
            AddHandler CmbClient.Leave, AddressOf TvcNameField_LostFocus
        End If
    End Sub

    ''' <summary>
    ''' A lookup runs only for a real list selection: non-empty text and a SelectedIndex of at least
    ''' 0. Typed text that matches no item does not trigger it.
    ''' </summary>
    Private Sub CmbClient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbClient.SelectedIndexChanged
        If Not CmbClient.Text = "" Then
            If CmbClient.SelectedIndex >= 0 Then
                TvcNameSearchResults()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike LoadClientById, this leaves the name and the client radio button untouched.
    ''' </summary>
    Private Sub LoadClientDetails(ByVal clientId As String)  'sets Values in all fields selected from combobox select 
        sqlceConn.Open()
        Dim sql As String = "Select MobileNo, Address, State, GSTIN, PriceCategory from ClientRegister where ClientId = @ClientId"
        Dim cmd As New SqlCeCommand(sql, sqlceConn)
        cmd.Parameters.AddWithValue("ClientId", clientId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read Then
            If reader("MobileNo") IsNot DBNull.Value Then
                TxtMobile.Text = reader("MobileNo").ToString
            Else
                TxtMobile.Text = ""
            End If
            If reader("Address") IsNot DBNull.Value Then
                TxtAddress.Text = reader("Address").ToString
            Else
                TxtAddress.Text = ""
            End If
            If reader("State") IsNot DBNull.Value Then
                CmbState.Text = reader("State").ToString
            End If
            If reader("GSTIN") IsNot DBNull.Value Then
                TxtClientGstin.Text = reader("GSTIN").ToString
            Else
                TxtClientGstin.Text = ""
            End If
            If My.Forms.DashboardForm.UsePriceCategory Then
                If reader("PriceCategory") IsNot DBNull.Value Then
                    priceCat = CInt(Val(reader("PriceCategory")))
                Else
                    priceCat = 0
                End If
            End If
        Else
            ' When no client row matches, mobile, address and GSTIN are blanked, but the state and
            ' priceCat keep their values.
            TxtMobile.Text = ""
            TxtAddress.Text = ""
            TxtClientGstin.Text = ""
        End If
        reader.Close()
        sqlceConn.Close()
        RefreshPriceLevelLabel()
    End Sub

    ''' <summary>
    ''' Restores the same label mapping Load uses, but _serialCaption is not changed here.
    ''' </summary>
    Private Sub RbTagging_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbTagging.CheckedChanged
        If RbTagging.Checked = True Then
            Select Case Defaults.SerialLabel
                Case "Part No"
                    LblTaggingText.Text = "Part No."
                Case "Barcode"
                    LblTaggingText.Text = "Barcode"
                Case "Batch No"
                    LblTaggingText.Text = "Batch No."
                Case Else
                    LblTaggingText.Text = "Serial No."
            End Select
        End If
    End Sub

    Private Sub RbCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbCode.CheckedChanged
        If RbCode.Checked = True Then
            LblTaggingText.Text = "Item Code"
        End If
    End Sub

    ''' <summary>
    ''' Only the Enter key triggers a search. The code is trimmed before an item-code lookup, while
    ''' tagging search is left to SearchAndFillItem.
    ''' </summary>
    Private Sub TxtCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCode.KeyDown
        If e.KeyCode = Keys.Enter Then
            If RbCode.Checked = True Then
                Try
                    LoadProductByCode(Trim(TxtCode.Text))
                Catch ex As Exception
                    ' On failure the shared connection is closed if still open, so the next data
                    ' method's Open starts from a closed state. The message is shown instead of
                    ' being rethrown.
                    If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                    MessageBox.Show(ex.Message)
                End Try
            End If
            If RbTagging.Checked = True Then
                Try
                    SearchAndFillItem()
                Catch ex As Exception
                    If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the item-entry fields for the next line, hiding the price info label as well.
    ''' </summary>
    Private Sub ClearItemFields()
        ItemBox.Text = ""
        ItemTaxCombo.Text = ""
        ' The unit is blanked with ProcessLineUpdate detached and _unitSelected reset, so clearing
        ' doesn't trigger a line recalculation on empty fields.
        RemoveHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
        UnitOfMeasureCombo.Text = ""
        _unitSelected = False
        AddHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
        MrpTextBox.Text = ""
        QuantityBox.Text = ""
        SalePriceBox.Text = ""
        TxtTotalPrice.Text = ""
        TxtProdDisc.Text = ""
        ProductDescriptionBox.Text = ""
        CessCombo.Text = ""
        PriceInfoLabel.Visible = False
    End Sub

End Class
