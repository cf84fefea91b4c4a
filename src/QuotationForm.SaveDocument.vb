' Validates the quotation entry form, then writes the quotation header, its item lines and its tax
' subtotals to the SQL Server Compact database inside one transaction, and refills the temporary
' print tables in that same transaction. An empty _quotationId selects the new-quotation path,
' which builds the number from AppSettings and advances the stored sequence. A non-empty id
' rewrites the existing header and replaces its lines and subtotals. The totals and the tables
' dtItems and taxSummaryTable are form state read here as they stand. After commit the form
' records the result, may start an SMS job for a new quotation, and either closes or opens the
' print preview.
Imports System.Threading

Partial Public Class QuotationForm
    Inherits Form

    ''' <summary>
    ''' The action argument decides what happens after a successful commit: "Save" closes the form,
    ''' and any other value goes on to the print preview. Every early exit before the connection is
    ''' opened leaves the database untouched. After the open, each exit path either commits or
    ''' attempts a rollback.
    ''' </summary>
    Private Sub SaveQuotation(ByVal action As String)
        Dim quoteData As New DocumentCustomer
        ' A quotation whose docStatus is "CLOSED" is left unchanged, with no message. The method
        ' returns before any rights check or validation, so nothing on screen changes either.
        If docStatus = "CLOSED" Then Return
        ' An empty _quotationId means the quotation has not been stored yet. The same test is
        ' repeated further down to choose between INSERT and UPDATE, between taking a new number
        ' and reusing _pendingQuoteNo, and between deleting old child rows or not.
        If _quotationId = String.Empty Then
            ' A new quotation needs the "Add" right and an existing one needs the "Update" right.
            ' A refusal shows UserRights.AccessDeniedMessage and ends the method before any field
            ' is checked.
            If UserRights.IsAllowed("quotation", "Add") = False Then MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
            ' The yes/no confirmation is asked only while the dashboard's ConfirmActions setting
            ' is on. With it off, saving goes straight on to validation.
            If My.Forms.DashboardForm.ConfirmActions Then
                If MessageBox.Show("Are you sure to save new quotation?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If
        Else
            If UserRights.IsAllowed("quotation", "Update") = False Then MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
            If My.Forms.DashboardForm.ConfirmActions Then
                If MessageBox.Show("Are you sure to update quotation?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If
        End If
        ' hasError collects every missing required field in one pass, so all the error icons are
        ' switched on together before the single message below. Icons for fields that are now
        ' filled are switched off in the Else branches.
        Dim hasError As Boolean = False
        If Trim(CmbState.Text) = "" Then
            hasError = True
            If Trim(CmbState.Text) = "" Then ErrorState.Visible = True Else ErrorState.Visible = False
        End If
        ' A guest quotation needs a typed name in TxtClient. The Else branch also clears
        ' ErrorClient whenever this guest test fails, which includes the registered-client case,
        ' so the next test can switch the icon back on.
        If RbGuest.Checked And Trim(TxtClient.Text) = "" Then
            hasError = True : ErrorClient.Visible = True
        Else
            ErrorClient.Visible = False
        End If
        ' A registered-client quotation needs a name in CmbClient. This test has no Else, so it
        ' never clears ErrorClient; clearing happens only in the guest test above, which runs
        ' first.
        If RbClient.Checked And Trim(CmbClient.Text) = "" Then
            hasError = True : ErrorClient.Visible = True
        End If
        ' A mobile number is required only for a registered client. For a guest an empty mobile is
        ' accepted, and the number is format-checked later only when it is entered.
        If RbClient.Checked And Trim(TxtMobile.Text) = "" Then
            hasError = True : ErrorMobile.Visible = True
        Else
            ErrorMobile.Visible = False
        End If
        ' The shipping amount text is required while ChkShipping is ticked. Whether the value is
        ' above zero is checked later against ShippingAmount, after all other validation has
        ' passed.
        If ChkShipping.Checked And Trim(TxtShippingAmt.Text) = "" Then
            hasError = True : ErrorShipping.Visible = True
        Else
            ErrorShipping.Visible = False
        End If
        ' The shipping tax rate is required only while _selectedBillType is "GST".
        If ChkShipping.Checked And Trim(ShippingTaxCombo.Text) = "" And _selectedBillType = "GST" Then
            hasError = True : ShippingTaxErrorIcon.Visible = True
        Else
            ShippingTaxErrorIcon.Visible = False
        End If
        ' A reference number is required only while ReferenceCheck is ticked. Its type comes from
        ' ReferenceCombo and is read only later, when the reference values are collected.
        If ReferenceCheck.Checked And Trim(ReferenceBox.Text) = "" Then
            hasError = True : DocReferenceErrorIcon.Visible = True
        Else
            DocReferenceErrorIcon.Visible = False
        End If
        ' When any required field is missing, the method ends here whether or not a message is
        ' shown. The message appears only while ConfirmActions is on, and the rest of the body
        ' sits in the Else branch, so it is skipped either way.
        If hasError = True Then
            If My.Forms.DashboardForm.ConfirmActions Then MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        Else
            ' The grid must hold at least one row before anything is saved. Focus moves to the
            ' item code box so the user can add an item right away.
            If DataGridView1.RowCount <= 0 Then
                TxtCode.Focus() : MessageBox.Show("Please add atleast one item in quotation!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
            ElseIf Trim(TxtMobile.Text) <> "" And Val(Trim(TxtMobile.Text)) >= 6000000000 Then
                If AppUtilities.IsValidMobileNumber(Trim(TxtMobile.Text)) = False Then ErrorMobile.Visible = True : MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : TxtMobile.Focus() : Exit Sub Else ErrorMobile.Visible = False
            End If
            ' A negative GrandTotal stops the save. A total of exactly zero is allowed through.
            If GrandTotal < 0 Then MessageBox.Show("Total amount cannot be less than zero!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
            ' FindStringExact returns a negative index when the typed state text matches no list
            ' entry. Free text in the state box is therefore refused, and the focus is sent back
            ' to that box.
            If Trim(CmbState.Text) <> "" Then
                If CmbState.FindStringExact(CmbState.Text) < 0 Then ErrorState.Visible = True : MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : CmbState.Focus() : Exit Sub Else ErrorState.Visible = False
            End If
            ' An invalid GSTIN only triggers a warning, not a hard stop. Answering Yes saves the
            ' value as entered, upper-cased on the next lines; answering No returns focus to the
            ' GSTIN box.
            If Trim(TxtClientGstin.Text) <> "" Then
                If AppUtilities.IsValidGstin(Trim(TxtClientGstin.Text)) = False Then
                    If MessageBox.Show("Customer GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then TxtClientGstin.Focus() : Exit Sub
                End If
            End If
            ' quotationType is compared with "Non GST" and "GST" below. It controls whether the
            ' GSTIN is stored, how the place of supply is printed, and whether the item tax rates
            ' are carried.
            Dim quotationType As String = CmbType.SelectedItem.ToString 'Quotation Type
            Dim nextSeq As String = String.Empty
            ' DocumentNo, CustomerName and ClientId start empty. They are filled below depending
            ' on the new/update path and on whether a guest or a registered client is chosen.
            quoteData.DocumentNo = String.Empty 'Quotation No
            quoteData.CustomerName = String.Empty 'Client Name
            quoteData.ClientId = String.Empty 'Client Id
            quoteData.MobileNo = Trim(TxtMobile.Text) 'Mobile No
            Dim address As String = Trim(TxtAddress.Text) 'Address
            Dim state As String = Trim(CmbState.Text) 'State
            Dim gstin As String = Trim(TxtClientGstin.Text).ToUpper 'Client GSTIN
            Dim remarks As String = Trim(TxtRemarks.Text) 'Remarks
            Dim accountType As String = String.Empty 'Account Type
            Dim accountId As String = String.Empty 'Account Id
            Dim deliveryTerms As String = Trim(TxtDeliveryTerms.Text) 'Delivery Terms
            Dim docReference As String = String.Empty 'Doc Reference
            Dim docReferenceNo As String = String.Empty
            Dim shippingTaxRate As String = String.Empty
            ' The reference type and number are kept only while ReferenceCheck is ticked.
            ' Otherwise both stay empty, and the header and print inserts turn empty values into
            ' NULL.
            If ReferenceCheck.Checked Then
                docReference = ReferenceCombo.SelectedItem.ToString
                docReferenceNo = Trim(ReferenceBox.Text).ToUpper
            Else
                docReference = String.Empty
                docReferenceNo = String.Empty
            End If
            ' For a registered client the id is looked up from the selected name together with the
            ' mobile number. The id then also becomes the AccountId stored with the header. A
            ' guest quotation keeps accountType empty, so AccountType and AccountId are stored as
            ' NULL.
            If RbClient.Checked = True Then
                quoteData.CustomerName = Trim(CmbClient.Text)
                quoteData.ClientId = CStr(TvcGetSelectedClientIdWithFullNameAndMobile(quoteData.CustomerName, quoteData.MobileNo))
                accountType = "CLIENT"
                accountId = quoteData.ClientId
                ' This client detail update runs before the connection below is opened, so it is
                ' not part of the transaction. The ClientRegister UPDATE near the end writes
                ' address, state and GSTIN again inside the transaction.
                ClientRegisterStore.UpdateClientDetails(quoteData.ClientId, address, String.Empty, gstin)
                ' When IsPartyAvailable returns True, the save stops with the "needs to be
                ' enabled" message. This happens before the transaction starts, so no quotation
                ' rows are written.
                If DatabaseChecks.IsPartyAvailable(quoteData.ClientId, "CLIENT") = True Then MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
            Else
                quoteData.CustomerName = Trim(TxtClient.Text)
            End If
            Dim tranId As Integer
            Dim amountInWords As String = String.Empty
            ' When GrandTotal has no fraction, the integer form is passed to ConvertAmountToWords.
            ' For example, 1250.00 equals Convert.ToInt32 of itself and goes as 1250. A value of
            ' 1250.50 converts to 1250, which does not match, so the original value is passed.
            If GrandTotal = Convert.ToInt32(GrandTotal) Then amountInWords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(GrandTotal)) Else amountInWords = AppUtilities.ConvertAmountToWords(GrandTotal)
            ' This checks the parsed ShippingAmount rather than the text. A ticked shipping box
            ' with a text that parses to zero or a negative number still stops the save.
            If ChkShipping.Checked And ShippingAmount <= 0 Then
                ErrorShipping.Visible = True
                TxtShippingAmt.Focus()
                MessageBox.Show("Enter Valid Shipping Amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                ErrorShipping.Visible = False
            End If
            ' The shipping tax rate is stored only when its text parses above zero. A rate of "0"
            ' or an empty box leaves shippingTaxRate empty, which is written as NULL.
            If Val(ShippingTaxCombo.Text) > 0 Then shippingTaxRate = Trim(ShippingTaxCombo.Text)
            Dim sql As String = String.Empty
            ' From here on, every command uses this single connection and transaction until the
            ' Commit near the end. Each failure path attempts Rollback, closes the connection,
            ' shows a message and logs under a numbered "Quotation Save" tag. A failed rollback is
            ' logged under the same number with " RB" added.
            sqlceConn.Open()
            Dim SqlceTransaction As SqlServerCe.SqlCeTransaction = sqlceConn.BeginTransaction()
            If _quotationId = String.Empty Then
                ' resetMonthly and resetDate fall back to False and Now when the AppSettings
                ' columns are NULL. They are passed to both the number template and the sequence
                ' increment.
                Dim resetMonthly As Boolean = False
                Dim resetDate As Date = Now
                Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                    SqlceCommand.Transaction = SqlceTransaction
                    SqlceCommand.Connection = sqlceConn
                    SqlceCommand.CommandType = CommandType.Text
                    ' Only the first AppSettings row is read, through reader.Read. The sequence
                    ' value, the ID format, the monthly-reset flag and the reset date all come
                    ' from that one row.
                    SqlceCommand.CommandText = "Select QuotationSeq, QuotationIDFormat, ResetQuotationSeqMonthly, QuotIDResetDate from AppSettings"
                    Using reader = SqlceCommand.ExecuteReader()
                        If reader.Read Then
                            If reader("ResetQuotationSeqMonthly") IsNot DBNull.Value Then
                                If CBool(reader("ResetQuotationSeqMonthly")) Then resetMonthly = True Else resetMonthly = False
                            End If
                            If reader("QuotIDResetDate") IsNot DBNull.Value Then resetDate = CDate(reader("QuotIDResetDate"))
                            ' A number can be built only when both the sequence and the format are
                            ' present. If either is NULL, the transaction is rolled back, the
                            ' connection is closed and the save is refused as incorrect settings.
                            If reader("QuotationSeq") IsNot DBNull.Value AndAlso reader("QuotationIDFormat") IsNot DBNull.Value Then
                                ' From here on quoteData.DocumentNo holds the quotation
                                ' number. The number is built from the current sequence, then the
                                ' following sequence is computed from the same reset flag and
                                ' date, so a monthly reset affects both the same way.
                                quoteData.DocumentNo = TemplateFormatter.ExpandTemplate(CStr(reader("QuotationSeq")), CStr(reader("QuotationIDFormat")), resetMonthly, resetDate)
                                nextSeq = TemplateFormatter.IncrementCounter(CStr(reader("QuotationSeq")), resetMonthly, resetDate)
                            Else
                                ' The reader is closed before the rollback, because the connection
                                ' still has this open reader.
                                reader.Close()
                                Try
                                    SqlceTransaction.Rollback()
                                Catch ex As Exception
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 1 RB")
                                    MessageBox.Show("Incorrect Quotation Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                                MessageBox.Show("Incorrect Quotation Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent("Incorrect quotation settings found!!", "Error", "Quotation Save 1") : Exit Sub
                            End If
                        Else
                            ' Reaching this branch means AppSettings returned no row at all. It is
                            ' handled the same way as missing sequence or format values, but
                            ' logged as "Quotation Save 2".
                            reader.Close()
                            Try
                                SqlceTransaction.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 2 RB")
                                MessageBox.Show("Incorrect Quotation Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                            MessageBox.Show("Incorrect Quotation Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect Quotation Settings Found!!", "Error", "Quotation Save 2") : Exit Sub
                        End If
                    End Using
                End Using
                sql = String.Empty
                ' The reset date is rewritten only when a monthly reset is on and the next
                ' sequence came back as "1". That case marks the start of a new period, so the
                ' next reset moves forward. In every other case only QuotationSeq is advanced.
                If resetMonthly = True And nextSeq = "1" Then
                    sql = "UPDATE AppSettings SET QuotIDResetDate = @QuotIDResetDate, QuotationSeq = @QuotationSeq"
                Else
                    sql = "UPDATE AppSettings SET QuotationSeq = @QuotationSeq"
                End If
                Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                    SqlceCommand.Transaction = SqlceTransaction
                    SqlceCommand.Connection = sqlceConn
                    SqlceCommand.CommandType = CommandType.Text
                    SqlceCommand.CommandText = sql
                    With SqlceCommand
                        ' nextSeq is written back inside the same transaction as the quotation
                        ' insert. If a later step rolls back, the sequence is restored too and the
                        ' same number is offered again. The reset-date parameter is added on both
                        ' paths, but only the first UPDATE text refers to it.
                        .Parameters.AddWithValue("@QuotationSeq", nextSeq)
                        ' The stored reset date is the day after this month's last day. For
                        ' example, a save on 15 March gives 31 March plus one day, which is 1
                        ' April.
                        .Parameters.AddWithValue("@QuotIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                    End With
                    Try
                        SqlceCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SqlceTransaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 3") : Exit Sub
                    End Try
                End Using
            Else
                ' An update keeps the number already assigned to this quotation, _pendingQuoteNo,
                ' and leaves the AppSettings sequence untouched.
                quoteData.DocumentNo = _pendingQuoteNo
            End If
            sql = String.Empty
            ' The INSERT sets DocTaxMethod, ShowStatus, CreatedBy and CreatedOn. The UPDATE maps
            ' @CreatedBy and @CreatedOn to UpdatedBy and UpdatedOn and leaves DocTaxMethod and
            ' ShowStatus as stored. Both statements use the same parameter set below, so each one
            ' carries parameters the other needs.
            If _quotationId = String.Empty Then sql = "INSERT INTO QuotationRegister (QuotationType, QuotationNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, ValidTill, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, ShippingAmt, RoundOff, DiscountAmt, TotalAmount, Remarks, AccountType, AccountId, DeliveryTerms, DocReference, DocReferenceNo, DocTaxMethod, ShippingTaxRate, ShowStatus, CessAmt, ShippingCessRate, CreatedBy, CreatedOn) VALUES (@QuotationType, @QuotationNo, @TranDate, @MobileNo, @ClientName, @State, @Address, @ClientGSTIN, @ValidTill, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @ShippingAmt, @RoundOff, @DiscountAmt, @TotalAmount, @Remarks, @AccountType, @AccountId, @DeliveryTerms, @DocReference, @DocReferenceNo, @DocTaxMethod, @ShippingTaxRate, @ShowStatus, @CessAmt, @ShippingCessRate, @CreatedBy, @CreatedOn)" Else sql = "Update QuotationRegister set QuotationType = @QuotationType, QuotationNo = @QuotationNo, TranDate = @TranDate, ClientName = @ClientName, MobileNo = @MobileNo, State = @State, Address = @Address, ClientGSTIN = @ClientGSTIN, ValidTill = @ValidTill, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt, DiscountAmt = @DiscountAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, SubTotalAmount = @SubTotalAmount, TotalAmount = @TotalAmount, AccountType = @AccountType, AccountId = @AccountId, DeliveryTerms = @DeliveryTerms, Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo, ShippingTaxRate = @ShippingTaxRate, CessAmt = @CessAmt, ShippingCessRate = @ShippingCessRate, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
            Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                With SqlceCommand
                    .Transaction = SqlceTransaction
                    .Connection = sqlceConn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@QuotationType", quotationType)
                    .Parameters.AddWithValue("@QuotationNo", quoteData.DocumentNo)
                    ' Only the date part of the two pickers is stored, so the time of day from the
                    ' controls never reaches TranDate or ValidTill.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DtpDate.Value.Date
                    .Parameters.Add("@ValidTill", SqlDbType.DateTime).Value = ValidTillPicker.Value.Date
                    .Parameters.AddWithValue("@MobileNo", quoteData.MobileNo)
                    .Parameters.AddWithValue("@ClientName", quoteData.CustomerName)
                    .Parameters.AddWithValue("@State", state)
                    .Parameters.AddWithValue("@Address", address)
                    ' A "Non GST" quotation stores NULL for the client GSTIN in the register. The
                    ' TmpDocuments insert further down still prints a non-empty GSTIN whatever the
                    ' type.
                    If quotationType = "Non GST" Then
                        .Parameters.AddWithValue("@ClientGSTIN", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ClientGSTIN", gstin)
                    End If
                    ' The NULL rules differ by amount. SubTotal and GrandTotal become NULL only
                    ' when negative, so a zero total is stored as 0. The tax, shipping and
                    ' discount amounts become NULL at zero or below.
                    If SubTotal < 0 Then .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value) Else .Parameters.AddWithValue("@SubTotalAmount", SubTotal)
                    If CgstAmount <= 0 Then .Parameters.AddWithValue("@CgstAmt", DBNull.Value) Else .Parameters.AddWithValue("@CgstAmt", CgstAmount)
                    If SgstAmount <= 0 Then .Parameters.AddWithValue("@SgstAmt", DBNull.Value) Else .Parameters.AddWithValue("@SgstAmt", SgstAmount)
                    If IgstAmount <= 0 Then .Parameters.AddWithValue("@IgstAmt", DBNull.Value) Else .Parameters.AddWithValue("@IgstAmt", IgstAmount)
                    If ShippingAmount <= 0 Then .Parameters.AddWithValue("@ShippingAmt", DBNull.Value) Else .Parameters.AddWithValue("@ShippingAmt", ShippingAmount)
                    If DiscountAmount <= 0 Then .Parameters.AddWithValue("@DiscountAmt", DBNull.Value) Else .Parameters.AddWithValue("@DiscountAmt", DiscountAmount)
                    If GrandTotal < 0 Then .Parameters.AddWithValue("@TotalAmount", DBNull.Value) Else .Parameters.AddWithValue("@TotalAmount", GrandTotal)
                    ' RoundOff and Cess become NULL only at exactly zero. A negative round-off
                    ' such as -0.40 is stored as it is.
                    If RoundOffAmount = 0 Then .Parameters.AddWithValue("@RoundOff", DBNull.Value) Else .Parameters.AddWithValue("@RoundOff", RoundOffAmount)
                    If CessAmount = 0 Then .Parameters.AddWithValue("@CessAmt", DBNull.Value) Else .Parameters.AddWithValue("@CessAmt", CessAmount)
                    .Parameters.AddWithValue("@ShippingCessRate", VariableDefaultDiscount)
                    If remarks <> String.Empty Then .Parameters.AddWithValue("@Remarks", remarks) Else .Parameters.AddWithValue("@Remarks", DBNull.Value)
                    If deliveryTerms <> String.Empty Then .Parameters.AddWithValue("@DeliveryTerms", deliveryTerms) Else .Parameters.AddWithValue("@DeliveryTerms", DBNull.Value)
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
                    ' DocTaxMethod stores vatMethod as text. The same vatMethod decides below
                    ' whether item tax rates are written.
                    .Parameters.AddWithValue("@DocTaxMethod", vatMethod.ToString)

                    ' The creating user column is filled from Defaults.CompanyName. The item
                    ' insert below also adds this value and a timestamp, although its SQL text
                    ' does not list those columns.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    ' @Id is added for both statements, but only the UPDATE's WHERE clause uses
                    ' it. It selects the single register row being rewritten.
                    .Parameters.AddWithValue("@Id", _quotationId)
                    .Parameters.AddWithValue("@ShowStatus", True)
                End With
                Try
                    SqlceCommand.ExecuteNonQuery()
                    If _quotationId = String.Empty Then
                        ' The same command, still in the transaction, is reused to read @@IDENTITY
                        ' straight after the INSERT. This returns the new row's Id, and tranId
                        ' then links every QuotationParticulars and QuotationSubTotals row to the
                        ' header. For an update, the existing id is converted instead.
                        SqlceCommand.CommandText = "Select @@IDENTITY"
                        tranId = Convert.ToInt32(SqlceCommand.ExecuteScalar())
                    Else
                        tranId = CInt(_quotationId)
                    End If
                Catch ex As Exception
                    Try
                        SqlceTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 4") : Exit Sub
                End Try
            End Using

            'Add Details to TmpDocuments
            sql = String.Empty
            ' TmpDocuments is emptied and refilled with just this quotation. It holds one header
            ' for printing, and the delete is inside the transaction, so a later failure also
            ' brings back the previous content.
            sql = "DELETE FROM TmpDocuments"
            Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                SqlceCommand.Transaction = SqlceTransaction
                SqlceCommand.Connection = sqlceConn
                SqlceCommand.CommandType = CommandType.Text
                SqlceCommand.CommandText = sql
                Try
                    SqlceCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        SqlceTransaction.Rollback()
                    Catch ex2 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 5") : Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' The print header gets its fields from the same values as the register. The amount in
            ' words, the "QUOTATION" title, a "Valid Until" line and the place of supply are added
            ' only here.
            sql = "INSERT INTO TmpDocuments (DocumentNo, TranDate, ClientName, MobileNo, Address, State, GSTIN, SubTotalAmount, TotalAmount, UserId, AmtWords, DeliveryTerms, DocumentName, DocLine1Text, DocLine2Text, DocLine1Val, DocLine2Val, PoS)"
            sql = sql & "VALUES (@DocumentNo, @TranDate, @ClientName, @MobileNo, @Address, @State, @GSTIN, @SubTotalAmount, @TotalAmount, @UserId, @AmtWords, @DeliveryTerms, @DocumentName, @DocLine1Text, @DocLine2Text, @DocLine1Val, @DocLine2Val, @PoS)"
            Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                With SqlceCommand
                    .Transaction = SqlceTransaction
                    .Connection = sqlceConn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@DocumentNo", quoteData.DocumentNo)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DtpDate.Value.Date
                    .Parameters.AddWithValue("@ClientName", quoteData.CustomerName)
                    .Parameters.AddWithValue("@MobileNo", quoteData.MobileNo)
                    .Parameters.AddWithValue("@Address", address)
                    .Parameters.AddWithValue("@State", state)
                    If gstin = "" Then
                        .Parameters.AddWithValue("@GSTIN", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@GSTIN", gstin)
                    End If
                    ' Here SubTotal and GrandTotal become NULL at zero or below, unlike the
                    ' register insert, where zero is kept.
                    If SubTotal <= 0 Then .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value) Else .Parameters.AddWithValue("@SubTotalAmount", SubTotal)
                    If GrandTotal <= 0 Then .Parameters.AddWithValue("@TotalAmount", DBNull.Value) Else .Parameters.AddWithValue("@TotalAmount", GrandTotal)
                    ' The reference type and number become the second caption/value pair of the
                    ' printed header. The first pair is the "Valid Until" line set below.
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
                    .Parameters.AddWithValue("@AmtWords", amountInWords)
                    .Parameters.AddWithValue("@DeliveryTerms", deliveryTerms)
                    .Parameters.AddWithValue("@DocumentName", "QUOTATION")
                    .Parameters.AddWithValue("@DocLine1Text", "Valid Until")
                    ' The validity date is printed as text with two-digit day and month and a
                    ' four-digit year, separated by hyphens.
                    .Parameters.AddWithValue("@DocLine1Val", Format(ValidTillPicker.Value.Date, "dd-MM-yyyy"))
                    ' For a GST quotation the place of supply is the state number from
                    ' BillingData.GetStateNo, then a hyphen, then the state name. A "Non GST"
                    ' quotation prints the state name alone.
                    If quotationType = "Non GST" Then
                        .Parameters.AddWithValue("@PoS", state)
                    Else
                        .Parameters.AddWithValue("@PoS", BillingData.GetStateNo(state) & "-" & state)
                    End If
                End With
                Try
                    SqlceCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        SqlceTransaction.Rollback()
                    Catch ex2 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 6 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 6") : Exit Sub
                End Try
            End Using

            'Scrape TmpDocumentParticulars
            sql = String.Empty
            ' TmpDocumentParticulars is emptied so that the loop below leaves only this
            ' quotation's lines in it.
            sql = "DELETE FROM TmpDocumentParticulars"
            Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                SqlceCommand.Transaction = SqlceTransaction
                SqlceCommand.Connection = sqlceConn
                SqlceCommand.CommandType = CommandType.Text
                SqlceCommand.CommandText = sql
                Try
                    SqlceCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        SqlceTransaction.Rollback()
                    Catch ex2 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 7 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 7") : Exit Sub
                End Try
            End Using

            ' On update, all stored lines of the quotation are deleted and then inserted again
            ' from dtItems. Lines removed on screen therefore disappear from the register, and
            ' every remaining line is written again.
            If _quotationId <> String.Empty Then
                sql = String.Empty
                sql = sql & "Delete from QuotationParticulars where QuotTranId = @Id"
                Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                    SqlceCommand.Transaction = SqlceTransaction
                    SqlceCommand.Connection = sqlceConn
                    SqlceCommand.CommandType = CommandType.Text
                    SqlceCommand.CommandText = sql
                    SqlceCommand.Parameters.AddWithValue("@Id", _quotationId)
                    Try
                        SqlceCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SqlceTransaction.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 8") : Exit Sub
                    End Try
                End Using
            End If

            Dim itemSerialNo = String.Empty
            Dim itemId = String.Empty
            Dim itemName = String.Empty
            Dim printName = String.Empty
            Dim unit = String.Empty
            Dim uiUom = String.Empty
            Dim qty = String.Empty
            Dim uiQty = String.Empty
            Dim salePrice = String.Empty
            Dim discount = String.Empty
            Dim totalPrice = String.Empty
            Dim cgstRate = String.Empty
            Dim sgstRate = String.Empty
            Dim igstRate = String.Empty
            Dim description = String.Empty
            Dim hsn = String.Empty
            Dim mrp = String.Empty
            Dim cessRate = String.Empty

            sql = String.Empty
            ' The SQL text is built once and reused for every item. A new command with fresh
            ' parameters is created for each row.
            sql = sql & "INSERT INTO QuotationParticulars (QuotTranId, QuotationNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, MRP, CessRate, UIUoM, UIQty) "
            sql = sql & "VALUES (@QuotTranId, @QuotationNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @MRP, @CessRate, @UIUoM, @UIQty)"
            ' Each dtItems row gives two inserts: one into QuotationParticulars with the stored
            ' item name and the base quantity and unit, and one into TmpDocumentParticulars with
            ' the print name and the quantity and unit shown on screen. The grid row "Id" becomes
            ' ItemSerialNo in both.
            For Each dr As DataRow In dtItems.Rows
                itemSerialNo = dr.Item("Id").ToString
                itemId = dr.Item("ItemId").ToString
                itemName = dr.Item("ItemName").ToString
                ' The print name and HSN are looked up per item id. They are used only for the
                ' print table, not for the register.
                printName = AppUtilities.GetProductPrintName(dr.Item("ItemId").ToString)
                hsn = AppUtilities.GetProductHsn(dr.Item("ItemId").ToString)
                unit = dr.Item("UoM").ToString
                qty = dr.Item("Qty").ToString
                discount = dr.Item("DiscountPercent").ToString
                salePrice = dr.Item("SalePrice").ToString
                totalPrice = dr.Item("TotalPrice").ToString
                description = dr.Item("Description").ToString
                mrp = dr.Item("MRP").ToString
                uiUom = dr.Item("UIUoM").ToString
                uiQty = dr.Item("UIQty").ToString
                ' When a line has no separate display unit or quantity, the base UoM and Qty are
                ' used. The print table then always has a unit and a quantity to show.
                If uiUom = String.Empty Then uiUom = unit
                If uiQty = String.Empty Then uiQty = qty
                If quotationType = "GST" Then
                    ' Item tax rates are carried only for a "GST" quotation whose vatMethod is
                    ' 0 or 1. Every other combination writes empty rates to both the register and
                    ' the print table.
                    If vatMethod = 1 OrElse vatMethod = 0 Then
                        cgstRate = dr.Item("CgstRate").ToString
                        sgstRate = dr.Item("SgstRate").ToString
                        igstRate = dr.Item("IgstRate").ToString
                        cessRate = dr.Item("CessRate").ToString
                    Else
                        ' DBNull.Value.ToString gives an empty string, so lines without tax rates
                        ' send empty strings as CGST, SGST, IGST and Cess rates rather than NULL.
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
                Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                    With SqlceCommand
                        .Transaction = SqlceTransaction
                        .Connection = sqlceConn
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@QuotTranId", tranId)
                        .Parameters.AddWithValue("@QuotationNo", quoteData.DocumentNo)
                        .Parameters.AddWithValue("@ItemSerialNo", itemSerialNo)
                        .Parameters.AddWithValue("@ItemId", itemId)
                        .Parameters.AddWithValue("@ItemName", itemName)
                        .Parameters.AddWithValue("@Qty", qty)
                        .Parameters.AddWithValue("@Unit", unit)
                        .Parameters.AddWithValue("@SalePrice", salePrice)
                        .Parameters.AddWithValue("@UIQty", uiQty)
                        .Parameters.AddWithValue("@UIUoM", uiUom)
                        ' MRP is stored as NULL when it is empty or parses to zero. For example,
                        ' "0.00" and "" both give NULL, while "120" is stored.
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
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        SqlceCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SqlceTransaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 9 RB")
                            ' When the rollback here fails, the method does not return at once.
                            ' The close, message and log below still run after the rollback error
                            ' is logged.
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 9") : Exit Sub
                    End Try
                End Using
                ' The description is blanked only after the register insert. The register always
                ' keeps the full text, and the print table gets it only for items whose
                ' print-description setting is on.
                If AppUtilities.IsPrintDescEnabled(itemId) = False Then description = String.Empty

                Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                    With SqlceCommand
                        .Transaction = SqlceTransaction
                        .Connection = sqlceConn
                        .CommandType = CommandType.Text
                        .CommandText = "INSERT INTO TmpDocumentParticulars (ItemSerialNo, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, HSN, MRP) VALUES (@ItemSerialNo, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @HSN, @MRP)"
                        .Parameters.AddWithValue("@ItemSerialNo", itemSerialNo)
                        ' The print row uses the print name and the display quantity and unit.
                        ' Sale price, discount, amount and the tax rates are the same values
                        ' written to the register. The cess rate and item id are not carried to
                        ' the print table.
                        .Parameters.AddWithValue("@ItemName", printName)
                        .Parameters.AddWithValue("@Qty", uiQty)
                        .Parameters.AddWithValue("@Unit", uiUom)
                        .Parameters.AddWithValue("@SalePrice", salePrice)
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
                        .Parameters.AddWithValue("@Description", description)
                        .Parameters.AddWithValue("@HSN", hsn)
                    End With
                    Try
                        SqlceCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SqlceTransaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 10 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 10") : Exit Sub
                    End Try
                End Using
            Next

            'Scrape TmpDocumentSubTotals
            sql = String.Empty
            ' TmpDocumentSubTotals is emptied and refilled from taxSummaryTable in the loop below.
            sql = "DELETE FROM TmpDocumentSubTotals"
            Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                SqlceCommand.Transaction = SqlceTransaction
                SqlceCommand.Connection = sqlceConn
                SqlceCommand.CommandType = CommandType.Text
                SqlceCommand.CommandText = sql
                Try
                    SqlceCommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        SqlceTransaction.Rollback()
                    Catch ex2 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 11 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 11") : Exit Sub
                End Try
            End Using

            ' On update, the stored subtotal rows are deleted before the current taxSummaryTable
            ' rows are written. Stale tax lines do not survive a rate change.
            If _quotationId <> String.Empty Then
                sql = String.Empty
                sql = sql & "Delete from QuotationSubTotals where QuotationTranId = @Id"
                Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                    SqlceCommand.Transaction = SqlceTransaction
                    SqlceCommand.Connection = sqlceConn
                    SqlceCommand.CommandType = CommandType.Text
                    SqlceCommand.CommandText = sql
                    SqlceCommand.Parameters.AddWithValue("@Id", _quotationId)
                    Try
                        SqlceCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SqlceTransaction.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 12 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 12") : Exit Sub
                    End Try
                End Using
            End If

            sql = String.Empty
            sql = sql & "INSERT INTO QuotationSubTotals (QuotationTranId, QuotationNo, TotalName, TotalAmount) "
            sql = sql & "VALUES (@QuotationTranId, @QuotationNo, @TotalName, @TotalAmount)"
            ' Every summary row, including "Sub Total" and "TOTAL AMOUNT", is stored in
            ' QuotationSubTotals with its caption and amount as text. The amount comes from the
            ' row's "Amount" column through ToString.
            For Each dr As DataRow In taxSummaryTable.Rows
                Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                    SqlceCommand.Transaction = SqlceTransaction
                    SqlceCommand.Connection = sqlceConn
                    SqlceCommand.CommandType = CommandType.Text
                    SqlceCommand.CommandText = sql
                    With SqlceCommand
                        .Parameters.AddWithValue("@QuotationTranId", tranId)
                        .Parameters.AddWithValue("@QuotationNo", quoteData.DocumentNo)
                        .Parameters.AddWithValue("@TotalName", dr.Item("Text").ToString)
                        .Parameters.AddWithValue("@TotalAmount", dr.Item("Amount").ToString)
                    End With
                    Try
                        SqlceCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SqlceTransaction.Rollback()
                        Catch ex2 As Exception
                            ' When the rollback fails here, only a log entry is written before the
                            ' close, message and log below run, so a single message is shown.
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 13 RB")
                        End Try
                        If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 13") : Exit Sub
                    End Try
                End Using
                ' The "Sub Total" and "TOTAL AMOUNT" captions are left out of the print subtotal
                ' table. The print header above already carries SubTotal and GrandTotal, so the
                ' captions must match these strings exactly for that skip to work.
                If dr.Item("Text").ToString <> "Sub Total" And dr.Item("Text").ToString <> "TOTAL AMOUNT" Then
                    Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                        SqlceCommand.Transaction = SqlceTransaction
                        SqlceCommand.Connection = sqlceConn
                        SqlceCommand.CommandType = CommandType.Text
                        SqlceCommand.CommandText = "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)"
                        With SqlceCommand
                            .Parameters.AddWithValue("@TotalName", dr.Item("Text").ToString)
                            .Parameters.AddWithValue("@TotalAmount", dr.Item("Amount").ToString)
                        End With
                        Try
                            SqlceCommand.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                SqlceTransaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 14 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 14") : Exit Sub
                        End Try
                    End Using
                End If
            Next

            ' For a registered client, the address, state and GSTIN typed on this form are written
            ' back to ClientRegister inside the transaction. A rollback therefore undoes this
            ' update together with the quotation rows.
            If RbClient.Checked = True And quoteData.ClientId <> String.Empty Then
                sql = String.Empty
                sql = sql & "UPDATE ClientRegister SET Address = @Address, State = @State, GSTIN = @GSTIN WHERE ClientId = @ClientId"
                Using SqlceCommand As New SqlServerCe.SqlCeCommand()
                    SqlceCommand.Transaction = SqlceTransaction
                    SqlceCommand.Connection = sqlceConn
                    SqlceCommand.CommandType = CommandType.Text
                    SqlceCommand.CommandText = sql
                    With SqlceCommand
                        .Parameters.AddWithValue("@Address", address)
                        .Parameters.AddWithValue("@State", state)
                        .Parameters.AddWithValue("@GSTIN", gstin)
                        .Parameters.AddWithValue("@ClientId", quoteData.ClientId)
                    End With
                    Try
                        SqlceCommand.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            SqlceTransaction.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Quotation Save 15 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Save 15") : Exit Sub
                    End Try
                End Using
            End If
            ' The Commit makes all the register, print-table, sequence and client updates
            ' permanent together. CommitMode.Immediate has SQL Server Compact flush the changes to
            ' the database file before the call returns.
            SqlceTransaction.Commit(SqlServerCe.CommitMode.Immediate)
            If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
            ' RecurringButton is shown only after a successful commit.
            RecurringButton.Visible = True
            ' _quotationNo and the _wasAdded or _wasUpdated flag record what happened for the rest
            ' of the form. New and updated saves are logged with separate messages.
            If _quotationId = String.Empty Then
                _quotationNo = quoteData.DocumentNo
                _wasAdded = True
                ' An SMS is considered only for a new quotation whose mobile passes the same
                ' 6000000000 threshold used in validation. Updates never send one.
                If Trim(TxtMobile.Text) <> "" And Val(Trim(TxtMobile.Text)) >= 6000000000 Then
                    ' When Defaults.VendorCode is "HITECH" and SMS is enabled, the message is sent
                    ' without checking the license or the auto-send setting. Otherwise it needs
                    ' SMS enabled, DashboardForm.IsLicensed and BillingData.IsSmsAutoSend for
                    ' "Quotation Generated".
                    If Defaults.VendorCode = "HITECH" And My.Forms.DashboardForm.SmsEnabled Then
                        Dim sender As New DocumentSmsJob("Quotation Generated")
                        sender.Customer = quoteData
                        sender.AmountText = "Rs " & AppUtilities.FormatAmount(GrandTotal) & "/-"
                        If RbClient.Checked = True Then
                            ' Each send runs on its own new thread, which is not waited for. The
                            ' form goes on to close or preview while the SMS job runs.
                            Dim smsThread As New Thread(AddressOf sender.SendWithClient)
                            smsThread.Start()
                        Else
                            ' A guest named "Cash" or "CASH" is addressed as "Sir/Madam" in the
                            ' message. Other capitalisations keep the name as typed.
                            If sender.Customer.CustomerName = "Cash" OrElse sender.Customer.CustomerName = "CASH" Then sender.Customer.CustomerName = "Sir/Madam"
                            Dim smsThread As New Thread(AddressOf sender.SendWithoutClient)
                            smsThread.Start()
                        End If
                    ElseIf My.Forms.DashboardForm.SmsEnabled And DashboardForm.IsLicensed Then
                        If BillingData.IsSmsAutoSend("Quotation Generated") = True Then
                            Dim sender As New DocumentSmsJob("Quotation Generated")
                            sender.Customer = quoteData
                            sender.AmountText = "Rs " & AppUtilities.FormatAmount(GrandTotal) & "/-"
                            If RbClient.Checked = True Then
                                Dim smsThread As New Thread(AddressOf sender.SendWithClient)
                                smsThread.Start()
                            Else
                                If sender.Customer.CustomerName = "Cash" OrElse sender.Customer.CustomerName = "CASH" Then sender.Customer.CustomerName = "Sir/Madam"
                                Dim smsThread As New Thread(AddressOf sender.SendWithoutClient)
                                smsThread.Start()
                            End If
                        End If
                    End If
                End If

                DatabaseLogging.LogEvent(String.Format("Quotation No.'{0}' saved successfully", quoteData.DocumentNo), "User", "Quotation Save")
            Else
                _quotationNo = quoteData.DocumentNo
                _wasUpdated = True
                DatabaseLogging.LogEvent(String.Format("Quotation No.'{0}' updated successfully", quoteData.DocumentNo), "User", "Quotation Save")
            End If
            ' With action "Save", the form closes right after commit. Every other action goes on
            ' to show the print preview of the stored quotation.
            If action = "Save" Then Me.Close() : Exit Sub
            'Show print preview

            Me.Cursor = Cursors.WaitCursor
            ' The document type and the numeric register Id, not the quotation number, are placed
            ' on the dashboard form before the preview form is shown.
            My.Forms.DashboardForm.DocumentType = "QUOTATION"
            My.Forms.DashboardForm.DocumentNumber = tranId.ToString
            Me.Cursor = Cursors.WaitCursor

            ' The preview opens only when the form has an owner and the preview is not already
            ' visible. It is owned by the form matching the owner's name, and an owner name not
            ' listed shows no preview. This form closes in all cases.
            If Owner IsNot Nothing AndAlso My.Forms.PrintPreviewForm2.Visible = False Then
                Select Case Owner.Name
                    Case "frmsearchquotation" : My.Forms.PrintPreviewForm2.Show(My.Forms.SearchQuotationForm)
                    Case "frmdashboard" : My.Forms.PrintPreviewForm2.Show(My.Forms.DashboardForm)
                    Case "frmclientdashboard" : My.Forms.PrintPreviewForm2.Show(My.Forms.CustomerAccountForm)
                End Select
            End If
            Me.Cursor = Cursors.Default
            Close()
        End If
    End Sub

End Class
