' Saves the sale order shown on the form: a new one when _docNumber is empty, otherwise the
' existing row whose Id is _docNumber. It first checks status, edition, rights and confirmation,
' then validates the fields, marking each missing one with its error icon before stopping. All
' writes then run in one SqlCe transaction on _connection: the AppSettings number sequence (new
' orders only), the SaleOrderRegister header, the order lines and subtotals, the Tmp scratch
' tables that are emptied and refilled with this order, and the client's stored details. A failed
' write attempts a rollback, shows a message, logs and returns. After the commit a new order may
' start an SMS thread, and the form either closes or opens a print preview and then closes.
Imports System.Data.SqlServerCe

Partial Public Class SaleOrderForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mode decides how the save ends: "Save" closes the form after the commit, and any other value
    ''' also hands the order to DashboardForm and opens the print preview before closing. The
    ''' routine reads and writes form controls throughout, so it runs on the UI thread.
    ''' </summary>
    Private Sub SaveSaleOrder(ByVal mode As String)
        ' header gathers the order number, customer name, client id and mobile that go into the
        ' register row, the scratch document and, for new orders, the SMS job.
        Dim header As New DocumentCustomer()

        ' A closed order cannot be saved; the method returns without any message or icon change.
        If (_documentStatus = "CLOSED") Then
            Exit Sub
        End If

        ' For a new order only: when AccessControl reports admin mode and the sale.order role is
        ' not valid, the edition message is shown and nothing is saved. Updates of existing orders
        ' skip this check.
        If _docNumber = String.Empty Then
            If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("sale.order") Then
                MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Rights are checked per action: Add for a new order, Update for an existing one. The
        ' Yes/No prompt appears only when DashboardForm.ConfirmActions is on, and answering No
        ' returns before any field is validated.
        If _docNumber = String.Empty Then
            If Not UserRights.IsAllowed("sale_order", "Add") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If My.Forms.DashboardForm.ConfirmActions Then
                If MessageBox.Show("Are you sure to save new sale order?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            If Not UserRights.IsAllowed("sale_order", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If My.Forms.DashboardForm.ConfirmActions Then
                If MessageBox.Show("Are you sure to update sale order?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' Validation does not stop at the first problem: every check below runs, turns its own
        ' error icon on or off and may set hasErrors, so the user sees all missing fields at once
        ' before the single return at the hasErrors test.
        Dim hasErrors As Boolean = False
        ' An empty place of supply always fails here. A non-empty one leaves ErrorStateIcon as it
        ' was; the exact-match check further down turns it off or on.
        If Trim(StateBox.Text) = "" Then
            hasErrors = True
            If Trim(StateBox.Text) = "" Then
                ErrorStateIcon.Visible = True
            Else
                ErrorStateIcon.Visible = False
            End If
        End If
        ' ErrorClientIcon is shared by the guest and client checks. This check clears it whenever
        ' it does not fail, and the client check after it can only set it, so the order of these
        ' two blocks decides the final icon state.
        If GuestRadioButton.Checked And Trim(ClientTextBox.Text) = "" Then
            hasErrors = True
            ErrorClientIcon.Visible = True
        Else
            ErrorClientIcon.Visible = False
        End If
        If ClientRadioButton.Checked And Trim(ClientBox.Text) = "" Then
            hasErrors = True
            ErrorClientIcon.Visible = True
        End If
        ' A mobile number is required only for a registered client; for a guest an empty mobile
        ' passes and the icon is cleared.
        If ClientRadioButton.Checked And Trim(MobileTextBox.Text) = "" Then
            hasErrors = True
            ErrorMobileIcon.Visible = True
        Else
            ErrorMobileIcon.Visible = False
        End If
        ' Shipping amount text is required only when shipping is ticked; whether the amount is
        ' above zero is checked separately, after the totals are read.
        If ShippingCheckBox.Checked And Trim(ShippingAmountTextBox.Text) = "" Then
            hasErrors = True
            ShippingErrorIcon.Visible = True
        Else
            ShippingErrorIcon.Visible = False
        End If
        ' Shipping tax text is required only for a ticked shipping charge on a sale whose SaleType
        ' is "GST"; for any other sale type the icon is cleared.
        If ShippingCheckBox.Checked And Trim(ShippingTaxBox.Text) = "" And SaleType = "GST" Then
            hasErrors = True
            ShippingTaxErrorIcon.Visible = True
        Else
            ShippingTaxErrorIcon.Visible = False
        End If
        If ReferenceCheckBox.Checked And Trim(ReferenceTextBox.Text) = "" Then
            hasErrors = True
            DocumentRefErrorIcon.Visible = True
        Else
            DocumentRefErrorIcon.Visible = False
        End If

        ' With ConfirmActions off the method returns silently, leaving the error icons as the only
        ' feedback.
        If hasErrors Then
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                Exit Sub
            End If
        End If

        ' The item count comes from ItemsGrid, while the lines written to the database come from
        ' ItemsTable.
        If ItemsGrid.RowCount <= 0 Then
            CodeTextBox.Focus()
            MessageBox.Show("Please add atleast one item in sale order!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Format validation applies only when the Val value of the trimmed mobile text reaches
        ' 6000000000; smaller or non-numeric entries pass unchecked. For example "12345" gives Val
        ' 12345, below the bound, so IsValidMobileNumber is never called.
        If Trim(MobileTextBox.Text) <> "" Then
            If Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                If Not AppUtilities.IsValidMobileNumber(Trim(MobileTextBox.Text)) Then
                    ErrorMobileIcon.Visible = True
                    MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    MobileTextBox.Focus()
                    Exit Sub
                Else
                    ErrorMobileIcon.Visible = False
                End If
            End If
        End If

        ' A non-empty place of supply must match one of StateBox's list entries; FindStringExact
        ' returns -1 for typed text that is not in the list, which stops the save.
        If Trim(StateBox.Text) <> "" Then
            If StateBox.FindStringExact(StateBox.Text) < 0 Then
                ErrorStateIcon.Visible = True
                MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                StateBox.Focus()
                Exit Sub
            Else
                ErrorStateIcon.Visible = False
            End If
        End If

        ' A negative grand total is refused; zero is allowed and passes on.
        If _grandTotal < 0 Then
            MessageBox.Show("Total amount cannot be less than zero!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' An invalid GSTIN is a soft error: the prompt appears regardless of ConfirmActions, and
        ' answering Yes saves the GSTIN as entered, upper-cased below.
        If Trim(ClientGstinTextBox.Text) <> "" Then
            If Not AppUtilities.IsValidGstin(Trim(ClientGstinTextBox.Text)) Then
                If MessageBox.Show("Customer GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' orderType is the selected client type text; it is stored as OrderType and later compared
        ' with "Non GST" for the place of supply and with "GST" for keeping per-line tax rates.
        Dim orderType As String = ClientTypeBox.SelectedItem.ToString
        Dim newSeq As String = String.Empty
        header.DocumentNo = String.Empty
        header.CustomerName = String.Empty
        header.ClientId = String.Empty
        header.MobileNo = Trim(MobileTextBox.Text)
        Dim address As String = Trim(AddressTextBox.Text)
        Dim state As String = Trim(StateBox.Text)
        ' The GSTIN and the reference number are upper-cased so the register, the scratch document
        ' and the client record all receive the same form.
        Dim gstin As String = Trim(ClientGstinTextBox.Text).ToUpper
        Dim remarks As String = Trim(RemarksTextBox.Text)
        Dim accountType As String = String.Empty
        Dim accountId As String = String.Empty
        Dim deliveryTerms As String = Trim(DeliveryTermsTextBox.Text)
        Dim docReference As String = String.Empty
        Dim docReferenceNo As String = String.Empty
        Dim shippingTaxRate As String = String.Empty
        ' Without a ticked reference both reference values stay empty and are later written as
        ' database nulls.
        If ReferenceCheckBox.Checked Then
            docReference = ReferenceComboBox.SelectedItem.ToString
            docReferenceNo = Trim(ReferenceTextBox.Text).ToUpper
        Else
            docReference = String.Empty
            docReferenceNo = String.Empty
        End If
        ' A registered client is resolved to an id from its name and mobile, and the order is
        ' tagged with account type CLIENT and that id; a guest leaves both account values empty,
        ' which become nulls in the register.
        If ClientRadioButton.Checked Then
            header.CustomerName = Trim(ClientBox.Text)

            header.ClientId = CStr(FindClientId(header.CustomerName, header.MobileNo))

            accountType = "CLIENT"
            accountId = header.ClientId
            ' This call runs before _connection is opened and the transaction begins, so it is not
            ' part of that transaction; the ClientRegister update near the end writes address,
            ' state and GSTIN again inside it.
            ClientRegisterStore.UpdateClientDetails(header.ClientId, address, String.Empty, gstin)

            ' When IsPartyAvailable returns True for this client id the save stops with the
            ' account message, before any database transaction exists.
            If DatabaseChecks.IsPartyAvailable(header.ClientId, "CLIENT") Then
                MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            ' For a guest the name comes from the free-text ClientTextBox and no client id is
            ' looked up, so header.ClientId stays empty.
            header.CustomerName = Trim(ClientTextBox.Text)
        End If

        ' orderId is the register row Id that links the lines and subtotals to their header; it is
        ' set right after the header insert or update.
        Dim orderId As Integer
        Dim amountWords As String = String.Empty

        ' A whole-number total is passed to ConvertAmountToWords as an Integer, anything else as
        ' the original value. For example 1500.0 equals its Convert.ToInt32 result 1500 and takes
        ' the first branch, while 1250.75 converts to 1251, differs, and takes the second.
        If _grandTotal = Convert.ToInt32(_grandTotal) Then
            amountWords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(_grandTotal))
        Else
            amountWords = AppUtilities.ConvertAmountToWords(_grandTotal)
        End If

        ' _amount is the shipping amount later stored as ShippingAmt; a ticked shipping box with
        ' an amount of zero or less is refused even though its text box passed the empty-text
        ' check above.
        If ShippingCheckBox.Checked And _amount <= 0 Then
            ShippingErrorIcon.Visible = True
            ShippingAmountTextBox.Focus()
            MessageBox.Show("Enter Valid Shipping Amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ShippingErrorIcon.Visible = False
        End If

        ' The shipping tax rate is kept only when its Val value is above zero; blank, zero or
        ' non-numeric text leaves it empty, which later becomes a null.
        If Val(ShippingTaxBox.Text) > 0 Then
            shippingTaxRate = Trim(ShippingTaxBox.Text)
        End If

        Dim query As String = String.Empty

        ' From here every command is attached to this one transaction, so the sequence update,
        ' header, lines, subtotals, scratch tables and client update are committed together or not
        ' at all.
        _connection.Open()
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
        ' Only a new order draws a number from the AppSettings sequence; an update keeps the
        ' number the order already has.
        If _docNumber = String.Empty Then
            ' These defaults apply when the settings columns are null: no monthly reset, and the
            ' current time as the reset date.
            Dim resetMonthly As Boolean = False
            Dim resetDate As DateTime = Now()
            Using settingsCommand As New SqlCeCommand
                settingsCommand.Transaction = transaction
                settingsCommand.Connection = _connection
                settingsCommand.CommandType = CommandType.Text
                ' Only the first AppSettings row is read; the counter, the number format and both
                ' monthly-reset settings all come from it.
                settingsCommand.CommandText = "Select SaleOrderSeq, SaleOrderIDFormat, ResetSaleOrderSeqMonthly, SaleOrderIDResetDate from AppSettings"
                Using reader As SqlCeDataReader = settingsCommand.ExecuteReader
                    If reader.Read Then
                        If reader("ResetSaleOrderSeqMonthly") IsNot DBNull.Value Then
                            If CBool(reader("ResetSaleOrderSeqMonthly")) Then
                                resetMonthly = True
                            Else
                                resetMonthly = False
                            End If
                        End If
                        ' A null reset date leaves the current time from the default in place.
                        If reader("SaleOrderIDResetDate") IsNot DBNull.Value Then
                            resetDate = CDate(reader("SaleOrderIDResetDate"))
                        End If
                        ' When the settings row exists but lacks the counter or the format, the
                        ' transaction is rolled back and the save stops.
                        If reader("SaleOrderSeq") IsNot DBNull.Value AndAlso reader("SaleOrderIDFormat") IsNot DBNull.Value Then
                            ' The order number is built from the counter value currently stored,
                            ' while newSeq is the value written back afterwards, so the stored
                            ' counter moves ahead of the number just issued. Both calls receive
                            ' the same reset flag and date, so they agree on whether a monthly
                            ' restart applies.
                            header.DocumentNo = TemplateFormatter.ExpandTemplate(CStr(reader("SaleOrderSeq")), CStr(reader("SaleOrderIDFormat")), resetMonthly, resetDate)
                            newSeq = TemplateFormatter.IncrementCounter(CStr(reader("SaleOrderSeq")), resetMonthly, resetDate)
                        Else
                            ' The reader is still open on this connection inside its Using block,
                            ' so it is closed before Rollback runs.
                            reader.Close()
                            Try
                                transaction.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 1 RB")

                                MessageBox.Show("Incorrect Quotation Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            MessageBox.Show("Incorrect Sale Order Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect Sale Order settings found!!", "Error", "Sale Order Save 1")
                            Exit Sub
                        End If
                    Else
                        ' No settings row at all is handled like incomplete settings: close the
                        ' reader, roll back, close the connection, report, log and return.
                        reader.Close()
                        Try
                            transaction.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 2 RB")

                            MessageBox.Show("Incorrect Performa Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Incorrect Performa Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect Performa Invoice Settings Found!!", "Error", "Sale Order Save 2")
                        Exit Sub
                    End If
                End Using
            End Using

            query = String.Empty

            ' When monthly reset is on and newSeq is "1", the reset date is written together with
            ' the counter, so a restart that yields "1" stores the first day of the next month as
            ' SaleOrderIDResetDate. Any other newSeq, or no monthly reset, updates the counter
            ' alone.
            If resetMonthly And newSeq = "1" Then
                query = "UPDATE AppSettings SET SaleOrderSeq = @SaleOrderSeq, SaleOrderIDResetDate = @SaleOrderIDResetDate"
            Else
                query = "UPDATE AppSettings SET SaleOrderSeq = @SaleOrderSeq"
            End If

            ' The reset-date parameter is added in both cases; with the counter-only query no
            ' column uses it.
            Using seqCommand As New SqlCeCommand
                seqCommand.Transaction = transaction
                seqCommand.Connection = _connection
                seqCommand.CommandType = CommandType.Text
                seqCommand.CommandText = query
                seqCommand.Parameters.AddWithValue("@SaleOrderSeq", newSeq)
                ' GetLastDayOfMonth plus one day gives the first day of the month after today.
                ' For example, any day in one month gives day 1 of the next month.
                seqCommand.Parameters.AddWithValue("@SaleOrderIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                ' A failed sequence update discards the transaction, so the counter is not
                ' advanced and nothing else has been written yet.
                Try
                    seqCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exr As Exception
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 3 RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 3")
                    Exit Sub
                End Try
            End Using
        Else
            ' For an update the order number is taken from _clientName, so the register and
            ' scratch rows keep the number the order was saved with.
            header.DocumentNo = _clientName
        End If

        query = String.Empty
        ' A new order inserts a full register row including DocTaxMethod, ShowStatus and the
        ' Created fields. An update rewrites the same header columns by Id but leaves
        ' DocTaxMethod, ShowStatus, CreatedBy and CreatedOn untouched, and puts the @CreatedBy and
        ' @CreatedOn values into UpdatedBy and UpdatedOn.
        If _docNumber = String.Empty Then
            query += "INSERT INTO SaleOrderRegister (OrderType, OrderNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, "
            query += "ValidTill, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, ShippingAmt, RoundOff, DiscountAmt, TotalAmount, Remarks, "
            query += "AccountType, AccountId, DeliveryTerms, DocReference, DocReferenceNo, DocTaxMethod, ShippingTaxRate, ShowStatus, CessAmt, "
            query += "ShippingCessRate, CreatedBy, CreatedOn) "
            query += "VALUES (@OrderType, @OrderNo, @TranDate, @MobileNo, @ClientName, @State, @Address, @ClientGSTIN, "
            query += "@ValidTill, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @ShippingAmt, @RoundOff, @DiscountAmt, @TotalAmount, @Remarks, "
            query += "@AccountType, @AccountId, @DeliveryTerms, @DocReference, @DocReferenceNo, @DocTaxMethod, @ShippingTaxRate, @ShowStatus, @CessAmt, "
            query += "@ShippingCessRate, @CreatedBy, @CreatedOn)"
        Else
            query += "Update SaleOrderRegister set OrderType = @OrderType, OrderNo = @OrderNo, TranDate = @TranDate, ClientName = @ClientName, "
            query += "MobileNo = @MobileNo, State = @State, Address = @Address, ClientGSTIN = @ClientGSTIN, ValidTill = @ValidTill, "
            query += "CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, "
            query += "SubTotalAmount = @SubTotalAmount, DiscountAmt = @DiscountAmt, TotalAmount = @TotalAmount, "
            query += "AccountType = @AccountType, AccountId = @AccountId, DeliveryTerms = @DeliveryTerms, "
            query += "Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo, "
            query += "ShippingTaxRate = @ShippingTaxRate, CessAmt = @CessAmt, ShippingCessRate = @ShippingCessRate, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
        End If

        ' Parameters for both query forms are added every time; @Id is referenced only by the
        ' update text, and @ShowStatus and @DocTaxMethod only by the insert text.
        Using registerCommand As New SqlCeCommand
            With registerCommand
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query

                .Parameters.AddWithValue("@OrderType", orderType)
                .Parameters.AddWithValue("@OrderNo", header.DocumentNo)
                ' Both dates are stored without a time of day, since .Date sets the time to
                ' midnight.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.Add("@ValidTill", SqlDbType.DateTime).Value = ValidTillPicker.Value.Date
                .Parameters.AddWithValue("@MobileNo", header.MobileNo)
                .Parameters.AddWithValue("@ClientName", header.CustomerName)
                .Parameters.AddWithValue("@State", state)
                .Parameters.AddWithValue("@Address", address)
                .Parameters.AddWithValue("@ClientGSTIN", gstin)

                ' A sub total below zero is stored as null, but zero is stored as 0; the tax,
                ' shipping and discount amounts below become null when zero or less. The scratch
                ' header further down nulls a zero sub total as well.
                If _subTotal < 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", _subTotal)
                End If

                If _cgstTotal <= 0 Then
                    .Parameters.AddWithValue("@CgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CgstAmt", _cgstTotal)
                End If

                If _sgstTotal <= 0 Then
                    .Parameters.AddWithValue("@SgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SgstAmt", _sgstTotal)
                End If

                If _igstTotal <= 0 Then
                    .Parameters.AddWithValue("@IgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@IgstAmt", _igstTotal)
                End If

                If _amount <= 0 Then
                    .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAmt", _amount)
                End If

                If _discountAmount <= 0 Then
                    .Parameters.AddWithValue("@DiscountAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DiscountAmt", _discountAmount)
                End If

                If _grandTotal < 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", _grandTotal)
                End If

                ' Round-off and cess are nulled only when exactly zero, so a negative round-off
                ' such as -0.40 is stored as it is.
                If _roundOffAmount = 0 Then
                    .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RoundOff", _roundOffAmount)
                End If

                If _cessTotal = 0 Then
                    .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", _cessTotal)
                End If
                ' The shipping cess rate is passed unchanged, with no null substitution.
                .Parameters.AddWithValue("@ShippingCessRate", _shippingCessRate)

                ' Empty remarks, delivery terms, account, reference and shipping tax values are
                ' all stored as database nulls rather than empty strings.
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

                If accountType = String.Empty Then
                    .Parameters.AddWithValue("@AccountType", DBNull.Value)
                    .Parameters.AddWithValue("@AccountId", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@AccountType", accountType)
                    .Parameters.AddWithValue("@AccountId", accountId)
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

                .Parameters.AddWithValue("@DocTaxMethod", _docTaxMethod.ToString)
                ' The same company name and current time serve as creator on insert and as updater
                ' on update.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                .Parameters.AddWithValue("@Id", _docNumber)
                .Parameters.AddWithValue("@ShowStatus", True)
            End With
            ' Executing the header command and reading its Id share one Try, so a failure in
            ' either step rolls back the whole save.
            Try
                registerCommand.ExecuteNonQuery()
                ' For a new order the same command is reused to run Select @@IDENTITY on the same
                ' connection and transaction, which returns the Id generated by the insert just
                ' executed. For an update the Id is already known from _docNumber.
                If _docNumber = String.Empty Then
                    registerCommand.CommandText = "Select @@IDENTITY"
                    orderId = Convert.ToInt32(registerCommand.ExecuteScalar())
                Else
                    orderId = CInt(_docNumber)
                End If
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch exr As Exception
                    DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 4 RB")

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 4")
                Exit Sub
            End Try
        End Using

        ' TmpDocuments is emptied before this order's header is inserted, so after the commit it
        ' holds only this order.
        query = String.Empty
        query += "DELETE FROM TmpDocuments"

        Using deleteDocumentsCommand As New SqlCeCommand
            deleteDocumentsCommand.Transaction = transaction
            deleteDocumentsCommand.Connection = _connection
            deleteDocumentsCommand.CommandType = CommandType.Text
            deleteDocumentsCommand.CommandText = query
            Try
                deleteDocumentsCommand.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch exr As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 5 RB")

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 5")
                Exit Sub
            End Try
        End Using

        ' The scratch header repeats the customer data and totals, and adds the amount in words,
        ' the fixed document name "SALE ORDER" and two caption/value pairs.
        query = String.Empty
        query += "INSERT INTO TmpDocuments (DocumentNo, TranDate, ClientName, MobileNo, Address, State, GSTIN, SubTotalAmount, TotalAmount, UserId, AmtWords, DeliveryTerms, DocumentName, DocLine1Text, DocLine2Text, DocLine1Val, DocLine2Val, PoS) "
        query += "VALUES (@DocumentNo, @TranDate, @ClientName, @MobileNo, @Address, @State, @GSTIN, @SubTotalAmount, @TotalAmount, @UserId, @AmtWords, @DeliveryTerms, @DocumentName, @DocLine1Text, @DocLine2Text, @DocLine1Val, @DocLine2Val, @PoS)"
        Using documentCommand As New SqlCeCommand
            With documentCommand
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query

                .Parameters.AddWithValue("@DocumentNo", header.DocumentNo)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@ClientName", header.CustomerName)
                .Parameters.AddWithValue("@MobileNo", header.MobileNo)
                .Parameters.AddWithValue("@Address", address)
                .Parameters.AddWithValue("@GSTIN", gstin)
                .Parameters.AddWithValue("@State", state)

                ' Unlike the register, a zero sub total or a zero grand total is written here as
                ' null.
                If _subTotal <= 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", _subTotal)
                End If

                If _grandTotal <= 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", _grandTotal)
                End If

                ' The second caption/value pair carries the reference type as caption and the
                ' reference number as value, both null without a reference.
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

                ' UserId receives Defaults.CompanyName, the same value used for CreatedBy in the
                ' register.
                .Parameters.AddWithValue("@UserId", Defaults.CompanyName)
                .Parameters.AddWithValue("@AmtWords", amountWords)
                .Parameters.AddWithValue("@DeliveryTerms", deliveryTerms)
                .Parameters.AddWithValue("@DocumentName", "SALE ORDER")

                ' The first caption/value pair is the fixed caption "Valid Until" with the
                ' validity date as text in dd-MM-yyyy form: two-digit day, two-digit month and
                ' four-digit year, joined by hyphens.
                .Parameters.AddWithValue("@DocLine1Text", "Valid Until")
                .Parameters.AddWithValue("@DocLine1Val", Format(ValidTillPicker.Value.Date, "dd-MM-yyyy"))

                ' A Non GST order shows the state name alone as place of supply; any other order
                ' type prefixes the number from BillingData.GetStateNo and a hyphen, so a state
                ' numbered 09 appears as "09-" followed by its name.
                If orderType = "Non GST" Then
                    .Parameters.AddWithValue("@PoS", state)
                Else
                    .Parameters.AddWithValue("@PoS", BillingData.GetStateNo(state) & "-" & state)
                End If
            End With
            Try
                documentCommand.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch exr As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 6 RB")

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 6")
                Exit Sub
            End Try
        End Using

        ' TmpDocumentParticulars is emptied in every save, new or update, before this order's
        ' lines are added.
        query = String.Empty
        query += "DELETE FROM TmpDocumentParticulars"
        Using deleteParticularsCommand As New SqlCeCommand
            deleteParticularsCommand.Transaction = transaction
            deleteParticularsCommand.Connection = _connection
            deleteParticularsCommand.CommandType = CommandType.Text
            deleteParticularsCommand.CommandText = query
            Try
                deleteParticularsCommand.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch exr As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 7 RB")

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 7")
                Exit Sub
            End Try
        End Using

        ' An update replaces the stored lines wholesale: all SaleOrderParticulars rows for this
        ' order Id are deleted here and every current item row is inserted again below.
        If _docNumber <> String.Empty Then
            query = String.Empty
            query += "Delete from SaleOrderParticulars where OrderTranId = @Id"
            Using deleteOrderParticularsCommand As New SqlCeCommand
                deleteOrderParticularsCommand.Transaction = transaction
                deleteOrderParticularsCommand.Connection = _connection
                deleteOrderParticularsCommand.CommandType = CommandType.Text
                deleteOrderParticularsCommand.CommandText = query
                deleteOrderParticularsCommand.Parameters.AddWithValue("@Id", _docNumber)
                Try
                    deleteOrderParticularsCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exr As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 8 RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 8")
                    Exit Sub
                End Try
            End Using
        End If

        ' These locals are reassigned for every item row, and each branch of the tax block sets
        ' all four rates, so no value carries over from the previous row.
        Dim serialNo As String = String.Empty
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim printName As String = String.Empty
        Dim unit As String = String.Empty
        Dim uiUnit As String = String.Empty
        Dim qty As String = String.Empty
        Dim uiQty As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim discount As String = String.Empty
        Dim totalPrice As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim description As String = String.Empty
        Dim hsn As String = String.Empty
        Dim mrp As String = String.Empty
        Dim cessRate As String = String.Empty
        ' The insert text is built once and reused by a fresh command for each item row.
        query = String.Empty
        query += "INSERT INTO SaleOrderParticulars (OrderTranId, OrderNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, "
        query += "Amount, CGSTRate, SGSTRate, IGSTRate, Description, MRP, CessRate, UIUoM, UIQty) "
        query += "VALUES (@OrderTranId, @OrderNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, "
        query += "@Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @MRP, @CessRate, @UIUoM, @UIQty)"

        ' Each row of ItemsTable produces two inserts inside the transaction: the stored order
        ' line and its printable scratch copy.
        For Each itemRow As DataRow In ItemsTable.Rows
            ' The row's Id becomes ItemSerialNo; the print name and HSN are looked up per item id
            ' rather than taken from the row.
            serialNo = itemRow("Id").ToString
            itemId = itemRow("ItemId").ToString
            itemName = itemRow("ItemName").ToString

            printName = AppUtilities.GetProductPrintName(itemRow("ItemId").ToString)
            hsn = AppUtilities.GetProductHsn(itemRow("ItemId").ToString)

            unit = itemRow("UoM").ToString
            qty = itemRow("Qty").ToString
            discount = itemRow("DiscountPercent").ToString
            salePrice = itemRow("SalePrice").ToString
            totalPrice = itemRow("TotalPrice").ToString
            description = itemRow("Description").ToString
            mrp = itemRow("MRP").ToString

            uiUnit = itemRow("UIUoM").ToString
            uiQty = itemRow("UIQty").ToString

            ' Display unit and quantity fall back to the base unit and quantity when the row has
            ' none, so the printable copy receives the base values in that case.
            If uiUnit = String.Empty Then uiUnit = unit
            If uiQty = String.Empty Then uiQty = qty

            ' Per-line tax rates are kept only for a GST order whose _docTaxMethod is 0 or 1. In
            ' every other case the rates become DBNull.Value.ToString, which is an empty string,
            ' so the rate parameters carry empty text rather than database nulls.
            If orderType = "GST" Then
                If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                    cgstRate = itemRow("CgstRate").ToString
                    sgstRate = itemRow("SgstRate").ToString
                    igstRate = itemRow("IgstRate").ToString
                    cessRate = itemRow("CessRate").ToString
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

            Using particularCommand As New SqlCeCommand
                With particularCommand
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query

                    ' orderId ties each line to its register row, and header.DocumentNo repeats
                    ' the order number on the line.
                    .Parameters.AddWithValue("@OrderTranId", orderId)
                    .Parameters.AddWithValue("@OrderNo", header.DocumentNo)
                    .Parameters.AddWithValue("@ItemSerialNo", serialNo)
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@ItemName", itemName)
                    .Parameters.AddWithValue("@Qty", qty)
                    .Parameters.AddWithValue("@Unit", unit)
                    .Parameters.AddWithValue("@SalePrice", salePrice)
                    .Parameters.AddWithValue("@UIQty", uiQty)
                    .Parameters.AddWithValue("@UIUoM", uiUnit)

                    ' MRP is stored only when its Val value is non-zero; text such as "0.00" or a
                    ' blank gives a null.
                    If Val(mrp) = 0 OrElse mrp = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", mrp)
                    End If

                    .Parameters.AddWithValue("@Discount", discount)
                    .Parameters.AddWithValue("@Amount", totalPrice)

                    .Parameters.AddWithValue("@CGSTRate", cgstRate)
                    .Parameters.AddWithValue("@SGSTRate", sgstRate)
                    .Parameters.AddWithValue("@IGSTRate", igstRate)
                    .Parameters.AddWithValue("@CessRate", cessRate)

                    .Parameters.AddWithValue("@Description", description)

                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With
                Try
                    particularCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exr As Exception
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 9 RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 9")
                    Exit Sub
                End Try
            End Using

            ' Description is cleared only after the stored line has been inserted, so the register
            ' keeps it while the printable copy drops it for items where IsPrintDescEnabled
            ' returns False. Moving this line above the first insert would also blank the stored
            ' descriptions.
            If Not AppUtilities.IsPrintDescEnabled(itemId) Then description = String.Empty
            Using tmpParticularCommand As New SqlCeCommand
                With tmpParticularCommand
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = "INSERT INTO TmpDocumentParticulars (ItemSerialNo, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, HSN, MRP) "
                    .CommandText += "VALUES (@ItemSerialNo, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @HSN, @MRP)"

                    .Parameters.AddWithValue("@ItemSerialNo", serialNo)
                    ' The printable copy uses the print name and the display unit and quantity;
                    ' the stored line keeps ItemName along with both unit and quantity pairs.
                    .Parameters.AddWithValue("@ItemName", printName)

                    .Parameters.AddWithValue("@Qty", uiQty)
                    .Parameters.AddWithValue("@Unit", uiUnit)

                    .Parameters.AddWithValue("@SalePrice", salePrice)

                    If Val(mrp) = 0 OrElse mrp = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", mrp)
                    End If

                    .Parameters.AddWithValue("@Discount", discount)
                    .Parameters.AddWithValue("@Amount", totalPrice)

                    ' Only the three GST rates are copied to the scratch line; the cess rate is
                    ' not.
                    .Parameters.AddWithValue("@CGSTRate", cgstRate)
                    .Parameters.AddWithValue("@SGSTRate", sgstRate)
                    .Parameters.AddWithValue("@IGSTRate", igstRate)

                    .Parameters.AddWithValue("@Description", description)

                    .Parameters.AddWithValue("@HSN", hsn)
                End With
                Try
                    tmpParticularCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exr As Exception
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 10 RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 10")
                    Exit Sub
                End Try
            End Using
        Next

        ' TmpDocumentSubTotals is emptied in every save before this order's summary rows are
        ' copied in.
        query = String.Empty
        query += "DELETE FROM TmpDocumentSubTotals"

        Using deleteSubTotalsCommand As New SqlCeCommand
            deleteSubTotalsCommand.Transaction = transaction
            deleteSubTotalsCommand.Connection = _connection
            deleteSubTotalsCommand.CommandType = CommandType.Text
            deleteSubTotalsCommand.CommandText = query
            Try
                deleteSubTotalsCommand.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch exr As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 11 RB")

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 11")
                Exit Sub
            End Try
        End Using

        ' As with the lines, an update deletes all stored subtotal rows for this order Id and
        ' reinserts the current summary.
        If _docNumber <> String.Empty Then
            query = String.Empty
            query += "Delete from SaleOrderSubTotals where OrderTranId = @Id"
            Using deleteOrderSubTotalsCommand As New SqlCeCommand
                deleteOrderSubTotalsCommand.Transaction = transaction
                deleteOrderSubTotalsCommand.Connection = _connection
                deleteOrderSubTotalsCommand.CommandType = CommandType.Text
                deleteOrderSubTotalsCommand.CommandText = query
                deleteOrderSubTotalsCommand.Parameters.AddWithValue("@Id", _docNumber)
                Try
                    deleteOrderSubTotalsCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exr As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 12 RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 12")
                    Exit Sub
                End Try
            End Using
        End If

        ' Each _summaryTable row's Text and Amount become one SaleOrderSubTotals row, with the
        ' amount passed as its string form.
        query = String.Empty
        query += "INSERT INTO SaleOrderSubTotals (OrderTranId, OrderNo, TotalName, TotalAmount) "
        query += "VALUES (@OrderTranId, @OrderNo, @TotalName, @TotalAmount)"

        For Each totalRow As DataRow In _summaryTable.Rows
            Using subTotalCommand As New SqlCeCommand
                With subTotalCommand
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query

                    .Parameters.AddWithValue("@OrderTranId", orderId)
                    .Parameters.AddWithValue("@OrderNo", header.DocumentNo)
                    .Parameters.AddWithValue("@TotalName", totalRow("Text").ToString)
                    .Parameters.AddWithValue("@TotalAmount", totalRow("Amount").ToString)
                End With
                Try
                    subTotalCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exr As Exception
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 13 RB")
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 13")
                    Exit Sub
                End Try
            End Using

            ' The "Sub Total" and "TOTAL AMOUNT" rows are kept in SaleOrderSubTotals but not
            ' copied to the scratch subtotals; the scratch header already carries SubTotalAmount
            ' and TotalAmount.
            If totalRow("Text").ToString <> "Sub Total" And totalRow("Text").ToString <> "TOTAL AMOUNT" Then
                Using tmpSubTotalCommand As New SqlCeCommand
                    With tmpSubTotalCommand
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)"
                        .Parameters.AddWithValue("@TotalName", totalRow("Text").ToString)
                        .Parameters.AddWithValue("@TotalAmount", totalRow("Amount").ToString)
                    End With
                    Try
                        tmpSubTotalCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch exr As Exception
                            DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 14 RB")

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 14")
                        Exit Sub
                    End Try
                End Using
            End If
        Next

        ' Only a registered client with a resolved id has its ClientRegister address, state and
        ' GSTIN overwritten with this order's values, and this write is part of the transaction.
        If ClientRadioButton.Checked And header.ClientId <> String.Empty Then
            query = String.Empty
            query += "UPDATE ClientRegister SET Address = @Address, State = @State, GSTIN = @GSTIN WHERE ClientId = @ClientId"
            Using clientCommand As New SqlCeCommand
                With clientCommand
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@Address", address)
                    .Parameters.AddWithValue("@State", state)
                    .Parameters.AddWithValue("@GSTIN", gstin)
                    .Parameters.AddWithValue("@ClientId", header.ClientId)
                End With
                Try
                    clientCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exr As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Sale Order Save 15 RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Save 15")
                    Exit Sub
                End Try
            End Using
        End If

        ' CommitMode.Immediate makes SQL Server Compact flush the committed changes to the
        ' database file before the call returns.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()

        ' After the commit, _clientMobile receives the order number on both paths; _isAdded marks
        ' a new order and _isLoaded an updated one.
        If _docNumber = String.Empty Then
            _clientMobile = header.DocumentNo
            _isAdded = True

            ' Notification is attempted only for a new order whose mobile reaches the same
            ' 6000000000 Val bound used in validation; updates never reach this code.
            If Trim(MobileTextBox.Text) <> "" Then
                If Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                    ' The vendor-code branch needs only SMS to be on. Otherwise SMS needs a
                    ' licence and the "Sale Order Generated" auto-send setting.
                    If Defaults.VendorCode = "HITECH" And My.Forms.DashboardForm.SmsEnabled Then
                        ' The job is built with the event name "Sale Order Generated", the header
                        ' and an amount text; the thread is started and not waited on, so the form
                        ' goes on to close while sending runs.
                        Dim notifier As New DocumentSmsJob("Sale Order Generated")
                        notifier.Customer = header
                        ' AmountText carries the amount text for the message, built as "Rs " plus
                        ' the formatted total plus "/-".
                        notifier.AmountText = "Rs " & AppUtilities.FormatAmount(_grandTotal) & "/-"

                        ' A registered client is sent through SendWithClient; a guest goes through
                        ' SendWithoutClient, with the name "Cash" or "CASH" replaced by
                        ' "Sir/Madam" first.
                        If ClientRadioButton.Checked Then
                            Dim notifyThread As New Threading.Thread(AddressOf notifier.SendWithClient)
                            notifyThread.Start()
                        Else
                            If notifier.Customer.CustomerName = "Cash" OrElse notifier.Customer.CustomerName = "CASH" Then notifier.Customer.CustomerName = "Sir/Madam"
                            Dim notifyThread As New Threading.Thread(AddressOf notifier.SendWithoutClient)
                            notifyThread.Start()
                        End If
                    ElseIf My.Forms.DashboardForm.SmsEnabled And DashboardForm.IsLicensed Then
                        ' In the licensed branch a message is sent only when BillingData reports
                        ' auto-send on for the "Sale Order Generated" event.
                        If BillingData.IsSmsAutoSend("Sale Order Generated") Then
                            Dim receipt As New DocumentSmsJob("Sale Order Generated")
                            receipt.Customer = header
                            ' The amount text is built the same way as in the vendor-code branch.
                            receipt.AmountText = "Rs " & AppUtilities.FormatAmount(_grandTotal) & "/-"

                            If ClientRadioButton.Checked Then
                                Dim notifyThread As New Threading.Thread(AddressOf receipt.SendWithClient)
                                notifyThread.Start()
                            Else
                                If receipt.Customer.CustomerName = "Cash" OrElse receipt.Customer.CustomerName = "CASH" Then receipt.Customer.CustomerName = "Sir/Madam"
                                Dim notifyThread As New Threading.Thread(AddressOf receipt.SendWithoutClient)
                                notifyThread.Start()
                            End If
                        End If
                    End If
                End If
            End If

            ' Success is logged with the formatted order number, not the database Id.
            DatabaseLogging.LogEvent(String.Format("Sale Order No.'{0}' saved successfully", header.DocumentNo), "User", "Sale Order Save")
        Else
            _clientMobile = header.DocumentNo
            _isLoaded = True
            DatabaseLogging.LogEvent(String.Format("Sale Order No.'{0}' updated successfully", header.DocumentNo), "User", "Sale Order Save")
        End If

        ' Any mode other than "Save" prepares a print preview: DashboardForm receives the document
        ' type and the database Id as text, not the formatted order number.
        If mode = "Save" Then
            Me.Close()
        Else
            My.Forms.DashboardForm.DocumentType = "SALE ORDER"
            My.Forms.DashboardForm.DocumentNumber = orderId.ToString
            ' The wait cursor covers showing the preview and is reset before the form closes.
            Cursor = Cursors.WaitCursor
            ' The preview opens only when this form has an owner, the preview is not already
            ' visible, and the owner's Name is "frmsearchsaleorder" or "frmdashboard"; it is then
            ' owned by the search form or the dashboard. In any other case nothing opens, but the
            ' form still closes.
            If Owner IsNot Nothing Then
                If Not My.Forms.PrintPreviewForm2.Visible Then
                    Select Case Owner.Name
                        Case "frmsearchsaleorder"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.SaleOrderSearchForm)
                        Case "frmdashboard"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.DashboardForm)
                    End Select
                End If
            End If
            Cursor = Cursors.Default
            Me.Close()
        End If
    End Sub

End Class
