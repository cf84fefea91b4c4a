' Sets up the supplier debit note form when it loads and fills the item entry fields when a
' product is picked. The Load handler reads defaults from DashboardForm and Defaults, builds the
' item and tax DataTable schemas, and binds the lookup combo boxes. It then either opens the note
' whose number DashboardForm handed over or applies the tax mode to an empty grid. State and TCS
' changes feed into ApplyTaxModeToGrid, and product lookups and quantity edits recompute the line
' total boxes. Event handlers are detached around selections made in code, and each database
' helper opens and closes the shared _sqlConnection itself, so it must be closed when they are
' called.
Imports System.Data.SqlServerCe

Partial Public Class SupplierDebitNoteForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TransactionTypeBox As ComboBox
    Friend WithEvents ItemLabel As Label
    Friend WithEvents NoteDatePicker As DateTimePicker
    Friend WithEvents NoteNumberLabel As Label
    Friend WithEvents SupplierLabel As Label
    Friend WithEvents AddItemButton As Button
    Friend WithEvents UomColumn As DataGridViewTextBoxColumn
    Friend WithEvents ItemsGroupBox As GroupBox
    Friend WithEvents DiscountLabel As Label
    Friend WithEvents TaxLabel As Label
    Friend WithEvents ItemsGrid2 As DataGridView
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents SessionColumn As DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceBox As TextBox
    Friend WithEvents TotalPriceLabel As Label
    Friend WithEvents PurchasePriceBox As TextBox
    Friend WithEvents PurchasePriceLabel As Label
    Friend WithEvents QuantityLabel As Label
    Friend WithEvents QuantityBox As TextBox
    Friend WithEvents ItemNameLabel As Label
    Friend WithEvents TcsLabel As Label
    Friend WithEvents TcsComboBox As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Order matters here: the table schemas are created before LoadDebitNote can be called, and
    ''' the lookups are bound before the default state and search mode are applied. SuspendLayout
    ''' and ResumeLayout bracket the changes so the form lays out once.
    ''' </summary>
    Private Sub SupplierDebitNoteForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Users granted View on "global_date_lock" cannot change the note date.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            NoteDatePicker.Enabled = False
        End If
        Me.SuspendLayout()

        ' Any SerialLabel value other than the three listed, including an empty one, falls back to
        ' the "Serial No." caption.
        Select Case Defaults.SerialLabel
            Case "Part No"
                TaggingTextLabel.Text = "Part No."
            Case "Barcode"
                TaggingTextLabel.Text = "Barcode"
            Case "Batch No"
                TaggingTextLabel.Text = "Batch No."
            Case Else
                TaggingTextLabel.Text = "Serial No."
        End Select

        ShowCurrencyCaptions()

        ' MAIN TABLE FOR GRID
        Me.Text = "Unsaved Supplier Debit Note"

        _savedSequence = My.Forms.DashboardForm.DefaultTaxMethod

        CreateItemsTableColumns()
        CreateTaxTableColumns()

        ' Index 1 is GST, 2 is Bill of Supply and any other default gives index 0, Non GST.
        ' NoteTypeChanged is detached around each assignment so it does not run during load, and
        ' _selectedGstType is set directly instead.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"

                RemoveHandler TransactionTypeBox.SelectedIndexChanged, AddressOf NoteTypeChanged
                TransactionTypeBox.SelectedIndex = 1
                _selectedGstType = "GST"
                AddHandler TransactionTypeBox.SelectedIndexChanged, AddressOf NoteTypeChanged

            Case "Bill of Supply"
                RemoveHandler TransactionTypeBox.SelectedIndexChanged, AddressOf NoteTypeChanged
                TransactionTypeBox.SelectedIndex = 2
                _selectedGstType = "Bill of Supply"
                AddHandler TransactionTypeBox.SelectedIndexChanged, AddressOf NoteTypeChanged
            Case Else
                RemoveHandler TransactionTypeBox.SelectedIndexChanged, AddressOf NoteTypeChanged
                TransactionTypeBox.SelectedIndex = 0
                _selectedGstType = "Non GST"
                AddHandler TransactionTypeBox.SelectedIndexChanged, AddressOf NoteTypeChanged
        End Select

        'GST / IGST
        If My.Forms.DashboardForm.GstCessEnabled = True Then

            ' The cess box and the item tax box are each enabled and in the tab order only when
            ' the matching dashboard switch is on.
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

        LoadProductNames()

        LoadStates()
        LoadSuppliers()
        LoadUnits()
        LoadCessRates()
        LoadTaxRates()

        If Defaults.ShowLogo = True Then

            ' With Defaults.ShowLogo set, the unit box is locked and shown as a plain box, so its
            ' text comes from code such as the product lookups rather than from a user pick.
            UomComboBox.Enabled = False

            UomComboBox.DropDownStyle = ComboBoxStyle.Simple
        End If

        'TCS
        If Defaults.ShowTax = True Then
            ' The TCS controls are shown and the TCS rates loaded only when Defaults.ShowTax is
            ' true; otherwise TcsComboBox stays unbound.
            TcsLabel.Visible = True
            TcsComboBox.Visible = True
        Else
            TcsLabel.Visible = False
            TcsComboBox.Visible = False
        End If

        If Defaults.ShowTax = True Then
            LoadTcsRates()

        End If

        ' A non-empty Defaults.SmtpHost is written into the state box with StateChanged detached,
        ' so neither _isSameState nor ApplyTaxModeToGrid is updated at this point.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged
        End If

        ItemsGrid2.AutoGenerateColumns = False

        'DGV
        'TopUp the row height a little so that the columns better fit the cell content
        ItemsGrid2.RowTemplate.MinimumHeight = 30
        ItemsGrid2.RowTemplate.Height = 30

        ' DashboardForm.DocumentNumber is a one-shot hand-off. It is copied to _pendingItemCode
        ' and cleared before LoadDebitNote, so a later opening of the form starts a new note. Only
        ' for a new note is ApplyTaxModeToGrid called here.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            ApplyTaxModeToGrid()
        Else
            _pendingItemCode = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            LoadDebitNote(_pendingItemCode)
        End If

        ' Any search setting other than "Item Code" selects the tagging radio button.
        If My.Forms.DashboardForm.DefaultItemSearchBy = "Item Code" Then
            CodeRadioButton.Checked = True
        Else
            TaggingRadioButton.Checked = True
        End If


        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Defines the item row schema: quantity, total and rate columns hold text, while PurchasePrice
    ''' is Decimal. It may run only once per table, because adding a column name that already exists
    ''' throws.
    ''' </summary>
    Private Sub CreateItemsTableColumns()
        _itemsTable.Columns.Add("Id", GetType(Integer))
        _itemsTable.Columns.Add("ItemId", GetType(Integer))
        _itemsTable.Columns.Add("ItemName", GetType(String))
        _itemsTable.Columns.Add("UoM", GetType(String))
        _itemsTable.Columns.Add("Qty", GetType(String))
        _itemsTable.Columns.Add("PurchasePrice", GetType(Decimal))
        _itemsTable.Columns.Add("TotalPrice", GetType(String))

        _itemsTable.Columns.Add("CgstRate", GetType(String))
        _itemsTable.Columns.Add("SgstRate", GetType(String))
        _itemsTable.Columns.Add("IgstRate", GetType(String))
        _itemsTable.Columns.Add("CessRate", GetType(String))

        _itemsTable.Columns.Add("DiscountPercent", GetType(String))
        _itemsTable.Columns.Add("Description", GetType(String))
        _itemsTable.Columns.Add("ItemNameDescription", GetType(String))
    End Sub
    ''' <summary>
    ''' Tax summary schema, where only Amount is numeric; like the item table, it is built once at
    ''' load.
    ''' </summary>
    Private Sub CreateTaxTableColumns()
        _taxTable.Columns.Add("Type", GetType(String))
        _taxTable.Columns.Add("GstPercent", GetType(String))
        _taxTable.Columns.Add("Text", GetType(String))
        _taxTable.Columns.Add("Amount", GetType(Decimal))
    End Sub
    Private Sub ShowCurrencyCaptions()
        SignLabelOne.Text = Defaults.CurrencySymbol
        SignLabelTwo.Text = Defaults.CurrencySymbol
    End Sub
    ''' <summary>
    ''' StateChanged is detached while binding because assigning DataSource and clearing Text can
    ''' change the selected index. Clearing Text leaves no state chosen until one is set.
    ''' </summary>
    Private Sub LoadStates()
        RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged
        StateComboBox.ValueMember = "StateName"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        StateComboBox.Text = ""
        AddHandler StateComboBox.SelectedIndexChanged, AddressOf StateChanged

    End Sub
    ''' <summary>
    ''' Each lookup box is bound and then blanked, so it starts empty instead of showing the first
    ''' row.
    ''' </summary>
    Private Sub LoadCessRates()
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""
    End Sub
    ''' <summary>
    ''' The item tax box both shows and returns IGSTRate values.
    ''' </summary>
    Private Sub LoadTaxRates()
        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxComboBox.Text = ""
    End Sub
    ''' <summary>
    ''' Suppliers are shown by CompanyName but return Id. OnSupplierIndexChanged stays detached
    ''' until binding and blanking are done.
    ''' </summary>
    Private Sub LoadSuppliers()
        RemoveHandler VendorComboBox.SelectedIndexChanged, AddressOf OnSupplierIndexChanged
        VendorComboBox.ValueMember = "Id"
        VendorComboBox.DisplayMember = "CompanyName"
        VendorComboBox.DataSource = BillingData.LoadLookupTable("supplier")
        VendorComboBox.Text = ""
        AddHandler VendorComboBox.SelectedIndexChanged, AddressOf OnSupplierIndexChanged
    End Sub
    Private Sub LoadUnits()
        UomComboBox.ValueMember = "UnitName"
        UomComboBox.DisplayMember = "UnitName"
        UomComboBox.DataSource = BillingData.LoadLookupTable("unit")
        ' Units start on "NOS" rather than blank.
        UomComboBox.Text = "NOS"
    End Sub
    ''' <summary>
    ''' Reads TCS names newest first (by descending id), inserts a "Select" row at position 0 and
    ''' selects it, so the box starts on that placeholder. TcsRateChanged is detached until binding
    ''' and selection finish, so the grid is not recomputed during loading.
    ''' </summary>
    Private Sub LoadTcsRates()
        RemoveHandler TcsComboBox.SelectedIndexChanged, AddressOf TcsRateChanged
        Dim TcsAdapter As New SqlCeDataAdapter
        Dim Tcscmd As SqlCeCommand
        Dim TcsDataSet As New DataSet
        Dim Tcssql As String
        Tcssql = Nothing
        Tcssql = "SELECT TcsName, TcsName FROM TcsRates order by id desc"
        _sqlConnection.Open()
        Tcscmd = New SqlCeCommand(Tcssql, _sqlConnection)
        TcsAdapter.SelectCommand = Tcscmd
        TcsAdapter.Fill(TcsDataSet)
        TcsAdapter.Dispose()
        Tcscmd.Dispose()
        _sqlConnection.Close()
        Dim Tcsnewrow As DataRow = TcsDataSet.Tables(0).NewRow()
        Tcsnewrow("TcsName") = "0"
        Tcsnewrow("TcsName") = "Select"
        TcsDataSet.Tables(0).Rows.InsertAt(Tcsnewrow, 0)
        TcsComboBox.DataSource = TcsDataSet.Tables(0)
        TcsComboBox.ValueMember = "TcsName"
        TcsComboBox.DisplayMember = "TcsName"
        TcsComboBox.SelectedIndex = 0
        AddHandler TcsComboBox.SelectedIndexChanged, AddressOf TcsRateChanged
    End Sub
    ''' <summary>
    ''' Any TCS selection, including a return to the "Select" row, re-applies the tax mode to the
    ''' grid.
    ''' </summary>
    Private Sub TcsRateChanged(sender As Object, e As EventArgs) Handles TcsComboBox.SelectedIndexChanged
        ApplyTaxModeToGrid()
    End Sub
    Private Sub StateChanged(sender As Object, e As EventArgs) Handles StateComboBox.SelectedIndexChanged
        ' When _taxState is non-empty it is compared with the trimmed state text; otherwise
        ' Defaults.SmtpHost is compared with the untrimmed text. For example, _taxState "Goa" and
        ' box text "Goa " give True. Either way, the grid is then recomputed.
        If _taxState <> String.Empty Then

            If _taxState = Trim(StateComboBox.Text) Then
                _isSameState = True
            Else
                _isSameState = False
            End If
        Else

            If Defaults.SmtpHost = StateComboBox.Text Then
                _isSameState = True
            Else
                _isSameState = False
            End If
        End If

        ApplyTaxModeToGrid()
    End Sub
    ''' <summary>
    ''' Takes unit, purchase price and cess from the active product (Deleted = 0, Status = 1) with
    ''' this Id. It defaults a blank quantity to 1 and recomputes the line total. With no match, the
    ''' entry fields are cleared instead.
    ''' </summary>
    Private Sub FillProductById(ByVal Id As String)
        _sqlConnection.Open()
        Dim sql As String
        sql = "select UoM, PurchasePrice, CessRate from ProductMaster where Id = @Id and Deleted = 0 and Status = 1"
        Dim command As SqlCeCommand = New SqlCeCommand(sql, _sqlConnection)
        command.Parameters.AddWithValue("Id", Id)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read() Then
            If reader("UoM") IsNot DBNull.Value Then
                UomComboBox.Text = reader("UoM").ToString
            Else
                UomComboBox.Text = ""
            End If

            ' A null purchase price leaves the existing price text in place.
            If reader("PurchasePrice") IsNot DBNull.Value Then
                PurchasePriceBox.Text = AppUtilities.FormatAmount(reader("PurchasePrice"))
            End If
            If Trim(QuantityBox.Text) = "" Then
                QuantityBox.Text = "1"
            End If

            Dim Tamount As Decimal = 0.0
            ' The total is quantity times price less the discount percent. Val reads leading
            ' numeric text and gives 0 for non-numeric or blank text. For example, quantity 3,
            ' price 100 and discount 10 give 300 - 30 = 270. A quantity of zero or less shows 0.
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(Tamount)
            Else

                Tamount = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)

                Dim discountamount As Decimal = 0

                ' A discount of zero or less is ignored.
                If Val(ProductDiscountTextBox.Text) > 0 Then
                    discountamount = ((Tamount * Val(ProductDiscountTextBox.Text) / 100))

                End If

                Tamount = Tamount - discountamount
                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(Tamount, 2))

                TotalPriceBox.Text = AppUtilities.FormatAmount(Tamount)
            End If
            'GST (CESS)

            If My.Forms.DashboardForm.GstCessEnabled = True Then
                ' TransactionTypeBox.SelectedItem must be set, which Load ensures. Cess is copied
                ' only for GST notes with cess enabled, and Val turns the stored rate into a
                ' number before it becomes text.
                If TransactionTypeBox.SelectedItem.ToString = "GST" Then


                    If reader("CessRate") IsNot DBNull.Value Then

                        CessComboBox.Text = Val(reader("CessRate"))
                    End If
                End If
            End If
        Else
            ' No active product matched. The item tax box is not cleared on this path.
            QuantityBox.Text = ""
            UomComboBox.Text = ""
            PurchasePriceBox.Text = ""
            CessComboBox.Text = ""
            ProductDiscountTextBox.Text = ""

        End If
        reader.Close()
        _sqlConnection.Close()
    End Sub
    ''' <summary>
    ''' Works like FillProductById, but matches the exact ProductName and also copies IGSTRate into
    ''' the item tax box for GST notes. When Defaults.ShowLogo is set, it moves focus to the
    ''' quantity box. If several active products share the name, only the first row read is used.
    ''' </summary>
    Private Sub FillProductByName(ByVal Name As String)
        _sqlConnection.Open()
        Dim sql As String
        sql = "select UoM, PurchasePrice, CessRate, IGSTRate from ProductMaster where ProductName = @Name and Deleted = 0 and Status = 1"
        Dim command As SqlCeCommand = New SqlCeCommand(sql, _sqlConnection)
        command.Parameters.AddWithValue("Name", Name)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read() Then
            If reader("UoM") IsNot DBNull.Value Then
                UomComboBox.Text = reader("UoM").ToString
            Else
                UomComboBox.Text = ""
            End If

            If reader("PurchasePrice") IsNot DBNull.Value Then
                PurchasePriceBox.Text = AppUtilities.FormatAmount(reader("PurchasePrice"))
            End If
            If Trim(QuantityBox.Text) = "" Then
                QuantityBox.Text = "1"
            End If

            If reader("IGSTRate") IsNot DBNull.Value Then
                If TransactionTypeBox.SelectedItem.ToString = "GST" Then
                    ItemTaxComboBox.Text = AppUtilities.FormatAmount(reader("IGSTRate"))

                End If
            End If

            Dim Tamount As Decimal = 0.0
            ' Same total formula as in FillProductById: quantity 2, price 50 and discount 10 give
            ' 100 - 10 = 90.
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(Tamount)
            Else

                Tamount = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)

                Dim discountamount As Decimal = 0.0

                If Val(ProductDiscountTextBox.Text) > 0 Then
                    discountamount = ((Tamount * Val(ProductDiscountTextBox.Text) / 100))

                End If

                Tamount = Tamount - discountamount
                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(Tamount, 2))

                TotalPriceBox.Text = AppUtilities.FormatAmount(Tamount)
            End If

            'GST (CESS)
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                If TransactionTypeBox.SelectedItem.ToString = "GST" Then

                    If reader("CessRate") IsNot DBNull.Value Then

                        CessComboBox.Text = Val(reader("CessRate"))
                    End If
                End If
            End If


            If Defaults.ShowLogo = True Then
                QuantityBox.Focus()
            End If

        Else
            QuantityBox.Text = ""
            UomComboBox.Text = ""
            PurchasePriceBox.Text = ""
            CessComboBox.Text = ""
            ' Unlike the lookup by Id, a failed name lookup also clears the item tax box.
            ItemTaxComboBox.Text = ""
            ProductDiscountTextBox.Text = ""


        End If
        reader.Close()
        _sqlConnection.Close()
    End Sub

    Private Sub QuantityChanged(sender As Object, e As EventArgs) Handles QuantityBox.TextChanged
        ' The total is recomputed only while the quantity box has focus, so quantity text written
        ' by the product lookups does not trigger this; they compute the total themselves. For
        ' example, quantity 4, price 25 and no discount give 100. A quantity of zero or less shows
        ' 0 and stops.
        If QuantityBox.Focused = True Then
            Dim Tamount As Decimal = 0.0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(Tamount)
                Exit Sub
            End If

            Tamount = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)

            Dim discountamount As Decimal = 0

            If Val(ProductDiscountTextBox.Text) > 0 Then
                discountamount = ((Tamount * Val(ProductDiscountTextBox.Text) / 100))
            End If

            Tamount = Tamount - discountamount
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(Tamount, 2))
        End If
    End Sub

End Class
