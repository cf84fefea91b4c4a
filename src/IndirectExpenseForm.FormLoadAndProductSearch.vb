' Sets up an indirect-expense entry form when it loads and runs the type-ahead product picker used
' to fill in an item line. The load handler builds the item and tax-summary tables, fills every
' lookup combo from BillingData, and applies dashboard defaults for the invoice type, cess and
' item-tax editing. It then either applies the GST mode to a blank document or loads the existing
' expense whose number the dashboard handed over. Typing in ItemBox filters a cached list of
' product names into the ItemsList drop-down. Picking a name by Enter, Tab or mouse click copies
' it back, calls LookupProduct and moves focus to the HSN box. The _isSearching flag is shared
' between the handlers so that focus moving from ItemBox into the list does not close the list.
Partial Public Class IndirectExpenseForm
    Inherits Form

    Friend WithEvents DtpDate As DateTimePicker
    Friend WithEvents TitleLabel As Label
    Friend WithEvents BillDateLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents PaymentModeLabel2 As Label
    Friend WithEvents ProductErrorIcon As PictureBox
    Friend WithEvents PurchasePriceErrorIcon As PictureBox
    Friend WithEvents QuantityErrorIcon As PictureBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents ExpenseGrid As DataGridView
    Friend WithEvents TotalPriceTextBox As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents QuantityTextBox As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ShippingErrorIcon As PictureBox
    Friend WithEvents ItemsGroupBox As GroupBox
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents ModifyMenuItem As ToolStripMenuItem
    Friend WithEvents GridContextMenu As ContextMenuStrip
    Friend WithEvents BillNoTextBox As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents ExpenseCategoryComboBox As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents ExpenseTypeErrorIcon As PictureBox
    Friend WithEvents PoOrderTextBox As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents HsnTextBox As TextBox
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents SessionColumn As DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As DataGridViewTextBoxColumn
    Friend WithEvents UomColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As DataGridViewTextBoxColumn
    Friend WithEvents GstRateColumn As DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As DataGridViewTextBoxColumn

    Private Sub LoadForm(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Uses the running executable's own icon, so the form matches the application without a
        ' separate icon resource.
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Holding the View right on global_date_lock locks the bill date, so such users cannot
        ' back-date or forward-date the entry.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DtpDate.Enabled = False
        End If
        ' Layout is suspended until the end of the handler, so the many control changes below
        ' cause one relayout instead of one per change.
        Me.SuspendLayout()
        Me.Text = "Unsaved Indirect Expense"
        _docTaxMethod = My.Forms.DashboardForm.DefaultTaxMethod

        ' The column schemas must exist before LoadExpenseDetails or ApplyGstMode run further
        ' down. Each column is added by name, so calling these a second time would fail on the
        ' duplicate names.
        AddItemColumns()

        AddTaxColumns()

        ' In every branch TaxTypeChanged is detached while the index is set and then reattached.
        ' The initial choice therefore only records SelectedTaxType and does not run the change
        ' handler. Any value other than GST or Bill of Supply falls back to index 0, which is Non
        ' GST.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                RemoveHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.TaxTypeChanged
                TypeCombo.SelectedIndex = 1
                SelectedTaxType = "GST"
                AddHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.TaxTypeChanged
            Case "Bill of Supply"
                RemoveHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.TaxTypeChanged
                TypeCombo.SelectedIndex = 2
                SelectedTaxType = "Bill of Supply"
                AddHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.TaxTypeChanged
            Case Else
                RemoveHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.TaxTypeChanged
                TypeCombo.SelectedIndex = 0
                SelectedTaxType = "Non GST"
                AddHandler Me.TypeCombo.SelectedIndexChanged, AddressOf Me.TaxTypeChanged
        End Select

        ' Disabled combos also get TabStop False, so keyboard users skip fields the dashboard
        ' settings do not allow them to edit.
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
        LoadExpenseCategories()
        LoadProductNames()
        LoadStateNames()
        LoadSuppliers()
        LoadUnits()
        LoadCessRates()
        LoadTaxRates()
        LoadPaymentModes()
        ' Index 0 is the first bank row from LoadPaymentModes. With no bank rows it is Cheque, the
        ' first fixed mode.
        PaymentModeCombo.SelectedIndex = 0

        ' A non-empty Defaults.SmtpHost becomes the initial state text. The state handler is
        ' detached so this preset does not recompute the intra-state flag here.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler Me.StateCombo.SelectedIndexChanged, AddressOf Me.OnStateSelectionChanged
            Me.StateCombo.Text = Defaults.SmtpHost
            AddHandler Me.StateCombo.SelectedIndexChanged, AddressOf Me.OnStateSelectionChanged
        End If

        ' Only the grid's designer columns are shown, so the extra ItemsTable fields such as Id,
        ' ItemId and the tax rates do not appear as columns.
        Me.ExpenseGrid.AutoGenerateColumns = False

        ExpenseGrid.RowTemplate.MinimumHeight = 30
        ExpenseGrid.RowTemplate.Height = 30
        ' An empty DocumentNumber means a new expense. Otherwise the number is taken and cleared
        ' on the dashboard, so the next opening of this form starts blank instead of reloading the
        ' same expense.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            ApplyGstMode()
        Else
            _currentItemName = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            LoadExpenseDetails(_currentItemName)
        End If

        Me.ResumeLayout()

    End Sub
    ''' <summary>
    ''' Defines the item-line schema. Qty and TotalPrice are strings while PurchasePrice is Decimal,
    ''' so code that reads them must convert the string columns before doing arithmetic.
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
        ItemsTable.Columns.Add("Description", GetType(String))
        ItemsTable.Columns.Add("ItemNameDescription", GetType(String))
        ItemsTable.Columns.Add("HSN", GetType(String))
    End Sub

    ''' <summary>
    ''' Defines the per-rate tax summary: a tax type, its percent, a display text and a Decimal
    ''' amount.
    ''' </summary>
    Private Sub AddTaxColumns()
        _taxSummary.Columns.Add("Type", GetType(String))
        _taxSummary.Columns.Add("GstPercent", GetType(String))
        _taxSummary.Columns.Add("Text", GetType(String))
        _taxSummary.Columns.Add("Amount", GetType(Decimal))

    End Sub

    Private Sub LoadExpenseCategories()
        ExpenseCategoryComboBox.DataSource = BillingData.LoadLookupTable("expense")
        ExpenseCategoryComboBox.ValueMember = "Id"
        ExpenseCategoryComboBox.DisplayMember = "ExpenseName"
        ExpenseCategoryComboBox.Text = ""
    End Sub


    ''' <summary>
    ''' ValueMember and DisplayMember are set before DataSource. The handler is detached because
    ''' binding a data source selects a first row and would otherwise fire the state logic. The text
    ''' is then blanked, so no state appears chosen.
    ''' </summary>
    Private Sub LoadStateNames()
        RemoveHandler StateCombo.SelectedIndexChanged, AddressOf Me.OnStateSelectionChanged
        StateCombo.ValueMember = "StateName"
        StateCombo.DisplayMember = "StateName"
        StateCombo.DataSource = BillingData.LoadLookupTable("statename")
        StateCombo.Text = ""
        AddHandler StateCombo.SelectedIndexChanged, AddressOf Me.OnStateSelectionChanged
    End Sub

    Private Sub LoadCessRates()
        CessCombo.ValueMember = "CessRate"
        CessCombo.DisplayMember = "CessRate"
        CessCombo.DataSource = BillingData.LoadLookupTable("cessrates")
        CessCombo.Text = ""
    End Sub


    ''' <summary>
    ''' The first column of each bank row becomes a payment mode, and the five fixed non-cash modes
    ''' are appended after the banks.
    ''' </summary>
    Private Sub LoadPaymentModes()

        Dim dbcolbank As DataTable = BillingData.LoadLookupTable("bank")
        For i = 0 To dbcolbank.Rows.Count - 1
            PaymentModeCombo.Items.Add(dbcolbank.Rows(i).Item(0).ToString())
        Next

        PaymentModeCombo.Items.Add("Cheque")
        PaymentModeCombo.Items.Add("Card Payment")
        PaymentModeCombo.Items.Add("Mobile Wallet")
        PaymentModeCombo.Items.Add("Demand Draft")
        PaymentModeCombo.Items.Add("Bank Transfer")

    End Sub

    Private Sub LoadTaxRates()
        ItemTaxCombo.ValueMember = "IGSTRate"
        ItemTaxCombo.DisplayMember = "IGSTRate"
        ItemTaxCombo.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxCombo.Text = ""
    End Sub

    ''' <summary>
    ''' Detached for the same reason as the state combo, so binding and blanking the supplier list
    ''' does not run OnSupplierSelected.
    ''' </summary>
    Private Sub LoadSuppliers()
        RemoveHandler VendorCombo.SelectedIndexChanged, AddressOf Me.OnSupplierSelected
        VendorCombo.ValueMember = "Id"
        VendorCombo.DisplayMember = "CompanyName"
        VendorCombo.DataSource = BillingData.LoadLookupTable("supplier")
        VendorCombo.Text = ""
        AddHandler VendorCombo.SelectedIndexChanged, AddressOf Me.OnSupplierSelected

    End Sub

    Private Sub LoadUnits()
        UnitOfMeasureCombo.ValueMember = "UnitName"
        UnitOfMeasureCombo.DisplayMember = "UnitName"
        UnitOfMeasureCombo.DataSource = BillingData.LoadLookupTable("unit")
        ' Preselects NOS as the unit. This only shows if that name exists in the unit table.
        UnitOfMeasureCombo.Text = "NOS"
    End Sub

    ''' <summary>
    ''' Sets _isIntraState and reapplies the GST mode. When _clientState is set, the trimmed state
    ''' text is compared with it. When it is empty, the untrimmed text is compared with
    ''' Defaults.SmtpHost instead. For example, with _clientState empty and the selected state equal
    ''' to Defaults.SmtpHost, the document is intra-state.
    ''' </summary>
    Private Sub OnStateSelectionChanged(sender As Object, e As EventArgs) Handles StateCombo.SelectedIndexChanged

        If _clientState <> String.Empty Then
            If _clientState = Trim(StateCombo.Text) Then
                _isIntraState = True
            Else
                _isIntraState = False
            End If
        ElseIf Defaults.SmtpHost = StateCombo.Text Then
            _isIntraState = True
        Else
            _isIntraState = False
        End If
        ApplyGstMode()
    End Sub

    ''' <summary>
    ''' Recalculates only while the quantity box has focus, so text set by code during loading or
    ''' editing does not overwrite the stored total. Example: quantity 4 at price 25.50 gives 102. A
    ''' 10 percent discount subtracts 10.2, which leaves 91.80. A quantity of zero or below, or
    ''' non-numeric text, shows a total of 0.
    ''' </summary>
    Private Sub RecalculateTotal(sender As Object, e As EventArgs) Handles QuantityTextBox.TextChanged

        If QuantityTextBox.Focused = True Then
            Dim sum As Decimal = 0
            If Val(QuantityTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(sum)
            Else
                sum = Val(QuantityTextBox.Text) * Val(PurchasePriceBox.Text)
                Dim tax As Decimal = 0
                If Val(ProductDiscountBox.Text) > 0 Then
                    ' The discount amount is held in tax, computed in Double from the running sum
                    ' and then subtracted.
                    tax = ((Convert.ToDouble(sum) * Val(ProductDiscountBox.Text) / 100))
                End If
                sum = sum - tax
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(sum, 2))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Caches each expense item name as a key, with its lower-case form as the value, so the search
    ''' can match without regard to case. _hasProducts stays False when the table is empty, which
    ''' turns filtering off.
    ''' </summary>
    Private Sub LoadProductNames()
        _detailsTable = BillingData.LoadLookupTable("allindirectexpenseitems")
        If _detailsTable.Rows.Count > 0 Then
            _hasProducts = True
        End If
        For Each drow As DataRow In _detailsTable.Rows
            _itemCache.Add(drow("ProductName").ToString, drow("ProductName").ToString.ToLower)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the list on each change, showing names whose lower-case form contains the trimmed,
    ''' lower-cased text anywhere. Blank text hides and clears the list.
    ''' </summary>
    Private Sub OnProductSearchTextChanged(sender As Object, e As EventArgs) Handles ItemBox.TextChanged
        If Trim(ItemBox.Text).Count > 0 Then
            ItemsList.Items.Clear()
            If _hasProducts = True Then
                Dim st As String = Trim(ItemBox.Text).ToLower
                Me.ItemsList.BeginUpdate()
                For Each x As KeyValuePair(Of String, String) In _itemCache
                    If x.Value.Contains(st) Then
                        ItemsList.Items.Add(x.Key)
                    End If
                Next
                Me.ItemsList.EndUpdate()
                ' The list is 20 pixels per match below ten matches, so 3 matches give 60. At ten
                ' or more it is capped at 145 and scrolls. _isSearching is set so the Leave that
                ' follows, as focus goes into the list, keeps it open.
                If ItemsList.Items.Count > 0 Then
                    If ItemsList.Items.Count < 10 Then
                        Me.ItemsList.Height = (20 * ItemsList.Items.Count)
                    Else
                        Me.ItemsList.Height = 145
                    End If
                    Me.ItemsList.Visible = True
                    _isSearching = True
                Else
                    ItemsList.Visible = False
                End If
            End If
        Else
            HideProductList()
        End If
    End Sub
    Private Sub HideProductList()
        Me.ItemsList.Visible = False
        Me.ItemsList.Items.Clear()
    End Sub
    ''' <summary>
    ''' Tab skips to HSN without a lookup. Down or PageDown opens the list at its first entry, and
    ''' Up or PageUp opens it at its last. When the list is hidden, every cached name is added
    ''' unfiltered before focus moves into it.
    ''' </summary>
    Private Sub OnProductSearchKeyDown(sender As Object, e As KeyEventArgs) Handles ItemBox.KeyDown

        If e.KeyCode = Keys.Tab Then
            Me.HsnTextBox.Focus()
            HideProductList()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Next Then
            If ItemsList.Visible = True Then
                Me.ItemsList.SelectedIndex = 0
                _isSearching = True
                Me.ItemsList.Focus()
                e.Handled = True
            Else
                If _itemCache.Count > 0 Then
                    ItemsList.Visible = True
                End If
                Me.ItemsList.BeginUpdate()
                For Each x As KeyValuePair(Of String, String) In _itemCache
                    ItemsList.Items.Add(x.Key)
                Next
                Me.ItemsList.EndUpdate()
                If ItemsList.Items.Count > 0 Then
                    If ItemsList.Items.Count < 10 Then
                        Me.ItemsList.Height = (20 * ItemsList.Items.Count)
                    Else
                        Me.ItemsList.Height = 145
                    End If
                    Me.ItemsList.SelectedIndex = 0
                    _isSearching = True
                    Me.ItemsList.Focus()
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Prior Then

            If ItemsList.Visible = True Then
                ItemsList.SelectedIndex = ItemsList.Items.Count - 1
                _isSearching = True
                ItemsList.Focus()
                e.Handled = True

            Else
                If _itemCache.Count > 0 Then
                    ItemsList.Visible = True
                End If

                Me.ItemsList.BeginUpdate()
                For Each x As KeyValuePair(Of String, String) In _itemCache
                    ItemsList.Items.Add(x.Key)
                Next
                Me.ItemsList.EndUpdate()
                If ItemsList.Items.Count > 0 Then
                    If ItemsList.Items.Count < 10 Then
                        Me.ItemsList.Height = (20 * ItemsList.Items.Count)
                    Else
                        Me.ItemsList.Height = 145
                    End If
                    ItemsList.SelectedIndex = ItemsList.Items.Count - 1
                    _isSearching = True
                    Me.ItemsList.Focus()
                End If
                e.Handled = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter takes the highlighted name into ItemBox and runs the lookup. Escape only closes the
    ''' list and leaves ItemBox as typed.
    ''' </summary>
    Private Sub OnProductListKeyDown(sender As Object, e As KeyEventArgs) Handles ItemsList.KeyDown


        If e.KeyCode = Keys.Enter Then
            ItemBox.Text = ItemsList.SelectedItem
            HsnTextBox.Focus()
            LookupProduct()
            HideProductList()
            e.Handled = True

        ElseIf e.KeyCode = Keys.Escape Then
            HideProductList()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only when a row is actually selected, so a click on empty list space does nothing.
    ''' </summary>
    Private Sub OnProductListMouseClick(sender As Object, e As MouseEventArgs) Handles ItemsList.MouseClick
        If ItemsList.Items.Count > 0 And ItemsList.SelectedIndex > -1 Then
            ItemBox.Text = ItemsList.SelectedItem
            LookupProduct()
            HsnTextBox.Focus()
            HideProductList()
        End If
    End Sub

    ''' <summary>
    ''' The first Leave after the list is opened just clears the flag, because focus is moving into
    ''' the list. Any other Leave closes the list.
    ''' </summary>
    Private Sub OnProductSearchLeave(sender As Object, e As EventArgs) Handles ItemBox.Leave
        If _isSearching = True Then
            _isSearching = False
        Else

            HideProductList()
        End If
    End Sub

    ''' <summary>
    ''' Marking Tab as an input key stops normal tab navigation, so Tab in the list commits the
    ''' highlighted name the same way Enter does.
    ''' </summary>
    Private Sub OnProductListPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemsList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemBox.Text = ItemsList.SelectedItem
            LookupProduct()
            HsnTextBox.Focus()
            HideProductList()
            e.IsInputKey = True

        End If
    End Sub


    ''' <summary>
    ''' Tab in ItemBox runs LookupProduct on the typed text as it stands. IsInputKey lets Tab also
    ''' reach the KeyDown handler, which again moves focus to HSN.
    ''' </summary>
    Private Sub OnProductSearchPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemBox.PreviewKeyDown

        If e.KeyData = Keys.Tab Then
            LookupProduct()
            HsnTextBox.Focus()
            HideProductList()
            e.IsInputKey = True

        End If
    End Sub


End Class
