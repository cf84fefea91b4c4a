Imports System.Data.SqlServerCe
Imports System.Threading

Partial Public Class InvoiceForm
    Inherits Form

    ''' <summary>
    ''' Saves the invoice on the form, either new or edited, and then follows saveMode. "Save" and
    ''' "Save New" are matched by name, and any other value takes the print path at the end. An
    ''' empty _documentNumber means a new invoice; otherwise it holds the SaleInvoices Id being
    ''' edited. An edit deletes and rewrites the invoice's child rows (lines, subtotals, stock
    ''' moves, shipping, extras, points, payments, TCS) instead of patching them. All writes share
    ''' one SqlCeTransaction on _connection. Each failing step rolls back, closes the connection,
    ''' shows a generic message and returns, so nothing is half-written.
    ''' </summary>
    Private Sub SaveInvoice(ByVal saveMode As String)
        ' details is filled step by step: DocumentNo once the invoice number is settled,
        ' CustomerName and ClientId in the bill-to branch, MobileNo from the mobile box and
        ' PointsEarned in the reward step. After commit the same object is assigned to the
        ' notifier jobs, so any field still empty at that point reaches them empty.
        Dim details As New DocumentCustomer()
        ' warrantyExpiry is declared outside the line loop and set only for a line whose product
        ' has a warranty. Because warranty is cleared at the start of every line, and the insert
        ' reads warrantyExpiry only when warranty is non-empty, a date computed for an earlier
        ' line is never written on a later line that has no warranty.
        Dim warrantyExpiry As DateTime

        ' The whole save is skipped while InvoiceParticularEditBuilder is visible, so a save can't
        ' start while an item line is open for editing.
        If Not My.Forms.InvoiceParticularsEditForm.Visible Then
            If _documentNumber = String.Empty Then
                ' The lite limit applies only to new invoices, and only when both
                ' AccessControl.IsAdminMode and AccessControl.IsManager() return True. Edits pass
                ' without this check.
                If AccessControl.IsAdminMode Then
                    If AccessControl.IsManager() Then
                        MessageBox.Show("Oops!! It seems that you have exceeded invoice limit." & Environment.NewLine & Environment.NewLine &
                                 "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Every exit up to the point where _connection is opened leaves the
                        ' database untouched. Before then the only lasting effects are field
                        ' colours, focus changes and, for customer sales, the client details
                        ' update made further down.
                        Exit Sub
                    End If
                End If
            End If

            ' New invoices need the "Add" right on "invoice", and edits need "Update". Each path
            ' asks its own confirmation only when ConfirmActions is set.
            If _documentNumber = String.Empty Then
                ' The rights check runs before the confirmation prompt, so a user without the
                ' "Add" right is refused without being asked to confirm.
                ' UserRights.AccessDeniedMessage supplies the text shown.
                If Not UserRights.IsAllowed("invoice", "Add") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' With ConfirmActions off, the save goes on with no prompt at all. A "No" answer
                ' returns before any field is coloured or checked.
                If My.Forms.DashboardForm.ConfirmActions Then
                    If MessageBox.Show("Are you sure to save new invoice?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                ' For new invoices, ValidateStockAvailability returning True stops the save. This
                ' check runs only while DashboardForm.NegativeStockSaleAllowed is False.
                If Not My.Forms.DashboardForm.NegativeStockSaleAllowed Then
                    If ValidateStockAvailability() Then
                        Exit Sub
                    End If
                End If
            Else
                ' The edit path never calls ValidateStockAvailability, whatever
                ' NegativeStockSaleAllowed holds, so stock is checked only when an invoice is
                ' first saved.
                If Not UserRights.IsAllowed("invoice", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If My.Forms.DashboardForm.ConfirmActions Then
                    If MessageBox.Show("Are you sure to update invoice?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If

            ' requiredMissing gathers every missing field in one pass, so each empty field is
            ' marked LightSalmon together. Only the first one found takes the focus.
            Dim requiredMissing As Boolean = False

            ' The state box is the first field tested, so it takes the focus directly without
            ' looking at requiredMissing, which is still False here. Every later field takes the
            ' focus only while requiredMissing is still False.
            If Trim(StateComboBox.Text) = "" Then
                requiredMissing = True
                StateComboBox.Focus()
                StateComboBox.BackColor = Color.LightSalmon
            Else
                ' Each field's Else branch puts back SystemColors.Window, so a field filled in
                ' since the previous attempt loses its LightSalmon mark on this pass.
                StateComboBox.BackColor = SystemColors.Window
            End If

            ' Which party field is required depends on BillToComboBox. "Cash A/c" needs ClientBox,
            ' and "Customer A/c" needs ClientCombo and a mobile number.
            If BillToComboBox.SelectedItem = "Cash A/c" And Trim(ClientBox.Text) = "" Then
                ' A bill-to value other than "Cash A/c" or "Customer A/c" makes none of ClientBox,
                ' ClientCombo or MobileTextBox required, and each of them is set back to the
                ' window colour.
                ClientBox.BackColor = Color.LightSalmon
                If requiredMissing = False Then
                    ClientBox.Focus()
                    requiredMissing = True
                End If
            Else
                ClientBox.BackColor = SystemColors.Window
            End If

            ' ClientCombo is required only for a customer sale; its text later feeds FindClientId
            ' together with the mobile number.
            If BillToComboBox.SelectedItem = "Customer A/c" And Trim(ClientCombo.Text) = "" Then
                ClientCombo.BackColor = Color.LightSalmon
                If requiredMissing = False Then
                    ClientCombo.Focus()
                    requiredMissing = True
                End If
            Else
                ClientCombo.BackColor = SystemColors.Window
            End If

            ' For a cash sale the mobile number is optional at this stage. If one is typed with a
            ' value of 6000000000 or more, its format is still checked further down.
            If BillToComboBox.SelectedItem = "Customer A/c" And Trim(MobileTextBox.Text) = "" Then
                MobileTextBox.BackColor = Color.LightSalmon
                If requiredMissing = False Then
                    MobileTextBox.Focus()
                    requiredMissing = True
                End If
            Else
                MobileTextBox.BackColor = SystemColors.Window
            End If

            ' A shipping tax rate is required only when a shipping amount is entered and
            ' CurrentVoucherId is "GST".
            If Trim(ShippingAmountBox.Text) <> "" And Trim(ShippingTaxBox.Text) = "" And CurrentVoucherId = "GST" Then
                ' On a voucher other than "GST" a blank rate passes even with a shipping amount
                ' entered. shippingTaxRate then stays empty and the header stores NULL for
                ' ShippingTaxRate.
                ShippingTaxBox.BackColor = Color.LightSalmon
                If requiredMissing = False Then
                    ShippingTaxBox.Focus()
                    requiredMissing = True
                End If
            Else
                ShippingTaxBox.BackColor = SystemColors.Window
            End If

            ' Index 0 of ReferenceCombo means no reference. Any later index makes ReferenceBox
            ' required; its text is stored upper-cased as DocReferenceNo, with the combo text as
            ' DocReference.
            If ReferenceCombo.SelectedIndex > 0 And Trim(ReferenceBox.Text) = "" Then
                ReferenceBox.BackColor = Color.LightSalmon
                If requiredMissing = False Then
                    ReferenceBox.Focus()
                    requiredMissing = True
                End If
            Else
                ReferenceBox.BackColor = SystemColors.Window
            End If

            ' A missing cash amount shows the error icon without moving the focus, unlike the
            ' other required fields.
            If BillToComboBox.SelectedItem = "Cash A/c" And Trim(AmountPaidBox.Text) = "" Then
                ' If this is the only missing field, requiredMissing still stops the save, but the
                ' focus stays wherever it was and the error icon is the only marker.
                requiredMissing = True
                AmountPaidErrorIcon.Visible = True
            Else
                AmountPaidErrorIcon.Visible = False
            End If

            ' With ConfirmActions off, the save stops silently and the coloured fields are the
            ' only feedback.
            If requiredMissing = True Then
                If My.Forms.DashboardForm.ConfirmActions Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            Else
                ' Lines and total are checked only after all required fields are filled in. A
                ' total of zero or less is refused.
                If ItemsGridView.RowCount <= 0 Then
                    ' The count is read from ItemsGridView, while the lines written to
                    ' SaleInvoiceParticulars and ItemRegister further down are read from
                    ' _itemsTable.
                    CodeTextBox.Focus()
                    MessageBox.Show("Please add atleast one item in invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' A total of 0 or -50 is refused here, before any database work. The credit
                ' checks, earned points, commission and the PAID status below are all computed
                ' from this same GrandTotal.
                If GrandTotal <= 0 Then
                    CodeTextBox.Focus()
                    MessageBox.Show("Total amount cannot be zero or less than zero!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' The format check runs only when the numeric value of the mobile text is at least
                ' 6000000000. Smaller numbers and text that Val reads as 0 are saved unchecked.
                If Trim(MobileTextBox.Text) <> "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                    ' Val reads the leading number, so 9876543210 goes to IsValidMobileNumber
                    ' while 98765 or 12345 is saved as typed. The same 6000000000 threshold
                    ' decides after commit whether notifier jobs start.
                    If Not AppUtilities.IsValidMobileNumber(Trim(MobileTextBox.Text)) Then
                        MobileTextBox.BackColor = Color.LightSalmon
                        MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' An invalid number stops the save for both bill-to types. Only a cash
                        ' sale also moves the focus back to the mobile box.
                        If Not BillToComboBox.SelectedItem = "Cash A/c" Then
                            Exit Sub
                        End If
                        MobileTextBox.Focus()
                        Exit Sub
                    Else
                        MobileTextBox.BackColor = SystemColors.Window
                    End If
                Else
                    MobileTextBox.BackColor = SystemColors.Window
                End If

                If Trim(StateComboBox.Text) <> "" Then
                    ' FindStringExact matches list entries case-insensitively, so the typed state
                    ' must equal one of the listed states apart from letter case.
                    If StateComboBox.FindStringExact(StateComboBox.Text) < 0 Then
                        ' FindStringExact returns -1 when no list entry matches, and any other
                        ' index is accepted. A blank state is refused by the Else branch with the
                        ' same message.
                        StateComboBox.BackColor = Color.LightSalmon
                        MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        StateComboBox.Focus()
                        Exit Sub
                    Else
                        StateComboBox.BackColor = SystemColors.Window
                    End If
                Else
                    StateComboBox.BackColor = Color.LightSalmon
                    MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    StateComboBox.Focus()
                    Exit Sub
                End If

                ' A blank GSTIN is accepted. A GSTIN that fails IsValidGstin only asks the user,
                ' and a "Yes" keeps the entered value.
                If Not (Trim(ClientGstinTextBox.Text) = "" OrElse AppUtilities.IsValidGstin(Trim(ClientGstinTextBox.Text))) Then
                    ' OrElse stops after the blank test, so IsValidGstin only sees non-blank text.
                    ' The check uses the trimmed text as typed, while clientGstin below is stored
                    ' upper-cased.
                    If MessageBox.Show("Customer GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                If GrandTotal < 0 Then
                    MessageBox.Show("Total amount cannot be less than zero!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' For a cash sale the first paid amount may equal the total or be lower, but never
                ' higher.
                If BillToComboBox.SelectedItem = "Cash A/c" Then
                    ' Only AmountPaidBox takes part here; AmountPaidBox2 is not compared. With a
                    ' total of 1000, a first payment of 1000 or 400 passes and 1200 is refused.
                    ' The trimmed text goes straight into CDec.
                    If CDec(Trim(AmountPaidBox.Text)) > GrandTotal Then
                        AmountPaidErrorIcon.Visible = True
                        AmountPaidBox.Focus()
                        MessageBox.Show("Enter Valid Amount!! Must be equal to or less than invoice amount.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        AmountPaidErrorIcon.Visible = False
                    End If
                End If

                ' stockTrackerId ties this invoice's line rows to its ItemRegister stock moves. A
                ' new invoice takes the next value from Trackers, an edit reads its stored value
                ' back right after the header update, and both the lines and the stock moves use
                ' that value.
                Dim stockTrackerId As String = String.Empty
                ' invoiceType is compared with "GST", "Bill of Supply" and "Non GST" throughout
                ' the method. Any other text follows the non-GST branches.
                Dim invoiceType As String = TypeComboBox.SelectedItem.ToString
                ' invoiceSequence is filled only for a new invoice whose number was not retyped.
                ' It then becomes the stored counter for the chosen invoice type.
                Dim invoiceSequence As String = String.Empty

                ' All three identity fields start empty. Only the customer branch below fills
                ' ClientId, and DocumentNo is set once the invoice number is settled.
                details.DocumentNo = String.Empty
                details.CustomerName = String.Empty
                details.ClientId = String.Empty
                ' details.MobileNo carries the mobile number and details.CustomerName the
                ' client name. The SaleInvoices and PaymentRegister parameters below map them that
                ' way, as MobileNo and ClientName/FullName.
                details.MobileNo = Trim(MobileTextBox.Text)
                ' address is stored on the invoice header and, for customer sales, also passed to
                ' ClientRegisterStore.UpdateClientDetails.
                Dim address As String = Trim(AddressTextBox.Text)
                Dim state As String = Trim(StateComboBox.Text)
                ' clientGstin is stored upper-cased, so lower-case input is saved in capitals. A
                ' Non GST invoice stores NULL instead of this value.
                Dim clientGstin As String = Trim(ClientGstinTextBox.Text).ToUpper
                ' soldBy holds the staff id from SoldByComboBox.SelectedValue. An empty value
                ' stores NULL for SoldBy and skips staff commission, or removes it on an edit.
                Dim soldBy As String = String.Empty
                Dim remarks As String = Trim(RemarksBox.Text)
                ' accountType and accountId stay empty for a cash sale. The header then stores
                ' NULL for both, and the points and redemption steps, which test accountId, are
                ' skipped.
                Dim accountType As String = String.Empty
                Dim accountId As String = String.Empty
                Dim deliveryTerms As String = Trim(DeliveryTermsBox.Text)
                Dim docReference As String = String.Empty
                Dim docReferenceNo As String = String.Empty
                Dim shippingTaxRate As String = String.Empty
                ' poOrder is trimmed once here and decides both POOrder and which picker supplies
                ' PODate.
                Dim poOrder As String = Trim(PoOrderTextBox.Text)

                ' isIgstInvoice is the opposite of _isSameState. It is stored on every line row as
                ' IsIGSTInvoice.
                Dim isIgstInvoice As Boolean = False
                If _isSameState Then
                    isIgstInvoice = False
                Else
                    isIgstInvoice = True
                End If

                If ReferenceCombo.SelectedIndex > 0 Then
                    docReference = ReferenceCombo.SelectedItem.ToString
                    docReferenceNo = Trim(ReferenceBox.Text).ToUpper
                Else
                    docReference = String.Empty
                    docReferenceNo = String.Empty
                End If

                ' Only a customer sale gets an account. accountType "CLIENT" and a non-empty
                ' accountId later enable the ledger debit, reward points and the payment credits.
                If BillToComboBox.SelectedItem = "Customer A/c" Then
                    details.CustomerName = Trim(ClientCombo.Text)
                    ' The client code comes from the typed name together with the mobile number.
                    details.ClientId = FindClientId(details.CustomerName, details.MobileNo)

                    ' accountId is the same code as details.ClientId. The points and redemption
                    ' steps test accountId, while the payment and ledger-credit steps test
                    ' details.ClientId.
                    accountType = "CLIENT"
                    accountId = details.ClientId

                    ' Redemption limits are checked in this order: minimum invoice value
                    ' (_billAddress), minimum points (_paymentReference), maximum points
                    ' (_country), then available points (_accountNumber). For example, with
                    ' _paymentReference at 100, entering 80 points is refused.
                    If My.Forms.DashboardForm.RewardPointsEnabled Then
                        ' Val reads the box text as a number, so a blank or non-numeric box counts
                        ' as 0 and skips every redemption check.
                        If Val(RedeemPointsBox.Text) > 0 Then
                            ' With _billAddress at 500, a total of 450 refuses any redemption,
                            ' while the same 500 with a total of 600 moves on to the points
                            ' checks.
                            If GrandTotal < Val(_billAddress) Then
                                RedeemPointsBox.Focus()
                                MessageBox.Show("Minimum invoice value for reward points redemption is " & Defaults.CurrencySymbol & " " & Val(_billAddress).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If

                            If Val(RedeemPointsBox.Text) < Val(_paymentReference) Then
                                RedeemPointsBox.Focus()
                                MessageBox.Show("Minimum reward points required for redemption is " & _paymentReference, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If

                            ' With _country at 200, redeeming 250 points is refused even when the
                            ' customer holds more than 250 points.
                            If Val(RedeemPointsBox.Text) > Val(_country) Then
                                RedeemPointsBox.Focus()
                                MessageBox.Show("Maximum reward points which can be redeemed is " & _country, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If

                            ' With _accountNumber at 50, redeeming 60 stops here even after
                            ' passing the minimum and maximum checks.
                            If Val(RedeemPointsBox.Text) > Val(_accountNumber) Then
                                RedeemPointsBox.Focus()
                                MessageBox.Show("Reward points to be redeemed cannot be greater than available points!!" & _country, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        End If
                    End If

                    ' This call runs before the transaction below is opened. Whatever it stores is
                    ' not undone when a later check or a rollback stops the save.
                    ClientRegisterStore.UpdateClientDetails(details.ClientId, address, "", clientGstin)

                    If Defaults.ExportPdf Then
                        Dim balance As Decimal = BillingData.GetAccountBalance(details.ClientId, "CLIENT")
                        balance = balance - TotalPaid
                        balance = balance + TotalAmount
                        balance = balance + CDec(Val(Trim(AmountPaidBox.Text))) + CDec(Val(Trim(AmountPaidBox2.Text))) + CDec(Val(_cardType))
                        balance = balance - GrandTotal
                        Dim balanceText As String = String.Empty
                        If balance < 0 Then
                            Dim absoluteBalance As Decimal = balance * (-1)
                            balanceText = Defaults.CurrencySymbol & " " & absoluteBalance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Dr"
                        Else
                            balanceText = Defaults.CurrencySymbol & " " & balance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Cr"
                        End If
                    End If

                    ' IsPartyAvailable returning True blocks the save with the "needs to be
                    ' enabled" message.
                    If DatabaseChecks.IsPartyAvailable(details.ClientId, "CLIENT") Then
                        MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        ' Credit checks run only for new invoices, so an edit never re-checks the
                        ' customer's credit.
                        If _documentNumber = String.Empty Then
                            ' The covered amount is both paid boxes plus _cardType, the redemption
                            ' value. With a total of 1000, payments of 600 and 300 and a
                            ' redemption of 50, 50 is uncovered and the rights test for
                            ' "customer_credit_sale" runs; a True result stops the save with the
                            ' access-denied text.
                            If GrandTotal > CDec(Val(Trim(AmountPaidBox.Text)) + Val(Trim(AmountPaidBox2.Text))) + Val(_cardType) Then
                                If UserRights.IsAllowed("customer_credit_sale", "View") Then
                                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            End If

                            ' The credit policy comes from DashboardForm.CreditLimitAction. "Stop"
                            ' refuses a sale not fully covered, and "Warn" asks first. Any other
                            ' value lets the sale through. The amount covered is both paid boxes
                            ' plus the redemption value in _cardType.
                            Dim creditAllowed As Boolean = DatabaseChecks.IsCreditAllowedClient(details.ClientId)

                            ' Stop and Warn are tested one after the other, so "Stop" returns when
                            ' the sale is not covered and never reaches the prompt, while "Warn"
                            ' shows the prompt and goes on after "Yes".
                            If creditAllowed = False Then
                                If My.Forms.DashboardForm.CreditLimitAction = "Stop" Then
                                    If GrandTotal > CDec(Val(Trim(AmountPaidBox.Text)) + Val(Trim(AmountPaidBox2.Text))) + Val(_cardType) Then
                                        MessageBox.Show("Credit sale not allowed to this customer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                End If

                                If My.Forms.DashboardForm.CreditLimitAction = "Warn" Then
                                    If GrandTotal > CDec(Val(Trim(AmountPaidBox.Text)) + Val(Trim(AmountPaidBox2.Text)) + Val(_cardType)) Then
                                        If MessageBox.Show("Credit sale not allowed to this customer. Do you still want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If

                            ' A customer allowed credit is measured against its limit from
                            ' BillingData.GetClientCreditLimit, and a customer not allowed credit
                            ' never reaches this block.
                            If creditAllowed = True Then
                                ' Val reads the stored limit text, so a blank or non-numeric limit
                                ' becomes 0 and falls into the no-credit handling just below.
                                Dim creditLimit As Decimal = CDec(Val(BillingData.GetClientCreditLimit(details.ClientId)))
                                ' A zero or negative credit limit is handled like a customer with
                                ' no credit allowed.
                                If creditLimit <= 0 Then
                                    If My.Forms.DashboardForm.CreditLimitAction = "Stop" Then
                                        If GrandTotal > CDec(Val(Trim(AmountPaidBox.Text)) + Val(Trim(AmountPaidBox2.Text)) + Val(_cardType)) Then
                                            MessageBox.Show("Credit sale not allowed to this customer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Exit Sub
                                        End If
                                    End If

                                    If My.Forms.DashboardForm.CreditLimitAction = "Warn" Then
                                        If GrandTotal > CDec(Val(Trim(AmountPaidBox.Text)) + Val(Trim(AmountPaidBox2.Text)) + Val(_cardType)) Then
                                            If MessageBox.Show("Credit sale not allowed to this customer. Do you still want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                Else
                                    ' The balance enters with its sign. Limit 10000, paid 2000,
                                    ' balance -5000 and total 8000 give 10000 + 2000 - 5000 - 8000
                                    ' = -1000, which triggers Stop or Warn.
                                    Dim currentBalance As Decimal = BillingData.GetAccountBalance(details.ClientId, "CLIENT")
                                    Dim availableCredit As Decimal = creditLimit + CDec(Val(Trim(AmountPaidBox.Text)) + Val(Trim(AmountPaidBox2.Text)) + Val(_cardType)) + currentBalance - GrandTotal
                                    ' An availableCredit of exactly 0 passes, and only a negative
                                    ' value applies the Stop or Warn policy. Limit 10000, paid
                                    ' 2000, balance -4000 and total 8000 give exactly 0 and save
                                    ' without a prompt.
                                    If availableCredit < 0 Then
                                        If My.Forms.DashboardForm.CreditLimitAction = "Stop" Then
                                            MessageBox.Show("Credit sale not allowed to this customer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Exit Sub
                                        End If

                                        If My.Forms.DashboardForm.CreditLimitAction = "Warn" Then
                                            If MessageBox.Show("Credit sale not allowed to this customer. Do you still want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                Else
                    ' A cash sale leaves details.ClientId empty. Later, each payment row is
                    ' then stored with AccountType "SALE", and no ledger credit is written.
                    details.CustomerName = Trim(ClientBox.Text)
                    ' A cash sale counts only the two paid boxes, without _cardType. A total of
                    ' 1000 with 600 and 300 paid leaves 100 uncovered, and the rights test for
                    ' "customer_credit_sale" then decides whether the save goes on.
                    If GrandTotal > CDec(Val(Trim(AmountPaidBox.Text)) + Val(Trim(AmountPaidBox2.Text))) Then
                        If UserRights.IsAllowed("customer_credit_sale", "View") Then
                            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If
                End If

                Dim amountInWords As String = String.Empty
                If GrandTotal = Convert.ToInt32(GrandTotal) Then
                    amountInWords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(GrandTotal))
                Else
                    amountInWords = AppUtilities.ConvertAmountToWords(GrandTotal)
                End If

                ' Index 0 of SoldByComboBox is the "none" entry, so soldBy stays empty and no
                ' staff commission applies.
                If SoldByComboBox.SelectedIndex > 0 Then
                    ' SelectedValue is the staff id used for the EMPLOYEE check, the SoldBy column
                    ' and StaffCommissions.EmpId.
                    soldBy = SoldByComboBox.SelectedValue.ToString
                End If

                ' A chosen staff account with IsPartyAvailable True stops the save before the
                ' transaction opens.
                If Not soldBy = String.Empty Then
                    If DatabaseChecks.IsPartyAvailable(soldBy, "EMPLOYEE") Then
                        MessageBox.Show("Oops!! Staff account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If

                ' A shipping tax rate is stored only when both the rate and ShippingAmount are
                ' positive. Otherwise the column gets NULL.
                If Val(ShippingTaxBox.Text) > 0 And ShippingAmount > 0 Then
                    ' Both tests are numeric: Val of the box and ShippingAmount. A rate of 18 with
                    ' shipping 0 stores NULL, and so does a rate of 0 with shipping 100.
                    shippingTaxRate = Trim(ShippingTaxBox.Text)
                End If

                ' invoiceTranId is the SaleInvoices Id that every child row points to. It comes
                ' from @@IDENTITY after a new insert or from _documentNumber on an edit, and is
                ' set only after the header write succeeds.
                Dim invoiceTranId As Integer
                ' sql is reused by every step. Most steps clear it first, and several build their
                ' text by appending to it, so each append relies on the clear just before it.
                Dim sql As String = String.Empty

                ' From here on every early exit has to roll back the transaction and close
                ' _connection. All reads below also go through this transaction, so they see the
                ' rows written earlier in the same save.
                _connection.Open()
                ' Every command from here on is given this transaction, and each failure path
                ' calls Rollback, which undoes the tracker, sequence and row changes made since
                ' this point.
                Dim transaction As SqlCeTransaction = _connection.BeginTransaction

                If _documentNumber = String.Empty Then
                    Using cmd As New SqlCeCommand()
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        ' New invoices only. The next tracker id is the stored StockTrackId plus
                        ' one (41 gives 42). A missing row or a NULL value gives "1".
                        cmd.CommandText = "Select StockTrackId from Trackers"

                        ' Only the first row of Trackers is read; further rows, if any, do not
                        ' affect the next value.
                        Using reader As SqlCeDataReader = cmd.ExecuteReader()
                            If reader.Read Then
                                If IsDBNull(reader("StockTrackId")) = False Then
                                    ' CInt needs the stored value to be a whole number; the result
                                    ' is kept and written back as text.
                                    stockTrackerId = CStr(CInt(reader("StockTrackId")) + 1)
                                Else
                                    stockTrackerId = "1"
                                End If
                            Else
                                stockTrackerId = "1"
                            End If
                        End Using
                    End Using

                    sql = String.Empty
                    ' The UPDATE has no WHERE, so every row in Trackers receives the new value.
                    ' The counter moves inside the transaction and goes back if the save rolls
                    ' back.
                    sql = sql & "Update Trackers SET StockTrackId = @StockTrackId"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
                        cmd.Parameters.AddWithValue("@StockTrackId", stockTrackerId)

                        ' On failure, the rollback runs first and then _connection closes. The
                        ' exception is logged under a step tag such as "Invoice Save 0", and each
                        ' later step follows the same pattern with its own tag.
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                ' When Rollback itself throws, the inner Catch logs it, shows the
                                ' message and returns at once, without the connection close that
                                ' follows in the normal failure path.
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 0 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            ' The state is tested first so that Close runs only on a connection
                            ' that is still open.
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 0")
                            Exit Sub
                        End Try
                    End Using
                End If

                If _documentNumber = String.Empty Then
                    ' The invoice number sequence in AppSettings advances only while
                    ' InvoiceNumberTextBox still equals _notes. A number that differs is saved as
                    ' typed and no sequence changes.
                    If _notes = Trim(InvoiceNumberTextBox.Text) Then
                        ' resetMonthly defaults to False, so a NULL reset flag in AppSettings
                        ' never moves the reset date.
                        Dim resetMonthly As Boolean = False
                        Dim resetDate As DateTime = Now

                        Using cmd As New SqlCeCommand
                            'SET INVOICE NO
                            With cmd
                                .Transaction = transaction
                                .Connection = _connection
                                .CommandType = CommandType.Text

                                ' The invoice type picks the counter set. "GST" uses the
                                ' TaxInvoice columns, "Bill of Supply" uses the Bill columns, and
                                ' every other type uses the Invoice columns.
                                If invoiceType = "GST" Then
                                    ' The sequence and format columns are selected too, but only
                                    ' the reset flag and reset date are read from this row; the
                                    ' new counter value comes from _invoiceSequence.
                                    .CommandText = "Select TaxInvoiceSeq, TaxInvoiceNoFormat, ResetTaxInvoiceSeqMonthly, TaxInvIDResetDate from AppSettings"
                                ElseIf invoiceType = "Bill of Supply" Then
                                    .CommandText = "Select BillSeq, BillIDFormat, ResetBillSeqMonthly, BillIDResetDate from AppSettings"
                                Else
                                    .CommandText = "Select InvoiceSeq, InvoiceNoFormat, ResetInvoiceSeqMonthly, InvIDResetDate from AppSettings"
                                End If
                            End With

                            Using reader As SqlCeDataReader = cmd.ExecuteReader()
                                ' Only the first AppSettings row is read.
                                If reader.Read Then
                                    If invoiceType = "GST" Then
                                        If IsDBNull(reader("ResetTaxInvoiceSeqMonthly")) = False Then
                                            If reader("ResetTaxInvoiceSeqMonthly") Then
                                                resetMonthly = True
                                            Else
                                                resetMonthly = False
                                            End If
                                        End If

                                        If IsDBNull(reader("TaxInvIDResetDate")) = False Then
                                            resetDate = reader("TaxInvIDResetDate")
                                        End If
                                    ElseIf invoiceType = "Bill of Supply" Then
                                        If IsDBNull(reader("ResetBillSeqMonthly")) = False Then
                                            If reader("ResetBillSeqMonthly") Then
                                                resetMonthly = True
                                            Else
                                                resetMonthly = False
                                            End If
                                        End If

                                        If IsDBNull(reader("BillIDResetDate")) = False Then
                                            resetDate = reader("BillIDResetDate")
                                        End If
                                    Else
                                        If IsDBNull(reader("ResetInvoiceSeqMonthly")) = False Then
                                            If reader("ResetInvoiceSeqMonthly") Then
                                                resetMonthly = True
                                            Else
                                                resetMonthly = False
                                            End If
                                        End If

                                        If IsDBNull(reader("InvIDResetDate")) = False Then
                                            resetDate = reader("InvIDResetDate")
                                        End If
                                    End If
                                Else
                                    ' With no AppSettings row at all, the save rolls back, which
                                    ' also undoes the Trackers counter written just above for this
                                    ' invoice.
                                    reader.Close()
                                    Try
                                        transaction.Rollback()
                                    Catch ex3 As Exception
                                        DatabaseLogging.LogEvent(ex3.ToString.Substring(0, 250), "Error", "Invoice Save 3 RB")
                                        MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 3")
                                    Exit Sub
                                End If
                            End Using
                        End Using

                        ' _invoiceSequence is written back as the new counter. The invoice number
                        ' itself is taken from InvoiceNumberTextBox below.
                        invoiceSequence = _invoiceSequence
                        sql = String.Empty

                        ' Example: saving on the 15th with monthly reset on and invoiceSequence
                        ' "1" sets the reset date to the 1st of next month; with invoiceSequence
                        ' "7" only the counter is written.
                        If invoiceType = "GST" Then
                            ' When monthly reset is on and the new sequence is "1", the reset date
                            ' moves as well. It becomes the day after the last day of this month,
                            ' so a save in mid-month yields the first day of the next month.
                            If resetMonthly And invoiceSequence = "1" Then
                                sql = "UPDATE AppSettings SET TaxInvoiceSeq = @Seq, TaxInvIDResetDate = @TaxInvIDResetDate"
                            Else
                                sql = "UPDATE AppSettings SET TaxInvoiceSeq = @Seq"
                            End If
                        ElseIf invoiceType = "Bill of Supply" Then
                            If resetMonthly And invoiceSequence = "1" Then
                                sql = "UPDATE AppSettings SET BillSeq = @Seq, BillIDResetDate = @BillIDResetDate"
                            Else
                                sql = "UPDATE AppSettings SET BillSeq = @Seq"
                            End If
                        Else
                            If resetMonthly And invoiceSequence = "1" Then
                                sql = "UPDATE AppSettings SET InvoiceSeq = @Seq, InvIDResetDate = @InvIDResetDate"
                            Else
                                sql = "UPDATE AppSettings SET InvoiceSeq = @Seq"
                            End If
                        End If

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            With cmd
                                .Parameters.AddWithValue("@Seq", invoiceSequence)
                                ' AddWithValue receives SqlDbType.DateTime as its value, and Value
                                ' is then overwritten with the date. All three date parameters are
                                ' added for every invoice type, while each UPDATE text names at
                                ' most one of them.
                                .Parameters.AddWithValue("@TaxInvIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                                .Parameters.AddWithValue("@BillIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                                .Parameters.AddWithValue("@InvIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                            End With

                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 4 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 4")
                                Exit Sub
                            End Try
                        End Using
                    End If

                    ' A new invoice takes its number from the text box, and an edit keeps
                    ' InvoiceNumber.
                    details.DocumentNo = Trim(InvoiceNumberTextBox.Text)
                Else
                    ' InvoiceNumber holds the number of the invoice being edited. The text box is
                    ' not read on an edit, so the stored number stays as it was.
                    details.DocumentNo = InvoiceNumber
                End If

                ' An empty number rolls back and closes the form instead of saving an invoice
                ' without a number.
                If details.DocumentNo = "" Then
                    transaction.Rollback()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Close()
                    Exit Sub
                End If

                sql = String.Empty

                ' The UPDATE leaves InvoiceType, InvoiceNo, StockTrackerId, DocTaxMethod,
                ' ShowStatus, DocLinkType, DocLinkId, CreatedBy and CreatedOn as first saved, and
                ' writes @CreatedBy and @CreatedOn into UpdatedBy and UpdatedOn. A type chosen in
                ' TypeComboBox on an edit therefore changes the line tax rates and ledger text
                ' below but not the stored InvoiceType.
                If _documentNumber = String.Empty Then
                    'INSERT INVOICE IN SALES REGISTER
                    sql = sql & "INSERT INTO SaleInvoices (InvoiceType, InvoiceNo, TranDate, SoldBy, ClientName, MobileNo, Address, ClientGSTIN, ClientState, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, RoundOff, ShippingAmt, TotalAmount, Remarks, StockTrackerId, AccountType, AccountId, DeliveryTerms, DocReference, DocReferenceNo, DocTaxMethod, ShippingTaxRate, ShowStatus, CessAmt, ShippingCessRate, DocLinkType, DocLinkId, DueDate, CreatedBy, CreatedOn, DiscountAmt, TCS, TCSAmt, POOrder, PODate, EngineType, EWayBillNo) "
                    sql = sql & "VALUES (@InvoiceType, @InvoiceNo, @TranDate, @SoldBy, @ClientName, @MobileNo, @Address, @ClientGSTIN, @ClientState, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @RoundOff, @ShippingAmt, @TotalAmount, @Remarks, @StockTrackerId, @AccountType, @AccountId, @DeliveryTerms, @DocReference, @DocReferenceNo, @DocTaxMethod, @ShippingTaxRate, @ShowStatus, @CessAmt, @ShippingCessRate, @DocLinkType, @DocLinkId, @DueDate, @CreatedBy, @CreatedOn, @DiscountAmt, @TCS, @TCSAmt, @POOrder, @PODate, @EngineType, @EWayBillNo)"
                Else
                    'UPDATE INVOICE IN SALES REGISTER
                    sql = sql & "Update SaleInvoices set TranDate = @TranDate, SoldBy = @SoldBy, ClientName = @ClientName, MobileNo = @MobileNo, ClientState = @ClientState, Address = @Address, ClientGSTIN = @ClientGSTIN, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, SubTotalAmount = @SubTotalAmount, TotalAmount = @TotalAmount, AccountType = @AccountType, AccountId = @AccountId, DeliveryTerms = @DeliveryTerms, Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo, ShippingTaxRate = @ShippingTaxRate, CessAmt = @CessAmt, ShippingCessRate = @ShippingCessRate, DueDate = @DueDate, EWayBillNo = @EWayBillNo, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn, DiscountAmt = @DiscountAmt, TCS = @TCS, TCSAmt = @TCSAmt, POOrder = @POOrder, PODate = @PODate, EngineType = @EngineType where Id = @Id"
                End If

                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        ' @Id is used only by the UPDATE text. The same parameter also serves the
                        ' StockTrackerId read after an edit.
                        .Parameters.AddWithValue("@Id", _documentNumber)
                        ' EngineType is always written as "PRO", on insert and on update alike.
                        .Parameters.AddWithValue("@EngineType", "PRO")
                        .Parameters.AddWithValue("@InvoiceType", invoiceType)
                        .Parameters.AddWithValue("@InvoiceNo", details.DocumentNo)
                        ' Only the date part of each picker is stored, so the time of day is
                        ' dropped from TranDate and DueDate.
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                        .Parameters.Add("@DueDate", SqlDbType.DateTime).Value = DueDatePicker.Value.Date
                        ' Non GST invoices store a NULL GSTIN, even when one was typed.
                        If invoiceType = "Non GST" Then
                            .Parameters.AddWithValue("@ClientGSTIN", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@ClientGSTIN", clientGstin)
                        End If
                        ' ClientName is the trimmed ClientBox text for a cash sale and the trimmed
                        ' ClientCombo text for a customer sale.
                        .Parameters.AddWithValue("@ClientName", details.CustomerName)
                        .Parameters.AddWithValue("@ClientState", state)
                        .Parameters.AddWithValue("@MobileNo", details.MobileNo)
                        .Parameters.AddWithValue("@Address", address)
                        If Not soldBy = String.Empty Then
                            .Parameters.AddWithValue("@SoldBy", soldBy)
                        Else
                            .Parameters.AddWithValue("@SoldBy", DBNull.Value)
                        End If
                        ' A cash sale stores NULL for both account columns. accountType empty is
                        ' the test, and accountId is then empty as well, because both are set
                        ' together in the customer branch.
                        If accountType = String.Empty Then
                            .Parameters.AddWithValue("@AccountType", DBNull.Value)
                            .Parameters.AddWithValue("@AccountId", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@AccountType", accountType)
                            .Parameters.AddWithValue("@AccountId", accountId)
                        End If
                        ' SubTotalAmount is filled from DiscountValue. Most amounts store NULL
                        ' when zero or less.
                        If DiscountValue < 0 Then
                            ' Only a negative DiscountValue stores NULL here; zero is stored as 0,
                            ' unlike the tax and discount amounts below.
                            .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@SubTotalAmount", DiscountValue)
                        End If
                        If Discount <= 0 Then
                            .Parameters.AddWithValue("@DiscountAmt", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@DiscountAmt", Discount)
                        End If
                        ' A zero tax total stores NULL instead of 0, so readers of CgstAmt,
                        ' SgstAmt and IgstAmt see NULL where the total was zero.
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
                        ' RoundOff can be negative, so only an exact zero becomes NULL.
                        If RoundOffAmount = 0 Then
                            .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@RoundOff", RoundOffAmount)
                        End If
                        ' Shipping of zero or less stores NULL, which matches the NULL tax rate
                        ' chosen above for zero shipping.
                        If ShippingAmount <= 0 Then
                            .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@ShippingAmt", ShippingAmount)
                        End If
                        If GrandTotal < 0 Then
                            .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@TotalAmount", GrandTotal)
                        End If
                        If CessAmount <= 0 Then
                            .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@CessAmt", CessAmount)
                        End If

                        ' TCS columns are filled only when ShowTax is on and TcsAmount is
                        ' positive.
                        If Defaults.ShowTax Then
                            If TcsAmount > 0 Then
                                ' TCS stores the TcsCombo.SelectedValue key, the same value later
                                ' passed to GetTcsRate and stored as TaxName in TCSRegister.
                                .Parameters.AddWithValue("@TCS", TcsCombo.SelectedValue)
                                .Parameters.AddWithValue("@TCSAmt", TcsAmount)
                            Else
                                .Parameters.AddWithValue("@TCS", DBNull.Value)
                                .Parameters.AddWithValue("@TCSAmt", DBNull.Value)
                            End If
                        Else
                            .Parameters.AddWithValue("@TCS", DBNull.Value)
                            .Parameters.AddWithValue("@TCSAmt", DBNull.Value)
                        End If

                        ' ShippingCessRate is stored as given, with no NULL substitution.
                        .Parameters.AddWithValue("@ShippingCessRate", ShippingCessRate)
                        If Not remarks = String.Empty Then
                            .Parameters.AddWithValue("@Remarks", remarks)
                        Else
                            .Parameters.AddWithValue("@Remarks", DBNull.Value)
                        End If
                        If Not deliveryTerms = String.Empty Then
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
                        If Not shippingTaxRate = String.Empty Then
                            .Parameters.AddWithValue("@ShippingTaxRate", shippingTaxRate)
                        Else
                            .Parameters.AddWithValue("@ShippingTaxRate", DBNull.Value)
                        End If

                        ' DocLinkType and DocLinkId are named only in the INSERT text, so an edit
                        ' keeps the original link whatever these properties hold.
                        If Not DocLinkType = String.Empty Then
                            .Parameters.AddWithValue("@DocLinkType", DocLinkType)
                        Else
                            .Parameters.AddWithValue("@DocLinkType", DBNull.Value)
                        End If
                        If Not DocLinkId = String.Empty Then
                            .Parameters.AddWithValue("@DocLinkId", DocLinkId)
                        Else
                            .Parameters.AddWithValue("@DocLinkId", DBNull.Value)
                        End If

                        ' Without a PO number, PODate still receives the invoice date, so the
                        ' column is not left NULL.
                        If poOrder = String.Empty Then
                            .Parameters.AddWithValue("@POOrder", DBNull.Value)
                            .Parameters.Add("@PODate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                        Else
                            .Parameters.AddWithValue("@POOrder", poOrder)
                            .Parameters.Add("@PODate", SqlDbType.DateTime).Value = PoDatePicker.Value.Date
                        End If

                        ' A blank e-way bill number stores NULL; otherwise the trimmed text is
                        ' stored.
                        If Trim(EwayBillNoTextBox.Text) = "" Then
                            .Parameters.AddWithValue("@EWayBillNo", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@EWayBillNo", Trim(EwayBillNoTextBox.Text))
                        End If

                        ' DocTaxMethod stores _rowIndex. The line loop keeps per-line GST rates
                        ' only when _rowIndex is 0 or 1.
                        .Parameters.AddWithValue("@DocTaxMethod", _rowIndex.ToString)
                        ' stockTrackerId is the new Trackers value on insert. The UPDATE text has
                        ' no @StockTrackerId, so on an edit this parameter is not written.
                        .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)

                        ' CreatedBy is Defaults.CompanyName for every row this method writes, and
                        ' on an edit the same value goes to UpdatedBy.
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        ' ShowStatus is named only in the INSERT, so new invoices start as True
                        ' and edits leave the stored value alone.
                        .Parameters.AddWithValue("@ShowStatus", True)
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                        ' An edit keeps the invoice's original StockTrackerId. The @Id parameter
                        ' is still on this command, so the same command reads the tracker back
                        ' from the row just updated. The ItemRegister delete and re-insert below
                        ' depend on this value.
                        If Not _documentNumber = String.Empty Then
                            ' CInt needs _documentNumber to hold a whole-number Id; the child rows
                            ' below use this Integer.
                            invoiceTranId = CInt(_documentNumber)
                            cmd.CommandText = "Select StockTrackerId from SaleInvoices where Id = @Id"
                            stockTrackerId = Convert.ToString(cmd.ExecuteScalar)
                        Else
                            ' The identity is read on the same connection and transaction right
                            ' after the INSERT. Any other insert placed between the two would
                            ' change the value @@IDENTITY returns.
                            cmd.CommandText = "Select @@IDENTITY"
                            ' Convert.ToInt32 turns the @@IDENTITY result into the Integer
                            ' invoiceTranId used by every child row.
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

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5")
                        Exit Sub
                    End Try
                End Using


                ' An edit first deletes its shipping row. A new one is inserted below only if any
                ' shipping field is non-empty.
                If Not _documentNumber = String.Empty Then
                    sql = String.Empty
                    sql = sql & "Delete from ShippingRegister where DocId = @Id and DocType = @DocType"

                    'DELETE EXISTING SHIPPING
                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
                        With cmd
                            ' DocId is matched against _documentNumber, the same Id the
                            ' re-inserted shipping row stores as DocID.
                            .Parameters.AddWithValue("@Id", _documentNumber)
                            .Parameters.AddWithValue("@DocType", "INVOICE")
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
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                            Exit Sub
                        End Try
                    End Using
                End If


                ' details.PointsEarned carries the reward points earned, not the bill amount. The
                ' notifier branches after commit send points messages only when it is above zero.
                details.PointsEarned = 0
                ' With reward points off, this block is skipped as a whole, so an edit leaves the
                ' invoice's earlier PointsEarned and SpentPoints rows untouched and writes no new
                ' ones.
                If My.Forms.DashboardForm.RewardPointsEnabled = True Then
                    ' Before an edit recomputes points, it removes the points earned by its
                    ' earlier save, so a re-saved invoice is not credited twice.
                    If Not _documentNumber = String.Empty Then
                        'REVERSE REWARD POINTS
                        sql = String.Empty
                        ' 'SALE' is a literal in the SQL text and matches the TranType written by
                        ' the insert below.
                        sql = sql & "Delete from PointsEarned where DocTranId = @Id and TranType = 'SALE'"

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            cmd.Parameters.AddWithValue("@Id", _documentNumber)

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
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                                Exit Sub
                            End Try
                        End Using
                    End If


                    ' Points are earned only on customer sales, from
                    ' CalculateRewardPoints(GrandTotal). A result of zero writes no row.
                    If Not accountId = String.Empty Then
                        ' CalculateRewardPoints receives the full GrandTotal; its result is
                        ' converted to Decimal and kept in details for the points notifier after
                        ' commit.
                        details.PointsEarned = CDec(CalculateRewardPoints(GrandTotal))

                        If details.PointsEarned > 0 Then
                            sql = String.Empty
                            sql = sql & "INSERT INTO PointsEarned (TranDate, InvoiceNo, DocTranId, TranType, ClientID, InvoiceAmt, PointsEarned, ExpiringOn) "
                            sql = sql & "VALUES (@TranDate, @InvoiceNo, @DocTranId, @TranType, @ClientID, @InvoiceAmt, @PointsEarned, @ExpiringOn)"

                            'INSERT POINTS
                            Using cmd As New SqlCeCommand
                                With cmd
                                    .Transaction = transaction
                                    .Connection = _connection
                                    .CommandType = CommandType.Text
                                    .CommandText = sql
                                    ' DocTranId is the invoice Id, which is what the edit-time
                                    ' delete above matches on.
                                    .Parameters.AddWithValue("@DocTranId", invoiceTranId)
                                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                                    .Parameters.AddWithValue("@TranType", "SALE")
                                    .Parameters.AddWithValue("@InvoiceNo", details.DocumentNo)
                                    .Parameters.AddWithValue("@ClientId", accountId)
                                    ' InvoiceAmt records the GrandTotal the points were computed
                                    ' from.
                                    .Parameters.AddWithValue("@InvoiceAmt", GrandTotal)
                                    .Parameters.AddWithValue("@PointsEarned", details.PointsEarned)
                                    ' Points expire _city days after the invoice date, so "365"
                                    ' gives the invoice date plus 365 days. Zero or blank stores
                                    ' no expiry date.
                                    If Val(_city) > 0 Then
                                        .Parameters.Add("@ExpiringOn", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date.AddDays(Val(_city))
                                    Else
                                        .Parameters.AddWithValue("@ExpiringOn", DBNull.Value)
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
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5.1")
                                    Exit Sub
                                End Try
                            End Using
                        End If
                    End If


                    ' adjustmentId first carries the old redemption's adjustment id for the
                    ' reversal, then is cleared and refilled with the new adjustment's identity.
                    Dim adjustmentId As String = String.Empty

                    ' To reverse an earlier redemption on edit, the adjustment id linked in
                    ' SpentPoints is needed. Only the first SpentPoints row is read.
                    If Not _documentNumber = String.Empty Then
                        'reverse Redemption If Any
                        Using cmd As New SqlCeCommand()
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = "Select AccountAdjId from SpentPoints where InvTranId = @Id"
                            cmd.Parameters.AddWithValue("@Id", _documentNumber)

                            Using reader As SqlCeDataReader = cmd.ExecuteReader()
                                ' Only the first row is read. The SpentPoints delete below removes
                                ' every row for the invoice, while the AccountAdjustments and
                                ' ledger deletes use this single id.
                                If reader.Read Then
                                    ' A NULL AccountAdjId leaves adjustmentId empty, and then none
                                    ' of the three deletes run.
                                    If Not IsDBNull(reader("AccountAdjId")) Then
                                        adjustmentId = reader("AccountAdjId").ToString
                                    End If
                                End If
                            End Using
                        End Using

                        ' The deletes run in this order: SpentPoints, then the AccountAdjustments
                        ' row, then its "Adjustments" ledger line. The ledger line is found by the
                        ' adjustment id.
                        If Not adjustmentId = String.Empty Then
                            sql = String.Empty
                            sql = sql & "Delete from SpentPoints where InvTranId = @Id"

                            Using cmd As New SqlCeCommand
                                cmd.Transaction = transaction
                                cmd.Connection = _connection
                                cmd.CommandType = CommandType.Text
                                cmd.CommandText = sql
                                cmd.Parameters.AddWithValue("@Id", _documentNumber)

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
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                                    Exit Sub
                                End Try
                            End Using

                            sql = String.Empty
                            ' The adjustment row is found by its own Id, the value read from
                            ' SpentPoints.
                            sql = sql & "Delete from AccountAdjustments where Id = @Id"

                            Using cmd As New SqlCeCommand
                                cmd.Transaction = transaction
                                cmd.Connection = _connection
                                cmd.CommandType = CommandType.Text
                                cmd.CommandText = sql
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
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                                    Exit Sub
                                End Try
                            End Using

                            sql = String.Empty
                            ' TranType "Adjustments" together with the adjustment id picks out the
                            ' ledger credit written by an earlier redemption.
                            sql = sql & "Delete from AccountRegister where TranId = @Id and TranType = @TranType"

                            Using cmd As New SqlCeCommand
                                cmd.Transaction = transaction
                                cmd.Connection = _connection
                                cmd.CommandType = CommandType.Text
                                cmd.CommandText = sql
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
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                                    Exit Sub
                                End Try
                            End Using
                        End If
                    End If


                    ' A redemption is booked as a "Credit Note" adjustment worth _cardType. Its
                    ' identity becomes the TranId of the ledger credit and the AccountAdjId in
                    ' SpentPoints. Each later insert needs that id, so the order can't change.
                    If Not accountId = String.Empty Then
                        ' On an edit this runs after the reversal above, so when the old
                        ' redemption had an adjustment id, the new redemption replaces it instead
                        ' of adding a second one.
                        If Val(RedeemPointsBox.Text) > 0 Then
                            adjustmentId = String.Empty
                            ' For invoice number 12 the remarks read "Point Redemption For Invoice
                            ' No. 12".
                            Dim redemptionRemarks As String = "Point Redemption For Invoice No. " & details.DocumentNo

                            'CREDIT CLIENT By Reverse Adjustment
                            sql = String.Empty
                            sql = sql & "INSERT INTO AccountAdjustments (AccountType, AccountId, AdjType, AdjAmt, AdjDate, Remarks, CreatedBy, CreatedOn) "
                            sql = sql & "VALUES (@AccountType, @AccountId, @AdjType, @AdjAmt, @AdjDate, @Remarks, @CreatedBy, @CreatedOn)"

                            Using cmd As New SqlCeCommand
                                cmd.Transaction = transaction
                                cmd.Connection = _connection
                                cmd.CommandType = CommandType.Text
                                cmd.CommandText = sql
                                With cmd
                                    ' The adjustment is booked to the customer in accountId, the
                                    ' same code as details.ClientId.
                                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                                    .Parameters.AddWithValue("@AccountId", accountId)
                                    .Parameters.AddWithValue("@AdjType", "Credit Note")
                                    ' _cardType is the same redemption value that counts as paid
                                    ' in the credit checks above and in the PAID status below.
                                    .Parameters.AddWithValue("@AdjAmt", Val(_cardType))
                                    ' The adjustment is dated with the invoice date, not the
                                    ' payment date.
                                    .Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                                    .Parameters.AddWithValue("@Remarks", redemptionRemarks)

                                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                End With

                                Try
                                    cmd.ExecuteNonQuery()
                                    cmd.CommandText = "Select @@IDENTITY"
                                    ' The identity is read right after the insert on the same
                                    ' command and transaction; it is the key that the ledger
                                    ' credit and the SpentPoints row below store.
                                    adjustmentId = CStr(Convert.ToInt32(cmd.ExecuteScalar))
                                Catch ex As Exception
                                    Try
                                        transaction.Rollback()
                                    Catch ex1 As Exception
                                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Adjustment RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Adjustment Save")
                                    Exit Sub
                                End Try
                            End Using

                            sql = String.Empty
                            sql = sql & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                            sql = sql & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                            Using cmd As New SqlCeCommand
                                cmd.Transaction = transaction
                                cmd.Connection = _connection
                                cmd.CommandType = CommandType.Text
                                cmd.CommandText = sql
                                With cmd
                                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                                    .Parameters.AddWithValue("@AccountId", accountId)
                                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                                    ' For invoice number 12 the ledger text reads "Credit Note -
                                    ' Point Redemption For Invoice No. 12".
                                    .Parameters.AddWithValue("@Description", "Credit Note - " & redemptionRemarks)
                                    ' The credit equals the adjustment amount, Val(_cardType), so
                                    ' the ledger and the adjustment row carry the same value.
                                    .Parameters.AddWithValue("@CrAmt", Val(_cardType))
                                    .Parameters.AddWithValue("@TranType", "Adjustments")
                                    ' TranId is the new adjustment id, which the next edit finds
                                    ' through SpentPoints.AccountAdjId to delete this credit.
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
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Adjustment 2 Save")
                                    Exit Sub
                                End Try
                            End Using

                            'SPENT REDEEMED POINTS
                            sql = String.Empty
                            sql = sql & "INSERT INTO SpentPoints (TranDate, InvoiceNo, InvTranId, ClientID, InvoiceAmt, PointsUsed, PointsValue, AccountAdjId, PointValue) "
                            sql = sql & "VALUES (@TranDate, @InvoiceNo, @InvTranId, @ClientID, @InvoiceAmt, @PointsUsed, @PointsValue, @AccountAdjId, @PointValue)"

                            Using cmd As New SqlCeCommand
                                With cmd
                                    .Transaction = transaction
                                    .Connection = _connection
                                    .CommandType = CommandType.Text
                                    .CommandText = sql
                                    ' InvTranId is the invoice Id, which the edit-time lookup and
                                    ' delete of SpentPoints match on.
                                    .Parameters.AddWithValue("@InvTranId", invoiceTranId)
                                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                                    .Parameters.AddWithValue("@InvoiceNo", details.DocumentNo)
                                    .Parameters.AddWithValue("@ClientId", accountId)
                                    .Parameters.AddWithValue("@InvoiceAmt", GrandTotal)
                                    ' PointsUsed is the number typed in RedeemPointsBox, and
                                    ' PointsValue is its money value from _cardType.
                                    .Parameters.AddWithValue("@PointsUsed", Val(RedeemPointsBox.Text))
                                    .Parameters.AddWithValue("@PointsValue", Val(_cardType))
                                    .Parameters.AddWithValue("@AccountAdjId", adjustmentId)

                                    ' New invoices record _lastItemCode as the point value. An
                                    ' edit uses PointValue when it is set and falls back to
                                    ' _lastItemCode when it is empty.
                                    If _documentNumber = String.Empty Then
                                        .Parameters.AddWithValue("@PointValue", Val(_lastItemCode))
                                    Else
                                        If PointValue = String.Empty Then
                                            .Parameters.AddWithValue("@PointValue", Val(_lastItemCode))
                                        Else
                                            .Parameters.AddWithValue("@PointValue", Val(PointValue))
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
                                    If _connection.State = ConnectionState.Open Then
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

                'INSERT SHIPPING DETAILS
                sql = String.Empty
                sql = sql & "INSERT INTO ShippingRegister (DocType, DocID, ClientName, Address, City, State, PIN, ContactNo) "
                sql = sql & "VALUES (@DocType, @DocID, @ClientName, @Address, @City, @State, @PIN, @ContactNo)"

                ' A shipping row is written only when at least one of the six fields is non-empty.
                ' _reportHeader and _reportFooter fill the Address and City columns.
                If ShipClientName = "" And _reportHeader = "" And _reportFooter = "" And ShipContactNo = "" And ShipPin = "" And ShipState = "" Then
                    sql = String.Empty
                End If

                If Not sql = String.Empty Then
                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
                        With cmd
                            .Parameters.AddWithValue("@Id", invoiceTranId)
                            .Parameters.AddWithValue("@DocType", "INVOICE")
                            ' DocID is the invoice Id; on an edit it equals _documentNumber, which
                            ' the delete above matched.
                            .Parameters.AddWithValue("@DocID", invoiceTranId)
                            .Parameters.AddWithValue("@ClientName", ShipClientName)
                            .Parameters.AddWithValue("@Address", _reportHeader)
                            .Parameters.AddWithValue("@City", _reportFooter)
                            .Parameters.AddWithValue("@State", ShipState)
                            .Parameters.AddWithValue("@PIN", ShipPin)
                            .Parameters.AddWithValue("@ContactNo", ShipContactNo)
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
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5.1")
                            Exit Sub
                        End Try
                    End Using
                End If

                ' For an edit, the extras row is deleted first. It is re-inserted below only when
                ' any extras field is non-empty.
                If Not _documentNumber = String.Empty Then
                    'Insert Extras
                    sql = String.Empty
                    sql = sql & "Delete from ProductPurchaseExtras where InvoiceId = @Id"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
                        cmd.Parameters.AddWithValue("@Id", _documentNumber)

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
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                            Exit Sub
                        End Try
                    End Using
                End If

                sql = String.Empty
                ' The extras row keys on InvoiceId, the same invoice Id the edit-time delete
                ' matches.
                sql = sql & "INSERT INTO ProductPurchaseExtras (InvoiceId, DeliveryNoteNo, VehicleNo, Shipping, Transporter, TransporterGSTIN, Misc) "
                sql = sql & "VALUES (@InvoiceId, @DeliveryNoteNo, @VehicleNo, @Shipping, @Transporter, @TransporterGSTIN, @Misc)"
                'INSERT INVOICE EXTRA TRACKER
                If DeliveryNoteNo = "" And ShippingVehicleNo = "" And Shipping = "" And ShippingTransporter = "" And ShippingTransporterGSTIN = "" And Misc = "" Then
                    ' An extras row with every field empty is not written, so an edit that clears
                    ' all extras ends with no row.
                    sql = String.Empty
                End If

                If Not sql = String.Empty Then
                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
                        With cmd
                            .Parameters.AddWithValue("@InvoiceId", invoiceTranId)
                            .Parameters.AddWithValue("@DeliveryNoteNo", DeliveryNoteNo)
                            .Parameters.AddWithValue("@VehicleNo", ShippingVehicleNo)
                            .Parameters.AddWithValue("@Shipping", Shipping)
                            .Parameters.AddWithValue("@Transporter", ShippingTransporter)
                            .Parameters.AddWithValue("@TransporterGSTIN", ShippingTransporterGSTIN)
                            .Parameters.AddWithValue("@Misc", Misc)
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
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5.2")
                            Exit Sub
                        End Try
                    End Using
                End If


                'to REMOVE ENTRIES WHILE UPDATE
                If Not _documentNumber = String.Empty Then
                    sql = String.Empty
                    ' Every line row of the edited invoice is removed here and the full set is
                    ' inserted again from _itemsTable, so a line removed on the form disappears
                    ' from the table.
                    sql = sql & "Delete from SaleInvoiceParticulars where InvTranId = @Id"

                    'DELETE INVOICE DETAILS IN SALE register
                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
                        cmd.Parameters.AddWithValue("@Id", _documentNumber)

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
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 9")
                            Exit Sub
                        End Try
                    End Using
                End If
                ' These locals are declared once and overwritten for each line; every one of them
                ' is assigned inside the loop before it is used.
                Dim itemSerialNo As String = String.Empty
                Dim itemId As String = String.Empty
                Dim itemName As String = String.Empty
                Dim printName As String = String.Empty
                Dim unit As String = String.Empty
                Dim qty As String = String.Empty
                Dim uiUnit As String = String.Empty
                Dim uiQty As String = String.Empty
                Dim salePrice As String = String.Empty
                Dim finalSalePrice As String = String.Empty
                Dim discountPercent As String = String.Empty
                Dim amount As String = String.Empty
                Dim cgstRate As String = String.Empty
                Dim sgstRate As String = String.Empty
                Dim igstRate As String = String.Empty
                Dim description As String = String.Empty
                Dim serialNo As String = String.Empty
                Dim hsn As String = String.Empty
                Dim mrp As String = String.Empty
                Dim expiryDate As String = String.Empty
                Dim cessRate As String = String.Empty
                Dim warranty As String = String.Empty
                Dim warrantyType As String = String.Empty
                sql = String.Empty
                ' The same INSERT text is reused for every line, and each iteration builds a fresh
                ' command with its own parameters.
                sql = sql & "INSERT INTO SaleInvoiceParticulars (InvTranId, InvoiceNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, StockTrackerId, SerialNo, IsIGSTInvoice, MRP, ExpiryDate, CessRate, Warranty, WarrantyType, WarrantyExpiry, UIUoM, UIQty) "
                sql = sql & "VALUES (@InvTranId, @InvoiceNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @StockTrackerId, @SerialNo, @IsIGSTInvoice, @MRP, @ExpiryDate, @CessRate, @Warranty, @WarrantyType, @WarrantyExpiry, @UIUoM, @UIQty)"

                'INSERT ITEMS IN SALES INVOICE PARTICULARS
                For Each row As DataRow In _itemsTable.Rows
                    ' ItemSerialNo takes the _itemsTable row's Id column; the row's SerialNo
                    ' column goes to SerialNo.
                    itemSerialNo = row("Id").ToString
                    itemId = row("ItemId").ToString
                    itemName = row("ItemName").ToString
                    printName = AppUtilities.GetProductPrintName(row("ItemId").ToString)

                    hsn = AppUtilities.GetProductHsn(row("ItemId").ToString)

                    ' warranty and warrantyType are cleared for every line, so a line without
                    ' warranty data never carries the previous line's values.
                    warranty = String.Empty
                    warrantyType = String.Empty
                    ' Warranty is read only when Defaults.ShowQrCode is on. warrantyInfo(0) is the
                    ' warranty and (1) its type, and the expiry date is computed only when a
                    ' warranty exists.
                    If Defaults.ShowQrCode Then
                        'Get Warranty Details
                        Dim warrantyInfo() As String = AppUtilities.GetProductWarranty(row("ItemId").ToString)

                        warranty = warrantyInfo(0)
                        warrantyType = warrantyInfo(1)

                        If Not warranty = String.Empty Then
                            ' The expiry date is computed from the product and the invoice date,
                            ' not the save date.
                            warrantyExpiry = AppUtilities.GetWarrantyExpiryDate(row("ItemId").ToString(), InvoiceDatePicker.Value.Date)
                        End If
                    End If

                    If invoiceType = "Bill of Supply" Then
                        If Defaults.InvoiceTemplate.Contains("A4") OrElse Defaults.InvoiceTemplate.Contains("A5") Then
                            printName = printName & " (HSN:" & hsn & ")"
                        End If
                    End If

                    ' ToString turns a DBNull cell into an empty string, so missing cells pass as
                    ' empty text. Quantities, prices and amounts are passed as the cell text.
                    unit = row("UoM").ToString
                    qty = row("Qty").ToString
                    discountPercent = row("DiscountPercent").ToString
                    salePrice = row("SalePrice").ToString
                    amount = row("TotalPrice").ToString
                    description = row("Description").ToString
                    serialNo = row("SerialNo").ToString
                    finalSalePrice = row("FinalSalePrice").ToString
                    mrp = row("MRP").ToString
                    expiryDate = row("ExpiryDate").ToString
                    uiUnit = row("UIUoM").ToString
                    uiQty = row("UIQty").ToString

                    ' Empty UI unit or quantity falls back to the stock unit and quantity, so
                    ' UIUoM and UIQty are never blank.
                    If uiUnit = String.Empty Then
                        ' Example: a line with Qty 12 and Unit PCS but no UI values stores UIUoM
                        ' PCS and UIQty 12.
                        uiUnit = unit
                    End If

                    If uiQty = String.Empty Then
                        uiQty = qty
                    End If

                    ' Per-line tax rates are kept only for GST invoices with _rowIndex 0 or 1.
                    ' DBNull.Value.ToString returns an empty string, so the other cases pass ""
                    ' and not a database NULL.
                    If invoiceType = "GST" Then
                        If _rowIndex = 1 OrElse _rowIndex = 0 Then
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
                    Else
                        cgstRate = DBNull.Value.ToString
                        sgstRate = DBNull.Value.ToString
                        igstRate = DBNull.Value.ToString
                        cessRate = DBNull.Value.ToString
                    End If

                    Using cmd As New SqlCeCommand
                        With cmd
                            .Transaction = transaction
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@InvTranId", invoiceTranId)
                            .Parameters.AddWithValue("@InvoiceNo", details.DocumentNo)
                            .Parameters.AddWithValue("@ItemSerialNo", itemSerialNo)
                            .Parameters.AddWithValue("@ItemId", itemId)
                            .Parameters.AddWithValue("@ItemName", itemName)
                            .Parameters.AddWithValue("@Qty", qty)
                            .Parameters.AddWithValue("@Unit", unit)
                            .Parameters.AddWithValue("@SalePrice", salePrice)
                            .Parameters.AddWithValue("@UIQty", uiQty)
                            .Parameters.AddWithValue("@UIUoM", uiUnit)
                            ' An MRP of zero or blank is stored as NULL.
                            If Val(mrp) = 0 OrElse mrp = "" Then
                                ' Val of text such as "0.00" is 0, so a zero MRP in any written
                                ' form stores NULL.
                                .Parameters.AddWithValue("@MRP", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@MRP", mrp)
                            End If
                            If expiryDate = String.Empty Then
                                .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                            Else
                                ' CDate converts the expiry text using the current culture's date
                                ' format.
                                .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(expiryDate)
                            End If
                            ' Without a warranty all three warranty columns are NULL. With one,
                            ' warrantyExpiry is the date computed for this row.
                            If warranty = String.Empty Then
                                .Parameters.AddWithValue("@Warranty", DBNull.Value)
                                .Parameters.AddWithValue("@WarrantyType", DBNull.Value)
                                .Parameters.AddWithValue("@WarrantyExpiry", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@Warranty", warranty)
                                .Parameters.AddWithValue("@WarrantyType", warrantyType)
                                .Parameters.AddWithValue("@WarrantyExpiry", SqlDbType.DateTime).Value = warrantyExpiry
                            End If

                            ' The line's Discount column takes DiscountPercent, a percentage,
                            ' while the header's DiscountAmt holds an amount.
                            .Parameters.AddWithValue("@Discount", discountPercent)
                            .Parameters.AddWithValue("@Amount", amount)
                            .Parameters.AddWithValue("@CGSTRate", cgstRate)
                            .Parameters.AddWithValue("@SGSTRate", sgstRate)
                            .Parameters.AddWithValue("@IGSTRate", igstRate)
                            .Parameters.AddWithValue("@CessRate", cessRate)
                            .Parameters.AddWithValue("@Description", description)
                            ' Every line of one invoice carries the same stockTrackerId.
                            .Parameters.AddWithValue("@StockTrackerId", stockTrackerId)
                            .Parameters.AddWithValue("@SerialNo", serialNo)
                            ' IsIGSTInvoice is the same for every line of one invoice, since it
                            ' comes from _isSameState.
                            .Parameters.AddWithValue("@IsIGSTInvoice", isIgstInvoice)

                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                        End With

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 10 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 10")
                            Exit Sub
                        End Try
                    End Using

                    If Not AppUtilities.IsPrintDescEnabled(itemId) Then
                        description = String.Empty
                    End If

                    Dim serialShown As Boolean = False

                    If Not serialNo = "" Then
                        If AppUtilities.IsPrintSerialEnabled(itemId) Then
                            serialShown = True
                            If Not description = String.Empty Then
                                description = description & Environment.NewLine & SerialNoLabel & serialNo
                            Else
                                description = SerialNoLabel & serialNo
                            End If
                        End If
                    End If

                    If Defaults.ShowUnitColumn = True Then
                        If Not expiryDate = String.Empty Then
                            If AppUtilities.IsPrintExpiryEnabled(itemId) Then
                                If serialShown Then
                                    description = description & " Expiry Date : " & Format(CDate(expiryDate), "dd/MMM/yyyy")
                                Else
                                    If description = String.Empty Then
                                        description = description & "Expiry Date : " & Format(CDate(expiryDate), "dd/MMM/yyyy")
                                    Else
                                        description = description & Environment.NewLine & "Expiry Date : " & Format(CDate(expiryDate), "dd/MMM/yyyy")
                                    End If
                                End If
                            End If
                        End If
                    End If

                Next


                ' to Remove All Entries From Sub Data If Invoice Was in EDIT Mode
                If Not _documentNumber = String.Empty Then
                    ' On edit, subtotals are rebuilt from TaxRows, just as the lines are.
                    sql = String.Empty
                    sql = sql & "Delete from SaleInvoiceSubTotals where InvoiceTranId = @Id"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
                        cmd.Parameters.AddWithValue("@Id", _documentNumber)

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
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 13")
                            Exit Sub
                        End Try
                    End Using
                End If

                'INSERT INVOICE SUB TOTALS
                sql = String.Empty
                ' One subtotal row is written per TaxRows entry, so an empty TaxRows writes no
                ' subtotals.
                sql = sql & "INSERT INTO SaleInvoiceSubTotals (InvoiceTranId, InvoiceNo, TotalName, TotalAmount) "
                sql = sql & "VALUES (@InvoiceTranId, @InvoiceNo, @TotalName, @TotalAmount)"

                ' Each TaxRows row becomes one subtotal row. Its "Text" is stored as the name and
                ' its "Amount" as the value.
                For Each taxRow As DataRow In TaxRows.Rows
                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
                        With cmd
                            .Parameters.AddWithValue("@InvoiceTranId", invoiceTranId)
                            .Parameters.AddWithValue("@InvoiceNo", details.DocumentNo)
                            ' Text and Amount are both taken as cell text through ToString.
                            .Parameters.AddWithValue("@TotalName", taxRow("Text").ToString)
                            .Parameters.AddWithValue("@TotalAmount", taxRow("Amount").ToString)
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 14 RB")
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 14")
                            Exit Sub
                        End Try
                    End Using
                Next

                'NOTE
                'NO NEED TO SAVE SERIAL NUMBER AND WARRANTY INFORMATION OF ITEMS
                'AS SERIAL NUMBER CAN BE FETECHED FROM SERIAL NUMBER REGISTER
                'AND WARRANTY CAN BE IMPLIED

                'Delete existing register entry if in Update Mode
                sql = String.Empty
                ' Stock moves are found by stockTrackerId. For an edit that is the tracker read
                ' back from the saved invoice, so only this invoice's moves are removed.
                If Not _documentNumber = String.Empty Then
                    ' stockTrackerId here is the value read back from the header, so the delete
                    ' matches the stock moves written by this invoice's earlier save.
                    sql = sql & "Delete from ItemRegister WHERE StockTrackerId = @StockTrackerId"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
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
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 16")
                            Exit Sub
                        End Try

                    End Using
                End If

                ' description is reused as the ledger text, for example "GST Sale (Invoice No.:
                ' 12)". The stock and customer register rows below share it.
                description = String.Format("{0} Sale (Invoice No.: {1})", invoiceType, details.DocumentNo)


                'OPEN INVENTORY REGISTER TO INSERT ITEM HISTORY
                sql = String.Empty
                ' Each stock move is a debit-quantity row tagged with the invoice Id, the invoice
                ' type and the shared tracker.
                sql = sql & "INSERT INTO ItemRegister (Type, TranId, TranType, TranDate, ItemId, Description, DrQty, StockTrackerId, CreatedBy, CreatedOn) "
                sql = sql & "VALUES (@Type, @TranId, @TranType, @TranDate, @ItemId, @Description, @DrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"


                ' One debit quantity row is written per line, using Qty and not UIQty.
                For Each itemRow As DataRow In _itemsTable.Rows
                    itemId = itemRow("ItemId").ToString
                    qty = itemRow("Qty").ToString
                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
                        With cmd
                            ' Type is always "SALE", while TranType carries invoiceType, such as
                            ' "GST" or "Bill of Supply".
                            .Parameters.AddWithValue("@Type", "SALE")
                            .Parameters.AddWithValue("@TranId", invoiceTranId)
                            .Parameters.AddWithValue("@TranType", invoiceType)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                            .Parameters.AddWithValue("@ItemId", itemId)
                            .Parameters.AddWithValue("@Description", description)
                            ' The debit uses Qty, the stock quantity, so a line entered in another
                            ' UI unit still moves stock by its Qty value.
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
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 17")
                            Exit Sub
                        End Try
                    End Using
                Next


                'ADD ENTRY IN ACCOUNT REGISTER
                sql = String.Empty
                ' On edit, a customer sale updates its "Sale" ledger debit, or inserts one if none
                ' exists. A cash sale deletes any "Sale" debit, which covers an invoice changed
                ' from customer to cash.
                If Not _documentNumber = String.Empty Then

                    If BillToComboBox.SelectedItem = "Customer A/c" Then
                        'Debit Customer A/c
                        Dim entryExists As Boolean = False
                        ' The lookup matches TranType "Sale" and the invoice Id as text; only
                        ' whether a row exists is used.
                        sql = sql & "Select Id from AccountRegister WHERE TranType = @TranType and TranId = @TranId"

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            With cmd
                                .Parameters.AddWithValue("@TranType", "Sale")
                                .Parameters.AddWithValue("@TranId", invoiceTranId.ToString)
                            End With

                            Using reader As SqlCeDataReader = cmd.ExecuteReader()
                                If reader.Read Then
                                    entryExists = True
                                Else
                                    entryExists = False
                                End If
                            End Using
                        End Using

                        sql = String.Empty
                        If entryExists Then
                            ' The UPDATE also rewrites AccountType and AccountId, so changing the
                            ' customer on an edit moves the debit to the new customer.
                            sql = sql & "UPDATE AccountRegister SET AccountType = @AccountType, AccountId = @AccountId, TranDate = @TranDate, Description = @Description, DrAmt = @DrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                            sql = sql & "where TranType = @TranType and TranId = @TranId"
                        Else
                            sql = sql & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                            sql = sql & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                        End If

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            With cmd
                                .Parameters.AddWithValue("@AccountType", "CLIENT")
                                .Parameters.AddWithValue("@AccountId", details.ClientId)
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                                .Parameters.AddWithValue("@Description", description)
                                ' The debit is the full GrandTotal; payments and redemptions are
                                ' credited as separate ledger rows.
                                .Parameters.AddWithValue("@DrAmt", GrandTotal)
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
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 18")
                                Exit Sub
                            End Try
                        End Using
                    Else
                        'Remove Sale entry of counter sale
                        sql = sql & "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"
                        ' The delete uses the same TranType and TranId pair as the customer debit,
                        ' so on a cash invoice that never had one it removes nothing.
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            With cmd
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
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 19")
                                Exit Sub
                            End Try
                        End Using
                    End If
                Else
                    ' A new customer sale debits the client with GrandTotal. A new cash sale
                    ' writes no ledger debit.
                    If BillToComboBox.SelectedItem = "Customer A/c" Then
                        'SALE CUSTOMER ACCOUNT REGISTER
                        sql = sql & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                        sql = sql & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            With cmd
                                .Parameters.AddWithValue("@AccountType", "CLIENT")
                                ' A new customer sale posts its debit to details.ClientId, dated
                                ' with the invoice date.
                                .Parameters.AddWithValue("@AccountId", details.ClientId)
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                                .Parameters.AddWithValue("@Description", description)
                                .Parameters.AddWithValue("@DrAmt", GrandTotal)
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
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 20")
                                Exit Sub
                            End Try
                        End Using
                    End If
                End If

                'Remove Entry from Staff Commission If any.
                sql = String.Empty
                ' On edit with no staff selected, any commission row for the invoice is deleted.
                If Not _documentNumber = String.Empty Then
                    If soldBy = String.Empty Then
                        'Delete From StaffCommissions
                        sql = sql & "Delete from StaffCommissions WHERE InvTranId = @InvTranId"

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            ' InvTranId is passed as text, as in every StaffCommissions statement
                            ' here.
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
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 21")
                                Exit Sub
                            End Try
                        End Using
                    Else
                        '1. Check If Staff Sales Commission Is Applicable
                        '2. If applicable update/insert entry
                        Dim commissionEarned As String = String.Empty
                        ' commissionApplicable starts True and is cleared by a missing row, a
                        ' False or NULL flag, a NULL type or rate, or a start date after the
                        ' invoice date.
                        Dim commissionApplicable As Boolean = True

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            ' Commission needs an ACTIVE employee with a salary master row. No
                            ' matching row makes commissionApplicable False.
                            cmd.CommandText = "Select E.SalesCommApplicable, S.PoSSalesCommType, S.PoSSalesComm, S.PoSSalesFrom from EmployeeRegister E, StaffSalaryMaster S where E.EmpId = S.EmpId and E.EmpId = @EmpId and E.Status = 'ACTIVE'"
                            cmd.Parameters.AddWithValue("EmpId", soldBy)

                            Using reader As SqlCeDataReader = cmd.ExecuteReader()
                                ' Only the first joined row is read.
                                If reader.Read Then
                                    If IsDBNull(reader("SalesCommApplicable")) = False Then
                                        If reader("SalesCommApplicable") Then
                                            Dim commissionType As String = String.Empty
                                            Dim commissionValue As String = String.Empty

                                            If IsDBNull(reader("PoSSalesCommType")) = False Then
                                                commissionType = reader("PoSSalesCommType").ToString

                                                If IsDBNull(reader("PoSSalesComm")) = False Then
                                                    commissionValue = reader("PoSSalesComm").ToString

                                                    ' Only "Percentage Basis" yields an amount, computed
                                                    ' as (DiscountValue - Discount) * rate / 100. For
                                                    ' example, 10000 less 500 at 2 gives 190. Other
                                                    ' types leave commissionEarned empty.
                                                    If commissionType = "Percentage Basis" Then
                                                        ' CDec converts the rate text, so a stored rate of 2
                                                        ' becomes 0.02.
                                                        Dim commissionRate As Decimal = CDec(commissionValue) / 100

                                                        Dim commissionAmount As Decimal = (DiscountValue - Discount) * commissionRate
                                                        commissionEarned = commissionAmount.ToString()
                                                    End If
                                                Else
                                                    commissionApplicable = False
                                                End If
                                            Else
                                                commissionApplicable = False
                                            End If
                                        Else
                                            commissionApplicable = False
                                        End If
                                    Else
                                        commissionApplicable = False
                                    End If

                                    ' A commission start date later than the invoice date disables
                                    ' commission. The same date still qualifies.
                                    If IsDBNull(reader("PoSSalesFrom")) = False Then
                                        Dim commissionFrom As Date = reader("PoSSalesFrom")

                                        ' Example: a start date of the 10th with an invoice dated
                                        ' the 9th clears commission, while an invoice dated the
                                        ' 10th keeps it.
                                        If commissionFrom > InvoiceDatePicker.Value.Date Then
                                            commissionApplicable = False
                                        End If
                                    End If
                                Else
                                    reader.Close()
                                    commissionApplicable = False
                                End If
                            End Using
                        End Using

                        ' An existing commission row for the invoice is updated in place.
                        ' Otherwise a new one is inserted.
                        If commissionApplicable = True Then
                            'check if entry exist or not
                            Dim commissionExists As Boolean = False
                            ' sql was cleared before the staff branch, so this append yields just
                            ' the SELECT.
                            sql = sql & "Select Id from StaffCommissions WHERE InvTranId = @InvTranId"
                            Using cmd As New SqlCeCommand
                                cmd.Transaction = transaction
                                cmd.Connection = _connection
                                cmd.CommandType = CommandType.Text
                                cmd.CommandText = sql
                                cmd.Parameters.AddWithValue("@InvTranId", invoiceTranId.ToString)

                                Using reader As SqlCeDataReader = cmd.ExecuteReader()
                                    If reader.Read Then
                                        commissionExists = True
                                    Else
                                        commissionExists = False
                                    End If
                                End Using
                            End Using

                            sql = String.Empty
                            If commissionExists = True Then
                                'UPDATE ENTRY
                                sql = sql & "UPDATE StaffCommissions SET EmpId = @EmpId, TranDate = @TranDate, Description = @Description, Amount = @Amount, CommissionEarned = @CommissionEarned, FinalAmt = @FinalAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                                sql = sql & "where InvTranId = @InvTranId"
                            Else
                                'INSERT ENTRY
                                sql = sql & "INSERT INTO StaffCommissions (EmpId, TranDate, InvTranId, InvoiceNo, Description, Amount, CommissionEarned, FinalAmt, CreatedBy, CreatedOn) "
                                sql = sql & "VALUES (@EmpId, @TranDate, @InvTranId, @InvoiceNo, @Description, @Amount, @CommissionEarned, @FinalAmt, @CreatedBy, @CreatedOn)"
                            End If

                            ' An empty commissionEarned writes no row at all.
                            If Not commissionEarned = String.Empty Then
                                ' For a type other than "Percentage Basis", commissionApplicable
                                ' stays True but commissionEarned is empty, so on an edit an
                                ' existing commission row is neither updated nor deleted.
                                Using cmd As New SqlCeCommand
                                    cmd.Transaction = transaction
                                    cmd.Connection = _connection
                                    cmd.CommandType = CommandType.Text
                                    cmd.CommandText = sql
                                    With cmd
                                        .Parameters.AddWithValue("@EmpId", soldBy)
                                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                                        .Parameters.AddWithValue("@InvTranId", invoiceTranId.ToString)
                                        .Parameters.AddWithValue("@InvoiceNo", details.DocumentNo)
                                        .Parameters.AddWithValue("@Description", String.Format("{0} Sale (Invoice No.: {1})", invoiceType, details.DocumentNo))
                                        ' Amount stores DiscountValue and FinalAmt stores
                                        ' GrandTotal; the commission itself was computed from
                                        ' DiscountValue less Discount.
                                        .Parameters.AddWithValue("@Amount", DiscountValue)
                                        .Parameters.AddWithValue("@CommissionEarned", commissionEarned)
                                        .Parameters.AddWithValue("@FinalAmt", GrandTotal)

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
                                        If _connection.State = ConnectionState.Open Then
                                            _connection.Close()
                                        End If
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 22")
                                        Exit Sub
                                    End Try
                                End Using
                            End If
                        Else
                            ' On edit, a staff member who no longer qualifies has the invoice's
                            ' commission row removed.
                            sql = String.Empty
                            'Delete From StaffCommissions
                            sql = sql & "Delete from StaffCommissions WHERE InvTranId = @InvTranId"

                            Using cmd As New SqlCeCommand
                                cmd.Transaction = transaction
                                cmd.Connection = _connection
                                cmd.CommandType = CommandType.Text
                                cmd.CommandText = sql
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
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 23")
                                    Exit Sub
                                End Try
                            End Using
                        End If
                    End If
                Else
                    '1. Check If Staff Sales Commission Is Applicable
                    '2. If applicable insert entry
                    If Not soldBy = String.Empty Then
                        ' A new invoice uses the same eligibility read as an edit, but there is no
                        ' existing row to update or delete.
                        Dim commissionEarned As String = String.Empty
                        Dim commissionApplicable As Boolean = True

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = "Select E.SalesCommApplicable, S.PoSSalesCommType, S.PoSSalesComm, S.PoSSalesFrom from EmployeeRegister E, StaffSalaryMaster S where E.EmpId = S.EmpId and E.EmpId = @EmpId and E.Status = 'ACTIVE'"
                            cmd.Parameters.AddWithValue("EmpId", soldBy)

                            Using reader As SqlCeDataReader = cmd.ExecuteReader()
                                If reader.Read Then
                                    If IsDBNull(reader("SalesCommApplicable")) = False Then
                                        If reader("SalesCommApplicable") Then
                                            Dim commissionType As String = String.Empty
                                            Dim commissionValue As String = String.Empty

                                            If IsDBNull(reader("PoSSalesCommType")) = False Then
                                                commissionType = reader("PoSSalesCommType").ToString

                                                If IsDBNull(reader("PoSSalesComm")) = False Then
                                                    commissionValue = reader("PoSSalesComm").ToString

                                                    If commissionType = "Percentage Basis" Then
                                                        Dim commissionRate As Decimal = CDec(commissionValue) / 100

                                                        Dim commissionAmount As Decimal = (DiscountValue - Discount) * commissionRate
                                                        commissionEarned = commissionAmount.ToString()
                                                    End If
                                                Else
                                                    commissionApplicable = False
                                                End If
                                            Else
                                                commissionApplicable = False
                                            End If
                                        Else
                                            commissionApplicable = False
                                        End If
                                    Else
                                        commissionApplicable = False
                                    End If

                                    If IsDBNull(reader("PoSSalesFrom")) = False Then
                                        Dim commissionFrom As Date = reader("PoSSalesFrom")

                                        If commissionFrom > InvoiceDatePicker.Value.Date Then
                                            commissionApplicable = False
                                        End If
                                    End If
                                Else
                                    reader.Close()
                                    commissionApplicable = False
                                End If
                            End Using
                        End Using

                        ' No existence check is made for a new invoice; an applicable commission
                        ' with a non-empty amount is inserted directly.
                        If commissionApplicable = True Then
                            sql = String.Empty
                            'INSERT NEW ENTRY
                            sql = sql & "INSERT INTO StaffCommissions (EmpId, TranDate, InvTranId, InvoiceNo, Description, Amount, CommissionEarned, FinalAmt, CreatedBy, CreatedOn) "
                            sql = sql & "VALUES (@EmpId, @TranDate, @InvTranId, @InvoiceNo, @Description, @Amount, @CommissionEarned, @FinalAmt, @CreatedBy, @CreatedOn)"

                            If Not commissionEarned = String.Empty Then
                                Using cmd As New SqlCeCommand
                                    cmd.Transaction = transaction
                                    cmd.Connection = _connection
                                    cmd.CommandType = CommandType.Text
                                    cmd.CommandText = sql
                                    With cmd
                                        .Parameters.AddWithValue("@EmpId", soldBy)
                                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                                        .Parameters.AddWithValue("@InvTranId", invoiceTranId.ToString)
                                        .Parameters.AddWithValue("@InvoiceNo", details.DocumentNo)
                                        .Parameters.AddWithValue("@Description", String.Format("{0} Sale (Invoice No.: {1})", invoiceType, details.DocumentNo))
                                        .Parameters.AddWithValue("@Amount", DiscountValue)
                                        .Parameters.AddWithValue("@CommissionEarned", commissionEarned)
                                        .Parameters.AddWithValue("@FinalAmt", GrandTotal)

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
                                        If _connection.State = ConnectionState.Open Then
                                            _connection.Close()
                                        End If
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 24")
                                        Exit Sub
                                    End Try
                                End Using
                            End If
                        End If
                    End If
                End If

                Dim paymentDescription As String = String.Empty
                Dim paymentMode As String = String.Empty
                ' The reference text is stored as PaymentRef even for a mode whose description
                ' ignores it, such as "Cash".
                Dim paymentRef As String = Trim(TransactionIdBox.Text)
                ' paidAmount keeps the trimmed text, later used as the ledger credit amount.
                Dim paidAmount As String = Trim(AmountPaidBox.Text)
                ' For invoice number 12 the remarks read "Sale Invoice (Invoice No. 12)".
                Dim paymentRemarks As String = "Sale Invoice (Invoice No. " & details.DocumentNo & ")"

                ' The mode and description are built from the selected payment mode. Any mode not
                ' listed is stored by its own text and described as "Bank Payment". The reference
                ' is appended only when entered.
                Select Case PaymentModeBox.SelectedItem
                    ' Example: mode "Cheque" with reference 004512 gives "Cheque Payment (Cheque
                    ' No. : 004512)", while "Cash" leaves any reference out of the description.
                    Case "Cash"
                        paymentDescription = "Cash Payment"
                        paymentMode = "Cash"
                    Case "Cheque"
                        paymentMode = "Cheque"
                        paymentDescription = "Cheque Payment"
                        If Not Trim(TransactionIdBox.Text) = "" Then
                            paymentDescription = paymentDescription & " (Cheque No. : " & paymentRef & ")"
                        End If
                    Case "Card Payment"
                        ' The list text "Card Payment" is stored as mode "Card"; the other named
                        ' modes store their list text unchanged.
                        paymentMode = "Card"
                        paymentDescription = "Card Payment"
                        If Not Trim(TransactionIdBox.Text) = "" Then
                            paymentDescription = paymentDescription & " (Ending with " & paymentRef & ")"
                        End If
                    Case "Mobile Wallet"
                        paymentMode = "Mobile Wallet"
                        paymentDescription = "Mobile Wallet Payment"
                        If Not Trim(TransactionIdBox.Text) = "" Then
                            paymentDescription = paymentDescription & " (Txn. ID : " & paymentRef & ")"
                        End If
                    Case "Demand Draft"
                        paymentMode = "Demand Draft"
                        paymentDescription = "Demand Draft Payment"
                        If Not Trim(TransactionIdBox.Text) = "" Then
                            paymentDescription = paymentDescription & " (DD No. : " & paymentRef & ")"
                        End If
                    Case "Bank Transfer"
                        paymentMode = "Bank Transfer"
                        paymentDescription = "Bank Transfer Payment"
                        If Not Trim(TransactionIdBox.Text) = "" Then
                            paymentDescription = paymentDescription & " (Txn. ID : " & paymentRef & ")"
                        End If
                    Case Else
                        ' An unlisted mode keeps its own list text as PaymentMode.
                        paymentMode = PaymentModeBox.SelectedItem.ToString
                        paymentDescription = "Bank Payment"
                        If Not Trim(TransactionIdBox.Text) = "" Then
                            paymentDescription = paymentDescription & " (Txn. ID : " & paymentRef & ")"
                        End If
                End Select

                ' paymentId holds the identity of the payment just inserted, which the matching
                ' ledger credit uses as TranId.
                Dim paymentId As Long
                ' existingPayments stays empty for a new invoice, so both payments then draw fresh
                ' receipt numbers.
                Dim existingPayments As New DataTable
                sql = String.Empty
                ' On edit, up to two earlier payments are matched by FirstPaymentId and
                ' SecondPaymentId. Payments linked to this invoice under other ids are left in
                ' place.
                If Not _documentNumber = String.Empty Then
                    'GET PAYMENT ID OF PAYMENTS DONE IN INVOICE
                    'AND DELETE ALL PAYMENT REGISTER ENTRIES SEPARATELY
                    sql = String.Empty
                    ' An unset payment id becomes "-1" instead of an empty string before it is
                    ' used as a parameter.
                    If FirstPaymentId = String.Empty Then
                        FirstPaymentId = "-1"
                    End If
                    If SecondPaymentId = String.Empty Then
                        SecondPaymentId = "-1"
                    End If

                    ' Receipt numbers are read before the rows are deleted, so the re-inserted
                    ' payments can keep them. The query has no ORDER BY, so which old number goes
                    ' to the first payment follows the row order the engine returns.
                    sql = "Select Id, ReceiptNo from PaymentRegister where InvoiceTranId = @InvoiceTranId and (Id = @Id1 OR Id = @Id2)"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
                        With cmd
                            .Parameters.AddWithValue("@InvoiceTranId", invoiceTranId.ToString)
                            ' Both ids are matched together with the invoice Id, so a stale id
                            ' belonging to another invoice matches nothing.
                            .Parameters.AddWithValue("@Id1", FirstPaymentId)
                            .Parameters.AddWithValue("@Id2", SecondPaymentId)
                        End With

                        ' The adapter runs the command on the transaction, and Fill loads the rows
                        ' into existingPayments before the delete below removes them.
                        Using adapter As New SqlCeDataAdapter(cmd)
                            adapter.Fill(existingPayments)
                        End Using
                    End Using


                    sql = "Delete from PaymentRegister where InvoiceTranId = @InvoiceTranId and (Id = @Id1 OR Id = @Id2)"
                    Using cmd As New SqlCeCommand
                        cmd.Transaction = transaction
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sql
                        With cmd
                            .Parameters.AddWithValue("@InvoiceTranId", invoiceTranId.ToString)
                            .Parameters.AddWithValue("@Id1", FirstPaymentId)
                            .Parameters.AddWithValue("@Id2", SecondPaymentId)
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
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30")
                            Exit Sub
                        End Try
                    End Using

                    sql = String.Empty
                    ' Each deleted payment also loses its "Payments" ledger credit, which is found
                    ' by the old payment id.
                    sql = "Delete from AccountRegister where TranId = @TranId and TranType = @TranType"

                    ' One ledger delete runs per payment row found before the delete; with no rows
                    ' found, none run.
                    For Each paymentRow As DataRow In existingPayments.Rows
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            With cmd
                                .Parameters.AddWithValue("@TranId", paymentRow("Id").ToString)
                                .Parameters.AddWithValue("@TranType", "Payments")
                            End With

                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 30.1 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30.1")
                                Exit Sub
                            End Try
                        End Using
                    Next
                End If

                'INSERT ENTRY IN THE PAYMENT REGISTER IF PAYMENT MADE
                If Val(AmountPaidBox.Text) > 0 Then
                    Dim receiptNo As String
                    Dim nextReceiptSeq As String
                    Dim resetReceiptMonthly As Boolean = False
                    ' receiptResetDate defaults to Now and is replaced only by a non-NULL
                    ' ReceiptIDResetDate; it and the reset flag are both passed to ExpandTemplate
                    ' and IncrementCounter.
                    Dim receiptResetDate As DateTime = Now

                    ' An old receipt number is reused when one is left. The used row is removed
                    ' right away, so the second payment below takes the next remaining number and
                    ' does not repeat this one.
                    If existingPayments.Rows.Count > 0 Then
                        receiptNo = existingPayments.Rows(0).Item("ReceiptNo").ToString

                        'YOU HAVE TO REMOVE ROW AS IT WILL MISLEAD FOLLOWING CODES
                        existingPayments.Rows(0).Delete()
                        ' With two old rows, the first payment takes row 0's number and
                        ' AcceptChanges drops that row, leaving one row for the second payment;
                        ' with only one old row, the second payment gets a fresh number.
                        existingPayments.AcceptChanges()
                    Else
                        'GENERATE NEW SEQUENCE NO. AND INSERT ITEM
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = "Select ReceiptNoSeq, ReceiptNoFormat, ResetReceiptSeqMonthly, ReceiptIDResetDate from AppSettings"

                            Using reader As SqlCeDataReader = cmd.ExecuteReader()
                                If reader.Read Then
                                    If IsDBNull(reader("ResetReceiptSeqMonthly")) = False Then
                                        If reader("ResetReceiptSeqMonthly") Then
                                            resetReceiptMonthly = True
                                        Else
                                            resetReceiptMonthly = False
                                        End If
                                    End If

                                    If IsDBNull(reader("ReceiptIDResetDate")) = False Then
                                        receiptResetDate = reader("ReceiptIDResetDate")
                                    End If

                                    ' The receipt number comes from the sequence and format. The
                                    ' sequence advances through IncrementCounter, and either
                                    ' column being non-NULL is enough to continue.
                                    If IsDBNull(reader("ReceiptNoSeq")) = False Or IsDBNull(reader("ReceiptNoFormat")) = False Then
                                        ' Both calls receive the same ReceiptNoSeq as read, and
                                        ' the value written back to AppSettings is the
                                        ' IncrementCounter result, nextReceiptSeq.
                                        receiptNo = TemplateFormatter.ExpandTemplate(reader("ReceiptNoSeq"), reader("ReceiptNoFormat"), resetReceiptMonthly, receiptResetDate)
                                        nextReceiptSeq = TemplateFormatter.IncrementCounter(reader("ReceiptNoSeq"), resetReceiptMonthly, receiptResetDate)
                                    Else
                                        reader.Close()
                                        ' Here Rollback and Close run without a surrounding Try,
                                        ' and the warning is shown after the connection is closed.
                                        transaction.Rollback()
                                        _connection.Close()
                                        MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                Else
                                    reader.Close()
                                    transaction.Rollback()
                                    _connection.Close()
                                    MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            End Using
                        End Using

                        sql = String.Empty
                        ' With monthly reset on and a new sequence of "1", the receipt reset date
                        ' moves to the first day of the following month, as for invoice numbers.
                        If resetReceiptMonthly And nextReceiptSeq = "1" Then
                            sql = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq, ReceiptIDResetDate = @ReceiptIDResetDate"
                        Else
                            sql = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq"
                        End If

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            With cmd
                                .Parameters.AddWithValue("@ReceiptNoSeq", nextReceiptSeq)
                                ' The date parameter is always added, but only the first UPDATE
                                ' text uses it.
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
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30")
                                Exit Sub
                            End Try
                        End Using
                    End If


                    sql = String.Empty
                    sql = sql & "INSERT INTO PaymentRegister (TranDate, FullName, MobileNo, AccountType, AccountId, ReceiptNo, PaymentMode, PaymentRef, Description, Amount, InvoiceTranId, Remarks, CreatedBy, CreatedOn) "
                    sql = sql & "VALUES (@TranDate, @FullName, @MobileNo, @AccountType, @AccountId, @ReceiptNo, @PaymentMode, @PaymentRef, @Description, @Amount, @InvoiceTranId, @Remarks, @CreatedBy, @CreatedOn)"

                    'INSERT Payment
                    Using cmd As New SqlCeCommand
                        With cmd
                            .Transaction = transaction
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            ' The payment is dated by PaymentDatePicker, which can differ from the
                            ' invoice date.
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = PaymentDatePicker.Value.Date
                            .Parameters.AddWithValue("@FullName", details.CustomerName)
                            .Parameters.AddWithValue("@MobileNo", details.MobileNo)
                            ' A cash sale records the payment under AccountType "SALE" with no
                            ' account id.
                            If details.ClientId = String.Empty Then
                                .Parameters.AddWithValue("@AccountType", "SALE")
                                .Parameters.AddWithValue("@AccountId", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@AccountType", "CLIENT")
                                .Parameters.AddWithValue("@AccountId", details.ClientId)
                            End If
                            ' receiptNo is either a reused old number or the one just built from
                            ' AppSettings.
                            .Parameters.AddWithValue("@ReceiptNo", receiptNo)
                            .Parameters.AddWithValue("@PaymentMode", paymentMode)
                            .Parameters.AddWithValue("@PaymentRef", paymentRef)
                            .Parameters.AddWithValue("@Description", paymentDescription)
                            ' Amount is the trimmed text of AmountPaidBox; this branch runs only
                            ' when Val of that text is above 0.
                            .Parameters.AddWithValue("@Amount", Trim(AmountPaidBox.Text))
                            ' InvoiceTranId links the payment to the invoice, and the next edit's
                            ' lookup matches on it together with the payment ids.
                            .Parameters.AddWithValue("@InvoiceTranId", invoiceTranId.ToString)
                            .Parameters.AddWithValue("@Remarks", paymentRemarks)

                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                            cmd.CommandText = "Select @@IDENTITY"
                            ' The payment identity becomes the TranId of the ledger credit, which
                            ' ties the two rows together for the delete on the next edit.
                            paymentId = Convert.ToInt32(cmd.ExecuteScalar)
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 31 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 31")
                            Exit Sub
                        End Try
                    End Using

                    'ENTER IN ACCOUNT REGISTER AGAINST RECEIPT INSERTION
                    If details.ClientId <> String.Empty Then
                        ' Only customer payments get a ledger credit; a cash payment is kept in
                        ' PaymentRegister alone.
                        sql = String.Empty
                        sql = sql & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                        sql = sql & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            With cmd
                                .Parameters.AddWithValue("@AccountType", "CLIENT")
                                .Parameters.AddWithValue("@AccountId", details.ClientId)
                                ' The credit is dated with the payment date, like the payment row
                                ' it belongs to.
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = PaymentDatePicker.Value.Date
                                .Parameters.AddWithValue("@Description", paymentDescription)
                                .Parameters.AddWithValue("@CrAmt", paidAmount)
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
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 32")
                                Exit Sub
                            End Try
                        End Using
                    End If
                End If

                Dim secondDescription As String = String.Empty
                Dim secondMode As String = String.Empty
                Dim secondRef As String = Trim(TransactionIdBox2.Text)
                Dim secondAmount As String = Trim(AmountPaidBox2.Text)
                Dim secondRemarks As String = "Sale Invoice (Invoice No. " & details.DocumentNo & ")"

                ' The second mode maps to mode and description text exactly as the first one does.
                Select Case PaymentModeBox2.SelectedItem
                    Case "Cash"
                        secondDescription = "Cash Payment"
                        secondMode = "Cash"
                    Case "Cheque"
                        secondMode = "Cheque"
                        secondDescription = "Cheque Payment"
                        If Not Trim(TransactionIdBox2.Text) = "" Then
                            secondDescription = secondDescription & " (Cheque No. : " & secondRef & ")"
                        End If
                    Case "Card Payment"
                        secondMode = "Card"
                        secondDescription = "Card Payment"
                        If Not Trim(TransactionIdBox2.Text) = "" Then
                            secondDescription = secondDescription & " (Ending with " & secondRef & ")"
                        End If
                    Case "Mobile Wallet"
                        secondMode = "Mobile Wallet"
                        secondDescription = "Mobile Wallet Payment"
                        If Not Trim(TransactionIdBox2.Text) = "" Then
                            secondDescription = secondDescription & " (Txn. ID : " & secondRef & ")"
                        End If
                    Case "Demand Draft"
                        secondMode = "Demand Draft"
                        secondDescription = "Demand Draft Payment"
                        If Not Trim(TransactionIdBox2.Text) = "" Then
                            secondDescription = secondDescription & " (DD No. : " & secondRef & ")"
                        End If
                    Case "Bank Transfer"
                        secondMode = "Bank Transfer"
                        secondDescription = "Bank Transfer Payment"
                        If Not Trim(TransactionIdBox2.Text) = "" Then
                            secondDescription = secondDescription & " (Txn. ID : " & secondRef & ")"
                        End If
                    Case Else
                        secondMode = PaymentModeBox2.SelectedItem.ToString
                        secondDescription = "Bank Payment"
                        If Not Trim(TransactionIdBox2.Text) = "" Then
                            secondDescription = secondDescription & " (Txn. ID : " & secondRef & ")"
                        End If
                End Select

                ' The second payment repeats the first one's steps with PaymentDatePicker2 and its
                ' own mode and amount. It reuses any old receipt number still left in
                ' existingPayments.
                If Val(AmountPaidBox2.Text) > 0 Then
                    Dim receiptNo As String
                    Dim nextReceiptSeq As String
                    Dim resetReceiptMonthly As Boolean = False
                    Dim receiptResetDate As DateTime = Now

                    If existingPayments.Rows.Count > 0 Then
                        receiptNo = existingPayments.Rows(0).Item("ReceiptNo").ToString

                        'YOU HAVE TO REMOVE ROW AS IT WILL MISLEAD FOLLOWING CODES
                        existingPayments.Rows(0).Delete()
                        existingPayments.AcceptChanges()
                    Else
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            ' When both payments need new numbers, this read sees the ReceiptNoSeq
                            ' already written for the first payment in the same transaction, so
                            ' the second receipt is built from that stored value.
                            cmd.CommandText = "Select ReceiptNoSeq, ReceiptNoFormat, ResetReceiptSeqMonthly, ReceiptIDResetDate from AppSettings"

                            Using reader As SqlCeDataReader = cmd.ExecuteReader()
                                If reader.Read Then
                                    If IsDBNull(reader("ResetReceiptSeqMonthly")) = False Then
                                        If reader("ResetReceiptSeqMonthly") Then
                                            resetReceiptMonthly = True
                                        Else
                                            resetReceiptMonthly = False
                                        End If
                                    End If

                                    If IsDBNull(reader("ReceiptIDResetDate")) = False Then
                                        receiptResetDate = reader("ReceiptIDResetDate")
                                    End If

                                    If IsDBNull(reader("ReceiptNoSeq")) = False Or IsDBNull(reader("ReceiptNoFormat")) = False Then
                                        receiptNo = TemplateFormatter.ExpandTemplate(reader("ReceiptNoSeq"), reader("ReceiptNoFormat"), resetReceiptMonthly, receiptResetDate)
                                        nextReceiptSeq = TemplateFormatter.IncrementCounter(reader("ReceiptNoSeq"), resetReceiptMonthly, receiptResetDate)
                                    Else
                                        reader.Close()
                                        transaction.Rollback()
                                        _connection.Close()
                                        MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                Else
                                    reader.Close()
                                    transaction.Rollback()
                                    _connection.Close()
                                    MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                            End Using
                        End Using

                        sql = String.Empty
                        If resetReceiptMonthly And nextReceiptSeq = "1" Then
                            sql = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq, ReceiptIDResetDate = @ReceiptIDResetDate"
                        Else
                            sql = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq"
                        End If

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            With cmd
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
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30")
                                Exit Sub
                            End Try
                        End Using
                    End If


                    sql = String.Empty
                    sql = sql & "INSERT INTO PaymentRegister (TranDate, FullName, MobileNo, AccountType, AccountId, ReceiptNo, PaymentMode, PaymentRef, Description, Amount, InvoiceTranId, Remarks, CreatedBy, CreatedOn) "
                    sql = sql & "VALUES (@TranDate, @FullName, @MobileNo, @AccountType, @AccountId, @ReceiptNo, @PaymentMode, @PaymentRef, @Description, @Amount, @InvoiceTranId, @Remarks, @CreatedBy, @CreatedOn)"

                    'INSERT Payment
                    Using cmd As New SqlCeCommand
                        With cmd
                            .Transaction = transaction
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            ' The second payment is dated by PaymentDatePicker2, independently of
                            ' the first payment and the invoice.
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = PaymentDatePicker2.Value.Date
                            .Parameters.AddWithValue("@FullName", details.CustomerName)
                            .Parameters.AddWithValue("@MobileNo", details.MobileNo)
                            If details.ClientId = String.Empty Then
                                .Parameters.AddWithValue("@AccountType", "SALE")
                                .Parameters.AddWithValue("@AccountId", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@AccountType", "CLIENT")
                                .Parameters.AddWithValue("@AccountId", details.ClientId)
                            End If
                            .Parameters.AddWithValue("@ReceiptNo", receiptNo)
                            .Parameters.AddWithValue("@PaymentMode", secondMode)
                            .Parameters.AddWithValue("@PaymentRef", secondRef)
                            .Parameters.AddWithValue("@Description", secondDescription)
                            .Parameters.AddWithValue("@Amount", Trim(AmountPaidBox2.Text))
                            .Parameters.AddWithValue("@InvoiceTranId", invoiceTranId.ToString)
                            .Parameters.AddWithValue("@Remarks", secondRemarks)

                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                            cmd.CommandText = "Select @@IDENTITY"
                            ' paymentId is overwritten with the second payment's identity, which
                            ' its own ledger credit uses as TranId.
                            paymentId = Convert.ToInt32(cmd.ExecuteScalar)
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 31 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 31")
                            Exit Sub
                        End Try
                    End Using

                    'ENTER IN ACCOUNT REGISTER AGAINST RECEIPT INSERTION
                    If details.ClientId <> String.Empty Then
                        sql = String.Empty
                        sql = sql & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                        sql = sql & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            With cmd
                                .Parameters.AddWithValue("@AccountType", "CLIENT")
                                .Parameters.AddWithValue("@AccountId", details.ClientId)
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = PaymentDatePicker2.Value.Date
                                .Parameters.AddWithValue("@Description", secondDescription)
                                .Parameters.AddWithValue("@CrAmt", secondAmount)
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
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 32")
                                Exit Sub
                            End Try
                        End Using
                    End If
                End If

                'TCS Register
                sql = String.Empty
                ' The TCS row is deleted for new invoices too, where it matches nothing, so both
                ' cases end with at most one fresh row.
                sql = sql & "Delete from TCSRegister where TranId = @Id and TranType = 'SALE'"

                'DELETE EXISTING ENTRY
                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    ' The invoice Id is the TranId key, the same one the insert below writes.
                    cmd.Parameters.AddWithValue("@Id", invoiceTranId)

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice S 32.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice S 32.1")
                        Exit Sub
                    End Try
                End Using

                ' With ShowTax off, no TCS row is written, and the delete above leaves the invoice
                ' without one.
                If Defaults.ShowTax Then
                    ' The register row depends on the TcsCombo selection, while the SaleInvoices
                    ' TCS columns above depend on TcsAmount being positive.
                    If TcsCombo.SelectedIndex > 0 Then
                        'INSERT NEW ENTRY
                        Dim tcsRate As Decimal = CDec(BillingData.GetTcsRate(CStr(TcsCombo.SelectedValue)))

                        sql = String.Empty
                        sql = sql & "INSERT INTO TCSRegister (TranDate, CustomerName, DocumentNo, TranType, TotalValue, TotalTaxCollected, TaxName, TCSRate, TranId, CreatedBy, CreatedOn) "
                        sql = sql & "VALUES (@TranDate, @CustomerName, @DocumentNo, @TranType, @TotalValue, @TotalTaxCollected, @TaxName, @TCSRate, @TranId, @CreatedBy, @CreatedOn)"

                        'INSERT TCS
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            With cmd
                                ' TranDate follows the AddWithValue pattern with the type as
                                ' value, and Value is then overwritten with the invoice date.
                                .Parameters.AddWithValue("@TranDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                                .Parameters.AddWithValue("@CustomerName", details.CustomerName)
                                .Parameters.AddWithValue("@DocumentNo", details.DocumentNo)
                                .Parameters.AddWithValue("@TranType", "SALE")
                                ' The taxable value excludes the collected TCS. For example, a
                                ' total of 10100 with 100 TCS gives 10000.
                                .Parameters.AddWithValue("@TotalValue", GrandTotal - TcsAmount)
                                .Parameters.AddWithValue("@TotalTaxCollected", TcsAmount)
                                .Parameters.AddWithValue("@TaxName", TcsCombo.SelectedValue)
                                ' tcsRate is the Decimal that GetTcsRate returns for the selected
                                ' key.
                                .Parameters.AddWithValue("@TCSRate", tcsRate)
                                .Parameters.AddWithValue("@TranId", invoiceTranId)

                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With

                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice S 32.3 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice S 32.3")
                                Exit Sub
                            End Try
                        End Using
                    End If
                End If

                '--------------INSERT/UPDATE AMOUNT Paid
                sql = String.Empty
                Dim paymentStatus As String = "UNPAID"
                ' Status is "PAID" when both paid amounts plus the redemption value reach
                ' GrandTotal. For example, 600 + 300 + 100 against 1000 is PAID, and anything
                ' short is "UNPAID".
                If CDec(Val(AmountPaidBox.Text) + Val(Trim(AmountPaidBox2.Text)) + Val(_cardType)) >= GrandTotal Then
                    paymentStatus = "PAID"
                End If

                sql = String.Empty
                ' Status is written by a separate UPDATE after the other rows, using the invoice
                ' Id for both new and edited invoices.
                sql = sql & "Update SaleInvoices set Status = @Status where Id = @Id"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    With cmd
                        .Parameters.AddWithValue("@Status", paymentStatus)
                        .Parameters.AddWithValue("@Id", invoiceTranId)
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 33 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 33")
                        Exit Sub
                    End Try
                End Using

                '--------- CHANGE STATUS OF LINKED DOCUMENT
                If _documentNumber = String.Empty Then
                    ' Both link fields must be non-empty, and an edit never changes the linked
                    ' document's status.
                    If Not DocLinkType = String.Empty And Not DocLinkId = String.Empty Then

                        sql = String.Empty
                        ' Link types other than "QUOT", "PINV" and "SO" leave sql empty and close
                        ' nothing.
                        Select Case DocLinkType
                            Case "QUOT"
                                sql = "Update QuotationRegister set isClosed = @isClosed where Id = @Id"
                            Case "PINV"
                                sql = "Update PerformaInvoiceRegister set isClosed = @isClosed where Id = @Id"
                            Case "SO"
                                sql = "Update SaleOrderRegister set isClosed = @isClosed where Id = @Id"
                        End Select

                        If Not sql = String.Empty Then
                            Using cmd As New SqlCeCommand
                                cmd.Transaction = transaction
                                cmd.Connection = _connection
                                cmd.CommandType = CommandType.Text
                                cmd.CommandText = sql
                                With cmd
                                    .Parameters.AddWithValue("@Id", DocLinkId)
                                    ' isClosed is set True here; this method never sets it back to
                                    ' False.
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
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 34")
                                    Exit Sub
                                End Try
                            End Using
                        End If
                    End If
                End If

                'Auto Save Delivery Terms-----------
                sql = String.Empty
                ' On new invoices, while DashboardForm.AutoFillDeliveryTerms is True, the
                ' delivery terms are stored as the auto-saved default. The untrimmed box text is
                ' what gets saved.
                If _documentNumber = String.Empty Then
                    If My.Forms.DashboardForm.AutoFillDeliveryTerms = True Then
                        sql = String.Empty
                        sql = sql & "UPDATE AppSettings SET AutoSavedDelTerms = @AutoSavedDelTerms"

                        'UPDATE DELIVERY TERMS IN APPSETTINGS
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            cmd.Parameters.AddWithValue("@AutoSavedDelTerms", DeliveryTermsBox.Text)

                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 35 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 35")
                                Exit Sub
                            End Try
                        End Using
                    End If
                End If

                ' CommitMode.Immediate flushes the committed changes to the database file at
                ' commit. Nothing below this point writes to the database inside the transaction.
                transaction.Commit(CommitMode.Immediate)

                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If

                ' _contactName keeps the saved invoice's Id as text, and the credit and debit note
                ' totals are reset after every save.
                _contactName = CStr(invoiceTranId)
                ' The credit and debit note totals go back to 0 after every successful save,
                ' whatever saveMode follows.
                CreditNoteTotal = 0
                DebitNoteTotal = 0

                If _documentNumber = String.Empty Then
                    ' _clientEmail takes the saved invoice number in both branches; a new save
                    ' also sets _isEditMode, while an edit sets _isLoaded.
                    _clientEmail = details.DocumentNo
                    _isEditMode = True
                    ' Messages go out only for new invoices with a mobile value of at least
                    ' 6000000000, and only after commit. A messaging failure can't undo the save.
                    If Trim(MobileTextBox.Text) <> "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                        ' A matching VendorCode with messaging on always sends, while the ElseIf
                        ' branch also needs a licence and BillingData.IsSmsAutoSend for the
                        ' "Invoice Generated" event.
                        If Defaults.VendorCode = "HITECH" And My.Forms.DashboardForm.SmsEnabled Then
                            Dim smsNotifier As New DocumentSmsJob("Invoice Generated")
                            smsNotifier.Customer = details
                            ' The amount text wraps AppUtilities.FormatAmount(GrandTotal) in "Rs "
                            ' and "/-".
                            smsNotifier.AmountText = "Rs " & AppUtilities.FormatAmount(GrandTotal) & "/-"

                            If BillToComboBox.SelectedItem = "Customer A/c" Then
                                ' Each notifier runs on its own Thread. Such threads are
                                ' foreground by default, so an unfinished send keeps the process
                                ' alive after the form closes.
                                Dim smsThread As New Thread(AddressOf smsNotifier.SendWithClient)
                                smsThread.Start()
                            Else
                                ' A cash customer named "Cash" or "CASH" is replaced by
                                ' "Sir/Madam" before the notifier reads the name.
                                If smsNotifier.Customer.CustomerName = "Cash" OrElse smsNotifier.Customer.CustomerName = "CASH" Then
                                    ' The name is changed through smsNotifier.Customer, which was
                                    ' set to details just above.
                                    smsNotifier.Customer.CustomerName = "Sir/Madam"
                                End If
                                Dim smsThread As New Thread(AddressOf smsNotifier.SendWithoutClient)
                                smsThread.Start()
                            End If

                            ' A points message follows only for customer sales that earned points,
                            ' as counted in details.PointsEarned.
                            If My.Forms.DashboardForm.RewardPointsEnabled Then
                                If BillToComboBox.SelectedItem = "Customer A/c" Then
                                    If Not smsNotifier.Customer.ClientId = String.Empty Then
                                        If smsNotifier.Customer.PointsEarned > 0 Then
                                            Dim rewardNotifier As New RewardPointsSmsJob()
                                            rewardNotifier.Customer = smsNotifier.Customer
                                            ' GetClientBalance runs on this thread before the
                                            ' points job starts, and its result goes to
                                            ' PointBalance.
                                            rewardNotifier.PointBalance = GetClientBalance(rewardNotifier.Customer.ClientId)
                                            Dim rewardThread As New Thread(AddressOf rewardNotifier.SendPointsEarned)
                                            rewardThread.Start()
                                        End If
                                    End If
                                End If
                            End If
                        ElseIf My.Forms.DashboardForm.SmsEnabled AndAlso DashboardForm.IsLicensed Then
                            If BillingData.IsSmsAutoSend("Invoice Generated") = True Then
                                Dim messageNotifier As New DocumentSmsJob("Invoice Generated")
                                messageNotifier.Customer = details
                                messageNotifier.AmountText = "Rs " & AppUtilities.FormatAmount(GrandTotal) & "/-"

                                If BillToComboBox.SelectedItem = "Customer A/c" Then
                                    Dim messageThread As New Thread(AddressOf messageNotifier.SendWithClient)
                                    messageThread.Start()
                                Else
                                    If messageNotifier.Customer.CustomerName = "Cash" OrElse messageNotifier.Customer.CustomerName = "CASH" Then
                                        messageNotifier.Customer.CustomerName = "Sir/Madam"
                                    End If
                                    Dim messageThread As New Thread(AddressOf messageNotifier.SendWithoutClient)
                                    messageThread.Start()
                                End If
                            End If

                            If My.Forms.DashboardForm.RewardPointsEnabled Then
                                If BillToComboBox.SelectedItem = "Customer A/c" Then
                                    If Not details.ClientId = String.Empty Then
                                        If details.PointsEarned > 0 Then
                                            Dim pointsNotifier As New RewardPointsSmsJob()
                                            pointsNotifier.Customer = details
                                            pointsNotifier.PointBalance = GetClientBalance(pointsNotifier.Customer.ClientId)
                                            Dim pointsThread As New Thread(AddressOf pointsNotifier.SendPointsEarned)
                                            pointsThread.Start()
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' The log entry records the invoice number and whether it was saved or
                    ' updated.
                    DatabaseLogging.LogEvent(String.Format("Invoice No.'{0}' saved successfully", details.DocumentNo), "User", "Invoice Save")
                Else
                    _clientEmail = details.DocumentNo
                    _isLoaded = True

                    DatabaseLogging.LogEvent(String.Format("Invoice No.'{0}' updated successfully", details.DocumentNo), "User", "Invoice Save")
                End If

                ' The dashboard summary is refreshed for both new and edited invoices.
                My.Forms.DashboardForm.RefreshInvoiceSummary()

                ' When the client dashboard opened this form, it is refreshed for the saved
                ' customer.
                If Owner IsNot Nothing AndAlso Owner.Name = "frmclientdashboard" Then
                    ' RefreshBalance receives details.ClientId, which is empty for a cash sale.
                    My.Forms.CustomerAccountForm.RefreshBalance(details.ClientId)
                End If


                ' "Save" closes the form, except that with _isAutoBackupEnabled on, a new invoice
                ' resets the form for the next one. _isCreditSale is set True before every Close
                ' in these paths.
                If saveMode = "Save" Then
                    ' ShowPrintPreview decides this path: when True, a new invoice resets for the
                    ' next one while an edit closes; when False, every "Save" closes the form.
                    If My.Forms.DashboardForm.ShowPrintPreview Then
                        If Not _documentNumber = String.Empty Then
                            'Prevents staying open when save is triggered by Enter in edit mode
                            _isCreditSale = True
                            Me.Close()
                        Else
                            ResetInvoiceForm()
                        End If
                    Else
                        _isCreditSale = True
                        Me.Close()
                    End If

                ElseIf saveMode = "Save New" Then
                    ' Clearing _documentNumber makes the next save insert a new invoice, and the
                    ' number box is emptied and enabled for it.
                    _documentNumber = String.Empty
                    InvoiceNumberTextBox.Text = ""
                    InvoiceNumberTextBox.Enabled = True
                    DocumentStatusLabel.Visible = False

                    ResetInvoiceForm()
                Else
                    ' Any other saveMode prints. With _isAutoBackupEnabled on, or a template name
                    ' containing "mm", it prints directly. Otherwise it opens the print preview
                    ' window.
                    If My.Forms.DashboardForm.ShowPrintPreview = True Or Defaults.InvoiceTemplate.Contains("mm") = True Then
                        ' The wait cursor covers PrintInvoice, which runs on this thread before
                        ' the form closes or resets.
                        Me.Cursor = Windows.Forms.Cursors.WaitCursor
                        If BillToComboBox.SelectedItem = "Customer A/c" Then
                            ' Customer sales print as "CLIENT" and cash sales as "COUNTER", both
                            ' with details.ClientId.
                            PrintInvoice(Defaults.InvoiceTemplate, invoiceType, "CLIENT", details.ClientId)
                        Else
                            PrintInvoice(Defaults.InvoiceTemplate, invoiceType, "COUNTER", details.ClientId)
                        End If

                        Me.Cursor = Windows.Forms.Cursors.Default
                        ' _documentNumber still holds the edited Id here, so an edit closes the
                        ' form after printing and a new invoice resets it.
                        If Not _documentNumber = String.Empty Then
                            'When Update with print and close
                            _isCreditSale = True

                            Me.Close()
                        Else
                            ResetInvoiceForm()
                        End If
                    Else
                        ' DocumentType and DocumentNumber are stored in DashboardForm before the
                        ' form is reset and the preview is shown. invoiceTranId is local, so the
                        ' reset can't clear it.
                        If invoiceType = "Bill of Supply" Then
                            ' A Bill of Supply previews as "BILL OF SUPPLY", and every other type
                            ' as "INVOICE".
                            My.Forms.DashboardForm.DocumentType = "BILL OF SUPPLY"
                        Else
                            My.Forms.DashboardForm.DocumentType = "INVOICE"
                        End If

                        My.Forms.DashboardForm.DocumentNumber = invoiceTranId.ToString
                        Me.Cursor = Windows.Forms.Cursors.WaitCursor
                        ' The form is reset before the preview opens, so only the DashboardForm
                        ' values set above carry the saved invoice forward.
                        _documentNumber = String.Empty
                        InvoiceNumberTextBox.Text = ""
                        InvoiceNumberTextBox.Enabled = True
                        DocumentStatusLabel.Visible = False

                        ResetInvoiceForm()

                        If Not Owner Is Nothing Then
                            ' A preview that is already visible is not shown again.
                            If Not My.Forms.PrintPreviewForm2.Visible Then
                                ' The preview is owned by the window matching Owner.Name. An owner
                                ' not listed here gets no preview.
                                Select Case Owner.Name
                                    Case "frmsearchinvoices"
                                        My.Forms.PrintPreviewForm2.Show(My.Forms.InvoiceListForm)
                                    Case "frmdashboard"
                                        My.Forms.PrintPreviewForm2.Show(My.Forms.DashboardForm)
                                    Case "frmclientdashboard"
                                        My.Forms.PrintPreviewForm2.Show(My.Forms.CustomerAccountForm)
                                End Select
                            End If
                        End If
                        Me.Cursor = Windows.Forms.Cursors.Default
                    End If

                End If
            End If
        End If
    End Sub
End Class
