' Saves a credit note raised against a sale invoice. The data comes from the form's fields and
' from its ItemsTable and SummaryTable rows. After the rights, confirmation and field checks, it
' opens the form's shared _connection and runs every write in one SqlCe transaction. For a new
' note it first reads and advances the AppSettings counter, then writes the CreditNotes header,
' whose Id (newid) keys every later row: points, the three print buffer tables, items, subtotals,
' the AccountRegister entry, staff commission and TCS. On edit, each older row set is deleted or
' updated by that same key, and nothing becomes permanent until the final commit, after which the
' form closes or hands newid to the print preview.
Imports System.Data.SqlServerCe

Partial Public Class CreditNoteForm
    Inherits Form

    ''' <summary>
    ''' Saves the form as a new or edited credit note in one transaction. It writes the note header,
    ''' items, subtotals, reward points, customer ledger entry, staff commission and TCS entry, plus
    ''' the print buffer tables. A saveMode of "Save" then closes the form, and any other value
    ''' opens the print preview.
    ''' </summary>
    Private Sub SaveCreditNote(saveMode As String)

        ' When IsAdminMode is True the method stops here, before the rights checks and any
        ' database work.
        If AccessControl.IsAdminMode = True Then
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' An empty NoteId means a new note. Otherwise NoteId holds the Id of the CreditNotes
        ' row being edited, and every new-or-edit branch below uses this same test.
        If NoteId = String.Empty Then
            ' A new note needs the "Add" right on sale_credit_note. A refusal shows the
            ' access-denied text and leaves before any field is checked or any icon changes, so
            ' the form stays exactly as the user left it.
            If Not UserRights.IsAllowed("sale_credit_note", "Add") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The question is asked only when the dashboard's ConfirmActions setting is on.
            ' Answering No leaves before validation, so no error icons appear and nothing is
            ' written.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to save new credit note?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            ' Editing checks the separate "Update" right, so a user may be allowed to create notes
            ' but not change saved ones, or the reverse.
            If Not UserRights.IsAllowed("sale_credit_note", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The update confirmation follows the same ConfirmActions setting as the new-note
            ' question, with its own wording.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to update credit note?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' All required fields are checked before any message, so every error icon shows at once
        ' and a single message follows.
        Dim nullfound As Boolean = False

        ' A blank place of supply marks the required-field failure and shows the state icon. A
        ' filled one leaves the icon untouched here, and the list check further below hides it
        ' once the text matches a listed state.
        If Trim(StateComboBox.Text) = "" Then
            nullfound = True
            If Trim(StateComboBox.Text) = "" Then
                StateErrorIcon.Visible = True
            Else
                StateErrorIcon.Visible = False
            End If
        End If

        ' A guest needs a typed name. A client needs a selected name and a mobile number.
        If GuestRadioButton.Checked = True And Trim(ClientTextBox.Text) = "" Then
            nullfound = True
            ClientErrorIcon.Visible = True
        Else
            ClientErrorIcon.Visible = False
        End If


        ' This must follow the guest check above, whose else branch hides ClientErrorIcon. Placed
        ' earlier, the icon would be hidden again for a client with no name.
        If ClientRadioButton.Checked = True And Trim(ClientComboBox.Text) = "" Then
            nullfound = True
            ClientErrorIcon.Visible = True
        End If

        ' The mobile number is required only for a client. For a guest the icon is cleared here
        ' even when the box is empty, so a guest note can be saved with no number at all.
        If ClientRadioButton.Checked = True And Trim(MobileTextBox.Text) = "" Then
            nullfound = True
            MobileErrorIcon.Visible = True
        Else
            MobileErrorIcon.Visible = False
        End If

        ' Leaving here keeps every icon set above visible until the next attempt. No connection
        ' has been opened and no database work has started, so nothing needs undoing.
        If nullfound = True Then
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The grid's row count decides whether any item exists, while the rows written later come
        ' from ItemsTable. With none, focus moves to the product box so the user can add an item
        ' straight away.
        If ItemsGrid.RowCount <= 0 Then
            ProductNameCombo.Focus()
            MessageBox.Show("Please add atleast one item in credit note!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The mobile format is checked only when the number's value is 6000000000 or more. A
        ' smaller value passes without validation. Both branches below stop the save, and a guest
        ' also gets focus on the box.
        If Trim(MobileTextBox.Text) <> "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
            ' Val reads the leading digits of the trimmed text. For example, "9000000000" gives
            ' 9000000000, which reaches this format check, while "12345" gives 12345 and skips it.
            If Not AppUtilities.IsValidMobileNumber(Trim(MobileTextBox.Text)) Then
                MobileErrorIcon.Visible = True
                MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                If GuestRadioButton.Checked = False Then
                    Exit Sub
                Else
                    MobileTextBox.Focus()
                    Exit Sub
                End If
            Else
                ' A number that passes the format check clears any icon left on from the
                ' required-field step.
                MobileErrorIcon.Visible = False
            End If
        End If

        If Trim(StateComboBox.Text) <> "" Then
            ' FindStringExact returns -1 when the text matches no entry, so the place of supply
            ' must be one of the listed states.
            If StateComboBox.FindStringExact(StateComboBox.Text) >= 0 Then
                StateErrorIcon.Visible = False
            Else
                ' The state text does not match any list entry, so the icon stays on and focus
                ' moves to the list, letting the user pick a listed state before saving again.
                StateErrorIcon.Visible = True
                MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                StateComboBox.Focus()
                Exit Sub
            End If
        End If

        ' An invalid GSTIN is only a warning, and the user may save anyway.
        If Trim(ClientGstinTextBox.Text) <> "" Then
            ' IsValidGstin receives the trimmed text in the case the user typed it. Upper-casing
            ' happens only later, when billergst is built.
            If Not AppUtilities.IsValidGstin(Trim(ClientGstinTextBox.Text)) Then
                ' Answering Yes continues the save with the GSTIN as entered, upper-cased, and
                ' answering No leaves with nothing written.
                If MessageBox.Show("Customer GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' ReasonCombo and TypeComboBox must have a selection here. documentnumber carries the note
        ' type and is compared with "GST" and "Non GST" below.
        Dim savemethod As String = ReasonCombo.SelectedItem.ToString
        ' documentname, like several holders declared below, keeps its empty start value, because
        ' nothing in this method assigns it again.
        Dim documentname As String = String.Empty
        Dim documentnumber As String = TypeComboBox.SelectedItem.ToString
        Dim nextseq As String = String.Empty
        Dim Seqnumber As String = String.Empty
        ' The trimmed mobile number is what gets stored as MobileNo, and for a client it is also
        ' used, together with the name, to find the client Id.
        Dim billerid As String = Trim(MobileTextBox.Text)
        Dim billeradd As String = Trim(AddressTextBox.Text)
        Dim billerstate As String = Trim(StateComboBox.Text)
        ' The GSTIN is stored and printed in upper case.
        Dim billergst As String = Trim(ClientGstinTextBox.Text).ToUpper()
        ' billeriec, billerpan and terms keep their empty start values here. The print copy
        ' therefore receives NULL for both second document-line values and an empty string as its
        ' delivery terms.
        Dim billeriec As String = String.Empty
        Dim billerpan As String = String.Empty
        Dim clientaccname As String = String.Empty
        Dim remarks As String = Trim(RemarksBox.Text)
        Dim crdof As String = String.Empty
        Dim crdlu As String = String.Empty
        Dim terms As String = String.Empty
        ' NewClientId and oldclientid receive the same client Id when the client option is chosen
        ' and stay empty for a guest. The header, points, ledger and commission steps read one or
        ' the other of them.
        Dim NewClientId As String = String.Empty
        Dim oldclientid As String = String.Empty
        Dim clientnewname As String = String.Empty
        Dim nmfy As String = String.Empty

        ' isigstbilling is False for a new entry and True otherwise. It is stored on every item as
        ' IsIGSTInvoice.
        Dim isigstbilling As Boolean = False
        If IsNewEntry = True Then
            isigstbilling = False
        Else
            isigstbilling = True
        End If

        ' Every note refers to the sale invoice. These two values fill DocReference and
        ' DocReferenceNo and the first document line of the print copy.
        crdof = "Invoice No."
        crdlu = InvoiceNo

        ' For a client, the Id is found from the selected name together with the trimmed mobile
        ' number, so the name alone does not pick the account.
        If ClientRadioButton.Checked = True Then
            clientnewname = Trim(ClientComboBox.Text)
            oldclientid = FindClientId(clientnewname, billerid)
            ' clientaccname also serves as the client marker. While it is empty, the header step
            ' stores NULL in both account columns.
            clientaccname = "CLIENT"
            NewClientId = oldclientid
            ' This update runs before the transaction begins, so a later rollback does not undo
            ' the changed address or GSTIN.
            ClientRegisterStore.UpdateClientDetails(oldclientid, billeradd, String.Empty, billergst)
            ' A True result stops the save. The connection has not been opened yet.
            If DatabaseChecks.IsPartyAvailable(oldclientid, clientaccname) = True Then
                MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            ' A guest's typed name is stored and printed as given, and no client record is looked
            ' up or updated for it.
            clientnewname = Trim(ClientTextBox.Text)
        End If

        '********** CREDIT NOTE ************
        Dim newid As Integer

        'Get Final Amt in Words
        Dim amtwords As String = String.Empty
        ' A whole-number total goes to the Int32 overload so the words carry no fraction; 1500.00
        ' is spelled as 1500, while 1500.50 is unequal to its rounded value and keeps the
        ' fraction. Convert.ToInt32 throws OverflowException for totals outside the Int32 range,
        ' before the connection opens.
        If NoteTotal = Convert.ToInt32(NoteTotal) Then
            amtwords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(NoteTotal))
        Else
            amtwords = AppUtilities.ConvertAmountToWords(NoteTotal)
        End If

        ' strsql is reused for every statement in this method and is reset to empty before each
        ' new text is built. A step that appends without resetting first would run a joined,
        ' invalid command.
        Dim strsql As String = String.Empty

        'Insert into CreditNotes Table
        _connection.Open()
        Dim trn As SqlCeTransaction
        ' Every database step below runs in this one transaction. Each failure path rolls back and
        ' leaves the method.
        trn = _connection.BeginTransaction()

        ' The numbering block runs only for a new note, and it runs after the transaction has
        ' begun, so the settings read and the counter write take part in it.
        If NoteId = String.Empty Then

            '***************** Reset ************
            'Reset Monthly Credit Note Seq
            Dim rsmi As Boolean = False

            ' Taken once, so the reset date below rests on a single instant.
            Dim ctd As DateTime = Now

            ' The reader and its command sit inside Using blocks, so the reader is closed before
            ' the UPDATE further below runs on the same connection and transaction.
            Using nuc As New SqlCeCommand
                nuc.Transaction = trn
                nuc.Connection = _connection
                nuc.CommandType = CommandType.Text
                ' The settings are read inside the transaction, so this read and the counter
                ' update below commit or roll back together. Only the first row is used.
                nuc.CommandText = "Select CRSeq, CRIDFormat, ResetCRSeqMonthly, CRIDResetDate from AppSettings"

                Using intt As SqlCeDataReader = nuc.ExecuteReader

                    ' Only the first row returned from AppSettings is read. A table with no rows
                    ' at all takes the Else branch that logs "CR Save 3".
                    If intt.Read Then
                        ' A NULL ResetCRSeqMonthly leaves the monthly reset off.
                        If intt("ResetCRSeqMonthly") IsNot DBNull.Value Then
                            ' The column value is tested directly as a Boolean, so a true bit
                            ' turns the monthly reset on and a false one leaves rsmi False.
                            If intt("ResetCRSeqMonthly") Then
                                rsmi = True
                            Else
                                rsmi = False
                            End If
                        End If

                        ' The settings row is refused when CRSeq or CRIDFormat is NULL. A missing
                        ' row is refused further below.
                        If intt("CRSeq") IsNot DBNull.Value AndAlso intt("CRIDFormat") IsNot DBNull.Value Then

                            ' Seqnumber, the printed note number, is built from the current
                            ' counter, and nextseq is the counter written back. Both follow the
                            ' monthly reset flag.
                            Seqnumber = TemplateFormatter.ExpandTemplate(intt("CRSeq"), intt("CRIDFormat"), rsmi, Now)
                            ' nextseq is computed from the same CRSeq value as Seqnumber in this
                            ' one read, so the number shown on this note and the counter stored
                            ' for the next note come from a single consistent value.
                            nextseq = TemplateFormatter.IncrementCounter(intt("CRSeq"), rsmi, Now)

                        Else
                            ' The reader is closed first, so the rollback and the connection close
                            ' below run while no reader is still open on the transaction.
                            intt.Close()

                            ' When the rollback itself throws, its text is logged under a separate
                            ' "RB" tag and the user still sees the settings message before the
                            ' method leaves.
                            Try
                                trn.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 2 RB")
                                MessageBox.Show("Incorrect Credit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            ' Closing here matters because the next save calls Open on this same
                            ' connection, and SqlCeConnection.Open fails on a connection that is
                            ' already open.
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Incorrect Credit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' The log tag "CR Save 2" marks a row whose counter or format is NULL,
                            ' apart from the missing-row case that is logged as "CR Save 3".
                            DatabaseLogging.LogEvent("Incorrect Credit Note Settings Found!!", "Error", "CR Save 2")
                            Exit Sub
                        End If
                    Else
                        ' With no settings row at all, the same close, rollback and message
                        ' sequence runs, logged as "CR Save 3".
                        intt.Close()

                        Try
                            trn.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 3 RB")
                            MessageBox.Show("Incorrect Credit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Incorrect Credit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect Credit Note Settings Found!!", "Error", "CR Save 3")
                        Exit Sub
                    End If
                End Using
            End Using

            strsql = String.Empty
            ' The counter update shares the transaction with the note insert, so a save that fails
            ' and rolls back leaves CRSeq unchanged and no number is consumed. CRIDResetDate is
            ' written on every new note as the day after GetLastDayOfMonth(ctd).
            strsql = "UPDATE AppSettings SET CRSeq = @Seq, CRIDResetDate = @CRIDResetDate"

            ' The counter is written before the note row exists. Because both share trn, a failure
            ' at any later step undoes this update as well.
            Using updateseq As New SqlCeCommand
                updateseq.Transaction = trn
                updateseq.Connection = _connection
                updateseq.CommandType = CommandType.Text
                updateseq.CommandText = strsql

                With updateseq
                    ' @Seq receives nextseq exactly as IncrementCounter returned it, and that
                    ' value becomes the CRSeq read by the next new note.
                    .Parameters.AddWithValue("@Seq", nextseq)
                    .Parameters.AddWithValue("@CRIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(ctd).AddDays(1)
                End With

                Try
                    ' A failure here rolls back before any CreditNotes row exists, so neither the
                    ' counter nor the notes table changes.
                    updateseq.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 4")
                    Exit Sub
                End Try
            End Using

        Else
            ' An edited note keeps its existing number from LoadedNoteNumber. The AppSettings counter
            ' is neither read nor advanced on edit.
            Seqnumber = LoadedNoteNumber
        End If

        strsql = String.Empty

        ' One of two statements is chosen, but the same parameter set is built for both. Each
        ' statement uses the parameters it names.
        If NoteId = String.Empty Then
            strsql &= "INSERT INTO CreditNotes (NoteType, InvoiceNo, InvoiceId, NoteNo, NoteReason, TranDate, ClientName, MobileNo, Address, ClientGSTIN, ClientState, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, RoundOff, TotalAmount, Remarks, AccountType, AccountId, DocReference, DocReferenceNo, DocTaxMethod, CessAmt, CreatedBy, CreatedOn) "
            strsql &= "VALUES (@NoteType, @InvoiceNo, @InvoiceId, @NoteNo, @NoteReason, @TranDate, @ClientName, @MobileNo, @Address, @ClientGSTIN, @ClientState, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @RoundOff, @TotalAmount, @Remarks, @AccountType, @AccountId, @DocReference, @DocReferenceNo, @DocTaxMethod, @CessAmt, @CreatedBy, @CreatedOn)"
        Else
            ' The update leaves NoteType, InvoiceNo, InvoiceId, NoteNo and DocTaxMethod as they
            ' were written at creation. The CreatedBy and CreatedOn values land in UpdatedBy and
            ' UpdatedOn.
            strsql &= "Update CreditNotes set NoteReason = @NoteReason, TranDate = @TranDate, ClientName = @ClientName, MobileNo = @MobileNo, ClientState = @ClientState, Address = @Address, ClientGSTIN = @ClientGSTIN, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt, RoundOff = @RoundOff, SubTotalAmount = @SubTotalAmount, TotalAmount = @TotalAmount, AccountType = @AccountType, AccountId = @AccountId, Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo, CessAmt = @CessAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
        End If

        Using insertcr As New SqlCeCommand
            With insertcr
                .Transaction = trn
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = strsql

                ' @Id carries NoteId, the text Id of the row being edited. On insert it holds the
                ' empty string.
                .Parameters.AddWithValue("@Id", NoteId)
                ' NoteType stores the selected type text. The GST and Non GST branches below
                ' compare against this value, so the list entries must be exactly those strings.
                .Parameters.AddWithValue("@NoteType", documentnumber)
                .Parameters.AddWithValue("@InvoiceNo", InvoiceNo)
                .Parameters.AddWithValue("@InvoiceId", InvoiceId)
                .Parameters.AddWithValue("@NoteNo", Seqnumber)
                .Parameters.AddWithValue("@NoteReason", savemethod)
                ' Only the date part of the picker is stored, so a note saved at any time of day
                ' carries midnight of its chosen date.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                ' Non GST notes store a NULL GSTIN, though the print copy still receives
                ' billergst.
                If documentnumber = "Non GST" Then
                    .Parameters.AddWithValue("@ClientGSTIN", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ClientGSTIN", billergst)
                End If
                .Parameters.AddWithValue("@ClientName", clientnewname)
                .Parameters.AddWithValue("@ClientState", billerstate)
                .Parameters.AddWithValue("@MobileNo", billerid)
                .Parameters.AddWithValue("@Address", billeradd)
                ' A guest note has no ledger account, so both account columns are NULL.
                If clientaccname = String.Empty Then
                    .Parameters.AddWithValue("@AccountType", DBNull.Value)
                    .Parameters.AddWithValue("@AccountId", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@AccountType", clientaccname)
                    ' AccountId is the client Id found from name and mobile, the same value that
                    ' the ledger step later writes as oldclientid.
                    .Parameters.AddWithValue("@AccountId", NewClientId)
                End If
                ' GrossAmount is stored as the subtotal. A negative subtotal is stored as NULL, but a
                ' zero subtotal is kept.
                If GrossAmount < 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", GrossAmount)
                End If
                ' Zero or negative tax amounts become NULL, so a note carrying only IGST leaves
                ' both CGST and SGST empty.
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
                ' Only an exact zero round-off becomes NULL. A negative round-off is stored as it
                ' is.
                If NoteRoundOff = 0 Then
                    .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RoundOff", NoteRoundOff)
                End If
                ' A negative total is stored as NULL under the same rule as the subtotal, and a
                ' zero total is kept as zero.
                If NoteTotal < 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", NoteTotal)
                End If
                ' Cess follows the round-off rule rather than the tax-amount rule: only an exact
                ' zero becomes NULL, so a negative cess is stored as it is.
                If CessTotal = 0 Then
                    .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", CessTotal)
                End If
                ' Remarks were trimmed when read, so text made only of spaces is stored as NULL
                ' rather than as an empty string.
                If remarks <> String.Empty Then
                    .Parameters.AddWithValue("@Remarks", remarks)
                Else
                    .Parameters.AddWithValue("@Remarks", DBNull.Value)
                End If
                ' crdof is set above to fixed non-empty text, so DocReference is not NULL here.
                ' DocReferenceNo is NULL only when InvoiceNo is empty.
                If crdof = String.Empty Then
                    .Parameters.AddWithValue("@DocReference", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocReference", crdof)
                End If
                If crdlu = String.Empty Then
                    .Parameters.AddWithValue("@DocReferenceNo", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocReferenceNo", crdlu)
                End If
                .Parameters.AddWithValue("@DocTaxMethod", SelectedRowIndex.ToString)
                ' CreatedBy receives Defaults.CompanyName. The ledger, commission and TCS rows
                ' below are stamped with the same value.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                ' CreatedOn takes the full current time, unlike TranDate, which keeps only the
                ' picker's date.
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                insertcr.ExecuteNonQuery()
                ' On edit the existing Id is reused. NoteId must hold the numeric Id as text,
                ' because the assignment converts it to Integer, and text that does not convert
                ' throws into the Catch below, which rolls everything back.
                If NoteId <> String.Empty Then
                    newid = NoteId
                Else
                    ' @@IDENTITY returns the last identity created on this connection, so this
                    ' call must stay directly after the CreditNotes insert. Any insert placed
                    ' between them would hand back that other row's Id as newid, and every item,
                    ' subtotal, ledger, points, commission and TCS row below would attach to it.
                    insertcr.CommandText = "Select @@IDENTITY"
                    newid = Convert.ToInt32(insertcr.ExecuteScalar)
                End If
            Catch ex As Exception
                ' From here on, every failure path also undoes the counter update and this header
                ' write, so no note is left without its items.
                Try
                    trn.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 5")
                Exit Sub
            End Try
        End Using

        'Earn Points
        If My.Forms.DashboardForm.RewardPointsEnabled = True Then ' Earn Points

            ' On edit, the note's earlier points rows are removed first so a re-save does not add
            ' a second entry. TranType 'CREDIT NOTE' must match the value inserted below.
            If NoteId <> String.Empty Then
                ' The delete matches NoteId and runs whenever points are enabled on an edit, even
                ' when the client later fails the points condition. Such an edit leaves the note
                ' with no points row.
                strsql = String.Empty
                strsql &= "Delete from PointsEarned where DocTranId = @Id and TranType = 'CREDIT NOTE'"

                Using insertquery As New SqlCeCommand
                    With insertquery
                        .Transaction = trn
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = strsql

                        ' On edit, NoteId and newid name the same row, so this delete and the
                        ' insert below address the same DocTranId.
                        .Parameters.AddWithValue("@Id", NoteId)

                    End With

                    Try
                        insertquery.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trn.Rollback()
                        Catch ex1 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 5.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 5.1")
                        Exit Sub
                    End Try
                End Using
            End If

            ' NewClientId is set only for a client, so guests never get points. A client gets them
            ' only when the Id equals UomCode.
            If NewClientId <> String.Empty And NewClientId = UomCode Then
                ' CalculateRewardPoints receives the note total, and the sign of its result
                ' decides whether a points row is written.
                Dim pointearned As Decimal = CalculateRewardPoints(NoteTotal)
                ' Only a negative result is written, so the entry counts against the customer's
                ' points.
                If pointearned < 0 Then
                    strsql = String.Empty
                    strsql &= "INSERT INTO PointsEarned (TranDate, InvoiceNo, DocTranId, TranType, ClientID, InvoiceAmt, PointsEarned, ExpiringOn) "
                    strsql &= "VALUES (@TranDate, @InvoiceNo, @DocTranId, @TranType, @ClientID, @InvoiceAmt, @PointsEarned, @ExpiringOn)"

                    Using insertquery As New SqlCeCommand
                        With insertquery
                            .Transaction = trn
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = strsql

                            ' DocTranId is newid, the CreditNotes row Id, so the edit-time delete
                            ' above, keyed by that Id, finds this row on the next save.
                            .Parameters.AddWithValue("@DocTranId", newid)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                            .Parameters.AddWithValue("@TranType", "CREDIT NOTE")
                            .Parameters.AddWithValue("@InvoiceNo", InvoiceNo)
                            .Parameters.AddWithValue("@ClientId", NewClientId)
                            ' InvoiceAmt records the credit note total, not the amount of the sale
                            ' invoice that InvoiceNo names.
                            .Parameters.AddWithValue("@InvoiceAmt", NoteTotal)
                            .Parameters.AddWithValue("@PointsEarned", pointearned)
                            ' ItemNameText gives the days until expiry; "30" gives the note date
                            ' plus 30 days. Zero or non-numeric text stores NULL.
                            If Val(ItemNameText) > 0 Then
                                .Parameters.Add("@ExpiringOn", SqlDbType.DateTime).Value = DatePicker.Value.Date.AddDays(Val(ItemNameText))
                            Else
                                .Parameters.AddWithValue("@ExpiringOn", DBNull.Value)
                            End If
                        End With

                        Try
                            insertquery.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                trn.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 5.2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 5.2")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If

        End If

        strsql = String.Empty
        ' TmpDocuments holds one document at a time, so it is emptied before this note is written.
        ' Because this runs in the transaction, a rollback restores the previous content.
        strsql &= "DELETE FROM TmpDocuments"

        ' The buffer delete runs inside trn, so until the commit the buffer still shows the
        ' previous document to other readers of the file.
        Using deletetmp As New SqlCeCommand
            deletetmp.Transaction = trn
            deletetmp.Connection = _connection
            deletetmp.CommandType = CommandType.Text
            deletetmp.CommandText = strsql

            Try
                deletetmp.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trn.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 6 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 6")
                Exit Sub
            End Try
        End Using

        strsql = String.Empty
        strsql &= "INSERT INTO TmpDocuments (DocumentNo, TranDate, ClientName, MobileNo, Address, State, GSTIN, SubTotalAmount, TotalAmount, UserId, AmtWords, DeliveryTerms, DocumentName, DocLine1Text, DocLine1Val, DocLine2Text, DocLine2Val, PoS, SoldBy)"
        strsql &= "VALUES (@DocumentNo, @TranDate, @ClientName, @MobileNo, @Address, @State, @GSTIN, @SubTotalAmount, @TotalAmount, @UserId, @AmtWords, @DeliveryTerms, @DocumentName, @DocLine1Text, @DocLine1Val, @DocLine2Text, @DocLine2Val, @PoS, @SoldBy)"

        Using insertdocumentstmp As New SqlCeCommand
            With insertdocumentstmp
                .Transaction = trn
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = strsql

                ' DocumentNo on the print copy is the note number: on a new note the one just
                ' built from the counter, and on edit the number loaded with the note.
                .Parameters.AddWithValue("@DocumentNo", Seqnumber)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@ClientName", clientnewname)
                .Parameters.AddWithValue("@MobileNo", billerid)
                .Parameters.AddWithValue("@Address", billeradd)
                .Parameters.AddWithValue("@GSTIN", billergst)
                .Parameters.AddWithValue("@State", billerstate)
                ' The print copy turns a zero subtotal or total into NULL, while the CreditNotes
                ' row above keeps the zero.
                If GrossAmount <= 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", GrossAmount)
                End If
                If NoteTotal <= 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", NoteTotal)
                End If
                ' With crdof fixed, the first print document line carries the invoice reference
                ' label, and its value is the sale invoice number.
                If crdof = String.Empty Then
                    .Parameters.AddWithValue("@DocLine1Text", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocLine1Text", crdof)
                End If
                If crdlu = String.Empty Then
                    .Parameters.AddWithValue("@DocLine1Val", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocLine1Val", crdlu)
                End If
                ' The second document line is considered only for a client when PDF export is on.
                ' billerpan and billeriec are still empty as declared, so both branches give NULL
                ' here.
                If Defaults.ExportPdf = True And ClientRadioButton.Checked = True Then
                    If billerpan = String.Empty Then
                        .Parameters.AddWithValue("@DocLine2Text", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DocLine2Text", billerpan)
                    End If
                    If billeriec = String.Empty Then
                        .Parameters.AddWithValue("@DocLine2Val", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DocLine2Val", billeriec)
                    End If
                Else
                    .Parameters.AddWithValue("@DocLine2Text", DBNull.Value)
                    .Parameters.AddWithValue("@DocLine2Val", DBNull.Value)
                End If
                ' UserId on the print copy is the company name, the same value stamped as
                ' CreatedBy on the stored rows.
                .Parameters.AddWithValue("@UserId", Defaults.CompanyName)
                ' The amount in words was computed before the connection opened. Its whole-number
                ' or fractional form depends on whether NoteTotal had a fraction.
                .Parameters.AddWithValue("@AmtWords", amtwords)
                .Parameters.AddWithValue("@DeliveryTerms", terms)
                ' DocumentName is the fixed text "CREDIT NOTE", which also matches the
                ' DocumentType set for the preview at the end.
                .Parameters.AddWithValue("@DocumentName", "CREDIT NOTE")
                ' Non GST notes print the state name alone. Otherwise the state number is
                ' prefixed, so number 09 and state S give "09-S".
                If documentnumber = "Non GST" Then
                    .Parameters.AddWithValue("@PoS", billerstate)
                Else
                    .Parameters.AddWithValue("@PoS", BillingData.GetStateNo(billerstate) + "-" + billerstate)
                End If
                .Parameters.AddWithValue("@SoldBy", "")
            End With

            Try
                insertdocumentstmp.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trn.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 7")
                Exit Sub
            End Try
        End Using

        strsql = String.Empty
        ' The item print buffer is emptied the same way, so it holds only this note's rows.
        strsql &= "DELETE FROM TmpDocumentParticulars"
        ' Like TmpDocuments, this delete has no filter, so every buffered item row is removed
        ' before this note's items are added.
        Using deletedocumentitems As New SqlCeCommand
            deletedocumentitems.Transaction = trn
            deletedocumentitems.Connection = _connection
            deletedocumentitems.CommandType = CommandType.Text
            deletedocumentitems.CommandText = strsql

            Try
                deletedocumentitems.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trn.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 8")
                Exit Sub
            End Try
        End Using

        If NoteId <> String.Empty Then
            strsql = String.Empty
            ' Edits replace all items. Old rows are deleted and the current ones reinserted, so
            ' rows removed from the form disappear from the note.
            strsql &= "Delete from CreditNoteParticulars where NoteTranId = @Id"

            Using deleteparticulars As New SqlCeCommand
                deleteparticulars.Transaction = trn
                deleteparticulars.Connection = _connection
                deleteparticulars.CommandType = CommandType.Text
                deleteparticulars.CommandText = strsql

                ' The delete uses NoteId while the reinsert below uses newid. On edit both hold
                ' the same Id, so the new rows replace exactly the deleted ones.
                deleteparticulars.Parameters.AddWithValue("@Id", NoteId)

                Try
                    deleteparticulars.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 9")
                    Exit Sub
                End Try
            End Using
        End If

        ' These holders are reused across loop passes. Each pass assigns every one it writes
        ' before use, so no item value carries over into the next item.
        Dim trnid As String = String.Empty
        Dim itemid As String = String.Empty
        Dim itemname As String = String.Empty
        Dim itemdesc As String = String.Empty
        Dim itemuom As String = String.Empty
        Dim itemqty As String = String.Empty
        Dim itemd As String = String.Empty
        Dim itamt As String = String.Empty
        Dim itemrate As String = String.Empty
        Dim itgrosr As String = String.Empty
        Dim itemcgsr As String = String.Empty
        Dim itsgsr As String = String.Empty
        Dim itigsr As String = String.Empty
        Dim itemdisctyp As String = String.Empty
        Dim itemhsn As String = String.Empty
        Dim itmrp As String = String.Empty
        Dim empcode As String = String.Empty
        Dim duration As String = String.Empty
        Dim itexp As String
        Dim recordd As Integer
        Dim useruomu As String = String.Empty
        Dim useruomq As String = String.Empty
        Dim itcer As String = String.Empty

        'Insert into CreditNoteParticulars Table
        strsql = String.Empty
        ' One statement text serves every item, while each pass builds a fresh command with its
        ' own parameters.
        strsql &= "INSERT INTO CreditNoteParticulars (NoteTranId, NoteNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, IsIGSTInvoice, MRP, SaleRecordId, CessRate, UIUoM, UIQty) "
        strsql &= "VALUES (@NoteTranId, @NoteNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @IsIGSTInvoice, @MRP, @SaleRecordId, @CessRate, @UIUoM, @UIQty)"
        ' Each item gives one CreditNoteParticulars row and one print row, both in the
        ' transaction.
        For Each row As DataRow In ItemsTable.Rows
            trnid = row("Id").ToString
            ' RecordId must be numeric text, since CInt converts it here. The value links each
            ' note item to its sale record as SaleRecordId.
            recordd = CInt(row("RecordId").ToString)
            itemid = row("ItemId").ToString
            itemname = row("ItemName").ToString
            ' The print name and HSN are looked up separately for each item.
            itemdesc = AppUtilities.GetProductPrintName(row("ItemId").ToString)
            itemhsn = AppUtilities.GetProductHsn(row("ItemId").ToString)
            itemuom = row("UoM").ToString
            itemqty = row("Qty").ToString
            itemd = row("DiscountPercent").ToString
            itemrate = row("SalePrice").ToString
            itamt = row("TotalPrice").ToString
            itemdisctyp = row("Description").ToString
            empcode = row("SerialNo").ToString
            ' FinalSalePrice is used only on the print copy, where it replaces SalePrice when the
            ' reason text contains "PoS".
            itgrosr = row("FinalSalePrice").ToString
            itmrp = row("MRP").ToString
            duration = row("ExpiryDate").ToString
            useruomu = row("UIUoM").ToString
            useruomq = row("UIQty").ToString
            ' A blank user unit or quantity falls back to the stock unit and quantity.
            If useruomu = String.Empty Then
                useruomu = itemuom
            End If
            If useruomq = String.Empty Then
                useruomq = itemqty
            End If
            ' Item tax rates are kept only on GST notes whose SelectedRowIndex is 0 or 1. The same
            ' index is stored on the note as DocTaxMethod.
            If documentnumber = "GST" Then
                ' For example, a GST note with SelectedRowIndex 2 stores blank rates for all four
                ' columns, while index 0 or 1 copies the grid's CGST, SGST, IGST and cess rates.
                If SelectedRowIndex = 1 OrElse SelectedRowIndex = 0 Then
                    itemcgsr = row("CgstRate").ToString
                    itsgsr = row("SgstRate").ToString
                    itigsr = row("IgstRate").ToString
                    itcer = row("CessRate").ToString
                Else
                    ' DBNull.Value.ToString is an empty string, so these rate columns receive ""
                    ' rather than a database NULL.
                    itemcgsr = System.DBNull.Value.ToString
                    itsgsr = System.DBNull.Value.ToString
                    itigsr = System.DBNull.Value.ToString
                    itcer = System.DBNull.Value.ToString
                End If
            Else
                itemcgsr = System.DBNull.Value.ToString
                itsgsr = System.DBNull.Value.ToString
                itigsr = System.DBNull.Value.ToString
                itcer = System.DBNull.Value.ToString
            End If


            Using insertcnpart As New SqlCeCommand
                With insertcnpart
                    .Transaction = trn
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    ' Every item row gets newid and Seqnumber, so the items attach to the header
                    ' row written above and carry its printed number.
                    .Parameters.AddWithValue("@NoteTranId", newid)
                    .Parameters.AddWithValue("@NoteNo", Seqnumber)
                    ' SaleRecordId keeps the integer read from the grid row, the link back to the
                    ' original sale line.
                    .Parameters.AddWithValue("@SaleRecordId", recordd)
                    .Parameters.AddWithValue("@ItemSerialNo", trnid)
                    .Parameters.AddWithValue("@ItemId", itemid)
                    .Parameters.AddWithValue("@ItemName", itemname)
                    ' Qty and Unit store the stock quantity and unit. UIQty and UIUoM store the
                    ' user-facing ones after the fallback above.
                    .Parameters.AddWithValue("@Qty", itemqty)
                    .Parameters.AddWithValue("@Unit", itemuom)
                    .Parameters.AddWithValue("@SalePrice", itemrate)
                    .Parameters.AddWithValue("@UIQty", useruomq)
                    .Parameters.AddWithValue("@UIUoM", useruomu)
                    ' A zero or blank MRP is stored as NULL.
                    If Val(itmrp) = 0 OrElse itmrp = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", itmrp)
                    End If
                    ' Discount and Amount pass the grid's text unchanged, so the database column
                    ' types decide how that text is converted.
                    .Parameters.AddWithValue("@Discount", itemd)
                    .Parameters.AddWithValue("@Amount", itamt)
                    .Parameters.AddWithValue("@CGSTRate", itemcgsr)
                    .Parameters.AddWithValue("@SGSTRate", itsgsr)
                    .Parameters.AddWithValue("@IGSTRate", itigsr)
                    .Parameters.AddWithValue("@CessRate", itcer)
                    .Parameters.AddWithValue("@Description", itemdisctyp)
                    .Parameters.AddWithValue("@IsIGSTInvoice", isigstbilling)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                ' A failure on any item rolls back everything written so far, including the
                ' earlier items from this same loop and the header.
                Try
                    insertcnpart.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 10 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 10")
                    Exit Sub
                End Try
            End Using

            ' The description is blanked only after the CreditNoteParticulars insert. The saved
            ' item keeps its text, and only the print copy drops it when description printing is
            ' off for that item. Moving this above the insert would lose the stored text.
            If AppUtilities.IsPrintDescEnabled(itemid) = False Then
                itemdisctyp = String.Empty
            End If

            ' Each item's print row is written right after its stored row, so the print buffer
            ' lists items in ItemsTable order.
            Using insertdocrecords As New SqlCeCommand
                With insertdocrecords
                    .Transaction = trn
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = "INSERT INTO TmpDocumentParticulars (ItemSerialNo, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, HSN, MRP) VALUES (@ItemSerialNo, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @HSN, @MRP)"
                    .Parameters.AddWithValue("@ItemSerialNo", trnid)
                    ' The print copy shows the print name and the user-facing unit and quantity.
                    ' The stored item keeps ItemName and the stock unit and quantity.
                    .Parameters.AddWithValue("@ItemName", itemdesc)
                    .Parameters.AddWithValue("@Qty", useruomq)
                    .Parameters.AddWithValue("@Unit", useruomu)
                    ' String.Contains is case-sensitive, so FinalSalePrice is printed only when
                    ' ReasonText holds "PoS" in exactly that case.
                    If ReasonText.Contains("PoS") Then
                        .Parameters.AddWithValue("@SalePrice", itgrosr)
                    Else
                        .Parameters.AddWithValue("@SalePrice", itemrate)
                    End If
                    ' MRP is never printed on the credit note.
                    .Parameters.AddWithValue("@MRP", DBNull.Value)
                    ' The print copy receives the same discount, amount and rate text as the
                    ' stored item. Only the name, quantity, unit, price, description and MRP
                    ' differ.
                    .Parameters.AddWithValue("@Discount", itemd)
                    .Parameters.AddWithValue("@Amount", itamt)
                    .Parameters.AddWithValue("@CGSTRate", itemcgsr)
                    .Parameters.AddWithValue("@SGSTRate", itsgsr)
                    .Parameters.AddWithValue("@IGSTRate", itigsr)
                    .Parameters.AddWithValue("@Description", itemdisctyp)
                    ' HSN comes from the per-item lookup made at the top of the pass and appears
                    ' only on the print copy, not in CreditNoteParticulars.
                    .Parameters.AddWithValue("@HSN", itemhsn)
                End With
                Try
                    insertdocrecords.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 11 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 11")
                    Exit Sub
                End Try
            End Using

        Next

        ' The print subtotals are cleared even when SummaryTable has no rows, which leaves this
        ' buffer empty for the preview.
        strsql = String.Empty
        strsql &= "DELETE FROM TmpDocumentSubTotals"

        Using deletetmpsubtotals As New SqlCeCommand
            deletetmpsubtotals.Transaction = trn
            deletetmpsubtotals.Connection = _connection
            deletetmpsubtotals.CommandType = CommandType.Text
            deletetmpsubtotals.CommandText = strsql

            Try
                deletetmpsubtotals.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trn.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 12 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 12")
                Exit Sub
            End Try
        End Using

        'Insert into CreditNoteSubTotals Table
        If NoteId <> String.Empty Then
            strsql = String.Empty
            ' Subtotals are replaced wholesale on edit, like the items.
            strsql &= "Delete from CreditNoteSubTotals where NoteTranId = @Id"

            Using deletesubtotals As New SqlCeCommand
                deletesubtotals.Transaction = trn
                deletesubtotals.Connection = _connection
                deletesubtotals.CommandType = CommandType.Text
                deletesubtotals.CommandText = strsql

                ' As with the items, the rows are deleted by NoteId and reinserted under newid,
                ' which is the same value on edit.
                deletesubtotals.Parameters.AddWithValue("@Id", NoteId)

                Try
                    deletesubtotals.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 13 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 13")
                    Exit Sub
                End Try
            End Using
        End If

        strsql = String.Empty
        strsql &= "INSERT INTO CreditNoteSubTotals (NoteTranId, NoteNo, TotalName, TotalAmount) "
        strsql &= "VALUES (@NoteTranId, @NoteNo, @TotalName, @TotalAmount)"
        ' Every summary row is stored with the note under its Text and Amount.
        For Each row As DataRow In SummaryTable.Rows
            Using insertcntotals As New SqlCeCommand
                With insertcntotals
                    .Transaction = trn
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = strsql

                    ' Each stored subtotal row carries newid and the printed number, so the note's
                    ' totals can be found by either key.
                    .Parameters.AddWithValue("@NoteTranId", newid)
                    .Parameters.AddWithValue("@NoteNo", Seqnumber)
                    .Parameters.AddWithValue("@TotalName", row("Text").ToString)
                    ' The amount is passed as the summary row's text, and the print buffer below
                    ' receives the same text.
                    .Parameters.AddWithValue("@TotalAmount", row("Amount").ToString)
                End With
                Try
                    insertcntotals.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 14 RB")
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 14")
                    Exit Sub
                End Try
            End Using

            ' "Sub Total" and "TOTAL AMOUNT" are stored with the note but left out of the print
            ' subtotals, since the print header already carries SubTotalAmount and TotalAmount.
            If row("Text").ToString <> "Sub Total" And row("Text").ToString <> "TOTAL AMOUNT" Then
                Using tmpdocsubtotal As New SqlCeCommand
                    With tmpdocsubtotal
                        .Transaction = trn
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)"
                        ' Rows other than the two header totals, such as tax lines, reach the
                        ' print buffer in SummaryTable order.
                        .Parameters.AddWithValue("@TotalName", row("Text").ToString)
                        .Parameters.AddWithValue("@TotalAmount", row("Amount").ToString)
                    End With
                    Try
                        tmpdocsubtotal.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trn.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 15 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 15")
                        Exit Sub
                    End Try
                End Using
            End If
        Next

        'Insert into Account Register
        itexp = String.Format("{0} Credit Note (No.: {1})", documentnumber, Seqnumber)

        ' The ledger description joins the note type and number, so a GST note numbered n reads
        ' "GST Credit Note (No.: n)".
        strsql = String.Empty

        ' On edit, a client note updates or creates its "Credit Note" entry and a guest note
        ' deletes any old one. On a new note, only a client gets an entry. The credited amount is
        ' NoteTotal, keyed by TranType and newid as text.
        If NoteId <> String.Empty Then

            '***** Check on Modification in Client/Money Received amount ********

            If ClientRadioButton.Checked = True Then

                Dim ledgerEntryExists As Boolean = False

                ' The ledger row may be missing even on edit, because a note saved earlier as a
                ' guest has none. Its presence decides between update and insert.
                strsql &= "Select Id from AccountRegister WHERE TranType = @TranType and TranId = @TranId"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = trn
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = strsql

                    With cmd
                        ' TranId is matched as text, so newid is converted with ToString, the same
                        ' form in which the ledger rows below are written.
                        .Parameters.AddWithValue("@TranType", "Credit Note")
                        .Parameters.AddWithValue("@TranId", newid.ToString)

                        ' The reader is closed by its Using block before the write below runs on
                        ' the same connection.
                        Using reader As SqlCeDataReader = cmd.ExecuteReader
                            If reader.Read Then
                                ledgerEntryExists = True
                            Else
                                ledgerEntryExists = False
                            End If
                        End Using
                    End With
                End Using

                strsql = String.Empty
                ' An existing entry is moved to the current client with the new date, description
                ' and amount.
                If ledgerEntryExists = True Then
                    strsql &= "UPDATE AccountRegister SET AccountType = @AccountType, AccountId = @AccountId, TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                    strsql &= "where TranType = @TranType and TranId = @TranId"
                Else
                    strsql &= "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                    strsql &= "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                End If

                Using cmd As New SqlCeCommand
                    cmd.Transaction = trn
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = strsql

                    With cmd
                        ' The entry is always of the CLIENT type, and AccountId is the client
                        ' found from name and mobile, so choosing a different client on edit moves
                        ' the entry to that account.
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", oldclientid)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@Description", itexp)
                        ' CrAmt is NoteTotal, the same total stored on the header and spelled out
                        ' in words on the print copy.
                        .Parameters.AddWithValue("@CrAmt", NoteTotal)
                        .Parameters.AddWithValue("@TranType", "Credit Note")
                        .Parameters.AddWithValue("@TranId", newid.ToString)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                trn.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 18 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 18")
                            Exit Sub
                        End Try
                    End With
                End Using
            Else

                '**** Delete Old Account Register Rows *****
                strsql &= "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"

                ' The note is now a guest note, so any ledger entry left from an earlier client
                ' save is removed.
                Using cmd As New SqlCeCommand
                    ' This delete shares the transaction, so if a later step fails, the old ledger
                    ' entry comes back with the rollback.
                    cmd.Transaction = trn
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = strsql

                    With cmd
                        ' A delete that matches no row is not an error, so a guest note that never
                        ' had a ledger entry passes through this step.
                        .Parameters.AddWithValue("@TranType", "Credit Note")
                        .Parameters.AddWithValue("@TranId", newid.ToString)

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                trn.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 19 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 19")
                            Exit Sub
                        End Try
                    End With
                End Using
            End If
        Else

            ' A new guest note makes no ledger entry.
            If ClientRadioButton.Checked = True Then

                ' This insert matches the edit-time insert above column for column, so new and
                ' edited client notes produce the same kind of ledger row.
                strsql &= "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                strsql &= "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = trn
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = strsql

                    With cmd
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", oldclientid)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@Description", itexp)
                        .Parameters.AddWithValue("@CrAmt", NoteTotal)
                        .Parameters.AddWithValue("@TranType", "Credit Note")
                        .Parameters.AddWithValue("@TranId", newid.ToString)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                trn.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 20 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 20")
                            Exit Sub
                        End Try
                    End With
                End Using
            End If

        End If

        'START: Commission
        'Insert into StaffCommissions
        strsql = String.Empty
        ' Commission rows are keyed by newid and the description "Credit Note (No. n)". The number
        ' does not change on edit, so this key stays stable. ClientMobile is passed as the
        ' employee id.
        If NoteId <> String.Empty Then

            'No staff member: remove old commission
            If ClientMobile = String.Empty Then
                ' With no employee given, any earlier commission for this note is removed.
                strsql &= "Delete from StaffCommissions WHERE InvTranId = @InvTranId and Description = @Description"

                ' The delete matches both the Id and the description text, so only this credit
                ' note's commission row is removed, not other rows that share the same InvTranId
                ' value.
                Using cmd As New SqlCeCommand
                    cmd.Transaction = trn
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = strsql

                    With cmd
                        .Parameters.AddWithValue("@InvTranId", newid.ToString)
                        ' The description must be built exactly as in the inserts below, "Credit
                        ' Note (No. " plus the number plus ")", or this delete misses the row.
                        .Parameters.AddWithValue("@Description", "Credit Note (No. " & Seqnumber & ")")

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                trn.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 21 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 21")
                            Exit Sub
                        End Try
                    End With
                End Using
            Else

                ' commamt stays empty unless a percentage rate is found. canapp starts True and is
                ' cleared by any missing or disabled setting, or by a start date still in the
                ' future.
                Dim commamt As String = String.Empty

                Dim canapp As Boolean = True

                Using cmd As New SqlCeCommand
                    cmd.Transaction = trn
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    ' Only an ACTIVE employee with a StaffSalaryMaster row qualifies, and no match
                    ' means no commission.
                    cmd.CommandText = "Select E.SalesCommApplicable, S.PoSSalesCommType, S.PoSSalesComm, S.PoSSalesFrom from EmployeeRegister E, StaffSalaryMaster S where E.EmpId = S.EmpId and E.EmpId = @EmpId and E.Status = 'ACTIVE'"
                    ' The employee Id comes from ClientMobile, and the join returns a row only
                    ' when both EmployeeRegister and StaffSalaryMaster hold that Id.
                    cmd.Parameters.AddWithValue("EmpId", ClientMobile)

                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read Then
                            If reader("SalesCommApplicable") IsNot DBNull.Value Then
                                ' SalesCommApplicable is read as a Boolean, so a stored False
                                ' turns commission off just as a NULL does.
                                If reader("SalesCommApplicable") Then
                                    Dim commtype As String = String.Empty
                                    Dim commvalue As String = String.Empty
                                    If reader("PoSSalesCommType") IsNot DBNull.Value Then
                                        commtype = reader("PoSSalesCommType").ToString
                                        If reader("PoSSalesComm") IsNot DBNull.Value Then
                                            commvalue = reader("PoSSalesComm").ToString
                                            ' Only "Percentage Basis" yields an amount, as
                                            ' (GrossAmount - NetAmount) × rate / 100. For example,
                                            ' GrossAmount 1000, NetAmount 200 and a rate of 5 give
                                            ' 800 × 0.05 = 40. Any other type leaves commamt
                                            ' empty, and no commission row is written.
                                            If commtype = "Percentage Basis" Then
                                                'Commission in Percentage
                                                'Calculate Percent Value
                                                Dim Percent As Decimal = (CDec(commvalue) / 100)

                                                'Calaculate Commission
                                                Dim Comm As Decimal = (GrossAmount - NetAmount) * Percent

                                                commamt = Comm.ToString
                                            End If
                                        Else
                                            canapp = False
                                        End If
                                    Else
                                        canapp = False
                                    End If
                                Else
                                    canapp = False
                                End If
                            Else
                                canapp = False
                            End If
                            ' A start date after today turns commission off, whatever the other
                            ' columns hold.
                            If reader("PoSSalesFrom") IsNot DBNull.Value Then
                                If CDate(reader("PoSSalesFrom")) > Now.Date Then
                                    canapp = False
                                End If
                            End If
                        Else
                            ' With no qualifying employee, the reader is closed and canapp is
                            ' cleared, which on edit leads to the delete branch below.
                            reader.Close()
                            canapp = False
                        End If
                    End Using
                End Using

                ' On edit, an existing row decides between update and insert. When commission does
                ' not apply, the old row is deleted instead.
                If canapp = True Then

                    Dim commissionExists As Boolean = False

                    ' strsql was emptied before the commission branches, so this SELECT is the
                    ' whole command text.
                    strsql &= "Select Id from StaffCommissions WHERE InvTranId = @InvTranId and Description = @Description"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = trn
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = strsql

                        With cmd
                            .Parameters.AddWithValue("@InvTranId", newid.ToString)
                            .Parameters.AddWithValue("@Description", "Credit Note (No. " & Seqnumber & ")")

                            Using reader As SqlCeDataReader = cmd.ExecuteReader
                                If reader.Read Then
                                    commissionExists = True
                                Else
                                    commissionExists = False
                                End If
                            End Using
                        End With
                    End Using

                    strsql = String.Empty

                    ' An existing row is rewritten in place, so an edit changes the employee, date
                    ' and amounts but keeps one row per note.
                    If commissionExists = True Then
                        strsql &= "UPDATE StaffCommissions SET EmpId = @EmpId, TranDate = @TranDate, Description = @Description, Amount = @Amount, CommissionEarned = @CommissionEarned, FinalAmt = @FinalAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                        ' The update matches on InvTranId and Description.
                        strsql &= "where InvTranId = @InvTranId and Description = @Description"
                    Else
                        strsql &= "INSERT INTO StaffCommissions (EmpId, TranDate, InvTranId, InvoiceNo, Description, Amount, CommissionEarned, FinalAmt, CreatedBy, CreatedOn) "
                        strsql &= "VALUES (@EmpId, @TranDate, @InvTranId, @InvoiceNo, @Description, @Amount, @CommissionEarned, @FinalAmt, @CreatedBy, @CreatedOn)"
                    End If

                    ' When canapp stays True but the type is not percentage based, commamt is
                    ' empty and nothing is written, so any earlier row is left as it was.
                    If commamt <> String.Empty Then
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = trn
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = strsql

                            With cmd
                                .Parameters.AddWithValue("@EmpId", ClientMobile)
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                                .Parameters.AddWithValue("@InvTranId", newid.ToString)
                                .Parameters.AddWithValue("@InvoiceNo", InvoiceNo)
                                .Parameters.AddWithValue("@Description", "Credit Note (No. " & Seqnumber & ")")
                                ' Amount records GrossAmount, the base from which NetAmount is
                                ' taken away in the commission calculation above.
                                .Parameters.AddWithValue("@Amount", GrossAmount)
                                ' A non-zero commission is stored negated, so 40 becomes -40 for
                                ' the employee. Zero is passed through as the text.
                                If Val(commamt) = 0.0 Then
                                    .Parameters.AddWithValue("@CommissionEarned", commamt)
                                Else
                                    .Parameters.AddWithValue("@CommissionEarned", Val(commamt) * -1)
                                End If
                                ' Amount is GrossAmount and FinalAmt is the note total.
                                .Parameters.AddWithValue("@FinalAmt", NoteTotal)
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With

                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    trn.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 22 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 22")
                                Exit Sub
                            End Try

                        End Using
                    End If
                Else
                    ' Commission no longer applies to this note, so any earlier row with this Id
                    ' and description is removed.
                    strsql = String.Empty
                    strsql &= "Delete from StaffCommissions WHERE InvTranId = @InvTranId and Description = @Description"

                    Using cmd As New SqlCeCommand
                        cmd.Transaction = trn
                        cmd.Connection = _connection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = strsql

                        With cmd
                            .Parameters.AddWithValue("@InvTranId", newid.ToString)
                            .Parameters.AddWithValue("@Description", "Credit Note (No. " & Seqnumber & ")")

                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    trn.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 23 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 23")
                                Exit Sub
                            End Try

                        End With
                    End Using
                End If

            End If

        Else

            ' A new note gets a commission row only when an employee is given and the same checks
            ' pass. There is no old row to delete.
            If ClientMobile <> String.Empty Then
                'Calculate Commission Amount 
                Dim commamt As String = String.Empty

                ' This lookup and its checks repeat the edit branch, so both paths reach the same
                ' canapp and commamt for the same employee and settings.
                Dim canapp As Boolean = True

                Using cmd As New SqlCeCommand
                    cmd.Transaction = trn
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = "Select E.SalesCommApplicable, S.PoSSalesCommType, S.PoSSalesComm, S.PoSSalesFrom from EmployeeRegister E, StaffSalaryMaster S where E.EmpId = S.EmpId and E.EmpId = @EmpId and E.Status = 'ACTIVE'"
                    cmd.Parameters.AddWithValue("EmpId", ClientMobile)

                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read Then
                            If reader("SalesCommApplicable") IsNot DBNull.Value Then
                                If reader("SalesCommApplicable") Then
                                    Dim commtype As String = String.Empty
                                    Dim commvalue As String = String.Empty
                                    If reader("PoSSalesCommType") IsNot DBNull.Value Then
                                        commtype = reader("PoSSalesCommType").ToString
                                        If reader("PoSSalesComm") IsNot DBNull.Value Then
                                            commvalue = reader("PoSSalesComm").ToString
                                            If commtype = "Percentage Basis" Then
                                                'Commission in Percentage
                                                'Calculate Percent Value
                                                Dim Percent As Decimal = (CDec(commvalue) / 100)

                                                'Calaculate Commission
                                                Dim Comm As Decimal = (GrossAmount - NetAmount) * Percent

                                                commamt = Comm.ToString
                                            End If
                                        Else
                                            canapp = False
                                        End If
                                    Else
                                        canapp = False
                                    End If
                                Else
                                    canapp = False
                                End If
                            Else
                                canapp = False
                            End If
                            If reader("PoSSalesFrom") IsNot DBNull.Value Then
                                If CDate(reader("PoSSalesFrom")) > Now.Date Then
                                    canapp = False
                                End If
                            End If
                        Else
                            reader.Close()
                            canapp = False
                        End If
                    End Using
                End Using

                ' A new note has no earlier row, so an applicable commission is inserted directly
                ' without the existence check.
                If canapp = True Then
                    strsql = String.Empty
                    strsql &= "INSERT INTO StaffCommissions (EmpId, TranDate, InvTranId, InvoiceNo, Description, Amount, CommissionEarned, FinalAmt, CreatedBy, CreatedOn) "
                    strsql &= "VALUES (@EmpId, @TranDate, @InvTranId, @InvoiceNo, @Description, @Amount, @CommissionEarned, @FinalAmt, @CreatedBy, @CreatedOn)"

                    If commamt <> String.Empty Then
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = trn
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = strsql

                            With cmd
                                .Parameters.AddWithValue("@EmpId", ClientMobile)
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                                .Parameters.AddWithValue("@InvTranId", newid.ToString)
                                .Parameters.AddWithValue("@InvoiceNo", InvoiceNo)
                                .Parameters.AddWithValue("@Description", "Credit Note (No. " & Seqnumber & ")")
                                .Parameters.AddWithValue("@Amount", GrossAmount)
                                ' The same sign rule as on edit applies: a commission of 40 is
                                ' stored as -40, and zero is passed as its text.
                                If Val(commamt) = 0.0 Then
                                    .Parameters.AddWithValue("@CommissionEarned", commamt)
                                Else
                                    .Parameters.AddWithValue("@CommissionEarned", Val(commamt) * -1)
                                End If
                                .Parameters.AddWithValue("@FinalAmt", NoteTotal)
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With

                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    trn.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Save 24 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Save 24")
                                Exit Sub
                            End Try
                        End Using
                    End If
                End If
            End If
        End If
        'End: Commission

        strsql = String.Empty
        ' Earlier TCS rows for this note are always removed first. A new note has none, and an
        ' edit with the tax name cleared ends with no TCS entry.
        strsql &= "Delete from TCSRegister where TranId = @Id and TranType = 'CREDIT NOTE'"

        Using cmd As New SqlCeCommand
            cmd.Transaction = trn
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = strsql

            With cmd
                ' The delete uses newid. On a new note that is the Id just created, which no TCS
                ' row can carry yet.
                .Parameters.AddWithValue("@Id", newid)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trn.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Cr N 32.1 RB")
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

        ' The TCS entry is written only when tax display is on and TcsTaxName holds a tax name.
        ' That name is stored as TaxName and used to look up the rate.
        If Defaults.ShowTax And TcsTaxName <> String.Empty Then

            ' The rate is looked up by tax name and stored with the entry, so the row keeps the
            ' rate in force at save time.
            Dim tcsRate As Decimal = BillingData.GetTcsRate(TcsTaxName)

            strsql = String.Empty
            strsql &= "INSERT INTO TCSRegister (TranDate, CustomerName, DocumentNo, TranType, TotalValue, TotalTaxCollected, TaxName, TCSRate, TranId, CreatedBy, CreatedOn, LinkDocType, LinkDocId) "
            strsql &= "VALUES (@TranDate, @CustomerName, @DocumentNo, @TranType, @TotalValue, @TotalTaxCollected, @TaxName, @TCSRate, @TranId, @CreatedBy, @CreatedOn, @LinkDocType, @LinkDocId)"

            Using cmd As New SqlCeCommand
                cmd.Transaction = trn
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = strsql

                With cmd
                    .Parameters.AddWithValue("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@CustomerName", clientnewname)
                    ' DocumentNo is the printed note number, while TranId below carries the row Id
                    ' used by the delete on the next save.
                    .Parameters.AddWithValue("@DocumentNo", Seqnumber)
                    .Parameters.AddWithValue("@TranType", "CREDIT NOTE")
                    ' TotalValue excludes the tax collected. A total of 1010 with TcsAmount 10
                    ' gives 1000.
                    .Parameters.AddWithValue("@TotalValue", NoteTotal - TcsAmount)
                    .Parameters.AddWithValue("@TotalTaxCollected", TcsAmount)
                    .Parameters.AddWithValue("@TaxName", TcsTaxName)
                    .Parameters.AddWithValue("@TCSRate", tcsRate)
                    ' TranId is newid, the key that the TCS delete above matches on the next save
                    ' of this note.
                    .Parameters.AddWithValue("@TranId", newid)
                    .Parameters.AddWithValue("@LinkDocType", "INVOICE")
                    ' The entry links back to the sale invoice by InvoiceId.
                    .Parameters.AddWithValue("@LinkDocId", InvoiceId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trn.Rollback()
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
                End With
            End Using

        End If

        ' CommitMode.Immediate flushes the changes to the database file before returning.
        trn.Commit(CommitMode.Immediate)

        ' The connection is closed after the commit, so the next save can call Open on it again.
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If

        ' Both branches keep the note number in SavedNoteNumber after the commit, and the log entry
        ' names it.
        If NoteId = String.Empty Then
            ' SavedNoteNumber keeps the number just assigned, and IsNoteAdded marks that a new
            ' note was committed.
            SavedNoteNumber = Seqnumber
            IsNoteAdded = True
            DatabaseLogging.LogEvent(String.Format("Credit Note No.'{0}' saved successfully", Seqnumber), "User", "Credit Note Save")
        Else
            ' On edit, the number is the one loaded with the note, so SavedNoteNumber does not
            ' change for an edited note.
            SavedNoteNumber = Seqnumber
            IsNoteUpdated = True
            DatabaseLogging.LogEvent(String.Format("Credit Note No.'{0}' updated successfully", Seqnumber), "User", "Credit Note Save")
        End If

        ' "Save" only closes the form. Any other mode sets the document type and row Id for the
        ' preview, with DocumentNumber getting newid, the row Id, not the printed note number.
        If saveMode = "Save" Then
            Close()
        Else

            ' The wait cursor covers the time the preview form takes to open.
            Cursor = Cursors.WaitCursor
            My.Forms.DashboardForm.DocumentType = "CREDIT NOTE"
            ' The preview is told the document type and the CreditNotes row Id as text, which is
            ' enough to find the saved note.
            My.Forms.DashboardForm.DocumentNumber = newid.ToString

            Cursor = Cursors.WaitCursor
            ' The preview opens only if it is not already visible and the owner is one of the two
            ' named forms. Otherwise the form just closes.
            If Owner IsNot Nothing Then
                If Not My.Forms.PrintPreviewForm2.Visible Then
                    ' Owner.Name must equal one of these two strings for the preview to open, and
                    ' each case shows it owned by the matching form.
                    Select Case Owner.Name
                        Case "frmsearchcreditnotes"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.CreditNoteSearchForm)
                        Case "frmdashboard"
                            My.Forms.PrintPreviewForm2.Show(My.Forms.DashboardForm)
                    End Select
                End If
            End If
            ' The cursor is set back before closing, so the owner form does not inherit the wait
            ' cursor.
            Cursor = Cursors.Default
            Close()
            Cursor = Cursors.Default
            Close()
        End If

    End Sub

End Class
