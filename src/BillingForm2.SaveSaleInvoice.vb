' Saves the sale on BillingForm2 and then prints the bill or clears the form. The rights, grid,
' total and credit checks run before _connection opens. After that, every write shares one
' SqlCeTransaction: the counters and invoice header first, then print staging, points, lines,
' stock, ledger and payments, and last the PAID or UNPAID status. An empty _invoiceTranId creates
' an invoice, while any other value edits one by deleting and rewriting what the last save wrote.
' Figures come from shared form state such as GrandTotal, ParticularsTable and taxCalcDT, and SMS
' alerts and printing run only after commit.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm2
    Inherits Form

    ''' <summary>
    ''' Saves a new invoice, or updates the one named by _invoiceTranId, and then prints or clears
    ''' the bill. The amounts, points and expiry days are read with Val, so blank or non-numeric
    ''' text counts as 0. Any failure after the transaction starts rolls back every change.
    ''' </summary>
    Friend Sub SaveSaleInvoice(ByVal _SaveType As String, ByVal _ConsiderClient As Boolean, ByVal _AmtPaidPayMode1 As Decimal, ByVal _AmtPaidPayMode1Details As String, ByVal _AmtPaidPayMode1TxnId As String, ByVal _AmtPaidPayMode2 As Decimal, ByVal _AmtPaidPayMode2Details As String, ByVal _AmtPaidPayMode2TxnId As String, ByVal _AdjPoints As String, ByVal _PointsExpiryDays As String, ByVal _AdjPointsValue As String, ByVal _PointValuePass As String)

        ' newInv gathers the document number, customer name, client id, mobile number and points
        ' earned as the save moves along. After commit the same object is handed to the SMS jobs.
        ' Whatever it holds at that moment is what those jobs read, including a greeting name
        ' swapped in for a counter sale.
        Dim newInv As New DocumentCustomer()

        'Check if limit exceeded for lite version
        If AccessControl.IsAdminMode = True Then
            ' The limit message appears and the save stops only when AccessControl.IsAdminMode and
            ' AccessControl.IsManager() are both True. No connection has been opened yet, so
            ' returning here leaves nothing to undo, and the form keeps every line the user
            ' entered.
            If AccessControl.IsManager() = True Then
                MessageBox.Show("Oops!! It seems that you have exceeded invoice limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' An empty _invoiceTranId means a new invoice. Any other value is the Id of the invoice
        ' being edited. This choice decides the rights check, numbering, credit checks and every
        ' delete-and-rewrite step below.
        If _invoiceTranId = String.Empty Then
            ' A new invoice needs the "Add" right on "invoice" and an edit needs "Update". Like
            ' every check before the transaction, a refusal returns with the grid and totals
            ' untouched, so the user can try again without re-entering anything.
            If UserRights.IsAllowed("invoice", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            If UserRights.IsAllowed("invoice", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' The count comes from ParticularsGrid, while the rows written later come from
        ' ParticularsTable. Focus moves to ItemSearchBox before the message, so the user lands
        ' where items are added.
        If ParticularsGrid.RowCount <= 0 Then
            ItemSearchBox.Focus()
            MessageBox.Show("Please add atleast one item in invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The credit checks, outstanding text and PAID status all compare against GrandTotal, and
        ' a total of zero or less is refused before any of them run.
        If GrandTotal <= 0 Then
            MessageBox.Show("Total amount cannot be zero or less than zero!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' _StockTrackerId stays empty until one of two steps fills it. For a new invoice the
        ' Trackers step assigns the next id. For an edit the id is read back from SaleInvoices
        ' after the header update. The line items and ItemRegister rows written later carry
        ' whichever value it holds by then.
        Dim _StockTrackerId As String = String.Empty
        ' InvoiceKind is copied once and then steers several separate choices. It picks which
        ' AppSettings counter numbers the invoice ("GST", "Bill of Supply" or the general one),
        ' the printed document name, the place-of-supply format and whether tax rates are copied
        ' to lines. It is also the first word of the stock and ledger description text.
        Dim _InvoiceType As String = InvoiceKind
        ' _InvoiceSeq receives the advanced counter from TemplateFormatter.IncrementCounter and is
        ' written back to AppSettings. A value of exactly "1" is what makes the UPDATE also store
        ' a new reset date.
        Dim _InvoiceSeq As String = String.Empty

        newInv.DocumentNo = String.Empty
        newInv.CustomerName = String.Empty
        newInv.ClientId = String.Empty
        ' The trimmed mobile number is used for the client lookup, the invoice header, the print
        ' header, both payment rows and the post-commit SMS test. A leading or trailing space
        ' typed in MobileBox therefore never reaches any of them.
        newInv.MobileNo = Trim(MobileBox.Text)
        Dim _Address As String = _customerAddress
        ' _PoS is taken from Defaults.SmtpHost. It is stored as ClientState on the invoice and as
        ' State in the print header. For any invoice type other than "Non GST", it is printed with
        ' the number from BillingData.GetStateNo in front.
        Dim _PoS As String = Defaults.SmtpHost
        ' _ClientGSTIN, _SoldById, _Remarks, _DeliveryTerms, _DocReference and _DocReferenceNo are
        ' not filled from the form anywhere in this method, so they reach the inserts empty.
        ' Header columns with an empty-to-NULL rule (SoldBy, Remarks, DeliveryTerms, DocReference,
        ' DocReferenceNo) therefore store NULL. ClientGSTIN, and the print header's GSTIN and
        ' DeliveryTerms, receive an empty string instead.
        Dim _ClientGSTIN As String = String.Empty
        Dim _SoldById As String = String.Empty
        Dim _Remarks As String = String.Empty
        ' _AccountType and _AccountId are set only in the client branch. When _AccountType is
        ' empty, the header stores NULL for both. An empty _AccountId also stops the reward-points
        ' block from writing any earned or spent points, so counter sales never touch the points
        ' tables beyond the edit-time delete.
        Dim _AccountType As String = String.Empty
        Dim _AccountId As String = String.Empty
        Dim _DeliveryTerms As String = String.Empty
        Dim _DocReference As String = String.Empty
        Dim _DocReferenceNo As String = String.Empty
        Dim _DocLine2Text As String = String.Empty
        Dim _DocLine2Val As String = String.Empty
        Dim _IsIGSTInvoice As Boolean = False

        ' Intra-state sales store False and others True. The flag is written on every line item.
        If _firstLoad = True Then
            _IsIGSTInvoice = False
        Else
            _IsIGSTInvoice = True
        End If

        _DocReference = String.Empty
        _DocReferenceNo = String.Empty

        ' For a client sale, _AccountId and newInv.ClientId hold the same id. Every ledger,
        ' points and payment row for this sale is keyed by it.
        If _ConsiderClient = True Then
            newInv.CustomerName = Trim(ClientComboBox.Text)
            ' GetClientId finds the client by the trimmed name and mobile number, and CStr turns
            ' its result into text. From here on, newInv.ClientId decides whether payments are
            ' stored as "CLIENT" or "SALE" and whether they get ledger credits. _AccountId decides
            ' points and the header's account columns.
            newInv.ClientId = CStr(GetClientId(newInv.CustomerName, newInv.MobileNo))
            _AccountType = "CLIENT"
            _AccountId = newInv.ClientId

            ' The outstanding text is worked out only when Defaults.ExportPdf is True. When it is
            ' False, _DocLine2Text and _DocLine2Val stay empty. The print-header insert tests the
            ' same flag together with _ConsiderClient before using them and stores NULL otherwise.
            If Defaults.ExportPdf = True Then
                Dim _OpeningBalance As Decimal
                Dim _PendingAmt As Decimal
                ' The balance is read before the transaction opens, so it sees nothing this save
                ' writes. The lines below adjust it with TotalPaid, _invoiceTotal, this sale's
                ' payments and points value, and GrandTotal to get the figure printed on the bill.
                _OpeningBalance = BillingData.GetAccountBalance(newInv.ClientId, "CLIENT")
                ' The printed outstanding is the account balance less TotalPaid, plus
                ' _invoiceTotal, plus this sale's two payments and the points value, less
                ' GrandTotal. For example, balance 500, TotalPaid 0, _invoiceTotal 0, paid
                ' 300, points 0 and total 1000 give −200. That prints as "200.00 Dr", while a
                ' result of zero or more prints with "Cr".
                _OpeningBalance = _OpeningBalance - TotalPaid
                _OpeningBalance = _OpeningBalance + _invoiceTotal
                _OpeningBalance = _OpeningBalance + _AmtPaidPayMode1 + _AmtPaidPayMode2 + Val(_AdjPointsValue)
                _OpeningBalance = _OpeningBalance - GrandTotal
                If _OpeningBalance < 0 Then
                    ' The shortfall is negated so the printed amount is always positive. The "Dr"
                    ' or "Cr" suffix shows the side instead of a minus sign, so −200 prints as
                    ' 200.00 with "Dr".
                    _PendingAmt = _OpeningBalance * -1
                    _DocLine2Text = "Net Outstanding"
                    ' Formatting uses en-IN regardless of the machine culture, so grouping follows
                    ' the Indian pattern; for example 123456.5 becomes "1,23,456.50". The text is
                    ' stored only in DocLine2Val, for printing.
                    _DocLine2Val = Defaults.CurrencySymbol & " " & _PendingAmt.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Dr"
                Else
                    _DocLine2Text = "Net Outstanding"
                    _DocLine2Val = Defaults.CurrencySymbol & " " & _OpeningBalance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Cr"
                End If
            End If

            ' A True result from DatabaseChecks.IsPartyAvailable stops the save with the message
            ' asking for the account to be enabled. Only a False result goes on to the credit
            ' rules. The test runs for edits as well, so an edited client invoice cannot be saved
            ' while its client is in that state.
            If DatabaseChecks.IsPartyAvailable(newInv.ClientId, "CLIENT") = True Then
                MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                ' Credit checks run only for new invoices. An edit can raise the total of a client
                ' invoice without passing the limit or Stop/Warn rules again.
                If _invoiceTranId = String.Empty Then
                    If GrandTotal > Val(_AmtPaidPayMode1 + _AmtPaidPayMode2 + Val(_AdjPointsValue)) Then
                        If UserRights.IsAllowed("customer_credit_sale", "View") = True Then
                            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If
                    ' IsCreditAllowedClient picks which rule set applies. False means the client
                    ' has no credit allowance, so any unpaid amount triggers the Stop or Warn
                    ' rule. True moves on to compare against the stored credit limit and the
                    ' current balance.
                    Dim _IsLimitSet As Boolean = DatabaseChecks.IsCreditAllowedClient(newInv.ClientId)
                    If _IsLimitSet = False Then
                        ' The credit policy is read from DashboardForm.CreditLimitAction. "Stop" refuses
                        ' the sale, and "Warn" asks and lets the user go on. Any other value lets
                        ' an underpaid sale through with no message. This pattern repeats in every
                        ' branch below.
                        If DashboardForm.CreditLimitAction = "Stop" Then
                            If GrandTotal > Val(_AmtPaidPayMode1 + _AmtPaidPayMode2 + Val(_AdjPointsValue)) Then
                                MessageBox.Show("Credit sale not allowed to this client!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        ElseIf DashboardForm.CreditLimitAction = "Warn" Then
                            If GrandTotal > Val(_AmtPaidPayMode1 + _AmtPaidPayMode2 + Val(_AdjPointsValue)) Then
                                If MessageBox.Show("Credit sale not allowed to this client. Do you still want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                    Exit Sub
                                End If
                            End If
                        End If
                    Else
                        ' A credit-allowed client whose limit is zero, negative or non-numeric is
                        ' treated like a client with no credit at all. Val turns text it cannot
                        ' parse into 0.
                        Dim CreditLimit As Decimal = Val(BillingData.GetClientCreditLimit(newInv.ClientId))
                        If CreditLimit <= 0 Then
                            If DashboardForm.CreditLimitAction = "Stop" Then
                                If GrandTotal > Val(_AmtPaidPayMode1 + _AmtPaidPayMode2 + Val(_AdjPointsValue)) Then
                                    MessageBox.Show("Credit sale not allowed to this client!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            ElseIf DashboardForm.CreditLimitAction = "Warn" Then
                                If GrandTotal > Val(_AmtPaidPayMode1 + _AmtPaidPayMode2 + Val(_AdjPointsValue)) Then
                                    If MessageBox.Show("Credit sale not allowed to this client. Do you still want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        Exit Sub
                                    End If
                                End If
                            End If
                        Else
                            ' PendingBalance is the client's current ledger balance from
                            ' BillingData.GetAccountBalance. Like the outstanding figure above, it
                            ' is read outside the transaction, so it does not include anything
                            ' this save is about to write.
                            Dim PendingBalance As Decimal = BillingData.GetAccountBalance(newInv.ClientId, "CLIENT")

                            ' Headroom is the limit plus what is paid now, less what the client
                            ' owes on the current balance (an advance counts as a negative
                            ' amount owed), less this invoice. For example,
                            ' limit 5000, paid 1000, balance −3500 (counted as 3500) and total
                            ' 3000 give 5000 + 1000 − 3500 − 3000 = −500. That is below zero, so
                            ' the Stop or Warn rule applies.
                            Dim _BalanceAmt As Decimal = CreditLimit + Val(_AmtPaidPayMode1 + _AmtPaidPayMode2 + Val(_AdjPointsValue))

                            ' The sign of the balance is reversed, so a balance of −3500 uses up
                            ' 3500 of the limit while an advance of +3500 adds 3500 to it.
                            PendingBalance = PendingBalance * -1
                            ' The test is strictly below zero, so a sale that uses the headroom
                            ' exactly is allowed. For example, limit 5000, paid 0, balance −2000
                            ' (counted as 2000) and total 3000 give 5000 − 2000 − 3000 = 0, which
                            ' passes with no message. One more rupee on the total would give −1
                            ' and apply the rule.
                            If _BalanceAmt - PendingBalance - GrandTotal < 0 Then
                                If DashboardForm.CreditLimitAction = "Stop" Then
                                    MessageBox.Show("Credit sale not allowed to this client!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                ElseIf DashboardForm.CreditLimitAction = "Warn" Then
                                    If MessageBox.Show("Credit sale not allowed to this client. Do you still want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' A counter sale leaves newInv.ClientId, _AccountType and _AccountId empty. Because of
            ' this, its payments later go in as "SALE" with a NULL account, no AccountRegister row
            ' is written for it, and reward points are skipped. An edited invoice that becomes a
            ' counter sale also has its old sale debit deleted further down.
            newInv.CustomerName = "CASH"
            ' A counter sale counts only the two payments. Points are redeemed only against a
            ' client account, so _AdjPointsValue plays no part here.
            If GrandTotal > Val(_AmtPaidPayMode1 + _AmtPaidPayMode2) Then
                If UserRights.IsAllowed("customer_credit_sale", "View") = True Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        End If

        ' AmtWords is used only by the print-header insert. The saved SaleInvoices row keeps the
        ' number alone.
        Dim AmtWords As String = String.Empty

        ' A whole-number total is passed as an Integer. The equality test guarantees CInt drops
        ' nothing, so the conversion never rounds. For example 1250.00 goes as 1250, while 1250.50
        ' stays a Decimal.
        If GrandTotal = CInt(GrandTotal) Then
            AmtWords = AppUtilities.ConvertAmountToWords(CInt(GrandTotal))
        Else
            AmtWords = AppUtilities.ConvertAmountToWords(GrandTotal)
        End If

        _SoldById = String.Empty
        Dim xSql As String = String.Empty

        ' _InvTranId ends up holding the SaleInvoices Id on both paths. For a new invoice it is
        ' the identity read after the insert, and for an edit it is CInt(_invoiceTranId). Every
        ' line, subtotal, stock, ledger, points and payment row written after the header links to
        ' this value.
        Dim _InvTranId As Integer
        ' _ReceiptTranId holds the PaymentRegister Id of the latest payment insert. Each payment
        ' block writes it and then immediately uses it as the TranId of that payment's ledger
        ' credit, so each credit points at its own payment row.
        Dim _ReceiptTranId As Long

        ' Every write from here to the commit shares one transaction on _connection. Each failure
        ' path rolls back so no partial invoice, stock or ledger rows remain. _connection must be
        ' closed on entry, because opening it while it is already open throws.
        _connection.Open()
        ' Commit is called once, near the very end. The handled failure paths before it call
        ' Rollback and return, so anything written since BeginTransaction, the counters included,
        ' is undone together.
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction

        If _invoiceTranId = String.Empty Then
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                ' Only the first row of Trackers is read, and the UPDATE below has no WHERE. The
                ' table is therefore used as a single-row store for the last stock tracker id.
                cmd.CommandText = "Select StockTrackId from Trackers"
                Using drt As SqlCeDataReader = cmd.ExecuteReader
                    If drt.Read = True Then
                        If drt("StockTrackId") IsNot DBNull.Value Then
                            ' The next tracker id is the stored value plus one, so 41 becomes
                            ' "42". A NULL value or a missing Trackers row starts at "1". This id
                            ' ties the invoice, its lines and its ItemRegister rows together.
                            _StockTrackerId = CInt(drt("StockTrackId")) + 1
                        Else
                            _StockTrackerId = "1"
                        End If
                    Else
                        _StockTrackerId = "1"
                    End If
                End Using
            End Using

            xSql = String.Empty
            xSql += "Update Trackers SET StockTrackId = @StockTrackId"
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                ' The new id is written back before any invoice row exists. It is in the same
                ' transaction, so a later failure rolls this increment back too, and a failed save
                ' does not use up a tracker id.
                cmd.Parameters.AddWithValue("@StockTrackId", _StockTrackerId)
                ' Each step that can fail follows the same pattern: roll back, close the
                ' connection, tell the user and log. The log tag, such as "PoS Inv Save 0", names
                ' the step, so each one needs its own tag.
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' Rollback is tried first. If it throws as well, that second error is
                        ' logged under the same tag with " RB" added and the method returns at
                        ' once, skipping the close and the second message below.
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 0 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' Closing here returns _connection to the closed state, so the next call's
                    ' Open can succeed.
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' The message is shown before the log entry is written, so the log call runs
                    ' only after the user dismisses the dialog.
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 0")
                    Exit Sub
                End Try
            End Using
        End If


        If _invoiceTranId = String.Empty Then
            ' Resetmonthlyseq stays False and InvDate stays Now whenever the matching AppSettings
            ' columns are NULL. A missing flag means the counter is treated as not resetting
            ' monthly, and a missing reset date falls back to the moment of saving.
            Dim Resetmonthlyseq As Boolean = False
            Dim InvDate As DateTime = Now

            Using chkCmd As New SqlCeCommand
                With chkCmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    ' Each invoice type has its own counter, format, reset flag and reset date
                    ' columns in AppSettings. GST invoices, bills of supply and all other invoices
                    ' are therefore numbered independently of each other.
                    If _InvoiceType = "GST" Then
                        .CommandText = "Select TaxInvoiceSeq, TaxInvoiceNoFormat, ResetTaxInvoiceSeqMonthly, TaxInvIDResetDate from AppSettings"
                    ElseIf _InvoiceType = "Bill of Supply" Then
                        .CommandText = "Select BillSeq, BillIDFormat, ResetBillSeqMonthly, BillIDResetDate from AppSettings"
                    Else
                        .CommandText = "Select InvoiceSeq, InvoiceNoFormat, ResetInvoiceSeqMonthly, InvIDResetDate from AppSettings"
                    End If
                End With
                ' Only the first AppSettings row is read, and the counter UPDATE below has no
                ' WHERE either. The settings table is therefore treated as a single row for
                ' numbering.
                Using drInv As SqlCeDataReader = chkCmd.ExecuteReader
                    If drInv.Read = True Then
                        If _InvoiceType = "GST" Then
                            If drInv("ResetTaxInvoiceSeqMonthly") IsNot DBNull.Value Then
                                If CBool(drInv("ResetTaxInvoiceSeqMonthly")) Then
                                    Resetmonthlyseq = True
                                Else
                                    Resetmonthlyseq = False
                                End If
                            End If
                            If drInv("TaxInvIDResetDate") IsNot DBNull.Value Then
                                InvDate = CDate(drInv("TaxInvIDResetDate"))
                            End If
                            If Not drInv("TaxInvoiceSeq") Is DBNull.Value AndAlso Not drInv("TaxInvoiceNoFormat") Is DBNull.Value Then
                                ' The document number is built from the counter as stored, before
                                ' it advances, and the advanced value goes to _InvoiceSeq to be
                                ' written back. How the reset flag and date change either result
                                ' is left to TemplateFormatter.
                                newInv.DocumentNo = TemplateFormatter.ExpandTemplate(drInv("TaxInvoiceSeq"), drInv("TaxInvoiceNoFormat"), Resetmonthlyseq, InvDate)
                                _InvoiceSeq = TemplateFormatter.IncrementCounter(drInv("TaxInvoiceSeq"), Resetmonthlyseq, InvDate)
                            Else
                                ' The reader is closed by hand before the rollback, so no open
                                ' reader is left on the connection while the transaction is
                                ' undone.
                                drInv.Close()
                                Try
                                    transaction.Rollback()
                                Catch ex As Exception
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 1 RB")
                                    MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = System.Data.ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "PoS Inv Save 1")
                                Exit Sub
                            End If

                        ElseIf _InvoiceType = "Bill of Supply" Then
                            If drInv("ResetBillSeqMonthly") IsNot DBNull.Value Then
                                If CBool(drInv("ResetBillSeqMonthly")) Then
                                    Resetmonthlyseq = True
                                Else
                                    Resetmonthlyseq = False
                                End If
                            End If
                            If drInv("BillIDResetDate") IsNot DBNull.Value Then
                                InvDate = CDate(drInv("BillIDResetDate"))
                            End If
                            If Not drInv("BillSeq") Is DBNull.Value AndAlso Not drInv("BillIDFormat") Is DBNull.Value Then
                                newInv.DocumentNo = TemplateFormatter.ExpandTemplate(drInv("BillSeq"), drInv("BillIDFormat"), Resetmonthlyseq, InvDate)
                                _InvoiceSeq = TemplateFormatter.IncrementCounter(drInv("BillSeq"), Resetmonthlyseq, InvDate)
                            Else
                                drInv.Close()
                                Try
                                    transaction.Rollback()
                                Catch ex As Exception
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 1.1 RB")
                                    MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = System.Data.ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "PoS Inv Save 1.1")
                                Exit Sub
                            End If

                        Else
                            If drInv("ResetInvoiceSeqMonthly") IsNot DBNull.Value Then
                                If CBool(drInv("ResetInvoiceSeqMonthly")) Then
                                    Resetmonthlyseq = True
                                Else
                                    Resetmonthlyseq = False
                                End If
                            End If
                            If drInv("InvIDResetDate") IsNot DBNull.Value Then
                                InvDate = CDate(drInv("InvIDResetDate"))
                            End If
                            If Not drInv("InvoiceSeq") Is DBNull.Value AndAlso Not drInv("InvoiceNoFormat") Is DBNull.Value Then
                                ' For this invoice type the template is expanded and incremented
                                ' with Now. The GST and Bill of Supply branches use the date read
                                ' from AppSettings.
                                newInv.DocumentNo = TemplateFormatter.ExpandTemplate(drInv("InvoiceSeq"), drInv("InvoiceNoFormat"), Resetmonthlyseq, Now)
                                _InvoiceSeq = TemplateFormatter.IncrementCounter(drInv("InvoiceSeq"), Resetmonthlyseq, Now)
                            Else
                                drInv.Close()
                                Try
                                    transaction.Rollback()
                                Catch ex As Exception
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 2 RB")
                                    MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = System.Data.ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "PoS Inv Save 2")
                                Exit Sub
                            End If

                        End If
                    Else
                        ' An empty AppSettings table is handled like a NULL counter or format. The
                        ' save rolls back, closes, warns and logs under its own tag, so the
                        ' counter step can always be traced.
                        drInv.Close()
                        Try
                            transaction.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 3 RB")
                            MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = System.Data.ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "PoS Inv Save 3")
                        Exit Sub
                    End If
                End Using
            End Using

            xSql = String.Empty
            If _InvoiceType = "GST" Then
                ' The reset date is written only when monthly reset is on and the counter just
                ' restarted at "1". It is set to the day after GetLastDayOfMonth(InvDate). While
                ' the counter keeps running, the stored reset date stays as it was.
                If Resetmonthlyseq = True And _InvoiceSeq = "1" Then
                    xSql = "UPDATE AppSettings SET TaxInvoiceSeq = @Seq, TaxInvIDResetDate = @TaxInvIDResetDate"
                Else
                    xSql = "UPDATE AppSettings SET TaxInvoiceSeq = @Seq"
                End If
            ElseIf _InvoiceType = "Bill of Supply" Then
                If Resetmonthlyseq = True And _InvoiceSeq = "1" Then
                    xSql = "UPDATE AppSettings SET BillSeq = @Seq, BillIDResetDate = @BillIDResetDate"
                Else
                    xSql = "UPDATE AppSettings SET BillSeq = @Seq"
                End If
            Else
                If Resetmonthlyseq = True And _InvoiceSeq = "1" Then
                    xSql = "UPDATE AppSettings SET InvoiceSeq = @Seq, InvIDResetDate = @InvIDResetDate"
                Else
                    xSql = "UPDATE AppSettings SET InvoiceSeq = @Seq"
                End If
            End If
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                With cmd
                    ' @Seq carries the new counter as text from IncrementCounter. The column it
                    ' lands in depends on which UPDATE text was picked above.
                    .Parameters.AddWithValue("@Seq", _InvoiceSeq)
                    ' One parameter list is built for whichever UPDATE text was chosen above. Each
                    ' text refers to at most one of the three reset-date parameters.
                    .Parameters.AddWithValue("@TaxInvIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(InvDate).AddDays(1)
                    .Parameters.AddWithValue("@BillIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(InvDate).AddDays(1)
                    .Parameters.AddWithValue("@InvIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(InvDate).AddDays(1)
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 4")
                    Exit Sub
                End Try
            End Using

        Else
            ' An edited invoice keeps its existing number, and no invoice counter is read or
            ' advanced.
            newInv.DocumentNo = _invoiceNo
        End If

        xSql = String.Empty
        If _invoiceTranId = String.Empty Then
            ' Status is not part of the insert. A separate UPDATE sets it as the last write before
            ' commit, once payments and points are known, and that same UPDATE covers edits.
            xSql += "INSERT INTO SaleInvoices (InvoiceType, InvoiceNo, TranDate, SoldBy, ClientName, MobileNo, Address, ClientGSTIN, ClientState, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, RoundOff, ShippingAmt, DiscountAmt, TotalAmount, Remarks, StockTrackerId, AccountType, AccountId, DeliveryTerms, DocReference, DocReferenceNo, DocTaxMethod, ShowStatus, CreatedBy, CreatedOn) "
            xSql += "VALUES (@InvoiceType, @InvoiceNo, @TranDate, @SoldBy, @ClientName, @MobileNo, @Address, @ClientGSTIN, @ClientState, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @RoundOff, @ShippingAmt, @DiscountAmt, @TotalAmount, @Remarks, @StockTrackerId, @AccountType, @AccountId, @DeliveryTerms, @DocReference, @DocReferenceNo, @DocTaxMethod, @ShowStatus, @CreatedBy, @CreatedOn)"
        Else
            ' The UPDATE does not touch InvoiceType, InvoiceNo, TranDate, StockTrackerId,
            ' DocTaxMethod, ShowStatus or CreatedBy/CreatedOn. An edited invoice keeps its
            ' original number, date, type and stock tracker. UpdatedBy and UpdatedOn take the
            ' @CreatedBy and @CreatedOn values.
            xSql += "Update SaleInvoices set SoldBy = @SoldBy, ClientName = @ClientName, MobileNo = @MobileNo, ClientState = @ClientState, Address = @Address, ClientGSTIN = @ClientGSTIN, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, SubTotalAmount = @SubTotalAmount, DiscountAmt = @DiscountAmt, TotalAmount = @TotalAmount, AccountType = @AccountType, AccountId = @AccountId, DeliveryTerms = @DeliveryTerms, Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
        End If
        Using cmd = New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = xSql
            ' @Id is added on both paths even though the INSERT does not use it. The same command
            ' is reused after the write, and on an edit its "where Id = @Id" read of
            ' StockTrackerId depends on this parameter still being there.
            cmd.Parameters.AddWithValue("@Id", _invoiceTranId)
            cmd.Parameters.AddWithValue("@InvoiceType", _InvoiceType)
            cmd.Parameters.AddWithValue("@InvoiceNo", newInv.DocumentNo)
            ' TranDate is today's date with the time cut off, while CreatedOn below is the full
            ' timestamp. The UPDATE leaves TranDate alone, so saving an edit never moves the
            ' invoice to today.
            cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
            cmd.Parameters.AddWithValue("@ClientGSTIN", _ClientGSTIN)
            ' ClientName takes newInv.CustomerName and MobileNo takes newInv.MobileNo.
            ' TmpDocuments and PaymentRegister use the same pairing, so any change has to be made
            ' in all of them together.
            cmd.Parameters.AddWithValue("@ClientName", newInv.CustomerName)
            cmd.Parameters.AddWithValue("@ClientState", _PoS)
            cmd.Parameters.AddWithValue("@MobileNo", newInv.MobileNo)
            cmd.Parameters.AddWithValue("@Address", _Address)
            If _SoldById <> String.Empty Then
                cmd.Parameters.AddWithValue("@SoldBy", _SoldById)
            Else
                cmd.Parameters.AddWithValue("@SoldBy", DBNull.Value)
            End If
            If _AccountType = String.Empty Then
                cmd.Parameters.AddWithValue("@AccountType", DBNull.Value)
                cmd.Parameters.AddWithValue("@AccountId", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@AccountType", _AccountType)
                cmd.Parameters.AddWithValue("@AccountId", _AccountId)
            End If
            ' Amounts of zero or below are stored as NULL, not 0. Anything that reads these
            ' columns has to handle NULL for "none".
            If mainSubTotal <= 0 Then
                cmd.Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@SubTotalAmount", mainSubTotal)
            End If
            If discountTotal <= 0 Then
                cmd.Parameters.AddWithValue("@DiscountAmt", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@DiscountAmt", discountTotal)
            End If
            ' The tax, shipping and grand totals come from form fields and are not recomputed
            ' here. Whatever the form last calculated is what gets stored, with zero or negative
            ' values turned into NULL.
            If _cgstAmount <= 0 Then
                cmd.Parameters.AddWithValue("@CgstAmt", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@CgstAmt", _cgstAmount)
            End If
            If _sgstAmount <= 0 Then
                cmd.Parameters.AddWithValue("@SgstAmt", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@SgstAmt", _sgstAmount)
            End If
            If _igstAmount <= 0 Then
                cmd.Parameters.AddWithValue("@IgstAmt", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@IgstAmt", _igstAmount)
            End If

            ' RoundOff can be negative, so only an exact zero becomes NULL. For example, −0.40 is
            ' stored as it is.
            If RoundOff = 0 Then
                cmd.Parameters.AddWithValue("@RoundOff", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@RoundOff", RoundOff)
            End If

            If AdditionalChargeTotal <= 0 Then
                cmd.Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@ShippingAmt", AdditionalChargeTotal)
            End If
            If GrandTotal <= 0 Then
                cmd.Parameters.AddWithValue("@TotalAmount", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@TotalAmount", GrandTotal)
            End If
            If _Remarks <> String.Empty Then
                cmd.Parameters.AddWithValue("@Remarks", _Remarks)
            Else
                cmd.Parameters.AddWithValue("@Remarks", DBNull.Value)
            End If
            If _DeliveryTerms <> String.Empty Then
                cmd.Parameters.AddWithValue("@DeliveryTerms", _DeliveryTerms)
            Else
                cmd.Parameters.AddWithValue("@DeliveryTerms", DBNull.Value)
            End If
            If _DocReference = String.Empty Then
                cmd.Parameters.AddWithValue("@DocReference", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@DocReference", _DocReference)
            End If
            If _DocReferenceNo = String.Empty Then
                cmd.Parameters.AddWithValue("@DocReferenceNo", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@DocReferenceNo", _DocReferenceNo)
            End If
            ' DocTaxMethod stores BillType as its text. BillType also decides the printed document
            ' name for bills of supply and whether tax rates are copied onto GST lines.
            cmd.Parameters.AddWithValue("@DocTaxMethod", BillType.ToString)
            cmd.Parameters.AddWithValue("@StockTrackerId", _StockTrackerId)
            ' CreatedBy here is Defaults.CompanyName, and the same value is used as CreatedBy,
            ' UpdatedBy or UserId on every row this method writes.
            cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
            ' CreatedOn is the full current time. For an edit, the UPDATE writes this value into
            ' UpdatedOn and leaves the original CreatedOn untouched.
            cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            ' ShowStatus is True for every new invoice. The edit UPDATE does not mention it, so an
            ' existing invoice keeps whatever value it already holds.
            cmd.Parameters.AddWithValue("@ShowStatus", True)
            Try
                cmd.ExecuteNonQuery()
                If _invoiceTranId <> String.Empty Then
                    ' For an edit, the id is the one the form loaded. CInt runs inside the Try, so
                    ' a value that is not a whole number lands in the Catch below and rolls back
                    ' the header update already made.
                    _InvTranId = CInt(_invoiceTranId)
                    ' Edits skip the Trackers step, so _StockTrackerId is still empty at this
                    ' point. It is read back from the saved invoice so that the old ItemRegister
                    ' rows can be deleted and the new ones tagged with the same id. The command
                    ' still carries @Id, so only the text needs to change.
                    cmd.CommandText = "Select StockTrackerId from SaleInvoices where Id = @Id"
                    _StockTrackerId = Convert.ToString(cmd.ExecuteScalar)
                Else
                    cmd.CommandText = "Select @@IDENTITY"
                    ' @@IDENTITY is read on the same connection and transaction straight after the
                    ' insert. _InvTranId then holds the new SaleInvoices Id that every later row
                    ' links to.
                    _InvTranId = Convert.ToInt32(cmd.ExecuteScalar)
                End If
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = System.Data.ConnectionState.Open Then
                    _connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 5")
                Exit Sub
            End Try
        End Using

        xSql = String.Empty
        ' The Tmp tables are print staging and hold only the document being saved. Each save
        ' deletes every row, with no WHERE, and fills them again inside the same transaction. A
        ' failed save leaves the previous document's staging rows in place.
        xSql += "DELETE FROM TmpDocuments"
        Using cmd = New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = xSql
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    GenerateButton.Enabled = True
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 6 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = System.Data.ConnectionState.Open Then
                    _connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 6")
                Exit Sub
            End Try
        End Using

        xSql = String.Empty
        ' TmpDocuments holds one print header: document number, customer, place of supply, totals,
        ' amount in words, two optional caption/value lines, seller and amount paid. These rows
        ' share the transaction, so a failure later in the save rolls back this insert and the
        ' DELETE before it.
        xSql += "INSERT INTO TmpDocuments (DocumentNo, TranDate, ClientName, MobileNo, Address, State, GSTIN, SubTotalAmount, TotalAmount, UserId, AmtWords, DeliveryTerms, DocumentName, DocLine1Text, DocLine1Val, DocLine2Text, DocLine2Val, PoS, SoldBy, AmtPaid)"
        xSql += "VALUES (@DocumentNo, @TranDate, @ClientName, @MobileNo, @Address, @State, @GSTIN, @SubTotalAmount, @TotalAmount, @UserId, @AmtWords, @DeliveryTerms, @DocumentName, @DocLine1Text, @DocLine1Val, @DocLine2Text, @DocLine2Val, @PoS, @SoldBy, @AmtPaid)"

        Using cmd = New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = xSql
            cmd.Parameters.AddWithValue("@DocumentNo", newInv.DocumentNo)
            cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
            cmd.Parameters.AddWithValue("@ClientName", newInv.CustomerName)
            cmd.Parameters.AddWithValue("@MobileNo", newInv.MobileNo)
            cmd.Parameters.AddWithValue("@Address", _Address)
            cmd.Parameters.AddWithValue("@GSTIN", _ClientGSTIN)
            cmd.Parameters.AddWithValue("@State", _PoS)
            If mainSubTotal <= 0 Then
                cmd.Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@SubTotalAmount", mainSubTotal)
            End If
            If GrandTotal <= 0 Then
                cmd.Parameters.AddWithValue("@TotalAmount", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@TotalAmount", GrandTotal)
            End If

            If _DocReference = String.Empty Then
                cmd.Parameters.AddWithValue("@DocLine1Text", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@DocLine1Text", _DocReference)
            End If
            If _DocReferenceNo = String.Empty Then
                cmd.Parameters.AddWithValue("@DocLine1Val", DBNull.Value)
            Else
                cmd.Parameters.AddWithValue("@DocLine1Val", _DocReferenceNo)
            End If

            ' The outstanding line is printed only for a client sale with Defaults.ExportPdf set.
            ' In every other case NULL is stored for both caption and value, whatever the two
            ' locals hold.
            If Defaults.ExportPdf = True And _ConsiderClient = True Then
                If _DocLine2Text = String.Empty Then
                    cmd.Parameters.AddWithValue("@DocLine2Text", DBNull.Value)
                Else
                    cmd.Parameters.AddWithValue("@DocLine2Text", _DocLine2Text)
                End If
                If _DocLine2Val = String.Empty Then
                    cmd.Parameters.AddWithValue("@DocLine2Val", DBNull.Value)
                Else
                    cmd.Parameters.AddWithValue("@DocLine2Val", _DocLine2Val)
                End If
            Else
                cmd.Parameters.AddWithValue("@DocLine2Text", DBNull.Value)
                cmd.Parameters.AddWithValue("@DocLine2Val", DBNull.Value)
            End If

            cmd.Parameters.AddWithValue("@UserId", Defaults.CompanyName)
            cmd.Parameters.AddWithValue("@AmtWords", AmtWords)
            ' Unlike the invoice header, DeliveryTerms is bound here as plain text even when
            ' empty. The print header therefore stores an empty string rather than NULL.
            cmd.Parameters.AddWithValue("@DeliveryTerms", _DeliveryTerms)
            ' For a Bill of Supply, BillType 0 or 2 prints "BILL OF SUPPLY" and 1 prints
            ' "INVOICE". GST always prints "TAX INVOICE", and any other type prints "INVOICE".
            If _InvoiceType = "Bill of Supply" Then
                If BillType = 0 Then
                    cmd.Parameters.AddWithValue("@DocumentName", "BILL OF SUPPLY")
                End If
                If BillType = 1 Then
                    cmd.Parameters.AddWithValue("@DocumentName", "INVOICE")
                End If
                If BillType = 2 Then
                    cmd.Parameters.AddWithValue("@DocumentName", "BILL OF SUPPLY")
                End If
            ElseIf _InvoiceType = "GST" Then
                cmd.Parameters.AddWithValue("@DocumentName", "TAX INVOICE")
            Else
                cmd.Parameters.AddWithValue("@DocumentName", "INVOICE")
            End If
            ' For any type other than "Non GST", the place of supply is printed with its state
            ' number in front. For example, state number 27 and name X give "27-X".
            If _InvoiceType = "Non GST" Then
                cmd.Parameters.AddWithValue("@PoS", _PoS)
            Else
                ' GetStateNo's result is joined with "-" to the state text on the print copy only.
                ' The invoice's ClientState column keeps the bare _PoS text.
                cmd.Parameters.AddWithValue("@PoS", BillingData.GetStateNo(_PoS) + "-" + _PoS)
            End If
            ' The seller's name is printed only when Defaults.ShowDiscountColumn is set and a
            ' seller id exists. Otherwise the field is an empty string, not NULL.
            If Defaults.ShowDiscountColumn = True Then
                If _SoldById <> String.Empty Then
                    cmd.Parameters.AddWithValue("@SoldBy", AppUtilities.GetEmployeeName(_SoldById))
                Else
                    cmd.Parameters.AddWithValue("@SoldBy", "")
                End If
            Else
                cmd.Parameters.AddWithValue("@SoldBy", "")
            End If
            ' The paid amount is printed only when Defaults.ShowHsnColumn is set and the two
            ' payments add up to more than zero. Otherwise 0 is stored. Redeemed points never
            ' count toward it.
            If Defaults.ShowHsnColumn = True And Val(_AmtPaidPayMode1 + _AmtPaidPayMode2) > 0 Then
                cmd.Parameters.AddWithValue("@AmtPaid", Val(_AmtPaidPayMode1 + _AmtPaidPayMode2))
            Else
                cmd.Parameters.AddWithValue("@AmtPaid", 0)
            End If
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    GenerateButton.Enabled = True
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = System.Data.ConnectionState.Open Then
                    _connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 7")
                Exit Sub
            End Try
        End Using

        ' PointsEarned is cleared before the points block. When rewards are off or the sale has no
        ' client account, the post-commit check then sees 0 and sends no points alert.
        newInv.PointsEarned = 0
        '------------------------------------------------------------------
        If DashboardForm.RewardPointsEnabled = True Then
            If _invoiceTranId <> String.Empty Then
                xSql = String.Empty
                ' On an edit, the old earned-points row is removed whether or not the sale is
                ' still a client sale. If the edited invoice has become a counter sale, nothing is
                ' inserted back, and the points it had earned are gone after commit.
                xSql += "Delete from PointsEarned where DocTranId = @Id and TranType = 'SALE'"
                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = xSql
                    cmd.Parameters.AddWithValue("@Id", _invoiceTranId)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 9 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = System.Data.ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                        Exit Sub
                    End Try
                End Using
            End If
            ' _AccountId is set only for client sales, so counter sales never earn or redeem
            ' points. Zero earned points writes no row, and newInv.PointsEarned stays 0, which also
            ' suppresses the points alert after commit.
            If _AccountId <> String.Empty Then
                ' InvoiceService.CalculatePointsEarned is given GrandTotal alone, so redeemed
                ' points and payments do not change how many points are earned. CDec converts the
                ' result, and it is kept on newInv for the alert after commit.
                newInv.PointsEarned = CDec(InvoiceService.CalculatePointsEarned(GrandTotal))
                If newInv.PointsEarned > 0 Then
                    xSql = String.Empty
                    xSql += "INSERT INTO PointsEarned (TranDate, InvoiceNo, DocTranId, TranType, ClientID, InvoiceAmt, PointsEarned, ExpiringOn) "
                    xSql += "VALUES (@TranDate, @InvoiceNo, @DocTranId, @TranType, @ClientID, @InvoiceAmt, @PointsEarned, @ExpiringOn)"
                    Using cmd = New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = xSql
                        ' DocTranId together with TranType "SALE" is the key the edit path deletes
                        ' by, so both must match what is written here for a later edit to find
                        ' this row.
                        cmd.Parameters.AddWithValue("@DocTranId", _InvTranId)
                        cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                        cmd.Parameters.AddWithValue("@TranType", "SALE")
                        ' InvoiceNo is a copy of the document number for display. Edits find
                        ' earned rows by DocTranId, not by this number.
                        cmd.Parameters.AddWithValue("@InvoiceNo", newInv.DocumentNo)
                        cmd.Parameters.AddWithValue("@ClientId", _AccountId)
                        cmd.Parameters.AddWithValue("@InvoiceAmt", GrandTotal)
                        cmd.Parameters.AddWithValue("@PointsEarned", newInv.PointsEarned)
                        ' Val reads the expiry days, so 90 expires the points on today plus 90
                        ' days. A blank, zero, negative or non-numeric value stores NULL, so the
                        ' points have no expiry date.
                        If Val(_PointsExpiryDays) > 0 Then
                            ' Val returns a Double, so a fractional day count adds hours as well.
                            ' Days of 1.5 set the expiry to noon tomorrow, because the count is
                            ' added to today's midnight.
                            cmd.Parameters.Add("@ExpiringOn", SqlDbType.DateTime).Value = Now.Date.AddDays(Val(_PointsExpiryDays))
                        Else
                            cmd.Parameters.AddWithValue("@ExpiringOn", DBNull.Value)
                        End If
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 5.1 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = System.Data.ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5.1")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If

            ' _AccountAdjId is shared by the undo and redo steps below. It first holds the id of
            ' the old credit note to delete, then it is cleared and refilled with the id of the
            ' new one.
            Dim _AccountAdjId As String = String.Empty

            ' Undoing an old redemption removes three linked records: the SpentPoints row, its
            ' AccountAdjustments credit note, and the AccountRegister "Adjustments" entry keyed by
            ' that adjustment id. The id must be read before the SpentPoints row is deleted,
            ' because that row is the only link to the other two.
            If _invoiceTranId <> String.Empty Then
                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    ' Only the first SpentPoints row for the invoice is read here. Its
                    ' AccountAdjId is the one whose credit note and ledger credit are removed
                    ' next.
                    cmd.CommandText = "Select AccountAdjId from SpentPoints where InvTranId = @Id"
                    cmd.Parameters.AddWithValue("@Id", _invoiceTranId)
                    Using drt As SqlCeDataReader = cmd.ExecuteReader
                        If drt.Read = True Then
                            If drt("AccountAdjId") IsNot DBNull.Value Then
                                _AccountAdjId = drt("AccountAdjId").ToString
                            End If
                        End If
                    End Using
                End Using
                ' If the edited invoice had no redemption, or its AccountAdjId is NULL, nothing is
                ' deleted here.
                If _AccountAdjId <> String.Empty Then
                    xSql = String.Empty
                    ' This deletes every SpentPoints row for the invoice. The credit note and
                    ' ledger entry removed next are the ones named by the single AccountAdjId read
                    ' above.
                    xSql += "Delete from SpentPoints where InvTranId = @Id"
                    Using cmd = New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = xSql
                        cmd.Parameters.AddWithValue("@Id", _invoiceTranId)
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 9 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = System.Data.ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                            Exit Sub
                        End Try
                    End Using
                    xSql = String.Empty
                    ' The credit note is found by its own Id, which SpentPoints stored as
                    ' AccountAdjId when the redemption was first written.
                    xSql += "Delete from AccountAdjustments where Id = @Id"
                    Using cmd = New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = xSql
                        cmd.Parameters.AddWithValue("@Id", _AccountAdjId)
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 9 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = System.Data.ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                            Exit Sub
                        End Try
                    End Using
                    xSql = String.Empty
                    ' The matching ledger credit is keyed by the credit note id as TranId with
                    ' TranType "Adjustments". This is the same pair the redemption insert below
                    ' writes, so the undo and the redo stay in step.
                    xSql += "Delete from AccountRegister where TranId = @Id and TranType = @TranType"
                    Using cmd = New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = xSql
                        With cmd
                            .Parameters.AddWithValue("@Id", _AccountAdjId)
                            .Parameters.AddWithValue("@TranType", "Adjustments")
                        End With
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 9 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = System.Data.ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If

            ' Redemption, like earning, needs a client account. The undo above has already run, so
            ' an edit that no longer redeems points leaves no SpentPoints row, credit note or
            ' ledger credit behind.
            If _AccountId <> String.Empty Then
                ' Points are redeemed only when Val(_AdjPoints) is above zero. The amount credited
                ' is Val(_AdjPointsValue), not a product of points and rate worked out here.
                If Val(_AdjPoints) > 0 Then

                    ' A redemption is written in dependency order. First comes the credit note,
                    ' whose identity becomes _AccountAdjId. Then the ledger credit, which uses it
                    ' as TranId, and finally SpentPoints, which stores it as AccountAdjId.
                    ' Reordering would link rows to an empty id.
                    _AccountAdjId = String.Empty
                    ' The same description goes on the credit note and, with "Credit Note - " in
                    ' front, on the ledger entry. For invoice number X it reads "Point Redemption
                    ' For Invoice No. X".
                    Dim _RedeemDescription As String = "Point Redemption For Invoice No. " + newInv.DocumentNo

                    xSql = String.Empty
                    xSql += "INSERT INTO AccountAdjustments (AccountType, AccountId, AdjType, AdjAmt, AdjDate, Remarks, CreatedBy, CreatedOn) "
                    xSql += "VALUES (@AccountType, @AccountId, @AdjType, @AdjAmt, @AdjDate, @Remarks, @CreatedBy, @CreatedOn)"
                    Using cmd = New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = xSql
                        cmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                        cmd.Parameters.AddWithValue("@AccountId", _AccountId)
                        cmd.Parameters.AddWithValue("@AdjType", "Credit Note")
                        ' AdjAmt is Val(_AdjPointsValue), so value text that is blank or
                        ' non-numeric stores 0. The three redemption rows are still written,
                        ' because only Val(_AdjPoints) decides whether they are.
                        cmd.Parameters.AddWithValue("@AdjAmt", Val(_AdjPointsValue))
                        cmd.Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = Now.Date
                        cmd.Parameters.AddWithValue("@Remarks", _RedeemDescription)
                        cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        Try
                            cmd.ExecuteNonQuery()
                            cmd.CommandText = "Select @@IDENTITY"
                            ' The credit note's identity is read straight after its insert and
                            ' becomes the TranId of the ledger credit and the AccountAdjId in
                            ' SpentPoints.
                            _AccountAdjId = CStr(Convert.ToInt32(cmd.ExecuteScalar))
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Adjustment RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = System.Data.ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Adjustment Save")
                            Exit Sub
                        End Try
                    End Using
                    xSql = String.Empty
                    xSql += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                    xSql += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                    Using cmd = New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = xSql
                        cmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                        cmd.Parameters.AddWithValue("@AccountId", _AccountId)
                        cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                        cmd.Parameters.AddWithValue("@Description", "Credit Note - " + _RedeemDescription)
                        ' The redemption is booked as CrAmt on the client ledger, the same side as
                        ' the payment credits written later. Points value and payments together
                        ' offset the sale's DrAmt.
                        cmd.Parameters.AddWithValue("@CrAmt", Val(_AdjPointsValue))
                        cmd.Parameters.AddWithValue("@TranType", "Adjustments")
                        ' TranId is the credit note's identity as text. TranType "Adjustments"
                        ' completes the pair the edit path deletes by.
                        cmd.Parameters.AddWithValue("@TranId", _AccountAdjId)
                        cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Adjustment 2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = System.Data.ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Adjustment 2 Save")
                            Exit Sub
                        End Try
                    End Using

                    xSql = String.Empty
                    xSql += "INSERT INTO SpentPoints (TranDate, InvoiceNo, InvTranId, ClientID, InvoiceAmt, PointsUsed, PointsValue, AccountAdjId, PointValue) "
                    xSql += "VALUES (@TranDate, @InvoiceNo, @InvTranId, @ClientID, @InvoiceAmt, @PointsUsed, @PointsValue, @AccountAdjId, @PointValue)"
                    Using cmd = New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = xSql
                        ' InvTranId is the key the edit path uses to find this redemption again.
                        ' AccountAdjId is the only link from here to the credit note and its
                        ' ledger credit, so both must be written exactly as read back by the undo
                        ' step.
                        cmd.Parameters.AddWithValue("@InvTranId", _InvTranId)
                        cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                        cmd.Parameters.AddWithValue("@InvoiceNo", newInv.DocumentNo)
                        cmd.Parameters.AddWithValue("@ClientId", _AccountId)
                        cmd.Parameters.AddWithValue("@InvoiceAmt", GrandTotal)
                        ' PointsValue is read with Val as well, so blank or non-numeric text
                        ' stores 0 while PointsUsed, already checked above zero, is kept as
                        ' entered.
                        cmd.Parameters.AddWithValue("@PointsUsed", Val(_AdjPoints))
                        cmd.Parameters.AddWithValue("@PointsValue", Val(_AdjPointsValue))
                        cmd.Parameters.AddWithValue("@AccountAdjId", _AccountAdjId)
                        ' A new invoice stores the point rate passed in. An edit keeps the rate
                        ' loaded from the original invoice (PointValue) when there is one, so
                        ' re-saving does not price the redeemed points at a different rate.
                        If _invoiceTranId = String.Empty Then
                            cmd.Parameters.AddWithValue("@PointValue", Val(_PointValuePass))
                        Else
                            If PointValue = String.Empty Then
                                cmd.Parameters.AddWithValue("@PointValue", Val(_PointValuePass))
                            Else
                                cmd.Parameters.AddWithValue("@PointValue", Val(PointValue))
                            End If
                        End If
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 5.1 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = System.Data.ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5.1")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If
        End If
        '------------------------------------------------------------------

        xSql = String.Empty
        ' TmpDocumentParticulars is the print copy of the lines. Like TmpDocuments it is cleared
        ' with no WHERE, so after the loop below only this invoice's lines remain.
        xSql += "DELETE FROM TmpDocumentParticulars"
        Using cmd = New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = xSql
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    GenerateButton.Enabled = True
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = System.Data.ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 8")
                Exit Sub
            End Try
        End Using

        If _invoiceTranId <> String.Empty Then
            xSql = String.Empty
            ' Line items for an edit are replaced, not merged. All old lines are deleted, and the
            ' grid's current rows are inserted with the same invoice id.
            xSql += "Delete from SaleInvoiceParticulars where InvTranId = @Id"
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                cmd.Parameters.AddWithValue("@Id", _invoiceTranId)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        GenerateButton.Enabled = True
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 9")
                    Exit Sub
                End Try
            End Using
        End If

        ' These locals are reassigned from each row at the top of every pass, so no value carries
        ' from one row to the next. _Description is the only one changed partway through a pass,
        ' for the print copy, and the next row reloads it.
        Dim _ItemSerialNo As String = String.Empty
        Dim _ItemId As String = String.Empty
        Dim _ItemName As String = String.Empty
        Dim _ItemNameNew As String = String.Empty
        Dim _HSN As String = String.Empty
        Dim _Unit As String = String.Empty
        Dim _Qty As String = String.Empty
        Dim _DiscountPercent As String = String.Empty
        Dim _Price As String = String.Empty
        Dim _Amount As String = String.Empty
        Dim _CgstRate As String = String.Empty
        Dim _SgstRate As String = String.Empty
        Dim _IgstRate As String = String.Empty
        Dim _Description As String = String.Empty
        Dim _SerialNo As String = String.Empty
        Dim _FinalSalePrice As String = String.Empty
        Dim _MRP As String = String.Empty

        xSql = String.Empty
        ' The SQL text is built once, and each row gets a fresh command with its own parameter
        ' list.
        xSql += "INSERT INTO SaleInvoiceParticulars (InvTranId, InvoiceNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, StockTrackerId, SerialNo, IsIGSTInvoice, MRP) "
        xSql += "VALUES (@InvTranId, @InvoiceNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @StockTrackerId, @SerialNo, @IsIGSTInvoice, @MRP)"
        ' Each grid row is written twice. The stored line uses the grid name. The print copy uses
        ' the product print name and HSN, and the description is filtered by the item's print
        ' settings.
        For Each r As DataRow In ParticularsTable.Rows
            ' ItemSerialNo takes the row's own Id column from ParticularsTable. ItemId, read next,
            ' is the product key used for the name, HSN and print-setting lookups.
            _ItemSerialNo = r("Id").ToString
            _ItemId = r("ItemId").ToString
            _ItemName = r("ItemName").ToString
            ' The print name and HSN are looked up by ItemId for every row, so two rows for the
            ' same item repeat the lookups. Only the print copy uses these two values.
            _ItemNameNew = AppUtilities.GetProductPrintName(r("ItemId").ToString)
            _HSN = AppUtilities.GetProductHsn(r("ItemId").ToString)
            _Unit = r("UoM").ToString
            _Qty = r("Qty").ToString
            ' Quantity, discount, prices and amounts are taken as text through ToString and bound
            ' as strings. The stored values are whatever the grid table held, with no rounding
            ' here.
            _DiscountPercent = r("DiscountPercent").ToString
            _Price = r("SalePrice").ToString
            ' TotalPrice from the grid table becomes the line Amount on both the stored line and
            ' the print copy.
            _Amount = r("TotalPrice").ToString
            _Description = r("Description").ToString
            _SerialNo = r("SerialNo").ToString
            ' FinalSalePrice is used only on the print copy, and only when _billPrefix contains
            ' "PoS".
            _FinalSalePrice = r("FinalSalePrice").ToString
            _MRP = r("MRP").ToString

            If _InvoiceType = "GST" Then
                ' Tax rates are copied only for GST invoices with BillType 0 or 1. Every other
                ' combination stores empty rates on the line and on the print copy.
                If BillType = 1 OrElse BillType = 0 Then
                    _CgstRate = r("CgstRate").ToString
                    _SgstRate = r("SgstRate").ToString
                    _IgstRate = r("IgstRate").ToString
                Else
                    ' DBNull.Value.ToString gives an empty string. The rates are therefore bound
                    ' as empty text, not as database NULL.
                    _CgstRate = DBNull.Value.ToString
                    _SgstRate = DBNull.Value.ToString
                    _IgstRate = DBNull.Value.ToString
                End If
            Else
                _CgstRate = DBNull.Value.ToString
                _SgstRate = DBNull.Value.ToString
                _IgstRate = DBNull.Value.ToString
            End If

            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                cmd.Parameters.AddWithValue("@InvTranId", _InvTranId)
                cmd.Parameters.AddWithValue("@InvoiceNo", newInv.DocumentNo)
                cmd.Parameters.AddWithValue("@ItemSerialNo", _ItemSerialNo)
                cmd.Parameters.AddWithValue("@ItemId", _ItemId)
                cmd.Parameters.AddWithValue("@ItemName", _ItemName)
                cmd.Parameters.AddWithValue("@Qty", _Qty)
                cmd.Parameters.AddWithValue("@Unit", _Unit)
                cmd.Parameters.AddWithValue("@SalePrice", _Price)
                ' MRP of zero, blank or non-numeric is stored as NULL. The same rule applies to
                ' the print copy below.
                If Val(_MRP) = 0 OrElse _MRP = "" Then
                    cmd.Parameters.AddWithValue("@MRP", DBNull.Value)
                Else
                    cmd.Parameters.AddWithValue("@MRP", _MRP)
                End If
                cmd.Parameters.AddWithValue("@Discount", _DiscountPercent)
                cmd.Parameters.AddWithValue("@Amount", _Amount)
                cmd.Parameters.AddWithValue("@CGSTRate", _CgstRate)
                cmd.Parameters.AddWithValue("@SGSTRate", _SgstRate)
                cmd.Parameters.AddWithValue("@IGSTRate", _IgstRate)
                cmd.Parameters.AddWithValue("@Description", _Description)
                ' Every line carries the same _StockTrackerId as the header and the ItemRegister
                ' rows. That shared id is what lets an edit remove the invoice's stock rows in one
                ' delete.
                cmd.Parameters.AddWithValue("@StockTrackerId", _StockTrackerId)
                cmd.Parameters.AddWithValue("@SerialNo", _SerialNo)
                ' IsIGSTInvoice is the single flag chosen from _firstLoad, so all lines of one
                ' invoice carry the same value.
                cmd.Parameters.AddWithValue("@IsIGSTInvoice", _IsIGSTInvoice)
                cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 10 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 10")
                    Exit Sub
                End Try
            End Using

            ' Description is trimmed for printing only after the SaleInvoiceParticulars insert
            ' above. The stored line keeps the full description, and only the
            ' TmpDocumentParticulars copy loses it. Moving this above the first insert would
            ' change what is saved.
            If AppUtilities.IsPrintDescEnabled(_ItemId) = False Then
                _Description = String.Empty
            End If

            ' A serial number is added to the printed description only when the item allows it.
            ' With no description it stands alone. Otherwise it goes on a new line, for example
            ' "Blue shirt" + NewLine + SerialLabel + "SN123".
            If _SerialNo <> "" Then
                If AppUtilities.IsPrintSerialEnabled(_ItemId) = True Then

                    If _Description = String.Empty Then
                        _Description = SerialLabel + _SerialNo
                    Else
                        _Description = _Description + Environment.NewLine + SerialLabel + _SerialNo
                    End If
                End If
            End If

            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = "INSERT INTO TmpDocumentParticulars (ItemSerialNo, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, HSN, MRP) VALUES (@ItemSerialNo, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @HSN, @MRP)"
                cmd.Parameters.AddWithValue("@ItemSerialNo", _ItemSerialNo)
                ' The print copy's ItemName is the product print name from GetProductPrintName,
                ' while the stored line keeps the grid's ItemName.
                cmd.Parameters.AddWithValue("@ItemName", _ItemNameNew)
                cmd.Parameters.AddWithValue("@Qty", _Qty)
                cmd.Parameters.AddWithValue("@Unit", _Unit)
                ' When _billPrefix contains "PoS", the printed price is FinalSalePrice. Otherwise
                ' it is SalePrice, which is the value stored on the invoice line.
                If _billPrefix.Contains("PoS") Then
                    cmd.Parameters.AddWithValue("@SalePrice", _FinalSalePrice)
                Else
                    cmd.Parameters.AddWithValue("@SalePrice", _Price)
                End If
                If Val(_MRP) = 0 OrElse _MRP = "" Then
                    cmd.Parameters.AddWithValue("@MRP", DBNull.Value)
                Else
                    cmd.Parameters.AddWithValue("@MRP", _MRP)
                End If
                cmd.Parameters.AddWithValue("@Discount", _DiscountPercent)
                cmd.Parameters.AddWithValue("@Amount", _Amount)
                cmd.Parameters.AddWithValue("@CGSTRate", _CgstRate)
                cmd.Parameters.AddWithValue("@SGSTRate", _SgstRate)
                cmd.Parameters.AddWithValue("@IGSTRate", _IgstRate)
                cmd.Parameters.AddWithValue("@Description", _Description)
                cmd.Parameters.AddWithValue("@HSN", _HSN)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 11 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 11")
                    Exit Sub
                End Try
            End Using
        Next

        ' TmpDocumentSubTotals is cleared like the other Tmp tables before this invoice's summary
        ' rows are written.
        xSql = String.Empty
        xSql += "DELETE FROM TmpDocumentSubTotals"
        Using cmd = New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = xSql
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    GenerateButton.Enabled = True
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 12 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = System.Data.ConnectionState.Open Then
                    _connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 12")
                Exit Sub
            End Try
        End Using

        If _invoiceTranId <> String.Empty Then
            xSql = String.Empty
            ' On an edit, the old summary rows are removed before the current taxCalcDT rows
            ' are inserted. Totals are never added on top of the previous save's totals.
            xSql += "Delete from SaleInvoiceSubTotals where InvoiceTranId = @Id"
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                cmd.Parameters.AddWithValue("@Id", _invoiceTranId)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        GenerateButton.Enabled = True
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 13 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 13")
                    Exit Sub
                End Try
            End Using

        End If

        xSql = String.Empty
        xSql += "INSERT INTO SaleInvoiceSubTotals (InvoiceTranId, InvoiceNo, TotalName, TotalAmount) "
        xSql += "VALUES (@InvoiceTranId, @InvoiceNo, @TotalName, @TotalAmount)"
        ' taxCalcDT supplies one summary row per "Text" label and "Amount" value, and both are
        ' written as text. An empty taxCalcDT writes no subtotal rows at all. Each row is stored
        ' against the invoice before the print filter below is applied.
        For Each r As DataRow In taxCalcDT.Rows
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                With cmd
                    .Parameters.AddWithValue("@InvoiceTranId", _InvTranId)
                    .Parameters.AddWithValue("@InvoiceNo", newInv.DocumentNo)
                    .Parameters.AddWithValue("@TotalName", r("Text").ToString)
                    .Parameters.AddWithValue("@TotalAmount", r("Amount").ToString)
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 14 RB")
                    End Try
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 14")
                    Exit Sub
                End Try
            End Using
            ' Every summary row is stored against the invoice, but the print table skips "Sub
            ' Total" and "TOTAL AMOUNT". Those two figures already travel in TmpDocuments. The
            ' match is exact and case-sensitive, so a renamed label would be printed twice.
            If r("Text").ToString <> "Sub Total" And r("Text").ToString <> "TOTAL AMOUNT" Then
                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)"
                    With cmd
                        .Parameters.AddWithValue("@TotalName", r("Text").ToString)
                        .Parameters.AddWithValue("@TotalAmount", r("Amount").ToString)
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 15 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = System.Data.ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 15")
                        Exit Sub
                    End Try
                End Using
            End If
        Next

        '------------------------------------------------------------------

        xSql = String.Empty

        If _invoiceTranId <> String.Empty Then
            ' All ItemRegister rows with this tracker id are removed and then inserted again from
            ' the current grid. Stock for an edited invoice always matches its new lines,
            ' including lines that were removed.
            xSql += "Delete from ItemRegister WHERE StockTrackerId = @StockTrackerId"
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                cmd.Parameters.AddWithValue("@StockTrackerId", _StockTrackerId)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 16 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 16")
                    Exit Sub
                End Try
            End Using
        End If

        ' Stock and ledger rows share this description. For example, a GST invoice numbered X
        ' reads "GST Sale (Invoice No.: X)".
        Dim PreDescription As String = String.Format("{0} Sale (Invoice No.: {1})", _InvoiceType, newInv.DocumentNo)

        xSql = String.Empty

        ' Each grid row adds one stock-out row with its quantity in DrQty. Two grid rows for the
        ' same item give two rows, not one merged row.
        xSql += "INSERT INTO ItemRegister (Type, TranId, TranType, TranDate, ItemId, Description, DrQty, StockTrackerId, CreatedBy, CreatedOn) "
        xSql += "VALUES (@Type, @TranId, @TranType, @TranDate, @ItemId, @Description, @DrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"
        For Each r As DataRow In ParticularsTable.Rows
            _ItemId = r("ItemId").ToString
            _Qty = r("Qty").ToString
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                cmd.Parameters.AddWithValue("@Type", "SALE")
                ' TranId is the invoice id and TranType is the invoice kind text. Stock rows can
                ' therefore be traced back to the invoice by that pair as well as by
                ' StockTrackerId.
                cmd.Parameters.AddWithValue("@TranId", _InvTranId)
                cmd.Parameters.AddWithValue("@TranType", _InvoiceType)
                ' Stock rows for an edit keep the original invoice date (_invoiceDate). Re-saving
                ' therefore does not move the stock movement to today, while new invoices use
                ' today's date.
                If _invoiceTranId = String.Empty Then
                    cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                Else
                    cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = _invoiceDate.Date
                End If
                cmd.Parameters.AddWithValue("@ItemId", _ItemId)
                cmd.Parameters.AddWithValue("@Description", PreDescription)
                cmd.Parameters.AddWithValue("@DrQty", _Qty)
                cmd.Parameters.AddWithValue("@StockTrackerId", _StockTrackerId)
                cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 17 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 17")
                    Exit Sub
                End Try
            End Using
        Next

        xSql = String.Empty

        ' Ledger debit for GrandTotal. For an edited client sale, the existing "Sale" row is
        ' updated, or inserted if none exists. An edit that is now a counter sale deletes the row,
        ' and a new client sale inserts one. The update does not change TranDate, so the ledger
        ' keeps the original sale date.
        If _invoiceTranId <> String.Empty Then
            'REMOVE FROM A/C Ledger
            If _ConsiderClient = True Then
                Dim _Existing As Boolean = False
                ' This only checks whether a "Sale" ledger row already exists for this invoice id;
                ' the value read is never used.
                xSql += "Select Id from AccountRegister WHERE TranType = @TranType and TranId = @TranId"
                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = xSql
                    cmd.Parameters.AddWithValue("@TranType", "Sale")
                    ' TranId is matched as text, so the invoice id is converted with ToString in
                    ' every AccountRegister and PaymentRegister command that refers to it.
                    cmd.Parameters.AddWithValue("@TranId", _InvTranId.ToString)
                    Using dr As SqlCeDataReader = cmd.ExecuteReader
                        If dr.Read = True Then
                            _Existing = True
                        Else
                            _Existing = False
                        End If
                    End Using
                End Using

                xSql = String.Empty
                ' Only whether a row was found matters for the choice. If several "Sale" rows
                ' share this TranId, the UPDATE rewrites all of them.
                If _Existing = True Then
                    xSql += "UPDATE AccountRegister SET AccountType = @AccountType, AccountId = @AccountId, Description = @Description, DrAmt = @DrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                    xSql += "where TranType = @TranType and TranId = @TranId"
                Else
                    xSql += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                    xSql += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                End If

                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = xSql
                    cmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                    ' AccountId is rewritten as well, so an edit that picks a different client
                    ' moves the sale debit to the new client's ledger.
                    cmd.Parameters.AddWithValue("@AccountId", newInv.ClientId)
                    cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                    cmd.Parameters.AddWithValue("@Description", PreDescription)
                    ' DrAmt is the full GrandTotal. Payment and redemption credits are separate
                    ' rows, so the ledger balance nets them against this debit.
                    cmd.Parameters.AddWithValue("@DrAmt", GrandTotal)
                    cmd.Parameters.AddWithValue("@TranType", "Sale")
                    cmd.Parameters.AddWithValue("@TranId", _InvTranId.ToString)
                    cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 18 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        If _connection.State = System.Data.ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 18")
                        Exit Sub
                    End Try
                End Using
            Else
                ' An edit that now has no client removes the sale debit. Old payment credits are
                ' removed separately in the payment step further down.
                xSql += "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"
                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = xSql
                    cmd.Parameters.AddWithValue("@TranType", "Sale")
                    cmd.Parameters.AddWithValue("@TranId", _InvTranId.ToString)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 19 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = System.Data.ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 19")
                        Exit Sub
                    End Try
                End Using
            End If
        Else
            ' A new counter sale writes no ledger row at all.
            If _ConsiderClient = True Then
                xSql += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                xSql += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = xSql
                    cmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                    cmd.Parameters.AddWithValue("@AccountId", newInv.ClientId)
                    cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                    cmd.Parameters.AddWithValue("@Description", PreDescription)
                    cmd.Parameters.AddWithValue("@DrAmt", GrandTotal)
                    cmd.Parameters.AddWithValue("@TranType", "Sale")
                    cmd.Parameters.AddWithValue("@TranId", _InvTranId.ToString)
                    cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "PoS Inv Save 20 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        If _connection.State = System.Data.ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PoS Inv Save 20")
                        Exit Sub
                    End Try
                End Using
            End If
        End If

        ' _AmtPayTxnDt becomes the description on both the first PaymentRegister row and its
        ' ledger credit. _PMode1 is the value stored as PaymentMode.
        Dim _AmtPayTxnDt As String = String.Empty
        Dim _PMode1 As String = _AmtPaidPayMode1Details
        Dim _PMode1TxnID As String = _AmtPaidPayMode1TxnId
        ' The amount is also kept as text for the ledger credit, while the PaymentRegister row
        ' binds the Decimal itself.
        Dim _PMode1Amt As String = CStr(_AmtPaidPayMode1)
        ' Both payments carry the same remark naming the invoice number. For invoice number X it
        ' reads "Sale Invoice (Invoice No. X)".
        Dim _PaymentRemarks As String = "Sale Invoice (Invoice No. " + newInv.DocumentNo + ")"
        '-----------------------------------------
        'Invoice Amount Received
        Select Case _AmtPaidPayMode1Details
            ' The three named modes get fixed descriptions, and "Card Payment" is stored as the
            ' mode "Card". For payment 1 the transaction id is added only for other modes.
            ' "Cheque" with id "881" gives "Cheque Payment (Txn. ID : 881)", while a card payment
            ' stays "Card Payment" whatever its id.
            Case "Cash"
                _PMode1 = "Cash"
                _AmtPayTxnDt = "Cash Payment"
            Case "Card Payment"
                _PMode1 = "Card"
                _AmtPayTxnDt = "Card Payment"
            Case "Mobile Wallet"
                _PMode1 = "Mobile Wallet"
                _AmtPayTxnDt = "Mobile Wallet Payment"
            Case Else
                _AmtPayTxnDt = _AmtPaidPayMode1Details & " Payment"
                _PMode1 = _AmtPaidPayMode1Details
                If _AmtPaidPayMode1TxnId <> "" Then
                    _AmtPayTxnDt += " (Txn. ID : " & _AmtPaidPayMode1TxnId & ")"
                End If
        End Select
        '-----------------------------------------

        Dim dt As New DataTable
        xSql = String.Empty
        ' New invoices skip this block, so dt stays empty and every positive payment draws a fresh
        ' receipt number from AppSettings.
        If _invoiceTranId <> String.Empty Then
            xSql = String.Empty
            ' This assigns to the Payment1Id and Payment2Id fields themselves, not local copies.
            ' After this save they hold "-1" wherever they were empty.
            If Payment1Id = String.Empty Then
                Payment1Id = "-1"
            End If
            If Payment2Id = String.Empty Then
                Payment2Id = "-1"
            End If
            ' Only payments whose ids were loaded with the invoice, and which belong to it, are
            ' found and removed. Their receipt numbers are kept in dt for reuse before the rows
            ' are deleted.
            xSql = "Select Id, ReceiptNo from PaymentRegister where InvoiceTranId = @InvoiceTranId and (Id = @Id1 OR Id = @Id2)"
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                ' All filters must match: the row must belong to this invoice and carry one of the
                ' two loaded ids. With Payment1Id "15" and Payment2Id empty, now "-1", only row 15
                ' of this invoice is found. No row has Id −1, so that slot matches nothing.
                cmd.Parameters.AddWithValue("@InvoiceTranId", _InvTranId.ToString)
                cmd.Parameters.AddWithValue("@Id1", Payment1Id)
                cmd.Parameters.AddWithValue("@Id2", Payment2Id)
                ' The adapter fills dt through the same transactional command. The old rows and
                ' receipt numbers are captured before the DELETE below removes them.
                Using da As New SqlCeDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using

            xSql = "Delete from PaymentRegister where InvoiceTranId = @InvoiceTranId and (Id = @Id1 OR Id = @Id2)"
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                cmd.Parameters.AddWithValue("@InvoiceTranId", _InvTranId.ToString)
                cmd.Parameters.AddWithValue("@Id1", Payment1Id)
                cmd.Parameters.AddWithValue("@Id2", Payment2Id)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 30 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30")
                    Exit Sub
                End Try
            End Using

            xSql = String.Empty
            xSql = "Delete from AccountRegister where TranId = @TranId and TranType = @TranType"
            ' Each old payment's ledger credit is keyed by that payment's PaymentRegister id with
            ' TranType "Payments". It has to be removed along with the payment, or the client
            ' would keep credit for money no longer recorded.
            For Each r As DataRow In dt.Rows
                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = xSql
                    ' r("Id") is the old PaymentRegister id read into dt. That id is the TranId
                    ' its ledger credit was written with.
                    cmd.Parameters.AddWithValue("@TranId", r("Id").ToString)
                    cmd.Parameters.AddWithValue("@TranType", "Payments")
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 30.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = System.Data.ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30.1")
                        Exit Sub
                    End Try
                End Using
            Next
        End If

        ' ReceiptNo is assigned on every path that reaches the payment insert, either from dt or
        ' from the counter. A settings failure returns before the insert.
        Dim ReceiptNo As String
        Dim _ReceiptSeq As String
        ' A payment slot of zero or less writes no payment, no receipt number and no ledger
        ' credit. If old receipt numbers are not reused, they are simply dropped.
        If _AmtPaidPayMode1 > 0 Then
            ' Each payment block has its own Resetmonthlyseq and InvDate, defaulting to False and
            ' Now. Payment 2 re-reads the settings rather than reusing payment 1's values.
            Dim Resetmonthlyseq As Boolean = False
            Dim InvDate As DateTime = Now
            If dt.Rows.Count > 0 Then
                ' On an edit, the receipt number of the first old payment row is reused instead of
                ' drawing a new one. Re-saving an invoice therefore keeps its receipt numbers and
                ' does not advance ReceiptNoSeq. The row is deleted and AcceptChanges is called so
                ' that payment 2 finds only the numbers not yet used.
                ReceiptNo = dt.Rows(0)("ReceiptNo").ToString
                dt.Rows(0).Delete()
                dt.AcceptChanges()
            Else
                Using chkCmd As New SqlCeCommand
                    With chkCmd
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        ' Both payments share the single ReceiptNoSeq counter in AppSettings,
                        ' separate from the invoice counters.
                        .CommandText = "Select ReceiptNoSeq, ReceiptNoFormat, ResetReceiptSeqMonthly, ReceiptIDResetDate from AppSettings"
                    End With
                    Using drp As SqlCeDataReader = chkCmd.ExecuteReader
                        If drp.Read = True Then
                            If drp("ResetReceiptSeqMonthly") IsNot DBNull.Value Then
                                If CBool(drp("ResetReceiptSeqMonthly")) Then
                                    Resetmonthlyseq = True
                                Else
                                    Resetmonthlyseq = False
                                End If
                            End If
                            If drp("ReceiptIDResetDate") IsNot DBNull.Value Then
                                InvDate = CDate(drp("ReceiptIDResetDate"))
                            End If
                            ' A NULL counter or format stops the whole save. The rollback undoes
                            ' the invoice, lines, stock and ledger rows already written in this
                            ' transaction, not just the receipt step.
                            If Not drp("ReceiptNoSeq") Is DBNull.Value AndAlso Not drp("ReceiptNoFormat") Is DBNull.Value Then
                                ReceiptNo = TemplateFormatter.ExpandTemplate(drp("ReceiptNoSeq"), drp("ReceiptNoFormat"), Resetmonthlyseq, InvDate)
                                _ReceiptSeq = TemplateFormatter.IncrementCounter(drp("ReceiptNoSeq"), Resetmonthlyseq, InvDate)
                            Else
                                drp.Close()
                                ' These receipt-setting failures roll back and close directly,
                                ' with no Try around Rollback and no log entry, and they show a
                                ' warning rather than an error.
                                transaction.Rollback()
                                _connection.Close()
                                MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        Else
                            drp.Close()
                            transaction.Rollback()
                            _connection.Close()
                            MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End Using
                End Using

                xSql = String.Empty
                ' As with invoice numbers, the reset date is stored only when monthly reset is on
                ' and the counter has just restarted at "1". Otherwise only the sequence moves.
                If Resetmonthlyseq = True And _ReceiptSeq = "1" Then
                    xSql = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq, ReceiptIDResetDate = @ReceiptIDResetDate"
                Else
                    xSql = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq"
                End If
                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = xSql
                    cmd.Parameters.AddWithValue("@ReceiptNoSeq", _ReceiptSeq)
                    cmd.Parameters.AddWithValue("@ReceiptIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(InvDate).AddDays(1)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 30 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = System.Data.ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30")
                        Exit Sub
                    End Try
                End Using
            End If

            xSql = String.Empty

            xSql += "INSERT INTO PaymentRegister (TranDate, FullName, MobileNo, AccountType, AccountId, ReceiptNo, PaymentMode, PaymentRef, Description, Amount, InvoiceTranId, Remarks, CreatedBy, CreatedOn) "
            xSql += "VALUES (@TranDate, @FullName, @MobileNo, @AccountType, @AccountId, @ReceiptNo, @PaymentMode, @PaymentRef, @Description, @Amount, @InvoiceTranId, @Remarks, @CreatedBy, @CreatedOn)"
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                ' Payment rows use today's date even for an edit. The invoice header, its stock
                ' rows and an updated sale debit keep their original dates.
                cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                cmd.Parameters.AddWithValue("@FullName", newInv.CustomerName)
                cmd.Parameters.AddWithValue("@MobileNo", newInv.MobileNo)
                ' A counter sale's payment is recorded with AccountType "SALE" and a NULL
                ' AccountId. Only client payments get the matching ledger credit below.
                If newInv.ClientId = String.Empty Then
                    cmd.Parameters.AddWithValue("@AccountType", "SALE")
                    cmd.Parameters.AddWithValue("@AccountId", DBNull.Value)
                Else
                    cmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                    cmd.Parameters.AddWithValue("@AccountId", newInv.ClientId)
                End If
                cmd.Parameters.AddWithValue("@ReceiptNo", ReceiptNo)
                cmd.Parameters.AddWithValue("@PaymentMode", _PMode1)
                ' PaymentRef stores the transaction id passed in for this slot, whatever the mode.
                ' The Description may or may not repeat it.
                cmd.Parameters.AddWithValue("@PaymentRef", _PMode1TxnID)
                cmd.Parameters.AddWithValue("@Description", _AmtPayTxnDt)
                cmd.Parameters.AddWithValue("@Amount", _AmtPaidPayMode1)
                cmd.Parameters.AddWithValue("@InvoiceTranId", _InvTranId.ToString)
                cmd.Parameters.AddWithValue("@Remarks", _PaymentRemarks)
                cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "Select @@IDENTITY"
                    ' The identity comes back through Convert.ToInt32 and is stored in the Long
                    ' _ReceiptTranId. It is then used straight away as the ledger credit's TranId.
                    _ReceiptTranId = Convert.ToInt32(cmd.ExecuteScalar)
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 31 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 31")
                    Exit Sub
                End Try
            End Using
            ' Client payments are credited to the ledger with TranType "Payments" and the new
            ' PaymentRegister id as TranId. That key is what the edit path uses to find and delete
            ' them.
            If newInv.ClientId <> String.Empty Then
                xSql = String.Empty

                xSql += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                xSql += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = xSql
                    cmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                    cmd.Parameters.AddWithValue("@AccountId", newInv.ClientId)
                    cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                    cmd.Parameters.AddWithValue("@Description", _AmtPayTxnDt)
                    ' CrAmt receives the amount as the text made by CStr, not the Decimal bound on
                    ' the payment row.
                    cmd.Parameters.AddWithValue("@CrAmt", _PMode1Amt)
                    cmd.Parameters.AddWithValue("@TranType", "Payments")
                    cmd.Parameters.AddWithValue("@TranId", _ReceiptTranId.ToString)
                    cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 32 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = System.Data.ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 32")
                        Exit Sub
                    End Try
                End Using
            End If
        End If

        Dim _AmtPayTxnId As String = String.Empty
        Dim _PMode2 As String = _AmtPaidPayMode2Details
        Dim _PMode2TxnID As String = _AmtPaidPayMode2TxnId
        Dim _PMode2Amt As String = CStr(_AmtPaidPayMode2)
        Dim _PaymentRemarks2 As String = "Sale Invoice (Invoice No. " + newInv.DocumentNo + ")"
        '-----------------------------------------

        Select Case _AmtPaidPayMode2Details
            ' Payment 2 uses the same mode names as payment 1, but it also adds the transaction id
            ' for card and wallet payments. "Card Payment" with id "77" gives "Card Payment (Txn.
            ' ID : 77)", while cash never shows an id.
            Case "Cash"
                _PMode2 = "Cash"
                _AmtPayTxnId = "Cash Payment"
            Case "Card Payment"
                _PMode2 = "Card"
                _AmtPayTxnId = "Card Payment"
                If _AmtPaidPayMode2TxnId <> "" Then
                    _AmtPayTxnId += " (Txn. ID : " & _PMode2TxnID & ")"
                End If
            Case "Mobile Wallet"
                _PMode2 = "Mobile Wallet"
                _AmtPayTxnId = "Mobile Wallet Payment"
                If _AmtPaidPayMode2TxnId <> "" Then
                    _AmtPayTxnId += " (Txn. ID : " & _PMode2TxnID & ")"
                End If
            Case Else
                _AmtPayTxnId = _AmtPaidPayMode2Details & " Payment"
                _PMode2 = _AmtPaidPayMode2Details
                If _AmtPaidPayMode2TxnId <> "" Then
                    _AmtPayTxnId += " (Txn. ID : " & _PMode2TxnID & ")"
                End If
        End Select
        '-----------------------------------------

        If _AmtPaidPayMode2 > 0 Then
            ' ReceiptNo2 and _ReceiptSeq2 are separate from payment 1's variables, so drawing a
            ' number for payment 2 never overwrites payment 1's values.
            Dim ReceiptNo2 As String
            Dim _ReceiptSeq2 As String
            Dim Resetmonthlyseq As Boolean = False
            Dim InvDate As DateTime = Now
            ' The second payment takes the next leftover receipt number from the edited invoice's
            ' old payments, if one is left. Payment 1 has already deleted the row it reused and
            ' called AcceptChanges, so dt.Rows(0) here is the second old row. A new number is
            ' drawn only when no old number is left.
            If dt.Rows.Count > 0 Then
                ReceiptNo2 = dt.Rows(0)("ReceiptNo").ToString
                dt.Rows(0).Delete()
                dt.AcceptChanges()
            Else
                Using chkCmd As New SqlCeCommand
                    With chkCmd
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        ' This reads AppSettings again inside the same transaction. When payment 1
                        ' has just drawn a number, the UPDATE it made is already visible here. So
                        ' two new payments on one invoice get consecutive receipt numbers from the
                        ' one shared counter.
                        .CommandText = "Select ReceiptNoSeq, ReceiptNoFormat, ResetReceiptSeqMonthly, ReceiptIDResetDate from AppSettings"
                    End With
                    Using drp As SqlCeDataReader = chkCmd.ExecuteReader
                        If drp.Read = True Then
                            If drp("ResetReceiptSeqMonthly") IsNot DBNull.Value Then
                                If CBool(drp("ResetReceiptSeqMonthly")) Then
                                    Resetmonthlyseq = True
                                Else
                                    Resetmonthlyseq = False
                                End If
                            End If
                            If drp("ReceiptIDResetDate") IsNot DBNull.Value Then
                                InvDate = CDate(drp("ReceiptIDResetDate"))
                            End If
                            If Not drp("ReceiptNoSeq") Is DBNull.Value AndAlso Not drp("ReceiptNoFormat") Is DBNull.Value Then
                                ReceiptNo2 = TemplateFormatter.ExpandTemplate(drp("ReceiptNoSeq"), drp("ReceiptNoFormat"), Resetmonthlyseq, InvDate)
                                _ReceiptSeq2 = TemplateFormatter.IncrementCounter(drp("ReceiptNoSeq"), Resetmonthlyseq, InvDate)
                            Else
                                drp.Close()
                                transaction.Rollback()
                                _connection.Close()
                                MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        Else
                            drp.Close()
                            transaction.Rollback()
                            _connection.Close()
                            MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End Using
                End Using

                xSql = String.Empty
                If Resetmonthlyseq = True And _ReceiptSeq2 = "1" Then
                    xSql = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq, ReceiptIDResetDate = @ReceiptIDResetDate"
                Else
                    xSql = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq"
                End If
                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = xSql
                    cmd.Parameters.AddWithValue("@ReceiptNoSeq", _ReceiptSeq2)
                    cmd.Parameters.AddWithValue("@ReceiptIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(InvDate).AddDays(1)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 30 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = System.Data.ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30")
                        Exit Sub
                    End Try
                End Using
            End If

            xSql = String.Empty

            xSql += "INSERT INTO PaymentRegister (TranDate, FullName, MobileNo, AccountType, AccountId, ReceiptNo, PaymentMode, PaymentRef, Description, Amount, InvoiceTranId, Remarks, CreatedBy, CreatedOn) "
            xSql += "VALUES (@TranDate, @FullName, @MobileNo, @AccountType, @AccountId, @ReceiptNo, @PaymentMode, @PaymentRef, @Description, @Amount, @InvoiceTranId, @Remarks, @CreatedBy, @CreatedOn)"
            Using cmd = New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = xSql
                cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                cmd.Parameters.AddWithValue("@FullName", newInv.CustomerName)
                cmd.Parameters.AddWithValue("@MobileNo", newInv.MobileNo)
                If newInv.ClientId = String.Empty Then
                    cmd.Parameters.AddWithValue("@AccountType", "SALE")
                    cmd.Parameters.AddWithValue("@AccountId", DBNull.Value)
                Else
                    cmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                    cmd.Parameters.AddWithValue("@AccountId", newInv.ClientId)
                End If
                cmd.Parameters.AddWithValue("@ReceiptNo", ReceiptNo2)
                cmd.Parameters.AddWithValue("@PaymentMode", _PMode2)
                cmd.Parameters.AddWithValue("@PaymentRef", _PMode2TxnID)
                ' The description built for payment 2 goes on both its PaymentRegister row and its
                ' ledger credit.
                cmd.Parameters.AddWithValue("@Description", _AmtPayTxnId)
                cmd.Parameters.AddWithValue("@Amount", _AmtPaidPayMode2)
                cmd.Parameters.AddWithValue("@InvoiceTranId", _InvTranId.ToString)
                cmd.Parameters.AddWithValue("@Remarks", _PaymentRemarks2)
                cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "Select @@IDENTITY"
                    ' Overwriting _ReceiptTranId here is what links payment 2's ledger credit to
                    ' payment 2's own row instead of to payment 1's.
                    _ReceiptTranId = Convert.ToInt32(cmd.ExecuteScalar)
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 31 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = System.Data.ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 31")
                    Exit Sub
                End Try
            End Using
            ' Only client sales get a ledger credit. A counter sale's payment exists only in
            ' PaymentRegister.
            If newInv.ClientId <> String.Empty Then
                xSql = String.Empty

                xSql += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                xSql += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                Using cmd = New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = xSql
                    cmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                    cmd.Parameters.AddWithValue("@AccountId", newInv.ClientId)
                    cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                    cmd.Parameters.AddWithValue("@Description", _AmtPayTxnId)
                    cmd.Parameters.AddWithValue("@CrAmt", _PMode2Amt)
                    cmd.Parameters.AddWithValue("@TranType", "Payments")
                    cmd.Parameters.AddWithValue("@TranId", _ReceiptTranId.ToString)
                    cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 32 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = System.Data.ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 32")
                        Exit Sub
                    End Try
                End Using
            End If
        End If

        ' Status starts as UNPAID and changes only when the amounts cover the total.
        Dim _InvoiceStatus As String = "UNPAID"
        ' Status is only PAID or UNPAID. The two payments plus the points value must reach
        ' GrandTotal, so with a total of 1000, payments of 600 and 300 plus points worth 100 give
        ' PAID, and 999.99 gives UNPAID. It is written last, after the invoice id is known.
        If Val(_AmtPaidPayMode1 + _AmtPaidPayMode2 + Val(_AdjPointsValue)) >= GrandTotal Then
            _InvoiceStatus = "PAID"
        End If
        xSql = String.Empty
        ' The UPDATE is keyed by _InvTranId, so it covers both a new insert and an edit. An edit's
        ' status is worked out again from this save's amounts rather than kept.
        xSql += "Update SaleInvoices set Status = @Status where Id = @Id"
        Using cmd = New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = xSql
            With cmd
                .Parameters.AddWithValue("@Status", _InvoiceStatus)
                .Parameters.AddWithValue("@Id", _InvTranId)
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Pos Inv Save 33 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = System.Data.ConnectionState.Open Then
                    _connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Pos Inv Save 33")
                Exit Sub
            End Try
        End Using

        xSql = String.Empty
        ' CommitMode.Immediate flushes the changes to the database file at commit rather than
        ' later. A crash right after saving does not lose the invoice.
        transaction.Commit(CommitMode.Immediate)
        ' Closing after commit returns _connection to the closed state the next save expects.
        If _connection.State = System.Data.ConnectionState.Open Then
            _connection.Close()
        End If

        ' Alerts go out only for new invoices and only after commit. A failed message can never
        ' undo the sale, and editing an invoice never sends a second alert.
        If _invoiceTranId = String.Empty Then
            ' Alerts are sent only when MobileBox holds a number of at least 6000000000. Blank
            ' text, or text that Val cannot read as a number, counts as 0 and sends nothing.
            If Trim(MobileBox.Text) <> "" And Val(Trim(MobileBox.Text)) >= 6000000000 Then
                ' With Defaults.VendorCode "HITECH", alerts go out whenever
                ' DashboardForm.SmsEnabled is True, with no licence or auto-send check. Any other
                ' vendor code goes to the ElseIf branch below.
                If Defaults.VendorCode = "HITECH" And DashboardForm.SmsEnabled = True Then

                    ' The job is built with the event name "Invoice Generated", then given newInv
                    ' and an amount text made of "Rs ", FormatAmount's rendering of GrandTotal and
                    ' "/-".
                    Dim ihm As New DocumentSmsJob("Invoice Generated")
                    ihm.Customer = newInv
                    ihm.AmountText = "Rs " + AppUtilities.FormatAmount(GrandTotal) + "/-"

                    ' A client sale uses SendWithClient. A counter sale uses SendWithoutClient,
                    ' after the greeting swap.
                    If Not ihm.Customer.ClientId = String.Empty Then
                        ' Each alert runs on its own new Thread, which is a foreground thread by
                        ' default. The form returns at once, but the process stays alive until the
                        ' send finishes.
                        Dim chatThread11 As New Threading.Thread(AddressOf ihm.SendWithClient)
                        chatThread11.Start()
                    Else
                        ' newInv is the same object the alert job reads. Changing CustomerName
                        ' here happens after commit, so the "CASH" value already written to the
                        ' tables is unaffected, and only the greeting in the message changes.
                        If ihm.Customer.CustomerName = "Cash" OrElse ihm.Customer.CustomerName = "CASH" Then
                            ihm.Customer.CustomerName = "Sir/Madam"
                        End If
                        Dim chatThread11 As New Threading.Thread(AddressOf ihm.SendWithoutClient)
                        chatThread11.Start()
                    End If

                    ' The points message is sent only for a client sale that earned points in this
                    ' save (PointsEarned > 0). It reuses the same customer data, so the name is the
                    ' one changed above.
                    If DashboardForm.RewardPointsEnabled = True Then
                        If Not ihm.Customer.ClientId = String.Empty Then
                            If ihm.Customer.ClientId <> String.Empty Then
                                If ihm.Customer.PointsEarned > 0 Then
                                    Dim pem As New RewardPointsSmsJob()
                                    pem.Customer = ihm.Customer
                                    ' The balance is read after commit, so it is taken once this
                                    ' save's earned and spent points rows are stored.
                                    pem.PointBalance = InvoiceService.GetRewardPointBalance(pem.Customer.ClientId)
                                    Dim chatThread13 As New Threading.Thread(AddressOf pem.SendPointsEarned)
                                    chatThread13.Start()
                                End If
                            End If
                        End If
                    End If

                ElseIf DashboardForm.SmsEnabled = True Then

                    ' On this path, alerts also need a licence, and the invoice alert needs
                    ' auto-send turned on for "Invoice Generated". The points alert checks only
                    ' the licence and the loyalty setting.
                    If DashboardForm.IsLicensed Then
                        If BillingData.IsSmsAutoSend("Invoice Generated") Then
                            Dim ihm As New DocumentSmsJob("Invoice Generated")
                            ihm.Customer = newInv
                            ihm.AmountText = "Rs " + AppUtilities.FormatAmount(GrandTotal) + "/-"

                            If Not ihm.Customer.ClientId = String.Empty Then
                                Dim chatThread11 As New Threading.Thread(AddressOf ihm.SendWithClient)
                                chatThread11.Start()
                            Else
                                If ihm.Customer.CustomerName = "Cash" OrElse ihm.Customer.CustomerName = "CASH" Then
                                    ihm.Customer.CustomerName = "Sir/Madam"
                                End If
                                Dim chatThread11 As New Threading.Thread(AddressOf ihm.SendWithoutClient)
                                chatThread11.Start()
                            End If
                        End If

                        If DashboardForm.RewardPointsEnabled = True Then
                            If Not newInv.ClientId = String.Empty Then
                                If newInv.ClientId <> String.Empty Then
                                    ' This branch hands newInv itself to the points job, the same
                                    ' object the invoice alert received.
                                    If newInv.PointsEarned > 0 Then
                                        Dim pem As New RewardPointsSmsJob()
                                        pem.Customer = newInv
                                        pem.PointBalance = InvoiceService.GetRewardPointBalance(pem.Customer.ClientId)
                                        Dim chatThread13 As New Threading.Thread(AddressOf pem.SendPointsEarned)
                                        chatThread13.Start()
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
            End If

            ' The entries for a new save and an edit differ only in the verb. Both are logged as
            ' "User" events tagged "Invoice Save".
            DatabaseLogging.LogEvent(String.Format("Invoice No.'{0}' saved successfully", newInv.DocumentNo), "User", "Invoice Save")
        Else
            DatabaseLogging.LogEvent(String.Format("Invoice No.'{0}' updated successfully", newInv.DocumentNo), "User", "Invoice Save")
        End If

        ' A _SaveType of "Save" only clears the form. Any other value prints when
        ' Defaults.InvoiceTemplate contains "mm". Without such a template the form is still
        ' cleared and a warning is shown. The invoice is already committed in every case.
        If _SaveType = "Save" Then
            ' ResetForm clears the entry screen after the committed save, and focus returns to
            ' ItemSearchBox for the next sale.
            ResetForm()
            ItemSearchBox.Focus()
        Else
            ' Contains is case-sensitive, so a template name that has "MM" but not "mm" counts as
            ' no template.
            If Defaults.InvoiceTemplate.Contains("mm") Then
                ' The wait cursor covers only the printinv call and is put back before the form is
                ' reset.
                Cursor = Cursors.WaitCursor
                ' Whether the bill prints as CLIENT or COUNTER is decided by the two text boxes
                ' being filled, not by _ConsiderClient.
                If Trim(MobileBox.Text) <> "" And Trim(ClientComboBox.Text) <> "" Then
                    ' printinv receives the template, the invoice kind, "CLIENT" or "COUNTER", the
                    ' client id (empty for a counter bill) and the invoice id as text.
                    printinv(Defaults.InvoiceTemplate, _InvoiceType, "CLIENT", newInv.ClientId, CStr(_InvTranId))
                Else
                    printinv(Defaults.InvoiceTemplate, _InvoiceType, "COUNTER", "", CStr(_InvTranId))
                End If
                Cursor = Cursors.Default
                ResetForm()
                ItemSearchBox.Focus()
            Else
                ' ResetForm runs before the warning, so the saved bill is cleared from the screen
                ' even though nothing was printed.
                ResetForm()
                MessageBox.Show("Oops!! It seems that you are yet to set PoS printing template!!." & Environment.NewLine & Environment.NewLine & "Tip : Go to Settings >> Printing", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
    End Sub
End Class
