' Turns a typed product code, serial prefix or barcode into a filled-in product entry line, loads
' a saved supplier debit note with its item rows into the grid, and keeps the discount, cess,
' mobile and product-name fields in check as the user types. Each loader opens the shared
' _sqlConnection at its start and closes it on every exit path, so the connection must be closed
' when one is called. Before any lookup, ClearProductFields empties the entry fields, and then the
' loader fills them from one ProductMaster row. The name box is filled with ProductNameTextChanged
' detached, so loading a product never opens the suggestion list. The note's tax type, held in
' _selectedGstType, drives ApplyTaxModeToGrid and decides whether tax and cess rates are copied
' from the product.
Imports System.Data.SqlServerCe

Partial Public Class SupplierDebitNoteForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the combo's position to a tax-mode string, so the items must stay in the order Non GST,
    ''' GST, Bill of Supply; any other index, such as -1 with nothing selected, keeps the previous
    ''' _selectedGstType.
    ''' </summary>
    Private Sub NoteTypeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransactionTypeBox.SelectedIndexChanged
        Select Case TransactionTypeBox.SelectedIndex
            Case 0
                _selectedGstType = "Non GST"
            Case 1
                _selectedGstType = "GST"
            Case 2
                _selectedGstType = "Bill of Supply"
        End Select

        ' Runs for every index change, including an unmatched one, so the grid's tax columns are
        ' re-applied even when the mode did not change.
        ApplyTaxModeToGrid()
    End Sub

    ''' <summary>
    ''' Only Enter triggers a lookup. The two radio buttons are tested separately: code mode looks
    ''' up ProductCode exactly, and tagging mode searches serials and barcodes.
    ''' </summary>
    Private Sub ProductCodeKeyDown(sender As Object, e As KeyEventArgs) Handles CodeTextBox.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If (CodeRadioButton.Checked) Then
                LoadProductByCode(Trim(CodeTextBox.Text))
            End If

            If (TaggingRadioButton.Checked) Then
                SearchProductBySerialOrBarcode()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties every entry field except CodeTextBox. Each loader calls it first, so a failed lookup
    ''' leaves the line blank instead of mixing in values from the previous product.
    ''' </summary>
    Private Sub ClearProductFields()
        ItemTextBox.Text = ""
        ItemTaxComboBox.Text = ""
        QuantityBox.Text = ""
        PurchasePriceBox.Text = ""
        TotalPriceBox.Text = ""
        UomComboBox.Text = ""
        CessComboBox.Text = ""
        ProductDiscountTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Finds an active, non-deleted product whose ProductCode equals the given text and copies its
    ''' name, unit, purchase price and, for GST notes, its tax and cess rates into the entry fields.
    ''' An empty argument does nothing, and no match clears the code box and keeps focus there.
    ''' </summary>
    Friend Sub LoadProductByCode(ByVal mrp As String)
        If mrp <> "" Then
            ClearProductFields()
            _sqlConnection.Open()
            Dim cmdtext As String = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where ProductCode = @ProductCode and Deleted = 0 and Status = 1"
            Dim cmd As New SqlCeCommand(cmdtext, _sqlConnection)
            cmd.Parameters.AddWithValue("ProductCode", mrp)
            Dim reader As SqlCeDataReader = cmd.ExecuteReader
            If reader.Read Then
                mrp = reader("Id")

                If Not reader("ProductName") Is DBNull.Value Then
                    ' Detaching the handler stops this assignment from running the name search and
                    ' showing the suggestion list; it is attached again straight after.
                    RemoveHandler ItemTextBox.TextChanged, AddressOf ProductNameTextChanged
                    ItemTextBox.Text = reader("ProductName").ToString
                    AddHandler ItemTextBox.TextChanged, AddressOf ProductNameTextChanged
                End If

                If Not reader("UoM") Is DBNull.Value Then
                    UomComboBox.Text = reader("UoM").ToString
                Else
                    UomComboBox.Text = ""
                End If

                ' The IGST rate fills the tax box only when the note type is GST. This needs
                ' TransactionTypeBox to have a selected item, because SelectedItem.ToString is
                ' called on it.
                If Not reader("IGSTRate") Is DBNull.Value AndAlso TransactionTypeBox.SelectedItem.ToString = "GST" Then
                    ItemTaxComboBox.Text = AppUtilities.FormatAmount(reader("IGSTRate"))
                End If

                If Not reader("PurchasePrice") Is DBNull.Value Then
                    PurchasePriceBox.Text = AppUtilities.FormatAmount(reader("PurchasePrice"))
                End If

                ' ClearProductFields has just emptied QuantityBox, so the quantity here always
                ' becomes 1.
                If Trim(QuantityBox.Text) = "" Then
                    QuantityBox.Text = "1"
                End If

                Dim Price As Decimal = 0
                If Val(QuantityBox.Text) <= 0 Then
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Price)
                Else
                    ' The total is quantity times purchase price, less a percentage discount. For
                    ' example, quantity 2, price 120.50 and discount 10 give 241 - 24.1 = 216.9.
                    ' After ClearProductFields the discount box is empty, Val returns 0, and
                    ' nothing is deducted.
                    Price = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                    Dim disAmt As Decimal = 0
                    If Val(ProductDiscountTextBox.Text) > 0 Then
                        disAmt = Price * Val(ProductDiscountTextBox.Text) / 100
                    End If

                    Price = Price - disAmt

                    TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(Price, 2))
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Price)
                End If

                ' Cess is copied only when the dashboard's GST cess setting is on, the note is
                ' GST, and the product has a cess rate.
                If DashboardForm.GstCessEnabled AndAlso TransactionTypeBox.SelectedItem.ToString = "GST" AndAlso Not reader("CessRate") Is DBNull.Value Then
                    CessComboBox.Text = Val(reader("CessRate"))
                End If

                ' On a hit, focus moves to quantity and the code box is emptied for the next scan.
                ' On a miss, the code box is emptied but keeps focus, so the user can type again
                ' at once.
                QuantityBox.Focus()
                CodeTextBox.Text = ""
            Else
                CodeTextBox.Text = ""
                CodeTextBox.Focus()
            End If

            ' The reader is closed before the connection, because closing the connection is what
            ' lets the next loader's Open succeed.
            reader.Close()

            _sqlConnection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Does the same as LoadProductByCode but matches on Id. It filters only on Status, so a
    ''' product flagged as deleted still loads here as long as it is active.
    ''' </summary>
    Friend Sub LoadProductById(ByVal mrp As String)
        If mrp <> "" Then
            ClearProductFields()
            _sqlConnection.Open()
            Dim cmdtext As String = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
            Dim cmd As New SqlCeCommand(cmdtext, _sqlConnection)
            cmd.Parameters.AddWithValue("Id", mrp)
            Dim reader As SqlCeDataReader = cmd.ExecuteReader
            If reader.Read Then
                If Not reader("ProductName") Is DBNull.Value Then
                    RemoveHandler ItemTextBox.TextChanged, AddressOf ProductNameTextChanged
                    ItemTextBox.Text = reader("ProductName").ToString
                    AddHandler ItemTextBox.TextChanged, AddressOf ProductNameTextChanged
                End If

                If Not reader("UoM") Is DBNull.Value Then
                    UomComboBox.Text = reader("UoM").ToString
                Else
                    UomComboBox.Text = ""
                End If

                If Not reader("IGSTRate") Is DBNull.Value AndAlso TransactionTypeBox.SelectedItem.ToString = "GST" Then
                    ItemTaxComboBox.Text = AppUtilities.FormatAmount(reader("IGSTRate"))
                End If

                If Not reader("PurchasePrice") Is DBNull.Value Then
                    PurchasePriceBox.Text = AppUtilities.FormatAmount(reader("PurchasePrice"))
                End If

                If Trim(QuantityBox.Text) = "" Then
                    QuantityBox.Text = "1"
                End If

                Dim Price As Decimal = 0
                If Val(QuantityBox.Text) <= 0 Then
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Price)
                Else
                    Price = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                    Dim disAmt As Decimal = 0
                    If Val(ProductDiscountTextBox.Text) > 0 Then
                        disAmt = Price * Val(ProductDiscountTextBox.Text) / 100
                    End If

                    Price = Price - disAmt

                    TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(Price, 2))
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Price)
                End If

                If DashboardForm.GstCessEnabled AndAlso TransactionTypeBox.SelectedItem.ToString = "GST" AndAlso Not reader("CessRate") Is DBNull.Value Then
                    CessComboBox.Text = Val(reader("CessRate"))
                End If

                QuantityBox.Focus()
                CodeTextBox.Text = ""
            Else
                CodeTextBox.Text = ""
                CodeTextBox.Focus()
            End If

            reader.Close()

            _sqlConnection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Treats the code box text as a serial-number prefix. If more than one stock serial matches,
    ''' the choice is handed to MatchingItemsForm. Otherwise the first matching serial's product is
    ''' loaded. Then BarcodeAutoSaved is checked for an exact barcode, and a hit there overwrites
    ''' the fields again.
    ''' </summary>
    Private Sub SearchProductBySerialOrBarcode()
        If Trim(CodeTextBox.Text) <> "" Then
            Dim Qty As Integer
            ClearProductFields()
            _sqlConnection.Open()
            Dim cmdtext As String = "Select Count(ProductId) as Expr1 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            Dim cmd As New SqlCeCommand(cmdtext, _sqlConnection)
            ' The trailing % makes this a prefix match, so typing AB12 counts both AB12 and AB125.
            cmd.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
            Dim reader As SqlCeDataReader = cmd.ExecuteReader
            If reader.Read Then
                If Not reader("Expr1") Is DBNull.Value Then
                    Qty = CInt(reader("Expr1").ToString)
                    ' With zero or one match the search carries on below, and with zero matches
                    ' only the barcode lookup can fill the line.
                    If Qty > 1 Then
                        ' _searchWord and _isNewRecord are left on the form for the picker.
                        ' Show(Me) is modeless with this form as owner, so this method returns at
                        ' once and the picker takes over the selection.
                        _searchWord = Trim(CodeTextBox.Text)
                        _isNewRecord = True
                        MatchingItemsForm.Show(Me)
                        reader.Close()
                        _sqlConnection.Close()
                        Exit Sub
                    End If
                End If
            Else
                reader.Close()
                _sqlConnection.Close()
                Exit Sub
            End If
            reader.Close()

            Dim SerialNo As String = String.Empty
            cmdtext = "Select SerialNo, ProductId from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            Dim cmd2 As New SqlCeCommand(cmdtext, _sqlConnection)
            cmd2.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
            reader = cmd2.ExecuteReader
            If reader.Read Then
                If Not reader("SerialNo") Is DBNull.Value Then
                    SerialNo = reader("SerialNo").ToString
                End If
                If Not reader("ProductId") Is DBNull.Value Then
                    cmdtext = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
                    ' The product id is copied out before the reader is closed, because the same
                    ' variable is then reused for the ProductMaster reader.
                    Dim serialProductId As Object = reader("ProductId")
                    reader.Close()
                    Dim cmd3 = New SqlCeCommand(cmdtext, _sqlConnection)
                    cmd3.Parameters.AddWithValue("@Id", serialProductId)
                    reader = cmd3.ExecuteReader
                    If reader.Read Then
                        If Not reader("ProductName") Is DBNull.Value Then
                            RemoveHandler ItemTextBox.TextChanged, AddressOf ProductNameTextChanged
                            ItemTextBox.Text = reader("ProductName").ToString
                            AddHandler ItemTextBox.TextChanged, AddressOf ProductNameTextChanged
                        End If

                        If Not reader("UoM") Is DBNull.Value Then
                            UomComboBox.Text = reader("UoM").ToString
                        Else
                            UomComboBox.Text = ""
                        End If

                        If Not reader("IGSTRate") Is DBNull.Value AndAlso TransactionTypeBox.SelectedItem.ToString = "GST" Then
                            ItemTaxComboBox.Text = AppUtilities.FormatAmount(reader("IGSTRate"))
                        End If

                        If Not reader("PurchasePrice") Is DBNull.Value Then
                            PurchasePriceBox.Text = AppUtilities.FormatAmount(reader("PurchasePrice"))
                        End If

                        ' Unlike the code lookups, this path sets quantity to 1 and ignores the
                        ' discount, so the total equals the product's purchase price.
                        QuantityBox.Text = "1"
                        Dim Price As Decimal = 0
                        If Val(QuantityBox.Text) <= 0 Then
                            TotalPriceBox.Text = AppUtilities.FormatAmount(Price)
                        Else
                            Price = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                            TotalPriceBox.Text = AppUtilities.FormatAmount(Price)
                        End If

                        If DashboardForm.GstCessEnabled AndAlso TransactionTypeBox.SelectedItem.ToString = "GST" AndAlso Not reader("CessRate") Is DBNull.Value Then
                            CessComboBox.Text = Val(reader("CessRate"))
                        End If

                        QuantityBox.Focus()
                    End If
                End If
            End If
            reader.Close()

            ' Barcodes match exactly, not by prefix. When several rows share a barcode, ORDER BY
            ' ID DESC with TOP 1 picks the most recently saved one.
            cmdtext = "Select TOP 1 ProductId from BarcodeAutoSaved where BarcodeId = @SearchWord ORDER BY ID DESC"
            Dim cmda As New SqlCeCommand(cmdtext, _sqlConnection)
            cmda.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text))
            reader = cmda.ExecuteReader
            ' This runs even when the serial match already filled the fields: a barcode hit
            ' replaces them, and a barcode miss leaves the serial result in place.
            If reader.Read Then
                If Not reader("ProductId") Is DBNull.Value Then
                    cmdtext = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
                    Dim barcodeProductId As Object = reader("ProductId")
                    reader.Close()
                    Dim cmdb = New SqlCeCommand(cmdtext, _sqlConnection)
                    cmdb.Parameters.AddWithValue("@Id", barcodeProductId)
                    reader = cmdb.ExecuteReader
                    If reader.Read Then
                        If Not reader("ProductName") Is DBNull.Value Then
                            RemoveHandler ItemTextBox.TextChanged, AddressOf ProductNameTextChanged
                            ItemTextBox.Text = reader("ProductName").ToString
                            AddHandler ItemTextBox.TextChanged, AddressOf ProductNameTextChanged
                        End If

                        If Not reader("UoM") Is DBNull.Value Then
                            UomComboBox.Text = reader("UoM").ToString
                        Else
                            UomComboBox.Text = ""
                        End If

                        If Not reader("IGSTRate") Is DBNull.Value AndAlso TransactionTypeBox.SelectedItem.ToString = "GST" Then
                            ItemTaxComboBox.Text = AppUtilities.FormatAmount(reader("IGSTRate"))
                        End If

                        If Not reader("PurchasePrice") Is DBNull.Value Then
                            PurchasePriceBox.Text = AppUtilities.FormatAmount(reader("PurchasePrice"))
                        End If

                        QuantityBox.Text = "1"
                        Dim Price As Decimal = 0
                        If Val(QuantityBox.Text) <= 0 Then
                            TotalPriceBox.Text = AppUtilities.FormatAmount(Price)
                        Else
                            Price = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                            TotalPriceBox.Text = AppUtilities.FormatAmount(Price)
                        End If

                        If DashboardForm.GstCessEnabled AndAlso TransactionTypeBox.SelectedItem.ToString = "GST" AndAlso Not reader("CessRate") Is DBNull.Value Then
                            CessComboBox.Text = Val(reader("CessRate"))
                        End If

                        QuantityBox.Focus()
                    End If
                End If

            Else
                reader.Close()
                _sqlConnection.Close()
                Exit Sub
            End If
            reader.Close()
            _sqlConnection.Close()
        End If
    End Sub

    Private Sub ReminderButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReminderButton.Click
        ' The reminder form reads the document type and number from DashboardForm, so both are set
        ' before it opens. ShowDialog blocks until it closes.
        DashboardForm.DocumentType = "SUPP DEBIT NOTE"
        DashboardForm.DocumentNumber = _pendingItemCode
        Dim bj As New ReminderForm
        bj.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads a saved note by its Id. An empty Id shows an error and closes the form. The header
    ''' comes from SuppCrDrNotes, the item rows from SuppCrDrNoteParticulars are appended to
    ''' _itemsTable, and the supplier's tax state is compared with the note's state before the grid
    ''' is bound.
    ''' </summary>
    Private Sub LoadDebitNote(ByVal mrp As String)
        If mrp = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        _sqlConnection.Open()

        Dim qur As String
        Dim reader As SqlCeDataReader
        Dim TagType As String = String.Empty
        Dim Party As String = String.Empty

        qur = "Select * from SuppCrDrNotes where Id = @Id"
        Dim cmd2 As New SqlCeCommand(qur, _sqlConnection)
        cmd2.Parameters.AddWithValue("Id", mrp)
        reader = cmd2.ExecuteReader
        If reader.Read Then
            If Not reader("TCS") Is DBNull.Value Then
                If Defaults.ShowTax Then
                    ' TCS is shown only when Defaults.ShowTax is on. FindStringExact returns -1
                    ' when no item matches, which leaves the combo with no selection.
                    TcsComboBox.SelectedIndex = TcsComboBox.FindStringExact(reader("TCS"))
                End If
            End If

            If Not reader("NoteType") Is DBNull.Value Then
                ' Setting SelectedIndex raises NoteTypeChanged, which updates _selectedGstType.
                ' The combo is then disabled so a loaded note cannot change its type.
                TransactionTypeBox.SelectedIndex = TransactionTypeBox.FindStringExact(reader("NoteType"))
                TransactionTypeBox.Enabled = False
                TagType = reader("NoteType").ToString
            End If

            If Not reader("NoteNo") Is DBNull.Value Then
                _lastName = reader("NoteNo").ToString
            End If

            If Not reader("TranDate") Is DBNull.Value Then
                NoteDatePicker.Value = reader("TranDate")
            End If

            If Not reader("MobileNo") Is DBNull.Value Then
                MobileTextBox.Text = reader("MobileNo").ToString
            End If

            If Not reader("PurchaseBillNo") Is DBNull.Value Then
                BillNumberTextBox.Text = reader("PurchaseBillNo").ToString
            End If

            If Not reader("Address") Is DBNull.Value Then
                ' The address and GSTIN are reset to empty when null, so values from an earlier
                ' load never carry over.
                _supplierAddress = reader("Address").ToString
            Else
                _supplierAddress = String.Empty
            End If

            If Not reader("GSTIN") Is DBNull.Value Then
                _gstin = reader("GSTIN").ToString
            Else
                _gstin = String.Empty
            End If

            If Not reader("SupplierName") Is DBNull.Value Then
                Party = reader("SupplierName").ToString
            End If

            If Not reader("State") Is DBNull.Value Then
                StateComboBox.Text = reader("State").ToString
            End If

            If Not reader("Remarks") Is DBNull.Value Then
                RemarksTextBox.Text = reader("Remarks").ToString
            End If

            If Not reader("DocTaxMethod") Is DBNull.Value Then
                ' The stored DocTaxMethod is assigned as read, with no conversion, so
                ' _savedSequence receives the database value's own type.
                _savedSequence = reader("DocTaxMethod")
            End If

            If Not reader("ShippingCessRate") Is DBNull.Value Then
                _shippingCessRate = reader("ShippingCessRate").ToString
            End If

            ' When the note has no shipping cess rate, Defaults.DefaultDiscount is used as the
            ' fallback.
            If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then
                _shippingCessRate = Defaults.DefaultDiscount
            End If

            ' The caption joins supplier name, note number and type, for example "Supplier A
            ' (Debit Note No.: 15, Type : GST) - Supplier Debit Note Details". If no header row is
            ' found, the caption is left unchanged and Party stays empty.
            Me.Text = Party & " (Debit Note No.: " & _lastName & ", Type : " & TagType & ") - Supplier Debit Note Details"
        End If

        reader.Close()


        ' Deleted particulars are skipped, and ordering by Id keeps the rows in the order they
        ' were saved, which is the order SrNo numbers them.
        qur = "SELECT * from SuppCrDrNoteParticulars where NoteTranId = @Id And Deleted = 0 Order By Id ASC"
        Dim dt As New DataTable
        ' The rows are read through a separate connection wrapped in Using blocks, so it is
        ' disposed here while _sqlConnection stays open for the supplier lookup below.
        Using acon As New SqlCeConnection(_connectionString)
            Using acmd As New SqlCeCommand(qur, acon)
                acmd.Parameters.AddWithValue("@Id", mrp)
                Using adp As New SqlCeDataAdapter(acmd)
                    adp.Fill(dt)
                End Using
            End Using
        End Using

        Dim SrNo As Integer = 1
        Dim Item As String = String.Empty
        Dim ProductId As String = String.Empty
        Dim HSN As String = String.Empty
        Dim Qty As String = String.Empty
        Dim Rate As String = String.Empty
        Dim Price As String = String.Empty
        Dim CGSTRate As String = String.Empty
        Dim SGSTRate As String = String.Empty
        Dim IGSTRate As String = String.Empty
        Dim Discount As String = String.Empty
        Dim CessRate As String = String.Empty
        Dim itemdesc As String = String.Empty
        Dim FinalItem As String = String.Empty
        ' The per-row strings are reset at the top of each pass. ProductId is not reset, but every
        ' row overwrites it.
        For Each row As DataRow In dt.Rows
            Item = String.Empty
            HSN = String.Empty
            Qty = String.Empty
            Rate = String.Empty
            Price = String.Empty
            CGSTRate = String.Empty
            SGSTRate = String.Empty
            IGSTRate = String.Empty
            IGSTRate = String.Empty
            Discount = String.Empty
            CessRate = String.Empty
            itemdesc = String.Empty
            FinalItem = String.Empty
            Item = row("ItemName").ToString
            ProductId = row("ItemId").ToString
            ' The Unit column goes into the HSN variable and is passed in the HSN position of the
            ' row added below.
            HSN = row("Unit").ToString
            Qty = row("Qty").ToString
            Rate = row("PurchasePrice").ToString
            Price = row("Amount").ToString
            CGSTRate = row("CgstRate").ToString
            SGSTRate = row("SgstRate").ToString
            IGSTRate = row("IgstRate").ToString
            Discount = row("Discount").ToString
            CessRate = row("CessRate").ToString
            itemdesc = row("Description").ToString

            ' An empty description shows the bare name. With Defaults.ShowBarcode on, the
            ' description always goes on a second line. Otherwise it is added only when
            ' AppUtilities.IsPrintDescEnabled allows it for that product. For example, "Bolt" with
            ' description "M8 zinc" becomes "Bolt" and "M8 zinc" on two lines.
            If itemdesc = "" Then
                FinalItem = Item
            ElseIf Defaults.ShowBarcode Then
                FinalItem = Item & Environment.NewLine & itemdesc
            ElseIf Not AppUtilities.IsPrintDescEnabled(ProductId) Then
                FinalItem = Item
            Else
                FinalItem = Item & Environment.NewLine & itemdesc
            End If

            ' Values are added by position, so this order must match _itemsTable's columns. CInt
            ' and CDec throw if ItemId or PurchasePrice is empty or not numeric.
            _itemsTable.Rows.Add(SrNo, CInt(ProductId), Item, HSN, Qty, CDec(Rate), Price, CGSTRate, SGSTRate, IGSTRate, CessRate, Discount, itemdesc, FinalItem)
            SrNo = SrNo + 1
        Next

        ' Both supplier handlers are detached while the saved name is written, so loading does not
        ' run supplier selection or validation; they are attached again straight after.
        RemoveHandler VendorComboBox.SelectedIndexChanged, AddressOf OnSupplierIndexChanged
        RemoveHandler VendorComboBox.Leave, AddressOf OnSupplierNameValidating
        VendorComboBox.Text = Party
        AddHandler VendorComboBox.SelectedIndexChanged, AddressOf OnSupplierIndexChanged
        AddHandler VendorComboBox.Leave, AddressOf OnSupplierNameValidating

        ' Looks up the supplier by exact company name. If no supplier matches, _taxState and
        ' _isSameState keep their earlier values. A supplier with no tax state gets a warning, but
        ' loading still goes on.
        qur = "Select TaxState from SupplierRegister where CompanyName = @CompanyName"
        Dim cmd As New SqlCeCommand(qur, _sqlConnection)
        cmd.Parameters.AddWithValue("@CompanyName", VendorComboBox.Text)
        reader = cmd.ExecuteReader
        If reader.Read Then
            If Not reader("TaxState") Is DBNull.Value Then
                _taxState = reader("TaxState").ToString
                ' _isSameState is True only when the supplier's tax state equals the note's state
                ' text after trimming the combo text; the database value is not trimmed.
                If Not reader("TaxState").ToString = Trim(StateComboBox.Text) Then
                    _isSameState = False
                Else
                    _isSameState = True
                End If
            Else
                MessageBox.Show("Unable To Create GST Debit Note!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        reader.Close()

        _sqlConnection.Close()

        ' The table is bound only after all rows are added. ApplyTaxModeToGrid runs last so the
        ' tax columns follow the loaded note type.
        ItemsGrid2.DataSource = _itemsTable
        ItemsGrid2.ClearSelection()
        ApplyTaxModeToGrid()
    End Sub

    ''' <summary>
    ''' Accepts only digits and control keys such as Backspace; any other keystroke is swallowed.
    ''' </summary>
    Private Sub MobileTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MobileTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys and a single decimal point, with at most two decimals. For
    ''' example, with "12.5" and the caret at the end, typing 7 is accepted (4 - 2 = 2), but a
    ''' further 3 is rejected (5 - 2 = 3). Digits typed before the point are still allowed, because
    ''' only a caret after the point is checked.
    ''' </summary>
    Private Sub DiscountKeyPress(sender As Object, e As KeyPressEventArgs) Handles ProductDiscountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If (ProductDiscountTextBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If

        If ProductDiscountTextBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If ProductDiscountTextBox.SelectionStart > ProductDiscountTextBox.Text.IndexOf(".") Then
                    If ProductDiscountTextBox.Text.Length - ProductDiscountTextBox.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same keystroke rules as the discount box: digits, control keys, one point, and no
    ''' more than two decimals when typing after the point.
    ''' </summary>
    Private Sub CessRateKeyPress(sender As Object, e As KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If (CessComboBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If

        If CessComboBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") Then
                    If CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' On leaving, a positive value that starts with a point gets a leading zero, so ".5" becomes
    ''' "0.5". Zero, negative or empty text is left as it is.
    ''' </summary>
    Private Sub CessRateLeave(sender As Object, e As EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) <= 0 Then
        Else
            If Trim(CessComboBox.Text).StartsWith(".") Then
                CessComboBox.Text = "0" & Trim(CessComboBox.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same leading-zero rule as the cess box, applied to the discount box.
    ''' </summary>
    Private Sub DiscountLeave(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.Leave
        If Val(ProductDiscountTextBox.Text) <= 0 Then
        Else
            If Trim(ProductDiscountTextBox.Text).StartsWith(".") Then
                ProductDiscountTextBox.Text = "0" & Trim(ProductDiscountTextBox.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recalculates only while the discount box has focus, so programmatic changes such as
    ''' ClearProductFields do not touch the total.
    ''' </summary>
    Private Sub DiscountChanged(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.TextChanged
        If ProductDiscountTextBox.Focused Then
            Dim Price As Decimal = 0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(Price, 2))
            Else
                Price = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                Dim disAmt As Decimal = 0
                If Val(ProductDiscountTextBox.Text) > 0 Then
                    disAmt = Price * Val(ProductDiscountTextBox.Text) / 100
                End If

                Price = Price - disAmt

                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(Price, 2))
            End If

            ' A discount over 100 is capped at 100 and the caret moved to the end. Because the box
            ' still has focus, that assignment runs this handler again and recomputes the total at
            ' 100%. For example, typing 150 ends with discount 100 and a total of 0.
            If Val(ProductDiscountTextBox.Text) > 100 Then
                ProductDiscountTextBox.Text = "100"
                ProductDiscountTextBox.Select(ProductDiscountTextBox.Text.Length, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cess above 999 is reset to "0", not capped, and the caret is placed at the end.
    ''' </summary>
    Private Sub CessRateChanged(sender As Object, e As EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    Private Sub FocusProductSearch(sender As Object, e As EventArgs) Handles BarcodeLabel.Click
        CodeTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Fills _cartTable with all active items and builds _lookupMap, which pairs each product name
    ''' with its lowercase form for case-insensitive search. _hasProducts is only ever set to True
    ''' here, never cleared.
    ''' </summary>
    Private Sub LoadProductNames()
        _cartTable = BillingData.LoadLookupTable("allactiveitems")
        If (_cartTable.Rows.Count > 0) Then
            _hasProducts = True
        End If

        For Each row As DataRow In _cartTable.Rows
            _lookupMap.Add(row("ProductName").ToString, row("ProductName").ToString.ToLower)
        Next
    End Sub

    ''' <summary>
    ''' Lists every product whose lowercase name contains the trimmed, lowercased text. The list is
    ''' 20 pixels per item below ten matches and 145 otherwise, so three matches give a height of
    ''' 60. Empty or blank text hides the list. With no products loaded, the list is cleared but its
    ''' visibility is left unchanged.
    ''' </summary>
    Private Sub ProductNameTextChanged(sender As Object, e As EventArgs) Handles ItemTextBox.TextChanged
        If CInt(Trim(ItemTextBox.Text).Count()) > 0 Then
            ItemsListBox.Items.Clear()
            If _hasProducts Then
                Dim Val = Trim(ItemTextBox.Text).ToLower
                ItemsListBox.BeginUpdate()
                For Each item In _lookupMap
                    If item.Value.Contains(Val) Then
                        ItemsListBox.Items.Add(item.Key)
                    End If
                Next
                ItemsListBox.EndUpdate()
                If ItemsListBox.Items.Count > 0 Then
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.Visible = True
                    ' _ignoreNextLeave is set every time the list is shown with matches.
                    _ignoreNextLeave = True
                Else
                    ItemsListBox.Visible = False
                End If
            End If
        Else
            HideSuggestions()
        End If

    End Sub

    ''' <summary>
    ''' Clears the items as well as hiding the list, so stale suggestions cannot reappear the next
    ''' time it is shown.
    ''' </summary>
    Private Sub HideSuggestions()
        ItemsListBox.Visible = False
        ItemsListBox.Items.Clear()
    End Sub

End Class
