' Validates a sale return and then writes it, with its dependent records, to a SQL Server Compact
' database inside one transaction. Control first runs through rights checks, confirmation prompts
' and field checks, which exit before the connection is opened. It then runs through a fixed
' series of database steps. Those steps share three values that key the item lines, stock credits,
' ledger rows, commission, refund payment and tax-collected rows: retno, the return number; docid,
' the SaleReturns Id; and sstkid, the stock tracker id. Edits delete and rewrite the dependent
' rows. After the commit, the action argument decides whether the form closes at once or first
' prepares a print preview.
Imports System.Data.SqlServerCe

Partial Public Class SaleReturnForm
    Inherits Form

    ''' <summary>
    ''' Saves the return shown on the form. An empty _moduleName means a new return; otherwise
    ''' _moduleName is the Id of the return being edited. All database writes share one
    ''' SqlCeTransaction on _connection. On any failure the transaction is rolled back, the
    ''' connection is closed, an error is shown and logged, and the method exits.
    ''' </summary>
    Private Sub SaveSaleReturn(ByVal action As String) 'Save Sale Return
        ' Nothing is saved while the particular editor is open.
        If My.Forms.SaleReturnParticularsForm.Visible = False Then
            ' The same emptiness test on _moduleName recurs before every step that differs between
            ' adding and editing. Each occurrence reads the field afresh, so it has to keep one
            ' value for the whole run of this method, or add steps and edit steps would be mixed
            ' in one save.
            If _moduleName = String.Empty Then
                ' New returns need the "Add" right and edits need the "Update" right. The check
                ' runs before any prompt or validation.
                If Not UserRights.IsAllowed("sale_return", "Add") Then
                    ' The denial exits before any prompt, validation or database work, so nothing
                    ' on the form or in the database has changed yet. The message text is whatever
                    ' UserRights.AccessDeniedMessage holds.
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else
                ' The edit branch checks the separate "Update" right under the same "sale_return"
                ' key. A user may therefore be allowed to add returns but not change them, or the
                ' reverse.
                If Not UserRights.IsAllowed("sale_return", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            If _moduleName = String.Empty Then

                ' ConfirmActions on the dashboard form switches the yes/no question on or off.
                ' With it off, the save moves straight on to field validation with no prompt.
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    ' Only an explicit No stops the save here. The question comes before
                    ' validation, so a user who answers Yes can still be stopped by a missing or
                    ' invalid field and will be asked again on the next attempt.
                    If MessageBox.Show("Are you sure to save new sale return?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            Else
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    ' The update prompt follows the same rule as the add prompt: No exits with
                    ' nothing written, and Yes continues to validation.
                    If MessageBox.Show("Are you sure to update sale return?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If

            ' reqflag collects every missing field, so all error icons are set before a single
            ' message is shown.
            Dim reqflag As Boolean = False

            ' Trim makes a state made only of spaces count as empty, so it sets reqflag and the
            ' state icon just like a truly blank entry.
            If Trim(StateComboBox.Text) = "" Then
                reqflag = True
                If Trim(StateComboBox.Text) = "" Then
                    StateErrorIcon.Visible = True
                Else
                    StateErrorIcon.Visible = False
                End If
            End If
            ' The guest check clears ClientErrorIcon before the client check can set it. Reversing
            ' the two checks would hide a missing client name.
            If GuestRadio.Checked = True And Trim(ClientNameTextBox.Text) = "" Then
                reqflag = True
                ClientErrorIcon.Visible = True
            Else
                ' This clears the icon when the guest check passes or the client radio is
                ' selected. The next check may set it again for a client with no name chosen.
                ClientErrorIcon.Visible = False
            End If
            ' This test only ever sets the icon and never clears it, so it cannot undo a mark left
            ' by the guest check. With neither radio checked, neither name test sets reqflag.
            If ClientRadio.Checked = True And Trim(ClientComboBox.Text) = "" Then
                reqflag = True
                ClientErrorIcon.Visible = True
            End If
            ' A mobile number is required only for a client account.
            If ClientRadio.Checked = True And Trim(MobileTextBox.Text) = "" Then
                reqflag = True
                MobileErrorIcon.Visible = True
            Else
                MobileErrorIcon.Visible = False
            End If

            ' Only blankness is tested here. A typed zero passes this check and is refused later
            ' by the test on _shippingCharge, which rejects any value of zero or below while
            ' shipping is ticked.
            If ShippingCheckBox.Checked = True And Trim(ShippingAmountTextBox.Text) = "" Then
                reqflag = True
                ShippingErrorIcon.Visible = True
            Else
                ShippingErrorIcon.Visible = False
            End If

            ' A shipping tax rate is required only when shipping is ticked and InvoiceSaleType is "GST".
            If ShippingCheckBox.Checked = True And Trim(ShippingTaxComboBox.Text) = "" And InvoiceSaleType = "GST" Then
                reqflag = True
                ShippingTaxErrorPicture.Visible = True
            Else
                ShippingTaxErrorPicture.Visible = False
            End If

            ' A guest must always enter a paid amount because the guest refund has to equal the
            ' whole total, which is checked later. For a client account the field may stay blank,
            ' and then no refund payment is recorded for a new return.
            If GuestRadio.Checked = True And Trim(InvoiceAmountPaidTextBox.Text) = "" Then
                reqflag = True
                PaidAmountErrorIcon.Visible = True
            Else
                PaidAmountErrorIcon.Visible = False
            End If
            ' No connection has been opened and nothing has been written at this point, so
            ' returning leaves the database untouched.
            If reqflag = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' A return with no item rows is refused before the connection is opened.
            If ItemsGridView.RowCount <= 0 Then
                ' Focus moves to the product box before the message so the user can start adding
                ' an item as soon as the message is closed.
                ProductNameComboBox.Focus()
                MessageBox.Show("Please add atleast one item in sale return!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The format check runs only when the number reads as 6000000000 or more. Shorter or
            ' smaller entries are saved without it.
            If Trim(MobileTextBox.Text) <> "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                ' Val ignores spaces, so "98765 43210" reads as 9876543210 and goes through the
                ' format check, while "5123456789" reads below 6000000000 and is accepted without
                ' it. IsValidMobileNumber receives the trimmed text with any inner spaces still in
                ' it.
                Dim validmob As Boolean = AppUtilities.IsValidMobileNumber(Trim(MobileTextBox.Text))
                If validmob = False Then
                    MobileErrorIcon.Visible = True
                    MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Focus moves to the mobile box only for guests, where it is editable input.
                    If GuestRadio.Checked = True Then
                        MobileTextBox.Focus()
                    End If
                    Exit Sub
                Else
                    MobileErrorIcon.Visible = False
                End If
            End If

            If Trim(StateComboBox.Text) <> "" Then
                ' The typed state must match a list entry exactly. Partial or free text is
                ' refused.
                Dim stateIdx As Integer = StateComboBox.FindStringExact(StateComboBox.Text)
                ' FindStringExact ignores letter case, so a state typed in different case still
                ' matches a list entry. clstate keeps the typed spelling and case, and that text
                ' is what is stored and printed.
                If stateIdx < 0 Then
                    StateErrorIcon.Visible = True
                    MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    StateComboBox.Focus()
                    Exit Sub
                Else
                    StateErrorIcon.Visible = False
                End If
            End If

            ' An invalid GSTIN is only a warning, and the user may continue.
            If Trim(ClientGstinTextBox.Text) <> "" Then
                ' The check sees the trimmed GSTIN in the case it was typed. The upper-case form
                ' held in clgst is what is stored and printed.
                Dim validgst As Boolean = AppUtilities.IsValidGstin(Trim(ClientGstinTextBox.Text))
                If validgst = False Then
                    ' Yes keeps the GSTIN as typed. For a "Non GST" return the SaleReturns column
                    ' is stored as null whatever this answer is.
                    Dim dlgrst As DialogResult = MessageBox.Show("Customer GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If dlgrst = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If

            ' A guest must pay exactly the return total. For a total of 1180, both 1180 and
            ' 1180.00 pass, but 1179.99 is refused.
            If GuestRadio.Checked = True Then
                ' The blank-field check has already made sure a guest's paid amount is not empty.
                ' CDec reads it under the current culture. Text that is not a number raises a
                ' conversion exception here, with no handler in this method, before the connection
                ' is opened.
                If CDec(Trim(InvoiceAmountPaidTextBox.Text)) <> _grandTotal Then
                    PaidAmountErrorIcon.Visible = True
                    InvoiceAmountPaidTextBox.Focus()
                    MessageBox.Show("Enter Valid Amount!! Must be equal to invoice amount.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    PaidAmountErrorIcon.Visible = False
                End If
            End If

            ' A reason and a return type must both be selected at this point.
            Dim rres4 As String = ReasonComboBox.SelectedItem.ToString
            ' sstkid is filled before the return row is written only on the new-return path. For
            ' an edit it stays empty until it is read back from SaleReturns after the update.
            Dim sstkid As String = String.Empty

            ' binl is "GST" or "Non GST". It decides the GSTIN column, the place-of-supply format
            ' and whether tax rates are copied to the items.
            Dim binl As String = TypeComboBox.SelectedItem.ToString
            ' newseq and retno are set from AppSettings only for a new return. An edit takes retno
            ' from RetNoWithoutPrefix and never sets newseq.
            Dim newseq As String = String.Empty
            Dim retno As String = String.Empty
            ' cname is the name written to the return row, the print staging row, the refund
            ' payment rows and the tax-collected row.
            Dim cname As String = String.Empty
            ' accno stays empty for a guest. Later steps test it to choose between a CLIENT
            ' account and the "SALE RETURN" account type with a null account id on payment and
            ' ledger rows.
            Dim accno As String = String.Empty
            Dim clmob As String = Trim(MobileTextBox.Text)
            Dim cladd As String = Trim(AddressTextBox.Text)
            Dim clstate As String = Trim(StateComboBox.Text)
            ' The GSTIN is upper-cased once here, so the stored return and the print staging row
            ' carry the same upper-case text.
            Dim clgst As String = Trim(ClientGstinTextBox.Text).ToUpper
            Dim remrks As String = Trim(RemarksTextBox.Text)
            ' acctyp and accopid are set only on the client path. While acctyp is empty, the
            ' return row's AccountType and AccountId are both stored as null.
            Dim acctyp As String = String.Empty
            Dim accopid As String = String.Empty
            Dim delterm As String = Trim(DeliveryTermsTextBox.Text)
            Dim docref As String = String.Empty
            Dim docrefno As String = String.Empty
            Dim sh2 As String = String.Empty
            Dim sh2val As String = String.Empty
            ' shipamtrate is set only from a positive rate in the shipping tax box and stays empty
            ' otherwise.
            Dim shipamtrate As String = String.Empty
            ' isigstord is derived from _isIntraState below and written unchanged on every item
            ' line of this save.
            Dim isigstord As Boolean = False

            ' Each item row stores the inverse of _isIntraState as IsIGSTInvoice.
            If _isIntraState = True Then
                isigstord = False
            Else
                isigstord = True
            End If

            ' The document reference is always the source invoice number.
            docref = "Invoice No."
            ' docref is never empty, so DocReference is always stored. DocReferenceNo and the
            ' value of the first printed document line become null only when _invoiceNo is empty.
            docrefno = _invoiceNo

            ' UpdateClientDetails runs before BeginTransaction, so it is not part of the
            ' transaction. If the save is abandoned afterwards, its changes stay.
            If ClientRadio.Checked = True Then
                ' The client is identified by the combo's text, not by its selected item.
                ' FindClientId receives that text together with the trimmed mobile number.
                cname = Trim(ClientComboBox.Text)
                accno = FindClientId(cname, clmob)
                acctyp = "CLIENT"
                ' accopid mirrors accno. The return row and the reward-points check use accopid,
                ' while the customer ledger and refund payment rows use accno.
                accopid = accno
                ClientRegisterStore.UpdateClientDetails(accno, cladd, String.Empty, clgst)
                ' A True result from IsPartyAvailable stops the save before any database work is
                ' done.
                If DatabaseChecks.IsPartyAvailable(accno, "CLIENT") Then
                    MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                ' Only the typed name is taken for a guest. No account lookup, client update or
                ' account check happens, so accno, acctyp and accopid all remain empty.
                cname = Trim(ClientNameTextBox.Text)
            End If


            ' docid is assigned only when the return row is saved. Every later child row, ledger
            ' key, commission key, payment link and the preview document number depend on it.
            Dim docid As Integer
            ' txtamt2 becomes AmtWords on the print staging row. It is not stored with the return
            ' itself.
            Dim txtamt2 As String = String.Empty
            ' A whole-number total is converted as an Integer so the amount in words has no
            ' fractional part. 1180.00 is passed as 1180, while 1180.50 is passed as a decimal.
            If _grandTotal = CInt(_grandTotal) Then
                txtamt2 = AppUtilities.ConvertAmountToWords(CInt(_grandTotal))
            Else
                txtamt2 = AppUtilities.ConvertAmountToWords(_grandTotal)
            End If

            ' With shipping ticked, _shippingCharge must be positive. That is the value stored as
            ' ShippingAmt.
            If ShippingCheckBox.Checked = True And _shippingCharge <= 0 Then
                ShippingErrorIcon.Visible = True
                ShippingAmountTextBox.Focus()
                MessageBox.Show("Enter Valid Shipping Amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                ShippingErrorIcon.Visible = False
            End If

            ' Only a positive numeric rate is kept. Blank or "0" leaves shipamtrate empty, and
            ' ShippingTaxRate is stored as null.
            If Val(ShippingTaxComboBox.Text) > 0 Then
                ' Val reads the leading number and only decides whether the rate is kept. The
                ' trimmed combo text itself is what is stored, so "12.5" is saved as the text
                ' "12.5".
                shipamtrate = Trim(ShippingTaxComboBox.Text)
            End If

            Dim strsq As String = String.Empty

            ' From here on every exit path must roll back, close _connection and then Exit Sub.
            ' The validation exits above run before the connection is opened.
            _connection.Open()
            ' Every command below sets Transaction to sqlTran. That is what makes its statement
            ' part of the single commit at the end, or of a rollback on failure.
            Dim sqlTran As SqlCeTransaction = _connection.BeginTransaction()

            ' New returns only. The stock tracker id is read and incremented inside the
            ' transaction, so a failed save does not use up a value. For example, a stored 41
            ' gives "42". A null or missing row starts at "1". The UPDATE has no WHERE, so
            ' Trackers is treated as a single row.
            If _moduleName = String.Empty Then
                Using cmd30 As New SqlCeCommand
                    cmd30.Transaction = sqlTran
                    cmd30.Connection = _connection
                    cmd30.CommandType = CommandType.Text
                    ' Only the first row the reader returns is used.
                    cmd30.CommandText = "Select StockTrackId from Trackers"

                    Using rd30 As SqlCeDataReader = cmd30.ExecuteReader
                        ' When Trackers has no row at all, sstkid becomes "1". The UPDATE below
                        ' then changes no rows, so the counter itself is not stored.
                        If rd30.Read Then
                            If Not rd30("StockTrackId") Is DBNull.Value Then
                                ' The integer result is stored in a String, so 41 becomes "42".
                                sstkid = CInt(rd30("StockTrackId")) + 1
                            Else
                                sstkid = "1"
                            End If
                        Else
                            sstkid = "1"
                        End If
                    End Using
                End Using
                strsq = String.Empty
                ' strsq is reused for each statement in turn and is cleared before a new statement
                ' is built, so no text from the previous command is carried over.
                strsq += "Update Trackers SET StockTrackId = @StockTrackId"
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        ' sstkid is bound as the string formed above.
                        .Parameters.AddWithValue("@StockTrackId", sstkid)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            ' The inner Try guards the rollback itself. If the rollback throws,
                            ' only that second error is logged and its message shown, and the
                            ' method exits at once. The connection state check and the log entry
                            ' for the first error are then skipped.
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                ' Log text is cut to its first 250 characters. Each catch uses its
                                ' own tag, and an "RB" suffix marks a failure of the rollback
                                ' rather than of the statement.
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 0 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            ' The state test avoids closing a connection that is already closed.
                            ' The next save opens it again.
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Tag "SR Save 0" identifies the tracker update as the failing step.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 0")
                            Exit Sub
                        End Try
                    End With
                End Using
            End If

            ' New returns only. The return number is built from SRSeq and SRIDFormat, and the next
            ' sequence is written back in the same transaction. A rollback therefore leaves the
            ' number unused for the next save.
            If _moduleName = String.Empty Then
                ' resmon stays False when ResetSRSeqMonthly is null, so a missing setting means
                ' the counter does not restart monthly.
                Dim resmon As Boolean = False
                ' retdate is the clock time of the save, not the date picked on the form.
                ' SRIDResetDate is therefore based on the day the save actually runs.
                Dim retdate As Date = Now
                Using cmd30 As New SqlCeCommand
                    cmd30.Transaction = sqlTran
                    cmd30.Connection = _connection
                    cmd30.CommandType = CommandType.Text
                    ' Only the first row of AppSettings is read.
                    cmd30.CommandText = "Select SRSeq, SRIDFormat, ResetSRSeqMonthly, SRIDResetDate from AppSettings"

                    Using rd30 As SqlCeDataReader = cmd30.ExecuteReader
                        ' A missing AppSettings row is handled the same way as incomplete
                        ' settings, in the Else branch below.
                        If rd30.Read Then
                            If Not rd30("ResetSRSeqMonthly") Is DBNull.Value Then
                                If CBool(rd30("ResetSRSeqMonthly")) = True Then
                                    resmon = True
                                Else
                                    resmon = False
                                End If
                            End If
                            ' The save continues when SRSeq and SRIDFormat are both non-null. When
                            ' either is null, the settings count as incomplete and the save is
                            ' abandoned.
                            If Not rd30("SRSeq") Is DBNull.Value AndAlso Not rd30("SRIDFormat") Is DBNull.Value Then
                                ' resmon and the current time are passed so the template and
                                ' counter can restart monthly when ResetSRSeqMonthly is set.
                                retno = TemplateFormatter.ExpandTemplate(rd30("SRSeq"), rd30("SRIDFormat"), resmon, Now)
                                ' Both calls receive the same stored SRSeq, the same resmon flag
                                ' and the current time. retno is used as the new return number,
                                ' and newseq is what gets written back to SRSeq.
                                newseq = TemplateFormatter.IncrementCounter(rd30("SRSeq"), resmon, Now)
                            Else
                                ' The open reader is closed before rolling back, because the
                                ' transaction is being ended while the reader still holds the
                                ' connection.
                                rd30.Close()

                                Try
                                    sqlTran.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 2 RB")
                                    MessageBox.Show("Incorrect Sale Return Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                ' Null settings and a missing row show the same message. The log
                                ' tags "SR Save 2" and "SR Save 3" tell the two apart.
                                MessageBox.Show("Incorrect Sale Return Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent("Incorrect Sale Return Settings Found!!", "Error", "SR Save 2")
                                Exit Sub
                            End If
                        Else

                            ' Reaching here means the query returned no AppSettings row at all.
                            ' The reader is closed before the rollback, as in the branch above.
                            rd30.Close()

                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 3 RB")
                                MessageBox.Show("Incorrect Sale Return Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Incorrect Sale Return Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect Sale Return Settings Found!!", "Error", "SR Save 3")
                            Exit Sub
                        End If
                    End Using
                End Using
                strsq = String.Empty
                ' There is no WHERE, so AppSettings is treated as a single row. SRIDResetDate is
                ' stored as the first day of the month after retdate. A return saved on day 15 of
                ' a 30-day month gets day 1 of the next month.
                strsq = "UPDATE AppSettings SET SRSeq = @Seq, SRIDResetDate = @SRIDResetDate"
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        .Parameters.AddWithValue("@Seq", newseq)
                        .Parameters.AddWithValue("@SRIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(retdate).AddDays(1)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 4 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 4")
                            Exit Sub
                        End Try
                    End With
                End Using
            Else
                ' An edited return keeps its existing number, and the sequence in AppSettings is
                ' left untouched.
                retno = RetNoWithoutPrefix
            End If

            strsq = String.Empty
            ' An update leaves ReturnType, InvoiceNo, InvoiceId, ReturnNo, StockTrackerId and
            ' DocTaxMethod as they were at creation. Those values are fixed once a return is first
            ' saved.
            If _moduleName = String.Empty Then
                ' The INSERT sets every column that an edit later keeps fixed, together with
                ' CreatedBy and CreatedOn.
                strsq += "INSERT INTO SaleReturns (ReturnType, InvoiceNo, InvoiceId, ReturnNo, ReturnReason, TranDate, SoldBy, ClientName, MobileNo, Address, ClientGSTIN, ClientState, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, RoundOff, ShippingAmt, TotalAmount, Remarks, StockTrackerId, AccountType, AccountId, DeliveryTerms, DocReference, DocReferenceNo, DocTaxMethod, ShippingTaxRate, CessAmt, ShippingCessRate, CreatedBy, CreatedOn) "
                strsq += "VALUES (@ReturnType, @InvoiceNo, @InvoiceId, @ReturnNo, @ReturnReason, @TranDate, @SoldBy, @ClientName, @MobileNo, @Address, @ClientGSTIN, @ClientState, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @RoundOff, @ShippingAmt, @TotalAmount, @Remarks, @StockTrackerId, @AccountType, @AccountId, @DeliveryTerms, @DocReference, @DocReferenceNo, @DocTaxMethod, @ShippingTaxRate, @CessAmt, @ShippingCessRate, @CreatedBy, @CreatedOn)"
            Else
                ' The edit reuses the @CreatedBy and @CreatedOn values for UpdatedBy and
                ' UpdatedOn, so the created fields of an edited row keep the values from its first
                ' save.
                strsq += "Update SaleReturns set ReturnReason = @ReturnReason, TranDate = @TranDate, SoldBy = @SoldBy, ClientName = @ClientName, MobileNo = @MobileNo, ClientState = @ClientState, Address = @Address, ClientGSTIN = @ClientGSTIN, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, SubTotalAmount = @SubTotalAmount, TotalAmount = @TotalAmount, AccountType = @AccountType, AccountId = @AccountId, DeliveryTerms = @DeliveryTerms, Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo, ShippingTaxRate = @ShippingTaxRate, CessAmt = @CessAmt, ShippingCessRate = @ShippingCessRate, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
            End If

            ' One command object carries both the write and the follow-up read of the return's Id
            ' or tracker id, so both run on the same connection and transaction.
            Using sqlComm As New SqlCeCommand
                With sqlComm
                    .Transaction = sqlTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = strsq
                    ' @Id is bound for both statements, but only the UPDATE refers to it.
                    .Parameters.AddWithValue("@Id", _moduleName)
                    .Parameters.AddWithValue("@ReturnType", binl)
                    .Parameters.AddWithValue("@InvoiceNo", _invoiceNo)
                    ' _invoiceId is written only on insert. It is reused later as LinkDocId on the
                    ' tax-collected row.
                    .Parameters.AddWithValue("@InvoiceId", _invoiceId)
                    .Parameters.AddWithValue("@ReturnNo", retno)
                    .Parameters.AddWithValue("@ReturnReason", rres4)
                    ' Only the date part of the picker is stored, so the time of day is dropped.
                    ' CreatedOn below keeps the full clock time.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    ' "Non GST" returns store a null GSTIN whatever was typed.
                    If binl = "Non GST" Then
                        .Parameters.AddWithValue("@ClientGSTIN", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ClientGSTIN", clgst)
                    End If
                    ' Name, state, mobile and address are bound even when empty, so blanks are
                    ' stored as empty strings. Remarks and delivery terms behave differently and
                    ' become null.
                    .Parameters.AddWithValue("@ClientName", cname)
                    .Parameters.AddWithValue("@ClientState", clstate)
                    .Parameters.AddWithValue("@MobileNo", clmob)
                    .Parameters.AddWithValue("@Address", cladd)
                    ' An empty _gstinText is stored as a null SoldBy. The same _gstinText is the
                    ' EmpId used in the commission lookup further down.
                    If _gstinText <> String.Empty Then
                        .Parameters.AddWithValue("@SoldBy", _gstinText)
                    Else
                        .Parameters.AddWithValue("@SoldBy", DBNull.Value)
                    End If
                    ' acctyp is empty exactly when the client radio was not checked, so guest
                    ' returns store both account columns as null.
                    If acctyp = String.Empty Then
                        .Parameters.AddWithValue("@AccountType", DBNull.Value)
                        .Parameters.AddWithValue("@AccountId", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@AccountType", acctyp)
                        .Parameters.AddWithValue("@AccountId", accopid)
                    End If
                    ' The null thresholds differ by column. SubTotal and Total become null only
                    ' when negative, so a zero is stored. CGST, SGST, IGST and shipping become
                    ' null at zero or below. RoundOff and Cess become null only at exactly zero,
                    ' so a round-off of -0.40 is kept.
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
                    If _roundOff = 0 Then
                        .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@RoundOff", _roundOff)
                    End If
                    ' With shipping ticked, this always stores the positive charge checked before
                    ' the connection was opened.
                    If _shippingCharge <= 0 Then
                        .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ShippingAmt", _shippingCharge)
                    End If
                    If _grandTotal < 0 Then
                        .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@TotalAmount", _grandTotal)
                    End If
                    If _cessTotal = 0 Then
                        .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@CessAmt", _cessTotal)
                    End If

                    ' ShippingCessRate is bound on every save, even when shipping is not ticked.
                    .Parameters.AddWithValue("@ShippingCessRate", _shippingCessRate)

                    ' Remarks and delivery terms were trimmed, so text made only of spaces is
                    ' stored as null.
                    If remrks <> String.Empty Then
                        .Parameters.AddWithValue("@Remarks", remrks)
                    Else
                        .Parameters.AddWithValue("@Remarks", DBNull.Value)
                    End If
                    If delterm <> String.Empty Then
                        .Parameters.AddWithValue("@DeliveryTerms", delterm)
                    Else
                        .Parameters.AddWithValue("@DeliveryTerms", DBNull.Value)
                    End If
                    If docref = String.Empty Then
                        .Parameters.AddWithValue("@DocReference", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DocReference", docref)
                    End If
                    If docrefno = String.Empty Then
                        .Parameters.AddWithValue("@DocReferenceNo", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DocReferenceNo", docrefno)
                    End If
                    If shipamtrate <> String.Empty Then
                        .Parameters.AddWithValue("@ShippingTaxRate", shipamtrate)
                    Else
                        .Parameters.AddWithValue("@ShippingTaxRate", DBNull.Value)
                    End If
                    ' invoiceDateAllow is stored as text. The same value decides below whether
                    ' item tax rates are copied, and only 0 and 1 copy them.
                    .Parameters.AddWithValue("@DocTaxMethod", invoiceDateAllow.ToString)
                    ' For a new return, sstkid is the freshly incremented tracker value. For an
                    ' edit it is still empty here, but the UPDATE has no StockTrackerId column, so
                    ' nothing is overwritten.
                    .Parameters.AddWithValue("@StockTrackerId", sstkid)
                    ' Defaults.CompanyName fills CreatedBy on insert and UpdatedBy on update.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                        ' An update has no new identity, so docid is the existing Id taken from
                        ' _moduleName. StockTrackerId is read back because the update statement
                        ' never changes it. The stock rows deleted and rewritten further down are
                        ' found by that id.
                        If _moduleName <> String.Empty Then
                            ' docid is an Integer, so the String _moduleName is converted
                            ' implicitly. An Id that is not numeric throws here and is handled by
                            ' the catch below, which rolls back.
                            docid = _moduleName
                            .CommandText = "Select StockTrackerId from SaleReturns where Id = @Id"
                            ' The parameters are cleared so only @Id is bound for the lookup.
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Id", _moduleName)
                            ' Convert.ToString gives an empty string both for a null column and
                            ' for no row. That value then drives the stock row delete and the new
                            ' stock rows further down.
                            sstkid = Convert.ToString(.ExecuteScalar())
                        Else
                            ' @@IDENTITY is read on the same command, connection and transaction
                            ' straight after the INSERT. It must stay the next statement: any
                            ' other insert first would change the Id that every child row below is
                            ' keyed on.
                            .CommandText = "Select @@IDENTITY"
                            docid = Convert.ToInt32(.ExecuteScalar())
                        End If
                    Catch ex As Exception
                        Try
                            sqlTran.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 5 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Tag "SR Save 5" covers the return write and the follow-up read of the Id
                        ' or tracker id, since both run inside the same Try.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 5")
                        Exit Sub
                    End Try
                End With
            End Using

            ' On an edit, the earlier SALE RETURN points for this Id are removed first. Re-saving
            ' therefore replaces the points row instead of adding a second one.
            If My.Forms.DashboardForm.RewardPointsEnabled Then
                ' This delete runs whenever points are on and the return is an edit, before the
                ' client is checked. An edit that no longer qualifies therefore loses its earlier
                ' points row.
                If _moduleName <> String.Empty Then
                    strsq = String.Empty
                    strsq += "Delete from PointsEarned where DocTranId = @Id and TranType = 'SALE RETURN'"
                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = strsq
                            .Parameters.AddWithValue("@Id", _moduleName)
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    sqlTran.Rollback()
                                Catch ex2 As Exception
                                    SaveButton.Enabled = True
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 5.1 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 5.1")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End If

                ' Points are written only when the resolved client account equals RewardClientId.
                ' Guest returns never reach this, because accopid stays empty.
                If accopid <> String.Empty And accopid = RewardClientId Then

                    ' The return total is the base passed to CalculateRewardPoints.
                    Dim ptsegn As Decimal = CalculateRewardPoints(_grandTotal)

                    ' Only a negative result is recorded. A zero or positive value writes no
                    ' points row.
                    If ptsegn < 0 Then

                        strsq = String.Empty
                        strsq += "INSERT INTO PointsEarned (TranDate, InvoiceNo, DocTranId, TranType, ClientID, InvoiceAmt, PointsEarned, ExpiringOn) "
                        strsq += "VALUES (@TranDate, @InvoiceNo, @DocTranId, @TranType, @ClientID, @InvoiceAmt, @PointsEarned, @ExpiringOn)"
                        Using sqlComm As New SqlCeCommand
                            With sqlComm
                                .Transaction = sqlTran
                                .Connection = _connection
                                .CommandType = CommandType.Text
                                .CommandText = strsq
                                ' DocTranId is docid, the same key the delete at the start of this
                                ' block uses. The next edit can therefore find and replace this
                                ' row.
                                .Parameters.AddWithValue("@DocTranId", docid)
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                                .Parameters.AddWithValue("@TranType", "SALE RETURN")
                                .Parameters.AddWithValue("@InvoiceNo", _invoiceNo)
                                .Parameters.AddWithValue("@ClientId", accopid)
                                ' InvoiceAmt records the return total, not the original invoice
                                ' total.
                                .Parameters.AddWithValue("@InvoiceAmt", _grandTotal)
                                .Parameters.AddWithValue("@PointsEarned", ptsegn)
                                ' With a positive period, expiry is the return date plus that many
                                ' days; a period of "365" gives the date one year of days later. A
                                ' zero, blank or non-numeric period stores a null expiry.
                                If Val(_rewardExpirePeriod) > 0 Then
                                    ' Val reads fractions, so a period of "30.5" adds 30.5 days to
                                    ' midnight of the return date, giving midday thirty days
                                    ' later.
                                    .Parameters.Add("@ExpiringOn", SqlDbType.DateTime).Value = DatePicker.Value.Date.AddDays(Val(_rewardExpirePeriod))
                                Else
                                    .Parameters.AddWithValue("@ExpiringOn", DBNull.Value)
                                End If
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        sqlTran.Rollback()
                                    Catch ex2 As Exception
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 5.2 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 5.2")
                                    Exit Sub
                                End Try
                            End With
                        End Using

                    End If


                End If

            End If

            ' TmpDocuments holds one document at a time and is emptied before the credit note is
            ' written. Because this is inside the transaction, a failed save leaves the previous
            ' staged document in place.
            strsq = String.Empty
            ' Without a WHERE clause, every row in TmpDocuments is removed, whichever save staged
            ' it.
            strsq += "DELETE FROM TmpDocuments"
            Using sqlComm As New SqlCeCommand
                With sqlComm
                    .Transaction = sqlTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = strsq
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTran.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 6 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 6")
                        Exit Sub
                    End Try
                End With
            End Using

            strsq = String.Empty
            ' The staging row carries what the printed credit note needs: number, date, customer
            ' details, totals, amount in words, delivery terms and place of supply.
            strsq += "INSERT INTO TmpDocuments (DocumentNo, TranDate, ClientName, MobileNo, Address, State, GSTIN, SubTotalAmount, TotalAmount, UserId, AmtWords, DeliveryTerms, DocumentName, DocLine1Text, DocLine1Val, DocLine2Text, DocLine2Val, PoS, SoldBy)"
            strsq += "VALUES (@DocumentNo, @TranDate, @ClientName, @MobileNo, @Address, @State, @GSTIN, @SubTotalAmount, @TotalAmount, @UserId, @AmtWords, @DeliveryTerms, @DocumentName, @DocLine1Text, @DocLine1Val, @DocLine2Text, @DocLine2Val, @PoS, @SoldBy)"
            Using sqlComm As New SqlCeCommand
                With sqlComm
                    .Transaction = sqlTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = strsq
                    ' DocumentNo is retno, so a new return prints the number just taken from the
                    ' sequence and an edit prints the number it keeps.
                    .Parameters.AddWithValue("@DocumentNo", retno)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@ClientName", cname)
                    .Parameters.AddWithValue("@MobileNo", clmob)
                    .Parameters.AddWithValue("@Address", cladd)
                    ' Unlike SaleReturns, the staged GSTIN is not cleared for "Non GST" returns,
                    ' and clgst is written as given.
                    .Parameters.AddWithValue("@GSTIN", clgst)
                    .Parameters.AddWithValue("@State", clstate)
                    ' The print staging table uses a different rule from SaleReturns: here a zero
                    ' sub total or total is stored as null.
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
                    If docref = String.Empty Then
                        .Parameters.AddWithValue("@DocLine1Text", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DocLine1Text", docref)
                    End If
                    If docrefno = String.Empty Then
                        .Parameters.AddWithValue("@DocLine1Val", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DocLine1Val", docrefno)
                    End If
                    ' The second document line is filled only when PDF export is on and a client
                    ' is chosen. Otherwise both fields are null.
                    If Defaults.ExportPdf = True And ClientRadio.Checked = True Then
                        If sh2 = String.Empty Then
                            .Parameters.AddWithValue("@DocLine2Text", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@DocLine2Text", sh2)
                        End If
                        If sh2val = String.Empty Then
                            .Parameters.AddWithValue("@DocLine2Val", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@DocLine2Val", sh2val)
                        End If
                    Else
                        .Parameters.AddWithValue("@DocLine2Text", DBNull.Value)
                        .Parameters.AddWithValue("@DocLine2Val", DBNull.Value)
                    End If
                    ' UserId takes Defaults.CompanyName, the same value used for CreatedBy on the
                    ' stored rows.
                    .Parameters.AddWithValue("@UserId", Defaults.CompanyName)
                    .Parameters.AddWithValue("@AmtWords", txtamt2)
                    ' DeliveryTerms is bound as given, so an empty value is staged as an empty
                    ' string where SaleReturns stores null.
                    .Parameters.AddWithValue("@DeliveryTerms", delterm)
                    .Parameters.AddWithValue("@DocumentName", "CREDIT NOTE")
                    ' GST returns print the place of supply as the state number, a hyphen, then
                    ' the state name, such as "N-S" for number N and state S. "Non GST" returns
                    ' print the state name alone.
                    If binl = "Non GST" Then
                        .Parameters.AddWithValue("@PoS", clstate)
                    Else
                        .Parameters.AddWithValue("@PoS", BillingData.GetStateNo(clstate) + "-" + clstate)
                    End If
                    ' SoldBy on the staging row is always an empty string, whatever _gstinText
                    ' holds.
                    .Parameters.AddWithValue("@SoldBy", "")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTran.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 7 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 7")
                        Exit Sub
                    End Try
                End With
            End Using

            strsq = String.Empty
            ' Printed item lines are staged from scratch on every save.
            strsq += "DELETE FROM TmpDocumentParticulars"
            Using sqlComm As New SqlCeCommand
                With sqlComm
                    .Transaction = sqlTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = strsq
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTran.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 8")
                        Exit Sub
                    End Try
                End With
            End Using

            ' On an edit, all stored particulars for this return are deleted and rebuilt from
            ' ItemsTable, so rows removed in the grid disappear.
            If _moduleName <> String.Empty Then
                strsq = String.Empty
                ' Every particular keyed by this return's Id is removed, including lines the user
                ' did not change. The loop below re-inserts every row of ItemsTable.
                strsq += "Delete from SaleReturnParticulars where ReturnTranId = @Id"
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        .Parameters.AddWithValue("@Id", _moduleName)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                SaveButton.Enabled = True
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 9 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 9")
                            Exit Sub
                        End Try
                    End With
                End Using
            End If

            ' These per-row variables are reassigned on each pass of the item loop. ritmcde, rqty
            ' and rdesp are reused by the stock step later, which sets them again before using
            ' them.
            Dim itemSerialNo As String = String.Empty
            Dim srecid As Integer
            Dim ritmcde As String = String.Empty
            Dim rname As String = String.Empty
            Dim ritm2cde As String = String.Empty
            Dim rhsn As String = String.Empty
            Dim runit As String = String.Empty
            Dim rqty As String = String.Empty
            Dim rsp As String = String.Empty
            Dim rfsp As String = String.Empty
            Dim rdisc As String = String.Empty
            Dim ramt As String = String.Empty
            Dim rcgtxrt As String = String.Empty
            Dim rsgtxrt As String = String.Empty
            Dim ritgtxrt As String = String.Empty
            Dim rdesp As String = String.Empty
            Dim iu As Boolean
            Dim rsnum As String = String.Empty
            Dim mrp As String = String.Empty
            Dim exdte As String = String.Empty
            Dim ces As String = String.Empty
            Dim rqty2 As String = String.Empty
            Dim runit2 As String = String.Empty
            strsq = String.Empty
            ' Each stored line keeps both the base quantity and unit (Qty, Unit) and the entry
            ' quantity and unit (UIQty, UIUoM). It also keeps the tax flag, the tracker id and the
            ' link to its sale record.
            strsq += "INSERT INTO SaleReturnParticulars (ReturnTranId, ReturnNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, StockTrackerId, SerialNo, IsIGSTInvoice, MRP, SaleRecordId, ExpiryDate, CessRate, UIUoM, UIQty) "
            strsq += "VALUES (@ReturnTranId, @ReturnNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @StockTrackerId, @SerialNo, @IsIGSTInvoice, @MRP, @SaleRecordId, @ExpiryDate, @CessRate, @UIUoM, @UIQty)"
            ' Each grid row produces two inserts: the stored SaleReturnParticulars row, then the
            ' TmpDocumentParticulars line used for printing.
            For Each rrow14 As DataRow In ItemsTable.Rows
                ' The row's Id value becomes ItemSerialNo on both the stored line and the staged
                ' line.
                itemSerialNo = rrow14("Id").ToString
                ' RecordId must hold an integer. It links the returned line back to its sale
                ' record.
                srecid = CInt(rrow14("RecordId").ToString)
                ritmcde = rrow14("ItemId").ToString
                rname = rrow14("ItemName").ToString
                ' Print name and HSN are looked up per item and used only on the staged print
                ' line. The stored line keeps ItemName from the grid.
                ritm2cde = AppUtilities.GetProductPrintName(rrow14("ItemId").ToString)
                rhsn = AppUtilities.GetProductHsn(rrow14("ItemId").ToString)
                runit = rrow14("UoM").ToString
                rqty = rrow14("Qty").ToString
                rdisc = rrow14("DiscountPercent").ToString
                rsp = rrow14("SalePrice").ToString
                ramt = rrow14("TotalPrice").ToString
                rdesp = rrow14("Description").ToString()
                rsnum = rrow14("SerialNo").ToString
                ' rfsp, the final sale price, is used only for the printed price when _mobileText
                ' contains "PoS". It is not stored on the return line.
                rfsp = rrow14("FinalSalePrice").ToString
                mrp = rrow14("MRP").ToString
                ' Expiry arrives as text, and an empty string means no expiry.
                exdte = rrow14("ExpiryDate").ToString()
                ' rqty2 is filled from the UIUoM column and runit2 from UIQty. They are bound
                ' consistently by column, not by variable name. A blank UI unit falls back to the
                ' base UoM, and a blank UI quantity falls back to the base Qty.
                rqty2 = rrow14("UIUoM").ToString
                runit2 = rrow14("UIQty").ToString
                ' For example, a blank UIUoM with UoM "PCS" makes rqty2 "PCS", and a blank UIQty
                ' with Qty "3" makes runit2 "3".
                If rqty2 = String.Empty Then
                    rqty2 = runit
                End If
                If runit2 = String.Empty Then
                    runit2 = rqty
                End If
                ' Rates are copied only for "GST" returns whose invoiceDateAllow is 0 or 1. In every
                ' other case they become DBNull.Value.ToString, which is an empty string. So these
                ' rows get blank text in the rate columns, not database nulls.
                If binl = "GST" Then
                    ' Any other value, such as 2, blanks the rates even on a GST return, for both
                    ' the stored line and the printed line.
                    If invoiceDateAllow = 1 OrElse invoiceDateAllow = 0 Then
                        rcgtxrt = rrow14("CgstRate").ToString
                        rsgtxrt = rrow14("SgstRate").ToString
                        ritgtxrt = rrow14("IgstRate").ToString
                        ces = rrow14("CessRate").ToString
                    Else
                        rcgtxrt = DBNull.Value.ToString
                        rsgtxrt = DBNull.Value.ToString
                        ritgtxrt = DBNull.Value.ToString
                        ces = DBNull.Value.ToString
                    End If
                Else
                    rcgtxrt = DBNull.Value.ToString
                    rsgtxrt = DBNull.Value.ToString
                    ritgtxrt = DBNull.Value.ToString
                    ces = DBNull.Value.ToString
                End If

                ' Each row gets its own command, which is created and disposed inside this Using
                ' block.
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        ' docid ties each line to the return row just inserted or edited. An
                        ' edited return's lines are re-created under the same Id.
                        .Parameters.AddWithValue("@ReturnTranId", docid)
                        .Parameters.AddWithValue("@ReturnNo", retno)
                        ' srecid, the integer taken from RecordId, is stored as SaleRecordId.
                        .Parameters.AddWithValue("@SaleRecordId", srecid)
                        .Parameters.AddWithValue("@ItemSerialNo", itemSerialNo)
                        .Parameters.AddWithValue("@ItemId", ritmcde)
                        .Parameters.AddWithValue("@ItemName", rname)
                        .Parameters.AddWithValue("@Qty", rqty)
                        .Parameters.AddWithValue("@Unit", runit)
                        .Parameters.AddWithValue("@SalePrice", rsp)
                        .Parameters.AddWithValue("@UIQty", runit2)
                        .Parameters.AddWithValue("@UIUoM", rqty2)
                        ' A blank expiry is stored as null. Otherwise the text must parse as a
                        ' date under the current culture.
                        If exdte = String.Empty Then
                            .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                        Else
                            .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(exdte)
                        End If
                        ' An MRP of zero or blank is stored as null.
                        If Val(mrp) = 0 OrElse mrp = "" Then
                            .Parameters.AddWithValue("@MRP", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@MRP", mrp)
                        End If
                        .Parameters.AddWithValue("@Discount", rdisc)
                        .Parameters.AddWithValue("@Amount", ramt)
                        .Parameters.AddWithValue("@CGSTRate", rcgtxrt)
                        .Parameters.AddWithValue("@SGSTRate", rsgtxrt)
                        .Parameters.AddWithValue("@IGSTRate", ritgtxrt)
                        .Parameters.AddWithValue("@CessRate", ces)


                        .Parameters.AddWithValue("@Description", rdesp)
                        ' Every line carries the return's sstkid, the same value used to write the
                        ' stock rows below and to delete them on a later edit.
                        .Parameters.AddWithValue("@StockTrackerId", sstkid)
                        .Parameters.AddWithValue("@SerialNo", rsnum)
                        ' isigstord has the same value for every line of one save.
                        .Parameters.AddWithValue("@IsIGSTInvoice", isigstord)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 10 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Tag "SR Save 10" marks a failed stored item line. The rollback also
                            ' removes every line already inserted by this loop.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 10")
                            Exit Sub
                        End Try
                    End With
                End Using


                ' The stored particular has already been inserted with the full description. From
                ' here on rdesp is trimmed or extended only for the printed line. Moving this
                ' block above the first insert would change what is saved.
                If AppUtilities.IsPrintDescEnabled(ritmcde) = False Then
                    ' With description printing off for the item, the print line starts blank and
                    ' may still receive serial and expiry text.
                    rdesp = String.Empty
                End If

                ' iu is reset for each row so that one item's printed serial does not change how
                ' the next item's expiry is placed.
                iu = False
                ' iu records that a serial number was printed, so any expiry text goes on the same
                ' line. For example, description "Blue", prefix "S/N: " and serial 123 print as
                ' "Blue", a new line, then "S/N: 123".
                If rsnum <> "" Then
                    ' The serial is printed only when the item allows it. Otherwise iu stays
                    ' False, and any expiry text is placed as if there were no serial.
                    If AppUtilities.IsPrintSerialEnabled(ritmcde) = True Then
                        iu = True
                        If rdesp = String.Empty Then
                            rdesp = serialCaption & rsnum
                        Else
                            rdesp = rdesp & Environment.NewLine & serialCaption & rsnum
                        End If
                    End If
                End If

                ' Expiry text is printed only when the unit column is shown and the item allows
                ' it. After a serial it is appended after a space. Otherwise it starts the
                ' description or goes on its own new line.
                If Defaults.ShowUnitColumn = True And exdte <> String.Empty Then
                    If AppUtilities.IsPrintExpiryEnabled(ritmcde) = True Then
                        If iu = True Then
                            rdesp = rdesp & " Expiry Date : " & Format(CDate(exdte), "dd/MMM/yyyy")
                        Else
                            If rdesp = String.Empty Then
                                rdesp = rdesp & "Expiry Date : " & Format(CDate(exdte), "dd/MMM/yyyy")
                            Else
                                rdesp = rdesp & Environment.NewLine & "Expiry Date : " & Format(CDate(exdte), "dd/MMM/yyyy")
                            End If
                        End If
                    End If
                End If

                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        ' The staged lines carry no return Id. The table holds only the current
                        ' document's lines, which is why it was emptied earlier in this save.
                        .CommandText = "INSERT INTO TmpDocumentParticulars (ItemSerialNo, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, HSN, MRP) VALUES (@ItemSerialNo, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @HSN, @MRP)"
                        .Parameters.AddWithValue("@ItemSerialNo", itemSerialNo)
                        ' The printed line uses the product print name and the UI quantity and
                        ' unit. The stored row and the stock entries keep the base Qty and UoM.
                        .Parameters.AddWithValue("@ItemName", ritm2cde)
                        .Parameters.AddWithValue("@Qty", runit2)
                        .Parameters.AddWithValue("@Unit", rqty2)
                        ' When _mobileText contains "PoS", the final sale price is printed.
                        ' Otherwise the plain sale price is printed.
                        If _mobileText.Contains("PoS") Then
                            .Parameters.AddWithValue("@SalePrice", rfsp)
                        Else
                            .Parameters.AddWithValue("@SalePrice", rsp)
                        End If
                        ' MRP is always staged as null, even when the stored line has one.
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                        .Parameters.AddWithValue("@Discount", rdisc)
                        .Parameters.AddWithValue("@Amount", ramt)
                        ' The printed rates follow the same rule as the stored ones, so a Non GST
                        ' return prints blank rate text.
                        .Parameters.AddWithValue("@CGSTRate", rcgtxrt)
                        .Parameters.AddWithValue("@SGSTRate", rsgtxrt)
                        .Parameters.AddWithValue("@IGSTRate", ritgtxrt)
                        .Parameters.AddWithValue("@Description", rdesp)
                        .Parameters.AddWithValue("@HSN", rhsn)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 11 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' The rollback also removes the stored item line just inserted for
                            ' this row, since both lines are in the same transaction.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 11")
                            Exit Sub
                        End Try
                    End With
                End Using
            Next

            ' Printed subtotal lines are staged from scratch on every save.
            strsq = String.Empty
            strsq += "DELETE FROM TmpDocumentSubTotals"
            Using sqlComm As New SqlCeCommand
                With sqlComm
                    .Transaction = sqlTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = strsq
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTran.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 12 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 12")
                        Exit Sub
                    End Try
                End With
            End Using


            ' On an edit, the stored subtotals are replaced by the current SummaryTable rows.
            If _moduleName <> String.Empty Then
                strsq = String.Empty
                strsq += "Delete from SaleReturnSubTotals where ReturnTranId = @Id"
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        .Parameters.AddWithValue("@Id", _moduleName)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                SaveButton.Enabled = True
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 13 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 13")
                            Exit Sub
                        End Try
                    End With
                End Using
            End If

            strsq = String.Empty
            ' Each SummaryTable row is stored with its Text as TotalName and its Amount as text,
            ' in table order.
            strsq += "INSERT INTO SaleReturnSubTotals (ReturnTranId, ReturnNo, TotalName, TotalAmount) "
            strsq += "VALUES (@ReturnTranId, @ReturnNo, @TotalName, @TotalAmount)"
            ' Every summary row is stored with the return. The print staging leaves out the rows
            ' named exactly "Sub Total" and "TOTAL AMOUNT", since TmpDocuments already carries
            ' SubTotalAmount and TotalAmount.
            For Each rrow4 As DataRow In SummaryTable.Rows
                ' Each summary row uses up to two commands: the stored subtotal first, then a
                ' staged print row for any row other than the two totals.
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        .Parameters.AddWithValue("@ReturnTranId", docid)
                        .Parameters.AddWithValue("@ReturnNo", retno)
                        .Parameters.AddWithValue("@TotalName", rrow4("Text").ToString)
                        .Parameters.AddWithValue("@TotalAmount", rrow4("Amount").ToString)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 14 RB")
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 14")
                            Exit Sub
                        End Try
                    End With
                End Using
                ' These names are compared exactly and case-sensitively against the SummaryTable
                ' text.
                If rrow4("Text").ToString <> "Sub Total" And rrow4("Text").ToString <> "TOTAL AMOUNT" Then
                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)"
                            .Parameters.AddWithValue("@TotalName", rrow4("Text").ToString)
                            .Parameters.AddWithValue("@TotalAmount", rrow4("Amount").ToString)
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    sqlTran.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 15 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 15")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End If
            Next

            ' On an edit, the stock entries written earlier under this StockTrackerId are removed
            ' before they are re-added. Without this, the returned quantity would be counted
            ' twice.
            strsq = String.Empty
            If _moduleName <> String.Empty Then
                strsq += "Delete from ItemRegister WHERE StockTrackerId = @StockTrackerId"
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        ' On an edit, sstkid is the value read back from SaleReturns after the
                        ' update, not a new tracker value.
                        .Parameters.AddWithValue("@StockTrackerId", sstkid)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 16 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sr Save 16")
                            Exit Sub
                        End Try
                    End With
                End Using
            End If

            ' rdesp is reused as the description for the stock rows and the customer ledger rows
            ' that follow, so it must be set before both. For example, binl "GST" and retno
            ' "SR-12" give "GST Sale Return (SR No.: SR-12)".
            rdesp = String.Format("{0} Sale Return (SR No.: {1})", binl, retno)
            strsq = String.Empty
            strsq += "INSERT INTO ItemRegister (Type, TranId, TranType, TranDate, ItemId, Description, CrQty, StockTrackerId, CreatedBy, CreatedOn) "
            strsq += "VALUES (@Type, @TranId, @TranType, @TranDate, @ItemId, @Description, @CrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"
            ' One credit row is written per item line, so two lines of the same item give two
            ' stock credits.
            For Each rrow5 As DataRow In ItemsTable.Rows
                ritmcde = rrow5("ItemId").ToString
                rqty = rrow5("Qty").ToString
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        ' Type marks the document kind, and TranType records binl, which is "GST"
                        ' or "Non GST".
                        .Parameters.AddWithValue("@Type", "SALE RETURN")
                        ' TranId is docid, while the edit-time delete above works by
                        ' StockTrackerId instead.
                        .Parameters.AddWithValue("@TranId", docid)
                        .Parameters.AddWithValue("@TranType", binl)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@ItemId", ritmcde)
                        .Parameters.AddWithValue("@Description", rdesp)
                        ' Stock is credited with the base Qty of each row, not the UI quantity.
                        .Parameters.AddWithValue("@CrQty", rqty)
                        .Parameters.AddWithValue("@StockTrackerId", sstkid)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 17 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 17")
                            Exit Sub
                        End Try
                    End With
                End Using
            Next

            ' Customer ledger credit for the return is keyed by TranType "Sale Return" and TranId
            ' equal to docid as text. On an edit for a client it is updated or inserted. On an
            ' edit switched to a guest it is deleted. A new return inserts it only for a client.
            strsq = String.Empty
            If _moduleName <> String.Empty Then
                If ClientRadio.Checked = True Then
                    Dim flag2 As Boolean = False
                    ' The ledger is checked for an existing credit first, so an edit updates that
                    ' row instead of adding another.
                    strsq += "Select Id from AccountRegister WHERE TranType = @TranType and TranId = @TranId"
                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = strsq
                            .Parameters.AddWithValue("@TranType", "Sale Return")
                            ' TranId is bound as text, so the ledger match is by the string form
                            ' of docid.
                            .Parameters.AddWithValue("@TranId", docid.ToString)
                            ' Reading one row is enough to know that a credit already exists.
                            Using rd3 As SqlCeDataReader = .ExecuteReader
                                If rd3.Read Then
                                    flag2 = True
                                Else
                                    flag2 = False
                                End If
                            End Using
                        End With
                    End Using

                    strsq = String.Empty
                    If flag2 = True Then
                        strsq += "UPDATE AccountRegister SET AccountType = @AccountType, AccountId = @AccountId, TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                        strsq += "where TranType = @TranType and TranId = @TranId"
                    Else
                        strsq += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                        strsq += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                    End If
                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = strsq
                            .Parameters.AddWithValue("@AccountType", "CLIENT")
                            ' accno is the account resolved in this save, so switching an edited
                            ' return to another client moves the credit to that account.
                            .Parameters.AddWithValue("@AccountId", accno)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                            .Parameters.AddWithValue("@Description", rdesp)
                            ' The credit equals _grandTotal, the full value of the return.
                            .Parameters.AddWithValue("@CrAmt", _grandTotal)
                            .Parameters.AddWithValue("@TranType", "Sale Return")
                            .Parameters.AddWithValue("@TranId", docid.ToString)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    sqlTran.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 18 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 18")
                                Exit Sub
                            End Try
                        End With
                    End Using

                Else
                    ' A guest return has no customer account, so any credit left from an earlier
                    ' client version of this return is removed.
                    strsq += "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"
                    ' The delete uses the same type and text key as the credit rows above.
                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = strsq
                            .Parameters.AddWithValue("@TranType", "Sale Return")
                            .Parameters.AddWithValue("@TranId", docid.ToString)
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    sqlTran.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 19 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 19")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End If
            ElseIf ClientRadio.Checked = True Then
                ' A new guest return takes neither branch, so no credit row is written.
                strsq += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                strsq += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", accno)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@Description", rdesp)
                        .Parameters.AddWithValue("@CrAmt", _grandTotal)
                        .Parameters.AddWithValue("@TranType", "Sale Return")
                        .Parameters.AddWithValue("@TranId", docid.ToString)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 20 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 20")
                            Exit Sub
                        End Try
                    End With
                End Using


            End If


            ' Staff commission rows for a return are found by InvTranId together with the
            ' description "Sale Return (Return No. X)". On an edit with no _gstinText, the
            ' existing row is deleted.
            strsq = String.Empty
            If _moduleName <> String.Empty Then
                If _gstinText = String.Empty Then
                    ' The Description key contains retno, so only rows written with this same
                    ' return number match.
                    strsq += "Delete from StaffCommissions WHERE InvTranId = @InvTranId and Description = @Description"
                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = strsq
                            .Parameters.AddWithValue("@InvTranId", docid.ToString)
                            .Parameters.AddWithValue("@Description", String.Concat("Sale Return (Return No. ", retno, ")"))
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    sqlTran.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 21 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 21")
                                Exit Sub
                            End Try
                        End With
                    End Using
                Else

                    ' comsnvc holds the commission as text and sacm says whether commission
                    ' applies. Both are set from the employee query below.
                    Dim comsnvc As String = String.Empty
                    Dim sacm As Boolean = True

                    ' The employee query runs inside the transaction, on the same connection as
                    ' the writes around it.
                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            ' Commission applies only to an ACTIVE employee with a
                            ' StaffSalaryMaster row. With no match, sacm becomes False.
                            .CommandText = "Select E.SalesCommApplicable, S.PoSSalesCommType, S.PoSSalesComm, S.PoSSalesFrom from EmployeeRegister E, StaffSalaryMaster S where E.EmpId = S.EmpId and E.EmpId = @EmpId and E.Status = 'ACTIVE'"
                            .Parameters.AddWithValue("EmpId", _gstinText)
                            Using rd3 As SqlCeDataReader = .ExecuteReader
                                If rd3.Read Then
                                    ' A null SalesCommApplicable, a False flag, a null commission
                                    ' type or a null rate each set sacm to False. On this edit
                                    ' path that leads to deleting any earlier commission row.
                                    If Not rd3("SalesCommApplicable") Is DBNull.Value Then
                                        If CBool(rd3("SalesCommApplicable")) = True Then
                                            Dim commtype As String = String.Empty
                                            Dim commr As String = String.Empty
                                            If Not rd3("PoSSalesCommType") Is DBNull.Value Then
                                                commtype = rd3("PoSSalesCommType").ToString
                                                If Not rd3("PoSSalesComm") Is DBNull.Value Then
                                                    commr = rd3("PoSSalesComm").ToString
                                                    ' Only "Percentage Basis" produces an amount. Any
                                                    ' other type leaves comsnvc empty, so the write
                                                    ' below is skipped.
                                                    If commtype = "Percentage Basis" Then
                                                        ' CDec reads the rate under the current culture, and
                                                        ' dividing by 100 turns a rate of "2" into 0.02.
                                                        Dim bsr = CDec(commr) / 100
                                                        ' For example, PoSSalesComm 2, _subTotal 1000 and
                                                        ' _discount 100 give 0.02 × 900 = 18.
                                                        Dim commamt = (_subTotal - _discount) * bsr
                                                        comsnvc = commamt.ToString
                                                    End If
                                                Else
                                                    sacm = False
                                                End If
                                            Else
                                                sacm = False
                                            End If
                                        Else
                                            sacm = False
                                        End If
                                    Else
                                        sacm = False
                                    End If

                                    ' A PoSSalesFrom date later than today switches commission off
                                    ' for this save.
                                    If Not rd3("PoSSalesFrom") Is DBNull.Value Then
                                        If CDate(rd3("PoSSalesFrom")) > Now.Date Then
                                            sacm = False
                                        End If
                                    End If
                                Else
                                    ' No active employee with a salary row matched. The reader is
                                    ' closed, commission is treated as not applicable, and the
                                    ' delete branch below runs.
                                    rd3.Close()
                                    sacm = False
                                End If
                            End Using
                        End With
                    End Using

                    ' With sacm True but comsnvc empty, as for any type other than "Percentage
                    ' Basis", the lookup below still runs but nothing is written, so an existing
                    ' row stays as it was.
                    If sacm = True Then
                        Dim flg3 As Boolean = False
                        ' strsq is still empty on this path, so += gives just the select.
                        strsq += "Select Id from StaffCommissions WHERE InvTranId = @InvTranId and Description = @Description"
                        Using sqlComm As New SqlCeCommand
                            With sqlComm
                                .Transaction = sqlTran
                                .Connection = _connection
                                .CommandType = CommandType.Text
                                .CommandText = strsq
                                .Parameters.AddWithValue("@InvTranId", docid.ToString)
                                .Parameters.AddWithValue("@Description", String.Concat("Sale Return (Return No. ", retno, ")"))
                                Using rd3 As SqlCeDataReader = .ExecuteReader
                                    If rd3.Read Then
                                        flg3 = True
                                    Else
                                        flg3 = False
                                    End If
                                End Using
                            End With
                        End Using

                        strsq = String.Empty
                        ' flg3 chooses update or insert so that the return keeps one commission
                        ' row under its key.
                        If flg3 = True Then
                            strsq += "UPDATE StaffCommissions SET EmpId = @EmpId, TranDate = @TranDate, Description = @Description, Amount = @Amount, CommissionEarned = @CommissionEarned, FinalAmt = @FinalAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                            strsq += "where InvTranId = @InvTranId and Description = @Description"
                        Else
                            strsq += "INSERT INTO StaffCommissions (EmpId, TranDate, InvTranId, InvoiceNo, Description, Amount, CommissionEarned, FinalAmt, CreatedBy, CreatedOn) "
                            strsq += "VALUES (@EmpId, @TranDate, @InvTranId, @InvoiceNo, @Description, @Amount, @CommissionEarned, @FinalAmt, @CreatedBy, @CreatedOn)"
                        End If

                        If comsnvc <> String.Empty Then
                            Using sqlComm As New SqlCeCommand
                                With sqlComm
                                    .Transaction = sqlTran
                                    .Connection = _connection
                                    .CommandType = CommandType.Text
                                    .CommandText = strsq
                                    .Parameters.AddWithValue("@EmpId", _gstinText)
                                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                                    .Parameters.AddWithValue("@InvTranId", docid.ToString)
                                    .Parameters.AddWithValue("@InvoiceNo", _invoiceNo)
                                    .Parameters.AddWithValue("@Description", String.Concat("Sale Return (Return No. ", retno, ")"))
                                    ' Amount is the subtotal before discount, while the commission
                                    ' itself was worked out on subtotal minus discount.
                                    .Parameters.AddWithValue("@Amount", _subTotal)
                                    ' A nonzero commission is stored negated, so 18 becomes -18
                                    ' and the return reverses commission. A zero is stored as it
                                    ' stands.
                                    If Val(comsnvc) = 0 Then
                                        .Parameters.AddWithValue("@CommissionEarned", comsnvc)
                                    Else
                                        ' Val returns a Double, so a negated commission is bound
                                        ' as a Double, while a zero commission keeps its text
                                        ' form.
                                        .Parameters.AddWithValue("@CommissionEarned", Val(comsnvc) * -1)
                                    End If
                                    ' FinalAmt is the return total.
                                    .Parameters.AddWithValue("@FinalAmt", _grandTotal)
                                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                    Try
                                        .ExecuteNonQuery()
                                    Catch ex As Exception
                                        Try
                                            sqlTran.Rollback()
                                        Catch ex2 As Exception
                                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 22 RB")
                                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Sub
                                        End Try
                                        If _connection.State = ConnectionState.Open Then
                                            _connection.Close()
                                        End If
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 22")
                                        Exit Sub
                                    End Try
                                End With
                            End Using
                        End If
                    Else
                        ' Commission no longer applies, for instance because the employee is not
                        ' ACTIVE or PoSSalesFrom is still in the future, so any earlier row is
                        ' removed.
                        strsq = String.Empty
                        strsq += "Delete from StaffCommissions WHERE InvTranId = @InvTranId and Description = @Description"
                        Using sqlComm As New SqlCeCommand
                            With sqlComm
                                .Transaction = sqlTran
                                .Connection = _connection
                                .CommandType = CommandType.Text
                                .CommandText = strsq
                                .Parameters.AddWithValue("@InvTranId", docid.ToString)
                                .Parameters.AddWithValue("@Description", String.Concat("Sale Return (Return No. ", retno, ")"))
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        sqlTran.Rollback()
                                    Catch ex2 As Exception
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 23 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 23")
                                    Exit Sub
                                End Try
                            End With
                        End Using
                    End If
                End If
            Else
                ' New return: commission is written only when _gstinText names an employee. With
                ' no employee, nothing is written.
                If _gstinText <> String.Empty Then
                    Dim comsnvc As String = String.Empty
                    Dim sacm As Boolean = True

                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            ' This uses the same employee query and percentage rule as the edit
                            ' branch. A new return has no earlier row, so only an insert can
                            ' follow.
                            .CommandText = "Select E.SalesCommApplicable, S.PoSSalesCommType, S.PoSSalesComm, S.PoSSalesFrom from EmployeeRegister E, StaffSalaryMaster S where E.EmpId = S.EmpId and E.EmpId = @EmpId and E.Status = 'ACTIVE'"
                            .Parameters.AddWithValue("EmpId", _gstinText)
                            Using rd3 As SqlCeDataReader = .ExecuteReader
                                If rd3.Read Then
                                    If Not rd3("SalesCommApplicable") Is DBNull.Value Then
                                        If CBool(rd3("SalesCommApplicable")) = True Then
                                            Dim commtype As String = String.Empty
                                            Dim commr As String = String.Empty
                                            If Not rd3("PoSSalesCommType") Is DBNull.Value Then
                                                commtype = rd3("PoSSalesCommType").ToString
                                                If Not rd3("PoSSalesComm") Is DBNull.Value Then
                                                    commr = rd3("PoSSalesComm").ToString
                                                    If commtype = "Percentage Basis" Then
                                                        Dim bsr = CDec(commr) / 100
                                                        Dim commamt = (_subTotal - _discount) * bsr
                                                        comsnvc = commamt.ToString
                                                    End If
                                                Else
                                                    sacm = False
                                                End If
                                            Else
                                                sacm = False
                                            End If
                                        Else
                                            sacm = False
                                        End If
                                    Else
                                        sacm = False
                                    End If

                                    If Not rd3("PoSSalesFrom") Is DBNull.Value Then
                                        If CDate(rd3("PoSSalesFrom")) > Now.Date Then
                                            sacm = False
                                        End If
                                    End If
                                Else
                                    rd3.Close()
                                    sacm = False
                                End If
                            End Using
                        End With
                    End Using

                    ' Nothing is deleted when commission does not apply, because a new return has
                    ' no earlier commission row.
                    If sacm = True Then
                        strsq = String.Empty
                        strsq += "INSERT INTO StaffCommissions (EmpId, TranDate, InvTranId, InvoiceNo, Description, Amount, CommissionEarned, FinalAmt, CreatedBy, CreatedOn) "
                        strsq += "VALUES (@EmpId, @TranDate, @InvTranId, @InvoiceNo, @Description, @Amount, @CommissionEarned, @FinalAmt, @CreatedBy, @CreatedOn)"

                        ' As on the edit path, a non-percentage type leaves comsnvc empty, and no
                        ' row is written even though commission was judged to apply.
                        If comsnvc <> String.Empty Then
                            Using sqlComm As New SqlCeCommand
                                With sqlComm
                                    .Transaction = sqlTran
                                    .Connection = _connection
                                    .CommandType = CommandType.Text
                                    .CommandText = strsq
                                    .Parameters.AddWithValue("@EmpId", _gstinText)
                                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                                    .Parameters.AddWithValue("@InvTranId", docid.ToString)
                                    .Parameters.AddWithValue("@InvoiceNo", _invoiceNo)
                                    .Parameters.AddWithValue("@Description", String.Concat("Sale Return (Return No. ", retno, ")"))
                                    .Parameters.AddWithValue("@Amount", _subTotal)
                                    If Val(comsnvc) = 0 Then
                                        .Parameters.AddWithValue("@CommissionEarned", comsnvc)
                                    Else
                                        .Parameters.AddWithValue("@CommissionEarned", Val(comsnvc) * -1)
                                    End If
                                    .Parameters.AddWithValue("@FinalAmt", _grandTotal)
                                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                    Try
                                        .ExecuteNonQuery()
                                    Catch ex As Exception
                                        Try
                                            sqlTran.Rollback()
                                        Catch ex2 As Exception
                                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 24 RB")
                                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Sub
                                        End Try
                                        If _connection.State = ConnectionState.Open Then
                                            _connection.Close()
                                        End If
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 24")
                                        Exit Sub
                                    End Try
                                End With
                            End Using
                        End If

                    End If
                End If
            End If

            ' Payment Register and Account Register
            Dim refund1 As String = String.Empty
            ' refund2 holds the PaymentRegister Id of the refund. It is the TranId of the "Sale
            ' Returns" ledger row (plural, a debit for the money paid out). The "Sale Return" row
            ' (singular, a credit keyed by docid) is a different entry. Both strings are matched
            ' exactly, so changing either one orphans existing ledger rows.
            Dim refund2 As Long
            ' refund3 is the short payment mode stored as PaymentMode.
            Dim refund3 As String = String.Empty
            ' refund4 is the trimmed reference text. It is stored as PaymentRef even when empty.
            Dim refund4 As String = Trim(TransactionIdTextBox.Text)
            ' refund5 is the trimmed paid amount text used as the ledger debit.
            Dim refund5 As String = Trim(InvoiceAmountPaidTextBox.Text)
            ' refund6 becomes the payment Remarks and has the same wording as the Description key
            ' of the commission rows.
            Dim refund6 As String = "Sale Return (Return No. " & retno & ")"

            ' refund3 is the short payment mode, and refund1 is the description with any reference
            ' appended. For example, Cheque with "004512" gives "Cheque Payment (Cheque No. :
            ' 004512)". Any mode not listed is stored under its own text and described as "Bank
            ' Payment".
            Select Case PaymentModeComboBox.SelectedItem
                Case "Cash"
                    refund1 = "Cash Payment"
                    refund3 = "Cash"
                Case "Cheque"
                    refund3 = "Cheque"
                    refund1 = "Cheque Payment"
                    If Trim(TransactionIdTextBox.Text) <> "" Then
                        refund1 = refund1 & " (Cheque No. : " & refund4 & ")"
                    End If
                Case "Card Payment"
                    refund3 = "Card"
                    refund1 = "Card Payment"
                    If Trim(TransactionIdTextBox.Text) <> "" Then
                        ' For example, the card reference "4321" gives "Card Payment (Ending with
                        ' 4321)".
                        refund1 = refund1 & " (Ending with " & refund4 & ")"
                    End If
                Case "Mobile Wallet"
                    refund3 = "Mobile Wallet"
                    refund1 = "Mobile Wallet Payment"
                    If Trim(TransactionIdTextBox.Text) <> "" Then
                        refund1 = refund1 & " (Txn. ID : " & refund4 & ")"
                    End If
                Case "Demand Draft"
                    refund3 = "Demand Draft"
                    refund1 = "Demand Draft Payment"
                    If Trim(TransactionIdTextBox.Text) <> "" Then
                        refund1 = refund1 & " (DD No. : " & refund4 & ")"
                    End If
                Case "Bank Transfer"
                    refund3 = "Bank Transfer"
                    refund1 = "Bank Transfer Payment"
                    If Trim(TransactionIdTextBox.Text) <> "" Then
                        refund1 = refund1 & " (Txn. ID : " & refund4 & ")"
                    End If
                Case Else
                    refund3 = PaymentModeComboBox.SelectedItem.ToString
                    refund1 = "Bank Payment"
                    If Trim(TransactionIdTextBox.Text) <> "" Then
                        refund1 = refund1 & " (Txn. ID : " & refund4 & ")"
                    End If
            End Select

            strsq = String.Empty
            ' Edit: the refund payment is found by ReturnTranId, and refund2 takes its Id for the
            ' matching ledger row.
            If _moduleName <> String.Empty Then
                Dim flg2 As Boolean = False
                ' The payment is matched by docid as text, and only the first row read supplies
                ' refund2.
                strsq += "Select Id from PaymentRegister WHERE ReturnTranId = @TranId"
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        .Parameters.AddWithValue("@TranId", docid.ToString)
                        Using rd3 As SqlCeDataReader = .ExecuteReader
                            If rd3.Read Then
                                If Not rd3("Id") Is DBNull.Value Then
                                    refund2 = CInt(rd3("Id"))
                                    flg2 = True
                                Else
                                    flg2 = False
                                End If
                            Else
                                ' With no payment found, refund2 keeps its default of 0 and flg2
                                ' is False.
                                flg2 = False
                            End If
                        End Using
                    End With
                End Using

                strsq = String.Empty
                ' A positive paid amount updates or inserts the refund. Zero, blank or non-numeric
                ' text deletes both the payment and its ledger row.
                If Val(InvoiceAmountPaidTextBox.Text) > 0 Then
                    ' An existing payment is updated in place, and then its ledger debit is
                    ' updated or inserted. With no existing payment, a new one is inserted.
                    If flg2 = True Then
                        strsq += "UPDATE PaymentRegister SET TranDate = @TranDate, FullName = @FullName, MobileNo = @MobileNo, AccountType = @AccountType, AccountId = @AccountId, PaymentMode = @PaymentMode, PaymentRef = @PaymentRef, Description = @Description, Amount = @Amount, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                        ' The update matches by ReturnTranId, so every payment row linked to this
                        ' return receives the same values.
                        strsq += "WHERE ReturnTranId = @TranId"
                        Using sqlComm As New SqlCeCommand
                            With sqlComm
                                .Transaction = sqlTran
                                .Connection = _connection
                                .CommandType = CommandType.Text
                                .CommandText = strsq
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                                .Parameters.AddWithValue("@FullName", cname)
                                .Parameters.AddWithValue("@MobileNo", clmob)
                                If accno = String.Empty Then
                                    .Parameters.AddWithValue("@AccountType", "SALE RETURN")
                                    .Parameters.AddWithValue("@AccountId", DBNull.Value)
                                Else
                                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                                    .Parameters.AddWithValue("@AccountId", accno)
                                End If
                                .Parameters.AddWithValue("@PaymentMode", refund3)
                                .Parameters.AddWithValue("@PaymentRef", refund4)
                                .Parameters.AddWithValue("@Description", refund1)
                                ' Amount is the trimmed paid text. A guest's amount was checked to
                                ' equal the return total, but a client's amount is not compared
                                ' with the total.
                                .Parameters.AddWithValue("@Amount", Trim(InvoiceAmountPaidTextBox.Text))
                                .Parameters.AddWithValue("@TranId", docid.ToString)
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        sqlTran.Rollback()
                                    Catch ex2 As Exception
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 25 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 25")
                                    Exit Sub
                                End Try
                            End With
                        End Using

                        ' The payment ledger row is keyed by the payment Id in refund2, not by
                        ' docid.
                        flg2 = False
                        strsq = String.Empty
                        strsq += "Select Id from AccountRegister WHERE TranId = @TranId and TranType = @TranType"
                        Using sqlComm As New SqlCeCommand
                            With sqlComm
                                .Transaction = sqlTran
                                .Connection = _connection
                                .CommandType = CommandType.Text
                                .CommandText = strsq
                                ' The plural "Sale Returns" marks the refund payment entry. It is
                                ' kept apart from the "Sale Return" credit entry.
                                .Parameters.AddWithValue("@TranType", "Sale Returns")
                                .Parameters.AddWithValue("@TranId", refund2.ToString)
                                Using rd3 As SqlCeDataReader = .ExecuteReader
                                    If rd3.Read Then
                                        flg2 = True
                                    Else
                                        flg2 = False
                                    End If
                                End Using
                            End With
                        End Using

                        strsq = String.Empty
                        ' An existing refund keeps one debit row: a found row is updated,
                        ' otherwise one is inserted. Unlike a new payment, this path writes the
                        ' debit even for a guest, using the SALE RETURN type and a null account
                        ' id.
                        If flg2 = True Then
                            strsq += "UPDATE AccountRegister SET AccountType = @AccountType, AccountId = @AccountId, TranDate = @TranDate, Description = @Description, DrAmt = @DrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                            strsq += "WHERE TranType = @TranType and TranId = @TranId"
                        Else
                            strsq += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                            strsq += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                        End If
                        Using sqlComm As New SqlCeCommand
                            With sqlComm
                                .Transaction = sqlTran
                                .Connection = _connection
                                .CommandType = CommandType.Text
                                .CommandText = strsq
                                ' A guest refund uses account type "SALE RETURN" with a null
                                ' account id.
                                If accno = String.Empty Then
                                    .Parameters.AddWithValue("@AccountType", "SALE RETURN")
                                    .Parameters.AddWithValue("@AccountId", DBNull.Value)
                                Else
                                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                                    .Parameters.AddWithValue("@AccountId", accno)
                                End If
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                                .Parameters.AddWithValue("@Description", refund1)
                                .Parameters.AddWithValue("@DrAmt", refund5)
                                .Parameters.AddWithValue("@TranType", "Sale Returns")
                                .Parameters.AddWithValue("@TranId", refund2.ToString)
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        sqlTran.Rollback()
                                    Catch ex2 As Exception
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 26 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 26")
                                    Exit Sub
                                End Try
                            End With
                        End Using
                    Else
                        strsq = String.Empty
                        ' This insert covers an edit that had no payment before, such as a client
                        ' return first saved with nothing paid.
                        strsq += "INSERT INTO PaymentRegister (TranDate, FullName, MobileNo, AccountType, AccountId, ReceiptNo, PaymentMode, PaymentRef, Description, Amount, ReturnTranId, Remarks, CreatedBy, CreatedOn) "
                        strsq += "VALUES (@TranDate, @FullName, @MobileNo, @AccountType, @AccountId, @ReceiptNo, @PaymentMode, @PaymentRef, @Description, @Amount, @ReturnTranId, @Remarks, @CreatedBy, @CreatedOn)"
                        Using sqlComm As New SqlCeCommand
                            With sqlComm
                                .Transaction = sqlTran
                                .Connection = _connection
                                .CommandType = CommandType.Text
                                .CommandText = strsq
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                                .Parameters.AddWithValue("@FullName", cname)
                                .Parameters.AddWithValue("@MobileNo", clmob)
                                If accno = String.Empty Then
                                    .Parameters.AddWithValue("@AccountType", "SALE RETURN")
                                    .Parameters.AddWithValue("@AccountId", DBNull.Value)
                                Else
                                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                                    .Parameters.AddWithValue("@AccountId", accno)
                                End If
                                .Parameters.AddWithValue("@ReceiptNo", DBNull.Value)
                                .Parameters.AddWithValue("@PaymentMode", refund3)
                                .Parameters.AddWithValue("@PaymentRef", refund4)
                                .Parameters.AddWithValue("@Description", refund1)
                                .Parameters.AddWithValue("@Amount", Trim(InvoiceAmountPaidTextBox.Text))
                                .Parameters.AddWithValue("@ReturnTranId", docid.ToString)
                                .Parameters.AddWithValue("@Remarks", refund6)
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                Try
                                    .ExecuteNonQuery()
                                    ' The new payment Id must be read here, before the ledger
                                    ' insert that uses it as TranId.
                                    .CommandText = "Select @@IDENTITY"
                                    refund2 = Convert.ToInt32(.ExecuteScalar())

                                Catch ex As Exception
                                    Try
                                        sqlTran.Rollback()
                                    Catch ex2 As Exception
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 28 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 28")
                                    Exit Sub
                                End Try
                            End With
                        End Using

                        ' New payment rows get a ledger debit only for a client account.
                        If accno <> String.Empty Then
                            strsq = String.Empty
                            strsq += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                            strsq += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                            Using sqlComm As New SqlCeCommand
                                With sqlComm
                                    .Transaction = sqlTran
                                    .Connection = _connection
                                    .CommandType = CommandType.Text
                                    .CommandText = strsq
                                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                                    .Parameters.AddWithValue("@AccountId", accno)
                                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                                    .Parameters.AddWithValue("@Description", refund1)
                                    .Parameters.AddWithValue("@DrAmt", refund5)
                                    .Parameters.AddWithValue("@TranType", "Sale Returns")
                                    .Parameters.AddWithValue("@TranId", refund2.ToString)
                                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                    Try
                                        .ExecuteNonQuery()
                                    Catch ex As Exception
                                        Try
                                            sqlTran.Rollback()
                                        Catch ex2 As Exception
                                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 29 RB")
                                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Sub
                                        End Try
                                        If _connection.State = ConnectionState.Open Then
                                            _connection.Close()
                                        End If
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 29")
                                        Exit Sub
                                    End Try
                                End With
                            End Using
                        End If

                    End If
                Else
                    ' A zero or blank paid amount on an edit removes the refund payment and then
                    ' its ledger debit keyed by refund2.
                    strsq = String.Empty
                    strsq = "Delete from PaymentRegister where ReturnTranId = @TranId"
                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = strsq
                            .Parameters.AddWithValue("@TranId", docid.ToString)
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    sqlTran.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 30 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 30")
                                Exit Sub
                            End Try
                        End With
                    End Using

                    strsq = String.Empty
                    ' The ledger debit is keyed by the payment Id in refund2, which was found
                    ' before the payment was deleted.
                    strsq = "Delete from AccountRegister where TranId = @TranId and TranType = @TranType"
                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = strsq
                            .Parameters.AddWithValue("@TranId", refund2.ToString)
                            .Parameters.AddWithValue("@TranType", "Sale Returns")
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    sqlTran.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 30.1 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 30.1")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End If
            ElseIf Val(InvoiceAmountPaidTextBox.Text) > 0 Then
                strsq = String.Empty
                strsq += "INSERT INTO PaymentRegister (TranDate, FullName, MobileNo, AccountType, AccountId, ReceiptNo, PaymentMode, PaymentRef, Description, Amount, ReturnTranId, Remarks, CreatedBy, CreatedOn) "
                strsq += "VALUES (@TranDate, @FullName, @MobileNo, @AccountType, @AccountId, @ReceiptNo, @PaymentMode, @PaymentRef, @Description, @Amount, @ReturnTranId, @Remarks, @CreatedBy, @CreatedOn)"
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@FullName", cname)
                        .Parameters.AddWithValue("@MobileNo", clmob)
                        If accno = String.Empty Then
                            .Parameters.AddWithValue("@AccountType", "SALE RETURN")
                            .Parameters.AddWithValue("@AccountId", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@AccountType", "CLIENT")
                            .Parameters.AddWithValue("@AccountId", accno)
                        End If
                        .Parameters.AddWithValue("@ReceiptNo", DBNull.Value)
                        .Parameters.AddWithValue("@PaymentMode", refund3)
                        .Parameters.AddWithValue("@PaymentRef", refund4)
                        .Parameters.AddWithValue("@Description", refund1)
                        .Parameters.AddWithValue("@Amount", Trim(InvoiceAmountPaidTextBox.Text))
                        .Parameters.AddWithValue("@ReturnTranId", docid.ToString)
                        .Parameters.AddWithValue("@Remarks", refund6)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        Try
                            .ExecuteNonQuery()
                            .CommandText = "Select @@IDENTITY"
                            ' The new payment Id becomes refund2 and keys the ledger debit below.
                            refund2 = Convert.ToInt32(.ExecuteScalar())
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 31 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 31")
                            Exit Sub
                        End Try
                    End With
                End Using

                ' A guest refund is recorded in PaymentRegister only, with no ledger row.
                If accno <> String.Empty Then
                    strsq = String.Empty
                    strsq += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                    strsq += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = strsq
                            .Parameters.AddWithValue("@AccountType", "CLIENT")
                            .Parameters.AddWithValue("@AccountId", accno)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                            .Parameters.AddWithValue("@Description", refund1)
                            .Parameters.AddWithValue("@DrAmt", refund5)
                            .Parameters.AddWithValue("@TranType", "Sale Returns")
                            .Parameters.AddWithValue("@TranId", refund2.ToString)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    sqlTran.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SR Save 32 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SR Save 32")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End If


            End If

            strsq = String.Empty

            ' Any tax-collected row held under this docid with type 'SALE RETURN' is cleared
            ' before the row below is written.
            strsq += "Delete from TCSRegister where TranId = @Id and TranType = 'SALE RETURN'"
            ' Deleting first lets one path serve both cases. An edit drops its earlier row, a new
            ' return finds nothing to delete, and an edit for which tax no longer applies is left
            ' with no row.
            Using sqlComm As New SqlCeCommand
                With sqlComm
                    .Transaction = sqlTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = strsq
                    ' docid is bound as an integer here, whereas the customer ledger, payment and
                    ' commission steps bind it as text.
                    .Parameters.AddWithValue("@Id", docid)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTran.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Cr N 32.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Cr N 32.1")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Tax collected is recorded only when ShowTax is on and _tcs names a tax. For example,
            ' _grandTotal 1180 and _tcsAmount 10 store a TotalValue of 1170 and TotalTaxCollected
            ' of 10, linked to the source invoice.
            If Defaults.ShowTax = True And _tcs <> String.Empty Then
                ' The rate is looked up by the tax name held in _tcs. The collected amount is
                ' _tcsAmount as already computed and is not recalculated from this rate.
                Dim taxrt2 As Decimal = BillingData.GetTcsRate(_tcs)
                strsq = String.Empty

                strsq += "INSERT INTO TCSRegister (TranDate, CustomerName, DocumentNo, TranType, TotalValue, TotalTaxCollected, TaxName, TCSRate, TranId, CreatedBy, CreatedOn, LinkDocType, LinkDocId) "
                strsq += "VALUES (@TranDate, @CustomerName, @DocumentNo, @TranType, @TotalValue, @TotalTaxCollected, @TaxName, @TCSRate, @TranId, @CreatedBy, @CreatedOn, @LinkDocType, @LinkDocId)"
                Using sqlComm As New SqlCeCommand
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsq
                        .Parameters.AddWithValue("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@CustomerName", cname)
                        .Parameters.AddWithValue("@DocumentNo", retno)
                        .Parameters.AddWithValue("@TranType", "SALE RETURN")
                        .Parameters.AddWithValue("@TotalValue", _grandTotal - _tcsAmount)
                        .Parameters.AddWithValue("@TotalTaxCollected", _tcsAmount)
                        .Parameters.AddWithValue("@TaxName", _tcs)
                        .Parameters.AddWithValue("@TCSRate", taxrt2)
                        .Parameters.AddWithValue("@TranId", docid)
                        .Parameters.AddWithValue("@LinkDocType", "INVOICE")
                        ' LinkDocType "INVOICE" and LinkDocId _invoiceId tie the row to the source
                        ' invoice.
                        .Parameters.AddWithValue("@LinkDocId", _invoiceId)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice S 32.3 RB")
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
                    End With
                End Using
            End If

            ' Immediate mode writes the changes to the database file before Commit returns, so
            ' they are stored before the form closes or the preview opens.
            sqlTran.Commit(CommitMode.Immediate)

            ' The connection is closed after the commit because the next save calls Open again,
            ' and Open on a connection that is already open throws.
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If

            ' _saleReturnNo and the _isAdded or _isEditing flag tell the caller what was saved.
            If _moduleName = String.Empty Then
                _saleReturnNo = retno
                _isAdded = True
                ' Success is logged only after the commit, so a logged save always refers to
                ' committed data.
                DatabaseLogging.LogEvent($"Return No.'{retno}' saved successfully", "User", "Sale Return Save")
            Else
                _saleReturnNo = retno
                _isEditing = True
                DatabaseLogging.LogEvent($"Return No.'{retno}' updated successfully", "User", "Sale Return Save")
            End If

            ' "Save" closes the form without a preview. Any other action value goes on to prepare
            ' the printed credit note.
            If action = "Save" Then
                ' The staging rows committed above stay in the temporary tables even though no
                ' preview is opened.
                Close()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            ' DocumentType and DocumentNumber on the dashboard form are set before any preview is
            ' shown.
            My.Forms.DashboardForm.DocumentType = "SALE RETURN"
            ' The preview is given the record Id (docid), not the return number.
            My.Forms.DashboardForm.DocumentNumber = docid.ToString

            Me.Cursor = Cursors.WaitCursor

            ' A preview opens only when the owner form's Name is exactly "frmsearchsalereturns" or
            ' "frmdashboard". With any other owner, no owner, or a preview already visible, the
            ' form just closes.
            If Not Me.Owner Is Nothing Then
                If Not My.Forms.PrintPreviewForm2.Visible Then
                    ' The owner's Name property is compared, not its type, so changing either
                    ' form's Name changes whether a preview appears.
                    Dim ownerName As String = Me.Owner.Name
                    Select Case ownerName
                        Case "frmsearchsalereturns"
                            ' Here the preview is owned by the search form, and in the next case
                            ' by the dashboard, following the owner name that matched.
                            My.Forms.PrintPreviewForm2.Show(My.Forms.SearchSaleReturnsForm)
                        Case "frmdashboard"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.DashboardForm)
                    End Select
                End If
            End If

            Me.Cursor = Cursors.Default

            Close()

            Me.Cursor = Cursors.Default

            Close()
        End If

    End Sub

End Class
