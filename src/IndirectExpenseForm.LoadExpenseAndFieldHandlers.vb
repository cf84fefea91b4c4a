' Loads a saved indirect expense into the form and handles the form's field, key and grid events
' while the user edits it. LoadExpenseDetails reads the header row, the first payment row, the
' undeleted line items and the supplier's tax state. It fills the controls and ItemsTable from
' these, then binds the grid and calls ApplyGstMode. Most edit handlers end the same way: they
' recompute a line total, the balance, or the shipping fields, then call ApplyGstMode to refresh
' the tax figures. Several handlers clear or overwrite dependent controls, so the order in which
' the loader assigns control values matters. The two lookup functions translate between expense
' category names and ids on the shared _connection, which the caller must already have opened.
Imports System.Data.SqlServerCe

Partial Public Class IndirectExpenseForm
    Inherits System.Windows.Forms.Form

    'Data Table for Grid View
    'Row Index to Delete
    'Summary Table for Grid View
    'Total Amount
    'Party State
    'Supplier's Address
    'GSTIN of the Supplier

    Private Sub LoadExpenseDetails(ByVal TranId As String)
        ' An empty id cannot select a record, so the form reports the error and closes itself
        ' instead of showing blank data.
        If TranId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        Dim Qur1 As String
        ' The shared connection stays open from here until the Finally block, because the category
        ' lookup and the later supplier query both reuse it. If any conversion or query throws,
        ' Finally still closes it, and the grid binding and tax refresh after the Try never run.
        _connection.Open()
        Try
        Dim R As SqlCeDataReader

        Dim ExpenseType As String = String.Empty
        Dim SupplierName As String = String.Empty

        'Fetching data from main table
        Qur1 = "Select * from IndirectExpenses where Id = @Id"
        Dim cmd As New SqlCeCommand(Qur1, _connection)
        cmd.Parameters.AddWithValue("Id", TranId)
        ' Only the first matching header row is read. If no row matches, the controls keep their
        ' current values and the caption is left unchanged.
        R = cmd.ExecuteReader
        If R.Read Then
            If Not R.Item("ExpenseType") Is DBNull.Value Then
                ' The type is selected before any shipping value is loaded, because
                ' ToggleShippingFields reads TypeCombo.SelectedIndex to decide which shipping
                ' controls to clear or show. The combo is then locked so a loaded expense cannot
                ' change type.
                TypeCombo.SelectedIndex = TypeCombo.FindStringExact(CType(R.Item("ExpenseType"), String))
                TypeCombo.Enabled = False
                ExpenseType = R.Item("ExpenseType").ToString
            End If
            ' The stored category is an id, so it is turned back into a display name. A missing or
            ' soft-deleted category yields an empty combo text.
            If Not R.Item("ExpenseCategory") Is DBNull.Value Then ExpenseCategoryComboBox.Text = FindExpenseNameById(R.Item("ExpenseCategory").ToString)
            If Not R.Item("TranDate") Is DBNull.Value Then DtpDate.Value = CType(R.Item("TranDate"), Date)
            If Not R.Item("MobileNo") Is DBNull.Value Then MobileBox.Text = R.Item("MobileNo").ToString

            If Not R.Item("Address") Is DBNull.Value Then
                _supplierAddress = R.Item("Address").ToString
            Else
                _supplierAddress = String.Empty
            End If

            If Not R.Item("GSTIN") Is DBNull.Value Then
                _supplierGstin = R.Item("GSTIN").ToString
            Else
                _supplierGstin = String.Empty
            End If

            If Not R.Item("SupplierName") Is DBNull.Value Then SupplierName = R.Item("SupplierName").ToString

            If Not R.Item("State") Is DBNull.Value Then StateCombo.Text = R.Item("State").ToString

            If Not R.Item("DeliveryTerms") Is DBNull.Value Then DeliveryTermsBox.Text = R.Item("DeliveryTerms").ToString

            'Remarks
            If Not R.Item("Remarks") Is DBNull.Value Then RemarksBox.Text = R.Item("Remarks").ToString

            'Purchase Bill No.
            If Not R.Item("PurchaseBillNo") Is DBNull.Value Then BillNoTextBox.Text = R.Item("PurchaseBillNo").ToString

            'PO Order No.
            If Not R.Item("POOrderNo") Is DBNull.Value Then PoOrderTextBox.Text = R.Item("POOrderNo").ToString

            'Shipping Amount and Shipping Tax
            If Not R.Item("ShippingAmt") Is DBNull.Value Then
                ' Checking the box first is deliberate: its CheckedChanged handler clears the
                ' amount and tax text for types 0 and 2. The stored values are therefore written
                ' after it, so they survive.
                ShippingCheck.Checked = True
                ShippingAmountBox.Text = R.Item("ShippingAmt").ToString

                If Not R.Item("ShippingTaxRate") Is DBNull.Value Then ShippingTaxCombo.Text = R.Item("ShippingTaxRate").ToString
            End If

            'Tax Inclusive
            If Not R.Item("DocTaxMethod") Is DBNull.Value Then _docTaxMethod = CType(R.Item("DocTaxMethod"), Integer)

            'Shipping Cess Rate
            If Not R.Item("ShippingCessRate") Is DBNull.Value Then _defaultCessRate = R.Item("ShippingCessRate").ToString
            'If no shipping cess rate is stored, use the default
            If _defaultCessRate = String.Empty OrElse _defaultCessRate = "" Then _defaultCessRate = Defaults.DefaultDiscount

            ' The caption is built as the supplier name, then the expense type in brackets, then a
            ' fixed suffix. For example, supplier X with type Y gives "X (Indirect Expense Type :
            ' Y) - Indirect Expense Details". Either part is empty when its column was null.
            Me.Text = SupplierName & " (Indirect Expense Type : " & ExpenseType & ") - Indirect Expense Details"
        End If
        'Reader close
        R.Close()

        'Fetching data from payment tables
        Qur1 = "Select * from PaymentRegister WHERE IndirectExpId = @Id"
        cmd = New SqlCeCommand(Qur1, _connection)
        cmd.Parameters.AddWithValue("Id", TranId)
        R = cmd.ExecuteReader
        ' Only the first payment row for this expense is read. Any further rows are ignored here.
        If R.Read Then
            ' The stored value "Card" is mapped to the list item "Card Payment", and other values
            ' are used unchanged. The mode must be set before the reference box, because the mode
            ' change handler clears TransactionIdBox.
            If Not R.Item("PaymentMode") Is DBNull.Value Then PaymentModeCombo.SelectedItem = If(R.Item("PaymentMode").ToString = "Card", "Card Payment", R.Item("PaymentMode").ToString)
            If Not R.Item("PaymentRef") Is DBNull.Value Then TransactionIdBox.Text = R.Item("PaymentRef").ToString
            ' Assigning the paid amount raises TextChanged, which recomputes BalanceBox from the
            ' current _grandTotal.
            If Not R.Item("Amount") Is DBNull.Value Then PaidAmountBox.Text = R.Item("Amount").ToString
        End If
        'Reader close
        R.Close()


        'Fetch Data from Particulars Table and add to Data Table
        Qur1 = "SELECT * from IndirectExpParticulars where IndirectTranId = @Id And Deleted = 0 Order By Id ASC"
        Dim dtGrid As New DataTable
        ' The line items are filled through a separate connection built from _connectionString,
        ' while the shared connection remains open. Soft-deleted lines are excluded, and sorting
        ' by Id restores the lines in the order they were saved.
        Using FillCon As New SqlCeConnection(_connectionString)
            Using FillCmd As New SqlCeCommand(Qur1, FillCon)
                FillCmd.Parameters.AddWithValue("@Id", TranId)
                Using FillAdp As New SqlCeDataAdapter(FillCmd)
                    FillAdp.Fill(dtGrid)
                End Using
            End Using
        End Using

        ' The serial number restarts at 1 for each load and becomes the first column of each added
        ' row.
        Dim i As Integer = 1
        Dim Item As String = String.Empty
        Dim ItemId As String = String.Empty
        Dim Unit As String = String.Empty
        Dim Qty As String = String.Empty
        Dim PurPrice As String = String.Empty
        Dim Amount As String = String.Empty
        Dim Rate1 As String = String.Empty
        Dim Rate2 As String = String.Empty
        Dim Rate3 As String = String.Empty
        Dim Disc As String = String.Empty
        Dim CessRate As String = String.Empty
        Dim Desc As String = String.Empty
        Dim FullItemName As String = String.Empty
        Dim HSNCode As String = String.Empty

        For Each ProdRow As DataRow In dtGrid.Rows
            Item = String.Empty
            Unit = String.Empty
            Qty = String.Empty
            PurPrice = String.Empty
            Amount = String.Empty
            Rate1 = String.Empty
            Rate2 = String.Empty
            Rate3 = String.Empty
            Rate3 = String.Empty
            Disc = String.Empty
            CessRate = String.Empty
            Desc = String.Empty
            FullItemName = String.Empty
            HSNCode = String.Empty
            Item = ProdRow.Item("ItemName").ToString
            ItemId = ProdRow.Item("ItemId").ToString
            Unit = ProdRow.Item("Unit").ToString
            Qty = ProdRow.Item("Qty").ToString
            PurPrice = ProdRow.Item("PurchasePrice").ToString
            Amount = ProdRow.Item("Amount").ToString
            Rate1 = ProdRow.Item("CgstRate").ToString
            Rate2 = ProdRow.Item("SgstRate").ToString
            Rate3 = ProdRow.Item("IgstRate").ToString
            Disc = ProdRow.Item("Discount").ToString
            CessRate = ProdRow.Item("CessRate").ToString
            Desc = ProdRow.Item("Description").ToString
            HSNCode = ProdRow.Item("HSN").ToString

            ' The grid label is just the item name when there is no description. Otherwise the
            ' description is appended on a new line when barcodes are shown, or when the item's
            ' own print-description flag is on.
            If Desc = "" Then
                FullItemName = Item
            Else
                If Defaults.ShowBarcode Then
                    FullItemName = Item & Environment.NewLine & Desc
                Else
                    If Not AppUtilities.IsPrintDescEnabled(ItemId) Then
                        FullItemName = Item
                    Else
                        FullItemName = Item & Environment.NewLine & Desc
                    End If
                End If
            End If

            ' CInt and the Decimal conversion need the stored id and purchase price to be numeric
            ' text. A non-numeric value throws, which skips the rest of the load after Finally
            ' closes the connection.
            ItemsTable.Rows.Add(i, CInt(ItemId), Item, Unit, Qty, CType(PurPrice, Decimal), Amount, Rate1, Rate2,
                            Rate3, CessRate, Disc, Desc, FullItemName, HSNCode)

            i = i + 1

        Next

        ' The supplier handlers are detached while the name is set in code, so that loading does
        ' not run the selection and leave logic meant for user input. They are attached again
        ' right after.
        RemoveHandler VendorCombo.SelectedIndexChanged, AddressOf OnSupplierSelected
        RemoveHandler VendorCombo.Leave, AddressOf OnSupplierLeave
        VendorCombo.Text = SupplierName
        AddHandler VendorCombo.SelectedIndexChanged, AddressOf OnSupplierSelected
        AddHandler VendorCombo.Leave, AddressOf OnSupplierLeave

        'Fetch Tax State from Supplier Register
        Qur1 = "Select TaxState from SupplierRegister where CompanyName = @CompanyName"
        cmd = New SqlCeCommand(Qur1, _connection)
        ' The lookup uses the supplier name as stored on the expense, since VendorCombo.Text was
        ' just set to it.
        cmd.Parameters.AddWithValue("@CompanyName", VendorCombo.Text)
        R = cmd.ExecuteReader
        If R.Read Then
            If Not R.Item("TaxState") Is DBNull.Value Then
                _clientState = R.Item("TaxState").ToString
                ' Intra-state means the supplier's tax state text equals the trimmed state combo
                ' text exactly. Any difference, including case, makes the expense inter-state.
                If R.Item("TaxState").ToString = Trim(StateCombo.Text) Then _isIntraState = True Else _isIntraState = False
            Else
                ' When the supplier row exists but has no tax state, only a warning is shown. Both
                ' _clientState and _isIntraState keep their earlier values. If no supplier row
                ' matches, nothing is shown and nothing changes.
                MessageBox.Show("Unable To Create GST Indirect Expense!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        'Reader close
        R.Close()

        Finally
            _connection.Close()
        End Try

        ExpenseGrid.DataSource = ItemsTable
        ExpenseGrid.ClearSelection()

        ' The balance is the grand total minus the paid amount, where Val reads the leading number
        ' and gives 0 for non-numeric text. For example, a total of 1180 with 500 paid shows 680.
        BalanceBox.Text = Convert.ToDouble(_grandTotal) - Val(PaidAmountBox.Text)

        ApplyGstMode()
    End Sub

    'Form Close Event
    Private Sub NotifyParentOnClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The search form is notified only when a document is loaded and the form was opened with
        ' that search form as its owner.
        If _currentItemName <> String.Empty Then
            If Me.Owner IsNot Nothing Then
                If Me.Owner.Name = "frmsearchgstexpenses" Then
                    ' The message depends on the two flags: editing and saved, new and saved, or
                    ' editing and not saved. When both flags are false, no message is shown and no
                    ' reload happens.
                    If _isEditing = True And _hasSaved = True Then
                        My.Forms.GstExpenseSearchForm.ShowSuccessMessage("Indirect expense added and updated successfully!!")
                        My.Forms.GstExpenseSearchForm.FocusSearchAndReload()
                    End If

                    If _isEditing = False And _hasSaved = True Then
                        My.Forms.GstExpenseSearchForm.ShowSuccessMessage("Indirect expense added successfully!!")
                        My.Forms.GstExpenseSearchForm.FocusSearchAndReload()
                    End If

                    If _isEditing = True And _hasSaved = False Then
                        My.Forms.GstExpenseSearchForm.ShowSuccessMessage("Indirect expense updated successfully!!")
                        My.Forms.GstExpenseSearchForm.FocusSearchAndReload()
                    End If
                End If
            End If
        End If

        ' The closed flag is set on every close, whether or not the owner was notified.
        _isClosed = True
    End Sub

    Private Sub HandleShortcutKeys(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape returns focus to the owning search form, if there is one, before closing.
        If e.KeyCode = Keys.Escape Then
            If Me.Owner IsNot Nothing Then
                If Me.Owner.Name = "frmsearchgstexpenses" Then
                    My.Forms.GstExpenseSearchForm.Focus()
                End If
            End If
            Me.Close()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyCode = Keys.A And e.Modifiers = Keys.Control Then
            AddButton.PerformClick()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            PrintButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If

        ' Enter on any of the listed entry controls acts as the Add button, so a line can be
        ' entered without using the mouse.
        If e.KeyCode = Keys.Enter Then
            Select Case Me.ActiveControl.Name
                Case "cmbuom"
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                Case "txtqty"
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                Case "txtpurchaseprice"
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                Case "txtproddisc"
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                ' When this combo's drop-down list has just closed, the first Enter here only clears
                ' the flag and is not marked handled. The next Enter adds the line.
                Case "cmbitemtax"
                    ' Returning without setting e.Handled lets this Enter through unhandled. The
                    ' flag is cleared so the next Enter adds the line.
                    If _itemTaxListClosed Then
                        _itemTaxListClosed = False
                        Exit Sub
                    End If
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                ' The same one-Enter skip applies to the cess combo after its drop-down list closes.
                Case "cmbcess"
                    If _cessListClosed Then
                        _cessListClosed = False
                        Exit Sub
                    End If
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
            End Select
        End If
    End Sub

    Private Sub HandleGridDeleteKey(sender As Object, e As KeyEventArgs) Handles ExpenseGrid.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The row index is stored in SelectedRowIndex before the menu item is clicked. This
            ' lets the keyboard and the context menu share one deletion path, including its
            ' confirmation. Delete is marked handled even when no cell is current.
            If ExpenseGrid.CurrentCell IsNot Nothing AndAlso ExpenseGrid.CurrentCell.RowIndex >= 0 Then
                SelectedRowIndex = ExpenseGrid.CurrentCell.RowIndex
                DeleteMenuItem.PerformClick()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub RemoveSelectedParticular(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' Confirmation is asked only when the dashboard's confirm setting is on. Its default
        ' button is No, so pressing Enter cancels.
        If My.Forms.DashboardForm.ConfirmActions = True Then
            'Confirm User to delete
            If MessageBox.Show("Are you sure to remove selected particular?" & Environment.NewLine & Environment.NewLine & "Note : You need to save this document to finalize this action.",
                               "User Confirmation",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button2
                               ) = DialogResult.No Then
                Exit Sub
            End If
        End If

        'Remove the selected row from the data table
        ItemsTable.Rows(SelectedRowIndex).Delete()

        'Update Sr. No. Column
        Dim k As Integer = 1
        ' The loop renumbers the Id column 1, 2, 3 … in collection order, so serial numbers stay
        ' consecutive after a removal. For example, removing the second of three lines leaves the
        ' other two numbered 1 and 2.
        Dim l As Integer = 0
        For Each r As DataRow In ItemsTable.Rows
            ItemsTable.Rows(l)("Id") = k
            k = k + 1
            l = l + 1
        Next
        'Reset the variables
        l = 0

        'Load the data table to the data grid view and clear the selection on grid
        ExpenseGrid.DataSource = ItemsTable
        ExpenseGrid.ClearSelection()

        'Refresh Tax Details
        ApplyGstMode()

        ' The removal affects only the in-memory table. The stored lines change only when the
        ' document is saved.
        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    'Calculations on Purchase Price Change
    Private Sub RecalculateAmount(sender As Object, e As EventArgs) Handles PurchasePriceBox.TextChanged
        ' The total is recomputed only while the price box has focus, so setting the price from
        ' code leaves the total untouched.
        If PurchasePriceBox.Focused Then
            Dim bas As Decimal = 0.0
            ' A quantity of zero or less gives a zero total, and the discount is skipped.
            If Val(QuantityTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(bas)
                Exit Sub
            Else
                bas = Val(QuantityTextBox.Text) * Val(PurchasePriceBox.Text)
            End If
            Dim dis1 As Decimal = 0.0
            If Val(ProductDiscountBox.Text) > 0 Then
                ' The discount is a percentage of quantity times price. For example, 2 × 50 with
                ' 10% off gives 100 − 10 = 90, rounded to 2 places.
                dis1 = (bas * Val(ProductDiscountBox.Text) / 100)
            End If

            bas = bas - dis1

            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(bas, 2))
        End If
    End Sub

    'Calculations on Discount Change
    Private Sub RecalculateAndCapDiscount(sender As Object, e As EventArgs) Handles ProductDiscountBox.TextChanged
        ' Unlike the price handler, this one runs for any change, whether typed or set from code.
        Dim bas As Decimal = 0.0
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(bas, 2))
        Else
            bas = Val(QuantityTextBox.Text) * Val(PurchasePriceBox.Text)
            Dim dis1 As Decimal = 0.0
            If Val(ProductDiscountBox.Text) > 0 Then
                dis1 = (bas * Val(ProductDiscountBox.Text) / 100)
            End If

            bas = bas - dis1

            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(bas, 2))
        End If

        'Maximum Value for Discount Percentage is 100
        If Val(ProductDiscountBox.Text) > 100 Then
            ' Writing "100" raises TextChanged again, so the total is recomputed at the capped
            ' rate. Moving the caret to the end keeps typing at the end of the text.
            ProductDiscountBox.Text = "100"
            ProductDiscountBox.Select(ProductDiscountBox.Text.Length, 0)
        End If

    End Sub

    'Check Input on Purchase Price and Quantity
    Private Sub FilterPriceKeys(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles PurchasePriceBox.KeyPress
        ' Only digits, control keys such as Backspace, and the decimal point get through.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
            Exit Sub
        End If
        ' A second decimal point is blocked.
        If PurchasePriceBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then e.Handled = True
        If PurchasePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If PurchasePriceBox.SelectionStart > PurchasePriceBox.Text.IndexOf(".") Then
                ' A digit typed after the point is blocked once three decimals exist. For example,
                ' "12.345" has length 6 and the point at index 2, and 6 − 2 = 4. Digits typed
                ' before the point are still allowed.
                If PurchasePriceBox.Text.Length - PurchasePriceBox.Text.IndexOf(".") = 4 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub FilterQuantityKeys(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        ' When decimal quantities are enabled, the same point and three-decimal rules as the price
        ' box apply. Otherwise only digits and control keys are accepted.
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then
                e.Handled = True
                Exit Sub
            End If
            If QuantityTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then e.Handled = True
            If QuantityTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                If QuantityTextBox.SelectionStart > QuantityTextBox.Text.IndexOf(".") AndAlso QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".") = 4 Then
                    e.Handled = True
                End If
            End If
        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub FormatSummaryRows(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ItemsGrid.CellFormatting
        If e.RowIndex >= 0 Then
            ' Row indexes beyond the summary table are skipped, so extra grid rows are left
            ' unformatted.
            If e.RowIndex > _taxSummary.Rows.Count - 1 Then
                Exit Sub
            End If
            ' The row type is read through the table's default view at the grid row's index.
            ' SUBTOTAL and TOTAL rows get bold text in their first two cells.
            Dim str As String = _taxSummary.DefaultView(e.RowIndex)("Type").ToString()

            If str = "SUBTOTAL" Then
                ItemsGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold)
                ItemsGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold)
            End If

            If str = "TOTAL" Then
                ItemsGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold)
                ItemsGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold)
            End If
        End If
    End Sub

    ''' <summary>
    ''' On leaving the combo, the text is trimmed and title-cased before it is looked up.
    ''' </summary>
    Private Sub SaveNewExpenseCategory(sender As Object, e As EventArgs) Handles ExpenseCategoryComboBox.Leave
        'Trim the expense name
        ExpenseCategoryComboBox.Text = AppUtilities.ToTitleCase(Trim(ExpenseCategoryComboBox.Text))

        'Check whether new record or existing
        Dim ExpName As String = Trim(ExpenseCategoryComboBox.Text)

        'Exit code if user does not enter anything in the expense combo box
        If ExpName = "" Then Exit Sub

        Dim Qur As String
        _connection.Open()
        ' Only undeleted categories count as existing. A soft-deleted name is offered as a new
        ' category again.
        Qur = "Select ExpenseName from ExpenseMaster where ExpenseName = @ExpenseName and Deleted = 0"
        Dim cmd As New SqlCeCommand(Qur, _connection)
        cmd.Parameters.AddWithValue("ExpenseName", ExpName)
        Dim r As SqlCeDataReader = cmd.ExecuteReader

        ' The reader and connection are closed on both branches before any dialog is shown, so the
        ' shared connection is not held open while the user answers.
        If r.Read Then
            r.Close()
            _connection.Close()
            Exit Sub
        Else
            r.Close()
            _connection.Close()

            If MessageBox.Show(String.Format("You entered a new expense category '{0}' which does not exist in database. Do you like to save this expense name?", ExpName),
                               "User Confirmation",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question
                               ) = DialogResult.No Then
                'Reset and Exit
                ExpenseCategoryComboBox.Text = ""
                ' Declining clears the combo, so an unsaved category name cannot stay in the form.
                Exit Sub
            End If

            'Code to Add new Expense Category
            If UserRights.IsAllowed("indirect_expense", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Without add rights, the typed name stays in the combo but is not saved.
                Exit Sub
            End If

            Dim Qur1 As String = String.Empty
            Qur1 &= "INSERT INTO ExpenseMaster (ExpenseName, CreatedBy, CreatedOn) "
            Qur1 &= "VALUES (@ExpenseName, @CreatedBy, @CreatedOn)"

            ' The insert runs on its own connection inside a transaction, separate from the shared
            ' connection.
            Using Con As New SqlCeConnection(_connectionString)
                Con.Open()
                Dim SaveTran As SqlCeTransaction = Con.BeginTransaction
                Using c As New SqlCeCommand
                    c.Transaction = SaveTran
                    c.Connection = Con
                    c.CommandType = CommandType.Text
                    c.CommandText = Qur1

                    With c
                        .Parameters.AddWithValue("@ExpenseName", ExpName)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        c.ExecuteNonQuery()
                        ' Immediate commit mode flushes the insert at commit time rather than
                        ' deferring the write.
                        SaveTran.Commit(CommitMode.Immediate)
                        Con.Close()
                        MessageBox.Show(String.Format("Expense '{0}' Added Successfully!!", ExpName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("Expense '{0}' added successfully", ExpName), "User", "Expense Save ExpType")

                        'Reload the expense combo box
                        Dim ComboValue As String = Trim(ExpenseCategoryComboBox.Text)
                        LoadExpenseCategories()
                        ExpenseCategoryComboBox.Text = ComboValue

                        Exit Sub

                    Catch ex As Exception
                        Try
                            SaveTran.Rollback()
                        Catch Exrb As Exception
                            ' If the rollback itself fails, that failure is logged and the handler
                            ' exits without logging the original error.
                            DatabaseLogging.LogEvent(Exrb.ToString.Substring(0, 250), "Error", "Expense Save ExpType RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        ' After a successful rollback, the shared connection is closed if open,
                        ' the user is told, and the first 250 characters of the error are logged.
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Expense Save ExpType")
                        Exit Sub
                    End Try
                End Using
            End Using
        End If
    End Sub

    'Code to handle the Shipping Amount (Show/Hide the respective controls)
    Private Sub ToggleShippingFields(sender As Object, e As EventArgs) Handles ShippingCheck.CheckedChanged

        ' Only type index 1 shows the shipping tax combo and keeps the current amount and tax
        ' text. Types 0 and 2 clear both fields and hide the tax input. Any other index changes no
        ' controls and just recalculates.
        If ShippingCheck.Checked = True Then ' User selected to show freight fields
            Select Case TypeCombo.SelectedIndex
                Case 0
                    ShippingAmountBox.Visible = True      'Shipping Amount
                    ShippingAmountBox.Text = ""
                    ShippingTaxCombo.Text = ""
                    ShippingTaxCombo.Visible = False      'Shipping Tax
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorIcon.Visible = False
                    ShippingErrorIcon.Visible = False
                    ShippingAmountLabel.Visible = True

                Case 1

                    'Show controls for entering shipping tax
                    TaxPercentLabel.Visible = True
                    ShippingTaxCombo.Visible = True

                    ShippingAmountBox.Visible = True      'Shipping Amount

                    ShippingErrorIcon.Visible = False

                    ShippingAmountLabel.Visible = True

                Case 2

                    ShippingAmountBox.Text = ""
                    ShippingAmountBox.Visible = True      'Shipping Amount
                    ShippingTaxCombo.Text = ""
                    ShippingTaxCombo.Visible = False      'Shipping Tax
                    TaxPercentLabel.Visible = False

                    ShippingTaxErrorIcon.Visible = False
                    ShippingErrorIcon.Visible = False

                    ShippingAmountLabel.Visible = True
            End Select

            'Calculate Tax
            ApplyGstMode()
            ' Exiting here keeps the hide-and-clear steps below for the unchecked case only.
            Exit Sub

        End If

        'User selected to hide freight fields if reached here
        ShippingAmountLabel.Visible = False
        TaxPercentLabel.Visible = False

        ShippingAmountBox.Visible = False
        ShippingAmountBox.Text = ""
        ShippingTaxCombo.Text = ""

        ShippingErrorIcon.Visible = False
        ShippingTaxErrorIcon.Visible = False
        ShippingTaxCombo.Visible = False

        'Calculate Tax
        ApplyGstMode()

    End Sub

    'Shipping Amount Change
    Private Sub SyncShippingAmount(sender As Object, e As EventArgs) Handles ShippingAmountBox.TextChanged
        ' Val turns the text into a number, and non-numeric text becomes 0. The cached amount is
        ' updated even while shipping is off, but taxes are recomputed only when it is on.
        _shippingAmount = CDec(Val(ShippingAmountBox.Text))

        'Calculate Tax
        If ShippingCheck.Checked = True Then
            ApplyGstMode()
        End If
    End Sub

    'Shipping Tax Selection Change
    Private Sub RefreshShippingAmount(sender As Object, e As EventArgs) Handles ShippingTaxCombo.SelectedIndexChanged
        ' This repeats the amount sync so the tax refresh uses the current shipping amount after a
        ' rate is picked.
        _shippingAmount = CDec(Val(ShippingAmountBox.Text))

        'Calculate Tax
        If ShippingCheck.Checked = True Then
            ApplyGstMode()
        End If
    End Sub

    'Shipping Tax Limit and Tax Calculation Change
    Private Sub SyncShippingTaxRate(sender As Object, e As EventArgs) Handles ShippingTaxCombo.TextChanged

        _shippingAmount = CDec(Val(ShippingAmountBox.Text))

        ' A shipping tax rate above 100 is capped to 100 with the caret at the end. Rewriting the
        ' text re-enters this handler once more with the capped value.
        If Val(ShippingTaxCombo.Text) > 100 Then
            ShippingTaxCombo.Text = "100"
            ShippingTaxCombo.Select(ShippingTaxCombo.Text.Length, 0)
        End If

        'Calculate Tax
        If ShippingCheck.Checked = True Then
            ApplyGstMode()
        End If

    End Sub

    'Payment Remaining Calculation
    Private Sub UpdateBalanceDue(sender As Object, e As EventArgs) Handles PaidAmountBox.TextChanged
        ' This is the same balance rule used after loading: grand total minus the value read from
        ' the paid box.
        BalanceBox.Text = Convert.ToDouble(_grandTotal) - Val(PaidAmountBox.Text)
    End Sub

    'Logic for Payment Mode
    Private Sub UpdatePaymentReferenceLabel(sender As Object, e As EventArgs) Handles PaymentModeCombo.SelectedIndexChanged
        ' Each mode sets its own label for the reference field. Every mode clears the reference,
        ' and only Cash disables the field. Unknown modes keep it enabled with a transaction id
        ' label.
        Select Case PaymentModeCombo.SelectedItem
            Case "Cash"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.Enabled = False
                TransactionIdBox.Text = ""

            Case "Cheque"
                TransactionIdLabel.Text = "Cheq. No."
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""

            Case "Card Payment"
                TransactionIdLabel.Text = "Last 5 Digit"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""

            Case "Mobile Wallet"
                TransactionIdLabel.Text = "Txn ID"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""

            Case "Demand Draft"
                TransactionIdLabel.Text = "D.D. No."
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""

            Case "Bank Transfer"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""

            Case Else
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
        End Select
    End Sub

    Private Sub CalcButton_Click(sender As Object, e As EventArgs) Handles CalcButton.Click
        Dim frm As New GstCalculatorForm
        frm.ShowDialog(Me)
    End Sub

    Private Sub ReminderButton_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        ' The document type and number are passed to the reminder dialog through dashboard form
        ' properties, so they must be set before the dialog is shown.
        My.Forms.DashboardForm.DocumentType = "INDIRECT EXPENSE"
        My.Forms.DashboardForm.DocumentNumber = _currentItemName
        Dim frm As New ReminderForm
        frm.ShowDialog()
    End Sub

    'Code to convert Purchase Bill No in Upper Case
    Private Sub UppercasePurchaseBillNo(sender As Object, e As EventArgs) Handles BillNoTextBox.Leave
        ' Bill and order numbers are stored upper-cased, so they are normalized when the user
        ' leaves the box.
        BillNoTextBox.Text = BillNoTextBox.Text.ToUpper

    End Sub

    'Code to convert Purchase Order No in Upper Case
    Private Sub UppercasePoOrderNo(sender As Object, e As EventArgs) Handles PoOrderTextBox.Leave
        PoOrderTextBox.Text = PoOrderTextBox.Text.ToUpper
    End Sub

    ''' <summary>
    ''' Runs on the shared _connection, which the caller must open first. It returns the category id
    ''' as text, or an empty string when the name is not found, is soft-deleted, or has a null id.
    ''' </summary>
    Public Function FindExpenseIdByName(Name As String) As String
        Dim Qur3 As String
        Dim GetId As SqlCeDataReader
        Qur3 = "select Id from ExpenseMaster where ExpenseName = @ExpenseName and Deleted = 0"
        Dim cmd3 As New SqlCeCommand(Qur3, _connection)
        cmd3.Parameters.AddWithValue("ExpenseName", Name)
        GetId = cmd3.ExecuteReader

        If GetId.Read Then
            If Not GetId.Item("Id") Is DBNull.Value Then
                Name = GetId.Item("Id").ToString
            Else
                Name = String.Empty
            End If
        Else
            Name = String.Empty
        End If

        GetId.Close()
        cmd3.Dispose()
        GetId.Dispose()
        Return Name
    End Function

    ''' <summary>
    ''' The reverse lookup, also on the shared open _connection. It returns the category name, or an
    ''' empty string when the id is not found, the category is soft-deleted, or the name is null.
    ''' </summary>
    Public Function FindExpenseNameById(Id As String) As String
        Dim Qur3 As String
        Dim GetName As SqlCeDataReader
        Qur3 = "Select ExpenseName from ExpenseMaster where Id = @Id and Deleted = 0"
        Dim cmd3 As New SqlCeCommand(Qur3, _connection)
        cmd3.Parameters.AddWithValue("Id", Id)
        GetName = cmd3.ExecuteReader

        If GetName.Read Then
            If Not GetName.Item("ExpenseName") Is DBNull.Value Then
                Id = GetName.Item("ExpenseName").ToString
            Else
                Id = String.Empty
            End If
        Else
            Id = String.Empty
        End If

        GetName.Close()
        cmd3.Dispose()
        GetName.Dispose()
        Return Id
    End Function

End Class
