' Saves the purchase return on the form to SQL Server Compact tables inside one transaction: a
' ProductPurchaseReturns header, a PurchaseReturnParticulars row and an ItemRegister stock row for
' each GridItemsTable row, a supplier credit in AccountRegister, an optional PaymentRegister
' payment with its AccountRegister debit, and an optional TCSRegister row. Permission,
' confirmation and field checks all run before the connection opens. A blank _returnId takes the
' insert path, which draws numbers from the Trackers row and advances them before commit;
' otherwise existing rows are updated, or marked Deleted and re-inserted. After commit the form
' keeps the new Id so the next save updates.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseReturnForm
    Inherits Form

    ''' <summary>
    ''' Saves or updates the purchase return on the form. A blank _returnId means a new
    ''' return, and each later step branches on it. The action argument chooses between a
    ''' confirmation message and the print preview.
    ''' </summary>
    Private Sub SavePurchaseReturn(action As String)
        ' The permission key is "purchase_return" with "Add" for a new return and "Update" for an
        ' existing one. Both branches leave through Exit Sub before anything is validated or
        ' written, so a refusal or a No answer changes nothing on the form or in the database.
        If _returnId = String.Empty Then
            If UserRights.IsAllowed("purchase_return", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                ' The question is asked only when the dashboard's ConfirmActions is True; with it
                ' off the save goes straight on to validation.
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to save purchase return bill?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        Else
            If UserRights.IsAllowed("purchase_return", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to update purchase return bill?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If


        ' hasErrors gathers every required-field failure, so all the error icons are set in one
        ' pass before the method gives up, rather than stopping at the first missing field.
        Dim hasErrors As Boolean = False

        ' A blank state shows its icon here. A filled-in state leaves the icon as it is at this
        ' point; the exact-match check further down hides or shows it once the text has been
        ' tested against the list.
        If Trim(StateCombo.Text) = "" Then
            hasErrors = True
            If Trim(StateCombo.Text) = "" Then
                ErrorStateIcon.Visible = True
            Else
                ErrorStateIcon.Visible = False
            End If
        End If
        If Trim(VendorComboBox.Text) = "" Then
            hasErrors = True
            VendorErrorIcon.Visible = True
        Else
            VendorErrorIcon.Visible = False
        End If

        ' The shipping amount is required only while ShippingCheckBox is ticked. The shipping tax
        ' rate is required on top of that only when ReturnTypeName is "GST", so other return types
        ' may leave ShippingTaxCombo blank.
        If ShippingCheckBox.Checked = True And Trim(ShippingAmountBox.Text) = "" Then
            hasErrors = True
            ShippingErrorIcon.Visible = True
        Else
            ShippingErrorIcon.Visible = False
        End If

        If ShippingCheckBox.Checked = True And Trim(ShippingTaxCombo.Text) = "" And ReturnTypeName = "GST" Then
            hasErrors = True
            ErrorShippingTaxIcon.Visible = True
        Else
            ErrorShippingTaxIcon.Visible = False
        End If

        ' With ConfirmActions off, no message box appears and the visible icons alone tell the
        ' user what is missing. Finish is the label just before End Sub, so jumping there ends the
        ' method with no database work done.
        If hasErrors = True Then
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            GoTo Finish
        End If

        ' Rows are counted on the grid, but the rows that get saved come from GridItemsTable.
        If ItemsGrid.RowCount <= 0 Then
            ' Focus moves to ItemBox so the user can type the first item straight away.
            ItemBox.Focus()
            MessageBox.Show("Please add atleast one item in purchase return!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo Finish
        End If

        If Trim(StateCombo.Text) <> "" Then
            ' FindStringExact returns -1 when the typed text matches no entry in the list, so a
            ' state typed by hand must equal one of the listed states, not just be non-blank. A
            ' match hides the icon that the blank check may have left showing.
            Dim stateIndex As Integer = StateCombo.FindStringExact(StateCombo.Text)
            If stateIndex < 0 Then
                ErrorStateIcon.Visible = True
                MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                StateCombo.Focus()
                GoTo Finish
            Else
                ErrorStateIcon.Visible = False
            End If
        End If

        ' The bill number is upper-cased once here and the same text goes to the header, every
        ' particulars row and the narration. It may be empty; the narration further down has a
        ' wording for that case.
        Dim billNo As String = Trim(BillNoBox.Text).ToUpper
        Dim returnId As String = String.Empty
        Dim returnTrackId As String = String.Empty
        Dim stockTrackerId As String = String.Empty
        ' The supplier is looked up by the company name shown in VendorComboBox, through
        ' BillingData.GetActiveSupplierIdByCompany.
        Dim supplierId As String = BillingData.GetActiveSupplierIdByCompany(Trim(VendorComboBox.Text))
        Dim remarks As String = Trim(RemarksBox.Text)
        Dim returnType As String = String.Empty
        Dim purchaseBillNo As String = Trim(BillNumberBox.Text)
        Dim placeOfSupply As String = Trim(StateCombo.Text)
        Dim shippingTaxRate As String = String.Empty
        Dim paidAmount As String = String.Empty
        Dim paymentMode As String = String.Empty
        Dim transactionRef As String = Trim(TransactionIdBox.Text)
        Dim paymentDescription As String = String.Empty
        Dim isIgstInvoice As Boolean = False

        ' In Visual Basic, comparing a String with = Nothing is also True when the string is
        ' empty, so both a missing and an empty id stop the save here. A True result from
        ' DatabaseChecks.IsPartyAvailable ends the save with the message asking for the account to
        ' be enabled.
        If supplierId = Nothing Then
            MessageBox.Show("Oops!! Invalid supplier account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo Finish
        Else
            If DatabaseChecks.IsPartyAvailable(supplierId, "SUPPLIER") = True Then
                MessageBox.Show("Oops!! Supplier account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GoTo Finish
            End If
        End If

        ' isIgstInvoice is the opposite of IsSameState and is written unchanged to every
        ' particulars row of this return.
        If IsSameState = True Then
            isIgstInvoice = False
        Else
            isIgstInvoice = True
        End If

        ' This catches amounts the blank check let through: a box holding "0" is not blank, passes
        ' the earlier test, but leaves _shippingAmount at 0 and stops here.
        If ShippingCheckBox.Checked = True And _shippingAmount <= 0 Then
            ShippingErrorIcon.Visible = True
            ShippingAmountBox.Focus()
            MessageBox.Show("Enter Valid Shipping Amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo Finish
        Else
            ShippingErrorIcon.Visible = False
        End If

        ' Val reads the leading number of the text. "12" gives 12, so "12" is kept as the rate;
        ' "0" or text with no leading number gives 0, leaving shippingTaxRate empty, which the
        ' header then stores as NULL.
        If Val(ShippingTaxCombo.Text) > 0 Then
            shippingTaxRate = Trim(ShippingTaxCombo.Text)
        End If

        ' PurchaseTypeComboBox must have a selected item here, since ToString is called on it
        ' directly. returnType is written to the header, to every particulars row, and as TranType
        ' on every ItemRegister row.
        returnType = PurchaseTypeComboBox.SelectedItem.ToString()

        ' Each known mode gets a fixed stored mode and a base description. When TransactionIdBox
        ' is not blank, the reference is appended in a wording that suits the mode. For example,
        ' "Card Payment" with reference 4321 stores mode "Card" and description "Card Payment
        ' (Ending with 4321)".
        Select Case PayModeCombo.SelectedItem
            Case "Cash"
                paymentDescription = "Cash Payment"
                paymentMode = "Cash"

            Case "Cheque"
                paymentMode = "Cheque"
                paymentDescription = "Cheque Payment"
                If Trim(TransactionIdBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Cheque No. : " & transactionRef & ")"
                End If

            Case "Card Payment"
                ' The stored mode is the shorter "Card", not the list text "Card Payment".
                paymentMode = "Card"
                paymentDescription = "Card Payment"
                If Trim(TransactionIdBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Ending with " & transactionRef & ")"
                End If

            Case "Mobile Wallet"
                paymentMode = "Mobile Wallet"
                paymentDescription = "Mobile Wallet Payment"
                If Trim(TransactionIdBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Txn. ID : " & transactionRef & ")"
                End If

            Case "Demand Draft"
                paymentMode = "Demand Draft"
                paymentDescription = "Demand Draft Payment"
                If Trim(TransactionIdBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (DD No. : " & transactionRef & ")"
                End If

            Case "Bank Transfer"
                paymentMode = "Bank Transfer"
                paymentDescription = "Bank Transfer Payment"
                If Trim(TransactionIdBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Txn. ID : " & transactionRef & ")"
                End If

            ' Any other entry in PayModeCombo is stored under its own list text as the mode, with
            ' the generic "Bank Payment" description.
            Case Else
                paymentMode = PayModeCombo.SelectedItem.ToString()
                paymentDescription = "Bank Payment"
                If Trim(TransactionIdBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Txn. ID : " & transactionRef & ")"
                End If

        End Select

        ' A blank box leaves paidAmount unset, so the later Val(paidAmount) > 0 test fails and any
        ' payment already linked to this return is deleted instead of saved. Otherwise paidAmount
        ' holds the number Val read, turned back into text; "250.50" becomes 250.5.
        If Trim(PaidAmountBox.Text) <> "" Then
            paidAmount = Val(Trim(PaidAmountBox.Text))
        End If

        Dim sql As String = String.Empty

        ' sqlconn is shared across the form. It is opened here and closed either after commit or
        ' inside each failure handler. Every command below is given this same transaction, so a
        ' failure at any step rolls back all the writes made before it.
        sqlconn.Open()
        Dim transaction As SqlCeTransaction = sqlconn.BeginTransaction()

        ' Only a new return reads the Trackers row, taking the next number for each counter. With
        ' StockTrackId 41 and PurchaseReturnTrackId 7 stored, the result is stockTrackerId "42",
        ' returnTrackId "8" and returnId "PR-8". These numbers are written back to Trackers only
        ' near the end, after every insert has succeeded.
        If _returnId = String.Empty Then
            Using command As New SqlCeCommand
                command.Transaction = transaction
                command.Connection = sqlconn
                command.CommandType = CommandType.Text
                command.CommandText = "Select StockTrackId, PurchaseReturnTrackId from Trackers"
                Using reader As SqlCeDataReader = command.ExecuteReader
                    ' With no Trackers row at all, every counter starts at 1. A NULL column starts
                    ' only that one counter at 1.
                    If reader.Read Then
                        If reader("StockTrackId") IsNot DBNull.Value Then
                            stockTrackerId = CInt(reader("StockTrackId")) + 1
                        Else
                            stockTrackerId = "1"
                        End If
                        If reader("PurchaseReturnTrackId") IsNot DBNull.Value Then
                            ' In Visual Basic + binds tighter than &, so "PR-" & 7 + 1 yields
                            ' "PR-8" rather than "PR-71".
                            returnId = "PR-" & CInt(reader("PurchaseReturnTrackId")) + 1
                            returnTrackId = CInt(reader("PurchaseReturnTrackId")) + 1
                        Else
                            returnId = "PR-1"
                            returnTrackId = "1"
                        End If
                    Else
                        stockTrackerId = "1"
                        returnId = "PR-1"
                        returnTrackId = "1"
                    End If
                End Using
            End Using
        End If

        ' The update leaves ReturnId, StockTrackerId and TaxMethod as they were on the row, so a
        ' return keeps its PR number and tracker across edits. UpdatedBy and UpdatedOn reuse the
        ' @CreatedBy and @CreatedOn values.
        sql = String.Empty
        If _returnId <> String.Empty Then
            sql = sql & "Update ProductPurchaseReturns set RBillNo = @RBillNo, SupplierId = @SupplierId, ReturnDate = @ReturnDate, PlaceofSupply = @PlaceofSupply, PurchaseBillNo = @PurchaseBillNo, Remarks = @Remarks, SubTotal = @SubTotal, CGST = @CGST, SGST = @SGST, IGST = @IGST, CessAmt = @CessAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, TotalAmount = @TotalAmount, ReturnType = @ReturnType, ShippingTaxRate = @ShippingTaxRate, ShippingCessRate = @ShippingCessRate, TCS = @TCS, TCSAmt = @TCSAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
        Else
            sql = sql & "INSERT INTO ProductPurchaseReturns (ReturnId, RBillNo, SupplierId, ReturnDate, PlaceofSupply, PurchaseBillNo, Remarks, SubTotal, CGST, SGST, IGST, CessAmt, ShippingAmt, RoundOff, TotalAmount, ReturnType, ShippingTaxRate, ShippingCessRate, StockTrackerId, TaxMethod, TCS, TCSAmt, CreatedBy, CreatedOn) "
            sql = sql & "VALUES (@ReturnId, @RBillNo, @SupplierId, @ReturnDate, @PlaceofSupply, @PurchaseBillNo, @Remarks, @SubTotal, @CGST, @SGST, @IGST, @CessAmt, @ShippingAmt, @RoundOff, @TotalAmount, @ReturnType, @ShippingTaxRate, @ShippingCessRate, @StockTrackerId, @TaxMethod, @TCS, @TCSAmt, @CreatedBy, @CreatedOn)"
        End If

        ' returnTranId becomes the numeric Id of the header row. The particulars, AccountRegister,
        ' ItemRegister, PaymentRegister and TCSRegister rows are all linked to the return through
        ' this value.
        Dim returnTranId As Integer

        Using command As New SqlCeCommand
            With command
                .Transaction = transaction
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = sql
                ' The same parameter set is built for both the insert and the update statements,
                ' so @Id and @ReturnId are both added whichever path runs.
                .Parameters.AddWithValue("@Id", _returnId)
                .Parameters.AddWithValue("@ReturnId", returnId)
                .Parameters.AddWithValue("@RBillNo", billNo)
                .Parameters.AddWithValue("@SupplierId", supplierId)
                .Parameters.Add("@ReturnDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Remarks", remarks)
                .Parameters.AddWithValue("@PlaceofSupply", placeOfSupply)
                .Parameters.AddWithValue("@PurchaseBillNo", purchaseBillNo)

                ' Amounts are sent as NULL under differing rules. SubTotal and TotalAmount become
                ' NULL only when negative, so 0 is stored as 0. CGST, SGST, IGST and ShippingAmt
                ' become NULL at zero or below. RoundOff and CessAmt become NULL only at exactly
                ' zero, so a round-off of -0.40 is stored as -0.40.
                If _grossAmount < 0 Then
                    .Parameters.AddWithValue("@SubTotal", System.DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotal", _grossAmount)
                End If

                If _cgstTotal <= 0 Then
                    .Parameters.AddWithValue("@CGST", System.DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CGST", _cgstTotal)
                End If

                If _balanceAmount <= 0 Then
                    .Parameters.AddWithValue("@SGST", System.DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SGST", _balanceAmount)
                End If

                If _igstTotal <= 0 Then
                    .Parameters.AddWithValue("@IGST", System.DBNull.Value)
                Else
                    .Parameters.AddWithValue("@IGST", _igstTotal)
                End If

                If _shippingAmount <= 0 Then
                    .Parameters.AddWithValue("@ShippingAmt", System.DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAmt", _shippingAmount)
                End If

                If _discountAmount2 = 0 Then
                    .Parameters.AddWithValue("@RoundOff", System.DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RoundOff", _discountAmount2)
                End If


                If _totalAmount < 0 Then
                    .Parameters.AddWithValue("@TotalAmount", System.DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", _totalAmount)
                End If

                If _cessTotal = 0 Then
                    .Parameters.AddWithValue("@CessAmt", System.DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", _cessTotal)
                End If

                ' shippingTaxRate is non-empty only when the tax combo held a positive number, as
                ' read by Val above.
                If shippingTaxRate <> String.Empty Then
                    .Parameters.AddWithValue("@ShippingTaxRate", shippingTaxRate)
                Else
                    .Parameters.AddWithValue("@ShippingTaxRate", System.DBNull.Value)
                End If

                ' The TCS columns are filled only when Defaults.ShowTax is True and _tcsAmount is
                ' positive. In that case the header stores TcsComboBox.SelectedValue as the TCS
                ' name alongside the amount.
                If Defaults.ShowTax = True Then
                    If _tcsAmount > 0 Then
                        .Parameters.AddWithValue("@TCS", TcsComboBox.SelectedValue)
                        .Parameters.AddWithValue("@TCSAmt", _tcsAmount)
                    Else
                        .Parameters.AddWithValue("@TCS", System.DBNull.Value)
                        .Parameters.AddWithValue("@TCSAmt", System.DBNull.Value)
                    End If
                Else
                    .Parameters.AddWithValue("@TCS", System.DBNull.Value)
                    .Parameters.AddWithValue("@TCSAmt", System.DBNull.Value)
                End If


                .Parameters.AddWithValue("@ShippingCessRate", ShippingCessRate)
                .Parameters.AddWithValue("@ReturnType", returnType)
                .Parameters.AddWithValue("@TaxMethod", My.Forms.DashboardForm.DefaultTaxMethod)
                .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                ' CreatedBy records Defaults.CompanyName rather than the signed-in user.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                Try
                    ' On the update path, returnId and stockTrackerId are still empty at this
                    ' point. They are read back from the header row because the deletion marks,
                    ' the re-inserted particulars and the stock rows below all need them.
                    .ExecuteNonQuery()
                    If _returnId <> String.Empty Then
                        .CommandText = "Select ReturnId from ProductPurchaseReturns where Id = @Id"
                        returnId = Convert.ToString(.ExecuteScalar())
                        .CommandText = "Select StockTrackerId from ProductPurchaseReturns where Id = @Id"
                        stockTrackerId = Convert.ToString(.ExecuteScalar())

                        ' This assignment converts _returnId to Integer implicitly, so on
                        ' the update path it must hold the numeric Id of the
                        ' ProductPurchaseReturns row. Saving a new return sets it that way further
                        ' down.
                        returnTranId = _returnId
                    Else
                        ' @@IDENTITY returns the last identity value created on this connection.
                        ' Here that is the header row just inserted, because no other insert runs
                        ' in between.
                        .CommandText = "Select @@IDENTITY"
                        returnTranId = Convert.ToInt32(.ExecuteScalar())
                    End If

                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch rollbackEx As Exception
                        DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "P Return Entry Save 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        GoTo Finish
                    End Try
                    If sqlconn.State = ConnectionState.Open Then
                        sqlconn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "P Return Entry Save 1")
                    GoTo Finish
                End Try
            End With
        End Using

        ' On update, the old item rows are marked Deleted by StockTrackerId rather than removed.
        ' The loop below then re-inserts every row from GridItemsTable, so that table must hold the
        ' complete item list, not just the changes.
        If _returnId <> String.Empty Then
            sql = String.Empty
            ' Marking the rows Deleted rather than removing them keeps the old item lines in the
            ' table, while setting them apart from the current ones.
            sql = sql & "UPDATE PurchaseReturnParticulars SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE StockTrackerId = @StockTrackerId"
            Using command As New SqlCeCommand
                command.Transaction = transaction
                command.Connection = sqlconn
                command.CommandType = CommandType.Text
                command.CommandText = sql

                With command
                    .Parameters.AddWithValue("@Deleted", True)
                    ' stockTrackerId here is the value read back from the header, so the old rows
                    ' being marked and the new rows inserted below share the same tracker.
                    .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "P Return Save 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GoTo Finish
                        End Try
                        If sqlconn.State = ConnectionState.Open Then
                            sqlconn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "P Return Save 2")
                        GoTo Finish
                    End Try
                End With
            End Using
        End If


        ' These locals are overwritten for every row in the loops below; nothing from one row
        ' carries over to the next.
        Dim itemId As String = String.Empty
        Dim uom As String = String.Empty
        Dim qty As String = String.Empty
        Dim purchasePrice As String = String.Empty
        Dim totalPrice As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim discount As String = String.Empty
        Dim description As String = String.Empty

        sql = String.Empty
        sql = sql & "INSERT INTO PurchaseReturnParticulars (ReturnTranId, ReturnId, ReturnType, RBillNo, ProductId, UoM, Qty, PurchasePrice, TotalPrice, CGSTRate, SGSTRate, IGSTRate, StockTrackerId, IsIGSTInvoice, CreatedBy, CreatedOn, CessRate, Discount, Description) "
        sql = sql & "VALUES (@ReturnTranId, @ReturnId, @ReturnType, @RBillNo, @ProductId, @UoM, @Qty, @PurchasePrice, @TotalPrice, @CGSTRate, @SGSTRate, @IGSTRate, @StockTrackerId, @IsIGSTInvoice, @CreatedBy, @CreatedOn, @CessRate, @Discount, @Description)"

        ' Each row of GridItemsTable must provide ItemId, UoM, Qty, PurchasePrice, TotalPrice,
        ' DiscountPercent and Description, plus the four rate columns for GST.
        For Each row As DataRow In GridItemsTable.Rows
            itemId = row("ItemId").ToString()
            uom = row("UoM").ToString()
            qty = row("Qty").ToString()
            purchasePrice = row("PurchasePrice").ToString()
            totalPrice = row("TotalPrice").ToString()
            discount = row("DiscountPercent").ToString()
            description = row("Description").ToString()
            ' The rate columns are read only when the selected purchase type is "GST". For other
            ' types GridItemsTable does not need the CgstRate, SgstRate, IgstRate or CessRate
            ' columns at all.
            If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
                cgstRate = row("CgstRate").ToString()
                sgstRate = row("SgstRate").ToString()
                igstRate = row("IgstRate").ToString()
                cessRate = row("CessRate").ToString()
            Else
                cgstRate = System.DBNull.Value.ToString()
                sgstRate = System.DBNull.Value.ToString()
                igstRate = System.DBNull.Value.ToString()
                cessRate = System.DBNull.Value.ToString()
            End If

            ' Each row gets its own command within the shared transaction. A failure on any row
            ' rolls back the header and every row inserted before it, not just that one row.
            Using command As New SqlCeCommand
                With command
                    .Transaction = transaction
                    .Connection = sqlconn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    ' ReturnTranId is passed as the text of the header's numeric Id, which links
                    ' each particulars row to its header.
                    .Parameters.AddWithValue("@ReturnTranId", returnTranId.ToString)
                    .Parameters.AddWithValue("@ReturnId", returnId)
                    .Parameters.AddWithValue("@ReturnType", returnType)
                    .Parameters.AddWithValue("@RBillNo", billNo)
                    .Parameters.AddWithValue("@ProductId", itemId)
                    .Parameters.AddWithValue("@UoM", uom)
                    .Parameters.AddWithValue("@Qty", qty)
                    .Parameters.AddWithValue("@PurchasePrice", purchasePrice)
                    .Parameters.AddWithValue("@TotalPrice", totalPrice)
                    .Parameters.AddWithValue("@CGSTRate", cgstRate)
                    .Parameters.AddWithValue("@SGSTRate", sgstRate)
                    .Parameters.AddWithValue("@IGSTRate", igstRate)
                    .Parameters.AddWithValue("@Discount", discount)
                    .Parameters.AddWithValue("@CessRate", cessRate)
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                    ' The IGST flag comes from the place-of-supply test made before the connection
                    ' opened, so it is the same for every row of this return.
                    .Parameters.AddWithValue("@IsIGSTInvoice", isIgstInvoice)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "P Return Save 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GoTo Finish
                        End Try
                        If sqlconn.State = ConnectionState.Open Then
                            sqlconn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "P Return Save 3")
                        GoTo Finish
                    End Try
                End With
            End Using
        Next

        ' The narration becomes the description of the supplier credit and of every stock row.
        ' With ReturnTypeName "GST" and returnId "PR-8", an empty bill number gives "GST Purchase
        ' Return Bill (ID : PR-8)", while bill "DN12" gives "GST Purchase Return Bill No. DN12 (ID
        ' : PR-8)". The format places argument {2} before {1}.
        Dim narration As String = String.Empty
        If billNo = String.Empty Then
            narration = String.Format("{0} Purchase Return Bill (ID : {1})", ReturnTypeName, returnId)
        Else
            narration = String.Format("{0} Purchase Return Bill No. {2} (ID : {1})", ReturnTypeName, returnId, billNo)
        End If

        ' The supplier credit is found by TranType "Purchase Return" together with TranId equal to
        ' the header Id. An update therefore rewrites that one row in place, unlike the item rows,
        ' which are marked Deleted and inserted again.
        sql = String.Empty
        If _returnId <> String.Empty Then
            sql = sql & "Update AccountRegister SET AccountType = @AccountType, AccountId = @AccountId, TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where TranType = @TranType and TranId = @TranId"
        Else
            sql = sql & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            sql = sql & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
        End If

        Using command As New SqlCeCommand
            With command
                .Transaction = transaction
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                .Parameters.AddWithValue("@AccountId", supplierId)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Description", narration)
                ' Only a negative total is stored as NULL; a total of exactly 0 is stored as a
                ' zero credit.
                If _totalAmount < 0 Then
                    .Parameters.AddWithValue("@CrAmt", System.DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CrAmt", _totalAmount)
                End If
                .Parameters.AddWithValue("@TranType", "Purchase Return")
                .Parameters.AddWithValue("@TranId", returnTranId)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch rollbackEx As Exception
                        DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "P Return Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        GoTo Finish
                    End Try
                    If sqlconn.State = ConnectionState.Open Then
                        sqlconn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "P Return Save 4")
                    GoTo Finish
                End Try
            End With
        End Using

        ' The stock rows follow the same pattern as the particulars. Every ItemRegister row
        ' carrying this tracker is marked Deleted, and the loop below inserts one fresh row for
        ' each current item.
        If _returnId <> String.Empty Then
            sql = String.Empty
            sql = sql & "UPDATE ItemRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE StockTrackerId = @StockTrackerId"
            Using command As New SqlCeCommand
                command.Transaction = transaction
                command.Connection = sqlconn
                command.CommandType = CommandType.Text
                command.CommandText = sql

                With command
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "P Return Save 5 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GoTo Finish
                        End Try
                        If sqlconn.State = ConnectionState.Open Then
                            sqlconn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "P Return Save 5")
                        GoTo Finish
                    End Try
                End With
            End Using
        End If

        sql = String.Empty
        ' Each item is recorded as a debit quantity (DrQty) under Type "PURCHASE RETURN", so a
        ' returned quantity of 3 becomes DrQty 3. Only ItemId and Qty are read from the grid rows
        ' here.
        sql = sql & "INSERT INTO ItemRegister (Type, TranId, TranType, TranDate, ItemId, Description, DrQty, StockTrackerId, CreatedBy, CreatedOn) "
        sql = sql & "VALUES (@Type, @TranId, @TranType, @TranDate, @ItemId, @Description, @DrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"

        ' This is a second pass over the same GridItemsTable, so the stock rows match the
        ' particulars one for one.
        For Each row As DataRow In GridItemsTable.Rows
            itemId = row("ItemId").ToString()
            qty = row("Qty").ToString()

            Using command As New SqlCeCommand
                With command
                    .Transaction = transaction
                    .Connection = sqlconn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Type", "PURCHASE RETURN")
                    .Parameters.AddWithValue("@TranId", returnTranId)
                    .Parameters.AddWithValue("@TranType", returnType)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@Description", narration)
                    .Parameters.AddWithValue("@DrQty", qty)
                    .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "P Return Save 6 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GoTo Finish
                        End Try
                        If sqlconn.State = ConnectionState.Open Then
                            sqlconn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "P Return Save 6")
                        GoTo Finish
                    End Try
                End With
            End Using
        Next

        sql = String.Empty
        ' The Trackers row is advanced only for a new return, and only after every earlier insert
        ' has succeeded in this transaction. A rollback leaves the counters untouched, so the same
        ' numbers are used again on the next attempt. Skipping this step would hand the next new
        ' return the same PR number.
        If _returnId = String.Empty Then
            sql = sql & "Update Trackers SET StockTrackId = @StockTrackId, PurchaseReturnTrackId = @PurchaseReturnTrackId"
            Using command As New SqlCeCommand
                command.Transaction = transaction
                command.Connection = sqlconn
                command.CommandType = CommandType.Text
                command.CommandText = sql

                With command
                    .Parameters.AddWithValue("@StockTrackId", stockTrackerId)
                    .Parameters.AddWithValue("@PurchaseReturnTrackId", returnTrackId)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "P Return Save 7 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GoTo Finish
                        End Try
                        If sqlconn.State = ConnectionState.Open Then
                            sqlconn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "P Return Save 7")
                        GoTo Finish
                    End Try
                End With
            End Using
        End If

        Dim paymentExists As Boolean = False

        sql = String.Empty
        ' This looks up a payment already linked to the return through PReturnId, equal to the
        ' header Id, and only the first row found is read. When none exists, paymentId stays at
        ' its default of 0.
        sql = sql & "Select Id from PaymentRegister WHERE PReturnId = @TranId"

        Dim paymentId As Long
        Using command As New SqlCeCommand
            With command
                .Transaction = transaction
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@TranId", returnTranId.ToString)
                Using reader As SqlCeDataReader = .ExecuteReader
                    If reader.Read Then
                        If reader("Id") IsNot DBNull.Value Then
                            paymentId = CInt(reader("Id"))
                            paymentExists = True
                        Else
                            paymentExists = False
                        End If
                    Else
                        paymentExists = False
                    End If
                End Using
            End With
        End Using

        ' There are three outcomes. A positive paid amount with an existing payment updates it; a
        ' positive amount with no payment inserts one; anything else deletes the payment and its
        ' debit. For example, editing a return from 500 paid down to a blank box takes the delete
        ' branch.
        If Val(paidAmount) > 0 Then
            sql = String.Empty
            If paymentExists = True Then
                ' The update leaves AccountType and AccountId unchanged on the payment row, even
                ' though both values are passed in as parameters.
                sql = sql & "UPDATE PaymentRegister SET TranDate = @TranDate, PaymentMode = @PaymentMode, PaymentRef = @PaymentRef, Description = @Description, Amount = @Amount, "
                sql = sql & "Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE PReturnId = @PReturnId"
            Else
                sql = sql & "INSERT INTO PaymentRegister (TranDate, AccountType, AccountId, PaymentMode, PaymentRef, Description, Amount, Remarks, PReturnId, CreatedBy, CreatedOn) "
                sql = sql & "VALUES (@TranDate, @AccountType, @AccountId, @PaymentMode, @PaymentRef, @Description, @Amount, @Remarks, @PReturnId, @CreatedBy, @CreatedOn)"
            End If

            Using command As New SqlCeCommand
                With command
                    .Transaction = transaction
                    .Connection = sqlconn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", supplierId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@PaymentMode", paymentMode)
                    .Parameters.AddWithValue("@PaymentRef", transactionRef)
                    .Parameters.AddWithValue("@Description", paymentDescription)
                    .Parameters.AddWithValue("@PReturnId", returnTranId.ToString)
                    .Parameters.AddWithValue("@Amount", paidAmount)
                    .Parameters.AddWithValue("@Remarks", "")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    Try
                        .ExecuteNonQuery()
                        ' A newly inserted payment gets its Id from @@IDENTITY. The
                        ' AccountRegister debit below is keyed by this payment Id, not by the
                        ' return's Id.
                        If paymentExists = False Then
                            .CommandText = "Select @@IDENTITY"
                            paymentId = Convert.ToInt32(.ExecuteScalar())
                        End If

                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "PO Save 17 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GoTo Finish
                        End Try
                        If sqlconn.State = ConnectionState.Open Then
                            sqlconn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 17")
                        GoTo Finish
                    End Try
                End With
            End Using

            sql = String.Empty
            If paymentExists = True Then
                ' The debit row is keyed by TranType "PR Payment" and the payment's Id. On update
                ' it is also filtered by AccountType "SUPPLIER".
                sql = sql & "Update AccountRegister SET AccountId = @AccountId, TranDate = @TranDate, Description = @Description, DrAmt = @DrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where TranType = @TranType and TranId = @TranId and AccountType = @AccountType"
            Else
                sql = sql & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                sql = sql & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
            End If

            Using command As New SqlCeCommand
                With command
                    .Transaction = transaction
                    .Connection = sqlconn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", supplierId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@Description", paymentDescription)
                    If Val(paidAmount) <= 0 Then
                        .Parameters.AddWithValue("@DrAmt", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DrAmt", paidAmount)
                    End If
                    .Parameters.AddWithValue("@TranType", "PR Payment")
                    .Parameters.AddWithValue("@TranId", paymentId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "PO Save 16 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GoTo Finish
                        End Try
                        If sqlconn.State = ConnectionState.Open Then
                            sqlconn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 16")
                        GoTo Finish
                    End Try
                End With
            End Using
        Else
            ' The debit row is deleted first, using the paymentId read before either delete ran,
            ' and then the payment row itself. When no payment existed, paymentId is still 0 at
            ' this point.
            sql = String.Empty
            sql = sql & "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"
            Using command As New SqlCeCommand
                With command
                    .Transaction = transaction
                    .Connection = sqlconn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@TranType", "PR Payment")
                    .Parameters.AddWithValue("@TranId", paymentId)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "PO Save 19 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GoTo Finish
                        End Try
                        If sqlconn.State = ConnectionState.Open Then
                            sqlconn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 19")
                        GoTo Finish
                    End Try
                End With
            End Using

            sql = String.Empty
            sql = sql & "Delete from PaymentRegister WHERE PReturnId = @Id"
            Using command As New SqlCeCommand
                With command
                    .Transaction = transaction
                    .Connection = sqlconn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", returnTranId.ToString)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "PO Save 20 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GoTo Finish
                        End Try
                        If sqlconn.State = ConnectionState.Open Then
                            sqlconn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 20")
                        GoTo Finish
                    End Try
                End With
            End Using
        End If

        sql = String.Empty
        ' Any TCS row for this return is always deleted first. The block below then inserts a
        ' fresh one only when TCS applies, so an edit that turns TCS off leaves no TCS row for the
        ' return.
        sql = sql & "Delete from TCSRegister where TranId = @Id and TranType = 'PURCHASE RETURN'"

        Using command As New SqlCeCommand
            With command
                .Transaction = transaction
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@Id", returnTranId)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch rollbackEx As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "Invoice S 32.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        GoTo Finish
                    End Try
                    If sqlconn.State = ConnectionState.Open Then
                        sqlconn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice S 32.1")
                    GoTo Finish
                End Try
            End With
        End Using

        ' Index 0 of TcsComboBox counts as no TCS, so a row is written only for a later entry
        ' while Defaults.ShowTax is on. The header's TCS columns were decided by _tcsAmount
        ' instead.
        If Defaults.ShowTax = True And TcsComboBox.SelectedIndex > 0 Then
            Dim tcsRate As Decimal = BillingData.GetTcsRate(TcsComboBox.SelectedValue)
            sql = String.Empty
            sql = sql & "INSERT INTO TCSRegister (TranDate, CustomerName, DocumentNo, TranType, TotalValue, TotalTaxCollected, TaxName, TCSRate, TranId, CreatedBy, CreatedOn, LinkDocType, LinkDocId) "
            sql = sql & "VALUES (@TranDate, @CustomerName, @DocumentNo, @TranType, @TotalValue, @TotalTaxCollected, @TaxName, @TCSRate, @TranId, @CreatedBy, @CreatedOn, @LinkDocType, @LinkDocId)"

            Using command As New SqlCeCommand
                With command
                    .Transaction = transaction
                    .Connection = sqlconn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    ' AddWithValue receives SqlDbType.DateTime as its value here, but the .Value
                    ' assignment on the same line then replaces it, so the parameter ends up
                    ' holding the return date.
                    .Parameters.AddWithValue("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    ' CustomerName receives the supplier's name and DocumentNo the PR number.
                    ' TotalValue is the full total and TotalTaxCollected is the TCS amount.
                    .Parameters.AddWithValue("@CustomerName", Trim(VendorComboBox.Text))
                    .Parameters.AddWithValue("@DocumentNo", returnId)
                    .Parameters.AddWithValue("@TranType", "PURCHASE RETURN")
                    .Parameters.AddWithValue("@TotalValue", _totalAmount)
                    .Parameters.AddWithValue("@AmountReceived", _totalAmount - _tcsAmount)
                    .Parameters.AddWithValue("@TotalTaxCollected", _tcsAmount)
                    .Parameters.AddWithValue("@TaxName", TcsComboBox.SelectedValue)
                    .Parameters.AddWithValue("@TCSRate", tcsRate)
                    .Parameters.AddWithValue("@TranId", returnTranId)
                    ' The link to a purchase bill is recorded only when BillNumberBox holds a
                    ' number; otherwise both link columns are NULL.
                    If Trim(BillNumberBox.Text) = "" Then
                        .Parameters.AddWithValue("@LinkDocType", System.DBNull.Value)
                        .Parameters.AddWithValue("@LinkDocId", System.DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@LinkDocType", "PURCHASE BILL")
                        .Parameters.AddWithValue("@LinkDocId", Trim(BillNumberBox.Text))
                    End If
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "Invoice S 32.3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GoTo Finish
                        End Try
                        If sqlconn.State = ConnectionState.Open Then
                            sqlconn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice S 32.3")
                        GoTo Finish
                    End Try
                End With
            End Using
        End If

        ' CommitMode.Immediate makes SQL Server Compact write the changes to the database file as
        ' part of the commit, rather than flushing them later.
        transaction.Commit(CommitMode.Immediate)
        If sqlconn.State = ConnectionState.Open Then
            sqlconn.Close()
        End If

        ' After the first save, the new Id is kept in _returnId. Saving again from the same
        ' form then takes the update path instead of inserting a second return.
        If _returnId = String.Empty Then
            ' ReturnId keeps the PR text, while _returnId receives the numeric header Id, which is
            ' what the update path expects when it converts _returnId to Integer. The window title
            ' then shows the vendor name, the PR number and the return type.
            Me.ReturnId = returnId
            Me.StockTrackerId = stockTrackerId
            IsAdded = True
            _returnId = returnTranId.ToString
            EnablePartNumberPanel()
            Me.Text = VendorComboBox.Text & " (Return Id : " & returnId & ", Type : " & returnType & ") - Purchase Return Bill"
            DatabaseLogging.LogEvent(String.Format("Purchase return Bill No.'{0}' saved successfully. Purchase Return Id :{1}", billNo, returnId), "User", "Purchase Return Save")
        Else
            ' An update only sets IsEditing, leaving the form's ids as they were loaded.
            IsEditing = True
            DatabaseLogging.LogEvent(String.Format("Purchase return Bill No.'{0}' updated successfully. Purchase Return Id :{1}", billNo, returnId), "User", "Purchase Return Save")
        End If

        ' An action of "Save" just shows a confirmation. Any other value hands the document type
        ' and header Id to DashboardForm, opens PrintPreviewForm2 owned by the form matching this
        ' form's Owner name, and closes this form. The preview opens only when there is an Owner,
        ' the preview is not already visible, and the name is one of the two listed, but the form
        ' closes in every case.
        If action = "Save" Then
            MessageBox.Show(String.Format("Purchase Return Bill '{0}' Saved Successfully", returnId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.Cursor = Cursors.WaitCursor
            My.Forms.DashboardForm.DocumentType = "PURCHASE RETURN"
            My.Forms.DashboardForm.DocumentNumber = returnTranId.ToString
            Me.Cursor = Cursors.WaitCursor
            If Me.Owner IsNot Nothing Then
                If My.Forms.PrintPreviewForm2.Visible = False Then
                    Select Case Me.Owner.Name
                        Case "frmsearchpurchasereturns"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.SearchPurchaseReturnsForm)

                        Case "frmdashboard"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.DashboardForm)
                    End Select
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Close()
        End If


        ' Exit Sub keeps a successful save from falling into Finish. Finish is the shared exit for
        ' validation and database failures, and no code runs after it.
        Exit Sub
Finish:
    End Sub

End Class
