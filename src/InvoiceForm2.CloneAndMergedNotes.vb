' Fills the invoice form's item grid and header from three sources: an item name the user types, a
' saved sale invoice, and one or more delivery notes. A typed name is checked against the product
' list. Depending on dashboard settings, a batch or serial picker dialog may then supply the price
' and serial before ShowProductInfo fills the entry fields. Saved invoices and delivery notes are
' read from a SQL Server Compact database, and each detail row becomes a positional row of
' ItemsTable with a built display text and a net price. The shared _sqlConnection is opened only
' around the calls that use it, while detail rows come through a separate connection built from
' _connectionString. Both loaders end by binding the grid, generating the invoice number for the
' current GstMode and reapplying the tax layout.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a product name entered in ItemTextBox: it normalises the name, loads the product,
    ''' then may ask the user to pick a batch or serial, which sets the sale price, serial and
    ''' product details.
    ''' </summary>
    Private Sub ProcessEnteredCode()
        ' A read-only form ignores entry entirely, so nothing on the line changes.
        If IsReadOnly = True Then
            Exit Sub
        End If
        If ItemTextBox.Text = "" Then
            Exit Sub
        End If
        ' The name is trimmed and title-cased before the lookup, so "  blue pen" is stored back as
        ' "Blue Pen" and looked up in that form.
        ItemTextBox.Text = AppUtilities.ToTitleCase(Trim(ItemTextBox.Text))
        ' Clears any serial from the previous item so it does not carry over when no picker runs
        ' or the picker is cancelled.
        SerialNoTextBox.Text = ""
        If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then
            LoadProductByName(Trim(ItemTextBox.Text))
            ' The three branches are checked in order and at most one runs: the batch picker when
            ' the unit column is shown, otherwise the plain serial picker when IMEI tracking is
            ' off, otherwise the IMEI-aware picker. Each one also needs ShowAvailableSerials.
            If Defaults.ShowUnitColumn And My.Forms.DashboardForm.ShowAvailableSerials Then
                Dim Form As New BatchSelectionForm
                Form.ProductName = Trim(ItemTextBox.Text)
                Form.PriceLevel = _priceCategory.ToString
                Form.GstType = GstMode
                Form.Opacity = 0
                Dim result As DialogResult = Form.ShowDialog
                ' OK takes the chosen batch's sale price, serial, MRP and minimum sale price.
                ' Cancel only clears the expiry state, and any other result leaves everything as
                ' LoadProductByName set it.
                If result = Windows.Forms.DialogResult.OK Then
                    _expiryDate = String.Empty
                    ExpiryDateLabel.Visible = False
                    SalePriceTextBox.Text = Form.SelectedSalePrice
                    SerialNoTextBox.Text = Form.SelectedSerialNo
                    ' The shared connection is opened just for ShowProductInfo and closed right
                    ' after it, so it is open only while that call runs.
                    _sqlConnection.Open()
                    ShowProductInfo(Form.ProductId, "PRODUCT MASTER", String.Empty, Form.SelectedMrp, Form.SelectedMinSalePrice, "", "1")
                    _sqlConnection.Close()
                ElseIf result = Windows.Forms.DialogResult.Cancel Then
                    _expiryDate = String.Empty
                    ExpiryDateLabel.Visible = False
                End If
            ElseIf Defaults.SerialLabel = "Serial No" And My.Forms.DashboardForm.ImeiTrackingEnabled = False And My.Forms.DashboardForm.ShowAvailableSerials Then
                ' The serial picker opens only for products marked as serial tracked. Their id is
                ' looked up from the trimmed name.
                If BillingData.IsSerialTracked(BillingData.GetProductIdByName(Trim(ItemTextBox.Text))) Then
                    Dim Form As New AvailableSerialNumbersForm2
                    Form._productName = Trim(ItemTextBox.Text)
                    Form._priceTier = _priceCategory.ToString
                    Form._taxType = GstMode
                    Form.Opacity = 0
                    If Form.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        SalePriceTextBox.Text = Form._salePrice
                        SerialNoTextBox.Text = Form._selectedBatchNo
                        _sqlConnection.Open()
                        ShowProductInfo(Form._productId, "PRODUCT MASTER", String.Empty, Form._mrp, Form._minSalePrice, "", "1")
                        _sqlConnection.Close()
                    End If
                End If
            ElseIf Defaults.SerialLabel = "Serial No" And My.Forms.DashboardForm.ImeiTrackingEnabled = True And My.Forms.DashboardForm.ShowAvailableSerials Then
                If BillingData.IsSerialTracked(BillingData.GetProductIdByName(Trim(ItemTextBox.Text))) Then
                    Dim Form As New AvailableSerialNumbersForm
                    Form._productCode = Trim(ItemTextBox.Text)
                    Form._priceLevel = _priceCategory.ToString
                    Form._gstType = GstMode
                    Form.Opacity = 0
                    If Form.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        SalePriceTextBox.Text = Form._salePrice
                        SerialNoTextBox.Text = Form._selectedSerialNo
                        ' With an empty description, the IMEI lines replace it. With existing
                        ' text, each non-empty IMEI is appended on a new line. For example, an
                        ' empty box with IMEI1 "A" and IMEI2 "B" ends as "IMEI : A", newline,
                        ' "IMEI : B".
                        If ProductDescriptionTextBox.Text = "" Then
                            If Not Form._selectedImei1 = String.Empty Then
                                ProductDescriptionTextBox.Text = "IMEI : " & Form._selectedImei1
                            End If
                            If Not Form._selectedImei2 = String.Empty Then
                                If Not Form._selectedImei1 = String.Empty Then
                                    ProductDescriptionTextBox.Text &= Environment.NewLine & "IMEI : " & Form._selectedImei2
                                Else
                                    ProductDescriptionTextBox.Text = "IMEI : " & Form._selectedImei2
                                End If
                            End If
                        Else
                            If Not Form._selectedImei1 = String.Empty Then
                                ProductDescriptionTextBox.Text &= Environment.NewLine & "IMEI : " & Form._selectedImei1
                            End If
                            If Not Form._selectedImei2 = String.Empty Then
                                ProductDescriptionTextBox.Text &= Environment.NewLine & "IMEI : " & Form._selectedImei2
                            End If
                        End If
                        _sqlConnection.Open()
                        ShowProductInfo(Form._productId, "PRODUCT MASTER", String.Empty, Form._mrp, Form._minSalePrice, "", "1")
                        _sqlConnection.Close()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub ItemAddButton_Click(sender As Object, e As EventArgs) Handles ItemAddButton.Click
        ' Focus goes back to the item box first, so after the entry dialog closes the user is on
        ' the item field.
        ItemTextBox.Focus()
        OpenProductEntry()
    End Sub

    Private Sub OpenProductEntry()
        ' DashboardForm's DocumentType and DocumentNumber act as shared state with
        ' ProductEntryForm. "Product" is set before the dialog, and "Product Added" with the new
        ' name in DocumentNumber is expected back after it.
        My.Forms.DashboardForm.DocumentType = "Product"
        My.Forms.DashboardForm.DocumentNumber = ""
        Dim Form As New ProductEntryForm
        Form.ShowDialog()
        If My.Forms.DashboardForm.DocumentType = "Product Added" Then
            ItemTextBox.Text = My.Forms.DashboardForm.DocumentNumber
            ' Both shared values are reset after use, so a later dialog does not see a stale
            ' "Product Added".
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If
        ' The text is checked whether or not a product was added. A name that is still unknown is
        ' cleared so no invalid item stays in the box.
        If DatabaseChecks.ProductNameExists(ItemTextBox.Text) Then
            Dim temp As String = ItemTextBox.Text
            ' The cache is cleared and the product names are reloaded so a newly added product is
            ' available. temp keeps the typed text so it can be put back after the reload.
            Me.LookupCache.Clear()
            LoadProductNames()
            ItemTextBox.Text = temp
            LoadProductByName(ItemTextBox.Text)
        Else
            ItemTextBox.Text = ""
            ItemTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Restricts the tax rate box to a decimal number with at most two digits after the point.
    ''' Digits, control keys such as Backspace, and one "." are the only keys accepted.
    ''' </summary>
    Private Sub ValidateDecimalKeyPress(sender As Object, e As KeyPressEventArgs) Handles ItemTaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        ' A second point is rejected when the text already has one.
        If Me.ItemTaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Blocks a third decimal digit: with "12.50", IndexOf(".") is 2 and Length is 5, so 5 - 2
        ' = 3 and a digit typed after the point is dropped. Digits typed before the point are
        ' still accepted.
        If Me.ItemTaxComboBox.Text.Contains(".") AndAlso _
     Char.IsNumber(e.KeyChar) AndAlso _
     ItemTaxComboBox.SelectionStart > Me.ItemTaxComboBox.Text.IndexOf(".") AndAlso _
     Me.ItemTaxComboBox.Text.Length - Me.ItemTaxComboBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the sale invoice whose Id is approved into the form: first the header fields, then its
    ''' non-deleted lines in Id order, appended to ItemsTable.
    ''' </summary>
    Private Sub LoadSaleInvoice(ByVal approved As String)
        ' An empty id closes the form with an error before any database work.
        If approved = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        ' The header is read through the shared connection, which stays open until the detail rows
        ' have been filled.
        _sqlConnection.Open()
        Dim sc As String = String.Empty
        Dim da As String = String.Empty
        Dim pr As String = String.Empty
        Dim str As String = "Select * from SaleInvoices where Id = @Id"
        Dim cmd As New SqlCeCommand(str, _sqlConnection)
        cmd.Parameters.AddWithValue("Id", approved)
        Dim dr As SqlCeDataReader
        dr = cmd.ExecuteReader()
        ' If no invoice matches, the header fields are left unchanged, but the detail query still
        ' runs.
        If dr.Read Then
            If Not dr("SoldBy") Is DBNull.Value Then
                SoldByComboBox.SelectedValue = dr("SoldBy").ToString
            End If
            If Not dr("InvoiceType") Is DBNull.Value Then
                ' The invoice type is selected by exact text match and then locked, so a loaded
                ' invoice cannot change its type.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(dr("InvoiceType"))
                TypeComboBox.Enabled = False
            End If
            If Not dr("MobileNo") Is DBNull.Value Then
                MobileTextBox.Text = dr("MobileNo").ToString
            End If
            ' A non-null AccountId means a registered client; otherwise the name is shown as a
            ' guest.
            If Not dr("AccountId") Is DBNull.Value Then
                ClientRadioButton.Checked = True
                If Not dr("ClientName") Is DBNull.Value Then
                    ' OnClientChanged is detached while the client name is set, so setting it does
                    ' not fire the change handler. The balance is then shown explicitly for the
                    ' stored AccountId.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = dr("ClientName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    sc = dr("ClientName").ToString
                    ShowAccountBalance(dr("AccountId").ToString)
                End If
            Else
                GuestRadioButton.Checked = True
                If Not dr("ClientName") Is DBNull.Value Then
                    ClientNameTextBox.Text = dr("ClientName").ToString
                    da = dr("ClientName").ToString
                End If
            End If
            If Not dr("ClientState") Is DBNull.Value Then
                StateComboBox.Text = dr("ClientState").ToString
            End If
            If Not dr("Address") Is DBNull.Value Then
                AddressTextBox.Text = dr("Address").ToString
            End If
            If Not dr("ClientGSTIN") Is DBNull.Value Then
                ClientGstinTextBox.Text = dr("ClientGSTIN").ToString
            End If
            If Not dr("DeliveryTerms") Is DBNull.Value Then
                DeliveryTermsTextBox.Text = dr("DeliveryTerms").ToString
            End If
            If Not dr("Remarks") Is DBNull.Value Then
                RemarksTextBox.Text = dr("Remarks").ToString
            End If
            ' A stored shipping amount turns the shipping option on. Its tax rate is read only
            ' when an amount is present.
            If Not dr("ShippingAmt") Is DBNull.Value Then
                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = dr("ShippingAmt").ToString
                If Not dr("ShippingTaxRate") Is DBNull.Value Then
                    ShippingTaxComboBox.Text = dr("ShippingTaxRate").ToString
                End If
            End If
            If Not dr("DiscountAmt") Is DBNull.Value Then
                ' The discount handler is detached while the stored amount is written, so the
                ' stored value is not processed as a user edit.
                RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
                ApplyDiscountCheckBox.Checked = True
                DiscountAllAmountTextBox.Text = dr("DiscountAmt").ToString
                AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
            End If
            If Not dr("DocReference") Is DBNull.Value Then
                ReferenceCheckBox.Checked = True
                ReferenceComboBox.SelectedItem = dr("DocReference").ToString
                If Not dr("DocReferenceNo") Is DBNull.Value Then
                    ReferenceTextBox.Text = dr("DocReferenceNo").ToString
                End If
            End If
        End If
        dr.Close()
        ' Only lines with Deleted = 0 are loaded, ordered by Id, so the grid keeps the order in
        ' which lines were saved.
        str = "SELECT * from SaleInvoiceParticulars where InvTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim Table As New DataTable
        ' The detail rows are filled through a separate connection built from _connectionString,
        ' which the Using blocks close. The shared connection is closed afterwards.
        Using con As New SqlCeConnection(Me._connectionString)
            Using cmdItems As New SqlCeCommand(str, con)
                cmdItems.Parameters.AddWithValue("@Id", approved)
                Using sda As New SqlCeDataAdapter(cmdItems)
                    sda.Fill(Table)
                End Using
            End Using
        End Using
        _sqlConnection.Close()
        ' i numbers the grid rows from 1 in the order they are read.
        Dim i As Integer = 1
        Dim r1 As String = String.Empty
        Dim r2 As String = String.Empty
        Dim r3 As String = String.Empty
        Dim r4 As String = String.Empty
        Dim r6 As String = String.Empty
        Dim r5 As String = String.Empty
        Dim r7 As String = String.Empty
        Dim r8 As String = String.Empty
        Dim r9 As String = String.Empty
        Dim r10 As String = String.Empty
        Dim r11 As String = String.Empty
        Dim r12 As String = String.Empty
        Dim r13 As String = String.Empty
        Dim r14 As String = String.Empty
        Dim r15 As String = String.Empty
        Dim r16 As String = String.Empty
        Dim r17 As String = String.Empty
        Dim r18 As String = String.Empty
        Dim r19 As String = String.Empty
        For Each row As DataRow In Table.Rows
            r1 = String.Empty
            r2 = String.Empty
            r3 = String.Empty
            r4 = String.Empty
            r5 = String.Empty
            r7 = String.Empty
            r8 = String.Empty
            r9 = String.Empty
            r10 = String.Empty
            r11 = String.Empty
            r12 = String.Empty
            r13 = String.Empty
            r14 = String.Empty
            r15 = String.Empty
            r16 = String.Empty
            r17 = String.Empty
            r18 = String.Empty
            r19 = String.Empty
            r1 = row("ItemId").ToString
            r2 = row("ItemName").ToString
            r3 = row("Unit").ToString
            r4 = row("Qty").ToString
            r5 = row("SalePrice").ToString
            r7 = row("Discount").ToString
            r8 = row("Amount").ToString
            r9 = row("CGSTRate").ToString
            r10 = row("SGSTRate").ToString
            r11 = row("IGSTRate").ToString
            r12 = row("Description").ToString
            r13 = row("SerialNo").ToString
            r14 = row("MRP").ToString
            r15 = row("CessRate").ToString
            r18 = row("UIUoM").ToString
            r19 = row("UIQty").ToString
            ' Unit and quantity shown in the item's own unit fall back to the base Unit and Qty
            ' when they are null or empty.
            If row("UIUoM") Is DBNull.Value Then
                r18 = r3
            ElseIf row("UIUoM").ToString = "" Then
                r18 = r3
            End If
            If row("UIQty") Is DBNull.Value Then
                r19 = r4
            ElseIf row("UIQty").ToString = "" Then
                r19 = r4
            End If
            If Not row("ExpiryDate") Is DBNull.Value Then
                r16 = row("ExpiryDate").ToString
            End If
            ' r17 is the printed line text: the item name alone when there is no description, or
            ' name and description on separate lines when ShowBarcode is on or the item's
            ' print-description flag is set.
            If r12 = "" Then
                r17 = r2
            ElseIf Defaults.ShowBarcode = True Then
                r17 = r2 & Environment.NewLine & r12
            Else
                If AppUtilities.IsPrintDescEnabled(r1) = False Then
                    r17 = r2
                Else
                    r17 = r2 & Environment.NewLine & r12
                End If
            End If
            Dim b As Boolean = False
            ' The serial is appended with _serialLabel only when the line has one and the item
            ' allows printing it. b records this so an expiry can follow on the same line.
            If r13 <> "" Then
                If AppUtilities.IsPrintSerialEnabled(r1) = True Then
                    b = True
                    r17 &= Environment.NewLine & Me._serialLabel & r13
                End If
            End If
            ' The expiry is added only in unit-column mode, for items that print it, formatted as
            ' day/short month/year. It goes on the serial line if one was written, otherwise on a
            ' new line.
            If Defaults.ShowUnitColumn AndAlso r16 <> String.Empty Then
                If AppUtilities.IsPrintExpiryEnabled(r1) Then
                    If b = True Then
                        r17 &= " Expiry Date : " & Format(CDate(r16), "dd/MMM/yyyy")
                    Else
                        r17 &= Environment.NewLine & "Expiry Date : " & Format(CDate(r16), "dd/MMM/yyyy")
                    End If
                End If
            End If
            ' The net unit price is the sale price less a percentage discount, rounded to 2
            ' places. For example, SalePrice 250 with Discount 10 gives 250 - 25 = 225. An empty
            ' or zero discount keeps the sale price.
            If r7 = String.Empty OrElse Val(r7) = 0 Then
                r6 = r5
            Else
                Dim d1 As Decimal = Val(r5) * Val(r7) / 100
                d1 = Val(r5) - d1
                r6 = Decimal.Round(d1, 2)
            End If
            ' Values are added by position, so their order must follow ItemsTable's columns. CInt
            ' and CDec throw on empty or non-numeric ItemId and SalePrice, so those fields must
            ' hold numbers.
            ItemsTable.Rows.Add(i, CInt(r1), r2, r3, r4, CDec(r5), r8, r9, r10, r11, r7, r12, r17, r13, CDec(r6), Val(r14), r16, r15, 0, r18, r19)
            i += 1
        Next
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()
        ' The invoice number is generated and the tax layout applied only after the grid is bound
        ' to the full table.
        GenerateInvoiceNumber(GstMode)
        ApplyTaxLayout()
    End Sub

    ''' <summary>
    ''' Loads one or more delivery notes, given as a comma-separated id list, into ItemsTable as
    ''' invoice lines, numbering rows continuously across all notes.
    ''' </summary>
    Private Sub LoadDeliveryNotes(approved As Object)
        ' For example, "12,15," yields 12, 15 and an empty entry. The loop below stops at the
        ' first empty entry, so "12,,15" loads only note 12.
        Dim arrDeliveryNoteIds() As String = approved.Split({","c})
        _sqlConnection.Open()
        Dim str As String
        Dim getDeliveryNote As Boolean = False
        Dim i As Integer = 1
        ' Finally closes the shared connection even when a query throws, so it is never left open.
        Try
        For Each row In arrDeliveryNoteIds
            If row = "" Then
                Exit For
            End If
            ' Only the first note found sets and locks the invoice type. Later notes contribute
            ' only their lines.
            If getDeliveryNote = False Then
                str = "Select NoteType from DeliveryNoteRegister where Id = @Id"
                Dim cmd As New SqlCeCommand(str, _sqlConnection)
                cmd.Parameters.AddWithValue("Id", row)
                Dim dr As SqlCeDataReader
                dr = cmd.ExecuteReader()
                If dr.Read Then
                    getDeliveryNote = True
                    If Not dr("NoteType") Is DBNull.Value Then
                        TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(dr("NoteType"))
                        TypeComboBox.Enabled = False
                    End If
                End If
                dr.Close()
            End If
            ' Each note's non-deleted lines are read in Id order through their own connection and
            ' appended after those of earlier notes.
            str = "SELECT * from DeliveryNoteParticulars where NoteTranId = @Id and Deleted = 0 Order By Id ASC"
            Dim Table As New DataTable
            Using con As New SqlCeConnection(Me._connectionString)
                Using cmd As New SqlCeCommand(str, con)
                    cmd.Parameters.AddWithValue("@Id", row)
                    Using sda As New SqlCeDataAdapter(cmd)
                        sda.Fill(Table)
                    End Using
                End Using
            End Using
            Dim r1 As String = String.Empty
            Dim r2 As String = String.Empty
            Dim r3 As String = String.Empty
            Dim r4 As String = String.Empty
            Dim r6 As String = String.Empty
            Dim r5 As String = String.Empty
            Dim r7 As String = String.Empty
            Dim r8 As String = String.Empty
            Dim r9 As String = String.Empty
            Dim r10 As String = String.Empty
            Dim r11 As String = String.Empty
            Dim r13 As String = String.Empty
            Dim r14 As String = String.Empty
            Dim r15 As String = String.Empty
            Dim r16 As String = String.Empty
            Dim r17 As String = String.Empty
            Dim r18 As String = String.Empty
            For Each drow As DataRow In Table.Rows
                r1 = String.Empty
                r2 = String.Empty
                r3 = String.Empty
                r4 = String.Empty
                r5 = String.Empty
                r7 = String.Empty
                r8 = String.Empty
                r9 = String.Empty
                r10 = String.Empty
                r11 = String.Empty
                r13 = String.Empty
                r14 = String.Empty
                r15 = String.Empty
                r16 = String.Empty
                r17 = String.Empty
                r18 = String.Empty
                r1 = drow("ItemId").ToString
                r2 = drow("ItemName").ToString
                r3 = drow("Unit").ToString
                r4 = drow("Qty").ToString
                r5 = drow("SalePrice").ToString
                r7 = drow("Discount").ToString
                r8 = drow("Amount").ToString
                r9 = drow("CGSTRate").ToString
                r10 = drow("SGSTRate").ToString
                r11 = drow("IGSTRate").ToString
                r17 = drow("Description").ToString
                r13 = drow("MRP").ToString
                r14 = drow("CessRate").ToString
                r15 = drow("UIUoM").ToString
                r16 = drow("UIQty").ToString
                If drow("UIUoM") Is DBNull.Value Then
                    r15 = r3
                ElseIf drow("UIUoM").ToString = "" Then
                    r15 = r3
                End If
                If drow("UIQty") Is DBNull.Value Then
                    r16 = r4
                ElseIf drow("UIQty").ToString = "" Then
                    r16 = r4
                End If
                ' The display text follows the same description rule as saved invoices. Delivery
                ' note lines carry no serial or expiry, so nothing is appended after it.
                If r17 = "" Then
                    r18 = r2
                ElseIf Defaults.ShowBarcode = True Then
                    r18 = r2 & Environment.NewLine & r17
                Else
                    If AppUtilities.IsPrintDescEnabled(r1) = False Then
                        r18 = r2
                    Else
                        r18 = r2 & Environment.NewLine & r17
                    End If
                End If
                ' Net price is computed as in LoadSaleInvoice: sale price minus the percentage
                ' discount, rounded to 2 places.
                If r7 = String.Empty OrElse Val(r7) = 0 Then
                    r6 = r5
                Else
                    Dim d1 As Decimal = Val(r5) * Val(r7) / 100
                    d1 = Val(r5) - d1
                    r6 = Decimal.Round(d1, 2)
                End If
                ' Empty strings go into the serial and expiry positions. The column order must
                ' match the row added in LoadSaleInvoice.
                ItemsTable.Rows.Add(i, CInt(r1), r2, r3, r4, CDec(r5), r8, r9, r10, r11, r7, r17, r18, String.Empty, CDec(r6), Val(r13), String.Empty, r14, 0, r15, r16)
                i += 1
            Next
        Next
        Finally
            _sqlConnection.Close()
        End Try
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()
        GenerateInvoiceNumber(GstMode)
        ' Hold and hold-search are disabled for an invoice built from delivery notes.
        HoldButton.Enabled = False
        SearchHoldButton.Enabled = False
        ApplyTaxLayout()
    End Sub
End Class
