' Saves the purchase order on the form into a SQL Server Compact database as one transaction,
' after permission, confirmation and field checks. A new order takes its number from the sequence
' in AppSettings, and that sequence is advanced in the same transaction. An edit keeps its number
' and rewrites the header row by Id. Item and subtotal rows go both to the order's own tables and
' to the Tmp scratch tables, which are emptied first so they hold only this order. An advance is
' kept in PaymentRegister and AccountRegister, or removed from both when none is entered. After
' commit, form fields record the saved Id so a later save updates instead of inserting.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseOrderForm
    Inherits Form

    ''' <summary>
    ''' Validates the form, then writes the order, its items, its subtotals and any advance payment.
    ''' When action is "Save", the form closes after a success message. Any other value points the
    ''' dashboard at this order and opens the print preview form before closing. Every early exit
    ''' before the connection opens leaves the database untouched.
    ''' </summary>
    Private Sub SavePurchaseOrder(ByVal action As String)
        ' A closed order is not saved again, and the method returns without any message.
        If sPurchaseOrderStatus = "CLOSED" Then
            Exit Sub
        End If

        ' An empty _orderId means a new order. Otherwise the row with that Id is updated.
        If _orderId = String.Empty Then        'Check for permissions against ADD New
            ' In admin mode the "purchase.order" role must be valid before a new order may be
            ' added. Edits skip this role check and only need the Update right below.
            If AccessControl.IsAdminMode = True Then
                If AccessControl.IsRoleValid("purchase.order") = False Then
                    MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

            ' New orders need the "Add" right on "purchase_order", while the Else branch of the
            ' outer If checks "Update". Which right is required therefore follows from whether
            ' _orderId is empty.
            If Not UserRights.IsAllowed("purchase_order", "Add") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                ' The Yes/No prompt appears only when the dashboard's ConfirmActions is on.
                ' Answering No ends the save with nothing written.
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to save new purchase order?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        Else
            If Not UserRights.IsAllowed("purchase_order", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to update purchase order?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Each required-field check below sets this flag without stopping. That way every missing
        ' field gets its error icon before the single warning message at the end.
        Dim missingField As Boolean = False

        ' State is always required. Inside this block the state is known to be blank, so the icon
        ' is shown. It is hidden again only by the state list check further down, when the text
        ' matches an item.
        If Trim(StateCombo.Text) = "" Then
            missingField = True

            If Trim(StateCombo.Text) = "" Then
                StateErrorIcon2.Visible = True
            Else
                StateErrorIcon2.Visible = False
            End If
        End If

        ' Vendor is always required, and its icon is shown or hidden to match the current text on
        ' each save attempt.
        If Trim(VendorCombo.Text) = "" Then
            missingField = True
            ClientErrorIcon2.Visible = True
        Else
            ClientErrorIcon2.Visible = False
        End If

        'Check whether shipping amount is entered
        If ShippingCheck.Checked And (Trim(ShippingAmountTextBox2.Text) = "") Then
            ' When shipping is ticked, the amount box must not be blank. A non-blank amount of
            ' zero passes here and is caught later by the ShippingCharge check.
            missingField = True
            ShippingErrorIcon2.Visible = True
            ' The icon is moved to 75 pixels right of the amount box, on the same row, so it
            ' appears beside the field it flags.
            ShippingErrorIcon2.Location = New Point(ShippingAmountTextBox2.Location.X + 75, ShippingAmountTextBox2.Location.Y)
        Else
            ShippingErrorIcon2.Visible = False
        End If

        'Check whether shipping tax rate is entered
        If ShippingCheck.Checked And Trim(ShippingTaxCombo.Text) = "" And sOType = "GST" Then
            ' The shipping tax rate is required only when shipping is ticked and sOType is "GST".
            ' Otherwise the icon is hidden even if the combo is blank.
            missingField = True
            ShippingTaxErrorIcon2.Visible = True
            ShippingTaxErrorIcon2.Location = New Point(ShippingTaxCombo.Location.X + 75, ShippingTaxCombo.Location.Y)
        Else
            ShippingTaxErrorIcon2.Visible = False
        End If

        'Check whether reference no. is entered
        If ReferenceCheck.Checked And Trim(ReferenceTextBox.Text) = "" Then
            ' The reference number is needed only when ReferenceCheck is ticked.
            missingField = True
            ReferenceErrorIcon.Visible = True
            ' As with shipping, the icon sits 75 pixels right of its box.
            ReferenceErrorIcon.Location = New Point(ReferenceTextBox.Location.X + 75, ReferenceTextBox.Location.Y)
        Else
            ReferenceErrorIcon.Visible = False
        End If

        'If any required fields are left empty
        If missingField = True Then
            ' One message covers all missing fields found above, and the visible icons show which
            ' ones they are.
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Check whether item exists in the datagrid
        If ItemsGrid2.RowCount <= 0 Then
            ' An order needs at least one line in ItemsGrid2. Focus goes to ItemBox so the user
            ' can add an item at once.
            ItemBox.Focus()
            MessageBox.Show("Please add atleast one item in purchase order!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only a non-blank entry whose Val is at least 6000000000 goes to the format check.
        ' Anything smaller, or text with no leading digits (Val gives 0), is kept as typed. For
        ' example, "5999999999" skips the check entirely.
        If Trim(MobileTextBox2.Text) <> "" And Val(Trim(MobileTextBox2.Text)) >= 6000000000 Then    'Check mobile no.
            If AppUtilities.IsValidMobileNumber(Trim(MobileTextBox2.Text)) = False Then
                MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                MobileTextBox2.Focus()
                Exit Sub
            End If
        End If

        'Check whether any invalid state is entered
        If Trim(StateCombo.Text) <> "" Then
            ' FindStringExact returns -1 when the typed text matches no item in the list, so a
            ' free-typed state is rejected and its icon shown. A match hides the icon set by the
            ' required-field check above.
            If StateCombo.FindStringExact(StateCombo.Text) < 0 Then
                StateErrorIcon2.Visible = True
                MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                StateCombo.Focus()
                Exit Sub
            Else
                StateErrorIcon2.Visible = False
            End If
        End If

        ' The supplier Id is looked up from the company name typed in VendorCombo. It is used for
        ' the header, the payment row and the ledger row.
        Dim supplierId As String = BillingData.GetActiveSupplierIdByCompany(Trim(VendorCombo.Text))      'SupplierId
        ' The selected type decides GST handling later. "Non GST" changes the PoS format, and only
        ' "GST" keeps per-item tax rates.
        Dim orderType As String = TypeCombo.SelectedItem.ToString        'Transaction Type
        Dim poSeq As String = String.Empty    'PO Seq
        Dim orderNo As String = String.Empty    'Order No.
        Dim supplierName As String = Trim(VendorCombo.Text)     'SupplierName
        Dim mobileNo As String = Trim(MobileTextBox2.Text)     'Mobile No
        ' The address and GSTIN come from form-level fields, not from controls on the form.
        Dim address As String = _address
        Dim state As String = Trim(StateCombo.Text)     'State
        Dim gstNo As String = _gstin    'GST No
        Dim remarks As String = Trim(RemarksBox.Text)     'Remarks
        Dim deliveryTerms As String = Trim(DeliveryTermsBox.Text)     'Delivery Terms
        Dim docReference As String = String.Empty
        Dim docReferenceNo As String = String.Empty
        Dim shippingTaxRate As String = String.Empty
        Dim advanceAmount As String = String.Empty    'advance
        Dim paymentMode As String = String.Empty
        Dim txnRef As String = Trim(TransactionIdBox.Text)     'Payment Ref. No.
        Dim paymentDescription As String = String.Empty        'Payment Description
        Dim amountWords As String

        ' When IsPartyAvailable returns True for this supplier Id, the save stops with a message
        ' asking for the supplier account to be enabled. Only a False result lets the save
        ' continue.
        If DatabaseChecks.IsPartyAvailable(supplierId, "SUPPLIER") Then
            MessageBox.Show("Oops!! Supplier account needs to be enabled first to execute this command!!", "User Alert",
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Reference type and number are stored only when ReferenceCheck is ticked. The number is
        ' trimmed and upper-cased, so "ab-12 " is saved as "AB-12". Empty strings here later
        ' become NULL in both the order header and the scratch header.
        If ReferenceCheck.Checked Then
            docReference = ReferenceCombo.SelectedItem.ToString
            docReferenceNo = Trim(ReferenceTextBox.Text).ToUpper
        Else
            docReference = String.Empty
            docReferenceNo = String.Empty
        End If

        amountWords = String.Empty
        ' A whole-number total goes through the Integer overload of ConvertAmountToWords, and any
        ' other total through the other overload. For example, 1250.00 takes the first branch and
        ' 1250.50 the second.
        If GrandTotal = Convert.ToInt32(GrandTotal) Then
            amountWords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(GrandTotal))
        Else
            amountWords = AppUtilities.ConvertAmountToWords(GrandTotal)
        End If

        ' ShippingCharge is checked here rather than the text box. A ticked shipping box whose
        ' ShippingCharge is zero or negative stops the save even though the box was not blank.
        If ShippingCheck.Checked And ShippingCharge <= 0 Then
            ShippingErrorIcon2.Visible = True
            ShippingAmountTextBox2.Focus()
            MessageBox.Show("Enter Valid Shipping Amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ShippingErrorIcon2.Visible = False
        End If

        ' A shipping tax rate is kept only when its numeric value is above zero. "0" or a blank
        ' combo leaves shippingTaxRate empty, which is stored as NULL.
        If Val(ShippingTaxCombo.Text) > 0 Then shippingTaxRate = Trim(ShippingTaxCombo.Text)
        ' Each known mode sets a fixed mode name and description. A non-blank transaction box
        ' appends the reference in mode-specific wording, except for Cash, which never appends it.
        ' For example, Cheque with "123456" gives "Cheque Payment (Cheque No. : 123456)". Card
        ' Payment is stored as mode "Card". Any other item keeps its own text as the mode, with a
        ' "Bank Payment" description.
        Select Case PaymentModeCombo.SelectedItem
            Case "Cash"
                paymentDescription = "Cash Payment"
                paymentMode = "Cash"
            Case "Cheque"
                paymentMode = "Cheque"
                paymentDescription = "Cheque Payment"
                If Trim(TransactionIdBox.Text) <> "" Then paymentDescription = paymentDescription & " (Cheque No. : " & txnRef & ")"
            Case "Card Payment"
                paymentMode = "Card"
                paymentDescription = "Card Payment"
                If Trim(TransactionIdBox.Text) <> "" Then paymentDescription = paymentDescription & " (Ending with " & txnRef & ")"
            Case "Mobile Wallet"
                paymentMode = "Mobile Wallet"
                paymentDescription = "Mobile Wallet Payment"
                If Trim(TransactionIdBox.Text) <> "" Then paymentDescription = paymentDescription & " (Txn. ID : " & txnRef & ")"
            Case "Demand Draft"
                paymentMode = "Demand Draft"
                paymentDescription = "Demand Draft Payment"
                If Trim(TransactionIdBox.Text) <> "" Then paymentDescription = paymentDescription & " (DD No. : " & txnRef & ")"
            Case "Bank Transfer"
                paymentMode = "Bank Transfer"
                paymentDescription = "Bank Transfer Payment"
                If Trim(TransactionIdBox.Text) <> "" Then paymentDescription = paymentDescription & " (Txn. ID : " & txnRef & ")"
            Case Else
                paymentMode = PaymentModeCombo.SelectedItem.ToString
                paymentDescription = "Bank Payment"
                If Trim(TransactionIdBox.Text) <> "" Then paymentDescription = paymentDescription & " (Txn. ID : " & txnRef & ")"
        End Select

        ' Val turns the paid amount into a number, which is stored back as text in advanceAmount.
        ' A blank box leaves it empty, which Val later reads as zero, so no advance is recorded.
        If Trim(PaidAmountBox.Text) <> "" Then advanceAmount = Val(Trim(PaidAmountBox.Text))

        Dim sql As String = String.Empty

        'Open Connection
        _connection.Open()
        ' One transaction covers every write below, from the sequence update to the ledger entry.
        ' Each failure path calls Rollback before returning, so no partial order, items or payment
        ' are committed.
        Dim trans As SqlCeTransaction = _connection.BeginTransaction()

        ' This is the database Id of the order header. It comes from @@IDENTITY for a new order or
        ' from _orderId on an edit, and it links item, subtotal and payment rows to the header.
        Dim orderId As Integer

        'Read new order no. from settings
        If _orderId = String.Empty Then
            ' These defaults apply when the settings columns are NULL: no monthly reset, and the
            ' current time as the reset date.
            Dim resetMonthly As Boolean = False
            Dim resetDate As Date = Now

            Using commd As New SqlCeCommand
                With commd
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    ' Only the first AppSettings row is read. No row at all is handled like
                    ' missing numbering settings.
                    .CommandText = "Select POSeq, POIDFormat, ResetPOSeqMonthly, POIDResetDate from AppSettings"

                    Using dr As SqlCeDataReader = .ExecuteReader
                        If dr.Read Then
                            ' A NULL ResetPOSeqMonthly keeps the default of False.
                            If Not dr("ResetPOSeqMonthly") Is DBNull.Value Then
                                If CBool(dr("ResetPOSeqMonthly")) Then
                                    resetMonthly = True
                                Else
                                    resetMonthly = False
                                End If
                            End If

                            If Not dr("POIDResetDate") Is DBNull.Value Then
                                resetDate = CDate(dr("POIDResetDate"))
                            End If

                            ' Numbering proceeds only when POSeq and POIDFormat are both set. If
                            ' either is NULL, the transaction is rolled back, the connection is
                            ' closed, and the save stops.
                            If Not dr("POSeq") Is DBNull.Value AndAlso Not dr("POIDFormat") Is DBNull.Value Then
                                ' The order number is built from the current POSeq and POIDFormat.
                                ' poSeq receives the next counter value to write back, so this
                                ' order uses the value stored before the increment.
                                orderNo = TemplateFormatter.ExpandTemplate(dr("POSeq"), dr("POIDFormat"), resetMonthly, resetDate)
                                poSeq = TemplateFormatter.IncrementCounter(dr("POSeq"), resetMonthly, resetDate)
                            Else
                                ' The reader is closed first so the rollback and the close run
                                ' with no open reader on the connection.
                                dr.Close()

                                ' If Rollback itself throws, the error is logged and the method
                                ' exits at once, without the close below. If Rollback succeeds,
                                ' the connection is closed, the user is told and the event is
                                ' logged. The same two-level pattern follows every write below.
                                Try
                                    trans.Rollback()
                                Catch ex As Exception
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 1 RB")
                                    MessageBox.Show("Incorrect Purchase Order Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                ' The connection is closed only if it is still open, so the next
                                ' save can open _connection again.
                                If _connection.State = ConnectionState.Open Then _connection.Close()
                                MessageBox.Show("Incorrect Purchase Order Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent("Incorrect purchase order settings found!!", "Error", "PO Save 1")
                                Exit Sub
                            End If
                        Else
                            ' Having no settings row at all takes the same rollback path as NULL
                            ' settings, logged under a different tag.
                            dr.Close()

                            Try
                                trans.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 2 RB")
                                MessageBox.Show("Incorrect Purchase Order Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            MessageBox.Show("Incorrect Purchase Order Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect purchase order settings found!!", "Error", "PO Save 2")
                            Exit Sub
                        End If
                    End Using
                End With
            End Using

            sql = String.Empty

            ' When monthly reset is on and the new counter comes back as "1", the reset date is
            ' written too. Otherwise only POSeq changes.
            If resetMonthly And poSeq = "1" Then
                sql = "UPDATE AppSettings SET POIDResetDate = @POIDResetDate, POSeq = @POSeq"
            Else
                sql = "UPDATE AppSettings SET POSeq = @POSeq"
            End If

            Using cmdu As New SqlCeCommand
                With cmdu
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@POSeq", poSeq)
                    ' The reset date is set to the day after the last day of the current month,
                    ' which is the first day of next month. The parameter is added for both
                    ' statements, but only the first one refers to it.
                    .Parameters.AddWithValue("@POIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)

                    Try
                        ' A failure here rolls back before any order row exists, so the stored
                        ' sequence is not advanced.
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 3")
                        Exit Sub
                    End Try
                End With
            End Using
        Else        'If ExId <> Blank
            ' An edit keeps the number the order already has, and the sequence in AppSettings is
            ' not touched.
            orderNo = _orderNumber
        End If

        'Insert into Purchase Order Table
        sql = String.Empty

        ' The insert writes ShowStatus, DocTaxMethod and the Created fields. The update sets
        ' neither ShowStatus nor DocTaxMethod, puts the user and time into UpdatedBy and
        ' UpdatedOn, and matches the header row by Id.
        If _orderId = String.Empty Then
            sql += "INSERT INTO PurchaseOrders (OrderType, OrderNo, TranDate, MobileNo, SupplierId, SupplierName, " &
                "State, Address, GSTIN, ValidTill, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, CessAmt, ShippingAmt, " &
                "RoundOff, TotalAmount, Remarks, DeliveryTerms, DocReference, DocReferenceNo, DocTaxMethod, " &
                "ShippingTaxRate, ShippingCessRate, ShowStatus, CreatedBy, CreatedOn) "

            sql += "VALUES (@OrderType, @OrderNo, @TranDate, @MobileNo, @SupplierId, @SupplierName, @State, @Address, " &
                "@GSTIN, @ValidTill, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @CessAmt, @ShippingAmt, " &
                "@RoundOff, @TotalAmount, @Remarks, @DeliveryTerms, @DocReference, @DocReferenceNo, @DocTaxMethod, " &
                "@ShippingTaxRate, @ShippingCessRate, @ShowStatus, @CreatedBy, @CreatedOn)"
        Else
            sql += "Update PurchaseOrders set OrderType = @OrderType, OrderNo = @OrderNo, TranDate = @TranDate, " &
                "SupplierId = @SupplierId, SupplierName = @SupplierName, MobileNo = @MobileNo, State = @State, " &
                "Address = @Address, GSTIN = @GSTIN, ValidTill = @ValidTill, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, " &
                "IgstAmt = @IgstAmt, CessAmt = @CessAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, " &
                "SubTotalAmount = @SubTotalAmount, TotalAmount = @TotalAmount, DeliveryTerms = @DeliveryTerms, " &
                "Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo, " &
                "ShippingTaxRate = @ShippingTaxRate, ShippingCessRate = @ShippingCessRate, " &
                "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
        End If

        Using commd As New SqlCeCommand
            With commd
                .Transaction = trans
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sql

                .Parameters.AddWithValue("@OrderType", orderType)
                .Parameters.AddWithValue("@OrderNo", orderNo)
                ' TranDate keeps the full picker value, including the time. The scratch header
                ' below stores only its date part.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker2.Value
                .Parameters.Add("@ValidTill", SqlDbType.DateTime).Value = ValidTillPicker2.Value
                .Parameters.AddWithValue("@MobileNo", mobileNo)
                .Parameters.AddWithValue("@SupplierName", supplierName)
                .Parameters.AddWithValue("@SupplierId", supplierId)
                .Parameters.AddWithValue("@State", state)
                .Parameters.AddWithValue("@Address", address)
                .Parameters.AddWithValue("@GSTIN", gstNo)

                ' NULL rules differ per column. SubTotalAmount and GrandTotal become NULL only when
                ' negative, so zero is stored. Tax and shipping amounts become NULL at zero or
                ' below.
                If SubTotalAmount < 0 Then
                    ' For example, a SubTotalAmount of 0 is stored as 0, while a CgstTotal of 0 is
                    ' stored as NULL.
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", SubTotalAmount)
                End If

                If CgstTotal <= 0 Then
                    .Parameters.AddWithValue("@CgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CgstAmt", CgstTotal)
                End If

                If SgstTotal <= 0 Then
                    .Parameters.AddWithValue("@SgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SgstAmt", SgstTotal)
                End If

                If IgstTotal <= 0 Then
                    .Parameters.AddWithValue("@IgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@IgstAmt", IgstTotal)
                End If

                If ShippingCharge <= 0 Then
                    .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAmt", ShippingCharge)
                End If

                If GrandTotal < 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", GrandTotal)
                End If

                ' RoundOffAmount and Cess become NULL only at exactly zero, so negative values are kept.
                If RoundOffAmount = 0 Then
                    .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RoundOff", RoundOffAmount)
                End If

                If CessTotal = 0 Then
                    .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", CessTotal)
                End If

                ' ShippingCessRate is passed as it is, with no NULL rule.
                .Parameters.AddWithValue("@ShippingCessRate", ShippingCessRate)

                If remarks <> String.Empty Then
                    .Parameters.AddWithValue("@Remarks", remarks)
                Else
                    .Parameters.AddWithValue("@Remarks", DBNull.Value)
                End If

                If deliveryTerms <> String.Empty Then
                    .Parameters.AddWithValue("@DeliveryTerms", deliveryTerms)
                Else
                    .Parameters.AddWithValue("@DeliveryTerms", DBNull.Value)
                End If

                If docReference = String.Empty Then
                    .Parameters.AddWithValue("@DocReference", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocReference", docReference)
                End If

                If docReferenceNo = String.Empty Then
                    .Parameters.AddWithValue("@DocReferenceNo", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocReferenceNo", docReferenceNo)
                End If

                If shippingTaxRate <> String.Empty Then
                    .Parameters.AddWithValue("@ShippingTaxRate", shippingTaxRate)
                Else
                    .Parameters.AddWithValue("@ShippingTaxRate", DBNull.Value)
                End If

                ' The tax method is stored as its text name, and only the insert statement uses
                ' it.
                .Parameters.AddWithValue("@DocTaxMethod", DocTaxingMethod.ToString)
                ' Defaults.CompanyName is recorded as the creating user, and on edits as the
                ' updating user.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                .Parameters.AddWithValue("@Id", _orderId)
                ' New orders are always stored with ShowStatus True.
                .Parameters.AddWithValue("@ShowStatus", True)

                Try
                    .ExecuteNonQuery()

                    ' @@IDENTITY is read on the same connection and transaction straight after the
                    ' insert. It gives the new header Id that every item, subtotal and payment row
                    ' below must carry.
                    If _orderId = String.Empty Then
                        .CommandText = "Select @@IDENTITY"
                        orderId = Convert.ToInt32(.ExecuteScalar())
                    Else
                        ' _orderId is a String and is converted to Integer here.
                        orderId = _orderId
                    End If
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 4")
                    Exit Sub
                End Try
            End With
        End Using

        'Delete from template data table
        sql = String.Empty
        ' TmpDocuments is emptied before the new header is written, so it only ever holds the
        ' order from the latest save.
        sql += "DELETE FROM TmpDocuments"

        Using commd As New SqlCeCommand
            With commd
                .Transaction = trans
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sql

                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex1 As Exception
                        ' On this rollback failure, and on some others below, SaveButton2 is
                        ' enabled again before exiting.
                        SaveButton2.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 5")
                    Exit Sub
                End Try
            End With
        End Using

        'Insert into Template Data Table
        sql = String.Empty

        sql += "INSERT INTO TmpDocuments (DocumentNo, TranDate, ClientName, " &
            "MobileNo, Address, State, GSTIN, SubTotalAmount, TotalAmount, UserId, " &
            "AmtWords, DeliveryTerms, DocumentName, DocLine1Text, DocLine2Text, " &
            "DocLine1Val, DocLine2Val, PoS, AmtPaid)"

        sql += "VALUES (@DocumentNo, @TranDate, @ClientName, @MobileNo, @Address, " &
            "@State, @GSTIN, @SubTotalAmount, @TotalAmount, @UserId, @AmtWords, " &
            "@DeliveryTerms, @DocumentName, @DocLine1Text, @DocLine2Text, @DocLine1Val, " &
            "@DocLine2Val, @PoS, @AmtPaid)"

        Using commd As New SqlCeCommand
            With commd
                .Transaction = trans
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@DocumentNo", orderNo)
                ' The scratch header differs from the order header in two ways. Its date has the
                ' time cut off, and SubTotal and Total become NULL at zero as well as below zero.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker2.Value.Date
                .Parameters.AddWithValue("@ClientName", supplierName)
                .Parameters.AddWithValue("@MobileNo", mobileNo)
                .Parameters.AddWithValue("@Address", address)
                .Parameters.AddWithValue("@State", state)

                ' An empty GSTIN becomes NULL here, while the order header stores it as given.
                If gstNo = "" Then
                    .Parameters.AddWithValue("@GSTIN", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@GSTIN", gstNo)
                End If

                If SubTotalAmount <= 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", SubTotalAmount)
                End If

                If GrandTotal <= 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", GrandTotal)
                End If

                ' DocLine2 holds the reference type and number. DocLine1 always holds "Valid Till"
                ' with the date as a two-digit day, two-digit month and four-digit year joined by
                ' hyphens.
                If docReference = String.Empty Then
                    .Parameters.AddWithValue("@DocLine2Text", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocLine2Text", docReference)
                End If

                If docReferenceNo = String.Empty Then
                    .Parameters.AddWithValue("@DocLine2Val", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocLine2Val", docReferenceNo)
                End If

                .Parameters.AddWithValue("@UserId", Defaults.CompanyName)
                .Parameters.AddWithValue("@AmtWords", amountWords)
                .Parameters.AddWithValue("@DeliveryTerms", deliveryTerms)
                .Parameters.AddWithValue("@DocumentName", "PURCHASE ORDER")
                .Parameters.AddWithValue("@DocLine1Text", "Valid Till")
                .Parameters.AddWithValue("@DocLine1Val", Format(ValidTillPicker2.Value.Date, "dd-MM-yyyy"))
                ' Only "Non GST" orders store the bare state name. Every other type prefixes the
                ' state number from GetStateNo, giving "<number>-<state>".
                If orderType = "Non GST" Then
                    .Parameters.AddWithValue("@PoS", state)   'State
                Else
                    .Parameters.AddWithValue("@PoS", BillingData.GetStateNo(state) & "-" & state)
                End If

                ' The advance appears on the scratch header only when Defaults.ShowHsnColumn is
                ' True and the advance is above zero. Otherwise AmtPaid is NULL.
                If Defaults.ShowHsnColumn = True And Val(advanceAmount) > 0 Then
                    .Parameters.AddWithValue("@AmtPaid", advanceAmount)
                Else
                    .Parameters.AddWithValue("@AmtPaid", DBNull.Value)
                End If

                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex1 As Exception
                        SaveButton2.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 6 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 6")
                    Exit Sub
                End Try
            End With
        End Using

        'Delete from template particulars data table
        sql = String.Empty
        ' TmpDocumentParticulars is emptied before the item loop refills it.
        sql += "DELETE FROM TmpDocumentParticulars"

        Using commd As New SqlCeCommand
            With commd
                .Transaction = trans
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sql

                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex1 As Exception
                        SaveButton2.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 7 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 7")
                    Exit Sub
                End Try
            End With
        End Using

        'Delete Particulars Table if Edit
        If _orderId <> String.Empty Then
            ' On edit, all old item rows are deleted and every row of ItemsTable is inserted
            ' again. The stored items therefore always match the form's table, including removed
            ' lines.
            sql = String.Empty
            ' This runs only for edits, since new orders have no item rows to remove.
            sql += "Delete from PurchaseOrderParticulars where OrderTranId = @Id"

            Using commd As New SqlCeCommand
                With commd
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", _orderId)

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            SaveButton2.Enabled = True
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 8")
                        Exit Sub
                    End Try
                End With
            End Using
        End If

        'Save Particulars Table
        Dim serialNo, itemId, itemName, printName, unit, qty, purchasePrice, discount, amount, cgstRate, sgstRate As String
        ' Item fields are kept as strings, passed as text parameters, and reassigned on each pass
        ' of the loop.
        serialNo = String.Empty
        itemId = String.Empty : itemName = String.Empty : printName = String.Empty
        unit = String.Empty : qty = String.Empty : purchasePrice = String.Empty
        discount = String.Empty : amount = String.Empty : cgstRate = String.Empty
        sgstRate = String.Empty : Dim igstRate As String = String.Empty
        Dim description As String = String.Empty
        Dim hsn As String = String.Empty
        Dim mrp As String = String.Empty
        Dim cessRate As String = String.Empty

        sql = String.Empty
        ' The statement text is built once and reused for every item row.
        sql += "INSERT INTO PurchaseOrderParticulars (OrderTranId, OrderNo, ItemSerialNo, ItemId, ItemName, " &
            "Qty, Unit, PurchasePrice, Amount, CGSTRate, SGSTRate, IGSTRate, CessRate, Discount, Description) "

        sql += "VALUES (@OrderTranId, @OrderNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @PurchasePrice, " &
            "@Amount, @CGSTRate, @SGSTRate, @IGSTRate, @CessRate, @Discount, @Description)"

        ' Each ItemsTable row is written twice in turn: first to PurchaseOrderParticulars, linked
        ' by orderId, then to TmpDocumentParticulars. A failure at either insert rolls back the
        ' whole save, including the header and the sequence change.
        For Each dtr As DataRow In ItemsTable.Rows
            ' The row's Id column becomes ItemSerialNo in both tables.
            serialNo = dtr("Id").ToString        'ID field
            itemId = dtr("ItemId").ToString    'ItemId
            itemName = dtr("ItemName").ToString  'Item Name
            ' The print name and HSN are looked up for each item and used only in the scratch
            ' table. The order table keeps ItemName.
            printName = AppUtilities.GetProductPrintName(dtr("ItemId").ToString)     'Print Name
            hsn = AppUtilities.GetProductHsn(dtr("ItemId").ToString)    'HSN

            unit = dtr("UoM").ToString       'Item UoM
            qty = dtr("Qty").ToString       'Item Qty
            discount = dtr("DiscountPercent").ToString
            purchasePrice = dtr("PurchasePrice").ToString
            amount = dtr("TotalPrice").ToString        'Total Amount for Item

            description = dtr("Description").ToString  'Item Description

            ' Only "GST" orders keep per-item CGST, SGST, IGST and cess rates.
            ' DBNull.Value.ToString returns an empty string, so other orders store empty text, not
            ' NULL, for these rates.
            If orderType = "GST" Then
                cgstRate = dtr("CgstRate").ToString           'CGST Rate
                sgstRate = dtr("SgstRate").ToString
                igstRate = dtr("IgstRate").ToString              'IGST Rate
                cessRate = dtr("CessRate").ToString
            Else
                cgstRate = DBNull.Value.ToString         'CGST Rate
                sgstRate = DBNull.Value.ToString
                igstRate = DBNull.Value.ToString                   'IGST Rate
                cessRate = DBNull.Value.ToString
            End If

            Using commd As New SqlCeCommand
                With commd
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql

                    ' orderId is the header Id found above, so the items of a new order point to
                    ' the header inserted moments earlier.
                    .Parameters.AddWithValue("@OrderTranId", orderId)
                    .Parameters.AddWithValue("@OrderNo", orderNo)
                    .Parameters.AddWithValue("@ItemSerialNo", serialNo)
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@ItemName", itemName)
                    .Parameters.AddWithValue("@Qty", qty)
                    .Parameters.AddWithValue("@Unit", unit)
                    .Parameters.AddWithValue("@PurchasePrice", purchasePrice)
                    .Parameters.AddWithValue("@Discount", discount)
                    .Parameters.AddWithValue("@Amount", amount)
                    .Parameters.AddWithValue("@CGSTRate", cgstRate)
                    .Parameters.AddWithValue("@SGSTRate", sgstRate)
                    .Parameters.AddWithValue("@IGSTRate", igstRate)
                    .Parameters.AddWithValue("@CessRate", cessRate)
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 9 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 9")
                        Exit Sub
                    End Try
                End With
            End Using

            ' The description is cleared only after the order row is written.
            ' PurchaseOrderParticulars keeps it, and only the scratch copy loses it when
            ' IsPrintDescEnabled is False for the item.
            If Not AppUtilities.IsPrintDescEnabled(itemId) Then description = String.Empty

            Using commd As New SqlCeCommand
                With commd
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = "INSERT INTO TmpDocumentParticulars (ItemSerialNo, " &
                        "ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, " &
                        "IGSTRate, Description, HSN, MRP) VALUES (@ItemSerialNo, @ItemName, " &
                        "@Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, " &
                        "@IGSTRate, @Description, @HSN, @MRP)"

                    .Parameters.AddWithValue("@ItemSerialNo", serialNo)
                    ' The scratch row shows the print name, and the purchase price goes into its
                    ' SalePrice column.
                    .Parameters.AddWithValue("@ItemName", printName)
                    .Parameters.AddWithValue("@Qty", qty)
                    .Parameters.AddWithValue("@Unit", unit)
                    .Parameters.AddWithValue("@SalePrice", purchasePrice)
                    ' MRP is stored as NULL when mrp is blank or zero by Val.
                    If Val(mrp) = 0 OrElse mrp = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", mrp)
                    End If

                    .Parameters.AddWithValue("@Discount", discount)
                    .Parameters.AddWithValue("@Amount", amount)
                    .Parameters.AddWithValue("@CGSTRate", cgstRate)
                    .Parameters.AddWithValue("@SGSTRate", sgstRate)
                    .Parameters.AddWithValue("@IGSTRate", igstRate)
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@HSN", hsn)

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 10 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 10")
                        Exit Sub
                    End Try
                End With
            End Using
        Next

        'Delete from template sub totals data table
        sql = String.Empty
        ' TmpDocumentSubTotals is emptied before the subtotal loop refills it.
        sql += "DELETE FROM TmpDocumentSubTotals"

        Using commd As New SqlCeCommand
            With commd
                .Transaction = trans
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sql

                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex1 As Exception
                        SaveButton2.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 11 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 11")
                    Exit Sub
                End Try
            End With
        End Using

        'Delete Sub Totals Table if Edit
        If _orderId <> String.Empty Then
            ' Subtotal rows are replaced the same way as item rows: delete all for this order,
            ' then insert every row of TaxSummaryTable.
            sql = String.Empty
            sql += "Delete from PurchaseOrderSubTotals where OrderTranId = @Id"

            Using commd As New SqlCeCommand
                With commd
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", _orderId)

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            SaveButton2.Enabled = True
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 12 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 12")
                        Exit Sub
                    End Try
                End With
            End Using
        End If

        'Save Sub Totals Table
        sql = String.Empty

        sql += "INSERT INTO PurchaseOrderSubTotals (OrderTranId, OrderNo, TotalName, " &
            "TotalAmount) "

        sql += "VALUES (@OrderTranId, @OrderNo, @TotalName, @TotalAmount)"

        ' Each TaxSummaryTable row is stored in PurchaseOrderSubTotals, with its Text and Amount
        ' as text, under the same orderId and orderNo as the items.
        For Each dtr2 As DataRow In TaxSummaryTable.Rows
            Using commd As New SqlCeCommand
                With commd
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@OrderTranId", orderId)
                    .Parameters.AddWithValue("@OrderNo", orderNo)
                    .Parameters.AddWithValue("@TotalName", dtr2("Text").ToString)          'Sub Total Name
                    .Parameters.AddWithValue("@TotalAmount", dtr2("Amount").ToString)      'Sub Total Amount

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            ' Here a failed rollback is only logged. The code then still closes
                            ' the connection, shows the message and exits.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 13 RB")
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 13")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Rows whose text is exactly "Sub Total" or "TOTAL AMOUNT" are left out of the scratch
            ' subtotals, while the order table keeps them. A row differing in case or spacing is
            ' copied.
            If dtr2("Text").ToString <> "Sub Total" And dtr2("Text").ToString <> "TOTAL AMOUNT" Then
                Using commd As New SqlCeCommand
                    With commd
                        .Transaction = trans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)"
                        .Parameters.AddWithValue("@TotalName", dtr2("Text").ToString)
                        .Parameters.AddWithValue("@TotalAmount", dtr2("Amount").ToString)

                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                trans.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 14 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 14")
                            Exit Sub
                        End Try
                    End With
                End Using
            End If
        Next

        ' paymentId stays 0 when no payment row exists for this order, and that 0 is the TranId
        ' the ledger delete below matches.
        Dim paymentId As Long
        Dim paymentExists As Boolean = False

        sql = String.Empty

        ' POrderId is compared as text, so the order Id is passed as a string here and in the
        ' payment writes below.
        sql += "Select Id from PaymentRegister WHERE POrderId = @TranId"

        Using commd As New SqlCeCommand
            With commd
                .Transaction = trans
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@TranId", orderId.ToString)

                Using dr As SqlCeDataReader = .ExecuteReader
                    If dr.Read Then
                        If Not dr("Id") Is DBNull.Value Then
                            ' Only the first matching payment row is used.
                            paymentId = CInt(dr("Id"))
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

        'Save in PaymentRegister if advance paid
        If Val(advanceAmount) > 0 Then
            ' For example, a GST order numbered X gives "GST Purchase Order No. X Advance" as the
            ' ledger description.
            Dim advanceDescription As String = String.Format("{0} Purchase Order No. {1} Advance", orderType, orderNo)

            sql = String.Empty

            ' An existing payment for this order is updated in place and keeps its Id. Otherwise a
            ' new row is inserted and its Id is read back.
            If paymentExists Then
                sql += "UPDATE PaymentRegister SET TranDate = @TranDate, PaymentMode = @PaymentMode, " &
                    "PaymentRef = @PaymentRef, Description = @Description, Amount = @Amount, "

                sql += "Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                    "WHERE POrderId = @POrderId"
            Else
                sql += "INSERT INTO PaymentRegister (TranDate, AccountType, AccountId, PaymentMode, " &
                    "PaymentRef, Description, Amount, Remarks, POrderId, CreatedBy, CreatedOn) "

                sql += "VALUES (@TranDate, @AccountType, @AccountId, @PaymentMode, @PaymentRef, " &
                    "@Description, @Amount, @Remarks, @POrderId, @CreatedBy, @CreatedOn)"
            End If

            Using cmdx As New SqlCeCommand
                With cmdx
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql

                    ' AccountType and AccountId are used only by the insert. The update leaves the
                    ' supplier on an existing payment row unchanged.
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", supplierId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker2.Value.Date
                    .Parameters.AddWithValue("@PaymentMode", paymentMode)
                    .Parameters.AddWithValue("@PaymentRef", txnRef)
                    .Parameters.AddWithValue("@Description", paymentDescription)
                    .Parameters.AddWithValue("@POrderId", orderId.ToString)
                    .Parameters.AddWithValue("@Amount", advanceAmount)
                    .Parameters.AddWithValue("@Remarks", "")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    Try
                        .ExecuteNonQuery()

                        ' The new payment Id is needed as TranId for the ledger row written next.
                        If paymentExists = False Then
                            .CommandText = "Select @@IDENTITY"
                            paymentId = Convert.ToInt32(.ExecuteScalar())
                        End If
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 17 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 17")
                        Exit Sub
                    End Try
                End With
            End Using

            'Save in Supplier Account Ledger
            sql = String.Empty

            ' The ledger row is tied to the payment by TranType "PO Payment" and TranId. Its
            ' update also rewrites AccountId, so a supplier change on the order moves the credit
            ' to the new supplier.
            If paymentExists Then
                sql += "Update AccountRegister SET AccountId = @AccountId, TranDate = @TranDate, " &
                    "Description = @Description, CrAmt = @CrAmt, UpdatedBy = @CreatedBy, " &
                    "UpdatedOn = @CreatedOn where TranType = @TranType and TranId = @TranId " &
                    "and AccountType = @AccountType"
            Else
                sql += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, " &
                    "TranType, TranId, CreatedBy, CreatedOn) "

                sql += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, " &
                    "@CreatedBy, @CreatedOn)"
            End If

            Using commd As New SqlCeCommand
                With commd
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    ' The advance is entered as a credit, CrAmt, on the supplier account.
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", supplierId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker2.Value.Date
                    .Parameters.AddWithValue("@Description", advanceDescription)

                    If Val(advanceAmount) <= 0 Then
                        .Parameters.AddWithValue("@CrAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@CrAmt", advanceAmount)
                    End If

                    .Parameters.AddWithValue("@TranType", "PO Payment")
                    .Parameters.AddWithValue("@TranId", paymentId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 16 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 16")
                        Exit Sub
                    End Try
                End With
            End Using
        Else
            'Remove existing supplier payment account record if any
            sql = String.Empty
            ' With no advance, the ledger row is removed before the payment row, using the
            ' paymentId found by the lookup above.
            sql += "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"

            Using commd As New SqlCeCommand
                With commd
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@TranType", "PO Payment")
                    .Parameters.AddWithValue("@TranId", paymentId)

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 18 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 18")
                        Exit Sub
                    End Try
                End With
            End Using

            'Remove existing payment record
            sql = String.Empty
            ' This removes any payment row for this order, so clearing the advance on an edit
            ' deletes the earlier payment.
            sql += "Delete from PaymentRegister WHERE POrderId = @Id"

            Using commd As New SqlCeCommand
                With commd
                    .Transaction = trans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", orderId.ToString)

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PO Save 20 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Save 20")
                        Exit Sub
                    End Try
                End With
            End Using
        End If

        ' CommitMode.Immediate makes SQL Server Compact write the committed changes to the
        ' database file at commit time.
        trans.Commit(CommitMode.Immediate)

        ' Closing here leaves _connection closed, so the next save can open it again.
        If _connection.State = ConnectionState.Open Then _connection.Close()

        ' Setting _orderId after the first save makes another save on this form update the same
        ' order instead of inserting a second one.
        If _orderId = String.Empty Then
            ' After the first save, these fields turn the form into an edit of the stored order.
            ' _isAdded or _isUpdated records which kind of save happened.
            _orderId = orderId.ToString
            _orderNumber = orderNo
            _isAdded = True
            DatabaseLogging.LogEvent(String.Format("Purchase Order No.'{0}' saved successfully", orderNo), "User", "PO Save")
        Else
            _orderNumber = orderNo
            _isUpdated = True
            DatabaseLogging.LogEvent(String.Format("Purchase Order No.'{0}' updated successfully", orderNo), "User", "PO Save")
        End If

        If action = "Save" Then
            MessageBox.Show(String.Format("Purchase Order No.'{0}' Added Successfully", orderNo), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            Me.Cursor = Cursors.WaitCursor

            ' The dashboard is given the document type and the header Id before the preview opens.
            My.Forms.DashboardForm.DocumentType = "PURCHASE ORDER"
            My.Forms.DashboardForm.DocumentNumber = orderId.ToString

            Me.Cursor = Cursors.WaitCursor
            ' The preview opens only when the form has an owner, the preview is not already
            ' visible, and the owner's Name is "frmsearchpurchaseorders" or "frmdashboard". With
            ' any other owner, the form closes without a preview.
            If Not Me.Owner Is Nothing Then
                If My.Forms.PrintPreviewForm2.Visible = False Then
                    Select Case Me.Owner.Name
                        Case "frmsearchpurchaseorders"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.PurchaseOrderSearchForm)
                        Case "frmdashboard"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.DashboardForm)
                    End Select
                End If
            End If
            Me.Cursor = Cursors.Default

            Me.Close()
        End If
    End Sub
End Class
