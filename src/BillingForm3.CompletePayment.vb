Imports System.Data.SqlServerCe

Partial Public Class BillingForm3
    Inherits Form

    ''' <summary>
    ''' Saves the bill on screen with the payment that the payment dialog hands over, as
    ''' BillingForm2.SaveSaleInvoice saves a PoS bill: the invoice with its lines and tax summary, the
    ''' stock out, the customer's ledger and reward points and the payments, in one transaction. The
    ''' bill keeps its order type and table; the order is then cleared, which frees the table, and any
    ''' save type other than "Save" prints the bill first. Amounts and points are read with Val.
    ''' </summary>
    Friend Sub CompletePayment(ByVal saveType As String, ByVal considerClient As Boolean, ByVal amount1 As Decimal, ByVal mode1 As String, ByVal txnId1 As String, ByVal amount2 As Decimal, ByVal mode2 As String, ByVal txnId2 As String, ByVal adjPoints As String, ByVal pointsExpiryDays As String, ByVal adjPointsValue As String, ByVal pointValue As String)
        'Check if limit exceeded for lite version
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsManager() = True Then
                MessageBox.Show("Oops!! It seems that you have exceeded invoice limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        If UserRights.IsAllowed("invoice", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim paid As Decimal = amount1 + amount2 + CDec(Val(adjPointsValue))
        Dim clientName As String = "CASH"
        Dim clientId As String = String.Empty
        Dim mobile As String = Trim(MobileTextBox.Text)
        If considerClient = True Then
            clientName = Trim(ClientComboBox.Text)
            clientId = CStr(FindClientId(clientName, mobile))
            If DatabaseChecks.IsPartyAvailable(clientId, "CLIENT") = True Then
                MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' A bill left partly unpaid is a credit sale, under the same rights and Stop or Warn
            ' rule as a PoS bill: a client with no credit allowed, or one whose limit plus this
            ' payment and any advance held do not cover what the client owes and the bill.
            If BillAmount > paid Then
                If UserRights.IsAllowed("customer_credit_sale", "View") = True Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Dim creditLimit As Decimal = 0
                If DatabaseChecks.IsCreditAllowedClient(clientId) Then creditLimit = CDec(Val(BillingData.GetClientCreditLimit(clientId)))
                If creditLimit <= 0 OrElse creditLimit + paid + BillingData.GetAccountBalance(clientId, "CLIENT") - BillAmount < 0 Then
                    If DashboardForm.CreditLimitAction = "Stop" Then
                        MessageBox.Show("Credit sale not allowed to this client!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf DashboardForm.CreditLimitAction = "Warn" Then
                        If MessageBox.Show("Credit sale not allowed to this client. Do you still want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                    End If
                End If
            End If
        End If

        ' ServedBy holds the bill's type, and _orderStage its tax method. Line tax rates are kept
        ' only for GST bills of method 0 or 1, and _isFirstLoad marks an intra-state bill.
        Dim invoiceType As String = ServedBy
        Dim taxed As Boolean = invoiceType = "GST" AndAlso (_orderStage = 0 OrElse _orderStage = 1)
        Dim tableId As String = Nothing
        If _orderType = "Dine-in" Then tableId = CStr(TableComboBox.SelectedValue)
        Dim pointsEarned As Decimal = 0
        If DashboardForm.RewardPointsEnabled = True AndAlso clientId <> String.Empty Then pointsEarned = CDec(InvoiceService.CalculatePointsEarned(BillAmount))
        Dim invoiceNo As String
        Dim invoiceId As Integer

        _connection.Open()
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction
        Try
            Dim trackerId As String = CStr(Val(Convert.ToString(RunBillStatement(transaction, "Select StockTrackId from Trackers"))) + 1)
            RunBillStatement(transaction, "Update Trackers SET StockTrackId = @StockTrackId", "@StockTrackId", trackerId)
            Select Case invoiceType
                Case "GST"
                    invoiceNo = NextNumber(transaction, "TaxInvoiceSeq", "TaxInvoiceNoFormat", "ResetTaxInvoiceSeqMonthly", "TaxInvIDResetDate")
                Case "Bill of Supply"
                    invoiceNo = NextNumber(transaction, "BillSeq", "BillIDFormat", "ResetBillSeqMonthly", "BillIDResetDate")
                Case Else
                    invoiceNo = NextNumber(transaction, "InvoiceSeq", "InvoiceNoFormat", "ResetInvoiceSeqMonthly", "InvIDResetDate")
            End Select
            Dim status As String = "UNPAID"
            If paid >= BillAmount Then status = "PAID"
            invoiceId = CInt(RunBillStatement(transaction, "INSERT INTO SaleInvoices (InvoiceType, InvoiceNo, TranDate, SoldBy, ClientName, MobileNo, Address, ClientGSTIN, ClientState, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, RoundOff, DiscountAmt, TotalAmount, StockTrackerId, AccountType, AccountId, DocTaxMethod, RestroBillType, TableId, Status, ShowStatus, CreatedBy, CreatedOn) " &
                "VALUES (@InvoiceType, @InvoiceNo, @TranDate, @SoldBy, @ClientName, @MobileNo, @Address, @ClientGSTIN, @ClientState, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @RoundOff, @DiscountAmt, @TotalAmount, @StockTrackerId, @AccountType, @AccountId, @DocTaxMethod, @RestroBillType, @TableId, @Status, @ShowStatus, @CreatedBy, @CreatedOn)",
                "@InvoiceType", invoiceType, "@InvoiceNo", invoiceNo, "@TranDate", Now.Date, "@SoldBy", If(_employeeId = String.Empty, Nothing, _employeeId),
                "@ClientName", clientName, "@MobileNo", mobile, "@Address", Trim(AddressBox.Text), "@ClientGSTIN", String.Empty, "@ClientState", Defaults.SmtpHost,
                "@SubTotalAmount", Positive(_subTotal), "@CgstAmt", Positive(Math.Round(_cgstTotal, 2)), "@SgstAmt", Positive(Math.Round(_sgstTotal, 2)), "@IgstAmt", Positive(Math.Round(_igstTotal, 2)),
                "@RoundOff", If(_roundOffAmount = 0, Nothing, CObj(_roundOffAmount)), "@DiscountAmt", Positive(_discountAmount), "@TotalAmount", Positive(BillAmount),
                "@StockTrackerId", trackerId, "@AccountType", If(clientId = String.Empty, Nothing, "CLIENT"), "@AccountId", If(clientId = String.Empty, Nothing, clientId),
                "@DocTaxMethod", _orderStage.ToString, "@RestroBillType", _orderType, "@TableId", tableId, "@Status", status, "@ShowStatus", True,
                "@CreatedBy", Defaults.CompanyName, "@CreatedOn", Now))

            ' Stock rows and the sale's ledger row share this description, for example "GST Sale
            ' (Invoice No.: X)".
            Dim description As String = String.Format("{0} Sale (Invoice No.: {1})", invoiceType, invoiceNo)
            For Each r As DataRow In _orderItems.Rows
                RunBillStatement(transaction, "INSERT INTO SaleInvoiceParticulars (InvTranId, InvoiceNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, StockTrackerId, SerialNo, IsIGSTInvoice, MRP) " &
                    "VALUES (@InvTranId, @InvoiceNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @StockTrackerId, @SerialNo, @IsIGSTInvoice, @MRP)",
                    "@InvTranId", invoiceId, "@InvoiceNo", invoiceNo, "@ItemSerialNo", r("Id").ToString, "@ItemId", r("ItemId").ToString, "@ItemName", r("ItemName").ToString,
                    "@Qty", r("Qty").ToString, "@Unit", r("UoM").ToString, "@SalePrice", r("SalePrice").ToString, "@Discount", r("DiscountPercent").ToString, "@Amount", r("TotalPrice").ToString,
                    "@CGSTRate", If(taxed, r("CgstRate").ToString, String.Empty), "@SGSTRate", If(taxed, r("SgstRate").ToString, String.Empty), "@IGSTRate", If(taxed, r("IgstRate").ToString, String.Empty),
                    "@Description", r("Description").ToString, "@StockTrackerId", trackerId, "@SerialNo", r("SerialNo").ToString, "@IsIGSTInvoice", Not _isFirstLoad,
                    "@MRP", If(Val(r("MRP").ToString) = 0, Nothing, r("MRP").ToString))
                RunBillStatement(transaction, "INSERT INTO ItemRegister (Type, TranId, TranType, TranDate, ItemId, Description, DrQty, StockTrackerId, CreatedBy, CreatedOn) " &
                    "VALUES (@Type, @TranId, @TranType, @TranDate, @ItemId, @Description, @DrQty, @StockTrackerId, @CreatedBy, @CreatedOn)",
                    "@Type", "SALE", "@TranId", invoiceId, "@TranType", invoiceType, "@TranDate", Now.Date, "@ItemId", r("ItemId").ToString, "@Description", description,
                    "@DrQty", r("Qty").ToString, "@StockTrackerId", trackerId, "@CreatedBy", Defaults.CompanyName, "@CreatedOn", Now)
            Next
            For Each r As DataRow In _taxTable.Rows
                RunBillStatement(transaction, "INSERT INTO SaleInvoiceSubTotals (InvoiceTranId, InvoiceNo, TotalName, TotalAmount) VALUES (@InvoiceTranId, @InvoiceNo, @TotalName, @TotalAmount)",
                    "@InvoiceTranId", invoiceId, "@InvoiceNo", invoiceNo, "@TotalName", r("Text").ToString, "@TotalAmount", r("Amount").ToString)
            Next

            Const LedgerSql As String = "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, CrAmt, TranType, TranId, CreatedBy, CreatedOn) VALUES ('CLIENT', @AccountId, @TranDate, @Description, @DrAmt, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
            If clientId <> String.Empty Then
                RunBillStatement(transaction, LedgerSql, "@AccountId", clientId, "@TranDate", Now.Date, "@Description", description, "@DrAmt", BillAmount, "@CrAmt", Nothing,
                    "@TranType", "Sale", "@TranId", invoiceId.ToString, "@CreatedBy", Defaults.CompanyName, "@CreatedOn", Now)
                If pointsEarned > 0 Then
                    RunBillStatement(transaction, "INSERT INTO PointsEarned (TranDate, InvoiceNo, DocTranId, TranType, ClientID, InvoiceAmt, PointsEarned, ExpiringOn) VALUES (@TranDate, @InvoiceNo, @DocTranId, 'SALE', @ClientID, @InvoiceAmt, @PointsEarned, @ExpiringOn)",
                        "@TranDate", Now.Date, "@InvoiceNo", invoiceNo, "@DocTranId", invoiceId, "@ClientID", clientId, "@InvoiceAmt", BillAmount, "@PointsEarned", pointsEarned,
                        "@ExpiringOn", If(Val(pointsExpiryDays) > 0, CObj(Now.Date.AddDays(Val(pointsExpiryDays))), Nothing))
                End If
                ' A redemption is a credit note, its ledger credit and the SpentPoints row that
                ' links both to the bill, written in that order.
                If DashboardForm.RewardPointsEnabled = True AndAlso Val(adjPoints) > 0 Then
                    Dim redeemText As String = "Point Redemption For Invoice No. " + invoiceNo
                    Dim adjustmentId As String = Convert.ToString(RunBillStatement(transaction, "INSERT INTO AccountAdjustments (AccountType, AccountId, AdjType, AdjAmt, AdjDate, Remarks, CreatedBy, CreatedOn) VALUES ('CLIENT', @AccountId, 'Credit Note', @AdjAmt, @AdjDate, @Remarks, @CreatedBy, @CreatedOn)",
                        "@AccountId", clientId, "@AdjAmt", Val(adjPointsValue), "@AdjDate", Now.Date, "@Remarks", redeemText, "@CreatedBy", Defaults.CompanyName, "@CreatedOn", Now))
                    RunBillStatement(transaction, LedgerSql, "@AccountId", clientId, "@TranDate", Now.Date, "@Description", "Credit Note - " + redeemText, "@DrAmt", Nothing, "@CrAmt", Val(adjPointsValue),
                        "@TranType", "Adjustments", "@TranId", adjustmentId, "@CreatedBy", Defaults.CompanyName, "@CreatedOn", Now)
                    RunBillStatement(transaction, "INSERT INTO SpentPoints (TranDate, InvoiceNo, InvTranId, ClientID, InvoiceAmt, PointsUsed, PointsValue, AccountAdjId, PointValue) VALUES (@TranDate, @InvoiceNo, @InvTranId, @ClientID, @InvoiceAmt, @PointsUsed, @PointsValue, @AccountAdjId, @PointValue)",
                        "@TranDate", Now.Date, "@InvoiceNo", invoiceNo, "@InvTranId", invoiceId, "@ClientID", clientId, "@InvoiceAmt", BillAmount, "@PointsUsed", Val(adjPoints),
                        "@PointsValue", Val(adjPointsValue), "@AccountAdjId", adjustmentId, "@PointValue", Val(pointValue))
                End If
            End If

            ' Each tender above zero gets its own receipt. Its mode is stored as the closure report
            ' adds the day's payments up ("Card Payment" as "Card"), and a client's payment is also
            ' credited to the client's ledger under the payment's id.
            For Each payment In {Tuple.Create(amount1, mode1, txnId1), Tuple.Create(amount2, mode2, txnId2)}
                If payment.Item1 <= 0 Then Continue For
                Dim paymentText As String = payment.Item2 & " Payment"
                If payment.Item2 = "Card Payment" Then paymentText = payment.Item2
                If payment.Item3 <> String.Empty Then paymentText &= " (Txn. ID : " & payment.Item3 & ")"
                Dim receiptNo As String = NextNumber(transaction, "ReceiptNoSeq", "ReceiptNoFormat", "ResetReceiptSeqMonthly", "ReceiptIDResetDate")
                Dim paymentId As String = Convert.ToString(RunBillStatement(transaction, "INSERT INTO PaymentRegister (TranDate, FullName, MobileNo, AccountType, AccountId, ReceiptNo, PaymentMode, PaymentRef, Description, Amount, InvoiceTranId, Remarks, CreatedBy, CreatedOn) " &
                    "VALUES (@TranDate, @FullName, @MobileNo, @AccountType, @AccountId, @ReceiptNo, @PaymentMode, @PaymentRef, @Description, @Amount, @InvoiceTranId, @Remarks, @CreatedBy, @CreatedOn)",
                    "@TranDate", Now.Date, "@FullName", clientName, "@MobileNo", mobile, "@AccountType", If(clientId = String.Empty, "SALE", "CLIENT"), "@AccountId", If(clientId = String.Empty, Nothing, clientId),
                    "@ReceiptNo", receiptNo, "@PaymentMode", If(payment.Item2 = "Card Payment", "Card", payment.Item2), "@PaymentRef", payment.Item3, "@Description", paymentText,
                    "@Amount", payment.Item1, "@InvoiceTranId", invoiceId.ToString, "@Remarks", "Sale Invoice (Invoice No. " + invoiceNo + ")", "@CreatedBy", Defaults.CompanyName, "@CreatedOn", Now))
                If clientId <> String.Empty Then
                    RunBillStatement(transaction, LedgerSql, "@AccountId", clientId, "@TranDate", Now.Date, "@Description", paymentText, "@DrAmt", Nothing, "@CrAmt", payment.Item1,
                        "@TranType", "Payments", "@TranId", paymentId, "@CreatedBy", Defaults.CompanyName, "@CreatedOn", Now)
                End If
            Next

            transaction.Commit(CommitMode.Immediate)
        Catch ex As Exception
            ' Any failed step takes back every row of the bill; the order stays on screen.
            transaction.Rollback()
            _connection.Close()
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Restro Bill Save")
            Exit Sub
        End Try
        _connection.Close()
        DatabaseLogging.LogEvent(String.Format("Invoice No.'{0}' saved successfully", invoiceNo), "User", "Invoice Save")

        If saveType <> "Save" Then
            PrintInvoice(Defaults.InvoiceTemplate, invoiceType, If(clientId = String.Empty, "COUNTER", "CLIENT"), clientId, CStr(invoiceId))
        End If
        ResetOrderForm()
    End Sub

    ''' <summary>
    ''' The next number of a sale bill or receipt, drawn as BillingForm2.SaveSaleInvoice draws it:
    ''' the sequence, format, monthly reset flag and reset date that AppSettings holds under the four
    ''' column names give the number, and the sequence moves on in the same transaction (with the
    ''' next reset date when it starts again at 1). Settings with neither sequence nor format end the
    ''' save.
    ''' </summary>
    Private Function NextNumber(ByVal transaction As SqlCeTransaction, ByVal ParamArray columns() As String) As String
        Dim number As String
        Dim sequence As String
        Dim resetMonthly As Boolean = False
        Dim resetDate As DateTime = Now
        Using cmd As New SqlCeCommand(String.Format("Select {0}, {1}, {2}, {3} from AppSettings", columns), _connection)
            cmd.Transaction = transaction
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If Not dr.Read OrElse (dr(0) Is DBNull.Value AndAlso dr(1) Is DBNull.Value) Then Throw New InvalidOperationException("Incorrect Settings Found!! " & columns(0))
                If dr(2) IsNot DBNull.Value Then resetMonthly = CBool(dr(2))
                If dr(3) IsNot DBNull.Value Then resetDate = CDate(dr(3))
                number = TemplateFormatter.ExpandTemplate(dr(0), dr(1), resetMonthly, resetDate)
                sequence = TemplateFormatter.IncrementCounter(dr(0), resetMonthly, resetDate)
            End Using
        End Using
        If resetMonthly = True AndAlso sequence = "1" Then
            RunBillStatement(transaction, String.Format("UPDATE AppSettings SET {0} = @Seq, {3} = @ResetDate", columns), "@Seq", sequence, "@ResetDate", AppUtilities.GetLastDayOfMonth(Now).AddDays(1))
        Else
            RunBillStatement(transaction, String.Format("UPDATE AppSettings SET {0} = @Seq", columns), "@Seq", sequence)
        End If
        Return number
    End Function

    ''' <summary>
    ''' Runs one statement of the bill's save in its transaction, with the values as name and value
    ''' pairs (Nothing stores NULL). A Select gives its first value; any other statement gives the
    ''' identity of the row it inserted.
    ''' </summary>
    Private Function RunBillStatement(ByVal transaction As SqlCeTransaction, ByVal sql As String, ByVal ParamArray nameValues() As Object) As Object
        Using cmd As New SqlCeCommand(sql, _connection)
            cmd.Transaction = transaction
            For i As Integer = 0 To nameValues.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(nameValues(i)), If(nameValues(i + 1), DBNull.Value))
            Next
            If sql.StartsWith("Select") Then Return cmd.ExecuteScalar()
            cmd.ExecuteNonQuery()
            cmd.CommandText = "Select @@IDENTITY"
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Amounts of zero or below are stored as NULL, as the PoS bill stores them.</summary>
    Private Shared Function Positive(ByVal amount As Decimal) As Object
        If amount <= 0 Then Return Nothing
        Return amount
    End Function
End Class
