' Saves the purchase bill shown on the form to the SQL Server Compact database, either as a new
' bill or over an existing one, after checking rights, required fields, items, total, state and
' supplier. All writes run on _connection inside one SqlCeTransaction, in this order: the
' ProductPurchases header, its extras, line items, the supplier's account register debit, stock
' credits in ItemRegister, the counters, payment entries, purchase order closing, payment status
' and the TCS register, then a commit. ItemCode decides between insert and update at every step.
' After a first successful save it holds the new row Id, so the next save from the form updates
' the same rows.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseEntryForm
    Inherits Form

    ''' <summary>
    ''' Pass "Save" as action to stay on the form with a success message; any other value hands the
    ''' saved bill to the print preview and closes the form. The sub returns early, with nothing
    ''' written, on denied rights, a declined confirmation or a failed validation, and returns after
    ''' a rollback when a database write fails.
    ''' </summary>
    Private Sub SavePurchaseBill(ByVal action As String)
        ' billId only picks which right and which prompt apply. An empty ItemCode means the bill
        ' has no row yet, so Add is checked; any other value means an existing bill, so Update is
        ' checked.
        Dim billId As String = ItemCode

        'confirmation message box to confirm saving
        If billId = String.Empty Then
            ' Adding and updating are checked against separate rights. The confirmation prompt
            ' appears only when DashboardForm.ConfirmActions is on.
            If UserRights.IsAllowed("purchase_bill", "Add") = False Then
                ' Denied rights stop the save before any field is validated, so the error icons
                ' further down keep whatever state they had.
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                If DashboardForm.ConfirmActions Then
                    ' Answering No returns at once, with no field validated and the connection
                    ' never opened.
                    Dim confirmResult As DialogResult = MessageBox.Show("Are you sure to save purchase bill?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If confirmResult = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        Else
            If UserRights.IsAllowed("purchase_bill", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                If DashboardForm.ConfirmActions Then
                    Dim confirmResult As DialogResult = MessageBox.Show("Are you sure to update purchase bill?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If confirmResult = DialogResult.No Then
                        Exit Sub
                    End If
                End If

            End If
        End If

        'check for necessary fields
        Dim missingFields As Boolean = False
        ' missingFields gathers every failure, so all empty required fields get their icons in one
        ' pass before the single message. For the state, the icon is only switched on here; a
        ' filled state keeps its icon until the exact-match check further down clears or sets it.
        If Trim(StateComboBox.Text) = "" Then
            missingFields = True
            If Trim(StateComboBox.Text) = "" Then
                StateErrorPicture.Visible = True
            Else
                StateErrorPicture.Visible = False
            End If
        End If

        If Trim(VendorComboBox.Text) = "" Then
            missingFields = True
            VendorErrorIcon.Visible = True
        Else
            VendorErrorIcon.Visible = False
        End If

        ' The shipping amount is required only while ShippingCheckBox is ticked, and unticking it
        ' hides the icon even if the box is blank. A typed "0" passes this blank check and is
        ' caught later by the _shippingAmount check.
        If ShippingCheckBox.Checked = True And
          Trim(ShippingAmountTextBox.Text) = "" Then
            missingFields = True
            ShippingErrorPicture.Visible = True
        Else
            ShippingErrorPicture.Visible = False
        End If
        ' Shipping tax is demanded only on GST bills with shipping ticked. A non-GST bill may
        ' leave it blank, which ends up as a NULL ShippingTaxRate on the header.
        If ShippingCheckBox.Checked = True And
             Trim(ShippingTaxComboBox.Text) = "" And
             PurchaseTypeComboBox.SelectedItem.ToString() = "GST" Then
            missingFields = True
            ShippingTaxErrorPicture.Visible = True
        Else
            ShippingTaxErrorPicture.Visible = False
        End If
        'If missing, display message
        If missingFields Then
            ' One message covers every missing field; the icons set above show the user which
            ' ones.
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        'check for product items

        If ItemsGrid.RowCount <= 0 Then
            ' The grid row count guards against an empty bill, while the rows actually written
            ' later are read from ItemsTable. Focus moves to the item name box so the user can add
            ' an item straight away.
            ItemNameBox.Focus()
            MessageBox.Show("Please add atleast one item in purchase bill!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'check total amount
        If _grandTotal < 0 Then
            ' A total of exactly zero passes this check. It is then stored as a NULL TotalAmount
            ' on the header but as a 0 debit in the account register.
            MessageBox.Show("Total amount cannot be less than zero!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'validate places of supply
        If Trim(StateComboBox.Text) <> "" Then
            ' FindStringExact returns -1 when the typed text is not exactly one of the list
            ' entries, so a partial or misspelled state passes the blank check but is rejected
            ' here. A valid entry clears any icon left on from an earlier attempt.
            If StateComboBox.FindStringExact(StateComboBox.Text) < 0 Then
                StateErrorPicture.Visible = True
                ' Focus returns to the state box so the user can pick a listed entry.
                MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                StateComboBox.Focus()
                Exit Sub
            Else
                StateErrorPicture.Visible = False
            End If
        End If

        'declare variables
        Dim billNo As String = Trim(BillNoBox.Text).ToUpper
        ' For a new bill, purchaseId, purchaseTrackId and stockTrackerId come from the Trackers
        ' counters. For an edit they stay empty until PurchaseId and StockTrackerId are read back
        ' from the stored header after it is updated.
        Dim purchaseId As String = String.Empty
        Dim purchaseTrackId As String = String.Empty
        Dim stockTrackerId As String = String.Empty
        ' The supplier is found by the exact trimmed company name in the vendor box. An empty
        ' result stops the save with the message below, before the connection is opened.
        Dim supplierId As String = BillingData.GetActiveSupplierIdByCompany(Trim(VendorComboBox.Text))
        Dim remarks As String = Trim(RemarksTextBox.Text)
        Dim purchaseType As String = String.Empty
        Dim poNumber As String = Trim(PurchaseOrderTextBox.Text)
        Dim placeOfSupply As String = Trim(StateComboBox.Text)
        Dim creditPeriod As String = Trim(CreditPeriodComboBox.Text)
        Dim eWayBill As String = Trim(EwayBillTextBox.Text)
        Dim shippingTaxRate As String = String.Empty
        Dim paymentMode As String = String.Empty
        Dim paymentRef As String = Trim(TransactionIdTextBox.Text)
        Dim paymentDescription As String = String.Empty
        Dim isIgstInvoice As Boolean = False
        ' tranId becomes the numeric Id of the ProductPurchases row. It links the extras, line
        ' items, account and item register entries, payment link and TCS row to this bill.
        Dim tranId As Integer
        ' Every command after the connection opens is attached to this one transaction, so no row
        ' is committed until the commit near the end.
        Dim transaction As SqlCeTransaction
        Dim query As String
        Dim billDescription As String

        'if supplier account is not enabled, then exit the sub
        If supplierId = String.Empty Then
            MessageBox.Show("Oops!! Supplier account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If DatabaseChecks.IsPartyAvailable(supplierId.ToString, "SUPPLIER") Then
                MessageBox.Show("Oops!! Supplier account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' Every item row stores IsIGSTInvoice, which is the inverse of _isIntraState.
        If _isIntraState = True Then
            isIgstInvoice = False
        Else
            isIgstInvoice = True
        End If

        ' This catches a ticked shipping box whose _shippingAmount is zero or negative, for
        ' example an amount box holding "0", which the blank check let through. When the box is
        ' unticked it simply clears the icon.
        If ShippingCheckBox.Checked = True And _shippingAmount <= 0 Then
            ShippingErrorPicture.Visible = True
            ShippingAmountTextBox.Focus()
            MessageBox.Show("Enter Valid Shipping Amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ShippingErrorPicture.Visible = False
        End If

        ' Val reads the leading number of the text, so "18" or "18 %" gives 18 and the trimmed
        ' text is kept as the rate. An empty box or "0" gives 0, which leaves shippingTaxRate
        ' empty and stores NULL later.
        If Val(ShippingTaxComboBox.Text) > 0 Then
            shippingTaxRate = Trim(ShippingTaxComboBox.Text)
        End If


        'assign payment mode
        Select Case PaymentModeComboBox.SelectedItem
            ' Each known mode sets a stored mode name and a description, and a typed transaction
            ' id is appended to the description. For example, Cheque with reference 000123 gives
            ' "Cheque Payment (Cheque No. : 000123)". Cash leaves the reference out of its
            ' description, but paymentRef is still saved with the payment.
            Case "Cash"
                paymentDescription = "Cash Payment"
                paymentMode = "Cash"
            Case "Cheque"
                paymentMode = "Cheque"
                paymentDescription = "Cheque Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Cheque No. : " + paymentRef + ")"
                End If
            ' The list entry "Card Payment" is stored under the shorter mode name "Card".
            Case "Card Payment"
                paymentMode = "Card"
                paymentDescription = "Card Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Ending with " + paymentRef + ")"
                End If
            Case "Mobile Wallet"
                paymentMode = "Mobile Wallet"
                paymentDescription = "Mobile Wallet Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Txn. ID : " + paymentRef + ")"
                End If
            Case "Demand Draft"
                paymentMode = "Demand Draft"
                paymentDescription = "Demand Draft Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (DD No. : " + paymentRef + ")"
                End If
            Case "Bank Transfer"
                paymentMode = "Bank Transfer"
                paymentDescription = "Bank Transfer Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Txn. ID : " + paymentRef + ")"
                End If
            Case Else
                ' Any other list entry is stored under its own text with the generic "Bank
                ' Payment" description. This needs an item selected in the list, since ToString is
                ' called on SelectedItem.
                paymentMode = PaymentModeComboBox.SelectedItem.ToString()
                paymentDescription = "Bank Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Txn. ID : " + paymentRef + ")"
                End If
        End Select

        'declare variables for Amount and Bill Type
        Dim paidAmount As String = String.Empty
        ' paidAmount holds Val's numeric result as text, so "250.50" becomes "250.5", and a blank
        ' box leaves it empty. The payment branch further down runs only when this value reads
        ' above 0 and no tagged purchase order payment is being moved.
        If Trim(PaidAmountTextBox.Text) <> "" Then
            paidAmount = Val(Trim(PaidAmountTextBox.Text))
        End If
        ' purchaseType is the selected list text, such as "GST". It goes to the header, each line
        ' item, the item register's TranType and the bill description.
        purchaseType = PurchaseTypeComboBox.SelectedItem.ToString()

        query = String.Empty
        ' The connection opens only after all checks have passed, so every early exit above leaves
        ' it closed. The transaction begins at once, and the tracker read that follows runs inside
        ' it.
        _connection.Open()
        transaction = _connection.BeginTransaction()

        'get next tracker id and transaction id
        If ItemCode = String.Empty Then
            ' The counters are read inside the transaction and written back near the end, so a
            ' rollback leaves them unchanged and the same numbers are given out on the next
            ' attempt. Example: StockTrackId 41 and PurchaseTrackId 17 give stockTrackerId "42",
            ' purchaseId "P-18" and purchaseTrackId "18".
            Using command As New SqlCeCommand
                command.Transaction = transaction
                command.Connection = _connection
                command.CommandType = CommandType.Text
                command.CommandText = "Select StockTrackId, PurchaseTrackId from Trackers"
                Using reader As SqlCeDataReader = command.ExecuteReader
                    If reader.Read() Then
                        If reader("StockTrackId") IsNot DBNull.Value Then
                            ' CInt results are put into String variables, so the ids travel as
                            ' text into every parameter that uses them.
                            stockTrackerId = CInt(reader("StockTrackId")) + 1
                        Else
                            ' A NULL counter starts that sequence at 1.
                            stockTrackerId = "1"
                        End If

                        If reader("PurchaseTrackId") IsNot DBNull.Value Then
                            purchaseId = "P-" + CStr(CInt(reader("PurchaseTrackId")) + 1)
                            purchaseTrackId = CInt(reader("PurchaseTrackId")) + 1
                        Else
                            purchaseId = "P-1"
                            purchaseTrackId = 1
                        End If
                    Else
                        ' With no Trackers row at all, both sequences start at 1, the same as with
                        ' NULL counters.
                        stockTrackerId = 1
                        purchaseId = "P-1"
                        purchaseTrackId = 1
                    End If
                End Using
            End Using
        End If

        ' The update leaves PurchaseId, StockTrackerId, TaxMethod, ShowStatus and the Created
        ' columns as first stored. It writes the editor and time into UpdatedBy and UpdatedOn
        ' through @CreatedBy and @CreatedOn. Status is reset to UNPAID here and may be raised to
        ' PAID or PARTIAL by the status steps further down.
        If ItemCode <> String.Empty Then
            query = query & "Update ProductPurchases set PBillNo = @PBillNo, SupplierId = @SupplierId, " &
                "PurchaseDate = @PurchaseDate, PlaceofSupply = @PlaceofSupply, PONumber = @PONumber, " &
                "Remarks = @Remarks, SubTotal = @SubTotal, CGST = @CGST, SGST = @SGST, IGST = @IGST, " &
                "CessAmt = @CessAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, DiscountAmt = @DiscountAmt, " &
                "TotalAmount = @TotalAmount, PurchaseType = @PurchaseType, CreditPeriod = @CreditPeriod, " &
                "EWayBill = @EWayBill, ShippingTaxRate = @ShippingTaxRate, POId = @POId, " &
                "DueDate = @DueDate, PODate = @PODate, Status = @Status, " &
                "ShippingCessRate = @ShippingCessRate, TCS = @TCS, TCSAmt = @TCSAmt, " &
                "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"

        Else
            ' A new header carries the generated PurchaseId and StockTrackerId, and the line items
            ' and item register rows repeat both values.
            query = query & "INSERT INTO ProductPurchases (PurchaseId, PBillNo, SupplierId, PurchaseDate, " &
                "PlaceofSupply, PONumber, Remarks, SubTotal, CGST, SGST, IGST, " &
                "CessAmt, ShippingAmt, RoundOff, DiscountAmt, TotalAmount, " &
                "PurchaseType, StockTrackerId, TaxMethod, CreatedBy, CreatedOn, " &
                "CreditPeriod, EWayBill, ShippingTaxRate, POId, DueDate, PODate, Status, ShowStatus, " &
                "ShippingCessRate, TCS, TCSAmt) "
            query = query & "VALUES (@PurchaseId, @PBillNo, @SupplierId, @PurchaseDate, " &
                "@PlaceofSupply, @PONumber, @Remarks, @SubTotal, @CGST, @SGST, @IGST, " &
                "@CessAmt, @ShippingAmt, @RoundOff, @DiscountAmt, @TotalAmount, " &
                "@PurchaseType, @StockTrackerId, @TaxMethod, @CreatedBy, @CreatedOn, " &
                "@CreditPeriod, @EWayBill, @ShippingTaxRate, @POId, @DueDate, @PODate, @Status, @ShowStatus, " &
                "@ShippingCessRate, @TCS, @TCSAmt)"
        End If


        ' One command receives the parameters for both statement forms. After it runs, the same
        ' command is reused for the read-backs, which keeps @Id bound to ItemCode.
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                ' For a new bill ItemCode is empty, but the insert text does not refer to @Id.
                .Parameters.AddWithValue("@Id", ItemCode)
                .Parameters.AddWithValue("@PurchaseId", purchaseId)
                .Parameters.AddWithValue("@PBillNo", billNo)
                .Parameters.AddWithValue("@SupplierId", supplierId)
                ' Only the date part of the bill date is stored, while CreatedOn keeps the full
                ' time from Now.
                .Parameters.Add("@PurchaseDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Remarks", remarks)
                .Parameters.AddWithValue("@PlaceofSupply", placeOfSupply)
                .Parameters.AddWithValue("@PONumber", poNumber)
                ' A zero or negative sub total is stored as NULL rather than 0, so a bill with no
                ' taxable value reads back as NULL here.
                If SubTotal <= 0 Then
                    .Parameters.AddWithValue("@SubTotal", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotal", SubTotal)
                End If

                If AmountPaid <= 0 Then
                    .Parameters.AddWithValue("@CGST", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CGST", AmountPaid)
                End If
                If Balance <= 0 Then
                    .Parameters.AddWithValue("@SGST", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SGST", Balance)
                End If
                ' IGST, shipping, discount and grand total follow the same rule: only positive
                ' values are stored, and anything else becomes NULL.
                If _igstAmount <= 0 Then
                    .Parameters.AddWithValue("@IGST", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@IGST", _igstAmount)
                End If
                If _shippingAmount <= 0 Then
                    .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAmt", _shippingAmount)
                End If
                ' Round off and cess are tested with = 0, so a negative value, such as a round off
                ' of -0.40, is stored as is. Only exactly 0 becomes NULL.
                If _roundOff = 0 Then
                    .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RoundOff", _roundOff)
                End If
                If _discountAmount <= 0 Then
                    .Parameters.AddWithValue("@DiscountAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DiscountAmt", _discountAmount)
                End If
                If _grandTotal <= 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", _grandTotal)
                End If
                If _cessAmount = 0 Then
                    .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", _cessAmount)
                End If

                ' TCS columns are filled only when Defaults.ShowTax is on and TaxRate is above 0.
                ' TCS then takes TcsComboBox.SelectedValue and TCSAmt takes TaxRate. If either
                ' condition fails, both columns are NULL.
                If Defaults.ShowTax Then
                    If TaxRate > 0 Then
                        .Parameters.AddWithValue("@TCS", TcsComboBox.SelectedValue)
                        .Parameters.AddWithValue("@TCSAmt", TaxRate)
                    Else
                        .Parameters.AddWithValue("@TCS", DBNull.Value)
                        .Parameters.AddWithValue("@TCSAmt", DBNull.Value)
                    End If
                Else
                    .Parameters.AddWithValue("@TCS", DBNull.Value)
                    .Parameters.AddWithValue("@TCSAmt", DBNull.Value)
                End If

                ' _shippingCessRate is written as it stands, with no NULL substitution for zero.
                .Parameters.AddWithValue("@ShippingCessRate", _shippingCessRate)


                ' An empty shippingTaxRate, which comes from a blank or zero tax box, is stored as
                ' NULL.
                If shippingTaxRate <> String.Empty Then
                    .Parameters.AddWithValue("@ShippingTaxRate", shippingTaxRate)
                Else
                    .Parameters.AddWithValue("@ShippingTaxRate", DBNull.Value)
                End If

                .Parameters.AddWithValue("@PurchaseType", purchaseType)
                ' DashboardForm.DefaultTaxMethod reaches only the insert. An updated bill keeps
                ' the tax method it was first saved with.
                .Parameters.AddWithValue("@TaxMethod", DashboardForm.DefaultTaxMethod)
                .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                .Parameters.AddWithValue("@CreditPeriod", creditPeriod)
                .Parameters.AddWithValue("@EWayBill", eWayBill)
                .Parameters.AddWithValue("@POId", ItemDescription)
                .Parameters.Add("@DueDate", SqlDbType.DateTime).Value = DueDatePicker.Value.Date
                ' ShowStatus is used only by the insert. Both statements write Status as UNPAID at
                ' this stage.
                .Parameters.AddWithValue("@ShowStatus", True)
                .Parameters.AddWithValue("@Status", "UNPAID")
                ' The PO date is saved only when a PO number is typed; otherwise it is NULL,
                ' whatever the picker shows.
                If poNumber = String.Empty Then
                    .Parameters.AddWithValue("@PODate", DBNull.Value)
                Else
                    .Parameters.Add("@PODate", SqlDbType.DateTime).Value = PoDatePicker.Value.Date
                End If
                ' Defaults.CompanyName is recorded as the creator of new rows and, through the
                ' same parameter, as the updater on edits.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With
            Try
                ' On an edit, PurchaseId and StockTrackerId are read back from the stored row
                ' because they are not regenerated, and the soft deletes and inserts that follow
                ' need the stored StockTrackerId. tranId takes ItemCode through an implicit
                ' string-to-Integer conversion. A new bill takes its Id from @@IDENTITY, the last
                ' identity created on this connection, which here is the header just inserted.
                cmd.ExecuteNonQuery()
                If ItemCode <> String.Empty Then
                    cmd.CommandText = "Select PurchaseId from ProductPurchases where Id = @Id"
                    purchaseId = Convert.ToString(cmd.ExecuteScalar())
                    cmd.CommandText = "Select StockTrackerId from ProductPurchases where Id = @Id"
                    stockTrackerId = Convert.ToString(cmd.ExecuteScalar())
                    tranId = ItemCode
                Else
                    cmd.CommandText = "Select @@IDENTITY"
                    tranId = Convert.ToInt32(cmd.ExecuteScalar())
                End If
            Catch ex As Exception
                ' Every write in this sub uses this handler. Rollback is tried first; if it
                ' throws, only that error is logged, a message is shown and the sub exits without
                ' closing the connection. After a successful rollback the connection is closed,
                ' the user is told, and the first 250 characters of the original exception are
                ' logged with a step label.
                Try
                    transaction.Rollback()
                Catch exx As Exception
                    DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Purchase Entry Save 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Purchase Entry Save 1")
                Exit Sub
            End Try
        End Using

        'insert the extras, or update them if they already exist
        query = String.Empty
        ' IsPaid chooses the extras statement: False inserts a ProductPurchaseExtras row and True
        ' updates the existing one. This sub sets IsPaid to True after each successful save, so a
        ' second save from the same form updates the row the first save inserted.
        If IsPaid = False Then
            query = query & "INSERT INTO ProductPurchaseExtras (PurchaseId, DeliveryNoteNo, VehicleNo, " &
                "Shipping, Transporter, TransporterGSTIN, Misc) "
            query = query & "VALUES (@PurchaseId, @DeliveryNoteNo, @VehicleNo, " &
                "@Shipping, @Transporter, @TransporterGSTIN, @Misc)"
        Else
            query = query & "UPDATE ProductPurchaseExtras SET DeliveryNoteNo = @DeliveryNoteNo, " &
                "VehicleNo = @VehicleNo, Shipping = @Shipping, Transporter = @Transporter, " &
                "TransporterGSTIN = @TransporterGSTIN, Misc = @Misc "
            query = query & "WHERE PurchaseId = @PurchaseId"
        End If


        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                ' Extras are keyed by tranId, the numeric header Id, not by the "P-n" PurchaseId
                ' text.
                .Parameters.AddWithValue("@PurchaseId", tranId)
                .Parameters.AddWithValue("@DeliveryNoteNo", DeliveryNote)
                .Parameters.AddWithValue("@VehicleNo", VehicleNo)
                .Parameters.AddWithValue("@Shipping", ShippingMethod)
                .Parameters.AddWithValue("@Transporter", TransporterName)
                .Parameters.AddWithValue("@TransporterGSTIN", TransporterGstin)
                .Parameters.AddWithValue("@Misc", MiscDetails)
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch exx As Exception
                    DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Purchase Entry Save 1.1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Purchase Entry Save 1.1")
                Exit Sub
            End Try
        End Using

        'delete old purchase particulars if editing
        If ItemCode <> String.Empty Then
            ' On an edit, old line items are soft deleted by StockTrackerId and every current row
            ' is inserted again further down. This sub never updates a line item in place, so a
            ' row removed on the form simply stays marked Deleted.
            query = String.Empty
            query = query & "UPDATE PurchaseParticulars SET Deleted = @Deleted, " &
                "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE StockTrackerId = @StockTrackerId"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    ' @CreatedBy and @CreatedOn fill UpdatedBy and UpdatedOn on the rows being
                    ' marked.
                    .Parameters.AddWithValue("@Deleted", True)
                    ' Only edits reach this block, so stockTrackerId is the value read back from
                    ' the stored header.
                    .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Purchase Entry Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Purchase Entry Save 2")
                    Exit Sub
                End Try
            End Using
        End If


        'insert into purchase particulars
        Dim itemId As String = String.Empty
        Dim uom As String = String.Empty
        Dim qty As String = String.Empty
        Dim purchasePrice As String = String.Empty
        Dim totalPrice As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim priceBeforeDiscount As String = String.Empty
        Dim discount As String = String.Empty
        Dim lineDescription As String = String.Empty

        query = String.Empty
        ' The statement text is built once and reused for every row; each row gets a fresh command
        ' with its own parameters.
        query = query & "INSERT INTO PurchaseParticulars (PurchaseTranId, " &
            "PurchaseId, PurchaseType, PBillNo, ProductId, UoM, Qty, " &
            "PurchasePrice, TotalPrice, CGSTRate, SGSTRate, " &
            "IGSTRate, StockTrackerId, IsIGSTInvoice, CreatedBy, CreatedOn, " &
            "CessRate, PriceBeforeDiscount, Discount, Description) "
        query = query & "VALUES (@PurchaseTranId, " &
            "@PurchaseId, @PurchaseType, @PBillNo, @ProductId, @UoM, @Qty, " &
            "@PurchasePrice, @TotalPrice, @CGSTRate, @SGSTRate, " &
            "@IGSTRate, @StockTrackerId, @IsIGSTInvoice, @CreatedBy, @CreatedOn, " &
            "@CessRate, @PriceBeforeDiscount, @Discount, @Description)"
        ' Rows come from ItemsTable, with one insert per row. All rows share tranId, purchaseId
        ' and stockTrackerId.
        For Each row As DataRow In ItemsTable.Rows
            ' Cells are read with ToString, so a DBNull cell becomes an empty string.
            ' PriceBeforeDiscount is the only one turned back into NULL below.
            itemId = row("ItemId").ToString()
            uom = row("UoM").ToString()
            qty = row("Qty").ToString()
            purchasePrice = row("PurchasePrice").ToString()
            totalPrice = row("TotalPrice").ToString()
            discount = row("DiscountPercent").ToString()
            priceBeforeDiscount = row("PriceBeforeDiscount").ToString()
            lineDescription = row("Description").ToString()

            ' Rates are taken from the row only for GST bills. For other types
            ' DBNull.Value.ToString() yields an empty string, so the rate parameters carry ""
            ' rather than a database NULL.
            If PurchaseTypeComboBox.SelectedItem.ToString() = "GST" Then
                cgstRate = row("CgstRate").ToString()
                sgstRate = row("SgstRate").ToString()
                igstRate = row("IgstRate").ToString()
                cessRate = row("CessRate").ToString()
            Else
                cgstRate = DBNull.Value.ToString()
                sgstRate = DBNull.Value.ToString()
                igstRate = DBNull.Value.ToString()
                cessRate = DBNull.Value.ToString()
            End If

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    ' tranId is passed as text for PurchaseTranId, while IsIGSTInvoice is passed
                    ' as a Boolean.
                    .Parameters.AddWithValue("@PurchaseTranId", tranId.ToString())
                    .Parameters.AddWithValue("@PurchaseId", purchaseId)
                    .Parameters.AddWithValue("@PurchaseType", purchaseType)
                    .Parameters.AddWithValue("@PBillNo", billNo)
                    .Parameters.AddWithValue("@ProductId", itemId)
                    .Parameters.AddWithValue("@UoM", uom)
                    .Parameters.AddWithValue("@Qty", qty)
                    .Parameters.AddWithValue("@PurchasePrice", purchasePrice)
                    .Parameters.AddWithValue("@TotalPrice", totalPrice)
                    .Parameters.AddWithValue("@CGSTRate", cgstRate)
                    .Parameters.AddWithValue("@SGSTRate", sgstRate)
                    .Parameters.AddWithValue("@IGSTRate", igstRate)
                    .Parameters.AddWithValue("@CessRate", cessRate)
                    .Parameters.AddWithValue("@Discount", discount)
                    ' A blank pre-discount price is stored as NULL.
                    If priceBeforeDiscount = String.Empty Then
                        .Parameters.AddWithValue("@PriceBeforeDiscount", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@PriceBeforeDiscount", priceBeforeDiscount)
                    End If
                    .Parameters.AddWithValue("@Description", lineDescription)
                    .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                    .Parameters.AddWithValue("@IsIGSTInvoice", isIgstInvoice)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    ' A failure on any row rolls back the whole save, including the header and any
                    ' rows already inserted by this loop.
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Purchase Entry Save 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Purchase Entry Save 3")
                    Exit Sub
                End Try
            End Using
        Next

        'insert into or update account register

        billDescription = String.Empty
        ' The description is shared by the account register debit and every item register row.
        ' Example: type "GST", Id "P-18" and bill number "AB12" give "GST Purchase Bill (ID :
        ' P-18, Bill No. : AB12)"; with no bill number the Bill No. part is left out.
        If billNo = String.Empty Then
            billDescription = String.Format("{0} Purchase Bill (ID : {1})", purchaseType, purchaseId)
        Else
            billDescription = String.Format("{0} Purchase Bill (ID : {1}, Bill No. : {2})", purchaseType, purchaseId, billNo)
        End If

        query = String.Empty
        ' An edit rewrites the existing debit matched by TranType "Purchase", this bill's TranId
        ' and AccountType "SUPPLIER", so a changed supplier moves the debit to the new AccountId.
        ' A new bill inserts that debit.
        If ItemCode <> String.Empty Then
            query = query & "Update AccountRegister SET AccountId = @AccountId, " &
                "TranDate = @TranDate, Description = @Description, DrAmt = @DrAmt, " &
                "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where TranType = @TranType and TranId = @TranId and AccountType = @AccountType"
        Else
            query = query & "INSERT INTO AccountRegister (AccountType, AccountId, " &
                "TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            query = query & "VALUES (@AccountType, @AccountId, " &
                "@TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
        End If

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                .Parameters.AddWithValue("@AccountId", supplierId)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Description", billDescription)
                ' Negative totals were rejected before the connection opened, so the debit here is
                ' _grandTotal, zero included.
                If _grandTotal < 0 Then
                    .Parameters.AddWithValue("@DrAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DrAmt", _grandTotal)
                End If
                .Parameters.AddWithValue("@TranType", "Purchase")
                .Parameters.AddWithValue("@TranId", tranId)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch exx As Exception
                    DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Purchase Entry Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Purchase Entry Save 4")
                Exit Sub
            End Try
        End Using

        'delete old from item register if editing
        If ItemCode <> String.Empty Then
            ' On an edit, the old bill's stock rows are soft deleted by StockTrackerId before the
            ' current items are credited again. This keeps a quantity changed during editing from
            ' being counted twice.
            query = String.Empty
            query = query & "UPDATE ItemRegister SET Deleted = @Deleted, " &
                "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE StockTrackerId = @StockTrackerId"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Purchase Entry Save 5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Purchase Entry Save 5")
                    Exit Sub
                End Try
            End Using
        End If

        'insert into item register
        query = String.Empty
        ' Each item row credits its quantity to stock as a PURCHASE entry tagged with the bill's
        ' tranId and StockTrackerId. The soft delete above matches on that StockTrackerId when the
        ' bill is edited later.
        query = query & "INSERT INTO ItemRegister (Type, TranId, TranType, TranDate, " &
            "ItemId, Description, CrQty, StockTrackerId, CreatedBy, CreatedOn) "
        query = query & "VALUES (@Type, @TranId, @TranType, @TranDate, " &
            "@ItemId, @Description, @CrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"

        For Each itemRow As DataRow In ItemsTable.Rows
            itemId = itemRow("ItemId").ToString()
            qty = itemRow("Qty").ToString()
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@Type", "PURCHASE")
                    .Parameters.AddWithValue("@TranId", tranId)
                    ' TranType here carries the purchase type, such as "GST", unlike the fixed
                    ' "Purchase" used in the account register.
                    .Parameters.AddWithValue("@TranType", purchaseType)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@Description", billDescription)
                    ' CrQty is the row quantity as text; a purchase only adds stock, so no debit
                    ' quantity is written.
                    .Parameters.AddWithValue("@CrQty", qty)
                    .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Purchase Entry Save 6 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Purchase Entry Save 6")
                    Exit Sub
                End Try
            End Using
        Next


        'store the incremented tracker and transaction id for stock and purchase
        query = String.Empty
        ' Counters are written only for a new bill and only after every row that uses them has
        ' been inserted, all within the same transaction, so a rolled-back save does not use up a
        ' number. The statement has no WHERE clause, so it sets the counters on every Trackers
        ' row.
        If ItemCode = String.Empty Then
            query = query & "Update Trackers SET StockTrackId = @StockTrackId, " &
                "PurchaseTrackId = @PurchaseTrackId"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@StockTrackId", stockTrackerId)
                    ' purchaseTrackId is the number part of purchaseId, for example 18 for "P-18".
                    .Parameters.AddWithValue("@PurchaseTrackId", purchaseTrackId)
                End With

                Try
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Purchase Entry Save 7 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Purchase Entry Save 7")
                    Exit Sub
                End Try
            End Using
        End If

        'If payment entry tagged earlier then edit the payment entry
        'edit both payment register and account register
        If ContactPhone <> String.Empty Then
            ' When ContactPhone is set, payment rows whose POrderId equals it are moved onto this
            ' bill: PBillId gets tranId, POrderId is cleared and the description becomes the one
            ' built from the payment mode. In this branch the paid amount typed on the form is not
            ' written, and the two branches after it are skipped.
            query = String.Empty
            query = query & "UPDATE PaymentRegister SET PBillId = @PBillId, POrderId = @NewPOrderId, Description = @Description," &
                "Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE POrderId = @Id"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", supplierId)
                    .Parameters.AddWithValue("@Description", paymentDescription)
                    .Parameters.AddWithValue("@PBillId", tranId.ToString())
                    .Parameters.AddWithValue("@Id", ContactPhone)
                    ' A NULL @NewPOrderId detaches the payment from the order it was tagged to.
                    .Parameters.AddWithValue("@NewPOrderId", DBNull.Value)
                    .Parameters.AddWithValue("@Remarks", "")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "PO Save 17 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "PO Save 17")
                    Exit Sub
                End Try
            End Using

            ' The supplier's account entries of TranType "PO Payment" are retyped as "Purchase
            ' Payment", the type the other payment branches look up, and their description and
            ' AccountId are refreshed.
            query = String.Empty
            query = query & "Update AccountRegister SET TranType = @PurTranType, AccountId = @AccountId, " &
                "Description = @Description, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where TranType = @TranType and TranId = @TranId and AccountType = @AccountType"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", supplierId)
                    .Parameters.AddWithValue("@Description", paymentDescription)
                    .Parameters.AddWithValue("@PurTranType", "Purchase Payment")
                    .Parameters.AddWithValue("@TranType", "PO Payment")
                    ' _paymentId selects the tagged payment's account entry. Only entries still
                    ' typed "PO Payment" match.
                    .Parameters.AddWithValue("@TranId", _paymentId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "PO Save 16 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "PO Save 16")
                    Exit Sub
                End Try
            End Using

            'if cash tendered given, then we must register a payment entry
            'If cash tendered is not given then,
            '      if tagged payment entry exists, then delete the entry from account register and remove the payment id link
            '      if not existsing, then dont enter any payment
        ElseIf Val(paidAmount) > 0 Then

            ' A payment Id already held by the form means this bill's payment exists, so it is
            ' updated in place. Otherwise a new payment is inserted and its Id captured.
            Dim isPaymentTagged As Boolean = False
            If _paymentId <> String.Empty Then
                isPaymentTagged = True
            End If

            query = String.Empty
            If isPaymentTagged Then
                query = query & "UPDATE PaymentRegister SET TranDate = @TranDate, PaymentMode = @PaymentMode, " &
                "PaymentRef = @PaymentRef, Description = @Description, Amount = @Amount, " &
                "Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            Else
                query = query & "INSERT INTO PaymentRegister (TranDate, AccountType, AccountId, " &
                "PaymentMode, PaymentRef, Description, Amount, Remarks, PBillId, CreatedBy, CreatedOn) "
                query = query & "VALUES (@TranDate, @AccountType, @AccountId, " &
                "@PaymentMode, @PaymentRef, @Description, @Amount, @Remarks, @PBillId, @CreatedBy, @CreatedOn)"
            End If

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    ' The update leaves AccountType, AccountId and PBillId of the stored payment
                    ' as they were; only the insert writes them.
                    .Parameters.AddWithValue("@Id", _paymentId)
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", supplierId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@PaymentMode", paymentMode)
                    .Parameters.AddWithValue("@PaymentRef", paymentRef)
                    .Parameters.AddWithValue("@Description", paymentDescription)
                    .Parameters.AddWithValue("@PBillId", tranId.ToString())
                    ' Amount is paidAmount's text, such as "250.5".
                    .Parameters.AddWithValue("@Amount", paidAmount)
                    .Parameters.AddWithValue("@Remarks", "")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                    ' The new payment's identity becomes _paymentId. It feeds the account register
                    ' entry and the header link that follow, and it makes the next save from this
                    ' form take the update path.
                    If isPaymentTagged = False Then
                        cmd.CommandText = "Select @@IDENTITY"
                        _paymentId = Convert.ToInt32(cmd.ExecuteScalar())
                    End If

                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "PO Save 17 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "PO Save 17")
                    Exit Sub
                End Try
            End Using

            query = String.Empty
            If isPaymentTagged Then
                ' The payment's credit side is kept under TranType "Purchase Payment" with TranId
                ' _paymentId. An update rewrites supplier, date, description and amount on that
                ' entry.
                query = query & "Update AccountRegister SET AccountId = @AccountId, " &
                    "TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt, " &
                    "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where TranType = @TranType and TranId = @TranId and AccountType = @AccountType"
            Else
                query = query & "INSERT INTO AccountRegister (AccountType, AccountId, " &
                "TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                query = query & "VALUES (@AccountType, @AccountId, " &
                "@TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
            End If

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", supplierId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@Description", paymentDescription)
                    If Val(paidAmount) <= 0 Then
                        .Parameters.AddWithValue("@CrAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@CrAmt", paidAmount)
                    End If

                    .Parameters.AddWithValue("@TranType", "Purchase Payment")
                    .Parameters.AddWithValue("@TranId", _paymentId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "PO Save 16 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "PO Save 16")
                    Exit Sub
                End Try
            End Using

            query = String.Empty
            ' The header stores _paymentId so the bill points at its payment.
            query = query & "UPDATE ProductPurchases SET PaymentId = @PaymentId WHERE Id = @Id"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@PaymentId", _paymentId)
                    .Parameters.AddWithValue("@Id", tranId.ToString())
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "PO Save 17 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "PO Save 17")
                    Exit Sub
                End Try
            End Using
            'if tagged payment entry exists, then delete the entry from account register and remove the payment id link
        ElseIf _paymentId <> String.Empty Then

            ' A cleared paid amount on a bill that had a payment removes that payment entirely.
            ' The account register credit goes first, then the payment row, then the header's
            ' PaymentId is set to NULL.
            query = String.Empty
            query = query & "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@TranType", "Purchase Payment")
                    ' The match uses TranType and TranId only, not AccountType.
                    .Parameters.AddWithValue("@TranId", _paymentId)
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "PO Save 18 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "PO Save 18")
                    Exit Sub
                End Try
            End Using

            query = String.Empty
            query = query & "Delete from PaymentRegister WHERE Id = @Id"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@Id", _paymentId)

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch exx As Exception
                            DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "PO Save 20 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "PO Save 20")
                        Exit Sub
                    End Try
                End With
            End Using

            query = String.Empty
            query = query & "UPDATE ProductPurchases SET PaymentId = @PaymentId WHERE Id = @Id"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@PaymentId", DBNull.Value)
                    .Parameters.AddWithValue("@Id", tranId.ToString())
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "PO Save 17 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "PO Save 17")
                    Exit Sub
                End Try
            End Using
        End If

        'if a purchase order is tagged and it is a new record then
        '     close the purchase order

        If ItemCode = String.Empty Then
            ' Only a new bill closes a tagged document, and only when both seSuppDebAcc and
            ' seSuppPoyId are set. seSuppDebAcc equal to "PO" marks purchase order seSuppPoyId as
            ' closed; any other value leaves query empty, so nothing runs.
            If seSuppDebAcc <> String.Empty And seSuppPoyId <> String.Empty Then
                query = String.Empty
                If seSuppDebAcc = "PO" Then
                    query = "Update PurchaseOrders set isClosed = @isClosed where Id = @Id"
                End If

                If query <> String.Empty Then
                    Using cmd As New SqlCeCommand
                        With cmd
                            .Transaction = transaction
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = query
                            .Parameters.AddWithValue("@Id", seSuppPoyId)
                            .Parameters.AddWithValue("@isClosed", True)

                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch exx As Exception
                                    DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Invoice Save 34 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Invoice Save 34")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End If
            End If
        End If

        ' Status is worked out from the text box, not from paidAmount. With _grandTotal 1000,
        ' paying 1000 or more gives PAID, paying 400 gives PARTIAL, and a blank box reads 0 and
        ' stays UNPAID as set on the header. A zero total with a blank box meets the first test,
        ' since 0 >= 0, and becomes PAID.
        Dim paymentStatus As String = "UNPAID"
        'find the payment status at invoice level
        If Val(PaidAmountTextBox.Text) >= _grandTotal Then
            query = String.Empty
            query = query & "UPDATE ProductPurchases SET Status = @Status WHERE Id = @Id"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("Status", "PAID")
                    .Parameters.AddWithValue("@Id", tranId.ToString())
                End With

                Try
                    cmd.ExecuteNonQuery()
                    ' paymentStatus changes only after its update succeeds, so ProcessStatus
                    ' receives what was written.
                    paymentStatus = "PAID"
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "PO Save 17 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "PO Save 17")
                    Exit Sub
                End Try
            End Using
        End If

        If Val(PaidAmountTextBox.Text) > 0 And Val(PaidAmountTextBox.Text) < _grandTotal Then
            query = String.Empty
            query = query & "UPDATE ProductPurchases SET Status = @Status WHERE Id = @Id"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("Status", "PARTIAL")
                    .Parameters.AddWithValue("@Id", tranId.ToString())
                End With

                Try
                    cmd.ExecuteNonQuery()
                    paymentStatus = "PARTIAL"
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "PO Save 17 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "PO Save 17")
                    Exit Sub
                End Try
            End Using

        End If

        ' as tcs amount will form a part of grand total affecting negative balance
        ' it needs to be stored in a separate table called TCSRegister
        ' this does not form a part of account register

        '--Delete the TCS Amount if already entered previously
        query = String.Empty
        ' Any TCS row for this tranId is removed first, even on a new bill. A re-save therefore
        ' replaces the entry instead of adding a second one, and clearing the TCS choice leaves
        ' none.
        query = query & "Delete from TCSRegister where TranId = @Id and TranType = 'PURCHASE'"
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                .Parameters.AddWithValue("@Id", tranId)

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Invoice S 32.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Invoice S 32.1")
                    Exit Sub
                End Try
            End With
        End Using

        ' Index 0 of TcsComboBox counts as no TCS. This test uses the selected index, while the
        ' header's TCS columns use TaxRate > 0, so a selected TCS with a zero TaxRate still gets a
        ' register row recording 0 collected.
        If Defaults.ShowTax And TcsComboBox.SelectedIndex > 0 Then
            ' insert into the TCS Register
            Dim tcsRate As Decimal = BillingData.GetTcsRate(TcsComboBox.SelectedValue)
            query = String.Empty
            query = query & "INSERT INTO TCSRegister (TranDate, CustomerName, DocumentNo, TranType, TotalValue, TotalTaxCollected, TaxName, TCSRate, TranId, CreatedBy, CreatedOn, LinkDocType, LinkDocId) "
            query = query & "VALUES (@TranDate, @CustomerName, @DocumentNo, @TranType, @TotalValue, @TotalTaxCollected, @TaxName, @TCSRate, @TranId, @CreatedBy, @CreatedOn, @LinkDocType, @LinkDocId)"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    ' AddWithValue returns the new parameter, and setting its Value replaces the
                    ' SqlDbType argument, so the bill date is what gets bound.
                    .Parameters.AddWithValue("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@CustomerName", Trim(VendorComboBox.Text))
                    ' The bill number fills both DocumentNo and LinkDocId, and the vendor box text
                    ' is stored as CustomerName.
                    .Parameters.AddWithValue("@DocumentNo", billNo)
                    .Parameters.AddWithValue("@TranType", "PURCHASE")
                    ' TotalValue is the grand total, and TotalTaxCollected is TaxRate, the same
                    ' amount saved as TCSAmt on the header.
                    .Parameters.AddWithValue("@TotalValue", _grandTotal)
                    .Parameters.AddWithValue("@AmountReceived", _grandTotal - TaxRate)
                    .Parameters.AddWithValue("@TotalTaxCollected", TaxRate)
                    .Parameters.AddWithValue("@TaxName", TcsComboBox.SelectedValue)
                    .Parameters.AddWithValue("@TCSRate", tcsRate)
                    .Parameters.AddWithValue("@TranId", tranId)
                    .Parameters.AddWithValue("@LinkDocType", "PURCHASE BILL")
                    .Parameters.AddWithValue("@LinkDocId", billNo)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Invoice S 32.3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Invoice S 32.3")
                    Exit Sub
                End Try
            End Using
        End If

        ' CommitMode.Immediate makes SQL Server Compact write the committed changes to the
        ' database file before the call returns.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If

        ' The dashboard is refreshed only after the commit, so its summary includes the saved
        ' bill.
        DashboardForm.RefreshSummary()

        ' paymentStatus is PAID or PARTIAL only when the matching status update ran; otherwise it
        ' is UNPAID.
        ProcessStatus(paymentStatus)

        ' From here on the form holds a saved bill: the next save updates the extras row, and the
        ' barcode button is enabled.
        IsPaid = True
        BarcodeButton.Enabled = True

        ' After a new bill's first save, the form keeps its PurchaseId, StockTrackerId and new Id,
        ' and ItemCode becomes that Id. The next save from this form then runs every step down its
        ' update path against the same rows.
        If ItemCode = String.Empty Then
            _purchaseId = purchaseId
            _stockTrackerId = stockTrackerId
            IsEditing = True
            ItemCode = tranId.ToString()
            EnableItemSelector()
            ' Title example: vendor "Alpha", Id "P-18" and type "GST" give "Alpha (Purchase Id :
            ' P-18, Type : GST) - Purchase Bill".
            Me.Text = VendorComboBox.Text + " (Purchase Id : " + purchaseId + ", Type : " + purchaseType + ") - Purchase Bill"
            DatabaseLogging.LogEvent(String.Format("Purchase Bill No.'{0}' saved successfully. Purchase Id :{1}", billNo, purchaseId), "User", "Purchase Entry Save")
            ' With "Save" the form stays open on the saved bill; any other action goes on to the
            ' preview and closes this form.
            If action = "Save" Then
                MessageBox.Show(String.Format("Purchase Bill '{0}' Saved Successfully", purchaseId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Me.Cursor = Cursors.WaitCursor
                ' The document type and number are set on DashboardForm before preview is shown,
                ' and preview reads this bill by its numeric Id.
                DashboardForm.DocumentType = "PURCHASE"
                DashboardForm.DocumentNumber = tranId.ToString()
                Me.Cursor = Cursors.WaitCursor
                ' The preview opens only when this form has an owner and the preview is not
                ' already showing. It is owned by the search form or the dashboard, depending on
                ' the owner's Name; any other owner name opens nothing, yet this form still
                ' closes.
                If Me.Owner IsNot Nothing AndAlso (PrintPreviewForm2.Visible = False) Then
                    Select Case Me.Owner.Name
                        Case "frmsearchpurchases"
                            PrintPreviewForm2.Show(SearchPurchasesForm)
                        Case "frmdashboard"
                            PrintPreviewForm2.Show(DashboardForm)
                    End Select
                End If
                ' The cursor is restored before closing, whether or not a preview was opened.
                Me.Cursor = Cursors.Default
                Me.Close()
            End If
        Else
            ' IsUpdated flags that an existing bill was changed; this path leaves ItemCode and the
            ' stored ids as they were.
            IsUpdated = True
            DatabaseLogging.LogEvent(String.Format("Purchase Bill No.'{0}' updated successfully. Purchase Id :{1}", billNo, purchaseId), "User", "Purchase Entry Save")
            If action = "Save" Then
                MessageBox.Show(String.Format("Purchase Bill '{0}' Updated Successfully", purchaseId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' This is the same preview hand-off as for a new bill, using the existing Id.
                Me.Cursor = Cursors.WaitCursor
                DashboardForm.DocumentType = "PURCHASE"
                DashboardForm.DocumentNumber = tranId.ToString()
                Me.Cursor = Cursors.WaitCursor
                If Me.Owner IsNot Nothing AndAlso (PrintPreviewForm2.Visible = False) Then
                    Select Case Me.Owner.Name
                        Case "frmsearchpurchases"
                            PrintPreviewForm2.Show(SearchPurchasesForm)
                        Case "frmdashboard"
                            PrintPreviewForm2.Show(DashboardForm)
                    End Select
                End If
                Me.Cursor = Cursors.Default
                Me.Close()
            End If

        End If
    End Sub

End Class
