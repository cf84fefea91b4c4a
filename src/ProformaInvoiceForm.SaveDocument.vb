' Saves a proforma invoice from the form inside one SQL Server CE transaction and then, depending
' on the mode argument, closes the form or opens a print preview. SaveInvoice runs in stages:
' permission and confirmation prompts, field validation with error icons, number allocation from
' the AppSettings counter for new documents, a header insert or update in PerformaInvoiceRegister,
' replacement of item and subtotal rows, and a refill of the TmpDocuments, TmpDocumentParticulars
' and TmpDocumentSubTotals tables with the same data. Every database step shares sqlcon and one
' transaction, and each failure rolls back, logs and leaves the method. After the commit, a new
' document may start an SMS notice on a background thread.
Imports System.Data.SqlServerCe
Imports System.Drawing.Drawing2D
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports QRCoder
Imports System.Drawing.Printing

Partial Public Class ProformaInvoiceForm
    Inherits Form

    ''' <summary>
    ''' Saves the proforma invoice on the form. An empty _documentNo means a new document; otherwise
    ''' it holds the Id of the row being updated. When mode is "Save" the form closes after saving.
    ''' Any other mode also opens the print preview for the saved document.
    ''' </summary>
    Private Sub SaveInvoice(mode As String)

        ' Created before any checks so that one object collects the document number, customer
        ' name, client id and mobile number as the stages run. The header insert, the item rows,
        ' the subtotal rows and the post-commit notice all read these same fields.
        Dim details As New DocumentCustomer()
        ' When InvoiceClosedStatus is "CLOSED" the method does nothing at all: no message, no save
        ' and no close, so a closed document can never be changed through this path.
        If Not InvoiceClosedStatus = "CLOSED" Then
            ' This edition check applies only to new documents (empty _documentNo) in admin mode
            ' that lack the "proforma.invoice" role. Updates to existing documents skip it and go
            ' on to the rights check in the Else branch.
            If _documentNo = String.Empty AndAlso AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("proforma.invoice") Then
                MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                ' Permission and confirmation depend on whether this is a create or an update. An
                ' empty _documentNo needs the "Add" right; a non-empty one needs "Update". The
                ' Yes/No prompt appears only when DashboardForm.ConfirmActions is on.
                If _documentNo = String.Empty Then
                    If Not UserRights.IsAllowed("proforma_invoice", "Add") Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    ' With ConfirmActions off, the save goes ahead with no prompt. Answering No
                    ' leaves the form open with its contents unchanged.
                    If My.Forms.DashboardForm.ConfirmActions Then
                        Dim reply = MessageBox.Show("Are you sure to save new proforma invoice?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If reply = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                Else
                    ' The update path checks the "Update" right before the prompt, so a user
                    ' without that right never sees the confirmation.
                    If Not UserRights.IsAllowed("proforma_invoice", "Update") Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If My.Forms.DashboardForm.ConfirmActions Then
                        Dim reply = MessageBox.Show("Are you sure to update proforma invoice?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If reply = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
                ' Validation does not stop at the first problem. Each required-field rule sets its
                ' own error icon and raises hasErrors, so the user sees every missing field at
                ' once, and the method then decides once whether to go on.
                Dim hasErrors As Boolean = False
                ' Place of supply is required in every mode. The icon is set here, and it is
                ' cleared further down once the state text is found in the list.
                If Trim(StateComboBox.Text) = "" Then
                    hasErrors = True
                    If Trim(StateComboBox.Text) = "" Then
                        ErrorStateIcon.Visible = True
                    Else
                        ErrorStateIcon.Visible = False
                    End If
                End If
                ' Guest and client entries share ErrorClientIcon. The guest rule runs first and
                ' clears the icon when it passes. The client rule that follows can only switch it
                ' on, so the final state reflects whichever radio button is checked.
                If GuestRadioButton.Checked And Trim(ClientTextBox.Text) = "" Then
                    hasErrors = True
                    ErrorClientIcon.Visible = True
                Else
                    ErrorClientIcon.Visible = False
                End If
                If ClientRadioButton.Checked And Trim(ClientComboBox.Text) = "" Then
                    hasErrors = True
                    ErrorClientIcon.Visible = True
                End If
                ' A mobile number is required only for registered clients. A guest may leave it
                ' blank, and the format is checked later only if a value was typed.
                If ClientRadioButton.Checked And Trim(MobileTextBox.Text) = "" Then
                    hasErrors = True
                    MobileErrorIcon.Visible = True
                Else
                    MobileErrorIcon.Visible = False
                End If
                ' Shipping needs an amount once ShippingCheckBox is ticked. This checks only that
                ' text is present; a zero amount is caught after validation, at the
                ' _shippingAmount check.
                If ShippingCheckBox.Checked And Trim(ShippingAmountTextBox.Text) = "" Then
                    hasErrors = True
                    ShippingErrorIcon.Visible = True
                Else
                    ShippingErrorIcon.Visible = False
                End If
                ' A shipping tax rate is required only when _ratetaxinclusive is "GST" and
                ' shipping is ticked. Any other value of that field lets the tax combo stay empty.
                If ShippingCheckBox.Checked And Trim(ShippingTaxComboBox.Text) = "" And _ratetaxinclusive = "GST" Then
                    hasErrors = True
                    ShippingTaxErrorIcon.Visible = True
                Else
                    ShippingTaxErrorIcon.Visible = False
                End If
                ' A document reference number is required once DocRefCheckBox is ticked. The
                ' reference type comes from DocRefComboBox and is read later without a blank
                ' check.
                If DocRefCheckBox.Checked And Trim(ReferenceTextBox.Text) = "" Then
                    hasErrors = True
                    ErrorDocRefIcon.Visible = True
                Else
                    ErrorDocRefIcon.Visible = False
                End If
                ' When fields are missing, the message and the early exit happen only while
                ' ConfirmActions is on. With it off, the error icons stay on screen and no message
                ' appears. In both cases the Else branch holding every save step is skipped, so
                ' nothing is written.
                If hasErrors Then
                    If My.Forms.DashboardForm.ConfirmActions Then
                        MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Else
                    ' At least one grid row is required. Focus moves to the item code box so the
                    ' user can add an item straight away.
                    If ItemsGrid.RowCount <= 0 Then
                        CodeTextBox.Focus()
                        MessageBox.Show("Please add atleast one item in proforma invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    ' The format check runs only when the numeric value of the typed mobile text
                    ' is at least 6000000000. For example, "9123456789" is checked by
                    ' IsValidMobileNumber, while "12345" or an empty box skips the check and is
                    ' saved as typed.
                    If Not Trim(MobileTextBox.Text) = "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                        If Not AppUtilities.IsValidMobileNumber(Trim(MobileTextBox.Text)) Then
                            MobileErrorIcon.Visible = True
                            MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            MobileTextBox.Focus()
                            Exit Sub
                        Else
                            MobileErrorIcon.Visible = False
                        End If
                    End If
                    If Not Trim(StateComboBox.Text) = "" Then
                        ' The typed state must match one of the combo's list items.
                        ' FindStringExact returns -1 when there is no match and ignores case, so
                        ' "kerala" would match a listed "Kerala".
                        If Not StateComboBox.FindStringExact(StateComboBox.Text) >= 0 Then
                            ErrorStateIcon.Visible = True
                            MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            StateComboBox.Focus()
                            Exit Sub
                        Else
                            ErrorStateIcon.Visible = False
                        End If
                    End If

                    ' A negative bill total, for example from a discount larger than the items,
                    ' blocks the save. A total of exactly zero is allowed.
                    If _billAmount < 0 Then
                        MessageBox.Show("Total amount cannot be less than zero!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                    ' An invalid customer GSTIN is only a warning. Choosing Yes saves the text as
                    ' typed (upper-cased below); choosing No leaves the form open.
                    If Not Trim(ClientGstinTextBox.Text) = "" Then
                        If Not AppUtilities.IsValidGstin(Trim(ClientGstinTextBox.Text)) Then
                            If MessageBox.Show("Customer GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                Exit Sub
                            End If
                        End If
                    End If
                    ' invoiceType is the combo's item text. Later steps compare it with "Non GST"
                    ' (GSTIN and place-of-supply handling) and "GST" (whether item tax rates are
                    ' kept). Any other text takes neither branch in the place-of-supply step and
                    ' the non-GST branch for rates.
                    Dim invoiceType As String = TypeComboBox.SelectedItem.ToString
                    Dim nextSequence As String = String.Empty
                    ' The same details object is handed to the notification after the commit.
                    details.DocumentNo = String.Empty : details.CustomerName = String.Empty : details.ClientId = String.Empty
                    ' The mobile number is saved trimmed for both client and guest entries. It
                    ' feeds the header, the print table and the notice.
                    details.MobileNo = Trim(MobileTextBox.Text)
                    Dim address As String = Trim(AddressTextBox.Text)
                    Dim state As String = Trim(StateComboBox.Text)
                    ' The GSTIN is upper-cased before storage, so "27abcde" is stored as "27ABCDE"
                    ' in the register, the client record and the print table.
                    Dim gstin As String = Trim(ClientGstinTextBox.Text).ToUpper
                    Dim remarks As String = Trim(RemarksTextBox.Text)
                    Dim accountType As String = String.Empty
                    Dim accountId As String = String.Empty
                    Dim deliveryTerms = Trim(DeliveryTermsTextBox.Text)
                    Dim docReference As String = String.Empty
                    Dim docReferenceNo As String = String.Empty
                    Dim shippingTaxRate As String = String.Empty

                    ' The reference type and number are kept only while the checkbox is ticked.
                    ' Otherwise both stay empty, and the inserts below turn empty strings into
                    ' NULL in the register and in the print table's DocLine2 columns.
                    If DocRefCheckBox.Checked Then
                        docReference = DocRefComboBox.SelectedItem.ToString
                        docReferenceNo = Trim(ReferenceTextBox.Text).ToUpper
                    Else
                        docReference = String.Empty
                        docReferenceNo = String.Empty
                    End If
                    ' For a registered client, the id is looked up by name and mobile number. The
                    ' account type "CLIENT" and that id are then written to the header. The
                    ' client's address and GSTIN are pushed through ClientRegisterStore before
                    ' sqlcon is opened, so that call is not part of the transaction and a later
                    ' rollback does not undo it.
                    If ClientRadioButton.Checked Then
                        details.CustomerName = Trim(ClientComboBox.Text)
                        details.ClientId = CStr(GetClientId(details.CustomerName, details.MobileNo))
                        accountType = "CLIENT"
                        accountId = details.ClientId
                        ClientRegisterStore.UpdateClientDetails(details.ClientId, address, String.Empty, gstin)
                        ' This party check runs after the client details have already been written
                        ' by UpdateClientDetails. Leaving here stops the invoice save, but it does
                        ' not reverse that client update.
                        If DatabaseChecks.IsPartyAvailable(details.ClientId, "CLIENT") Then
                            MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    Else
                        ' Guest entries keep the typed name only. accountType and accountId stay
                        ' empty, so the header stores NULL in AccountType and AccountId.
                        details.CustomerName = Trim(ClientTextBox.Text)
                    End If

                    Dim tranId As Integer
                    Dim amountInWords As String = String.Empty
                    ' Whole totals use the integer overload of ConvertAmountToWords; other totals
                    ' use the fractional one. For example, 1250.00 converts to 1250 and compares
                    ' equal, so it takes the integer path. 1250.50 converts to 1250 under
                    ' Convert.ToInt32's round-half-to-even rule, so it takes the other path.
                    If _billAmount = Convert.ToInt32(_billAmount) Then
                        amountInWords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(_billAmount))
                    Else
                        amountInWords = AppUtilities.ConvertAmountToWords(_billAmount)
                    End If
                    ' This catches a shipping amount whose text passed validation but whose parsed
                    ' value is not positive. For example, "0" or "-5" in the box shows this
                    ' message and moves focus to the amount box.
                    If ShippingCheckBox.Checked And _shippingAmount <= 0 Then
                        ShippingErrorIcon.Visible = True
                        ShippingAmountTextBox.Focus()
                        MessageBox.Show("Enter Valid Shipping Amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else
                        ShippingErrorIcon.Visible = False
                    End If
                    ' A shipping tax rate is kept only when its leading numeric value is above
                    ' zero. "18" is stored, while "0" or non-numeric text such as "Exempt" (Val
                    ' returns 0) leaves shippingTaxRate empty, which is stored as NULL.
                    If Val(ShippingTaxComboBox.Text) > 0 Then
                        shippingTaxRate = Trim(ShippingTaxComboBox.Text)
                    End If
                    Dim strQuery As String = String.Empty
                    ' Every command from here on is bound to this one transaction on sqlcon. Any
                    ' step that fails rolls back the counter update, the header and all detail
                    ' rows together.
                    sqlcon.Open()
                    Dim transaction As SqlCeTransaction = sqlcon.BeginTransaction
                    ' Only new documents take a number from AppSettings. Edits keep PerformaSeq.
                    If _documentNo = String.Empty Then
                        ' Defaults used when the settings columns are NULL: monthly reset off, and
                        ' the reset date set to the current time.
                        Dim resetMonthly As Boolean = False
                        Dim resetDate As Date = Now
                        Using settingsCmd As New SqlCeCommand()
                            With settingsCmd
                                .Transaction = transaction
                                .Connection = sqlcon
                                .CommandType = CommandType.Text
                                ' The query reads the first AppSettings row. The counter, its
                                ' format template and the monthly-reset pair together decide both
                                ' the new document number and the next stored counter value.
                                .CommandText = "Select PerformaInvSeq, PerformaInvIDFormat, ResetPerformaInvSeqMonthly, ProInvIDResetDate from AppSettings"
                                Using reader As SqlCeDataReader = settingsCmd.ExecuteReader()
                                    If reader.Read Then
                                        ' A NULL in ResetPerformaInvSeqMonthly leaves resetMonthly
                                        ' False. A NULL in ProInvIDResetDate leaves resetDate at
                                        ' Now. Both values are passed unchanged to ExpandTemplate
                                        ' and IncrementCounter.
                                        If Not reader("ResetPerformaInvSeqMonthly") Is DBNull.Value Then
                                            If CBool(reader("ResetPerformaInvSeqMonthly")) Then
                                                resetMonthly = True
                                            Else
                                                resetMonthly = False
                                            End If
                                        End If
                                        If Not reader("ProInvIDResetDate") Is DBNull.Value Then
                                            resetDate = CDate(reader("ProInvIDResetDate"))
                                        End If
                                        If Not (reader("PerformaInvSeq") Is DBNull.Value) Or Not (reader("PerformaInvIDFormat") Is DBNull.Value) Then
                                            ' The document number comes from ExpandTemplate
                                            ' applied to the current counter and format template.
                                            ' The value written back to PerformaInvSeq comes from
                                            ' IncrementCounter with the same counter and reset
                                            ' inputs. Both results are strings.
                                            details.DocumentNo = TemplateFormatter.ExpandTemplate(CStr(reader("PerformaInvSeq")), CStr(reader("PerformaInvIDFormat")), resetMonthly, resetDate)
                                            nextSequence = TemplateFormatter.IncrementCounter(CStr(reader("PerformaInvSeq")), resetMonthly, resetDate)
                                        Else
                                            ' The reader is closed before the rollback so no
                                            ' reader is still open on the connection. The user is
                                            ' then told the settings are incorrect, and the
                                            ' failure is logged.
                                            reader.Close()
                                            Try
                                                transaction.Rollback()
                                            Catch ex As Exception
                                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 1 RB")
                                                MessageBox.Show("Incorrect Quotation Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                Exit Sub
                                            End Try
                                            If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                            MessageBox.Show("Incorrect Performa Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            DatabaseLogging.LogEvent("Incorrect performa invoice settings found!!", "Error", "Performa Inv Save 1")
                                            Exit Sub
                                        End If
                                    Else
                                        ' Reached when AppSettings returns no row at all. It gets
                                        ' the same rollback, close and message handling as the
                                        ' NULL-settings branch above.
                                        reader.Close()
                                        Try
                                            transaction.Rollback()
                                        Catch ex As Exception
                                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 2 RB")
                                            MessageBox.Show("Incorrect Performa Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Sub
                                        End Try
                                        If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                        MessageBox.Show("Incorrect Performa Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        DatabaseLogging.LogEvent("Incorrect Performa Invoice Settings Found!!", "Error", "Performa Inv Save 2")
                                        Exit Sub
                                    End If
                                End Using
                            End With
                        End Using
                        strQuery = String.Empty
                        ' The reset date is advanced only when monthly reset is on and the new
                        ' counter value is exactly the text "1". The stored date is one day after
                        ' GetLastDayOfMonth(Now): if that returns 31 March, the new reset
                        ' date is 1 April.
                        If resetMonthly And nextSequence = "1" Then
                            strQuery = "UPDATE AppSettings SET PerformaInvSeq = @PerformaInvSeq, ProInvIDResetDate = @ProInvIDResetDate"
                        Else
                            strQuery = "UPDATE AppSettings SET PerformaInvSeq = @PerformaInvSeq"
                        End If
                        ' The counter update runs within the transaction before the invoice rows
                        ' are written, so the number is taken before the header insert uses
                        ' details.DocumentNo.
                        Using cmd As New SqlCeCommand()
                            With cmd
                                .Transaction = transaction
                                .Connection = sqlcon
                                .CommandType = CommandType.Text
                                .CommandText = strQuery
                                ' nextSequence is stored as the text that IncrementCounter
                                ' returned. Only an exact "1" triggers the reset-date update in
                                ' the query chosen above.
                                .Parameters.AddWithValue("@PerformaInvSeq", nextSequence)
                                .Parameters.AddWithValue("@ProInvIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        transaction.Rollback()
                                    Catch ex2 As Exception
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 3 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 3")
                                    Exit Sub
                                End Try
                            End With
                        End Using
                    Else
                        ' An edit keeps the number already held in PerformaSeq, and AppSettings is
                        ' not read or touched. Renumbering an existing document is not possible
                        ' here.
                        details.DocumentNo = PerformaSeq
                    End If
                    strQuery = String.Empty
                    If _documentNo = String.Empty Then
                        ' The insert sets ShowStatus to True and stamps CreatedBy and CreatedOn.
                        ' The update at the Else branch reuses the @CreatedBy and @CreatedOn
                        ' values for UpdatedBy and UpdatedOn, and does not change DocTaxMethod or
                        ' ShowStatus on an existing row.
                        strQuery = strQuery & "INSERT INTO PerformaInvoiceRegister (InvoiceType, PerformaInvNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, ValidTill, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, ShippingAmt, RoundOff, DiscountAmt, TotalAmount, Remarks, AccountType, AccountId, DeliveryTerms, DocReference, DocReferenceNo, DocTaxMethod, ShippingTaxRate, ShowStatus, CessAmt, ShippingCessRate, CreatedBy, CreatedOn) "
                        strQuery = strQuery & "VALUES (@InvoiceType, @PerformaInvNo, @TranDate, @MobileNo, @ClientName, @State, @Address, @ClientGSTIN, @ValidTill, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @ShippingAmt, @RoundOff, @DiscountAmt, @TotalAmount, @Remarks, @AccountType, @AccountId, @DeliveryTerms, @DocReference, @DocReferenceNo, @DocTaxMethod, @ShippingTaxRate, @ShowStatus, @CessAmt, @ShippingCessRate, @CreatedBy, @CreatedOn)"
                    Else
                        ' The update targets the row whose Id equals _documentNo. That value is
                        ' also the key used below to delete and re-insert the item and subtotal
                        ' rows.
                        strQuery = strQuery & "Update PerformaInvoiceRegister set InvoiceType = @InvoiceType, PerformaInvNo = @PerformaInvNo, TranDate = @TranDate, ClientName = @ClientName, MobileNo = @MobileNo, State = @State, Address = @Address, ClientGSTIN = @ClientGSTIN, ValidTill = @ValidTill, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, SubTotalAmount = @SubTotalAmount, DiscountAmt = @DiscountAmt, TotalAmount = @TotalAmount, AccountType = @AccountType, AccountId = @AccountId, DeliveryTerms = @DeliveryTerms, Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo, ShippingTaxRate = @ShippingTaxRate, CessAmt = @CessAmt, ShippingCessRate = @ShippingCessRate, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
                    End If
                    Using cmd As New SqlCeCommand()
                        With cmd
                            .Transaction = transaction
                            .Connection = sqlcon
                            .CommandType = CommandType.Text
                            .CommandText = strQuery
                            .Parameters.AddWithValue("@InvoiceType", invoiceType)
                            .Parameters.AddWithValue("@PerformaInvNo", details.DocumentNo)
                            ' .Date drops the time of day, so both TranDate and ValidTill are
                            ' stored at midnight of the chosen day.
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DocumentDatePicker.Value.Date
                            .Parameters.Add("@ValidTill", SqlDbType.DateTime).Value = ValidTillPicker.Value.Date
                            .Parameters.AddWithValue("@MobileNo", details.MobileNo)
                            .Parameters.AddWithValue("@ClientName", details.CustomerName)
                            .Parameters.AddWithValue("@State", state)
                            .Parameters.AddWithValue("@Address", address)
                            ' Non-GST documents store NULL for the client GSTIN in the register.
                            ' The print table still receives the typed GSTIN text further down.
                            If invoiceType = "Non GST" Then
                                .Parameters.AddWithValue("@ClientGSTIN", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@ClientGSTIN", gstin)
                            End If

                            ' Amount columns store NULL instead of a value that does not apply. A
                            ' negative subtotal or total becomes NULL, while zero is kept. CGST,
                            ' IGST, shipping and discount become NULL at zero or below. Round-off
                            ' and cess become NULL only at exactly zero, so a negative round-off
                            ' such as -0.40 is stored as is.
                            If _totalAmount < 0 Then
                                .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SubTotalAmount", _totalAmount)
                            End If
                            If _cgstTotal <= 0 Then
                                .Parameters.AddWithValue("@CgstAmt", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@CgstAmt", _cgstTotal)
                            End If
                            If _salePriceValue <= 0 Then
                                .Parameters.AddWithValue("@SgstAmt", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SgstAmt", _salePriceValue)
                            End If
                            If _igstTotal <= 0 Then
                                .Parameters.AddWithValue("@IgstAmt", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@IgstAmt", _igstTotal)
                            End If
                            If _shippingAmount <= 0 Then
                                .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@ShippingAmt", _shippingAmount)
                            End If
                            If _discountAmount <= 0 Then
                                .Parameters.AddWithValue("@DiscountAmt", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@DiscountAmt", _discountAmount)
                            End If
                            If _billAmount < 0 Then
                                .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@TotalAmount", _billAmount)
                            End If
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
                            ' The shipping cess rate is written exactly as held in
                            ' _shippingCessRate, with no NULL conversion.
                            .Parameters.AddWithValue("@ShippingCessRate", _shippingCessRate)
                            ' Blank remarks and delivery terms are stored as NULL in the register.
                            ' The print table at TmpDocuments receives deliveryTerms unchanged,
                            ' even when it is empty.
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
                            ' AccountType and AccountId are filled only for registered clients.
                            ' Guest entries have both as NULL.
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
                            If Not shippingTaxRate = String.Empty Then
                                .Parameters.AddWithValue("@ShippingTaxRate", shippingTaxRate)
                            Else
                                .Parameters.AddWithValue("@ShippingTaxRate", DBNull.Value)
                            End If
                            ' The tax method is stored as the text of _docTaxMethod. The item loop
                            ' reads the same field to decide whether per-item tax rates are kept.
                            .Parameters.AddWithValue("@DocTaxMethod", _docTaxMethod.ToString)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            ' Only the update statement contains @Id. The insert text has no @Id
                            ' placeholder, so this value matters only when an existing document is
                            ' updated.
                            .Parameters.AddWithValue("@Id", _documentNo)
                            .Parameters.AddWithValue("@ShowStatus", True)
                            Try
                                .ExecuteNonQuery()
                                ' tranId is the header row's Id, which links the item and subtotal
                                ' rows to it. A new header takes it from @@IDENTITY on the same
                                ' connection and transaction right after the insert. An edit
                                ' converts _documentNo, for example "42" gives 42.
                                If _documentNo = String.Empty Then
                                    .CommandText = "Select @@IDENTITY"
                                    tranId = Convert.ToInt32(.ExecuteScalar)
                                Else
                                    tranId = CInt(_documentNo)
                                End If
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 4 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 4")
                                Exit Sub
                            End Try
                        End With
                    End Using

                    strQuery = String.Empty
                    ' TmpDocuments is emptied and then refilled with this document's header alone.
                    ' After the commit it holds a single row describing the document just saved.
                    strQuery = strQuery & "DELETE FROM TmpDocuments"
                    Using cmd As New SqlCeCommand()
                        With cmd
                            .Transaction = transaction
                            .Connection = sqlcon
                            .CommandType = CommandType.Text
                            .CommandText = strQuery
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    SaveButton.Enabled = True
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 5 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 5")
                                Exit Sub
                            End Try
                        End With
                    End Using

                    strQuery = String.Empty
                    strQuery = strQuery & "INSERT INTO TmpDocuments (DocumentNo, TranDate, ClientName, MobileNo, Address, State, GSTIN, SubTotalAmount, TotalAmount, UserId, AmtWords, DeliveryTerms, DocumentName, DocLine1Text, DocLine2Text, DocLine1Val, DocLine2Val, PoS) "
                    strQuery = strQuery & "VALUES (@DocumentNo, @TranDate, @ClientName, @MobileNo, @Address, @State, @GSTIN, @SubTotalAmount, @TotalAmount, @UserId, @AmtWords, @DeliveryTerms, @DocumentName, @DocLine1Text, @DocLine2Text, @DocLine1Val, @DocLine2Val, @PoS)"
                    Using cmd As New SqlCeCommand()
                        With cmd
                            .Transaction = transaction
                            .Connection = sqlcon
                            .CommandType = CommandType.Text
                            .CommandText = strQuery

                            ' The print header copies the document number, date, customer,
                            ' address, state and GSTIN from the same values used for the register
                            ' row, so the two stay consistent.
                            .Parameters.AddWithValue("@DocumentNo", details.DocumentNo)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DocumentDatePicker.Value.Date
                            .Parameters.AddWithValue("@ClientName", details.CustomerName)
                            .Parameters.AddWithValue("@MobileNo", details.MobileNo)
                            .Parameters.AddWithValue("@Address", address)
                            .Parameters.AddWithValue("@GSTIN", gstin)
                            .Parameters.AddWithValue("@State", state)
                            ' The print table uses a stricter NULL rule than the register: zero as
                            ' well as negative becomes NULL. For example, a subtotal of 0 is
                            ' stored as 0 in PerformaInvoiceRegister but as NULL in TmpDocuments.
                            If _totalAmount <= 0 Then
                                .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SubTotalAmount", _totalAmount)
                            End If
                            If _billAmount <= 0 Then
                                .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@TotalAmount", _billAmount)
                            End If
                            ' The optional document reference fills the second caption and value
                            ' pair. The first pair is fixed below as the validity date.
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
                            ' The document title and the first caption and value pair are fixed
                            ' text. DocLine1Val holds the valid-till date as dd-MM-yyyy; for
                            ' example, the 5th day of month 3 formats as "05-03-" followed by the
                            ' four-digit year.
                            .Parameters.AddWithValue("@DocumentName", "PROFORMA INVOICE")
                            .Parameters.AddWithValue("@DocLine1Text", "Valid Until")
                            .Parameters.AddWithValue("@DocLine1Val", Format(ValidTillPicker.Value.Date, "dd-MM-yyyy"))
                            ' For GST documents, the place of supply is prefixed with the state
                            ' number from BillingData.GetStateNo and a hyphen. For example, a
                            ' state whose number is "07" becomes "07-" followed by the state name.
                            ' Non-GST documents print the state name alone.
                            If invoiceType = "Non GST" Then
                                .Parameters.AddWithValue("@PoS", state)
                            Else
                                .Parameters.AddWithValue("@PoS", BillingData.GetStateNo(state) & "-" & state)
                            End If
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    SaveButton.Enabled = True
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 6 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 6")
                                Exit Sub
                            End Try
                        End With
                    End Using

                    strQuery = String.Empty
                    ' TmpDocumentParticulars is emptied before the item loop, so it ends up
                    ' holding only this document's item rows.
                    strQuery = strQuery & "DELETE FROM TmpDocumentParticulars"
                    Using cmd As New SqlCeCommand()
                        With cmd
                            .Transaction = transaction
                            .Connection = sqlcon
                            .CommandType = CommandType.Text
                            .CommandText = strQuery
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    SaveButton.Enabled = True
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 7 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 7")
                                Exit Sub
                            End Try
                        End With
                    End Using
                    ' On edits, all existing item rows for this header are deleted first, then
                    ' every current row is re-inserted in the loop below. Item changes are
                    ' therefore a full replace keyed by PInvTranId and not a row-by-row update.
                    If Not _documentNo = String.Empty Then
                        strQuery = String.Empty
                        strQuery = strQuery & "Delete from PerformaInvParticulars where PInvTranId = @Id"
                        Using cmd As New SqlCeCommand()
                            With cmd
                                .Transaction = transaction
                                .Connection = sqlcon
                                .CommandType = CommandType.Text
                                .CommandText = strQuery
                                .Parameters.AddWithValue("@Id", _documentNo)
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        transaction.Rollback()
                                    Catch ex2 As Exception
                                        SaveButton.Enabled = True
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 8 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 8")
                                    Exit Sub
                                End Try
                            End With
                        End Using

                    End If
                    ' The per-row fields are declared once and reassigned on every pass. Every
                    ' field the loop uses is set on every pass, so no value carries over from the
                    ' previous row.
                    Dim serialNo As String = String.Empty : Dim itemId As String = String.Empty : Dim itemName As String = String.Empty : Dim printName As String = String.Empty
                    Dim unit As String = String.Empty : Dim qty As String = String.Empty : Dim uiUnit As String = String.Empty : Dim salePrice As String = String.Empty
                    Dim discount As String = String.Empty : Dim amount As String = String.Empty : Dim uiQty As String = String.Empty : Dim cgstRate As String = String.Empty
                    Dim description As String = String.Empty : Dim sgstRate As String = String.Empty : Dim mrp As String = String.Empty : Dim igstRate As String = String.Empty
                    Dim hsn As String = String.Empty : Dim cessRate = String.Empty

                    strQuery = String.Empty
                    strQuery = strQuery & "INSERT INTO PerformaInvParticulars (PInvTranId, PerformaInvNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, MRP, CessRate, UIUoM, UIQty) "
                    strQuery = strQuery & "VALUES (@PInvTranId, @PerformaInvNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @MRP, @CessRate, @UIUoM, @UIQty)"
                    ' Items come from dtCloneTable, not from the grid. Each row produces one
                    ' PerformaInvParticulars row and one TmpDocumentParticulars row, both with the
                    ' same serial number taken from the row's Id column.
                    For Each row As DataRow In dtCloneTable.Rows
                        serialNo = row("Id").ToString
                        itemId = row("ItemId").ToString
                        itemName = row("ItemName").ToString
                        ' The print name and HSN are looked up per item id and used only in the
                        ' print table. The register keeps the item name as entered.
                        printName = AppUtilities.GetProductPrintName(row("ItemId").ToString)
                        hsn = AppUtilities.GetProductHsn(row("ItemId").ToString)
                        unit = row("UoM").ToString
                        qty = row("Qty").ToString
                        discount = row("DiscountPercent").ToString
                        salePrice = row("SalePrice").ToString
                        amount = row("TotalPrice").ToString
                        description = row("Description").ToString
                        mrp = row("MRP").ToString
                        uiUnit = row("UIUoM").ToString
                        uiQty = row("UIQty").ToString
                        ' When the row has no display unit or quantity, the stock unit and
                        ' quantity are used. For example, an empty UIUoM with UoM "PCS" stores
                        ' "PCS" as UIUoM and prints "PCS".
                        If uiUnit = String.Empty Then uiUnit = unit
                        If uiQty = String.Empty Then uiQty = qty
                        ' Per-item tax rates are kept only for "GST" documents whose _docTaxMethod
                        ' is 0 or 1. All other cases take DBNull.Value.ToString, which is an empty
                        ' string, so the rate parameters receive empty text.
                        If invoiceType = "GST" Then
                            If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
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
                        ' A new command is built for each row with the same insert text, so no
                        ' parameter from the previous item remains.
                        Using cmd As New SqlCeCommand()
                            With cmd
                                .Transaction = transaction
                                .Connection = sqlcon
                                .CommandType = CommandType.Text
                                .CommandText = strQuery

                                ' PInvTranId links the item to the header Id, and PerformaInvNo
                                ' repeats the document number on every item row.
                                .Parameters.AddWithValue("@PInvTranId", tranId)
                                .Parameters.AddWithValue("@PerformaInvNo", details.DocumentNo)
                                .Parameters.AddWithValue("@ItemSerialNo", serialNo)
                                .Parameters.AddWithValue("@ItemId", itemId)
                                .Parameters.AddWithValue("@ItemName", itemName)
                                .Parameters.AddWithValue("@Qty", qty)
                                .Parameters.AddWithValue("@Unit", unit)
                                .Parameters.AddWithValue("@SalePrice", salePrice)
                                .Parameters.AddWithValue("@UIQty", uiQty)
                                .Parameters.AddWithValue("@UIUoM", uiUnit)
                                ' A zero or blank MRP is stored as NULL. For example, "0.00" gives
                                ' Val 0, so NULL is stored, while "120" is stored as text.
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
                                .Parameters.AddWithValue("@CessRate", cessRate)
                                .Parameters.AddWithValue("@Description", description)
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        transaction.Rollback()
                                    Catch ex2 As Exception
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 9 RB")
                                        ' Unlike most other steps, a failed rollback here does not
                                        ' leave at once. It falls through to close the connection,
                                        ' show the message again and log the original error before
                                        ' exiting.
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    End Try
                                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 9")
                                    Exit Sub
                                End Try
                            End With
                        End Using
                        ' The description is blanked only after the register row has been written.
                        ' The saved item therefore keeps its description, and only the printed
                        ' line leaves it out when IsPrintDescEnabled is false for the item.
                        If Not AppUtilities.IsPrintDescEnabled(itemId) Then
                            description = String.Empty
                        End If

                        Using cmd As New SqlCeCommand()
                            With cmd
                                .Transaction = transaction
                                .Connection = sqlcon
                                .CommandType = CommandType.Text
                                .CommandText = "INSERT INTO TmpDocumentParticulars (ItemSerialNo, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, HSN, MRP) VALUES (@ItemSerialNo, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @HSN, @MRP)"
                                .Parameters.AddWithValue("@ItemSerialNo", serialNo)
                                .Parameters.AddWithValue("@ItemName", printName)
                                ' The print row uses the display quantity and unit, with their
                                ' fallbacks applied above. The register row stores both the stock
                                ' and display pairs.
                                .Parameters.AddWithValue("@Qty", uiQty)
                                .Parameters.AddWithValue("@Unit", uiUnit)
                                .Parameters.AddWithValue("@SalePrice", salePrice)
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
                                        transaction.Rollback()
                                    Catch ex2 As Exception
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 10 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 10")
                                    Exit Sub
                                End Try
                            End With
                        End Using
                    Next
                    strQuery = String.Empty
                    ' TmpDocumentSubTotals is emptied so that it holds only this document's total
                    ' lines once the TaxTable loop finishes.
                    strQuery = strQuery & "DELETE FROM TmpDocumentSubTotals"
                    Using cmd As New SqlCeCommand()
                        With cmd
                            .Transaction = transaction
                            .Connection = sqlcon
                            .CommandType = CommandType.Text
                            .CommandText = strQuery
                            Try
                                .ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    SaveButton.Enabled = True
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 11 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 11")
                                Exit Sub
                            End Try
                        End With
                    End Using
                    ' On edits, the old subtotal rows for this header are removed before every
                    ' TaxTable row is inserted again. This follows the same full-replace rule as
                    ' the items.
                    If Not _documentNo = String.Empty Then
                        strQuery = String.Empty
                        strQuery = strQuery & "Delete from PerformaInvoiceSubTotals where PerInvTranId = @Id"
                        Using cmd As New SqlCeCommand()
                            With cmd
                                .Transaction = transaction
                                .Connection = sqlcon
                                .CommandType = CommandType.Text
                                .CommandText = strQuery
                                .Parameters.AddWithValue("@Id", _documentNo)
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        transaction.Rollback()
                                    Catch ex2 As Exception
                                        SaveButton.Enabled = True
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 12 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 12")
                                    Exit Sub
                                End Try
                            End With
                        End Using
                    End If
                    strQuery = String.Empty
                    strQuery = strQuery & "INSERT INTO PerformaInvoiceSubTotals (PerInvTranId, PerformaInvNo, TotalName, TotalAmount) "
                    strQuery = strQuery & "VALUES (@PerInvTranId, @PerformaInvNo, @TotalName, @TotalAmount)"
                    ' Every TaxTable row is copied to PerformaInvoiceSubTotals, with its Text and
                    ' Amount columns stored as text and linked by PerInvTranId.
                    For Each row As DataRow In TaxTable.Rows
                        Using cmd As New SqlCeCommand()
                            With cmd
                                .Transaction = transaction
                                .Connection = sqlcon
                                .CommandType = CommandType.Text
                                .CommandText = strQuery
                                .Parameters.AddWithValue("@PerInvTranId", tranId)
                                .Parameters.AddWithValue("@PerformaInvNo", details.DocumentNo)
                                .Parameters.AddWithValue("@TotalName", row("Text").ToString)
                                .Parameters.AddWithValue("@TotalAmount", row("Amount").ToString)
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        transaction.Rollback()
                                    Catch ex2 As Exception
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 13 RB")
                                    End Try
                                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 13")
                                    Exit Sub
                                End Try
                            End With
                        End Using
                        ' "Sub Total" and "TOTAL AMOUNT" rows are kept in the register but left
                        ' out of the print subtotals, because those two figures already go into
                        ' the SubTotalAmount and TotalAmount columns of TmpDocuments. A row such
                        ' as "Shipping" is written to both tables.
                        If Not row("Text").ToString = "Sub Total" And Not row("Text").ToString = "TOTAL AMOUNT" Then
                            Using cmd As New SqlCeCommand()
                                With cmd
                                    .Transaction = transaction
                                    .Connection = sqlcon
                                    .CommandType = CommandType.Text
                                    .CommandText = "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)"
                                    .Parameters.AddWithValue("@TotalName", row("Text").ToString)
                                    .Parameters.AddWithValue("@TotalAmount", row("Amount").ToString)
                                    Try
                                        .ExecuteNonQuery()
                                    Catch ex As Exception
                                        Try
                                            transaction.Rollback()
                                        Catch ex2 As Exception
                                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 14 RB")
                                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Sub
                                        End Try
                                        If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 14")
                                        Exit Sub
                                    End Try
                                End With
                            End Using
                        End If
                    Next
                    ' For a registered client with a resolved id, the form's address, state and
                    ' GSTIN are written back to ClientRegister inside the transaction. A later
                    ' commit failure or rollback leaves the client record unchanged by this step.
                    If ClientRadioButton.Checked And Not details.ClientId = String.Empty Then
                        strQuery = String.Empty
                        strQuery = strQuery & "UPDATE ClientRegister SET Address = @Address, State = @State, GSTIN = @GSTIN WHERE ClientId = @ClientId"
                        Using cmd As New SqlCeCommand()
                            With cmd
                                .Transaction = transaction
                                .Connection = sqlcon
                                .CommandType = CommandType.Text
                                .CommandText = strQuery
                                .Parameters.AddWithValue("@Address", address)
                                .Parameters.AddWithValue("@State", state)
                                .Parameters.AddWithValue("@GSTIN", gstin)
                                .Parameters.AddWithValue("@ClientId", details.ClientId)
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        transaction.Rollback()
                                    Catch ex2 As Exception
                                        SaveButton.Enabled = True
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Inv Save 15 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Inv Save 15")
                                    Exit Sub
                                End Try
                            End With
                        End Using
                    End If
                    ' CommitMode.Immediate makes SQL Server CE write the committed changes to disk
                    ' right away instead of deferring the flush.
                    transaction.Commit(CommitMode.Immediate)
                    If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
                    ' The create and update paths both pass the document number to docno after the
                    ' commit. A create also sets createclicked, while an update sets break
                    ' instead.
                    If _documentNo = String.Empty Then
                        docno = details.DocumentNo
                        createclicked = True
                        ' The SMS notice is considered only for new documents, after the commit,
                        ' and with the same mobile threshold used in validation. A guest with no
                        ' mobile, or a number below 6000000000, gets no notice.
                        If Not Trim(MobileTextBox.Text) = "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                            ' Two separate conditions can start a notice. The first is a specific
                            ' vendor code with SMS enabled. The second, via ElseIf, is SMS enabled
                            ' together with a licensed dashboard and auto-send switched on for
                            ' "Proforma Invoice Generated". Both build the same job from details
                            ' and the formatted bill total.
                            If Defaults.VendorCode = "WELTAZO" And My.Forms.DashboardForm.SmsEnabled Then
                                Dim notice As New DocumentSmsJob("Proforma Invoice Generated")
                                notice.Customer = details
                                ' AmountText carries the amount: "Rs ", the total formatted by
                                ' FormatAmount, then "/-".
                                notice.AmountText = "Rs " & AppUtilities.FormatAmount(_billAmount) & "/-"
                                If ClientRadioButton.Checked Then
                                    ' The send runs on a new thread, so the form can close or open
                                    ' the preview without waiting for it. Registered clients use
                                    ' SendWithClient; guests use SendWithoutClient.
                                    Dim sendThread As Threading.Thread = New Threading.Thread(AddressOf notice.SendWithClient)
                                    sendThread.Start()
                                Else
                                    ' A walk-in customer named "Cash" or "CASH" is addressed as
                                    ' "Sir/Madam" in the message. Because notice.Customer is
                                    ' details, this also changes details.CustomerName, but only
                                    ' after every database write is finished.
                                    If notice.Customer.CustomerName = "Cash" OrElse notice.Customer.CustomerName = "CASH" Then notice.Customer.CustomerName = "Sir/Madam"
                                    Dim sendThread As Threading.Thread = New Threading.Thread(AddressOf notice.SendWithoutClient)
                                    sendThread.Start()
                                End If
                            ElseIf My.Forms.DashboardForm.SmsEnabled And DashboardForm.IsLicensed AndAlso BillingData.IsSmsAutoSend("Proforma Invoice Generated") Then
                                Dim agentNotice As New DocumentSmsJob("Proforma Invoice Generated")
                                agentNotice.Customer = details
                                agentNotice.AmountText = "Rs " & AppUtilities.FormatAmount(_billAmount) & "/-"
                                If ClientRadioButton.Checked Then
                                    Dim agentThread As Threading.Thread = New Threading.Thread(AddressOf agentNotice.SendWithClient)
                                    agentThread.Start()
                                Else
                                    If agentNotice.Customer.CustomerName = "Cash" OrElse agentNotice.Customer.CustomerName = "CASH" Then agentNotice.Customer.CustomerName = "Sir/Madam"
                                    Dim agentThread As Threading.Thread = New Threading.Thread(AddressOf agentNotice.SendWithoutClient)
                                    agentThread.Start()
                                End If
                            End If
                        End If
                        ' The success log line embeds the document number, not the row Id. For
                        ' example, a number "PI-12" logs "Proforma Invoice No.'PI-12' saved
                        ' successfully".
                        DatabaseLogging.LogEvent(String.Format("Proforma Invoice No.'{0}' saved successfully", details.DocumentNo), "User", "Performa Inv Save")
                    Else
                        docno = details.DocumentNo
                        break = True
                        DatabaseLogging.LogEvent(String.Format("Proforma Invoice No.'{0}' updated successfully", details.DocumentNo), "User", "Performa Inv Save")
                    End If
                    ' A mode of "Save" closes the form at once. Any other mode hands the document
                    ' type and the header row Id (tranId, not the document number) to
                    ' DashboardForm, then opens the preview before closing.
                    If mode = "Save" Then
                        Me.Close()
                    Else
                        My.Forms.DashboardForm.DocumentType = "PROFORMA INVOICE" : My.Forms.DashboardForm.DocumentNumber = tranId.ToString
                        Me.Cursor = Cursors.WaitCursor
                        ' The preview opens only when this form has an owner and the preview form
                        ' is not already visible. The owner's Name decides which form becomes the
                        ' preview's owner, and any other owner name shows nothing.
                        If Me.Owner IsNot Nothing AndAlso Not My.Forms.PrintPreviewForm2.Visible Then
                            Select Case Me.Owner.Name
                                Case "frmsearchperformainvoice"
                                    My.Forms.PrintPreviewForm2.Show(My.Forms.ProformaInvoiceSearchForm)
                                Case "frmdashboard"
                                    My.Forms.PrintPreviewForm2.Show(My.Forms.DashboardForm)
                            End Select
                        End If
                        ' The cursor is reset before Close, so the wait cursor does not stay on
                        ' screen. The form closes even when no preview was opened.
                        Me.Cursor = Cursors.Default
                        Me.Close()
                    End If
                End If
            End If
        End If

    End Sub

End Class
