' Saves an indirect expense document to a SQL Server Compact database, either as a new record or
' over the record being edited. The single method first runs permission, confirmation and field
' checks, and any of them can return early with a message before the database is touched. It then
' opens the shared _connection and starts one transaction. Inside it, it writes the header row,
' the item rows, the subtotal rows and a supplier ledger debit, then a payment with its ledger
' credit depending on the paid amount; on update the child rows are deleted and rewritten. Any
' failed command rolls the transaction back and returns, and after commit the form records the
' saved Id and either closes or opens a print preview.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors

Partial Public Class IndirectExpenseForm
    Inherits Form

    ''' <summary>
    ''' source selects the ending: "Save" closes the form after a successful save, while any other
    ''' value also sets the dashboard's document type and number and shows the print preview before
    ''' closing. _currentItemName is empty for a new document and holds the Id of the stored
    ''' document when editing, and that one field decides insert versus update in every step below.
    ''' </summary>
    Private Sub SaveIndirectExpense(ByVal source As String)
        ' When the status is "CLOSED" the whole body is skipped, so the call returns without a
        ' message and without touching the database.
        If _purchaseStatus <> "CLOSED" Then
            If _currentItemName = String.Empty Then
                ' Applies only to new documents: when both AccessControl checks return True,
                ' adding is refused with the limit warning, while updates of existing documents
                ' still go ahead.
                If AccessControl.IsAdminMode AndAlso AccessControl.IsStaffUser() Then
                    MessageBox.Show("Oops!! It seems that you have exceeded limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
            ' New documents need the "Add" right and existing ones the "Update" right on
            ' "indirect_expense". The Yes/No prompt appears only when DashboardForm.ConfirmActions
            ' is set, and answering No returns with nothing saved.
            If _currentItemName = String.Empty Then
                If Not UserRights.IsAllowed("indirect_expense", "Add") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If DashboardForm.ConfirmActions Then
                    If MessageBox.Show("Are you sure to save new indirect expense?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If

            Else
                If Not UserRights.IsAllowed("indirect_expense", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If DashboardForm.ConfirmActions Then
                    If MessageBox.Show("Are you sure to update indirect expense?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If


            ' is_save_execute becomes True when any required field is blank. Every check runs
            ' before the flag is tested, so all error icons are refreshed together and the user
            ' sees every missing field at once, not only the first.
            Dim is_save_execute As Boolean = False
            If Trim(ExpenseCategoryComboBox.Text) = "" Then
                is_save_execute = True
                ExpenseTypeErrorIcon.Visible = True
            Else
                ExpenseTypeErrorIcon.Visible = False
            End If

            ' State and vendor follow the same pattern: each icon is shown for a blank value and
            ' hidden otherwise, so icons left over from an earlier attempt are cleared.
            If Trim(StateCombo.Text) = "" Then
                is_save_execute = True
                StateErrorIcon.Visible = True
            Else
                StateErrorIcon.Visible = False
            End If

            If Trim(VendorCombo.Text) = "" Then
                is_save_execute = True
                ClientErrorIcon.Visible = True
            Else
                ClientErrorIcon.Visible = False
            End If

            ' The shipping amount is required only while ShippingCheck is ticked. The icon is
            ' moved 75 pixels to the right of the box so that it sits beside the box instead of
            ' over it.
            If ShippingCheck.Checked And Trim(ShippingAmountBox.Text) = "" Then
                is_save_execute = True
                ShippingErrorIcon.Visible = True
                ShippingErrorIcon.Location = New Point(ShippingAmountBox.Location.X + 75, ShippingAmountBox.Location.Y)
            Else
                ShippingErrorIcon.Visible = False
            End If

            ' The shipping tax rate is demanded only when shipping is ticked and the selected tax
            ' type is "GST". For other tax types a blank rate passes here and is later stored as
            ' NULL.
            If ShippingCheck.Checked And Trim(ShippingTaxCombo.Text) = "" And SelectedTaxType = "GST" Then
                is_save_execute = True
                ShippingTaxErrorIcon.Visible = True
                ShippingTaxErrorIcon.Location = New Point(ShippingTaxCombo.Location.X + 75, ShippingTaxCombo.Location.Y)
            Else
                ShippingTaxErrorIcon.Visible = False
            End If


            ' Only now, after every icon has been updated, does one message report the missing
            ' fields and stop the save.
            If is_save_execute Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' This counts the visible grid rows, while the rows written later come from
            ' ItemsTable, so the check relies on the grid showing that table.
            If ExpenseGrid.RowCount <= 0 Then
                ItemBox.Focus()
                MessageBox.Show("Please add atleast one item in document!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The format check runs only when Val of the text reaches 6000000000. For example,
            ' "9876543210" is checked, while "12345" or text starting with letters (Val gives 0)
            ' skips the check and is saved as typed.
            If Trim(MobileBox.Text) <> "" And Val(Trim(MobileBox.Text)) >= 6000000000 Then
                If Not AppUtilities.IsValidMobileNumber(Trim(MobileBox.Text)) Then
                    MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    MobileBox.Focus()
                    Exit Sub
                End If
            End If


            If Trim(StateCombo.Text) <> "" Then
                ' FindStringExact ignores case and returns -1 when the typed text matches no list
                ' entry. A state typed freely into the combo is therefore rejected here even
                ' though the earlier blank check passed.
                If StateCombo.FindStringExact(StateCombo.Text) < 0 Then
                    StateErrorIcon.Visible = True
                    MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    StateCombo.Focus()
                    Exit Sub
                Else
                    StateErrorIcon.Visible = False
                End If
            End If

            ' The supplier Id is looked up from the typed company name. Address and GSTIN come
            ' from the _supplierAddress and _supplierGstin fields, which are set elsewhere in the
            ' form, not from text boxes read here.
            Dim r_supplierId As String = BillingData.GetActiveSupplierIdByCompany(Trim(VendorCombo.Text))
            ' TypeCombo must have a selected item at this point. Its text later decides whether
            ' item rows keep their GST rates (only "GST" does), and it also starts both ledger
            ' descriptions.
            Dim r_voucher_type As String = TypeCombo.SelectedItem.ToString()
            Dim r_po_order_no As String = Trim(PoOrderTextBox.Text)
            Dim r_bill_no As String = Trim(BillNoTextBox.Text)
            Dim r_supplier_name As String = Trim(VendorCombo.Text)
            Dim r_mobile_no As String = Trim(MobileBox.Text)
            Dim r_address As String = _supplierAddress
            Dim r_state As String = Trim(StateCombo.Text)
            Dim r_gstin As String = _supplierGstin
            Dim r_other_remarks As String = Trim(RemarksBox.Text)
            Dim r_delivery_terms As String = Trim(DeliveryTermsBox.Text)
            Dim r_pay_mode As String = String.Empty
            Dim r_pay_ref As String = Trim(TransactionIdBox.Text)
            Dim r_desc As String = String.Empty
            Dim r_account_type As String = String.Empty

            Dim r_ship_tax_rate As String = String.Empty
            Dim r_amt_payment As String = String.Empty

            ' When this check returns True, the save stops with the message that the supplier
            ' account must be enabled first.
            If DatabaseChecks.IsPartyAvailable(r_supplierId, "SUPPLIER") Then
                MessageBox.Show("Oops!! Supplier account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' A total with no fraction, such as 1500.00, is passed as an Integer, and a total such
            ' as 1500.40 is passed as a Decimal. Convert.ToInt32 of 1500.40 gives 1500, the
            ' comparison is not zero, so the Decimal branch runs.
            If Decimal.Compare(_grandTotal, Convert.ToInt32(_grandTotal)) = 0 Then
                AppUtilities.ConvertAmountToWords(Convert.ToInt32(_grandTotal))
            Else
                AppUtilities.ConvertAmountToWords(_grandTotal)
            End If

            ' Catches a ticked shipping option whose parsed _shippingAmount is zero or negative,
            ' such as "0", which the earlier blank-text check lets through.
            If ShippingCheck.Checked And _shippingAmount <= 0 Then
                ShippingErrorIcon.Visible = True
                ShippingAmountBox.Focus()
                MessageBox.Show("Enter Valid Shipping Amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                ShippingErrorIcon.Visible = False
            End If
            ' The rate is kept as the trimmed text only when Val reads a positive number. For
            ' example, "18" stays "18", while "0" or "" leave the empty string, which becomes NULL
            ' in the header.
            If Val(ShippingTaxCombo.Text) > 0 Then
                r_ship_tax_rate = Trim(ShippingTaxCombo.Text)
            End If

            ' Maps the chosen payment mode to the stored mode and a description. A non-blank
            ' TransactionIdBox is appended in a mode-specific form: "Cheque" with "004512" gives
            ' "Cheque Payment (Cheque No. : 004512)". Card payments are stored under the shorter
            ' mode "Card".
            Select Case PaymentModeCombo.SelectedItem
                Case "Cash"
                    r_desc = "Cash Payment"
                    r_pay_mode = "Cash"
                Case "Cheque"
                    r_pay_mode = "Cheque"
                    r_desc = "Cheque Payment"
                    If Trim(TransactionIdBox.Text) <> "" Then
                        r_desc = r_desc & " (Cheque No. : " & r_pay_ref & ")"
                    End If
                Case "Card Payment"
                    r_pay_mode = "Card"
                    r_desc = "Card Payment"
                    If Trim(TransactionIdBox.Text) <> "" Then
                        r_desc = r_desc & " (Ending with " & r_pay_ref & ")"
                    End If
                Case "Mobile Wallet"
                    r_pay_mode = "Mobile Wallet"
                    r_desc = "Mobile Wallet Payment"
                    If Trim(TransactionIdBox.Text) <> "" Then
                        r_desc = r_desc & " (Txn. ID : " & r_pay_ref & ")"
                    End If
                Case "Demand Draft"
                    r_pay_mode = "Demand Draft"
                    r_desc = "Demand Draft Payment"
                    If Trim(TransactionIdBox.Text) <> "" Then
                        r_desc = r_desc & " (DD No. : " & r_pay_ref & ")"
                    End If
                Case "Bank Transfer"
                    r_pay_mode = "Bank Transfer"
                    r_desc = "Bank Transfer Payment"
                    If Trim(TransactionIdBox.Text) <> "" Then
                        r_desc = r_desc & " (Txn. ID : " & r_pay_ref & ")"
                    End If
                ' Any other listed mode is stored under its own text with the description "Bank
                ' Payment". This branch reads SelectedItem.ToString, so it expects an item to be
                ' selected.
                Case Else
                    r_pay_mode = PaymentModeCombo.SelectedItem.ToString()
                    r_desc = "Bank Payment"
                    If Trim(TransactionIdBox.Text) <> "" Then
                        r_desc = r_desc & " (Txn. ID : " & r_pay_ref & ")"
                    End If
            End Select

            ' Val turns the text into a Double, which is stored back as a string. For example,
            ' "1,500" gives "1" because Val stops at the comma, and "abc" gives "0". A blank box
            ' leaves an empty string, which Val later reads as 0, meaning no payment.
            If Trim(PaidAmountBox.Text) <> "" Then
                r_amt_payment = Val(Trim(PaidAmountBox.Text))
            End If

            Dim try_query As String = String.Empty
            Dim GstTranId As Integer

            ' From here on, every command joins myTrans on the shared _connection, and every
            ' failure path rolls back and returns, so a partial document is never committed. The
            ' connection has to be closed on entry, because Open on an already open connection
            ' throws.
            _connection.Open()
            Dim myTrans As SqlCeTransaction
            myTrans = _connection.BeginTransaction
            try_query = String.Empty
            ' An empty _currentItemName selects an INSERT. Otherwise the same parameter set drives
            ' an UPDATE of the row whose Id equals _currentItemName.
            If _currentItemName = String.Empty Then
                try_query = try_query & "INSERT INTO IndirectExpenses (ExpenseType, ExpenseCategory, TranDate, SupplierName, MobileNo, Address, State, GSTIN, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, CessAmt, ShippingAmt, RoundOff, TotalAmount, SupplierId, Remarks, DeliveryTerms, DocTaxMethod, ShippingTaxRate, ShippingCessRate, PurchaseBillNo, POOrderNo, CreatedBy, CreatedOn) "
                try_query = try_query & "VALUES (@ExpenseType, @ExpenseCategory, @TranDate, @SupplierName, @MobileNo, @Address, @State, @GSTIN, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @CessAmt, @ShippingAmt, @RoundOff, @TotalAmount, @SupplierId, @Remarks, @DeliveryTerms, @DocTaxMethod, @ShippingTaxRate, @ShippingCessRate, @PurchaseBillNo, @POOrderNo, @CreatedBy, @CreatedOn)"
            Else
                ' The UPDATE reuses @CreatedBy and @CreatedOn for UpdatedBy and UpdatedOn, so the
                ' same two parameters serve both statements.
                try_query = try_query & "Update IndirectExpenses set ExpenseType = @ExpenseType, ExpenseCategory = @ExpenseCategory, TranDate = @TranDate, SupplierName = @SupplierName, MobileNo = @MobileNo, Address = @Address, State = @State, GSTIN = @GSTIN, SubTotalAmount = @SubTotalAmount, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt, CessAmt = @CessAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, TotalAmount = @TotalAmount, SupplierId = @SupplierId, Remarks = @Remarks, DeliveryTerms = @DeliveryTerms, DocTaxMethod = @DocTaxMethod, ShippingTaxRate = @ShippingTaxRate, ShippingCessRate = @ShippingCessRate, PurchaseBillNo = @PurchaseBillNo, POOrderNo = @POOrderNo, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
            End If


            Using cmd4 As New SqlCeCommand
                With cmd4
                    .Transaction = myTrans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = try_query

                    .Parameters.AddWithValue("@ExpenseType", r_voucher_type)
                    .Parameters.AddWithValue("@ExpenseCategory", FindExpenseIdByName(Trim(ExpenseCategoryComboBox.Text)))
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DtpDate.Value.Date
                    .Parameters.AddWithValue("@MobileNo", r_mobile_no)
                    .Parameters.AddWithValue("@SupplierName", r_supplier_name)
                    .Parameters.AddWithValue("@SupplierId", r_supplierId)
                    .Parameters.AddWithValue("@State", r_state)
                    .Parameters.AddWithValue("@Address", r_address)
                    .Parameters.AddWithValue("@GSTIN", r_gstin)

                    ' The NULL rules differ per column. SubTotalAmount (and TotalAmount below)
                    ' become NULL only when negative, so 0 is stored as 0. CgstAmt, SgstAmt,
                    ' IgstAmt and ShippingAmt become NULL at zero or below.
                    If Decimal.Compare(_itemTotal, 0D) < 0 Then
                        .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SubTotalAmount", _itemTotal)
                    End If
                    If Decimal.Compare(_cgstTotal, 0D) <= 0 Then
                        .Parameters.AddWithValue("@CgstAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@CgstAmt", _cgstTotal)
                    End If
                    If Decimal.Compare(_paidTotal, 0D) <= 0 Then
                        .Parameters.AddWithValue("@SgstAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SgstAmt", _paidTotal)
                    End If
                    If Decimal.Compare(_balanceTotal, 0D) <= 0 Then
                        .Parameters.AddWithValue("@IgstAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@IgstAmt", _balanceTotal)
                    End If
                    If Decimal.Compare(_shippingAmount, 0D) <= 0 Then
                        .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ShippingAmt", _shippingAmount)
                    End If
                    If Decimal.Compare(_grandTotal, 0D) < 0 Then
                        .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@TotalAmount", _grandTotal)
                    End If
                    ' RoundOff and CessAmt become NULL only at exactly zero. A negative value,
                    ' such as a round-off of -0.40, is therefore stored, unlike the amounts above.
                    If Decimal.Compare(_cessTotal, 0D) = 0 Then
                        .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@RoundOff", _cessTotal)
                    End If
                    If Decimal.Compare(_cessTotal2, 0D) = 0 Then
                        .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@CessAmt", _cessTotal2)
                    End If

                    ' Blank remarks, delivery terms and shipping tax rate are stored as NULL
                    ' instead of empty strings. The bill number and PO number are stored as typed,
                    ' even when blank.
                    If r_other_remarks <> String.Empty Then
                        .Parameters.AddWithValue("@Remarks", r_other_remarks)
                    Else
                        .Parameters.AddWithValue("@Remarks", DBNull.Value)
                    End If

                    If r_delivery_terms <> String.Empty Then
                        .Parameters.AddWithValue("@DeliveryTerms", r_delivery_terms)
                    Else
                        .Parameters.AddWithValue("@DeliveryTerms", DBNull.Value)
                    End If

                    If r_ship_tax_rate <> String.Empty Then
                        .Parameters.AddWithValue("@ShippingTaxRate", r_ship_tax_rate)
                    Else
                        .Parameters.AddWithValue("@ShippingTaxRate", DBNull.Value)
                    End If

                    .Parameters.AddWithValue("@PurchaseBillNo", r_bill_no)

                    .Parameters.AddWithValue("@POOrderNo", r_po_order_no)
                    ' CreatedBy is filled from Defaults.CompanyName, not from a user name, and the
                    ' timestamp is the local time from Now().
                    .Parameters.AddWithValue("@ShippingCessRate", _defaultCessRate)
                    .Parameters.AddWithValue("@DocTaxMethod", _docTaxMethod.ToString())
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                    ' @Id is referenced only by the UPDATE text.
                    .Parameters.AddWithValue("@Id", _currentItemName)
                End With

                Try
                    cmd4.ExecuteNonQuery()
                    ' For a new row, "Select @@IDENTITY" runs on the same command, connection and
                    ' transaction and returns the identity value generated by the INSERT just
                    ' executed. GstTranId then keys every child row, the ledger entries and the
                    ' payment lookup.
                    If _currentItemName = String.Empty Then
                        cmd4.CommandText = "Select @@IDENTITY"
                        GstTranId = Convert.ToInt32(cmd4.ExecuteScalar)
                    Else
                        ' On update, the existing Id is converted implicitly from the string
                        ' _currentItemName, which therefore has to hold a whole number.
                        GstTranId = _currentItemName
                    End If
                Catch ex As Exception
                    ' If Rollback itself throws, only the rollback error is logged and shown, and
                    ' the method returns at once. Otherwise the connection is closed, the original
                    ' error is shown, and its first 250 characters are logged under the step tag.
                    Try
                        myTrans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Save 4")

                    Exit Sub
                End Try
            End Using
            ' Editing replaces the item rows rather than matching them. All old particulars of
            ' this document are deleted here, and the current ItemsTable rows are inserted afresh
            ' below, so grid rows removed by the user disappear and changed rows are rewritten,
            ' not merged.
            If _currentItemName <> String.Empty Then 'Update parameter delete 
                try_query = String.Empty
                try_query = try_query & "Delete from IndirectExpParticulars where IndirectTranId = @Id"
                Using cmd5 As New SqlCeCommand
                    With cmd5
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = try_query

                        .Parameters.AddWithValue("@Id", _currentItemName)
                    End With

                    Try
                        cmd5.ExecuteNonQuery()

                    Catch ex As Exception
                        Try
                            myTrans.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Save 8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Save 8")

                        Exit Sub
                    End Try
                End Using
            End If

            Dim Particulars_ID As String = String.Empty
            Dim ITEM_CODE As String = String.Empty
            Dim ITEM_NAME As String = String.Empty
            Dim UNIT As String = String.Empty
            Dim ACCOUNT_TYPE As String = String.Empty
            Dim items_qty As String = String.Empty
            Dim items_unit_price As String = String.Empty
            Dim items_dis_percent As String = String.Empty

            Dim cgstRate As String = String.Empty
            Dim sgstRate As String = String.Empty
            Dim igstRate As String = String.Empty
            Dim cessRate As String = String.Empty
            Dim amount As String = String.Empty
            Dim description As String = String.Empty
            Dim HSN As String = String.Empty

            ' The INSERT text is built once and reused by a new command for each item row.
            try_query = String.Empty
            try_query = try_query & "INSERT INTO IndirectExpParticulars (IndirectTranId, ItemSerialNo, ItemId, ItemName, Qty, Unit, PurchasePrice, Amount, CGSTRate, SGSTRate, IGSTRate, CessRate, Discount, Description, HSN) "
            try_query = try_query & "VALUES (@IndirectTranId, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @PurchasePrice, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @CessRate, @Discount, @Description, @HSN)"

            ' Every ItemsTable row is written in table order, with its Id column as ItemSerialNo.
            ' All values are passed as strings from ToString, so conversion to the column types is
            ' left to the database.
            For Each row As DataRow In ItemsTable.Rows
                Particulars_ID = row("Id").ToString
                ITEM_CODE = row("ItemId").ToString
                ITEM_NAME = row("ItemName").ToString
                HSN = row("HSN").ToString
                UNIT = row("UoM").ToString
                items_qty = row("Qty").ToString
                items_dis_percent = row("DiscountPercent").ToString
                items_unit_price = row("PurchasePrice").ToString
                amount = row("TotalPrice").ToString
                description = row("Description").ToString

                ' Only a "GST" voucher type keeps the four tax rates. For any other type,
                ' DBNull.Value.ToString yields an empty string, so those rates are sent as ""
                ' rather than as NULL.
                If r_voucher_type = "GST" Then
                    cgstRate = row("CgstRate").ToString
                    sgstRate = row("SgstRate").ToString
                    igstRate = row("IgstRate").ToString
                    cessRate = row("CessRate").ToString
                Else
                    cgstRate = DBNull.Value.ToString
                    sgstRate = DBNull.Value.ToString
                    igstRate = DBNull.Value.ToString
                    cessRate = DBNull.Value.ToString
                End If


                Using cmd3 As New SqlCeCommand
                    With cmd3
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = try_query

                        ' GstTranId links every item row to the header written above.
                        .Parameters.AddWithValue("@IndirectTranId", GstTranId)
                        .Parameters.AddWithValue("@OrderNo", r_po_order_no)
                        .Parameters.AddWithValue("@ItemSerialNo", Particulars_ID)
                        .Parameters.AddWithValue("@ItemId", ITEM_CODE)
                        .Parameters.AddWithValue("@ItemName", ITEM_NAME)
                        .Parameters.AddWithValue("@Qty", items_qty)
                        .Parameters.AddWithValue("@Unit", UNIT)
                        .Parameters.AddWithValue("@PurchasePrice", items_unit_price)
                        .Parameters.AddWithValue("@HSN", HSN)
                        .Parameters.AddWithValue("@Discount", items_dis_percent)
                        .Parameters.AddWithValue("@Amount", amount)
                        .Parameters.AddWithValue("@CGSTRate", cgstRate)
                        .Parameters.AddWithValue("@SGSTRate", sgstRate)
                        .Parameters.AddWithValue("@IGSTRate", igstRate)
                        .Parameters.AddWithValue("@CessRate", cessRate)
                        .Parameters.AddWithValue("@Description", description)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                    End With

                    ' A failure on any row rolls back the header, the earlier deletion and all
                    ' rows written before it in this loop.
                    Try
                        cmd3.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            myTrans.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Save 9 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Save 9")

                        Exit Sub
                    End Try
                End Using
            Next


            ' Subtotals use the same replace pattern as the item rows: on edit, the old subtotal
            ' rows are deleted before the rows from _taxSummary are inserted.
            If _currentItemName <> String.Empty Then
                try_query = String.Empty
                try_query = try_query & "Delete from IndirectExpSubTotals where IndirectTranId = @Id"
                Using cmd8 As New SqlCeCommand
                    With cmd8
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = try_query

                        .Parameters.AddWithValue("@Id", _currentItemName)
                    End With

                    Try
                        cmd8.ExecuteNonQuery()

                    Catch ex As Exception
                        Try
                            myTrans.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Save 12 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Save 12")

                        Exit Sub
                    End Try
                End Using
            End If

            try_query = String.Empty
            try_query = try_query & "INSERT INTO IndirectExpSubTotals (IndirectTranId, TotalName, TotalAmount) "
            try_query = try_query & "VALUES (@IndirectTranId, @TotalName, @TotalAmount)"

            ' Each row of _taxSummary becomes one subtotal, with its Text as the name
            ' and its Amount as the value.
            For Each row As DataRow In _taxSummary.Rows
                ' A failure while inserting a subtotal also undoes the header, the items and any
                ' deletions made earlier in the transaction.
                Using cmdST As New SqlCeCommand
                    With cmdST
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = try_query

                        .Parameters.AddWithValue("@IndirectTranId", GstTranId)
                        .Parameters.AddWithValue("@TotalName", row("Text").ToString)
                        .Parameters.AddWithValue("@TotalAmount", row("Amount").ToString)
                    End With

                    Try
                        cmdST.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            myTrans.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Save 13 RB")
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Save 13")

                        Exit Sub
                    End Try
                End Using
            Next
            ' Builds the ledger text from the voucher type and bill number. "GST" with "B-17"
            ' gives "GST Indirect Expense (Bill No. : B-17)", and a blank bill gives "GST Indirect
            ' Expense".
            Dim tran_desc As String = String.Empty
            If r_bill_no = String.Empty Then
                tran_desc = String.Format("{0} Indirect Expense", r_voucher_type)
            Else
                tran_desc = String.Format("{0} Indirect Expense (Bill No. : {1})", r_voucher_type, r_bill_no)
            End If

            try_query = String.Empty
            ' On edit, the existing debit row is found by TranType "Indirect Expense", TranId and
            ' AccountType "SUPPLIER", and then rewritten, including its supplier, date,
            ' description and amount. A new document inserts that row instead.
            If _currentItemName <> String.Empty Then
                try_query = try_query & "Update AccountRegister SET AccountId = @AccountId, TranDate = @TranDate, Description = @Description, DrAmt = @DrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where TranType = @TranType and TranId = @TranId and AccountType = @AccountType"
            Else
                try_query = try_query & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                try_query = try_query & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
            End If

            '-----------Account_Register save query---------------
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = myTrans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = try_query

                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", r_supplierId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DtpDate.Value.Date
                    .Parameters.AddWithValue("@Description", tran_desc)

                    ' The supplier is debited with the grand total, or with NULL if the total is
                    ' negative, so a zero total is stored as 0.
                    If Decimal.Compare(_grandTotal, 0D) < 0 Then
                        .Parameters.AddWithValue("@DrAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DrAmt", _grandTotal)
                    End If

                    .Parameters.AddWithValue("@TranType", "Indirect Expense")
                    .Parameters.AddWithValue("@TranId", GstTranId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        myTrans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Entry Save 4")

                    Exit Sub
                End Try
            End Using

            ' Looks for a payment already tied to this document. When one is found, its Id becomes
            ' paymentID and selects an update below; when there is none, paymentID stays 0 and an
            ' insert follows.
            Dim blnIsPaymentExistForCustomer As Boolean = False
            Dim paymentID As Int64

            try_query = String.Empty
            try_query = try_query & "Select Id from PaymentRegister WHERE IndirectExpId = @TranId"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = myTrans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = try_query

                    .Parameters.AddWithValue("@TranId", GstTranId.ToString)

                End With

                Using reader = cmd.ExecuteReader()
                    If reader.Read() Then
                        ' The Id is read through the transaction, so the lookup runs on the same
                        ' connection as the writes above.
                        If reader("Id") IsNot DBNull.Value Then
                            paymentID = CInt(reader("Id"))

                            blnIsPaymentExistForCustomer = True
                        Else
                            blnIsPaymentExistForCustomer = False
                        End If

                    Else
                        blnIsPaymentExistForCustomer = False
                    End If
                End Using
            End Using


            ' A positive paid amount creates or updates the payment and its ledger credit. A zero
            ' or blank amount instead removes any existing payment and its credit.
            If Val(r_amt_payment) > 0 Then

                ' The format string has one placeholder, so only the voucher type is used, giving
                ' for example "GST Indirect Expense Payment".
                Dim tran_desc_edit As String = String.Format("{0} Indirect Expense Payment", r_voucher_type, r_po_order_no)
                try_query = String.Empty
                If blnIsPaymentExistForCustomer Then
                    ' Only the INSERT writes AccountType and AccountId. The UPDATE changes date,
                    ' mode, reference, description, amount and remarks of the payment found by
                    ' IndirectExpId.
                    try_query = try_query & "UPDATE PaymentRegister SET TranDate = @TranDate, PaymentMode = @PaymentMode, PaymentRef = @PaymentRef, Description = @Description, Amount = @Amount, "
                    try_query = try_query & "Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE IndirectExpId = @IndirectExpId"
                Else
                    try_query = try_query & "INSERT INTO PaymentRegister (TranDate, AccountType, AccountId, PaymentMode, PaymentRef, Description, Amount, Remarks, IndirectExpId, CreatedBy, CreatedOn) "
                    try_query = try_query & "VALUES (@TranDate, @AccountType, @AccountId, @PaymentMode, @PaymentRef, @Description, @Amount, @Remarks, @IndirectExpId, @CreatedBy, @CreatedOn)"
                End If

                Using cmd22 As New SqlCeCommand
                    With cmd22
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = try_query

                        .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                        .Parameters.AddWithValue("@AccountId", r_supplierId)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DtpDate.Value.Date
                        .Parameters.AddWithValue("@PaymentMode", r_pay_mode)
                        .Parameters.AddWithValue("@PaymentRef", r_pay_ref)
                        .Parameters.AddWithValue("@Description", r_desc)
                        .Parameters.AddWithValue("@IndirectExpId", GstTranId.ToString)
                        .Parameters.AddWithValue("@Amount", r_amt_payment)

                        .Parameters.AddWithValue("@Remarks", "")
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    End With
                    Try
                        cmd22.ExecuteNonQuery()

                        ' A new payment's Id is read with @@IDENTITY so the ledger credit below
                        ' can use it as TranId. This order is required, because the credit row is
                        ' keyed by paymentID.
                        If blnIsPaymentExistForCustomer = False Then 'After executing insert query 
                            cmd22.CommandText = "Select @@IDENTITY"
                            paymentID = Convert.ToInt32(cmd22.ExecuteScalar)
                        End If
                    Catch ex As Exception
                        Try
                            myTrans.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Save 17 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Save 17")

                        Exit Sub
                    End Try
                End Using

                try_query = String.Empty
                ' The credit row is keyed by TranType "Indirect Exp Payment" and the payment's Id,
                ' not the expense Id, so it follows the payment record.
                If blnIsPaymentExistForCustomer Then
                    try_query = try_query & "Update AccountRegister SET AccountId = @AccountId, TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where TranType = @TranType and TranId = @TranId and AccountType = @AccountType"
                Else
                    try_query = try_query & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                    try_query = try_query & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                End If


                Using cmd2 As New SqlCeCommand
                    With cmd2
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = try_query

                        .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                        .Parameters.AddWithValue("@AccountId", r_supplierId)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DtpDate.Value.Date
                        .Parameters.AddWithValue("@Description", tran_desc_edit)
                        If Val(r_amt_payment) <= 0 Then
                            .Parameters.AddWithValue("@CrAmt", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@CrAmt", r_amt_payment)
                        End If

                        .Parameters.AddWithValue("@TranType", "Indirect Exp Payment")
                        .Parameters.AddWithValue("@TranId", paymentID)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    End With

                    Try
                        cmd2.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            myTrans.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Save 16 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Save 16")

                        Exit Sub
                    End Try
                End Using

            Else
                ' Without a positive payment, the ledger credit keyed by paymentID is deleted
                ' first, then any payment with this IndirectExpId. When no payment existed,
                ' paymentID is 0 and the first delete uses that value.
                try_query = String.Empty
                try_query = try_query & "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = try_query

                        .Parameters.AddWithValue("@TranType", "Indirect Exp Payment")
                        .Parameters.AddWithValue("@TranId", paymentID)


                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            myTrans.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Save 18 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Save 18")

                        Exit Sub
                    End Try
                End Using

                try_query = String.Empty
                try_query = try_query & "Delete from PaymentRegister WHERE IndirectExpId = @Id"
                ' Deleting by IndirectExpId removes every payment row for this document, not only
                ' the one whose Id was read above.
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = try_query
                        .Parameters.AddWithValue("@Id", GstTranId.ToString)

                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            myTrans.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Save 20 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Save 20")

                        Exit Sub
                    End Try
                End Using
            End If


            ' Commit with CommitMode.Immediate flushes the changes to the database file at commit
            ' time. The form updates its own state only after this succeeds.
            myTrans.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
            ' After the first save, _currentItemName takes the new Id, so another save from this
            ' form instance updates that record instead of inserting it again. Updates show no
            ' success message, clear _currentClientName and set _isEditing.
            If _currentItemName = String.Empty Then
                _currentItemName = GstTranId.ToString
                _currentClientName = r_po_order_no
                _hasSaved = True
                DatabaseLogging.LogEvent(String.Format("Indirect expense ID'{0}' saved successfully", GstTranId), "User", "IndExp Save")


                MessageBox.Show(String.Format("Indirect Expense Added Successfully", r_po_order_no), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                _currentClientName = ""
                _isEditing = True
                DatabaseLogging.LogEvent(String.Format("Indirect expense ID '{0}' updated successfully", GstTranId), "User", "IndExp Save")

            End If
            ' A source of "Save" ends here; other sources continue to the print preview for this
            ' document.
            If source = "Save" Then
                Me.Close()
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor

            ' The dashboard's document type and number are set to this expense before the preview
            ' is shown.
            DashboardForm.DocumentType = "INDIRECT EXPENSE"
            DashboardForm.DocumentNumber = GstTranId.ToString
            Cursor = Cursors.WaitCursor

            ' The preview opens only when this form has an owner and the preview is not already
            ' visible, and its owner is chosen by the owner's Name. Any other owner name shows
            ' nothing, and the form closes either way.
            If Me.Owner IsNot Nothing AndAlso PrintPreviewForm2.Visible = False Then
                Select Case Me.Owner.Name
                    Case "frmsearchgstexpenses"
                        PrintPreviewForm2.Show(GstExpenseSearchForm)
                    Case "frmdashboard"
                        PrintPreviewForm2.Show(DashboardForm)
                End Select
            End If
            Cursor = Cursors.Default
            ' The preview is shown with the search form or the dashboard as its owner, not this
            ' form, so closing this form here leaves the preview open.
            Me.Close()

            Exit Sub
        End If
    End Sub
End Class
