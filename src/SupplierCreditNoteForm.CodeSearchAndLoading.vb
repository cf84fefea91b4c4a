' Fills the item-entry controls of a supplier credit note from product data and loads saved notes
' back into the form. Pressing Enter in the search box starts one of two lookups. In code mode,
' LoadByProductCode matches ProductMaster by code. In tagging mode, SearchProduct goes through
' StockSerials serial numbers and then BarcodeAutoSaved barcodes. Each lookup opens the shared
' Connection, copies one product's name, unit, tax, price and cess into the controls, computes a
' line total and closes Connection again, so Connection must be closed when they start. Key-press,
' leave and text-changed handlers keep discount and cess input numeric, while
' ShowProductSuggestions filters the ProductNameIndex built by LoadProductNames into ItemsListBox.
Imports System.Data.SqlServerCe

Partial Public Class SupplierCreditNoteForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the selected position to the NoteType text. Any other index, such as -1 when nothing is
    ''' selected, leaves NoteType unchanged, but UpdateGstColumns still runs on every change.
    ''' </summary>
    Private Sub OnNoteTypeChanged(sender As Object, e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        Select Case TypeComboBox.SelectedIndex
            Case 0
                NoteType = "Non GST"
            Case 1
                NoteType = "GST"
            Case 2
                NoteType = "Bill of Supply"
        End Select
        UpdateGstColumns()

    End Sub
    ''' <summary>
    ''' Only Enter starts a lookup. Code mode passes the trimmed text to LoadByProductCode, while
    ''' SearchProduct reads CodeTextBox itself. The two radio checks are separate Ifs, so each
    ''' checked mode runs its own lookup.
    ''' </summary>
    Private Sub OnSearchKeyDown(sender As Object, e As KeyEventArgs) Handles CodeTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CodeRadioButton.Checked = True Then
                LoadByProductCode(Trim(CodeTextBox.Text))
            End If
            If TaggingRadioButton.Checked = True Then
                SearchProduct()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The document type and CreditNoteRef are handed over through DashboardForm properties rather
    ''' than arguments, so they must be set before ReminderForm is shown modally.
    ''' </summary>
    Private Sub ReminderButton_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        My.Forms.DashboardForm.DocumentType = "SUPP CREDIT NOTE"
        My.Forms.DashboardForm.DocumentNumber = CreditNoteRef
        Dim reminder As ReminderForm = New ReminderForm
        reminder.ShowDialog()
    End Sub
    ''' <summary>
    ''' Empties the entry controls before each lookup. Fields whose database column is null are then
    ''' left blank instead of keeping the previous product's values.
    ''' </summary>
    Private Sub ClearFields()
        ItemTextBox.Text = ""
        ItemTaxComboBox.Text = ""
        QuantityTextBox.Text = ""
        PurchasePriceTextBox.Text = ""
        TotalPriceTextBox.Text = ""
        UomComboBox.Text = ""
        CessComboBox.Text = ""
        ProductDiscTextBox.Text = ""
    End Sub
    ''' <summary>
    ''' Loads a product by exact ProductCode, but only if it is active (Status = 1) and not deleted.
    ''' An empty code does nothing. Only the first matching row is used.
    ''' </summary>
    Friend Sub LoadByProductCode(ByVal code As String)
        If code <> "" Then
            ClearFields()
            Connection.Open()
            Dim query As String = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where ProductCode = @ProductCode and Deleted = 0 and Status = 1"
            Dim cmd As SqlCeCommand = New SqlCeCommand(query, Connection)
            cmd.Parameters.AddWithValue("ProductCode", code)
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                code = CStr(reader("Id"))
                If reader("ProductName") IsNot DBNull.Value Then
                    ' ShowProductSuggestions is detached while the name is set, so this
                    ' programmatic change does not open the suggestion list. It is reattached
                    ' right after.
                    RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                    ItemTextBox.Text = reader("ProductName").ToString()
                    AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                End If
                If reader("UoM") IsNot DBNull.Value Then
                    UomComboBox.Text = reader("UoM").ToString()
                Else
                    UomComboBox.Text = ""
                End If
                ' The IGST rate is copied only for GST notes, so other note types keep the tax box
                ' empty from ClearFields. TypeComboBox must have a selected item, because ToString
                ' is called on it.
                If reader("IGSTRate") IsNot DBNull.Value AndAlso TypeComboBox.SelectedItem.ToString() = "GST" Then
                    ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(reader("IGSTRate")))
                End If
                If reader("PurchasePrice") IsNot DBNull.Value Then
                    PurchasePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("PurchasePrice")))
                End If
                ' ClearFields has just emptied the quantity, so on this path it always becomes
                ' "1".
                If Trim(QuantityTextBox.Text) = "" Then
                    QuantityTextBox.Text = "1"
                End If
                ' Total is quantity × price, minus the discount percentage. ClearFields also
                ' emptied the discount box, so Val gives 0 and the total equals the price, for
                ' example 1 × 150.00 = 150.00.
                Dim lAmount As Decimal = 0
                If Val(QuantityTextBox.Text) <= 0 Then
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(lAmount)
                Else
                    lAmount = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)
                    Dim DiscountedAmount As Decimal = 0
                    If Val(ProductDiscTextBox.Text) > 0 Then
                        DiscountedAmount = (lAmount * Val(ProductDiscTextBox.Text)) / 100
                    End If
                    lAmount = lAmount - DiscountedAmount
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lAmount, 2))
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(lAmount)
                End If
                ' Cess is filled only when DashboardForm enables GST cess, the note is GST and the
                ' product has a rate. Val turns the rate into a plain number string, for example
                ' 12.50 becomes "12.5".
                If My.Forms.DashboardForm.GstCessEnabled AndAlso TypeComboBox.SelectedItem.ToString() = "GST" AndAlso reader("CessRate") IsNot DBNull.Value Then
                    CessComboBox.Text = CStr(Val(reader("CessRate")))
                End If
                ' Focus moves to quantity for adjustment, and the code box is cleared so it is
                ' ready for the next code.
                QuantityTextBox.Focus()
                CodeTextBox.Text = ""
            Else
                CodeTextBox.Text = ""
                CodeTextBox.Focus()
            End If
            reader.Close()
            Connection.Close()
        End If
    End Sub
    ''' <summary>
    ''' Follows the same fill steps as LoadByProductCode, but matches on product Id and filters only
    ''' on Status = 1, so deleted products are not excluded.
    ''' </summary>
    Friend Sub LoadById(ByVal id As String)
        If id <> "" Then
            ClearFields()
            Connection.Open()
            Dim query As String = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
            Dim cmd As SqlCeCommand = New SqlCeCommand(query, Connection)
            cmd.Parameters.AddWithValue("Id", id)
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                If reader("ProductName") IsNot DBNull.Value Then
                    RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                    ItemTextBox.Text = reader("ProductName").ToString()
                    AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                End If
                If reader("UoM") IsNot DBNull.Value Then
                    UomComboBox.Text = reader("UoM").ToString()
                Else
                    UomComboBox.Text = ""
                End If
                If reader("IGSTRate") IsNot DBNull.Value AndAlso TypeComboBox.SelectedItem.ToString() = "GST" Then
                    ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(reader("IGSTRate")))
                End If
                If reader("PurchasePrice") IsNot DBNull.Value Then
                    PurchasePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("PurchasePrice")))
                End If
                If Trim(QuantityTextBox.Text) = "" Then
                    QuantityTextBox.Text = "1"
                End If
                Dim lAmount As Decimal = 0
                If Val(QuantityTextBox.Text) <= 0 Then
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(lAmount)
                Else
                    lAmount = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)
                    Dim DiscountedAmount As Decimal = 0
                    If Val(ProductDiscTextBox.Text) > 0 Then
                        DiscountedAmount = (lAmount * Val(ProductDiscTextBox.Text)) / 100
                    End If
                    lAmount = lAmount - DiscountedAmount
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lAmount, 2))
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(lAmount)
                End If
                If My.Forms.DashboardForm.GstCessEnabled AndAlso TypeComboBox.SelectedItem.ToString() = "GST" AndAlso reader("CessRate") IsNot DBNull.Value Then
                    CessComboBox.Text = CStr(Val(reader("CessRate")))
                End If
                QuantityTextBox.Focus()
                CodeTextBox.Text = ""
            Else
                CodeTextBox.Text = ""
                CodeTextBox.Focus()
            End If
            reader.Close()
            Connection.Close()
        End If
    End Sub
    ''' <summary>
    ''' Tagging search in up to three steps on the shared connection. First it counts serial numbers
    ''' that start with the typed text, and two or more matches hand the search over to
    ''' MatchingItemsForm. Otherwise the first serial match's product is loaded. An exact barcode
    ''' lookup then runs, and a hit overwrites the fields.
    ''' </summary>
    Private Sub SearchProduct()
        If Trim(CodeTextBox.Text) <> "" Then
            ClearFields()
            Connection.Open()
            Dim query As String = "Select Count(ProductId) as Expr1 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            Dim countCmd As SqlCeCommand = New SqlCeCommand(query, Connection)
            ' The trailing % makes this a prefix match: "AB12" matches both "AB123" and "AB12X".
            countCmd.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
            Dim reader As SqlCeDataReader = countCmd.ExecuteReader()
            If reader.Read() Then
                ' A count of 0 or 1 falls through to the serial query; only two or more matches
                ' open the picker. PendingSearchWord and SerialPickerRequested are set before
                ' MatchingItemsForm is shown with this form as owner.
                If reader("Expr1") IsNot DBNull.Value AndAlso CInt(reader("Expr1").ToString()) > 1 Then
                    PendingSearchWord = Trim(CodeTextBox.Text)
                    SerialPickerRequested = True
                    My.Forms.MatchingItemsForm.Show(Me)
                    reader.Close()
                    Connection.Close()
                    Exit Sub
                End If
            Else
                reader.Close()
                Connection.Close()
                Exit Sub
            End If
            ' The count reader must be closed before another command runs a reader on the same
            ' connection.
            reader.Close()
            query = "Select SerialNo, ProductId from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            Dim serialCmd As SqlCeCommand = New SqlCeCommand(query, Connection)
            serialCmd.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
            reader = serialCmd.ExecuteReader()
            If reader.Read() Then
                If reader("ProductId") IsNot DBNull.Value Then
                    Dim productId As String = reader("ProductId").ToString()
                    query = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
                    ' The serial reader is closed before the product query reuses both the
                    ' connection and the reader variable.
                    reader.Close()
                    Dim productCmd As SqlCeCommand = New SqlCeCommand(query, Connection)
                    productCmd.Parameters.AddWithValue("@Id", productId)
                    reader = productCmd.ExecuteReader()
                    If reader.Read() Then
                        If reader("ProductName") IsNot DBNull.Value Then
                            RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                            ItemTextBox.Text = reader("ProductName").ToString()
                            AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                        End If
                        If reader("UoM") IsNot DBNull.Value Then
                            UomComboBox.Text = reader("UoM").ToString()
                        Else
                            UomComboBox.Text = ""
                        End If
                        If reader("IGSTRate") IsNot DBNull.Value AndAlso TypeComboBox.SelectedItem.ToString() = "GST" Then
                            ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(reader("IGSTRate")))
                        End If
                        If reader("PurchasePrice") IsNot DBNull.Value Then
                            PurchasePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("PurchasePrice")))
                        End If
                        ' Unlike the code lookups, quantity is forced to 1 and no discount is
                        ' applied, so the total equals the price, for example 1 × 499.00 = 499.00.
                        QuantityTextBox.Text = "1"
                        Dim lAmount As Decimal = 0
                        If Val(QuantityTextBox.Text) <= 0 Then
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(lAmount)
                        Else
                            lAmount = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(lAmount)
                        End If
                        If My.Forms.DashboardForm.GstCessEnabled AndAlso TypeComboBox.SelectedItem.ToString() = "GST" AndAlso reader("CessRate") IsNot DBNull.Value Then
                            CessComboBox.Text = CStr(Val(reader("CessRate")))
                        End If
                        QuantityTextBox.Focus()
                    End If
                End If
            End If
            ' The barcode lookup runs whether or not the serial step found a product, so a barcode
            ' hit replaces any values filled from a serial.
            reader.Close()
            ' TOP 1 with ORDER BY ID DESC takes the most recently saved row when several rows
            ' share the same BarcodeId.
            query = "Select TOP 1 ProductId from BarcodeAutoSaved where BarcodeId = @SearchWord ORDER BY ID DESC"
            Dim barcodeCmd As SqlCeCommand = New SqlCeCommand(query, Connection)
            barcodeCmd.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text))
            reader = barcodeCmd.ExecuteReader()
            If reader.Read() Then
                If reader("ProductId") IsNot DBNull.Value Then
                    Dim productId As String = reader("ProductId").ToString()
                    query = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"
                    reader.Close()
                    Dim productCmd As SqlCeCommand = New SqlCeCommand(query, Connection)
                    productCmd.Parameters.AddWithValue("@Id", productId)
                    reader = productCmd.ExecuteReader()
                    If reader.Read() Then
                        If reader("ProductName") IsNot DBNull.Value Then
                            RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                            ItemTextBox.Text = reader("ProductName").ToString()
                            AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                        End If
                        If reader("UoM") IsNot DBNull.Value Then
                            UomComboBox.Text = reader("UoM").ToString()
                        Else
                            UomComboBox.Text = ""
                        End If
                        If reader("IGSTRate") IsNot DBNull.Value AndAlso TypeComboBox.SelectedItem.ToString() = "GST" Then
                            ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(reader("IGSTRate")))
                        End If
                        If reader("PurchasePrice") IsNot DBNull.Value Then
                            PurchasePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("PurchasePrice")))
                        End If
                        QuantityTextBox.Text = "1"
                        Dim lAmount As Decimal = 0
                        If Val(QuantityTextBox.Text) <= 0 Then
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(lAmount)
                        Else
                            lAmount = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(lAmount)
                        End If
                        If My.Forms.DashboardForm.GstCessEnabled AndAlso TypeComboBox.SelectedItem.ToString() = "GST" AndAlso reader("CessRate") IsNot DBNull.Value Then
                            CessComboBox.Text = CStr(Val(reader("CessRate")))
                        End If
                        QuantityTextBox.Focus()
                    End If
                End If
            Else
                ' No barcode row: the method ends here, and any fields filled by the serial step
                ' stay as they are.
                reader.Close()
                Connection.Close()
                Exit Sub
            End If
            reader.Close()
            Connection.Close()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds a saved note. The header comes from SuppCrDrNotes, the particulars are appended to
    ''' _itemsTable, the supplier is set without firing its handlers, and the supplier's tax state
    ''' is compared with the note's state. An empty id shows an error and closes the form.
    ''' </summary>
    Private Sub LoadCreditNote(ByVal noteId As String)
        If noteId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Close()
            Exit Sub
        End If
        Connection.Open()
        Dim query As String
        Dim reader As SqlCeDataReader
        Dim noteTypeName As String = String.Empty
        Dim supplierName As String = String.Empty
        query = "Select * from SuppCrDrNotes where Id = @Id"
        Dim noteCmd As SqlCeCommand = New SqlCeCommand(query, Connection)
        noteCmd.Parameters.AddWithValue("Id", noteId)
        reader = noteCmd.ExecuteReader()
        If reader.Read() Then
            ' TCS is restored only when Defaults.ShowTax is on. FindStringExact returns -1 for an
            ' unknown value, which clears the selection.
            If reader("TCS") IsNot DBNull.Value AndAlso Defaults.ShowTax Then
                TcsComboBox.SelectedIndex = TcsComboBox.FindStringExact(CStr(reader("TCS")))
            End If
            If reader("NoteType") IsNot DBNull.Value Then
                ' Setting SelectedIndex raises OnNoteTypeChanged, which updates NoteType and the
                ' GST columns. The combo is then disabled, so a loaded note keeps its type.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(CStr(reader("NoteType")))
                TypeComboBox.Enabled = False
                noteTypeName = reader("NoteType").ToString()
            End If
            If reader("NoteNo") IsNot DBNull.Value Then
                NoteNo = reader("NoteNo").ToString()
            End If
            If reader("TranDate") IsNot DBNull.Value Then
                DatePicker.Value = CDate(reader("TranDate"))
            End If
            If reader("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = reader("MobileNo").ToString()
            End If
            If reader("PurchaseBillNo") IsNot DBNull.Value Then
                BillNoTextBox.Text = reader("PurchaseBillNo").ToString()
            End If
            If reader("Address") IsNot DBNull.Value Then
                SupplierAddress = reader("Address").ToString()
            Else
                SupplierAddress = String.Empty
            End If
            If reader("GSTIN") IsNot DBNull.Value Then
                SupplierGstin = reader("GSTIN").ToString()
            Else
                SupplierGstin = String.Empty
            End If
            If reader("SupplierName") IsNot DBNull.Value Then
                supplierName = reader("SupplierName").ToString()
            End If
            If reader("State") IsNot DBNull.Value Then
                StateComboBox.Text = reader("State").ToString()
            End If
            If reader("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = reader("Remarks").ToString()
            End If
            If reader("DocTaxMethod") IsNot DBNull.Value Then
                DocTaxMethod = CInt(reader("DocTaxMethod"))
            End If
            If reader("ShippingCessRate") IsNot DBNull.Value Then
                ShippingCessRate = reader("ShippingCessRate").ToString()
            End If
            ' When no shipping cess value was read, ShippingCessRate falls back to
            ' Defaults.DefaultDiscount.
            If ShippingCessRate = String.Empty OrElse ShippingCessRate = "" Then
                ShippingCessRate = Defaults.DefaultDiscount
            End If
            ' The window title combines the supplier name, the note number and the note type read
            ' above. A value whose column was null shows as empty.
            Text = supplierName & " (Credit Note No.: " & NoteNo & ", Type : " & noteTypeName & ") - Supplier Credit Note Details"
        End If
        reader.Close()
        ' Only non-deleted particulars are read. Ordering by Id keeps grid rows in the order they
        ' were saved.
        query = "SELECT * from SuppCrDrNoteParticulars where NoteTranId = @Id And Deleted = 0 Order By Id ASC"
        Dim particulars As DataTable = New DataTable()
        ' The fill uses its own connection, opened and disposed inside the Using blocks. The
        ' shared Connection stays open for the state query further down.
        Using con As SqlCeConnection = New SqlCeConnection(ConnectionString)
            Using cmd As SqlCeCommand = New SqlCeCommand(query, con)
                cmd.Parameters.AddWithValue("@Id", noteId)
                Using adapter As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
                    adapter.Fill(particulars)
                End Using
            End Using
        End Using
        ' Serial numbers restart at 1 and follow the Id order of the particulars.
        Dim serial As Integer = 1
        Dim itemName As String = String.Empty
        Dim itemId As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim purchasePrice As String = String.Empty
        Dim amount As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim discount As String = String.Empty
        Dim description As String = String.Empty
        Dim displayName As String = String.Empty
        For Each row As DataRow In particulars.Rows
            ' Each value is reset and then reassigned from the row, so nothing carries over from
            ' the previous particular.
            itemName = String.Empty
            unit = String.Empty
            qty = String.Empty
            purchasePrice = String.Empty
            amount = String.Empty
            cgstRate = String.Empty
            sgstRate = String.Empty
            igstRate = String.Empty
            igstRate = String.Empty
            discount = String.Empty
            cessRate = String.Empty
            description = String.Empty
            displayName = String.Empty
            itemName = row("ItemName").ToString()
            itemId = row("ItemId").ToString()
            unit = row("Unit").ToString()
            qty = row("Qty").ToString()
            purchasePrice = row("PurchasePrice").ToString()
            amount = row("Amount").ToString()
            cgstRate = row("CgstRate").ToString()
            sgstRate = row("SgstRate").ToString()
            igstRate = row("IgstRate").ToString()
            discount = row("Discount").ToString()
            cessRate = row("CessRate").ToString()
            description = row("Description").ToString()
            ' With no description, only the name is shown. With Defaults.ShowBarcode on, the name
            ' and description go on two lines. Otherwise AppUtilities.IsPrintDescEnabled for the
            ' item decides whether the description is added.
            If description = "" Then
                displayName = itemName
            ElseIf Defaults.ShowBarcode Then
                displayName = itemName & Environment.NewLine & description
            ElseIf Not AppUtilities.IsPrintDescEnabled(itemId) Then
                displayName = itemName
            Else
                displayName = itemName & Environment.NewLine & description
            End If
            ' Values must follow _itemsTable's column order. ItemId and PurchasePrice need numeric
            ' contents, because CInt and CDec cannot convert an empty string from a null column.
            _itemsTable.Rows.Add(serial, CInt(itemId), itemName, unit, qty, CDec(purchasePrice), amount, cgstRate, sgstRate, igstRate, cessRate, discount, description, displayName)
            serial += 1
        Next
        ' Both supplier handlers are detached while the saved name is set, so their selection and
        ' leave logic does not run. They are reattached right after.
        RemoveHandler VendorComboBox.SelectedIndexChanged, AddressOf SupplierSelectedIndexChanged
        RemoveHandler VendorComboBox.Leave, AddressOf SupplierLeave
        VendorComboBox.Text = supplierName
        AddHandler VendorComboBox.SelectedIndexChanged, AddressOf SupplierSelectedIndexChanged
        AddHandler VendorComboBox.Leave, AddressOf SupplierLeave
        ' The lookup uses the supplier name just placed in VendorComboBox. If no SupplierRegister
        ' row matches, SupplierTaxState and IsSameState keep their earlier values.
        query = "Select TaxState from SupplierRegister where CompanyName = @CompanyName"
        Dim stateCmd As SqlCeCommand = New SqlCeCommand(query, Connection)
        stateCmd.Parameters.AddWithValue("@CompanyName", VendorComboBox.Text)
        reader = stateCmd.ExecuteReader()
        If reader.Read() Then
            If reader("TaxState") IsNot DBNull.Value Then
                SupplierTaxState = reader("TaxState").ToString()
                ' IsSameState is True only when the supplier's TaxState exactly equals the trimmed
                ' StateComboBox text, including case.
                If reader("TaxState").ToString() = Trim(StateComboBox.Text) Then
                    IsSameState = True
                Else
                    IsSameState = False
                End If
            Else
                ' This warning appears only when the supplier row exists but its TaxState is null.
                MessageBox.Show("Unable To Create GST Credit Note!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        reader.Close()
        Connection.Close()
        ' The grid is bound after every row has been added. ClearSelection removes the default
        ' first-row highlight, and UpdateGstColumns applies the loaded note type.
        ItemsGridView.DataSource = _itemsTable
        ItemsGridView.ClearSelection()
        UpdateGstColumns()
    End Sub
    ''' <summary>
    ''' Accepts digits and control keys such as Backspace; any other typed character is discarded.
    ''' </summary>
    Private Sub MobileTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MobileTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Discount input allows digits, one decimal point and at most two digits after the point.
    ''' </summary>
    Private Sub OnDiscountKeyPress(sender As Object, e As KeyPressEventArgs) Handles ProductDiscTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        ' A second decimal point is rejected.
        If ProductDiscTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Example: with "12.34" and the caret after the point, IndexOf gives 2 and the length is
        ' 5. The difference is 3, so a further digit is rejected. Digits typed before the point
        ' are still allowed.
        If ProductDiscTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ProductDiscTextBox.SelectionStart > ProductDiscTextBox.Text.IndexOf(".") AndAlso ProductDiscTextBox.Text.Length - ProductDiscTextBox.Text.IndexOf(".") = 3 Then
            ' set kpress handler to ignore the key press
            e.Handled = True
            Return
        End If
    End Sub
    ''' <summary>
    ''' Applies the same rules as the discount box: digits, one point and at most two decimals.
    ''' </summary>
    Private Sub OnCessKeyPress(sender As Object, e As KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If CessComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If CessComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") AndAlso CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3 Then
            ' set kpress handler to ignore the key press
            e.Handled = True
            Return
        End If
    End Sub
    ''' <summary>
    ''' Adds a leading zero to a positive value such as ".5", which becomes "0.5". Text like "." or
    ''' ".0" is not positive, so it is left as is.
    ''' </summary>
    Private Sub OnCessLeave(sender As Object, e As EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) > 0 Then
            If Trim(CessComboBox.Text).StartsWith(".") = True Then
                CessComboBox.Text = "0" & Trim(CessComboBox.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds a leading zero to a positive discount such as ".75", which becomes "0.75".
    ''' </summary>
    Private Sub OnDiscountLeave(sender As Object, e As EventArgs) Handles ProductDiscTextBox.Leave
        If Val(ProductDiscTextBox.Text) > 0 Then
            If Trim(ProductDiscTextBox.Text).StartsWith(".") = True Then
                ProductDiscTextBox.Text = "0" & Trim(ProductDiscTextBox.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recomputes only while the user is typing in the discount box, so programmatic changes such
    ''' as ClearFields do not change the total. Example: quantity 3, price 200, discount 15 gives
    ''' 600 − 90 = 510.00.
    ''' </summary>
    Private Sub RecalculateTotal(sender As Object, e As EventArgs) Handles ProductDiscTextBox.TextChanged
        If ProductDiscTextBox.Focused Then
            Dim lAmount As Decimal = 0
            If Val(QuantityTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lAmount, 2))
            Else
                lAmount = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)
                Dim DiscountedAmount As Decimal = 0
                If Val(ProductDiscTextBox.Text) > 0 Then
                    DiscountedAmount = (lAmount * Val(ProductDiscTextBox.Text)) / 100
                End If
                lAmount = lAmount - DiscountedAmount
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lAmount, 2))
            End If

            ' Setting the text to "100" raises this handler again while the box still has focus.
            ' That second pass recomputes with 100 % and shows 0.00, replacing the negative total
            ' from the over-range value. The caret then moves to the end.
            If Val(ProductDiscTextBox.Text) > 100 Then
                ProductDiscTextBox.Text = "100"
                ProductDiscTextBox.Select(ProductDiscTextBox.Text.Length, 0)
            End If
        End If

    End Sub
    Private Sub OnCessChanged(sender As Object, e As EventArgs) Handles CessComboBox.TextChanged
        ' Any cess above 999 is reset to "0", and the caret moves to the end.
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub
    ''' <summary>
    ''' Clicking the label moves focus to the search box.
    ''' </summary>
    Private Sub FocusSearchBox(sender As Object, e As EventArgs) Handles BarcodeLabel.Click
        CodeTextBox.Focus()
    End Sub

    Private Sub LoadProductNames()
        ' HasProducts becomes True once any active item exists. It is never set back to False
        ' here.
        ActiveItems = BillingData.LoadLookupTable("allactiveitems")

        If ActiveItems.Rows.Count > 0 Then

            HasProducts = True
        End If

        For Each dr As DataRow In ActiveItems.Rows
            ' Each entry maps the display name to its lowercase form, so ShowProductSuggestions
            ' can match without regard to case.
            ProductNameIndex.Add(dr("ProductName").ToString(), dr("ProductName").ToString().ToLower())
        Next
    End Sub
#Region "Auto Fill Control Events"
    ''' <summary>
    ''' Lists every product whose lowercase name contains the trimmed lowercase text, for example
    ''' "rice" matches "Basmati Rice". BeginUpdate and EndUpdate stop the list from redrawing after
    ''' each added item.
    ''' </summary>
    Private Sub ShowProductSuggestions(sender As Object, e As EventArgs) Handles ItemTextBox.TextChanged
        If Trim(ItemTextBox.Text).Count > 0 Then
            ItemsListBox.Items.Clear()
            If HasProducts = True Then
                Dim search = Trim(ItemTextBox.Text).ToLower()

                ItemsListBox.BeginUpdate()

                For Each kvp As KeyValuePair(Of String, String) In ProductNameIndex
                    If kvp.Value.Contains(search) = True Then
                        ItemsListBox.Items.Add(kvp.Key)
                    End If
                Next

                ItemsListBox.EndUpdate()

                If ItemsListBox.Items.Count > 0 Then
                    ' The list is 20 pixels per item below ten items, for example 4 items gives
                    ' 80. At ten or more it is capped at 145.
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.Visible = True
                    ' SuggestionsShown is set here when the list is shown, but this method never
                    ' clears it.
                    SuggestionsShown = True
                Else
                    ItemsListBox.Visible = False
                End If
            End If
        Else
            ' Blank or whitespace-only text hides and empties the list.
            HideSuggestions()
        End If
    End Sub
    ''' <summary>
    ''' Hides the list and removes its items, so stale entries cannot reappear when it is shown
    ''' again.
    ''' </summary>
    Private Sub HideSuggestions()
        ItemsListBox.Visible = False
        ItemsListBox.Items.Clear()
    End Sub
#End Region
End Class
