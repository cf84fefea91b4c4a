Imports System.Data.SqlServerCe
Imports System.Threading

Partial Public Class InvoiceForm2
    Inherits Form

    ''' <summary>
    ''' saveMode is compared only with "Save", at the very end: "Save" resets or closes the form
    ''' without printing, and any other value takes the print path. Every check up to the
    ''' transaction returns before _sqlConnection is opened, so no transaction is open at those
    ''' early returns and the user can correct the form and call this again.
    ''' </summary>
    Private Sub SaveInvoice(ByVal saveMode As String)
        ' No save happens while InvoiceParticularEditBuilder is visible, and no message is shown.
        If My.Forms.InvoiceParticularsEditForm.Visible = True Then
            Exit Sub
        End If

        ' A new invoice stops with this alert when AccessControl reports both admin mode and
        ' manager. The check runs ahead of the Add right, so such a user sees this message rather
        ' than the access-denied one, and updates never reach it because _alternateRedeemRate is
        ' set for them.
        If _alternateRedeemRate = String.Empty AndAlso AccessControl.IsAdminMode = True AndAlso AccessControl.IsManager() = True Then
            MessageBox.Show("Oops!! It seems that you have exceeded invoice limit." & Environment.NewLine & Environment.NewLine &
                            "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' An empty _alternateRedeemRate selects the new-invoice path, which needs the "Add" right.
        ' Otherwise it is the Id of the row being updated, which needs "Update".
        If _alternateRedeemRate = String.Empty Then
            If UserRights.IsAllowed("invoice", "Add") = False Then
                ' The Add right governs new invoices and the Update right below governs edits, so
                ' a user holding only one of them can make only that kind of save. Either denial
                ' returns before any field is validated and before any error icon changes.
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                ' ConfirmActions gates only this Yes/No prompt. With it off the save goes straight
                ' into validation, and a No here returns with no field icons touched.
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to save new invoice?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        Else
            If UserRights.IsAllowed("invoice", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to update invoice?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' hasError gathers every failed required field so each error icon is refreshed in one pass
        ' before the method returns, instead of stopping at the first empty field. Each check
        ' below sets and clears its own icon, so a second attempt after the user fills a field
        ' hides the icon the first attempt showed.
        Dim hasError As Boolean = False
        'All Required Validations
        If Trim(StateComboBox.Text) = "" Then
            ' Trim runs first, so text made only of spaces counts as empty. Whether the state is a
            ' real list entry is checked only later, after the total check, with FindStringExact.
            hasError = True
            StateErrorIcon.Visible = True
        Else
            StateErrorIcon.Visible = False
        End If

        ' This guest check both sets and clears ClientErrorIcon. The client check below only sets
        ' it. This block has to run first, or its Else branch would hide an icon the client check
        ' had just shown.
        If GuestRadioButton.Checked = True And Trim(ClientNameTextBox.Text) = "" Then
            hasError = True
            ClientErrorIcon.Visible = True
        Else
            ClientErrorIcon.Visible = False
        End If

        ' There is no Else here, so the icon keeps the state the guest check above gave it.
        If ClientRadioButton.Checked = True And Trim(ClientComboBox.Text) = "" Then
            hasError = True
            ClientErrorIcon.Visible = True
        End If

        ' Mobile is required only for client sales. For a guest sale the icon is cleared even when
        ' the box is empty, because the And needs both conditions to hold.
        If ClientRadioButton.Checked = True And Trim(MobileTextBox.Text) = "" Then
            hasError = True
            MobileErrorIcon.Visible = True
        Else
            MobileErrorIcon.Visible = False
        End If

        ' Here the shipping amount only has to be non-empty text. Whether ShippingAmount is above
        ' zero is tested much later, just before the transaction, with a different message.
        If ShippingCheckBox.Checked = True And Trim(ShippingAmountTextBox.Text) = "" Then
            hasError = True
            ShippingErrorIcon.Visible = True
        Else
            ShippingErrorIcon.Visible = False
        End If

        ' Shipping tax is required only when GstMode is "GST".
        If ShippingCheckBox.Checked = True And Trim(ShippingTaxComboBox.Text) = "" And GstMode = "GST" Then
            hasError = True
            ShippingTaxErrorIcon.Visible = True
        Else
            ShippingTaxErrorIcon.Visible = False
        End If

        ' Only the reference number text is required. The reference kind in ReferenceComboBox is
        ' not checked here and is read through SelectedItem when the values are gathered below.
        If ReferenceCheckBox.Checked = True And Trim(ReferenceTextBox.Text) = "" Then
            hasError = True
            DocumentRefErrorIcon.Visible = True
        Else
            DocumentRefErrorIcon.Visible = False
        End If

        ' Guest sales need an amount paid, because they have no account to carry a balance.
        If GuestRadioButton.Checked = True And Trim(InvoiceAmountPaidTextBox.Text) = "" Then
            hasError = True
            PaidAmountErrorIcon.Visible = True
        Else
            PaidAmountErrorIcon.Visible = False
        End If

        ' The message only shows when ConfirmActions is on. Otherwise the error icons are the only
        ' feedback, and the save still stops.
        If hasError = True Then
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

        ' This runs only after the required-field pass has finished, so the icons already show any
        ' other missing field when this message appears. Focus moves to CodeTextBox before the box
        ' is shown, ready for the user to add an item.
        If ItemsGrid.RowCount <= 0 Then
            CodeTextBox.Focus()
            MessageBox.Show("Please add atleast one item in invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only values that Val reads as 6000000000 or more go through the format check. Empty
        ' text, text Val reads as 0, and smaller numbers pass without it.
        If Trim(MobileTextBox.Text) <> "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
            ' Val stops at the first character it cannot read, so text such as "12abc" counts as
            ' 12 and never reaches IsValidMobileNumber, while a long all-digit entry goes through
            ' it. A failure marks the icon and returns before any database work.
            If AppUtilities.IsValidMobileNumber(Trim(MobileTextBox.Text)) = False Then
                MobileErrorIcon.Visible = True
                MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Only guest sales get focus moved back to the mobile box; for client sales the
                ' icon and the message are the only cue.
                If GuestRadioButton.Checked = True Then
                    MobileTextBox.Focus()
                End If
                Exit Sub
            Else
                MobileErrorIcon.Visible = False
            End If
        End If

        ' The total must be above zero from here on. That is why @TotalAmount below is never
        ' written as null.
        If _basePrice <= 0 Then
            ' _basePrice is the invoice total used from here on: the credit checks, points earned,
            ' the ledger debit, the commission's FinalAmt, the PAID status and the alert amount
            ' all read it.
            MessageBox.Show("Total amount cannot be zero or less than zero!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Trim(StateComboBox.Text) <> "" Then
            ' ComboBox.FindStringExact ignores case, so a typed state passes when it matches an
            ' item apart from letter case.
            If StateComboBox.FindStringExact(StateComboBox.Text) < 0 Then
                StateErrorIcon.Visible = True
                ' Focus returns to StateComboBox so the user can pick a listed entry, and nothing
                ' has been written yet.
                MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                StateComboBox.Focus()
                Exit Sub
            Else
                StateErrorIcon.Visible = False
            End If
        End If

        ' An invalid GSTIN only produces a question. Answering Yes saves it as entered, in upper
        ' case.
        If Trim(ClientGstinTextBox.Text) <> "" Then
            If AppUtilities.IsValidGstin(Trim(ClientGstinTextBox.Text)) = False Then
                If MessageBox.Show("Customer GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        If GuestRadioButton.Checked = True Then
            ' CDec throws on text that is not a number. Only emptiness is checked earlier for
            ' guest sales.
            If CDec(Trim(InvoiceAmountPaidTextBox.Text)) > _basePrice Then
                ' A paid amount equal to _basePrice passes; anything above it, such as 1200 paid
                ' against a 1000 total, marks the icon and returns. Client sales do not go through
                ' this test.
                PaidAmountErrorIcon.Visible = True
                InvoiceAmountPaidTextBox.Focus()
                MessageBox.Show("Enter Valid Amount!! Must be equal to or less than invoice amount.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                PaidAmountErrorIcon.Visible = False
            End If
        End If

        ' stockTrackerId stays empty until the transaction either draws the next Trackers value
        ' for a new invoice or reads the stored one back after an update. It is the value that
        ' links the particulars rows and the ItemRegister stock moves to this invoice.
        Dim stockTrackerId As String = String.Empty
        ' TypeComboBox must have a selection, or ToString throws here. The values compared later
        ' are "GST", "Bill of Supply" and "Non GST".
        Dim invoiceType As String = TypeComboBox.SelectedItem.ToString
        ' nextSeq is filled only for new invoices whose number was left as generated, and it is
        ' the value written back to the AppSettings counter of the chosen invoice type.
        Dim nextSeq As String = String.Empty
        ' invoice collects the number, name, client id, mobile and points earned of this sale. The
        ' rows below read their values from it, and after the commit it is handed to the text
        ' alert jobs.
        Dim invoice As New DocumentCustomer()

        ' Name and ClientId start empty and are filled only by the client or guest branch below.
        ' An empty ClientId later makes the payments use AccountType "SALE" with no account id and
        ' skips their ledger rows.
        invoice.DocumentNo = String.Empty
        invoice.CustomerName = String.Empty
        invoice.ClientId = String.Empty
        invoice.MobileNo = Trim(MobileTextBox.Text)

        Dim address As String = Trim(AddressTextBox.Text)
        Dim clientState As String = Trim(StateComboBox.Text)
        ' The GSTIN is upper-cased once here, and this text goes both to ClientRegisterStore and
        ' to the invoice row, so both receive the same upper-case value.
        Dim clientGstin As String = Trim(ClientGstinTextBox.Text).ToUpper
        Dim soldBy As String = String.Empty
        Dim remarks As String = Trim(RemarksTextBox.Text)
        ' accountType and accountId are filled only for client sales. For guest sales they stay
        ' empty, the invoice row stores null in both columns, and no points are earned or
        ' redeemed, since both steps need accountId.
        Dim accountType As String = String.Empty
        Dim accountId As String = String.Empty
        Dim deliveryTerms As String = Trim(DeliveryTermsTextBox.Text)
        Dim shippingTaxRate As String = String.Empty

        Dim isIgstInvoice As Boolean = False
        ' isIgstInvoice is always the opposite of _autoRefresh. It is stored on every particulars
        ' row.
        If _autoRefresh = True Then
            isIgstInvoice = False
        Else
            isIgstInvoice = True
        End If

        Dim docReference As String
        Dim docReferenceNo As String
        ' When the box is unchecked both values are cleared, so a reference typed and then
        ' unchecked is not saved; the empty values become null in the invoice row.
        If ReferenceCheckBox.Checked = True Then
            ' The reference combo must have a selection whenever the reference box is checked, or
            ' ToString throws.
            docReference = ReferenceComboBox.SelectedItem.ToString
            ' The reference number is upper-cased, so "po-17" is stored as "PO-17".
            docReferenceNo = Trim(ReferenceTextBox.Text).ToUpper
        Else
            docReference = String.Empty
            docReferenceNo = String.Empty
        End If

        ' invoiceTranId is assigned only after the header write succeeds. Every child row below,
        ' from points to payments and status, links back to the invoice through it.
        Dim invoiceTranId As Integer
        ' The transaction is declared here but begun only after all checks have passed, so no Exit
        ' Sub above has an open transaction to roll back.
        Dim transaction As SqlCeTransaction
        If ClientRadioButton.Checked = True Then
            ' For client sales the name comes from the combo text and the id from FindClientId,
            ' which receives the name and the trimmed mobile together. That id, through CStr,
            ' becomes both ClientId and accountId, so the ledger, points and payment rows all use
            ' one value.
            invoice.CustomerName = Trim(ClientComboBox.Text)
            invoice.ClientId = CStr(FindClientId(invoice.CustomerName, invoice.MobileNo))
            accountType = "CLIENT"
            accountId = invoice.ClientId

            'Customer Sale
            '=============
            If My.Forms.DashboardForm.RewardPointsEnabled = True Then 'Loyalty Program Enabled
                ' Redemption checks run in this order: minimum invoice value, minimum points,
                ' maximum points, then the customer's available points. All values are compared
                ' through Val, so empty text counts as 0. Example with _dataSourceName "1000",
                ' _debitNote "50", _creditNote "500" and _availablePoints "320" on a 2000 invoice:
                ' 40 points fails the minimum, 600 fails the maximum, 400 exceeds the available
                ' points, and 300 passes.
                If Val(RedeemPointsBox.Text) > 0 Then
                    If _basePrice < Val(_dataSourceName) Then 'Minimum invoice value for reward points redemption
                        ' en-IN formatting groups digits in lakhs, so a minimum of 100000 shows as
                        ' 1,00,000.00 after the currency symbol.
                        MessageBox.Show("Minimum invoice value for reward points redemption is " & Defaults.CurrencySymbol & " " & Val(_dataSourceName).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        If Val(RedeemPointsBox.Text) < Val(_debitNote) Then 'Minimum reward points required for redemption
                            MessageBox.Show("Minimum reward points required for redemption is " & _debitNote, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        Else
                            If Val(RedeemPointsBox.Text) > Val(_creditNote) Then  'Maximum Reward points can be redeemed in one invoice
                                MessageBox.Show("Maximum reward points which can be redeemed is " & _creditNote, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            Else
                                If Val(RedeemPointsBox.Text) > Val(_availablePoints) Then  'Available Reward points based on customer balance
                                    MessageBox.Show("Reward points to be redeemed cannot be greater than available points!!" & _creditNote, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            'Insert / update customer 
            '========================
            ClientRegisterStore.UpdateClientDetails(invoice.ClientId, address, String.Empty, clientGstin)

            'Validations for customer sale
            '=============================

            If Defaults.ExportPdf = True Then
                Dim balance As Decimal = BillingData.GetAccountBalance(invoice.ClientId, "CLIENT")
                balance = balance - _balanceAmount
                balance = balance + _totalAmount
                balance = balance + CDec(Val(Trim(InvoiceAmountPaidTextBox.Text))) + CDec(Val(Trim(SecondAmountPaidBox.Text))) + CDec(Val(_currencySymbol2))
                balance = balance - _basePrice

                If balance < 0 Then
                    Dim debitBalance As Decimal = balance * -1
                    Dim balanceText As String = Defaults.CurrencySymbol & " " & debitBalance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Dr"
                Else
                    Dim balanceText As String = Defaults.CurrencySymbol & " " & balance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Cr"
                End If
            End If

            ' The client details were passed to ClientRegisterStore before this check and before
            ' any transaction exists, so they are not part of the rollback that later failures
            ' perform. A True result from DatabaseChecks.IsPartyAvailable stops the save with the
            ' disabled-account message.
            If DatabaseChecks.IsPartyAvailable(invoice.ClientId, "CLIENT") = True Then
                'Customer account is disabled
                MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The credit policy is applied only to new invoices; an edit skips every credit check,
            ' whatever the new total or payments.
            If _alternateRedeemRate = String.Empty Then
                'Check for Credit Sales here based on defined policy
                '===================================================
                If _basePrice > CDec(Val(Trim(InvoiceAmountPaidTextBox.Text)) + Val(Trim(SecondAmountPaidBox.Text))) + Val(_currencySymbol2) Then
                    If UserRights.IsAllowed("customer_credit_sale", "View") = True Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If

                ' creditAllowed chooses between the plain policy, when the client has no credit
                ' permission, and the limit calculation further down. A CreditLimitAction other
                ' than "Stop" or "Warn" applies no check in either branch, so such credit sales
                ' pass without a message.
                Dim creditAllowed As Boolean = DatabaseChecks.IsCreditAllowedClient(invoice.ClientId)

                If creditAllowed = False Then
                    'Validations regarding credit sale when user has not given explicit permission
                    '=============================================================================
                    If My.Forms.DashboardForm.CreditLimitAction = "Stop" Then
                        ' A sale counts as credit when _basePrice exceeds both payments plus
                        ' Val(_currencySymbol2). For example, a 1000 total with 400 and 500 paid
                        ' and nothing redeemed leaves 100 unpaid, so "Stop" blocks it.
                        If _basePrice > CDec(Val(Trim(InvoiceAmountPaidTextBox.Text)) + Val(Trim(SecondAmountPaidBox.Text))) + Val(_currencySymbol2) Then
                            MessageBox.Show("Credit sale not allowed to this customer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    ElseIf My.Forms.DashboardForm.CreditLimitAction = "Warn" Then
                        If _basePrice > CDec(Val(Trim(InvoiceAmountPaidTextBox.Text)) + Val(Trim(SecondAmountPaidBox.Text)) + Val(_currencySymbol2)) Then
                            ' Yes lets the credit sale go on; No returns before the transaction is
                            ' opened.
                            If MessageBox.Show("Credit sale not allowed to this customer. Do you still want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    'EXPLICIT PERMISSION REGARDING CREDIT LIMIT ALREADY GRANTED. HANDLE VALIDATIONS!!
                    '================================================================================
                    Dim creditLimit As Decimal = CDec(Val(BillingData.GetClientCreditLimit(invoice.ClientId)))

                    ' A limit of zero or less is treated the same as no credit permission.
                    If creditLimit <= 0 Then
                        If My.Forms.DashboardForm.CreditLimitAction = "Stop" Then
                            ' The same unpaid test as in the plain policy, applied when the stored
                            ' limit is zero, negative or text that Val reads as 0.
                            If _basePrice > CDec(Val(Trim(InvoiceAmountPaidTextBox.Text)) + Val(Trim(SecondAmountPaidBox.Text)) + Val(_currencySymbol2)) Then
                                MessageBox.Show("Credit sale not allowed to this customer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        ElseIf My.Forms.DashboardForm.CreditLimitAction = "Warn" Then
                            If _basePrice > CDec(Val(Trim(InvoiceAmountPaidTextBox.Text)) + Val(Trim(SecondAmountPaidBox.Text)) + Val(_currencySymbol2)) Then
                                If MessageBox.Show("Credit sale not allowed to this customer. Do you still want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                    Exit Sub
                                End If
                            End If
                        End If
                    Else
                        'Credit Limit > 0. Check due amount before proceeding
                        '====================================================
                        Dim dueAmount As Decimal = BillingData.GetAccountBalance(invoice.ClientId, "CLIENT")
                        ' The save is blocked or warned when limit + paid + balance - total falls
                        ' below zero. Example: limit 5000, paid 0, balance -3000 and total 2500
                        ' give 5000 + 0 - 3000 - 2500 = -500, so the policy applies. With a 1500
                        ' total the result is 500 and the sale passes.
                        If creditLimit + CDec(Val(Trim(InvoiceAmountPaidTextBox.Text)) + Val(Trim(SecondAmountPaidBox.Text)) + Val(_currencySymbol2)) + dueAmount - _basePrice < 0 Then
                            ' dueAmount is used exactly as BillingData.GetAccountBalance returns
                            ' it; its sign decides whether it adds to the limit or eats into it,
                            ' as the worked example above shows.
                            If My.Forms.DashboardForm.CreditLimitAction = "Stop" Then
                                MessageBox.Show("Credit sale not allowed to this customer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            ElseIf My.Forms.DashboardForm.CreditLimitAction = "Warn" Then
                                ' Under "Warn" the user can accept a sale that goes past the
                                ' limit; under "Stop" the save ends with the message above.
                                If MessageBox.Show("Credit sale not allowed to this customer. Do you still want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' Guest sales skip the client lookup, the client record update, the disabled-account
            ' test, redemption and the credit-limit rules; the typed name only goes onto the
            ' invoice, the payment rows and the alert.
            invoice.CustomerName = Trim(ClientNameTextBox.Text)
            ' Guest sales leave out _currencySymbol2 from the paid sum, because redemption only
            ' applies to client sales.
            If _basePrice > CDec(Val(Trim(InvoiceAmountPaidTextBox.Text)) + Val(Trim(SecondAmountPaidBox.Text))) Then
                If UserRights.IsAllowed("customer_credit_sale", "View") = True Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        End If

        ' A whole-number total is passed as Integer and any other total as Decimal. Example:
        ' 1250.00 goes as 1250 and 1250.50 stays Decimal. Convert.ToInt32 throws OverflowException
        ' above 2,147,483,647.
        If _basePrice = Convert.ToInt32(_basePrice) Then
            AppUtilities.ConvertAmountToWords(Convert.ToInt32(_basePrice))
        Else
            AppUtilities.ConvertAmountToWords(_basePrice)
        End If

        ' Index 0 of the sold-by list means no salesperson. soldBy then stays empty, SoldBy is
        ' stored as null, and no commission is written.
        If SoldByComboBox.SelectedIndex > 0 Then
            ' SelectedValue becomes the EmpId used for the availability check and for the
            ' StaffCommissions rows. Index 0 and no selection (-1) both leave soldBy empty.
            soldBy = SoldByComboBox.SelectedValue.ToString
        End If

        If soldBy <> String.Empty Then
            ' A True result stops the save here, still before the transaction, the same way the
            ' client account test does.
            If DatabaseChecks.IsPartyAvailable(soldBy, "EMPLOYEE") = True Then
                'Staff account is disabled
                MessageBox.Show("Oops!! Staff account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' A checked shipping box needs a positive amount. The shipping tax rate is kept only when
        ' Val of the combo text is above 0, so "0" or empty text stores null.
        If ShippingCheckBox.Checked = True And ShippingAmount <= 0 Then
            ShippingErrorIcon.Visible = True
            ShippingAmountTextBox.Focus()
            ' Focus returns to the amount box, and nothing has been written because the
            ' transaction only starts below.
            MessageBox.Show("Enter Valid Shipping Amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ShippingErrorIcon.Visible = False

            If Val(ShippingTaxComboBox.Text) > 0 Then
                ' The Else branch also runs when ShippingCheckBox is unchecked, so a rate left in
                ' the combo is kept even without shipping. Val reads the leading number, so "12%"
                ' passes the test and the trimmed text "12%" is what gets bound.
                shippingTaxRate = Trim(ShippingTaxComboBox.Text)
            End If
        End If

        Dim query As String = String.Empty

        'Check and generate stock tracking ID
        _sqlConnection.Open()
        ' _sqlConnection is opened just above, and this transaction covers every write from here
        ' to the commit. Each command below sets Transaction and Connection explicitly so it joins
        ' it, and all writes commit or roll back together.
        transaction = _sqlConnection.BeginTransaction()

        ' Only new invoices take a stock tracker id here. Updates keep the id already stored on
        ' the invoice row, which is read back after the update.
        If _alternateRedeemRate = String.Empty Then
            ' Both the select and the update below lack a WHERE clause: the first Trackers row
            ' read supplies the counter, and the update writes the new value to every row of the
            ' table.
            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = "Select StockTrackId from Trackers"

                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    ' Read returns False when Trackers has no rows, which is the second way the
                    ' counter starts at "1".
                    If reader.Read Then
                        If Not reader.Item("StockTrackId") Is DBNull.Value Then
                            ' Counter example: a stored 41 gives this invoice "42", and 42 is
                            ' written back below. A null value or a missing Trackers row starts at
                            ' "1". The read and the write both run inside the transaction, so a
                            ' rollback at any later step also undoes the increment.
                            stockTrackerId = CStr(CInt(reader.Item("StockTrackId")) + 1)
                        Else
                            stockTrackerId = "1"
                        End If
                    Else
                        stockTrackerId = "1"
                    End If
                End Using
            End Using

            query = String.Empty
            query += "Update Trackers SET StockTrackId = @StockTrackId"

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query
                cmd.Parameters.AddWithValue("@StockTrackId", stockTrackerId)

                Try
                    ' On failure the transaction is rolled back first, then the connection is
                    ' closed, the user is told and the error is logged. If Rollback itself throws,
                    ' the inner handler logs that second error and returns at once, so the close
                    ' and the outer log entry are skipped. Many later blocks repeat this pattern
                    ' with their own log tags.
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 0 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 0")
                    Exit Sub
                End Try
            End Using
        End If

        'Update AppSettings to save Invoice Sequence
        If _alternateRedeemRate = String.Empty Then
            ' The sequence only advances when the number on the form still equals
            ' _invoiceNumberText. A hand-typed number is saved as typed, and the AppSettings
            ' counter stays where it was.
            If _invoiceNumberText = Trim(InvoiceNoTextBox.Text) Then
                'User has not changed the autogenerated invoice no.
                '==================================================
                Dim resetMonthly As Boolean = False
                ' resetMonthly keeps False when the settings flag is null, and only a True flag
                ' lets the reset date column be written below.
                Dim resetDate As Date = Now

                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = transaction
                        .Connection = _sqlConnection
                        .CommandType = CommandType.Text

                        ' The invoice type picks which counter columns are read and updated. GST
                        ' and Bill of Supply have their own columns; any other type, including
                        ' "Non GST", uses the plain invoice columns.
                        If invoiceType = "GST" Then
                            ' The three selects differ only in column names, and the reader code
                            ' below must ask for the columns of the same branch, because reading a
                            ' column the select did not return throws.
                            .CommandText = "Select TaxInvoiceSeq, TaxInvoiceNoFormat, ResetTaxInvoiceSeqMonthly, TaxInvIDResetDate from AppSettings"
                        ElseIf invoiceType = "Bill of Supply" Then
                            .CommandText = "Select BillSeq, BillIDFormat, ResetBillSeqMonthly, BillIDResetDate from AppSettings"
                        Else
                            .CommandText = "Select InvoiceSeq, InvoiceNoFormat, ResetInvoiceSeqMonthly, InvIDResetDate from AppSettings"
                        End If
                    End With

                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        ' Read returns the first AppSettings row; any further rows are ignored.
                        If reader.Read Then
                            If invoiceType = "GST" Then
                                If Not reader.Item("ResetTaxInvoiceSeqMonthly") Is DBNull.Value Then
                                    ' CBool turns the stored flag into a Boolean; a null flag
                                    ' keeps the default False instead of throwing.
                                    If CBool(reader.Item("ResetTaxInvoiceSeqMonthly")) Then
                                        resetMonthly = True
                                    Else
                                        resetMonthly = False
                                    End If
                                End If

                                If Not reader.Item("TaxInvIDResetDate") Is DBNull.Value Then
                                    resetDate = CDate(reader.Item("TaxInvIDResetDate"))
                                End If

                            ElseIf invoiceType = "Bill of Supply" Then
                                ' The bill-of-supply branch reads the same two settings from its
                                ' own columns, with the same null handling as the GST branch.
                                If Not reader.Item("ResetBillSeqMonthly") Is DBNull.Value Then
                                    If CBool(reader.Item("ResetBillSeqMonthly")) Then
                                        resetMonthly = True
                                    Else
                                        resetMonthly = False
                                    End If
                                End If

                                If Not reader.Item("BillIDResetDate") Is DBNull.Value Then
                                    resetDate = CDate(reader.Item("BillIDResetDate"))
                                End If
                            Else
                                If Not reader.Item("ResetInvoiceSeqMonthly") Is DBNull.Value Then
                                    If CBool(reader.Item("ResetInvoiceSeqMonthly")) Then
                                        resetMonthly = True
                                    Else
                                        resetMonthly = False
                                    End If
                                End If

                                If Not reader.Item("InvIDResetDate") Is DBNull.Value Then
                                    resetDate = CDate(reader.Item("InvIDResetDate"))
                                End If
                            End If
                        Else
                            ' A missing AppSettings row aborts the whole save. The rollback also
                            ' undoes the Trackers increment made above.
                            reader.Close()

                            Try
                                transaction.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 3 RB")
                                MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _sqlConnection.State = ConnectionState.Open Then
                                _sqlConnection.Close()
                            End If

                            MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 3")
                            Exit Sub
                        End If
                    End Using
                End Using

                ' The next sequence value is taken from _connectionString2 as it stands. The
                ' AppSettings read above only supplies resetMonthly and resetDate.
                nextSeq = _connectionString2

                query = String.Empty

                ' The three branches write the counter column matching the columns read above, so
                ' a new invoice type would need an entry in both places.
                If invoiceType = "GST" Then
                    ' The reset date is written only when monthly reset is on and the sequence
                    ' being stored is "1". Any other value updates the counter alone.
                    If resetMonthly = True And nextSeq = "1" Then
                        query = "UPDATE AppSettings SET TaxInvoiceSeq = @Seq, TaxInvIDResetDate = @TaxInvIDResetDate"
                    Else
                        query = "UPDATE AppSettings SET TaxInvoiceSeq = @Seq"
                    End If
                ElseIf invoiceType = "Bill of Supply" Then
                    If resetMonthly = True And nextSeq = "1" Then
                        query = "UPDATE AppSettings SET BillSeq = @Seq, BillIDResetDate = @BillIDResetDate"
                    Else
                        query = "UPDATE AppSettings SET BillSeq = @Seq"
                    End If
                Else
                    If resetMonthly = True And nextSeq = "1" Then
                        query = "UPDATE AppSettings SET InvoiceSeq = @Seq, InvIDResetDate = @InvIDResetDate"
                    Else
                        query = "UPDATE AppSettings SET InvoiceSeq = @Seq"
                    End If
                End If

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        ' @Seq receives nextSeq as text, exactly as it came from
                        ' _connectionString2.
                        .Parameters.AddWithValue("@Seq", nextSeq)
                        ' The stored reset date is one day after GetLastDayOfMonth(Now). If
                        ' that call returns 31 March, 1 April is stored. All three date parameters
                        ' are bound, but only the one named in the chosen query is used.
                        .Parameters.AddWithValue("@TaxInvIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                        .Parameters.AddWithValue("@BillIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                        .Parameters.AddWithValue("@InvIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                    End With

                    Try
                        ' A failure storing the sequence also undoes the Trackers increment, since
                        ' both ran in this transaction.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 4")
                        Exit Sub
                    End Try
                End Using
            End If

            ' DocumentNo now holds the invoice number. Every later table that stores
            ' InvoiceNo, as well as the remarks and log lines, reads it from here.
            invoice.DocumentNo = Trim(InvoiceNoTextBox.Text)
        Else
            ' On an update the invoice number is _customerCode, not the text box, so editing
            ' InvoiceNoTextBox does not renumber an existing invoice.
            invoice.DocumentNo = _customerCode
        End If

        ' An empty invoice number rolls back everything written so far, including the counter
        ' updates, and closes the form.
        If invoice.DocumentNo = "" Then
            ' Every other failure path in this method leaves the form open so the user can try
            ' again; this one closes it.
            transaction.Rollback()
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        query = String.Empty

        If _alternateRedeemRate = String.Empty Then
            ' The insert sets InvoiceType, InvoiceNo, StockTrackerId, DocTaxMethod, ShowStatus and
            ' the doc link columns, which the update text below never touches, so an edit keeps
            ' the stored type, number, tracker id and link even when the form now shows other
            ' values.
            query += "INSERT INTO SaleInvoices (InvoiceType, InvoiceNo, TranDate, SoldBy, ClientName, MobileNo, Address, ClientGSTIN, ClientState,"
            query += " SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, RoundOff, ShippingAmt, TotalAmount, Remarks, StockTrackerId, AccountType, AccountId, DeliveryTerms, DocReference, DocReferenceNo, DocTaxMethod, ShippingTaxRate, ShowStatus, CessAmt, ShippingCessRate, DocLinkType, DocLinkId, DueDate, CreatedBy, CreatedOn, DiscountAmt) "
            query += "VALUES (@InvoiceType, @InvoiceNo, @TranDate, @SoldBy, @ClientName, @MobileNo, @Address, @ClientGSTIN, @ClientState,"
            query += " @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @RoundOff, @ShippingAmt, @TotalAmount, @Remarks, @StockTrackerId, @AccountType, @AccountId, @DeliveryTerms, @DocReference, @DocReferenceNo, @DocTaxMethod, @ShippingTaxRate, @ShowStatus, @CessAmt, @ShippingCessRate, @DocLinkType, @DocLinkId, @DueDate, @CreatedBy, @CreatedOn, @DiscountAmt)"
        Else
            query += "Update SaleInvoices set TranDate = @TranDate, SoldBy = @SoldBy, ClientName = @ClientName, MobileNo = @MobileNo,"
            query += " ClientState = @ClientState, Address = @Address, ClientGSTIN = @ClientGSTIN, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt,"
            query += " ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, SubTotalAmount = @SubTotalAmount, TotalAmount = @TotalAmount,"
            query += " AccountType = @AccountType, AccountId = @AccountId, DeliveryTerms = @DeliveryTerms, Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo,"
            query += " ShippingTaxRate = @ShippingTaxRate, CessAmt = @CessAmt, ShippingCessRate = @ShippingCessRate,"
            ' The update writes UpdatedBy and UpdatedOn from the same @CreatedBy and @CreatedOn
            ' values the insert uses, so the CreatedBy and CreatedOn of an edited invoice stay as
            ' first saved.
            query += " DueDate = @DueDate, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn, DiscountAmt = @DiscountAmt where Id = @Id"
        End If

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _sqlConnection
                .CommandType = CommandType.Text
                ' The same command object is reused after the write for the read-back select,
                ' which relies on @Id still being in its parameter list.
                .CommandText = query

                ' @Id is bound on both paths, but only the update text uses it.
                .Parameters.AddWithValue("@Id", _alternateRedeemRate)

                .Parameters.AddWithValue("@InvoiceType", invoiceType)
                .Parameters.AddWithValue("@InvoiceNo", invoice.DocumentNo)

                ' .Date drops the time of day, so TranDate and DueDate store midnight.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                ' DueDate comes from DueDatePicker on both paths, independent of the payment
                ' status worked out later.
                .Parameters.Add("@DueDate", SqlDbType.DateTime).Value = DueDatePicker.Value.Date

                ' Non GST invoices always store a null GSTIN, whatever was typed.
                If invoiceType = "Non GST" Then
                    .Parameters.AddWithValue("@ClientGSTIN", DBNull.Value)
                Else
                    ' Other types store the upper-cased GSTIN as text, and an empty box is bound
                    ' as empty text rather than null.
                    .Parameters.AddWithValue("@ClientGSTIN", clientGstin)
                End If

                ' ClientName is the combo text for clients and the typed name for guests; MobileNo
                ' is the trimmed box text in both cases.
                .Parameters.AddWithValue("@ClientName", invoice.CustomerName)
                .Parameters.AddWithValue("@ClientState", clientState)
                .Parameters.AddWithValue("@MobileNo", invoice.MobileNo)

                .Parameters.AddWithValue("@Address", address)
                If soldBy <> String.Empty Then
                    .Parameters.AddWithValue("@SoldBy", soldBy)
                Else
                    .Parameters.AddWithValue("@SoldBy", DBNull.Value)
                End If

                If accountType = String.Empty Then
                    .Parameters.AddWithValue("@AccountType", DBNull.Value)
                    .Parameters.AddWithValue("@AccountId", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@AccountType", accountType)
                    .Parameters.AddWithValue("@AccountId", accountId)
                End If

                ' Amounts of zero or less are stored as null, so reports must read null as zero.
                ' SubTotalAmount and TotalAmount are the exceptions: only negative values become
                ' null there, and a zero is kept.
                If CurrentTotal < 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", CurrentTotal)
                End If

                ' Each amount field maps to one column: _discountAmount to DiscountAmt,
                ' _cardAmount to CgstAmt, _creditAmount to SgstAmt, _chequeAmount to IgstAmt, and
                ' later _cessAmount to CessAmt. A value of 0 becomes null, so for example
                ' _cardAmount 0 leaves CgstAmt null.
                If _discountAmount <= 0 Then
                    .Parameters.AddWithValue("@DiscountAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DiscountAmt", _discountAmount)
                End If

                If _cardAmount <= 0 Then
                    .Parameters.AddWithValue("@CgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CgstAmt", _cardAmount)
                End If

                If _creditAmount <= 0 Then
                    .Parameters.AddWithValue("@SgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SgstAmt", _creditAmount)
                End If

                If _chequeAmount <= 0 Then
                    .Parameters.AddWithValue("@IgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@IgstAmt", _chequeAmount)
                End If

                ' Only an exact zero becomes null here. Negative values in _roundOffAmount are kept.
                If _roundOffAmount = 0 Then
                    .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                Else
                    ' A round-off of -0.40 is written as -0.40, while 0 becomes null.
                    .Parameters.AddWithValue("@RoundOff", _roundOffAmount)
                End If

                ' ShippingAmount is written whenever it is above zero, whether or not
                ' ShippingCheckBox is checked; the checkbox only drives the validation above.
                If ShippingAmount <= 0 Then
                    .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAmt", ShippingAmount)
                End If

                ' _basePrice was checked to be above zero before the transaction, so this branch
                ' always binds the amount.
                If _basePrice < 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", _basePrice)
                End If

                If _cessAmount <= 0 Then
                    .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", _cessAmount)
                End If

                ' _shippingCessRate is bound as it is, without the null conversion applied to the
                ' amounts above.
                .Parameters.AddWithValue("@ShippingCessRate", _shippingCessRate)

                ' Empty remarks, delivery terms, reference, reference number, shipping tax rate
                ' and doc link values are all stored as null rather than empty text, so each of
                ' these columns is either null or holds real text.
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

                ' DocLinkType and DocLinkId are used only by the insert here; after the payments
                ' they also decide which source document gets closed.
                If DocLinkType <> String.Empty Then
                    .Parameters.AddWithValue("@DocLinkType", DocLinkType)
                Else
                    .Parameters.AddWithValue("@DocLinkType", DBNull.Value)
                End If

                If DocLinkId <> String.Empty Then
                    .Parameters.AddWithValue("@DocLinkId", DocLinkId)
                Else
                    .Parameters.AddWithValue("@DocLinkId", DBNull.Value)
                End If

                ' _docTaxMethod is stored as its string form. The same value decides below whether
                ' per-item tax rates are kept.
                .Parameters.AddWithValue("@DocTaxMethod", _docTaxMethod.ToString)
                ' On an update stockTrackerId is still empty at this point, which does not matter
                ' because the update text has no StockTrackerId column; the stored id is read back
                ' right after the write.
                .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                ' CreatedOn takes Now with its time of day, unlike TranDate and DueDate; on an
                ' update it lands in UpdatedOn.
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                ' ShowStatus True is written only by the insert; an edit keeps the stored value.
                .Parameters.AddWithValue("@ShowStatus", True)
            End With

            Try
                cmd.ExecuteNonQuery()

                'Get Invoice Tran ID
                '===================
                If _alternateRedeemRate <> String.Empty Then
                    ' On an update the row Id comes from _alternateRedeemRate. CInt throws when
                    ' that text is not a whole number, and the catch below then rolls back.
                    ' stockTrackerId is reloaded from the stored row because the Trackers counter
                    ' is only advanced for new invoices. The ItemRegister delete and the new
                    ' particulars further down rely on this value.
                    invoiceTranId = CInt(_alternateRedeemRate)
                    ' The reused command still carries @Id bound to _alternateRedeemRate, which is
                    ' what this select filters on. Convert.ToString turns the scalar into the text
                    ' used by the particulars inserts and the ItemRegister delete.
                    cmd.CommandText = "Select StockTrackerId from SaleInvoices where Id = @Id"
                    stockTrackerId = Convert.ToString(cmd.ExecuteScalar)
                Else
                    ' @@IDENTITY returns the last identity generated on this connection. It has to
                    ' run right after the insert, before any other insert on the connection can
                    ' replace it. Every later child row uses invoiceTranId.
                    cmd.CommandText = "Select @@IDENTITY"
                    invoiceTranId = Convert.ToInt32(cmd.ExecuteScalar)
                End If
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _sqlConnection.State = ConnectionState.Open Then
                    _sqlConnection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A failure writing the header or reading back its ids leaves no new or changed
                ' invoice row behind, and for a new invoice the counter changes are undone as
                ' well.
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5")
                Exit Sub
            End Try
        End Using

        ' An update rebuilds child records by deleting the old ones and inserting them again. This
        ' covers the shipping register, points earned, spent points, purchase extras, particulars,
        ' subtotals, stock moves and payments. All of it happens in this transaction, so a failure
        ' restores the old rows.
        If _alternateRedeemRate <> String.Empty Then
            'Delete shipping register record
            '================================
            query = String.Empty
            ' Shipping rows are keyed by DocId with DocType "INVOICE", the same pair the insert
            ' below uses, so an edit replaces the shipping address instead of adding a second one.
            query += "Delete from ShippingRegister where DocId = @Id and DocType = @DocType"

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                With cmd
                    .Parameters.AddWithValue("@Id", _alternateRedeemRate)
                    .Parameters.AddWithValue("@DocType", "INVOICE")
                End With

                Try
                    ' A failure deleting the old shipping row also undoes the header update, so
                    ' the stored invoice stays as it was before this save.
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                    Exit Sub
                End Try
            End Using
        End If

        'Update Points Earned
        '====================
        invoice.PointsEarned = 0

        ' Loyalty rows are only touched when the program is enabled. If it is later switched off,
        ' editing an invoice leaves its old points rows in place.
        If My.Forms.DashboardForm.RewardPointsEnabled = True Then
            ' adjustmentId first holds the credit note id of the old redemption, found only on an
            ' update, and is later reused for the id of the new credit note.
            Dim adjustmentId As String

            If _alternateRedeemRate <> String.Empty Then
                query = String.Empty
                ' Removing earned points for this invoice before the new calculation means an edit
                ' replaces the points rather than adding a second row.
                query += "Delete from PointsEarned where DocTranId = @Id and TranType = 'SALE'"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    ' _alternateRedeemRate is the old row Id and equals invoiceTranId on this
                    ' path, so the points of the edited invoice are the ones removed.
                    cmd.Parameters.AddWithValue("@Id", _alternateRedeemRate)

                    Try
                        ' A failure removing the old points also undoes the header update and the
                        ' shipping delete before it.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 9 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                        Exit Sub
                    End Try
                End Using
            End If

            ' accountId is only set for client sales, so guests never earn points.
            If accountId <> String.Empty Then
                ' Points are calculated on the final total, not on the subtotal.
                invoice.PointsEarned = CDec(CalculatePointsEarned(_basePrice)) 'Points Earned

                ' The CDec result stays in PointsEarned even when it is zero or less; such results
                ' write no row, and the points alert after the commit tests the same value.
                If invoice.PointsEarned > 0 Then
                    query = String.Empty
                    query += "INSERT INTO PointsEarned (TranDate, InvoiceNo, DocTranId, TranType, ClientID, InvoiceAmt, PointsEarned, ExpiringOn) "
                    query += "VALUES (@TranDate, @InvoiceNo, @DocTranId, @TranType, @ClientID, @InvoiceAmt, @PointsEarned, @ExpiringOn)"

                    Using cmd As New SqlCeCommand
                        With cmd
                            .Transaction = transaction
                            .Connection = _sqlConnection
                            .CommandType = CommandType.Text
                            .CommandText = query

                            ' DocTranId with TranType "SALE" is the pair the update path deletes
                            ' by, so both must stay as written here.
                            .Parameters.AddWithValue("@DocTranId", invoiceTranId)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                            .Parameters.AddWithValue("@TranType", "SALE")
                            .Parameters.AddWithValue("@InvoiceNo", invoice.DocumentNo)
                            .Parameters.AddWithValue("@ClientId", accountId)
                            ' InvoiceAmt records _basePrice, the same figure the points were
                            ' calculated from, next to the points themselves.
                            .Parameters.AddWithValue("@InvoiceAmt", _basePrice)
                            .Parameters.AddWithValue("@PointsEarned", invoice.PointsEarned)

                            ' The expiry date is the invoice date plus Val(_expenseName) days. For
                            ' example, a 15 March invoice with "365" expires on 14 March of the
                            ' next year. Zero or empty text stores null.
                            If Val(_expenseName) > 0 Then
                                .Parameters.Add("@ExpiringOn", SqlDbType.DateTime).Value = DatePicker.Value.Date.AddDays(Val(_expenseName))
                            Else
                                .Parameters.AddWithValue("@ExpiringOn", DBNull.Value)
                            End If
                        End With

                        Try
                            ' A failed points row rolls back the header too; on an update that
                            ' also restores the old points and shipping rows deleted above.
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 5.1 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _sqlConnection.State = ConnectionState.Open Then
                                _sqlConnection.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5.1")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If

            'Check and delete Points value against current invoice, if exists
            '================================================================
            adjustmentId = String.Empty

            ' Only the first SpentPoints row for the invoice is read. When no row exists or
            ' AccountAdjId is null, nothing is deleted.
            If _alternateRedeemRate <> String.Empty Then
                'Get Account Adjustment ID
                '=========================
                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    ' The select is keyed by InvTranId, the column the SpentPoints insert below
                    ' fills with invoiceTranId.
                    cmd.CommandText = "Select AccountAdjId from SpentPoints where InvTranId = @Id"
                    cmd.Parameters.AddWithValue("@Id", _alternateRedeemRate)

                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read Then
                            If Not reader.Item("AccountAdjId") Is DBNull.Value Then
                                adjustmentId = reader.Item("AccountAdjId").ToString
                            End If
                        End If
                    End Using
                End Using

                ' The old redemption is removed as a set: the SpentPoints row, its credit note in
                ' AccountAdjustments, and that note's "Adjustments" ledger entry. Removing only
                ' some of them would leave the customer balance credited for points that no longer
                ' exist.
                If adjustmentId <> String.Empty Then
                    'Delete Record from Spent Points
                    '===============================
                    query = String.Empty
                    ' The SpentPoints delete is keyed by the old invoice Id, while the next two
                    ' deletes use adjustmentId to reach the credit note and its ledger row.
                    query += "Delete from SpentPoints where InvTranId = @Id"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _sqlConnection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = query

                        cmd.Parameters.AddWithValue("@Id", _alternateRedeemRate)

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                SaveButton.Enabled = True
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 9 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _sqlConnection.State = ConnectionState.Open Then
                                _sqlConnection.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                            Exit Sub
                        End Try
                    End Using

                    'Delete record from Account Adjustments Table
                    '============================================
                    query = String.Empty
                    query += "Delete from AccountAdjustments where Id = @Id"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _sqlConnection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = query

                        ' adjustmentId is the text read from SpentPoints.AccountAdjId and is
                        ' matched against the AccountAdjustments Id.
                        cmd.Parameters.AddWithValue("@Id", adjustmentId)

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                SaveButton.Enabled = True
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 9 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _sqlConnection.State = ConnectionState.Open Then
                                _sqlConnection.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                            Exit Sub
                        End Try
                    End Using

                    'Delete record from Account Register
                    '===================================
                    query = String.Empty
                    ' The credit note's ledger row is found by TranType "Adjustments" with TranId
                    ' equal to the note id, which is how the redemption insert below writes it.
                    query += "Delete from AccountRegister where TranId = @Id and TranType = @TranType"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _sqlConnection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = query

                        With cmd
                            .Parameters.AddWithValue("@Id", adjustmentId)
                            .Parameters.AddWithValue("@TranType", "Adjustments")
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                SaveButton.Enabled = True
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 9 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _sqlConnection.State = ConnectionState.Open Then
                                _sqlConnection.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If

            ' A redemption is written in this order: credit note, ledger credit, then SpentPoints.
            ' The ledger and SpentPoints rows both need the credit note's identity, so the order
            ' cannot change.
            If accountId <> String.Empty AndAlso Val(RedeemPointsBox.Text) > 0 Then
                ' adjustmentId is cleared so that from here on it holds only the id of the new
                ' credit note.
                adjustmentId = String.Empty
                ' The same text is used as the credit note remarks and, prefixed with "Credit Note
                ' - ", as the ledger description; for invoice A12 it reads "Point Redemption For
                ' Invoice No. A12".
                Dim redemptionRemarks As String = "Point Redemption For Invoice No. " & invoice.DocumentNo

                'Add Credit Note for redeemed points
                '===================================
                query = String.Empty
                query += "INSERT INTO AccountAdjustments (AccountType, AccountId, AdjType, AdjAmt, AdjDate, Remarks, CreatedBy, CreatedOn) "
                ' The note itself has no invoice column; it is tied to the invoice only through
                ' its remarks and through the SpentPoints row that stores its id.
                query += "VALUES (@AccountType, @AccountId, @AdjType, @AdjAmt, @AdjDate, @Remarks, @CreatedBy, @CreatedOn)"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", accountId)
                        ' AdjType "Credit Note" under AccountType "CLIENT" ties the note to the
                        ' customer of this sale.
                        .Parameters.AddWithValue("@AdjType", "Credit Note")
                        ' The credit note amount is Val(_currencySymbol2), the same value counted
                        ' as paid in the credit checks and in the PAID status.
                        .Parameters.AddWithValue("@AdjAmt", Val(_currencySymbol2))
                        ' The note is dated with the invoice date, while CreatedOn records the
                        ' moment of saving.
                        .Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@Remarks", redemptionRemarks)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                        ' This identity must be read before the ledger insert, which would
                        ' otherwise become the last identity on the connection.
                        cmd.CommandText = "Select @@IDENTITY"
                        ' Convert.ToInt32 and then CStr turn the identity into text for the ledger
                        ' TranId and the SpentPoints AccountAdjId.
                        adjustmentId = CStr(Convert.ToInt32(cmd.ExecuteScalar))
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Adjustment RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Adjustment Save")
                        Exit Sub
                    End Try
                End Using

                'Add Entry in Account Register
                '=============================
                query = String.Empty
                query += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                query += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", accountId)
                        ' The ledger credit is dated with the invoice date, the same date the Sale
                        ' debit of this invoice gets below.
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@Description", "Credit Note - " & redemptionRemarks)
                        ' The ledger credit carries the same Val(_currencySymbol2) as the credit
                        ' note, so the two rows agree on the redeemed value.
                        .Parameters.AddWithValue("@CrAmt", Val(_currencySymbol2))
                        .Parameters.AddWithValue("@TranType", "Adjustments")
                        .Parameters.AddWithValue("@TranId", adjustmentId)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Adjustment 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Adjustment 2 Save")
                        Exit Sub
                    End Try
                End Using

                'Save Record into Spent Points
                '=============================
                query = String.Empty
                query += "INSERT INTO SpentPoints (TranDate, InvoiceNo, InvTranId, ClientID, InvoiceAmt, PointsUsed, PointsValue, AccountAdjId, PointValue) "
                query += "VALUES (@TranDate, @InvoiceNo, @InvTranId, @ClientID, @InvoiceAmt, @PointsUsed, @PointsValue, @AccountAdjId, @PointValue)"

                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = transaction
                        .Connection = _sqlConnection
                        .CommandType = CommandType.Text
                        .CommandText = query

                        ' InvTranId links the row to this invoice, which is how the next edit
                        ' finds AccountAdjId again.
                        .Parameters.AddWithValue("@InvTranId", invoiceTranId)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@InvoiceNo", invoice.DocumentNo)
                        .Parameters.AddWithValue("@ClientId", accountId)
                        .Parameters.AddWithValue("@InvoiceAmt", _basePrice)
                        ' Val turns the box text into a number, so "150 pts" stores 150 points
                        ' used.
                        .Parameters.AddWithValue("@PointsUsed", Val(RedeemPointsBox.Text))
                        .Parameters.AddWithValue("@PointsValue", Val(_currencySymbol2))
                        ' AccountAdjId stores the new credit note id, which the next edit follows
                        ' to delete the note and its ledger row.
                        .Parameters.AddWithValue("@AccountAdjId", adjustmentId)

                        ' New invoices store Val(_expenseCode) as PointValue. Updates use
                        ' Val(_paperSize) unless it is empty.
                        If _alternateRedeemRate = String.Empty Then
                            .Parameters.AddWithValue("@PointValue", Val(_expenseCode))
                        Else
                            If _paperSize = String.Empty Then
                                .Parameters.AddWithValue("@PointValue", Val(_expenseCode))
                            Else
                                .Parameters.AddWithValue("@PointValue", Val(_paperSize))
                            End If
                        End If
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 5.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5.1")
                        Exit Sub
                    End Try
                End Using
            End If
        End If

        'Save Data in Shipping Register
        '==============================
        query = String.Empty
        query += "INSERT INTO ShippingRegister (DocType, DocID, ClientName, Address, City, State, PIN, ContactNo) "
        query += "VALUES (@DocType, @DocID, @ClientName, @Address, @City, @State, @PIN, @ContactNo)"

        ' The shipping row is skipped when all six shipping fields are empty. After an update that
        ' cleared them, the invoice has no shipping row, because the old one was deleted above.
        If ShippingName = String.Empty And ShippingAddress = String.Empty And ShippingCity = String.Empty And ShippingContactNo = String.Empty And ShippingPinCode = String.Empty And ShippingState = String.Empty Then
            query = String.Empty
        End If

        ' query acts as the flag here: it is non-empty only when at least one shipping field had
        ' text.
        If query <> String.Empty Then
            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                With cmd
                    ' Only @DocID and @DocType are used by the insert. @Id is bound but not
                    ' referenced.
                    .Parameters.AddWithValue("@Id", invoiceTranId)
                    .Parameters.AddWithValue("@DocType", "INVOICE")
                    ' DocID is invoiceTranId on both paths, which matches the value the update
                    ' path deleted by.
                    .Parameters.AddWithValue("@DocID", invoiceTranId)
                    .Parameters.AddWithValue("@ClientName", ShippingName)
                    .Parameters.AddWithValue("@Address", ShippingAddress)
                    .Parameters.AddWithValue("@City", ShippingCity)
                    .Parameters.AddWithValue("@State", ShippingState)
                    .Parameters.AddWithValue("@PIN", ShippingPinCode)
                    .Parameters.AddWithValue("@ContactNo", ShippingContactNo)
                End With

                Try
                    ' A failed shipping insert rolls back the header, points and redemption rows
                    ' written before it.
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 5.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5.1")
                    Exit Sub
                End Try
            End Using
        End If

        'Save data in Product Purchase Extras
        '====================================
        If _alternateRedeemRate <> String.Empty Then
            query = String.Empty
            ' Extras are replaced like the shipping row: the old row is deleted by InvoiceId here,
            ' and a new one is inserted below only when a field has text.
            query += "Delete from ProductPurchaseExtras where InvoiceId = @Id"

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                cmd.Parameters.AddWithValue("@Id", _alternateRedeemRate)

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                    Exit Sub
                End Try
            End Using
        End If

        query = String.Empty
        query += "INSERT INTO ProductPurchaseExtras (InvoiceId, DeliveryNoteNo, VehicleNo, Shipping, Transporter, TransporterGSTIN, Misc) "
        query += "VALUES (@InvoiceId, @DeliveryNoteNo, @VehicleNo, @Shipping, @Transporter, @TransporterGSTIN, @Misc)"

        ' Same rule as the shipping register: the extras row is written only when at least one of
        ' the six fields has text.
        If ShippingReferenceNo = String.Empty And ShippingVehicleNo = String.Empty And ShippingMethod = String.Empty And ShippingTransporter = String.Empty And ShippingTransporterGstin = String.Empty And ShippingMisc = String.Empty Then
            query = String.Empty
        End If

        If query <> String.Empty Then
            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                With cmd
                    ' @InvoiceId is invoiceTranId, so the extras row links to the invoice Id on
                    ' both new and updated invoices.
                    .Parameters.AddWithValue("@InvoiceId", invoiceTranId)
                    .Parameters.AddWithValue("@DeliveryNoteNo", ShippingReferenceNo)
                    .Parameters.AddWithValue("@VehicleNo", ShippingVehicleNo)
                    .Parameters.AddWithValue("@Shipping", ShippingMethod)
                    .Parameters.AddWithValue("@Transporter", ShippingTransporter)
                    .Parameters.AddWithValue("@TransporterGSTIN", ShippingTransporterGstin)
                    .Parameters.AddWithValue("@Misc", ShippingMisc)
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 5.2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5.2")
                    Exit Sub
                End Try
            End Using
        End If

        If _alternateRedeemRate <> String.Empty Then
            'Delete Previous Invoice Particulars
            '===================================
            query = String.Empty
            ' All old particulars are deleted before the loop re-inserts every row of ItemsTable,
            ' so an item removed on the form disappears from the stored invoice.
            query += "Delete from SaleInvoiceParticulars where InvTranId = @Id"

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                cmd.Parameters.AddWithValue("@Id", _alternateRedeemRate)

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                    Exit Sub
                End Try
            End Using
        End If

        ' These variables are declared once and shared by every pass of the particulars loop; all
        ' but warrantyExpiry are overwritten for every row, and itemId and qty are reused by the
        ' stock loop further down.
        Dim itemSerialNo As String = String.Empty
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim printName As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim uiUoM As String = String.Empty
        Dim uiQty As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim discount As String = String.Empty
        Dim amount As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim description As String = String.Empty
        Dim serialNo As String = String.Empty
        Dim hsnCode As String = String.Empty
        Dim mrp As String = String.Empty
        Dim expiryDate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim warranty As String = String.Empty
        Dim warrantyType As String = String.Empty
        Dim warrantyExpiry As Date

        'Save Item Particulars in transaction table
        '==========================================
        query = String.Empty
        ' The insert text is built once and reused for each row; every row still gets a fresh
        ' command with its own parameters, so no bound values carry over between rows.
        query += "INSERT INTO SaleInvoiceParticulars (InvTranId, InvoiceNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, StockTrackerId, SerialNo, IsIGSTInvoice, MRP, ExpiryDate, CessRate, Warranty, WarrantyType, WarrantyExpiry, UIUoM, UIQty) "
        query += "VALUES (@InvTranId, @InvoiceNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @StockTrackerId, @SerialNo, @IsIGSTInvoice, @MRP, @ExpiryDate, @CessRate, @Warranty, @WarrantyType, @WarrantyExpiry, @UIUoM, @UIQty)"

        ' Particulars come from ItemsTable, not from the grid whose row count was checked earlier.
        ' Each row gets its own command and rolls back the whole save on failure.
        For Each row As DataRow In ItemsTable.Rows
            ' The Id column of ItemsTable is stored as ItemSerialNo, next to the product's own
            ' ItemId.
            itemSerialNo = row.Item("Id").ToString 'Item Serial No.
            itemId = row.Item("ItemId").ToString
            itemName = row.Item("ItemName").ToString
            printName = AppUtilities.GetProductPrintName(row.Item("ItemId").ToString)
            hsnCode = AppUtilities.GetProductHsn(row.Item("ItemId").ToString)
            ' warranty is reset on every row, and warrantyExpiry is only read when warranty is
            ' set. A date from an earlier item can therefore never be written to a later one.
            warranty = String.Empty
            warrantyType = String.Empty

            ' Warranty details are looked up only when Defaults.ShowQrCode is on; with it off
            ' every particulars row stores null in the three warranty columns.
            If Defaults.ShowQrCode = True Then
                Dim warrantyInfo() As String = AppUtilities.GetProductWarranty(row.Item("ItemId").ToString)
                ' The returned array must hold at least two entries, or reading index 1 throws;
                ' index 0 is taken as the warranty and index 1 as its type.
                warranty = warrantyInfo(0)
                warrantyType = warrantyInfo(1)

                If warranty <> String.Empty Then
                    ' The warranty expiry is worked out from the invoice date on DatePicker, not
                    ' from today.
                    warrantyExpiry = AppUtilities.GetWarrantyExpiryDate(row.Item("ItemId").ToString, DatePicker.Value.Date)
                End If
            End If

            If invoiceType = "Bill of Supply" Then
                If Defaults.InvoiceTemplate.Contains("A4") = True OrElse Defaults.InvoiceTemplate.Contains("A5") = True Then
                    printName = printName & " (HSN:" & hsnCode & ")"
                End If
            End If

            ' Unit comes from UoM, discount from DiscountPercent and amount from TotalPrice, so
            ' the column names read here must match the table the form fills. Values are read as
            ' text and bound as strings.
            unit = row.Item("UoM").ToString
            qty = row.Item("Qty").ToString
            discount = row.Item("DiscountPercent").ToString
            salePrice = row.Item("SalePrice").ToString
            amount = row.Item("TotalPrice").ToString
            description = row.Item("Description").ToString
            serialNo = row.Item("SerialNo").ToString
            Dim finalSalePrice As String = row.Item("FinalSalePrice").ToString
            mrp = row.Item("MRP").ToString
            expiryDate = row.Item("ExpiryDate").ToString
            ' UIUoM and UIQty are stored alongside Unit and Qty; only Qty feeds the stock moves
            ' below.
            uiUoM = row.Item("UIUoM").ToString
            uiQty = row.Item("UIQty").ToString

            ' Empty UI unit or UI quantity fall back to the stock unit and quantity, so both
            ' columns are always filled.
            If uiUoM = String.Empty Then
                uiUoM = unit
            End If

            If uiQty = String.Empty Then
                uiQty = qty
            End If

            If invoiceType = "GST" Then
                ' Per-item rates are kept only for GST invoices with _docTaxMethod 0 or 1.
                ' DBNull.Value.ToString returns an empty string, so the other cases bind "" rather
                ' than a database null.
                If _docTaxMethod = 1 Or _docTaxMethod = 0 Then
                    cgstRate = row.Item("CgstRate").ToString
                    sgstRate = row.Item("SgstRate").ToString
                    igstRate = row.Item("IgstRate").ToString
                    cessRate = row.Item("CessRate").ToString
                Else
                    cgstRate = DBNull.Value.ToString
                    sgstRate = DBNull.Value.ToString
                    igstRate = DBNull.Value.ToString
                    cessRate = DBNull.Value.ToString
                End If
            Else
                cgstRate = DBNull.Value.ToString
                sgstRate = DBNull.Value.ToString
                igstRate = DBNull.Value.ToString
                cessRate = DBNull.Value.ToString
            End If

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _sqlConnection
                    .CommandType = CommandType.Text
                    .CommandText = query

                    ' Every particulars row gets the same invoiceTranId, invoice number,
                    ' stockTrackerId and isIgstInvoice, which tie the items to their invoice.
                    .Parameters.AddWithValue("@InvTranId", invoiceTranId)
                    .Parameters.AddWithValue("@InvoiceNo", invoice.DocumentNo)
                    .Parameters.AddWithValue("@ItemSerialNo", itemSerialNo)
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@ItemName", itemName)
                    .Parameters.AddWithValue("@Qty", qty)
                    .Parameters.AddWithValue("@Unit", unit)
                    .Parameters.AddWithValue("@SalePrice", salePrice)
                    .Parameters.AddWithValue("@UIQty", uiQty)
                    .Parameters.AddWithValue("@UIUoM", uiUoM)

                    ' A zero, empty or non-numeric MRP is stored as null.
                    If Val(mrp) = 0 OrElse mrp = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", mrp)
                    End If

                    ' A non-empty expiry text must be a date CDate can read, or the insert fails
                    ' and the save rolls back.
                    If expiryDate = String.Empty Then
                        .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                    Else
                        .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(expiryDate)
                    End If

                    ' The three warranty columns are set together: all null when there is no
                    ' warranty, all filled otherwise.
                    If warranty = String.Empty Then
                        .Parameters.AddWithValue("@Warranty", DBNull.Value)
                        .Parameters.AddWithValue("@WarrantyType", DBNull.Value)
                        .Parameters.AddWithValue("@WarrantyExpiry", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@Warranty", warranty)
                        .Parameters.AddWithValue("@WarrantyType", warrantyType)
                        .Parameters.AddWithValue("@WarrantyExpiry", SqlDbType.DateTime).Value = warrantyExpiry
                    End If

                    .Parameters.AddWithValue("@Discount", discount)
                    .Parameters.AddWithValue("@Amount", amount)
                    .Parameters.AddWithValue("@CGSTRate", cgstRate)
                    .Parameters.AddWithValue("@SGSTRate", sgstRate)
                    .Parameters.AddWithValue("@IGSTRate", igstRate)
                    .Parameters.AddWithValue("@CessRate", cessRate)
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                    .Parameters.AddWithValue("@SerialNo", serialNo)
                    ' isIgstInvoice is the same for every row of this invoice and is stored on
                    ' each item rather than on the header.
                    .Parameters.AddWithValue("@IsIGSTInvoice", isIgstInvoice)

                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    ' A failed particulars row undoes the header and every row written so far, so
                    ' a partial item list is never committed. Here a failed rollback is only
                    ' logged, and the method still closes the connection and shows the error
                    ' before returning.
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 10 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 10")
                    Exit Sub
                End Try
            End Using

            If AppUtilities.IsPrintDescEnabled(itemId) = False Then
                description = String.Empty
            End If

            Dim hasSerial As Boolean = False
            If serialNo <> "" AndAlso AppUtilities.IsPrintSerialEnabled(itemId) = True Then
                hasSerial = True
                If description = String.Empty Then
                    description = _serialLabel & serialNo
                Else
                    description = description & Environment.NewLine & _serialLabel & serialNo
                End If
            End If

            If Defaults.ShowUnitColumn = True AndAlso expiryDate <> String.Empty AndAlso AppUtilities.IsPrintExpiryEnabled(itemId) = True Then
                If hasSerial = True Then
                    description = description & " Expiry Date : " & Format(CDate(expiryDate), "dd/MMM/yyyy")
                Else
                    If description = String.Empty Then
                        description = description & "Expiry Date : " & Format(CDate(expiryDate), "dd/MMM/yyyy")
                    Else
                        description = description & Environment.NewLine & "Expiry Date : " & Format(CDate(expiryDate), "dd/MMM/yyyy")
                    End If
                End If
            End If
        Next

        'Save Sub Totals
        '===============
        If _alternateRedeemRate <> String.Empty Then
            query = String.Empty
            ' Subtotals are keyed by InvoiceTranId here, not InvTranId as in the particulars
            ' table.
            query += "Delete from SaleInvoiceSubTotals where InvoiceTranId = @Id"

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                cmd.Parameters.AddWithValue("@Id", _alternateRedeemRate)

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 13 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 13")
                    Exit Sub
                End Try
            End Using
        End If

        query = String.Empty
        query += "INSERT INTO SaleInvoiceSubTotals (InvoiceTranId, InvoiceNo, TotalName, TotalAmount) "
        query += "VALUES (@InvoiceTranId, @InvoiceNo, @TotalName, @TotalAmount)"

        ' Subtotal rows copy the Text and Amount columns of _detailTable as strings, in table
        ' order.
        For Each row As DataRow In _detailTable.Rows
            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                With cmd
                    .Parameters.AddWithValue("@InvoiceTranId", invoiceTranId)
                    .Parameters.AddWithValue("@InvoiceNo", invoice.DocumentNo)
                    .Parameters.AddWithValue("@TotalName", row.Item("Text").ToString)
                    .Parameters.AddWithValue("@TotalAmount", row.Item("Amount").ToString)
                End With

                Try
                    ' As in the particulars loop, a failed rollback here is only logged; the
                    ' connection is still closed and the error shown before returning.
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 14 RB")
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 14")
                    Exit Sub
                End Try
            End Using
        Next

        'Cleanup Old Stock Register Data
        '===============================
        query = String.Empty

        ' On an update, old stock moves are found by the stock tracker id read back from the
        ' invoice. The id therefore has to be reloaded before this step.
        If _alternateRedeemRate <> String.Empty Then
            query += "Delete from ItemRegister WHERE StockTrackerId = @StockTrackerId"

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                cmd.Parameters.AddWithValue("@StockTrackerId", stockTrackerId)

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 16 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 16")
                    Exit Sub
                End Try
            End Using
        End If

        'Save data into stock register
        '=============================
        description = String.Format("{0} Sale (Invoice No.: {1})", invoiceType, invoice.DocumentNo)
        ' description, set just above, now holds the stock text, such as "GST Sale (Invoice No.:
        ' A12)", and keeps it for every stock row and for the customer's Sale ledger entry below.
        query = String.Empty
        query += "INSERT INTO ItemRegister (Type, TranId, TranType, TranDate, ItemId, Description, DrQty,"
        query += " StockTrackerId, CreatedBy, CreatedOn) "

        query += "VALUES (@Type, @TranId, @TranType, @TranDate, @ItemId, @Description, @DrQty,"
        query += " @StockTrackerId, @CreatedBy, @CreatedOn)"

        ' Stock moves record the base Qty, not UIQty, as a debit.
        For Each row As DataRow In ItemsTable.Rows
            ' Only ItemId and Qty are read again for each stock row; the description is the same
            ' for all of them.
            itemId = row.Item("ItemId").ToString
            qty = row.Item("Qty").ToString

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                With cmd
                    .Parameters.AddWithValue("@Type", "SALE")
                    ' TranId is invoiceTranId and TranType the invoice type, while StockTrackerId
                    ' is what the update path deletes by.
                    .Parameters.AddWithValue("@TranId", invoiceTranId)
                    .Parameters.AddWithValue("@TranType", invoiceType)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@Description", description)
                    ' Each item is written as a debit quantity only; no credit quantity is written
                    ' for a sale.
                    .Parameters.AddWithValue("@DrQty", qty)
                    .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 17 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 17")
                    Exit Sub
                End Try
            End Using
        Next

        'Save data in Account Register for customer
        '==========================================
        query = String.Empty

        ' Ledger handling depends on the sale type and whether this is an update. A client sale on
        ' update has its "Sale" row updated, or inserted if none exists. An update that switched
        ' to a guest sale deletes that row. A new client sale inserts one. A new guest sale writes
        ' none.
        If _alternateRedeemRate <> String.Empty Then
            If ClientRadioButton.Checked = True Then
                Dim recordExists As Boolean = False
                ' TranId is bound as invoiceTranId.ToString here and in the insert, so the lookup
                ' matches how the row was stored.
                query += "Select Id from AccountRegister WHERE TranType = @TranType and TranId = @TranId"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        .Parameters.AddWithValue("@TranType", "Sale")
                        .Parameters.AddWithValue("@TranId", invoiceTranId.ToString)
                    End With

                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        ' Finding any row is enough; the selected Id itself is not used.
                        If reader.Read Then
                            recordExists = True
                        Else
                            recordExists = False
                        End If
                    End Using
                End Using

                query = String.Empty

                ' The update path also rewrites AccountId, so moving an invoice to another client
                ' moves its debit with it.
                If recordExists = True Then
                    query += "UPDATE AccountRegister SET AccountType = @AccountType, AccountId = @AccountId, TranDate = @TranDate,"
                    query += " Description = @Description, DrAmt = @DrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                    query += "where TranType = @TranType and TranId = @TranId"
                Else
                    ' An edited client invoice that has no Sale row, for example one that was a
                    ' guest sale before, gets one inserted here.
                    query += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                    query += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                End If

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", invoice.ClientId)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@Description", description)
                        ' DrAmt is _basePrice, so the customer is debited the full total; payments
                        ' add their own credit rows below, and the redeemed value has its own
                        ' credit above.
                        .Parameters.AddWithValue("@DrAmt", _basePrice)
                        .Parameters.AddWithValue("@TranType", "Sale")
                        .Parameters.AddWithValue("@TranId", invoiceTranId.ToString)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 18 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 18")
                        Exit Sub
                    End Try
                End Using
            Else
                'Delete Entry from Account Register
                '==================================
                query += "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        ' The same TranType "Sale" and TranId pair as the lookup above, so only
                        ' this invoice's debit is removed when it becomes a guest sale.
                        .Parameters.AddWithValue("@TranType", "Sale")
                        .Parameters.AddWithValue("@TranId", invoiceTranId.ToString)
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 19 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 19")
                        Exit Sub
                    End Try
                End Using
            End If
        ElseIf ClientRadioButton.Checked = True Then
            query += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            query += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                With cmd
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    .Parameters.AddWithValue("@AccountId", invoice.ClientId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@DrAmt", _basePrice)
                    .Parameters.AddWithValue("@TranType", "Sale")
                    .Parameters.AddWithValue("@TranId", invoiceTranId.ToString)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 20 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 20")
                    Exit Sub
                End Try
            End Using
        End If

        'Save Staff Commissions
        '======================
        query = String.Empty
        ' On an update, commission is recalculated for the current salesperson. With no
        ' salesperson the old row is deleted. When the rules below make commission not applicable,
        ' the old row is deleted too.
        If _alternateRedeemRate <> String.Empty Then
            If soldBy = String.Empty Then
                query += "Delete from StaffCommissions WHERE InvTranId = @InvTranId"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    ' With no salesperson any commission row for this invoice is removed;
                    ' InvTranId is bound as text, matching how commissions are stored.
                    cmd.Parameters.AddWithValue("@InvTranId", invoiceTranId.ToString)

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 21 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 21")
                        Exit Sub
                    End Try
                End Using
            Else
                Dim commission As String = String.Empty
                Dim isApplicable As Boolean = True

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    ' The join requires an ACTIVE EmployeeRegister row with a matching
                    ' StaffSalaryMaster row, and only the first row read is used.
                    cmd.CommandText = "Select E.SalesCommApplicable, S.PoSSalesCommType, S.PoSSalesComm, S.PoSSalesFrom from EmployeeRegister E, StaffSalaryMaster S where E.EmpId = S.EmpId and E.EmpId = @EmpId and E.Status = 'ACTIVE'"

                    cmd.Parameters.AddWithValue("EmpId", soldBy)

                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        ' Commission applies only to an active employee who has a salary record,
                        ' SalesCommApplicable set and a commission type and rate. PoSSalesFrom
                        ' must also be on or before the invoice date. A missing row or any null
                        ' field makes it not applicable.
                        If reader.Read = True Then
                            If Not reader.Item("SalesCommApplicable") Is DBNull.Value Then
                                If CBool(reader.Item("SalesCommApplicable")) Then
                                    Dim commType As String = String.Empty
                                    Dim commRate As String = String.Empty

                                    ' Type and rate must both be present; either one missing makes
                                    ' commission not applicable, which on an update deletes the
                                    ' old row.
                                    If Not reader.Item("PoSSalesCommType") Is DBNull.Value Then
                                        commType = reader.Item("PoSSalesCommType").ToString

                                        If Not reader.Item("PoSSalesComm") Is DBNull.Value Then
                                            commRate = reader.Item("PoSSalesComm").ToString

                                            ' Only "Percentage Basis" produces an amount. Example:
                                            ' subtotal 1000, discount 100 and rate 2.5 give 900 ×
                                            ' 0.025 = 22.5. Any other type leaves commission
                                            ' empty, so nothing is written below, and on an update
                                            ' an existing row stays as it was.
                                            If commType = "Percentage Basis" Then
                                                Dim commPercent As Decimal = CDec(commRate) / 100
                                                Dim commAmount As Decimal = (CurrentTotal - _discountAmount) * commPercent
                                                commission = commAmount.ToString
                                            End If
                                        Else
                                            isApplicable = False
                                        End If
                                    Else
                                        isApplicable = False
                                    End If
                                Else
                                    isApplicable = False
                                End If
                            Else
                                isApplicable = False
                            End If

                            If Not reader.Item("PoSSalesFrom") Is DBNull.Value Then
                                ' Example: a PoSSalesFrom of 1 May turns commission off for a 30
                                ' April invoice, while a null date adds no restriction.
                                If CDate(reader.Item("PoSSalesFrom")) > DatePicker.Value.Date Then
                                    isApplicable = False
                                End If
                            End If
                        Else
                            reader.Close()
                            isApplicable = False
                        End If
                    End Using
                End Using

                ' On an update the existing row is updated rather than inserted, so one invoice
                ' keeps at most one commission row from this path.
                If isApplicable = True Then
                    Dim recordExists As Boolean = False
                    query += "Select Id from StaffCommissions WHERE InvTranId = @InvTranId"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _sqlConnection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = query

                        cmd.Parameters.AddWithValue("@InvTranId", invoiceTranId.ToString)

                        Using reader As SqlCeDataReader = cmd.ExecuteReader
                            If reader.Read Then
                                recordExists = True
                            Else
                                recordExists = False
                            End If
                        End Using
                    End Using

                    query = String.Empty

                    If recordExists = True Then
                        ' The update also rewrites EmpId, so changing the salesperson on an edit
                        ' moves the commission to the new employee.
                        query += "UPDATE StaffCommissions SET EmpId = @EmpId, TranDate = @TranDate,"
                        query += " Description = @Description, Amount = @Amount, CommissionEarned = @CommissionEarned, FinalAmt = @FinalAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                        query += "where InvTranId = @InvTranId"
                    Else
                        ' The insert also stores InvTranId and InvoiceNo, which the update leaves
                        ' unchanged.
                        query += "INSERT INTO StaffCommissions (EmpId, TranDate, InvTranId, InvoiceNo, Description, Amount, CommissionEarned, FinalAmt, CreatedBy, CreatedOn) "
                        query += "VALUES (@EmpId, @TranDate, @InvTranId, @InvoiceNo, @Description, @Amount, @CommissionEarned, @FinalAmt, @CreatedBy, @CreatedOn)"
                    End If

                    If commission <> String.Empty Then
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _sqlConnection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = query

                            With cmd
                                .Parameters.AddWithValue("@EmpId", soldBy)
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                                .Parameters.AddWithValue("@InvTranId", invoiceTranId.ToString)
                                .Parameters.AddWithValue("@InvoiceNo", invoice.DocumentNo)
                                ' The description uses the same text as the stock moves, built
                                ' again here from invoiceType and the invoice number.
                                .Parameters.AddWithValue("@Description", String.Format("{0} Sale (Invoice No.: {1})", invoiceType, invoice.DocumentNo))
                                ' Amount stores the subtotal CurrentTotal and FinalAmt the total
                                ' _basePrice, while the commission itself was worked out on the
                                ' subtotal minus _discountAmount.
                                .Parameters.AddWithValue("@Amount", CurrentTotal)
                                .Parameters.AddWithValue("@CommissionEarned", commission)
                                .Parameters.AddWithValue("@FinalAmt", _basePrice)
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With

                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 22 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                If _sqlConnection.State = ConnectionState.Open Then
                                    _sqlConnection.Close()
                                End If

                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 22")
                                Exit Sub
                            End Try
                        End Using
                    End If
                Else
                    ' When commission is not applicable on an update, any old row for this invoice
                    ' is deleted, so an edit does not leave an earlier commission behind.
                    query = String.Empty
                    query += "Delete from StaffCommissions WHERE InvTranId = @InvTranId"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _sqlConnection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = query

                        cmd.Parameters.AddWithValue("@InvTranId", invoiceTranId.ToString)

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 23 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _sqlConnection.State = ConnectionState.Open Then
                                _sqlConnection.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 23")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If
        ElseIf soldBy <> String.Empty Then
            ' New invoices only insert. There is no earlier row to check.
            Dim commission As String = String.Empty
            ' This repeats the eligibility rules of the update path above; a change to those rules
            ' must be made in both copies.
            Dim isApplicable As Boolean = True

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = "Select E.SalesCommApplicable, S.PoSSalesCommType, S.PoSSalesComm, S.PoSSalesFrom from EmployeeRegister E, StaffSalaryMaster S where E.EmpId = S.EmpId and E.EmpId = @EmpId and E.Status = 'ACTIVE'"

                cmd.Parameters.AddWithValue("EmpId", soldBy)

                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    If reader.Read = True Then
                        If Not reader.Item("SalesCommApplicable") Is DBNull.Value Then
                            If CBool(reader.Item("SalesCommApplicable")) Then
                                Dim commType As String = String.Empty
                                Dim commRate As String = String.Empty

                                If Not reader.Item("PoSSalesCommType") Is DBNull.Value Then
                                    commType = reader.Item("PoSSalesCommType").ToString

                                    If Not reader.Item("PoSSalesComm") Is DBNull.Value Then
                                        commRate = reader.Item("PoSSalesComm").ToString

                                        If commType = "Percentage Basis" Then
                                            Dim commPercent As Decimal = CDec(commRate) / 100
                                            Dim commAmount As Decimal = (CurrentTotal - _discountAmount) * commPercent
                                            commission = commAmount.ToString
                                        End If
                                    Else
                                        isApplicable = False
                                    End If
                                Else
                                    isApplicable = False
                                End If
                            Else
                                isApplicable = False
                            End If
                        Else
                            isApplicable = False
                        End If

                        If Not reader.Item("PoSSalesFrom") Is DBNull.Value Then
                            If CDate(reader.Item("PoSSalesFrom")) > DatePicker.Value.Date Then
                                isApplicable = False
                            End If
                        End If
                    Else
                        reader.Close()
                        isApplicable = False
                    End If
                End Using
            End Using

            If isApplicable = True Then
                query = String.Empty
                query += "INSERT INTO StaffCommissions (EmpId, TranDate, InvTranId, InvoiceNo, Description, Amount, CommissionEarned, FinalAmt, CreatedBy, CreatedOn) "
                query += "VALUES (@EmpId, @TranDate, @InvTranId, @InvoiceNo, @Description, @Amount, @CommissionEarned, @FinalAmt, @CreatedBy, @CreatedOn)"

                ' An empty commission, meaning a type other than "Percentage Basis", writes no row
                ' here.
                If commission <> String.Empty Then
                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _sqlConnection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = query

                        With cmd
                            .Parameters.AddWithValue("@EmpId", soldBy)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                            ' InvTranId is stored as text, the form the update path's select and
                            ' delete look for.
                            .Parameters.AddWithValue("@InvTranId", invoiceTranId.ToString)
                            .Parameters.AddWithValue("@InvoiceNo", invoice.DocumentNo)
                            .Parameters.AddWithValue("@Description", String.Format("{0} Sale (Invoice No.: {1})", invoiceType, invoice.DocumentNo))
                            .Parameters.AddWithValue("@Amount", CurrentTotal)
                            .Parameters.AddWithValue("@CommissionEarned", commission)
                            .Parameters.AddWithValue("@FinalAmt", _basePrice)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 24 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _sqlConnection.State = ConnectionState.Open Then
                                _sqlConnection.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 24")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If
        End If

        'Save data in Cash Register
        '==========================
        Dim paymentDescription As String = String.Empty
        Dim paymentMode As String = String.Empty
        Dim paymentRef As String = Trim(TransactionIdTextBox.Text)
        ' paidAmount is captured now as the trimmed text and later becomes the ledger credit, so
        ' the ledger and payment rows hold the same figure.
        Dim paidAmount As String = Trim(InvoiceAmountPaidTextBox.Text) 'cash amt recvd
        ' The same remarks text, such as "Sale Invoice (Invoice No. A12)", is stored on both
        ' payment rows.
        Dim paymentRemarks As String = "Sale Invoice (Invoice No. " & invoice.DocumentNo & ")"
        Dim paymentId As Long

        ' PaymentModeComboBox must have a selection: an unset item reaches Case Else and ToString
        ' throws. "Card Payment" is stored as "Card". Any mode not listed is stored under its own
        ' text with the description "Bank Payment".
        Select Case PaymentModeComboBox.SelectedItem
            Case "Cash"
                ' Cash gets no reference suffix even when TransactionIdTextBox has text; the
                ' reference is still stored in PaymentRef.
                paymentDescription = "Cash Payment"
                paymentMode = "Cash"

            Case "Cheque"
                paymentMode = "Cheque"

                paymentDescription = "Cheque Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    ' Example: a cheque with reference 004512 is described as "Cheque Payment
                    ' (Cheque No. : 004512)".
                    paymentDescription = paymentDescription & " (Cheque No. : " & paymentRef & ")"
                End If

            Case "Card Payment"
                paymentMode = "Card"

                paymentDescription = "Card Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    ' Example: reference 4421 gives "Card Payment (Ending with 4421)", stored with
                    ' mode "Card".
                    paymentDescription = paymentDescription & " (Ending with " & paymentRef & ")"
                End If

            Case "Mobile Wallet"
                paymentMode = "Mobile Wallet"

                paymentDescription = "Mobile Wallet Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Txn. ID : " & paymentRef & ")"
                End If

            Case "Demand Draft"
                paymentMode = "Demand Draft"

                paymentDescription = "Demand Draft Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (DD No. : " & paymentRef & ")"
                End If

            Case "Bank Transfer"
                paymentMode = "Bank Transfer"

                paymentDescription = "Bank Transfer Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Txn. ID : " & paymentRef & ")"
                End If

            Case Else
                paymentMode = PaymentModeComboBox.SelectedItem.ToString
                paymentDescription = "Bank Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDescription = paymentDescription & " (Txn. ID : " & paymentRef & ")"
                End If
        End Select

        ' paymentsTable collects the Id and ReceiptNo of the payments deleted on an update. For a
        ' new invoice it stays empty, so any payment below draws a fresh receipt number.
        Dim paymentsTable As DataTable = New DataTable
        query = String.Empty
        If _alternateRedeemRate <> String.Empty Then
            query = String.Empty

            ' Empty ids are replaced by "-1" so the parameters are never empty strings. The
            ' replacement is written back to the fields, so later code on this form sees "-1"
            ' rather than empty.
            If _clientName = String.Empty Then _clientName = "-1"
            If _clientMobile = String.Empty Then _clientMobile = "-1"

            ' The receipt numbers must be read into paymentsTable before the delete below removes
            ' the rows. Only payments whose Id equals _clientName or _clientMobile are touched.
            ' Any other payment rows linked to this invoice stay in place.
            query = "Select Id, ReceiptNo from PaymentRegister where InvoiceTranId = @InvoiceTranId and (Id = @Id1 OR Id = @Id2)"

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                With cmd
                    ' InvoiceTranId is bound as text, matching how the payment inserts below store
                    ' it.
                    .Parameters.AddWithValue("@InvoiceTranId", invoiceTranId.ToString)
                    .Parameters.AddWithValue("@Id1", _clientName)
                    .Parameters.AddWithValue("@Id2", _clientMobile)
                End With

                Using adapter As New SqlCeDataAdapter(cmd)
                    ' Fill leaves the connection open because it was already open, and the command
                    ' carries the transaction, so the read sees this save's earlier changes.
                    adapter.Fill(paymentsTable)
                End Using
            End Using

            ' The delete uses the same filter as the select within the same transaction, so it
            ' removes the rows just captured.
            query = "Delete from PaymentRegister where InvoiceTranId = @InvoiceTranId and (Id = @Id1 OR Id = @Id2)"

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query

                With cmd
                    .Parameters.AddWithValue("@InvoiceTranId", invoiceTranId.ToString)
                    .Parameters.AddWithValue("@Id1", _clientName)
                    .Parameters.AddWithValue("@Id2", _clientMobile)
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 30 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30")
                    Exit Sub
                End Try
            End Using

            query = String.Empty
            query = "Delete from AccountRegister where TranId = @TranId and TranType = @TranType"

            ' Each ledger row for an old payment is keyed by the payment Id and TranType
            ' "Payments". Only rows captured in paymentsTable are removed. If the select found
            ' nothing, this loop does nothing.
            For Each row As DataRow In paymentsTable.Rows
                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        ' Ledger rows store the payment Id as text in TranId, with TranType
                        ' "Payments", as the payment inserts below write them.
                        .Parameters.AddWithValue("@TranId", row.Item("Id").ToString)
                        .Parameters.AddWithValue("@TranType", "Payments")
                    End With

                    Try
                        ' A failure here also restores the payment rows just deleted, along with
                        ' everything else in this save.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 30.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30.1")
                        Exit Sub
                    End Try
                End Using
            Next
        End If

        ' A payment row is written only when Val of the box is above 0, so "0" or an empty box
        ' creates no receipt. On an update the old payment was already deleted, so that payment
        ' disappears.
        If Val(InvoiceAmountPaidTextBox.Text) > 0 Then
            Dim receiptNo As String
            Dim nextReceiptSeq As String
            ' resetReceiptMonthly and receiptResetDate keep False and Now when their settings are
            ' null, and both go to TemplateFormatter with the stored sequence.
            Dim resetReceiptMonthly As Boolean = False
            Dim receiptResetDate As Date = Now

            ' On an update, the receipt numbers of the deleted payment rows are reused before any
            ' new number is drawn. So editing an invoice does not advance ReceiptNoSeq unless it
            ' now has more payments than before. The select has no ORDER BY, so which old receipt
            ' goes to which payment follows the row order SQL Server Compact returns.
            If paymentsTable.Rows.Count > 0 Then
                receiptNo = paymentsTable.Rows(0).Item("ReceiptNo").ToString
                ' Deleting this row and accepting the change moves the next stored receipt to
                ' index 0. Without this step the second payment below would take the same receipt
                ' number as the first. For example, an edit with stored receipts R1 and R2 gives
                ' R1 to this payment and R2 to the second one. If only R1 was stored, the second
                ' payment draws a fresh number from AppSettings instead.
                paymentsTable.Rows(0).Delete()
                paymentsTable.AcceptChanges()
            Else
                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = "Select ReceiptNoSeq, ReceiptNoFormat, ResetReceiptSeqMonthly, ReceiptIDResetDate from AppSettings"

                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read Then
                            If Not reader.Item("ResetReceiptSeqMonthly") Is DBNull.Value Then
                                If CBool(reader.Item("ResetReceiptSeqMonthly")) Then
                                    resetReceiptMonthly = True
                                Else
                                    resetReceiptMonthly = False
                                End If
                            End If

                            If Not reader.Item("ReceiptIDResetDate") Is DBNull.Value Then
                                receiptResetDate = CDate(reader.Item("ReceiptIDResetDate"))
                            End If

                            ' Both the receipt number and the next sequence come from
                            ' TemplateFormatter, using the reset flag and date read just above.
                            If Not reader.Item("ReceiptNoSeq") Is DBNull.Value AndAlso Not reader.Item("ReceiptNoFormat") Is DBNull.Value Then
                                receiptNo = TemplateFormatter.ExpandTemplate(CStr(reader.Item("ReceiptNoSeq")), CStr(reader.Item("ReceiptNoFormat")), resetReceiptMonthly, receiptResetDate)
                                nextReceiptSeq = TemplateFormatter.IncrementCounter(CStr(reader.Item("ReceiptNoSeq")), resetReceiptMonthly, receiptResetDate)
                            Else
                                reader.Close()
                                ' A missing sequence or format rolls back the whole save,
                                ' including the invoice already written, before the message
                                ' appears.
                                transaction.Rollback()
                                _sqlConnection.Close()
                                MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        Else
                            reader.Close()
                            transaction.Rollback()
                            _sqlConnection.Close()
                            MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End Using
                End Using

                'Update AppSettings for receipt IDs
                '==================================
                query = ""
                ' As with invoices, the receipt reset date is written only when monthly reset is
                ' on and the next sequence is "1".
                If resetReceiptMonthly = True And nextReceiptSeq = "1" Then
                    query = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq, ReceiptIDResetDate = @ReceiptIDResetDate"
                Else
                    query = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq"
                End If

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        ' The incremented value from IncrementCounter is stored, so the next draw
                        ' from AppSettings starts from it.
                        .Parameters.AddWithValue("@ReceiptNoSeq", nextReceiptSeq)
                        .Parameters.AddWithValue("@ReceiptIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 30 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30")
                        Exit Sub
                    End Try
                End Using
            End If

            query = String.Empty
            query += "INSERT INTO PaymentRegister (TranDate, FullName, MobileNo, AccountType, AccountId, ReceiptNo,"
            query += " PaymentMode, PaymentRef, Description, Amount, InvoiceTranId, Remarks, CreatedBy, CreatedOn) "
            query += "VALUES (@TranDate, @FullName, @MobileNo, @AccountType, @AccountId, @ReceiptNo,"
            query += " @PaymentMode, @PaymentRef, @Description, @Amount, @InvoiceTranId, @Remarks, @CreatedBy, @CreatedOn)"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _sqlConnection
                    .CommandType = CommandType.Text
                    .CommandText = query

                    ' The payment date comes from PayDatePicker and may differ from the invoice
                    ' date on DatePicker.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = PayDatePicker.Value.Date
                    .Parameters.AddWithValue("@FullName", invoice.CustomerName)
                    .Parameters.AddWithValue("@MobileNo", invoice.MobileNo)

                    ' Guest payments are stored with AccountType "SALE" and no account id, and
                    ' they get no ledger entry.
                    If invoice.ClientId = String.Empty Then
                        .Parameters.AddWithValue("@AccountType", "SALE")
                        .Parameters.AddWithValue("@AccountId", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", invoice.ClientId)
                    End If

                    ' receiptNo is either a number reused from the deleted rows or the one just
                    ' expanded from the template.
                    .Parameters.AddWithValue("@ReceiptNo", receiptNo)
                    ' paymentMode is the short mode name from the Select Case above, such as
                    ' "Card" for "Card Payment".
                    .Parameters.AddWithValue("@PaymentMode", paymentMode)
                    .Parameters.AddWithValue("@PaymentRef", paymentRef)
                    .Parameters.AddWithValue("@Description", paymentDescription)
                    ' Amount and CrAmt store the trimmed box text. Val above only decides whether
                    ' the row is written at all.
                    .Parameters.AddWithValue("@Amount", Trim(InvoiceAmountPaidTextBox.Text))
                    ' InvoiceTranId links the payment to the invoice; the update path filters on
                    ' it, together with the payment Id, when it deletes old payments.
                    .Parameters.AddWithValue("@InvoiceTranId", invoiceTranId.ToString)
                    .Parameters.AddWithValue("@Remarks", paymentRemarks)

                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "Select @@IDENTITY"
                    ' paymentId has to be read before the ledger insert, which stores it as
                    ' TranId. Only then can a later update find and delete that ledger row.
                    paymentId = Convert.ToInt32(cmd.ExecuteScalar)
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 31 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 31")
                    Exit Sub
                End Try
            End Using

            'Enter Payment Entry in Account Register
            '=======================================
            If invoice.ClientId <> String.Empty Then
                query = String.Empty
                query += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                query += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", invoice.ClientId)
                        ' The ledger credit is dated like its payment row, from PayDatePicker.
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = PayDatePicker.Value.Date
                        .Parameters.AddWithValue("@Description", paymentDescription)
                        ' CrAmt is paidAmount, the same trimmed text as the payment Amount, so
                        ' both rows carry one figure.
                        .Parameters.AddWithValue("@CrAmt", paidAmount)
                        ' TranType "Payments" with TranId paymentId is the key the update path
                        ' uses to delete this ledger row.
                        .Parameters.AddWithValue("@TranType", "Payments")
                        .Parameters.AddWithValue("@TranId", paymentId.ToString)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 32 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 32")
                        Exit Sub
                    End Try
                End Using
            End If
        End If

        ' The second payment follows the same rules as the first. It is dated from
        ' SecondPayDatePicker and reuses paymentId for its ledger entry.
        Dim secondPaymentDescription As String = String.Empty
        Dim secondPaymentMode As String = String.Empty
        Dim secondPaymentRef As String = Trim(SecondTranIdBox.Text)
        Dim secondPaidAmount As String = Trim(SecondAmountPaidBox.Text)
        Dim secondPaymentRemarks As String = "Sale Invoice (Invoice No. " & invoice.DocumentNo & ")"

        Select Case SecondPaymentModeBox.SelectedItem
            Case "Cash"
                secondPaymentDescription = "Cash Payment"
                secondPaymentMode = "Cash"

            Case "Cheque"
                secondPaymentMode = "Cheque"

                secondPaymentDescription = "Cheque Payment"
                If Trim(SecondTranIdBox.Text) <> "" Then
                    secondPaymentDescription = secondPaymentDescription & " (Cheque No. : " & secondPaymentRef & ")"
                End If

            Case "Card Payment"
                secondPaymentMode = "Card"

                secondPaymentDescription = "Card Payment"
                If Trim(SecondTranIdBox.Text) <> "" Then
                    secondPaymentDescription = secondPaymentDescription & " (Ending with " & secondPaymentRef & ")"
                End If

            Case "Mobile Wallet"
                secondPaymentMode = "Mobile Wallet"

                secondPaymentDescription = "Mobile Wallet Payment"
                If Trim(SecondTranIdBox.Text) <> "" Then
                    secondPaymentDescription = secondPaymentDescription & " (Txn. ID : " & secondPaymentRef & ")"
                End If

            Case "Demand Draft"
                secondPaymentMode = "Demand Draft"

                secondPaymentDescription = "Demand Draft Payment"
                If Trim(SecondTranIdBox.Text) <> "" Then
                    secondPaymentDescription = secondPaymentDescription & " (DD No. : " & secondPaymentRef & ")"
                End If

            Case "Bank Transfer"
                secondPaymentMode = "Bank Transfer"

                secondPaymentDescription = "Bank Transfer Payment"
                If Trim(SecondTranIdBox.Text) <> "" Then
                    secondPaymentDescription = secondPaymentDescription & " (Txn. ID : " & secondPaymentRef & ")"
                End If

            Case Else
                secondPaymentMode = SecondPaymentModeBox.SelectedItem.ToString
                secondPaymentDescription = "Bank Payment"
                If Trim(SecondTranIdBox.Text) <> "" Then
                    secondPaymentDescription = secondPaymentDescription & " (Txn. ID : " & secondPaymentRef & ")"
                End If
        End Select

        ' The second payment takes the next stored receipt, which is only left after the first
        ' payment removed its own from paymentsTable.
        If Val(SecondAmountPaidBox.Text) > 0 Then
            Dim secondReceiptNo As String
            Dim secondReceiptSeq As String
            Dim resetSecondReceipt As Boolean = False
            Dim secondReceiptResetDate As Date = Now

            If paymentsTable.Rows.Count > 0 Then
                secondReceiptNo = paymentsTable.Rows(0).Item("ReceiptNo").ToString
                paymentsTable.Rows(0).Delete()
                paymentsTable.AcceptChanges()
            Else
                ' AppSettings is read afresh inside the same transaction, so a sequence already
                ' advanced by the first payment is seen and the second receipt gets the following
                ' number.
                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = "Select ReceiptNoSeq, ReceiptNoFormat, ResetReceiptSeqMonthly, ReceiptIDResetDate from AppSettings"

                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read Then
                            If Not reader.Item("ResetReceiptSeqMonthly") Is DBNull.Value Then
                                If CBool(reader.Item("ResetReceiptSeqMonthly")) Then
                                    resetSecondReceipt = True
                                Else
                                    resetSecondReceipt = False
                                End If
                            End If

                            If Not reader.Item("ReceiptIDResetDate") Is DBNull.Value Then
                                secondReceiptResetDate = CDate(reader.Item("ReceiptIDResetDate"))
                            End If

                            If Not reader.Item("ReceiptNoSeq") Is DBNull.Value AndAlso Not reader.Item("ReceiptNoFormat") Is DBNull.Value Then
                                secondReceiptNo = TemplateFormatter.ExpandTemplate(CStr(reader.Item("ReceiptNoSeq")), CStr(reader.Item("ReceiptNoFormat")), resetSecondReceipt, secondReceiptResetDate)
                                secondReceiptSeq = TemplateFormatter.IncrementCounter(CStr(reader.Item("ReceiptNoSeq")), resetSecondReceipt, secondReceiptResetDate)
                            Else
                                reader.Close()
                                transaction.Rollback()
                                _sqlConnection.Close()
                                MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        Else
                            reader.Close()
                            transaction.Rollback()
                            _sqlConnection.Close()
                            MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End Using
                End Using

                'Update AppSettings for receipt IDs
                '==================================
                query = ""
                If resetSecondReceipt = True And secondReceiptSeq = "1" Then
                    query = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq, ReceiptIDResetDate = @ReceiptIDResetDate"
                Else
                    query = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq"
                End If

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        .Parameters.AddWithValue("@ReceiptNoSeq", secondReceiptSeq)
                        .Parameters.AddWithValue("@ReceiptIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 30 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30")
                        Exit Sub
                    End Try
                End Using
            End If

            query = String.Empty
            query += "INSERT INTO PaymentRegister (TranDate, FullName, MobileNo, AccountType, AccountId, ReceiptNo,"
            query += " PaymentMode, PaymentRef, Description, Amount, InvoiceTranId, Remarks, CreatedBy, CreatedOn) "
            query += "VALUES (@TranDate, @FullName, @MobileNo, @AccountType, @AccountId, @ReceiptNo,"
            query += " @PaymentMode, @PaymentRef, @Description, @Amount, @InvoiceTranId, @Remarks, @CreatedBy, @CreatedOn)"

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _sqlConnection
                    .CommandType = CommandType.Text
                    .CommandText = query

                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = SecondPayDatePicker.Value.Date
                    .Parameters.AddWithValue("@FullName", invoice.CustomerName)
                    .Parameters.AddWithValue("@MobileNo", invoice.MobileNo)

                    If invoice.ClientId = String.Empty Then
                        .Parameters.AddWithValue("@AccountType", "SALE")
                        .Parameters.AddWithValue("@AccountId", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", invoice.ClientId)
                    End If

                    .Parameters.AddWithValue("@ReceiptNo", secondReceiptNo)
                    .Parameters.AddWithValue("@PaymentMode", secondPaymentMode)
                    .Parameters.AddWithValue("@PaymentRef", secondPaymentRef)
                    .Parameters.AddWithValue("@Description", secondPaymentDescription)
                    ' Amount is the trimmed second box text, the same value secondPaidAmount
                    ' carries into the ledger credit.
                    .Parameters.AddWithValue("@Amount", Trim(SecondAmountPaidBox.Text))
                    .Parameters.AddWithValue("@InvoiceTranId", invoiceTranId.ToString)
                    .Parameters.AddWithValue("@Remarks", secondPaymentRemarks)

                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "Select @@IDENTITY"
                    paymentId = Convert.ToInt32(cmd.ExecuteScalar)
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 31 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 31")
                    Exit Sub
                End Try
            End Using

            If invoice.ClientId <> String.Empty Then
                query = String.Empty
                query += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                query += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", invoice.ClientId)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = SecondPayDatePicker.Value.Date
                        .Parameters.AddWithValue("@Description", secondPaymentDescription)
                        .Parameters.AddWithValue("@CrAmt", secondPaidAmount)
                        .Parameters.AddWithValue("@TranType", "Payments")
                        .Parameters.AddWithValue("@TranId", paymentId.ToString)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 32 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 32")
                        Exit Sub
                    End Try
                End Using
            End If
        End If

        Dim status As String = "UNPAID"
        ' The invoice is PAID when the two payments plus the redeemed value cover the total.
        ' Example: 600 + 300 + 100 = 1000 against a total of 1000 gives PAID, while a total of
        ' 1000.01 stays UNPAID.
        If CDec(Val(InvoiceAmountPaidTextBox.Text) + Val(Trim(SecondAmountPaidBox.Text)) + Val(_currencySymbol2)) >= _basePrice Then
            status = "PAID"
        End If

        query = String.Empty
        ' Status is written by a separate update after the payments, keyed by invoiceTranId, so it
        ' applies to new and updated invoices alike and replaces any stored status.
        query += "Update SaleInvoices set Status = @Status where Id = @Id"

        Using cmd As New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _sqlConnection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = query

            With cmd
                .Parameters.AddWithValue("@Status", status)
                .Parameters.AddWithValue("@Id", invoiceTranId)
            End With

            Try
                ' A failed status update undoes the whole save, including both payments and their
                ' receipts.
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 33 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _sqlConnection.State = ConnectionState.Open Then
                    _sqlConnection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 33")
                Exit Sub
            End Try
        End Using

        'Update Document Status if this invoice is being generated against a Quotation / SO / Proforma invoice
        '====================================================================================================
        If _alternateRedeemRate = String.Empty AndAlso (DocLinkType <> String.Empty And DocLinkId <> String.Empty) Then
            query = String.Empty

            ' Link types other than "QUOT", "PINV" and "SO" leave query empty, so nothing is
            ' closed.
            Select Case DocLinkType
                Case "QUOT"
                    query = "Update QuotationRegister set isClosed = @isClosed where Id = @Id"

                Case "PINV"
                    query = "Update PerformaInvoiceRegister set isClosed = @isClosed where Id = @Id"

                Case "SO"
                    query = "Update SaleOrderRegister set isClosed = @isClosed where Id = @Id"
            End Select

            If query <> String.Empty Then
                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    With cmd
                        .Parameters.AddWithValue("@Id", DocLinkId)
                        ' isClosed is set inside the same transaction, so a failed save leaves the
                        ' source document open.
                        .Parameters.AddWithValue("@isClosed", True)
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 34 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 34")
                        Exit Sub
                    End Try
                End Using
            End If
        End If

        query = String.Empty
        If _alternateRedeemRate = String.Empty Then
            ' When _isConfirmDeleteRequired is on, the delivery terms are stored untrimmed in
            ' AppSettings for the next new invoice.
            If My.Forms.DashboardForm.AutoFillDeliveryTerms Then
                ' This runs only for new invoices with DashboardForm.AutoFillDeliveryTerms set.
                ' The update has no WHERE clause, so every AppSettings row receives the text.
                query = String.Empty
                query += "UPDATE AppSettings SET AutoSavedDelTerms = @AutoSavedDelTerms"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _sqlConnection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query
                    cmd.Parameters.AddWithValue("@AutoSavedDelTerms", DeliveryTermsTextBox.Text)

                    Try
                        ' A failure here still undoes the entire invoice, even though only a
                        ' default text was being saved.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 35 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 35")
                        Exit Sub
                    End Try
                End Using
            End If
        End If

        ' Nothing is permanent before this commit. Alerts, logging and form changes come after it,
        ' so a failed text alert cannot undo the saved invoice.
        transaction.Commit(CommitMode.Immediate)

        ' The commit above used CommitMode.Immediate, which flushes to disk before returning, and
        ' the connection is closed before any alert thread or dialog starts.
        If _sqlConnection.State = ConnectionState.Open Then
            _sqlConnection.Close()
        End If

        ' _paymentRef keeps the row Id of the invoice just saved, for both new and updated
        ' invoices.
        _paymentRef = CStr(invoiceTranId) ' Last Saved ID

        ' The note totals are cleared only after a successful commit; a failed save keeps them.
        _creditNotesTotal = 0
        _debitNotesTotal = 0

        If _alternateRedeemRate = String.Empty Then
            ' _invoiceNumber and _isEditMode change only here, after the commit, so no failed save
            ' alters them.
            _invoiceNumber = invoice.DocumentNo
            _isEditMode = True

            ' Text alerts go only to new invoices with a mobile number that Val reads as
            ' 6000000000 or more. These threads are foreground threads by default, so the process
            ' keeps running until they finish.
            If Trim(MobileTextBox.Text) <> "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                ' With the one Defaults.VendorCode value tested here, alerts go out whenever SMS
                ' is on. Any other vendor code also needs DashboardForm.IsLicensed and the
                ' per-event auto-send setting checked below.
                If Defaults.VendorCode = "HITECH" And My.Forms.DashboardForm.SmsEnabled = True Then
                    Dim notifyState As New DocumentSmsJob("Invoice Generated")
                    With notifyState
                        .Customer = invoice
                        ' The alert amount is _basePrice formatted by AppUtilities.FormatAmount
                        ' between "Rs " and "/-".
                        .AmountText = "Rs " & AppUtilities.FormatAmount(_basePrice) & "/-"
                    End With

                    If ClientRadioButton.Checked = True Then
                        ' Client and guest sales call different send methods on the same job; each
                        ' runs on a thread that is started and not waited for.
                        Dim thd As ThreadStart = New ThreadStart(AddressOf notifyState.SendWithClient)
                        Dim th As Thread = New Thread(thd)
                        th.Start()
                    Else
                        ' Guest sales named "Cash" or "CASH" are addressed as "Sir/Madam" in the
                        ' message.
                        If notifyState.Customer.CustomerName = "Cash" OrElse notifyState.Customer.CustomerName = "CASH" Then notifyState.Customer.CustomerName = "Sir/Madam"
                        Dim thd1 As ThreadStart = New ThreadStart(AddressOf notifyState.SendWithoutClient)
                        Dim th1 As Thread = New Thread(thd1)
                        th1.Start()
                    End If

                    'ONLY FOR CUSTOMER SALE
                    '======================
                    If My.Forms.DashboardForm.RewardPointsEnabled AndAlso ClientRadioButton.Checked AndAlso notifyState.Customer.ClientId <> String.Empty Then
                        'Send SMS for Points Earned
                        '==========================
                        If notifyState.Customer.PointsEarned > 0 Then
                            ' The points alert is sent only when points were earned;
                            ' GetAvailablePoints runs here on the calling thread, so the balance
                            ' is read after the commit and before the new thread starts.
                            Dim rewardState As New RewardPointsSmsJob()
                            With rewardState
                                .Customer = notifyState.Customer
                                .PointBalance = GetAvailablePoints(.Customer.ClientId)
                            End With

                            Dim thd As ThreadStart = New ThreadStart(AddressOf rewardState.SendPointsEarned)
                            Dim th As Thread = New Thread(thd)
                            th.Start()
                        End If
                    End If
                ElseIf My.Forms.DashboardForm.SmsEnabled = True AndAlso DashboardForm.IsLicensed = True Then
                    ' BillingData.IsSmsAutoSend gates only the invoice alert here; the points
                    ' alert below is sent without that check.
                    If BillingData.IsSmsAutoSend("Invoice Generated") = True Then
                        Dim alertState As New DocumentSmsJob("Invoice Generated")
                        With alertState
                            .Customer = invoice
                            .AmountText = "Rs " & AppUtilities.FormatAmount(_basePrice) & "/-"
                        End With

                        If ClientRadioButton.Checked = True Then
                            Dim thd As ThreadStart = New ThreadStart(AddressOf alertState.SendWithClient)
                            Dim th As Thread = New Thread(thd)
                            th.Start()
                        Else
                            If alertState.Customer.CustomerName = "Cash" OrElse alertState.Customer.CustomerName = "CASH" Then alertState.Customer.CustomerName = "Sir/Madam"
                            Dim thd1 As ThreadStart = New ThreadStart(AddressOf alertState.SendWithoutClient)
                            Dim th1 As Thread = New Thread(thd1)
                            th1.Start()
                        End If
                    End If

                    'ONLY FOR CUSTOMER SALE
                    '======================
                    If My.Forms.DashboardForm.RewardPointsEnabled AndAlso ClientRadioButton.Checked AndAlso invoice.ClientId <> String.Empty Then
                        'Send SMS for Points Earned
                        '==========================
                        If invoice.PointsEarned > 0 Then

                            Dim rewardAlert As New RewardPointsSmsJob()
                            With rewardAlert
                                .Customer = invoice
                                .PointBalance = GetAvailablePoints(.Customer.ClientId)
                            End With

                            Dim thd As ThreadStart = New ThreadStart(AddressOf rewardAlert.SendPointsEarned)
                            Dim th As Thread = New Thread(thd)
                            th.Start()
                        End If
                    End If
                End If
            End If

            ' The log entry is written once the alert threads are started, not after they finish.
            DatabaseLogging.LogEvent(String.Format("Invoice No.'{0}' saved successfully", invoice.DocumentNo), "User", "Invoice Save")
        Else
            _invoiceNumber = invoice.DocumentNo
            ' On an update _invoiceNumber still takes the stored number and _isFiltered is set,
            ' while _isEditMode is left as it was.
            _isFiltered = True

            DatabaseLogging.LogEvent(String.Format("Invoice No.'{0}' updated successfully", invoice.DocumentNo), "User", "Invoice Save")
        End If

        ' The dashboard summary is refreshed after every successful save, new or updated.
        My.Forms.DashboardForm.RefreshInvoiceSummary()

        ' Me.Owner is dereferenced here without a check, so the form must have an owner when a
        ' save reaches this point.
        If Me.Owner.Name = "frmclientdashboard" Then
            ' RefreshBalance receives ClientId, which is empty for guest sales.
            My.Forms.CustomerAccountForm.RefreshBalance(invoice.ClientId)
        End If

        ' "Save" never prints. With _isAutoBackupEnabled on, a new invoice resets the form for the
        ' next entry and an update closes it. With it off, the form always closes.
        If saveMode = "Save" Then
            If My.Forms.DashboardForm.ShowPrintPreview = True Then
                If _alternateRedeemRate <> String.Empty Then
                    _isDiscountApplied = True
                    ' Every Close after a save sets _isDiscountApplied to True first; the
                    ' ResetInvoice paths leave it unchanged.
                    Me.Close()
                Else
                    AutoLabel.Visible = False
                    ' AutoLabel is hidden before ResetInvoice runs, on both the save path and the
                    ' print path.
                    ResetInvoice()
                End If
            Else
                _isDiscountApplied = True
                Me.Close()
            End If
        Else
            ' Direct printing happens when _isAutoBackupEnabled is on or the template name
            ' contains "mm". Otherwise a preview opens under the form that matches the owner's
            ' name.
            If My.Forms.DashboardForm.ShowPrintPreview = True OrElse Defaults.InvoiceTemplate.Contains("mm") = True Then
                ' The wait cursor covers PrintInvoice, which runs on this thread. Client sales
                ' pass "CLIENT" and guests "COUNTER", both with invoice.ClientId.
                Me.Cursor = Cursors.WaitCursor

                If ClientRadioButton.Checked = True Then
                    PrintInvoice(Defaults.InvoiceTemplate, invoiceType, "CLIENT", invoice.ClientId)
                Else
                    PrintInvoice(Defaults.InvoiceTemplate, invoiceType, "COUNTER", invoice.ClientId)
                End If

                Me.Cursor = Cursors.Default

                If _alternateRedeemRate <> String.Empty Then
                    _isDiscountApplied = True
                    Me.Close()
                Else
                    AutoLabel.Visible = False
                    ResetInvoice()
                End If

            Else
                'Show print window
                '=================

                If invoiceType = "Bill of Supply" Then
                    ' Only "Bill of Supply" maps to "BILL OF SUPPLY"; GST and Non GST invoices are
                    ' both previewed as "INVOICE".
                    My.Forms.DashboardForm.DocumentType = "BILL OF SUPPLY"
                Else
                    My.Forms.DashboardForm.DocumentType = "INVOICE"
                End If

                ' The preview is given the row Id, not the invoice number.
                My.Forms.DashboardForm.DocumentNumber = invoiceTranId.ToString

                Me.Cursor = Cursors.WaitCursor
                ' Owners other than the three listed names get no preview, and the form still
                ' closes.
                If Me.Owner IsNot Nothing AndAlso My.Forms.PrintPreviewForm2.Visible = False Then
                    Select Case Me.Owner.Name
                        Case "frmsearchinvoices"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.InvoiceListForm)
                        Case "frmdashboard"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.DashboardForm)
                        Case "frmclientdashboard"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.CustomerAccountForm)
                    End Select
                End If

                Me.Cursor = Cursors.Default
                _isDiscountApplied = True
                Me.Close()
            End If
        End If
    End Sub
End Class
