' Saves a debit note raised against a sale invoice into a SQL Server Compact database, either as a
' new note or as an update of the note whose Id is held in _clientNameValue. SaveDebitNote first
' checks the edition, user rights and form fields. It then opens _connection and runs every write
' in one SqlCeTransaction: note numbering, the DebitNotes header, reward points, line items,
' subtotals, the account register, staff commission and TCS rows, and a refill of the Tmp document
' tables. A failed write triggers a rollback attempt, a message and a tagged log entry before the
' method exits. After commit the form either closes or shows PrintPreviewForm2 for the saved note.
Imports System.Data.SqlServerCe

Partial Public Class DebitNoteForm
    Inherits System.Windows.Forms.Form

#Region "DB Save Functions"

    Private Sub SaveDebitNote(ByVal saveMode As String)

        ' When IsAdminMode is True the method stops here, before any rights check, validation or
        ' database access, so nothing is read or written.
        If AccessControl.IsAdminMode = True Then
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' A new note needs the "Add" right on "sale_debit_note" and an existing one needs
        ' "Update". Both checks run before the field validation, so a user without the right never
        ' sees missing-field markers.
        If _clientNameValue = String.Empty Then
            If UserRights.IsAllowed("sale_debit_note", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The Yes/No prompt is asked only when the dashboard's ConfirmActions is True.
            ' Answering No leaves the database untouched because the connection has not been
            ' opened yet.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to save new debit note?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            If UserRights.IsAllowed("sale_debit_note", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to update debit note?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' Each field check sets hasError instead of returning at once, so every missing field gets
        ' its marker in the same pass and the user sees a single message.
        Dim hasError As Boolean = False

        ' Place of supply is required for guests and clients alike. An empty or whitespace-only
        ' state shows ErrorState; whether the typed text is a real list entry is checked further
        ' down.
        If Trim(StateCombo.Text) = "" Then
            hasError = True
            If Trim(StateCombo.Text) = "" Then
                ErrorState.Visible = True
            Else
                ErrorState.Visible = False
            End If
        End If
        ' This Else is the only place ErrorClient is cleared, and it has to run before the
        ' ClientRadio test, because that test can only set the marker. Example: a client with an
        ' empty ClientCombo reaches the Else here (the guest condition is False), which clears the
        ' marker, and the next test shows it again.
        If GuestRadio.Checked = True And Trim(ClientTextBox.Text) = "" Then
            hasError = True
            ErrorClient.Visible = True
        Else
            ErrorClient.Visible = False
        End If
        If ClientRadio.Checked = True And Trim(ClientCombo.Text) = "" Then
            hasError = True
            ErrorClient.Visible = True
        End If
        ' A mobile number is mandatory only for a registered client. Guests may leave it blank,
        ' and in that case ErrorMobile is hidden.
        If ClientRadio.Checked = True And Trim(MobileTextBox.Text) = "" Then
            hasError = True
            ErrorMobile.Visible = True
        Else
            ErrorMobile.Visible = False
        End If
        If hasError = True Then
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' The line-item count is taken from ItemsGrid, while the rows that are saved later come
        ' from _invoiceItems. Focus moves to ProductComboBox so the user can add an item straight
        ' away.
        If ItemsGrid.RowCount <= 0 Then
            ProductComboBox.Focus()
            MessageBox.Show("Please add atleast one item in debit note!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' The format check runs only for a non-empty number whose Val is at least 6000000000. Val
        ' reads leading digits only, so "12abc" gives 12 and skips the check, as does
        ' "5123456789". A value such as "7123456789" is passed to IsValidMobileNumber, and a False
        ' result stops the save.
        If Trim(MobileTextBox.Text) <> "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
            If AppUtilities.IsValidMobileNumber(Trim(MobileTextBox.Text)) = False Then
                ErrorMobile.Visible = True
                MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Focus returns to MobileTextBox only in guest mode, although the message and
                ' marker appear in both modes.
                If GuestRadio.Checked = True Then MobileTextBox.Focus()
                Exit Sub
            Else
                ErrorMobile.Visible = False
            End If
        End If

        ' The typed state must match an item already in StateCombo's list through FindStringExact.
        ' Free text that is not in the list is rejected, so only known states reach the PoS text
        ' built for the temporary document.
        If Trim(StateCombo.Text) <> "" Then
            If StateCombo.FindStringExact(StateCombo.Text) < 0 Then
                ErrorState.Visible = True
                MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                StateCombo.Focus()
                Exit Sub
            Else
                ErrorState.Visible = False
            End If
        End If

        ' An empty GSTIN is accepted without a prompt. A non-empty one that fails IsValidGstin can
        ' still be saved if the user answers Yes. In every case it is trimmed and upper-cased
        ' before use.
        If Trim(ClientGstinTextBox.Text) = "" Then
        Else
            If AppUtilities.IsValidGstin(Trim(ClientGstinTextBox.Text)) = True Then
            Else
                If MessageBox.Show("Customer GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
        End If

        ' A reason and a note type must be selected. If SelectedItem is Nothing, ToString throws a
        ' NullReferenceException before the connection is opened, so no database state is touched.
        Dim reason As String = ReasonCombo.SelectedItem.ToString()

        Dim noteType As String = TypeComboBox.SelectedItem.ToString()
        Dim nextSeq As String = String.Empty
        Dim noteNo As String = String.Empty
        Dim clientName As String = String.Empty
        Dim clientId As String = String.Empty

        ' These trimmed values are read once and reused for the DebitNotes header, the
        ' TmpDocuments row, the client update and the TCS row, so all of them see the same text.
        Dim mobileNo As String = Trim(MobileTextBox.Text)
        Dim address As String = Trim(AddressTextBox.Text)
        Dim state As String = Trim(StateCombo.Text)
        Dim gstin As String = Trim(ClientGstinTextBox.Text).ToUpper()
        Dim remarks As String = Trim(RemarksTextBox.Text)

        ' accountType and accountId stay empty for guests. Empty values later become DBNull in the
        ' header and also keep the reward-points insert from running.
        Dim accountType As String = String.Empty
        Dim accountId As String = String.Empty
        Dim deliveryTerms As String = String.Empty
        Dim docReference As String = String.Empty
        Dim docReferenceNo As String = String.Empty
        Dim docLine2Text As String = String.Empty
        Dim docLine2Val As String = String.Empty
        Dim isIgstInvoice As Boolean = False

        ' isIgstInvoice is the inverse of _isIntraState and is written unchanged into every
        ' DebitNoteParticulars row of this note.
        If _isIntraState = True Then
            isIgstInvoice = False
        Else
            isIgstInvoice = True
        End If

        ' The document reference is always the fixed label "Invoice No." paired with
        ' _invoiceNumber. If _invoiceNumber is empty, the reference number is stored as DBNull in
        ' both the header and the temporary document.
        docReference = "Invoice No."
        docReferenceNo = _invoiceNumber

        ' For a registered client, the id comes from FindClientId using the combo text and the
        ' mobile number, and it serves as both the account id and the register AccountId.
        ' UpdateClientDetails writes the address and GSTIN before the availability check below,
        ' and before this method opens its connection.
        If ClientRadio.Checked = True Then
            clientName = Trim(ClientCombo.Text)
            clientId = FindClientId(clientName, mobileNo)
            accountType = "CLIENT"
            accountId = clientId

            ClientRegisterStore.UpdateClientDetails(clientId, address, String.Empty, gstin)

            ' When IsPartyAvailable returns True for this client id, the save is refused and the
            ' method exits. Nothing in this method's transaction has started at this point.
            If DatabaseChecks.IsPartyAvailable(clientId, "CLIENT") = True Then
                MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            ' A guest is stored by the typed name only. No client id is looked up and no account
            ' columns are filled.
            clientName = Trim(ClientTextBox.Text)
        End If

        ' Nothing gives 0 for an Integer. The real id is assigned only after the header write
        ' succeeds, and every later step then uses it to link child rows to the note.
        Dim noteId As Integer = Nothing

        Dim amountInWords As String = String.Empty

        ' When the total is a whole number, it is converted to Integer so the words carry no
        ' fractional part. Example: 1250.00 equals Convert.ToInt32 of 1250 and goes down the
        ' Integer path, while 1250.50 rounds to 1250, is not equal, and is passed as a decimal. A
        ' total beyond the Int32 range makes Convert.ToInt32 throw before the connection opens.
        If _grandTotal = Convert.ToInt32(_grandTotal) Then
            amountInWords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(_grandTotal))
        Else
            amountInWords = AppUtilities.ConvertAmountToWords(_grandTotal)
        End If

        Dim sql As String = String.Empty


        ' Every statement from here on is bound to this transaction. The connection is expected to
        ' be closed on entry, since opening a SqlCeConnection that is already open throws
        ' InvalidOperationException.
        _connection.Open()

        Dim transaction As SqlCeTransaction
        transaction = _connection.BeginTransaction

        ' Only a new note takes a number from AppSettings. An update keeps its existing number and
        ' does not advance the counter.
        If _clientNameValue = String.Empty Then
            Dim resetMonthly As Boolean = False
            Dim currentTime As DateTime = Now
            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                ' Only the first AppSettings row is read. Its counter, format and monthly-reset
                ' flag drive both the note number and the next counter value.
                cmd.CommandText = "Select DRSeq, DRIDFormat, ResetDRSeqMonthly, DRIDResetDate from AppSettings"
                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    If reader.Read = True Then
                        ' A null ResetDRSeqMonthly leaves resetMonthly False, which gives the same
                        ' result as an explicit False.
                        If Not reader("ResetDRSeqMonthly") Is DBNull.Value Then
                            If CBool(reader("ResetDRSeqMonthly")) = True Then
                                resetMonthly = True
                            Else
                                resetMonthly = False
                            End If
                        End If

                        ' The Or means numbering goes ahead when at least one of DRSeq or
                        ' DRIDFormat is non-null, and only the case where both are null is treated
                        ' as bad settings. The raw reader values, which may include a DBNull, are
                        ' passed straight to TemplateFormatter.
                        If reader("DRSeq") Is DBNull.Value = False Or reader("DRIDFormat") Is DBNull.Value = False Then
                            ' noteNo is the formatted number for this note, and nextSeq is the
                            ' counter value written back below. Both calls receive the same
                            ' resetMonthly flag and each takes the current time.
                            noteNo = TemplateFormatter.ExpandTemplate(reader("DRSeq"), reader("DRIDFormat"), resetMonthly, Now)
                            nextSeq = TemplateFormatter.IncrementCounter(reader("DRSeq"), resetMonthly, Now)
                        Else
                            ' Bad-settings path: the reader is closed explicitly, then the
                            ' transaction is rolled back, the connection is closed, and a message
                            ' and log entry follow. If the rollback itself throws, the handler
                            ' shows the message and exits from inside the Catch, skipping the
                            ' close below.
                            reader.Close()
                            Try
                                transaction.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 2 RB")
                                MessageBox.Show("Incorrect Debit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            MessageBox.Show("Incorrect Debit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect Debit Note Settings Found!!", "Error", "DR Save 2")
                            Exit Sub
                        End If
                    Else
                        ' No AppSettings row at all takes the same path as unusable settings, but
                        ' logs under a different tag so the two cases can be told apart in the
                        ' log.
                        reader.Close()
                        Try
                            transaction.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 3 RB")
                            MessageBox.Show("Incorrect Debit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Incorrect Debit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect Debit Note Settings Found!!", "Error", "DR Save 3")
                        Exit Sub
                    End If
                End Using
            End Using
Step2:
            sql = String.Empty
            ' The counter is written back inside the transaction, so if any later step fails and
            ' rolls back, the number is not used up. The UPDATE has no WHERE clause, so it applies
            ' to every AppSettings row.
            sql = "UPDATE AppSettings SET DRSeq = @Seq, DRIDResetDate = @DRIDResetDate"
            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sql
                With cmd
                    .Parameters.AddWithValue("@Seq", nextSeq)
                    ' The reset date is set to one day after what GetLastDayOfMonth returns for
                    ' currentTime, which was captured before the settings were read. It is
                    ' rewritten on every new save, whether or not monthly reset is on.
                    .Parameters.AddWithValue("@DRIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(currentTime).AddDays(1)
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 4")
                    Exit Sub
                End Try
            End Using

        Else
            ' When updating, the note number comes from _clientGstinValue, and AppSettings is not
            ' touched.
            noteNo = _clientGstinValue
        End If

        sql = String.Empty

        ' The INSERT sets NoteType, InvoiceNo, InvoiceId, NoteNo and DocTaxMethod. The UPDATE
        ' leaves these columns, and CreatedBy/CreatedOn, as they were, and fills
        ' UpdatedBy/UpdatedOn from the same @CreatedBy and @CreatedOn values.
        If _clientNameValue = String.Empty Then
            sql = sql & "INSERT INTO DebitNotes ("
            sql = sql & "NoteType, "
            sql = sql & "InvoiceNo, "
            sql = sql & "InvoiceId, "
            sql = sql & "NoteNo, "
            sql = sql & "NoteReason, "
            sql = sql & "TranDate, "
            sql = sql & "ClientName, "
            sql = sql & "MobileNo, "
            sql = sql & "Address, "
            sql = sql & "ClientGSTIN, "
            sql = sql & "ClientState, "
            sql = sql & "SubTotalAmount, "
            sql = sql & "CgstAmt, "
            sql = sql & "SgstAmt, "
            sql = sql & "IgstAmt, "
            sql = sql & "RoundOff, "
            sql = sql & "TotalAmount, "
            sql = sql & "Remarks, "
            sql = sql & "AccountType, "
            sql = sql & "AccountId, "
            sql = sql & "DocReference, "
            sql = sql & "DocReferenceNo, "
            sql = sql & "DocTaxMethod, "
            sql = sql & "CessAmt, "
            sql = sql & "CreatedBy, "
            sql = sql & "CreatedOn) "

            sql = sql & "VALUES (@NoteType, @InvoiceNo, @InvoiceId, @NoteNo, @NoteReason, @TranDate, @ClientName, @MobileNo, @Address, " & _
                            "@ClientGSTIN, @ClientState, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @RoundOff, @TotalAmount, " & _
                            "@Remarks, @AccountType, @AccountId, @DocReference, @DocReferenceNo, @DocTaxMethod, @CessAmt, @CreatedBy, @CreatedOn)"
        Else
            sql = sql & "Update DebitNotes set "
            sql = sql & "NoteReason = @NoteReason, "
            sql = sql & "TranDate = @TranDate, "
            sql = sql & "ClientName = @ClientName, "
            sql = sql & "MobileNo = @MobileNo, "
            sql = sql & "ClientState = @ClientState, "
            sql = sql & "Address = @Address, "
            sql = sql & "ClientGSTIN = @ClientGSTIN, "
            sql = sql & "CgstAmt = @CgstAmt, "
            sql = sql & "SgstAmt = @SgstAmt, "
            sql = sql & "IgstAmt = @IgstAmt, "
            sql = sql & "RoundOff = @RoundOff, "
            sql = sql & "SubTotalAmount = @SubTotalAmount, "
            sql = sql & "TotalAmount = @TotalAmount, "
            sql = sql & "AccountType = @AccountType, "
            sql = sql & "AccountId = @AccountId, "
            sql = sql & "Remarks = @Remarks, "
            sql = sql & "DocReference = @DocReference, "
            sql = sql & "DocReferenceNo = @DocReferenceNo, "
            sql = sql & "CessAmt = @CessAmt, "
            sql = sql & "UpdatedBy = @CreatedBy, "
            sql = sql & "UpdatedOn = @CreatedOn "
            sql = sql & "where Id = @Id"
        End If

        ' One parameter set serves both statements. @Id is bound even for the INSERT, and
        ' @NoteType, @InvoiceNo and the other insert-only values are bound for the UPDATE.
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@Id", _clientNameValue)
                .Parameters.AddWithValue("@NoteType", noteType)
                .Parameters.AddWithValue("@InvoiceNo", _invoiceNumber)
                .Parameters.AddWithValue("@InvoiceId", _invoiceId)
                .Parameters.AddWithValue("@NoteNo", noteNo)
                .Parameters.AddWithValue("@NoteReason", reason)
                ' Only the date part of the picker is stored, so the time of day is dropped from
                ' TranDate.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DateTimePicker.Value.Date

                ' Any note type other than "Non GST" keeps the GSTIN text, even when that text is
                ' empty. A "Non GST" note always stores DBNull here.
                If noteType = "Non GST" Then
                    .Parameters.AddWithValue("@ClientGSTIN", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ClientGSTIN", gstin)
                End If

                .Parameters.AddWithValue("@ClientName", clientName)
                .Parameters.AddWithValue("@ClientState", state)
                .Parameters.AddWithValue("@MobileNo", mobileNo)
                .Parameters.AddWithValue("@Address", address)

                If accountType = String.Empty Then
                    .Parameters.AddWithValue("@AccountType", DBNull.Value)
                    .Parameters.AddWithValue("@AccountId", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@AccountType", accountType)
                    .Parameters.AddWithValue("@AccountId", accountId)
                End If

                ' The null rules differ between columns. SubTotalAmount and TotalAmount become
                ' DBNull only when negative, so a zero total is stored as 0. CgstAmt, SgstAmt
                ' (filled from _purchasePrice) and IgstAmt become DBNull at zero or below.
                ' Example: _cgstTotal of 0 stores DBNull, while _grossAmount of 0 stores 0.
                If _grossAmount < 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", _grossAmount)
                End If
                If _cgstTotal <= 0 Then
                    .Parameters.AddWithValue("@CgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CgstAmt", _cgstTotal)
                End If
                If _purchasePrice <= 0 Then
                    .Parameters.AddWithValue("@SgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SgstAmt", _purchasePrice)
                End If
                If _igstTotal <= 0 Then
                    .Parameters.AddWithValue("@IgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@IgstAmt", _igstTotal)
                End If
                ' RoundOff (filled from _cessAmount) and CessAmt become DBNull only at exactly
                ' zero, so negative values are kept. Example: _cessAmount of -0.40 is stored as
                ' -0.40, while 0 is stored as DBNull.
                If _cessAmount = 0 Then
                    .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RoundOff", _cessAmount)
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

                If remarks <> String.Empty Then
                    .Parameters.AddWithValue("@Remarks", remarks)
                Else
                    .Parameters.AddWithValue("@Remarks", DBNull.Value)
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

                ' DocTaxMethod takes the ToString text of _gstMode and is written only by the
                ' INSERT. The same _gstMode later decides whether line tax rates are copied.
                .Parameters.AddWithValue("@DocTaxMethod", _gstMode.ToString)

                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                ' After an INSERT, "Select @@IDENTITY" is run on the same command, connection and
                ' transaction, which returns the identity value generated by the insert that was
                ' just executed. For an update, the Id string in _clientNameValue is converted
                ' implicitly to Integer, so a non-numeric value throws inside this Try and
                ' triggers a rollback.
                cmd.ExecuteNonQuery()
                If _clientNameValue <> String.Empty Then
                    noteId = _clientNameValue
                Else
                    cmd.CommandText = "Select @@IDENTITY"
                    noteId = Convert.ToInt32(cmd.ExecuteScalar)
                End If
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 5")
                Exit Sub
            End Try
        End Using

        ' Reward points are handled only when the dashboard has them enabled. On an update, the
        ' note's earlier PointsEarned rows are deleted first, so saving again replaces the points
        ' instead of adding more.
        If My.Forms.DashboardForm.RewardPointsEnabled = True Then
            If _clientNameValue <> String.Empty Then
                sql = String.Empty
                sql = sql & "Delete from PointsEarned where "
                sql = sql & "DocTranId = @Id and TranType = 'DEBIT NOTE'"
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@Id", _clientNameValue)
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 5.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 5.1")
                        Exit Sub
                    End Try
                End Using
            End If

            'Update Points Earned table
            If accountId <> String.Empty And accountId = _earnedClientId Then
                ' Points are inserted only when this is a client note, its account id equals
                ' _earnedClientId, and CalculateRewardPoints returns more than zero. On an update
                ' where these conditions fail, the deleted points rows are not replaced.
                Dim points As Decimal = CalculateRewardPoints(_grandTotal)
                If points > 0 Then
                    sql = String.Empty
                    sql = sql & "INSERT INTO PointsEarned ("
                    sql = sql & "TranDate, "
                    sql = sql & "InvoiceNo, "
                    sql = sql & "DocTranId, "
                    sql = sql & "TranType, "
                    sql = sql & "ClientID, "
                    sql = sql & "InvoiceAmt, "
                    sql = sql & "PointsEarned, "
                    sql = sql & "ExpiringOn) "
                    sql = sql & "VALUES (@TranDate, @InvoiceNo, @DocTranId, @TranType, @ClientID, @InvoiceAmt, @PointsEarned, @ExpiringOn)"
                    Using cmd As New SqlCeCommand
                        With cmd
                            .Transaction = transaction
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@DocTranId", noteId)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DateTimePicker.Value.Date
                            .Parameters.AddWithValue("@TranType", "DEBIT NOTE")
                            .Parameters.AddWithValue("@InvoiceNo", _invoiceNumber)
                            .Parameters.AddWithValue("@ClientId", accountId)
                            .Parameters.AddWithValue("@InvoiceAmt", _grandTotal)
                            .Parameters.AddWithValue("@PointsEarned", points)
                            ' The expiry date is the note date plus Val(_rewardExpirePeriod) days.
                            ' Example: "90" gives the note date plus 90 days, while "", "0" or
                            ' non-numeric text gives Val 0 and stores DBNull.
                            If Val(_rewardExpirePeriod) > 0 Then
                                .Parameters.Add("@ExpiringOn", SqlDbType.DateTime).Value = DateTimePicker.Value.Date.AddDays(Val(_rewardExpirePeriod))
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
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 5.2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 5.2")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If
        End If

        ' The whole TmpDocuments table is cleared, not only rows for this note. After the insert
        ' below it holds just this note's header.
        sql = String.Empty
        sql = sql & "DELETE FROM TmpDocuments"
        Using cmd As New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 6 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 6")
                Exit Sub
            End Try
        End Using

        sql = String.Empty
        sql = sql & "INSERT INTO TmpDocuments ("
        sql = sql & "DocumentNo, "
        sql = sql & "TranDate, "
        sql = sql & "ClientName, "
        sql = sql & "MobileNo, "
        sql = sql & "Address, "
        sql = sql & "State, "
        sql = sql & "GSTIN, "
        sql = sql & "SubTotalAmount, "
        sql = sql & "TotalAmount, "
        sql = sql & "UserId, "
        sql = sql & "AmtWords, "
        sql = sql & "DeliveryTerms, "
        sql = sql & "DocumentName, "
        sql = sql & "DocLine1Text, "
        sql = sql & "DocLine1Val, "
        sql = sql & "DocLine2Text, "
        sql = sql & "DocLine2Val, "
        sql = sql & "PoS, "
        sql = sql & "SoldBy)"

        sql = sql & "VALUES (@DocumentNo, @TranDate, @ClientName, @MobileNo, @Address, @State, @GSTIN, @SubTotalAmount, @TotalAmount, " &
                        "@UserId, @AmtWords, @DeliveryTerms, @DocumentName, @DocLine1Text, @DocLine1Val, @DocLine2Text, @DocLine2Val, @PoS, @SoldBy)"
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sql
                ' The temporary header uses different null rules from DebitNotes: subtotal and
                ' total become DBNull at zero or below. Example: a grand total of 0 is stored as 0
                ' in DebitNotes but as DBNull here.
                .Parameters.AddWithValue("@DocumentNo", noteNo)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DateTimePicker.Value.Date
                .Parameters.AddWithValue("@ClientName", clientName)
                .Parameters.AddWithValue("@MobileNo", mobileNo)
                .Parameters.AddWithValue("@Address", address)
                .Parameters.AddWithValue("@GSTIN", gstin)
                .Parameters.AddWithValue("@State", state)
                If _grossAmount > 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", _grossAmount)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                End If
                If _grandTotal > 0 Then
                    .Parameters.AddWithValue("@TotalAmount", _grandTotal)
                Else
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                End If

                ' The first document line repeats the "Invoice No." label and invoice number that
                ' were stored in the header's DocReference columns.
                If docReference = String.Empty Then
                    .Parameters.AddWithValue("@DocLine1Text", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocLine1Text", docReference)
                End If

                If docReferenceNo = String.Empty Then
                    .Parameters.AddWithValue("@DocLine1Val", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocLine1Val", docReferenceNo)
                End If

                ' The second document line is filled from docLine2Text and docLine2Val only when
                ' Defaults.ExportPdf is on and the note is for a registered client. Otherwise both
                ' columns are DBNull.
                If Defaults.ExportPdf = True And ClientRadio.Checked = True Then
                    If docLine2Text = String.Empty Then
                        .Parameters.AddWithValue("@DocLine2Text", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DocLine2Text", docLine2Text)
                    End If

                    If docLine2Val = String.Empty Then
                        .Parameters.AddWithValue("@DocLine2Val", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DocLine2Val", docLine2Val)
                    End If
                Else
                    .Parameters.AddWithValue("@DocLine2Text", DBNull.Value)
                    .Parameters.AddWithValue("@DocLine2Val", DBNull.Value)
                End If

                ' UserId is Defaults.CompanyName, and AmtWords is the text worked out before the
                ' transaction began. DeliveryTerms is bound as an empty string, not DBNull.
                .Parameters.AddWithValue("@UserId", Defaults.CompanyName)
                .Parameters.AddWithValue("@AmtWords", amountInWords)
                .Parameters.AddWithValue("@DeliveryTerms", deliveryTerms)
                .Parameters.AddWithValue("@DocumentName", "DEBIT NOTE")

                ' A "Non GST" note stores the plain state name. Other notes prefix the state with
                ' the number from BillingData.GetStateNo and a hyphen, so a state whose number is
                ' 27 becomes "27-" followed by the name.
                If noteType = "Non GST" Then
                    .Parameters.AddWithValue("@PoS", state)
                Else
                    .Parameters.AddWithValue("@PoS", BillingData.GetStateNo(state) & "-" & state)
                End If

                .Parameters.AddWithValue("@SoldBy", "")


            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 7")
                Exit Sub
            End Try
        End Using

        ' TmpDocumentParticulars is cleared entirely so that after the loop it holds only this
        ' note's lines.
        sql = String.Empty
        sql = sql & "DELETE FROM TmpDocumentParticulars"
        Using cmd As New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 8")
                Exit Sub
            End Try
        End Using

        ' On an update, all of the note's existing particulars are deleted and then rebuilt from
        ' _invoiceItems. Lines removed in the form therefore disappear, and no old line is kept
        ' alongside its new copy.
        If _clientNameValue <> String.Empty Then
            sql = String.Empty
            sql = sql & "Delete from DebitNoteParticulars where "
            sql = sql & "NoteTranId = @Id"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", _clientNameValue)
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 9")
                    Exit Sub
                End Try
            End Using
        End If
Step_3:
        ' These per-row values are declared once, outside the loop. Every branch below assigns all
        ' four rates, so no rate carries over from the previous row.
        Dim itemSerialNo As String = String.Empty
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim printName As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim finalSalePrice As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim totalPrice As String = String.Empty
        Dim discount As String = String.Empty
        Dim mrp As String = String.Empty
        Dim description As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim uiUnit As String = String.Empty
        Dim uiQty As String = String.Empty
        Dim serialNo As String = String.Empty
        Dim hsn As String = String.Empty
        Dim expiryDate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim recordId As Integer

        ' The INSERT text is built once and reused by a new command for each row. NoteTranId links
        ' each line to the header id obtained above, which is why the header has to be written
        ' first.
        sql = String.Empty
        sql = sql & "INSERT INTO DebitNoteParticulars ("
        sql = sql & "NoteTranId, "
        sql = sql & "NoteNo, "
        sql = sql & "ItemSerialNo, "
        sql = sql & "ItemId, "
        sql = sql & "ItemName, "
        sql = sql & "Qty, "
        sql = sql & "Unit, "
        sql = sql & "SalePrice, "
        sql = sql & "Discount, "
        sql = sql & "Amount, "
        sql = sql & "CGSTRate, "
        sql = sql & "SGSTRate, "
        sql = sql & "IGSTRate, "
        sql = sql & "Description, "
        sql = sql & "IsIGSTInvoice, "
        sql = sql & "MRP, "
        sql = sql & "SaleRecordId, "
        sql = sql & "CessRate, "
        sql = sql & "UIUoM, "
        sql = sql & "UIQty) "

        sql = sql & "VALUES (@NoteTranId, @NoteNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, " & _
        "@Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @IsIGSTInvoice, @MRP, @SaleRecordId, @CessRate, @UIUoM, @UIQty)"

        ' Lines come from the _invoiceItems DataTable, not from ItemsGrid. Each row produces one
        ' DebitNoteParticulars row and one TmpDocumentParticulars row, and the two are written in
        ' that order.
        For Each row As DataRow In _invoiceItems.Rows

            itemSerialNo = row.Item("Id").ToString
            ' RecordId is read as text and converted implicitly to Integer, so the column must
            ' hold a whole number for the row to be saved.
            recordId = row.Item("RecordId").ToString
            itemId = row.Item("ItemId").ToString
            itemName = row.Item("ItemName").ToString
            ' The print name and HSN are looked up by item id. They are used only for the
            ' temporary line, while DebitNoteParticulars keeps the ItemName from the row.
            printName = AppUtilities.GetProductPrintName(row.Item("ItemId").ToString)
            hsn = AppUtilities.GetProductHsn(row.Item("ItemId").ToString)
            unit = row.Item("UoM").ToString
            qty = row.Item("Qty").ToString
            discount = row.Item("DiscountPercent").ToString
            salePrice = row.Item("SalePrice").ToString
            totalPrice = row.Item("TotalPrice").ToString
            description = row.Item("Description").ToString
            serialNo = row.Item("SerialNo").ToString
            finalSalePrice = row.Item("FinalSalePrice").ToString
            mrp = row.Item("MRP").ToString
            expiryDate = row.Item("ExpiryDate").ToString
            uiUnit = row.Item("UIUoM").ToString
            uiQty = row.Item("UIQty").ToString

            ' When no display unit or quantity is recorded, the stock values stand in. Example:
            ' UIUoM "" and UoM "PCS" with Qty "2" give uiUnit "PCS" and uiQty "2".
            If uiUnit = String.Empty Then uiUnit = unit
            If uiQty = String.Empty Then uiQty = qty

            ' Rates are copied only for a "GST" note whose _gstMode is 0 or 1. In every other
            ' case, DBNull.Value.ToString yields String.Empty, so the rate columns receive empty
            ' strings, not database nulls.
            If noteType = "GST" Then

                If _gstMode = 1 OrElse _gstMode = 0 Then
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
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@NoteTranId", noteId)
                    .Parameters.AddWithValue("@NoteNo", noteNo)
                    .Parameters.AddWithValue("@SaleRecordId", recordId)
                    .Parameters.AddWithValue("@ItemSerialNo", itemSerialNo)
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@ItemName", itemName)
                    .Parameters.AddWithValue("@Qty", qty)
                    .Parameters.AddWithValue("@Unit", unit)
                    .Parameters.AddWithValue("@SalePrice", salePrice)
                    .Parameters.AddWithValue("@UIQty", uiQty)
                    .Parameters.AddWithValue("@UIUoM", uiUnit)
                    ' MRP is stored as DBNull when Val reads zero. For example, "0.00", "" and
                    ' "abc" all store DBNull, while "120" is stored as given.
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
                    ' IsIGSTInvoice is the same for every line of the note. It comes from
                    ' _isIntraState, not from the individual rates.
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
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 10 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 10")
                    Exit Sub
                End Try
            End Using

            ' Clearing the description here, after the DebitNoteParticulars insert, means the
            ' saved line keeps its full description and only the temporary line loses it. The next
            ' row reads its description again from _invoiceItems.
            If AppUtilities.IsPrintDescEnabled(itemId) = False Then
                description = String.Empty
            End If

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = "INSERT INTO TmpDocumentParticulars" & " " & _
                    "(ItemSerialNo, " & _
                    "ItemName, " & _
                    "Qty, " & _
                    "Unit, " & _
                    "SalePrice, " & _
                    "Discount, " & _
                    "Amount, " & _
                    "CGSTRate, " & _
                    "SGSTRate, " & _
                    "IGSTRate, " & _
                    "Description, " & _
                    "HSN, " & _
                    "MRP)" & _
                    " " & _
                    "VALUES (@ItemSerialNo, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @HSN, @MRP)"
                    .Parameters.AddWithValue("@ItemSerialNo", itemSerialNo)
                    ' The temporary line uses the print name and the display quantity and unit,
                    ' while the saved line uses the stock quantity and unit.
                    .Parameters.AddWithValue("@ItemName", printName)
                    .Parameters.AddWithValue("@Qty", uiQty)
                    .Parameters.AddWithValue("@Unit", uiUnit)
                    ' The final sale price is shown when _clientGstin contains "PoS", matched
                    ' case-sensitively by String.Contains. Otherwise the plain sale price is used.
                    If _clientGstin.Contains("PoS") Then
                        .Parameters.AddWithValue("@SalePrice", finalSalePrice)
                    Else
                        .Parameters.AddWithValue("@SalePrice", salePrice)
                    End If

                    ' MRP is always DBNull on the temporary line, whatever the saved line holds.
                    .Parameters.AddWithValue("@MRP", DBNull.Value)
                    .Parameters.AddWithValue("@Discount", discount)
                    .Parameters.AddWithValue("@Amount", totalPrice)
                    .Parameters.AddWithValue("@CGSTRate", cgstRate)
                    .Parameters.AddWithValue("@SGSTRate", sgstRate)
                    .Parameters.AddWithValue("@IGSTRate", igstRate)
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@HSN", hsn)
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 11 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 11")
                    Exit Sub
                End Try
            End Using
        Next

        ' TmpDocumentSubTotals is cleared entirely before this note's totals are copied into it.
        sql = String.Empty
        sql = sql & "DELETE FROM TmpDocumentSubTotals"
        Using cmd As New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 12 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 12")
                Exit Sub
            End Try
        End Using

        ' On an update, the note's stored subtotals are deleted and then rewritten from _taxTable,
        ' so totals that no longer appear are not left behind.
        If _clientNameValue <> String.Empty Then
            sql = String.Empty
            sql = sql & "Delete from DebitNoteSubTotals where "
            sql = sql & "NoteTranId = @Id"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", _clientNameValue)
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 13 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 13")
                    Exit Sub
                End Try
            End Using
        End If

        sql = String.Empty
        sql = sql & "INSERT INTO DebitNoteSubTotals ("
        sql = sql & "NoteTranId, "
        sql = sql & "NoteNo, "
        sql = sql & "TotalName, "
        sql = sql & "TotalAmount) "
        sql = sql & "VALUES (@NoteTranId, @NoteNo, @TotalName, @TotalAmount)"
        ' Every _taxTable row is written to DebitNoteSubTotals, with its Text as TotalName and its
        ' Amount as text, linked by noteId and noteNo.
        For Each row As DataRow In _taxTable.Rows
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@NoteTranId", noteId)
                    .Parameters.AddWithValue("@NoteNo", noteNo)
                    .Parameters.AddWithValue("@TotalName", row.Item("Text").ToString)
                    .Parameters.AddWithValue("@TotalAmount", row.Item("Amount").ToString)
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 14 RB")
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 14")
                    Exit Sub
                End Try
            End Using

            ' Only rows whose Text is neither "Sub Total" nor "TOTAL AMOUNT" are copied to the
            ' temporary table, and the match is exact and case-sensitive. Example: "CGST" is
            ' copied, "Sub Total" is not, and "sub total" would be copied.
            If row.Item("Text").ToString <> "Sub Total" And row.Item("Text").ToString <> "TOTAL AMOUNT" Then
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)"
                        .Parameters.AddWithValue("@TotalName", row.Item("Text").ToString)
                        .Parameters.AddWithValue("@TotalAmount", row.Item("Amount").ToString)
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 15 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 15")
                        Exit Sub
                    End Try
                End Using
            End If
        Next

SaveRegister:
        ' The register description is built from the type and number, e.g. type "GST" and number
        ' "DN/05" give "GST Debit Note (No.: DN/05)". The description variable is reused here
        ' after the line loop.
        description = String.Format("{0} Debit Note (No.: {1})", noteType, noteNo)

        sql = String.Empty
        ' There are four register cases. Updating a client note updates or inserts its row.
        ' Updating a guest note deletes any row. A new client note inserts a row. A new guest note
        ' gets no row.
        If _clientNameValue <> String.Empty Then
            If ClientRadio.Checked = True Then
                Dim recordFound As Boolean = False
                ' An existing register entry is found by TranType "Debit Note" and the text of
                ' noteId. Whether one exists decides between UPDATE and INSERT, so a note never
                ' gets a second register row.
                sql = sql & "Select Id from AccountRegister WHERE "
                sql = sql & "TranType = @TranType and "
                sql = sql & "TranId = @TranId"
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@TranType", "Debit Note")
                        .Parameters.AddWithValue("@TranId", noteId.ToString)
                    End With
                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read = True Then
                            recordFound = True
                        Else
                            recordFound = False
                        End If
                    End Using
                End Using
                sql = String.Empty
                ' The UPDATE rewrites the account, date, description and DrAmt of the matched row,
                ' while the INSERT creates it. Either way, DrAmt is _grandTotal and AccountId is
                ' the client id found earlier.
                If recordFound = True Then
                    sql = sql & "UPDATE AccountRegister" & " "
                    sql = sql & "SET AccountType = @AccountType, "
                    sql = sql & "AccountId = @AccountId, "
                    sql = sql & "TranDate = @TranDate, "
                    sql = sql & "Description = @Description, "
                    sql = sql & "DrAmt = @DrAmt, "
                    sql = sql & "UpdatedBy = @CreatedBy, "
                    sql = sql & "UpdatedOn = @CreatedOn "
                    sql = sql & "where TranType = @TranType and TranId = @TranId"
                Else
                    sql = sql & "INSERT INTO AccountRegister (" & _
                    "AccountType, " & _
                    "AccountId, " & _
                    "TranDate, " & _
                    "Description, " & _
                    "DrAmt, " & _
                    "TranType, " & _
                    "TranId, " & _
                    "CreatedBy, " & _
                    "CreatedOn)" & _
                    " " & _
                    "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                End If

                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", clientId)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DateTimePicker.Value.Date
                        .Parameters.AddWithValue("@Description", description)
                        .Parameters.AddWithValue("@DrAmt", _grandTotal)
                        .Parameters.AddWithValue("@TranType", "Debit Note")
                        .Parameters.AddWithValue("@TranId", noteId.ToString)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 18 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 18")
                        Exit Sub
                    End Try
                End Using
                ' After the client register write, control jumps to the commission section, which
                ' skips the guest delete and the new-note insert below.
                GoTo SR_1
            End If

            ' When an existing note is saved as a guest note, any register row it had is removed,
            ' e.g. when a client note is switched to a guest. sql was reset to empty before the
            ' client branch, so this text stands alone.
            sql = sql & "Delete from AccountRegister WHERE "
            sql = sql & "TranType = @TranType and "
            sql = sql & "TranId = @TranId"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@TranType", "Debit Note")
                    .Parameters.AddWithValue("@TranId", noteId.ToString)
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 19 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 19")
                    Exit Sub
                End Try
            End Using
            GoTo SR_1

        End If


        ' A new client note always gets a fresh register row. A new guest note falls through with
        ' no register write.
        If ClientRadio.Checked = True Then
            sql = sql & "INSERT INTO AccountRegister (" & _
            "AccountType, " & _
            "AccountId, " & _
            "TranDate, " & _
            "Description, " & _
            "DrAmt, " & _
            "TranType, " & _
            "TranId, " & _
            "CreatedBy, " & _
            "CreatedOn)" & _
            " " & _
            "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    .Parameters.AddWithValue("@AccountId", clientId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DateTimePicker.Value.Date
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@DrAmt", _grandTotal)
                    .Parameters.AddWithValue("@TranType", "Debit Note")
                    .Parameters.AddWithValue("@TranId", noteId.ToString)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 20 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 20")
                    Exit Sub
                End Try
            End Using

        End If

SR_1:

        sql = String.Empty
        If _clientNameValue <> String.Empty Then
            ' When updating with no employee key, commission rows for this note are deleted. They
            ' are matched by InvTranId and the exact text "Debit Note (No. X)", which has to be
            ' built the same way in every commission statement for the match to work.
            If _lastInvoiceKey = String.Empty Then
                'Only removal case no new entry
                sql = sql & "Delete from StaffCommissions" & " "
                sql = sql & "WHERE InvTranId = @InvTranId and "
                sql = sql & "Description = @Description"
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@InvTranId", noteId.ToString)
                        .Parameters.AddWithValue("@Description", "Debit Note (No. " & noteNo & ")")
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 21 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 21")
                        Exit Sub
                    End Try
                End Using
            Else
                Dim commission As String = String.Empty
                Dim commissionApplicable As Boolean = True
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        ' The employee must be ACTIVE and have a StaffSalaryMaster row. Only the
                        ' first matching row is read.
                        .CommandText = "Select E.SalesCommApplicable, S.PoSSalesCommType, " & _
                        "S.PoSSalesComm, S.PoSSalesFrom from EmployeeRegister E, StaffSalaryMaster S " & _
                        "where E.EmpId = S.EmpId and E.EmpId = @EmpId and E.Status = 'ACTIVE'"
                        .Parameters.AddWithValue("EmpId", _lastInvoiceKey)
                    End With
                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read = True Then
                            ' Commission applies only when SalesCommApplicable is True and both
                            ' the type and the value are non-null. A null or False at any step
                            ' marks it not applicable.
                            If reader("SalesCommApplicable") Is DBNull.Value = False Then
                                If CBool(reader("SalesCommApplicable")) = True Then
                                    Dim commType As String = String.Empty
                                    Dim commValue As String = String.Empty
                                    If reader("PoSSalesCommType") Is DBNull.Value = False Then
                                        commType = reader("PoSSalesCommType").ToString
                                        If reader("PoSSalesComm") Is DBNull.Value = False Then
                                            commValue = reader("PoSSalesComm").ToString
                                            ' Only "Percentage Basis" produces an amount. Example:
                                            ' gross 1000, discount 100 and rate 5 give (1000 -
                                            ' 100) x 0.05 = 45. Any other type leaves commission
                                            ' empty while commissionApplicable stays True, so
                                            ' below neither a write nor a delete happens.
                                            If commType = "Percentage Basis" Then
                                                Dim commRate As Decimal = CType(commValue, Decimal) / 100
                                                Dim commAmount As Decimal = (_grossAmount - _discount) * commRate
                                                commission = commAmount.ToString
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
                            ' A PoSSalesFrom date later than today turns commission off, and this
                            ' check runs even when the flag checks above have already turned it
                            ' off.
                            If Not reader("PoSSalesFrom") Is DBNull.Value Then
                                If CDate(reader("PoSSalesFrom")) > Now.Date Then
                                    commissionApplicable = False
                                End If
                            End If
                        Else
                            ' With no active employee row, commission is not applicable, which
                            ' leads to the delete branch and removes this note's earlier
                            ' commission.
                            reader.Close()
                            commissionApplicable = False
                        End If
                    End Using
                End Using

                ' An existing commission row for this note and description leads to an UPDATE.
                ' Otherwise a new row is inserted, so a note carries at most one commission row
                ' per description.
                If commissionApplicable = True Then
                    Dim commissionFound As Boolean = False
                    sql = sql & "Select Id from StaffCommissions" & " "
                    sql = sql & "WHERE InvTranId = @InvTranId and "
                    sql = sql & "Description = @Description"
                    Using cmd As New SqlCeCommand
                        With cmd
                            .Transaction = transaction
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@InvTranId", noteId.ToString)
                            .Parameters.AddWithValue("@Description", "Debit Note (No. " & noteNo & ")")
                        End With
                        Using reader As SqlCeDataReader = cmd.ExecuteReader
                            If reader.Read = True Then
                                commissionFound = True
                            Else
                                commissionFound = False
                            End If
                        End Using
                    End Using
                    sql = String.Empty
                    If commissionFound = True Then
                        sql = sql & "UPDATE StaffCommissions" & " "
                        sql = sql & "SET EmpId = @EmpId, "
                        sql = sql & "TranDate = @TranDate, "
                        sql = sql & "Description = @Description, "
                        sql = sql & "Amount = @Amount, "
                        sql = sql & "CommissionEarned = @CommissionEarned, "
                        sql = sql & "FinalAmt = @FinalAmt, "
                        sql = sql & "UpdatedBy = @CreatedBy, "
                        sql = sql & "UpdatedOn = @CreatedOn "
                        sql = sql & "where InvTranId = @InvTranId and Description = @Description"
                    Else
                        sql = sql & "INSERT INTO StaffCommissions (" & _
                        "EmpId, " & _
                        "TranDate, " & _
                        "InvTranId, " & _
                        "InvoiceNo, " & _
                        "Description, " & _
                        "Amount, " & _
                        "CommissionEarned, " & _
                        "FinalAmt, " & _
                        "CreatedBy, " & _
                        "CreatedOn)" & _
                        " " & _
                        "VALUES (@EmpId, @TranDate, @InvTranId, @InvoiceNo, @Description, @Amount, @CommissionEarned, @FinalAmt, @CreatedBy, @CreatedOn)"
                    End If

                    ' The statement is run only when a commission amount was computed. When it is
                    ' empty, the existing row, if any, stays as it was.
                    If commission <> String.Empty Then
                        Using cmd As New SqlCeCommand
                            With cmd
                                .Transaction = transaction
                                .Connection = _connection
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Parameters.AddWithValue("@EmpId", _lastInvoiceKey)
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DateTimePicker.Value.Date
                                .Parameters.AddWithValue("@InvTranId", noteId.ToString)
                                .Parameters.AddWithValue("@InvoiceNo", _invoiceNumber)
                                .Parameters.AddWithValue("@Description", "Debit Note (No. " & noteNo & ")")
                                ' Amount is the gross amount and FinalAmt is the grand total,
                                ' while CommissionEarned is the computed text. The discount
                                ' affects only the commission figure.
                                .Parameters.AddWithValue("@Amount", _grossAmount)
                                .Parameters.AddWithValue("@CommissionEarned", commission)
                                .Parameters.AddWithValue("@FinalAmt", _grandTotal)
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 22 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then _connection.Close()
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 22")
                                Exit Sub
                            End Try
                        End Using
                    End If
                Else
                    ' When commission is not applicable, the note's commission row is deleted, so
                    ' an employee who has become inactive or ineligible loses the earlier entry on
                    ' re-save.
                    sql = String.Empty
                    sql = sql & "Delete from StaffCommissions" & " "
                    sql = sql & "WHERE InvTranId = @InvTranId and "
                    sql = sql & "Description = @Description"
                    Using cmd As New SqlCeCommand
                        With cmd
                            .Transaction = transaction
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Parameters.AddWithValue("@InvTranId", noteId.ToString)
                            .Parameters.AddWithValue("@Description", "Debit Note (No. " & noteNo & ")")
                        End With
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 23 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 23")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If
        Else
            'New Entry of Commission
            If _lastInvoiceKey <> String.Empty Then
                ' A new note runs the same eligibility lookup as an update, but can only insert.
                ' When commission is not applicable, nothing is written.
                Dim commission As String = String.Empty
                Dim commissionApplicable As Boolean = True
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = "Select E.SalesCommApplicable, S.PoSSalesCommType, " & _
                        "S.PoSSalesComm, S.PoSSalesFrom from EmployeeRegister E, StaffSalaryMaster S " & _
                        "where E.EmpId = S.EmpId and E.EmpId = @EmpId and E.Status = 'ACTIVE'"
                        .Parameters.AddWithValue("EmpId", _lastInvoiceKey)
                    End With
                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read = True Then
                            If reader("SalesCommApplicable") Is DBNull.Value = False Then
                                If CBool(reader("SalesCommApplicable")) = True Then
                                    Dim commType As String = String.Empty
                                    Dim commValue As String = String.Empty
                                    If reader("PoSSalesCommType") Is DBNull.Value = False Then
                                        commType = reader("PoSSalesCommType").ToString
                                        If reader("PoSSalesComm") Is DBNull.Value = False Then
                                            commValue = reader("PoSSalesComm").ToString
                                            If commType = "Percentage Basis" Then
                                                Dim commRate As Decimal = CType(commValue, Decimal) / 100
                                                Dim commAmount As Decimal = (_grossAmount - _discount) * commRate
                                                commission = commAmount.ToString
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
                            If Not reader("PoSSalesFrom") Is DBNull.Value Then
                                If CDate(reader("PoSSalesFrom")) > Now.Date Then
                                    commissionApplicable = False
                                End If
                            End If
                        Else
                            reader.Close()
                            commissionApplicable = False
                        End If
                    End Using
                End Using
                If commissionApplicable = True Then
                    sql = String.Empty
                    sql = sql & "INSERT INTO StaffCommissions (" & _
                    "EmpId, " & _
                    "TranDate, " & _
                    "InvTranId, " & _
                    "InvoiceNo, " & _
                    "Description, " & _
                    "Amount, " & _
                    "CommissionEarned, " & _
                    "FinalAmt, " & _
                    "CreatedBy, " & _
                    "CreatedOn)" & _
                    " " & _
                    "VALUES (@EmpId, @TranDate, @InvTranId, @InvoiceNo, @Description, @Amount, @CommissionEarned, @FinalAmt, @CreatedBy, @CreatedOn)"
                    If commission <> String.Empty Then
                        Using cmd As New SqlCeCommand
                            With cmd
                                .Transaction = transaction
                                .Connection = _connection
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Parameters.AddWithValue("@EmpId", _lastInvoiceKey)
                                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DateTimePicker.Value.Date
                                .Parameters.AddWithValue("@InvTranId", noteId.ToString)
                                .Parameters.AddWithValue("@InvoiceNo", _invoiceNumber)
                                .Parameters.AddWithValue("@Description", "Debit Note (No. " & noteNo & ")")
                                .Parameters.AddWithValue("@Amount", _grossAmount)
                                .Parameters.AddWithValue("@CommissionEarned", commission)
                                .Parameters.AddWithValue("@FinalAmt", _grandTotal)
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "DR Save 24 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then _connection.Close()
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Save 24")
                                Exit Sub
                            End Try
                        End Using
                    End If
                End If
            End If
        End If

        ' TCS rows for this note are always deleted first. A new note has none, while an update
        ' gets its old row replaced by the insert below.
        sql = String.Empty
        sql = sql & "Delete from TCSRegister where "
        sql = sql & "TranId = @Id and TranType = 'DEBIT NOTE'"
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@Id", noteId)
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Cr N 32.1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Cr N 32.1")
                Exit Sub
            End Try
        End Using


        ' A TCS row is written only when Defaults.ShowTax is True and _tcsAmount is non-empty.
        ' _tcsAmount is stored as TaxName and is also used to look up the rate.
        If Defaults.ShowTax = True And _tcsAmount <> String.Empty Then
            Dim tcsRate As Decimal = BillingData.GetTcsRate(_tcsAmount)
            sql = String.Empty
            sql = sql & "INSERT INTO TCSRegister ("
            sql = sql & "TranDate, "
            sql = sql & "CustomerName, "
            sql = sql & "DocumentNo, "
            sql = sql & "TranType, "
            sql = sql & "TotalValue, "
            sql = sql & "TotalTaxCollected, "
            sql = sql & "TaxName, "
            sql = sql & "TCSRate, "
            sql = sql & "TranId, "
            sql = sql & "CreatedBy, "
            sql = sql & "CreatedOn, "
            sql = sql & "LinkDocType, "
            sql = sql & "LinkDocId) "
            sql = sql & "VALUES (@TranDate, @CustomerName, @DocumentNo, @TranType, @TotalValue, @TotalTaxCollected, @TaxName, @TCSRate, @TranId, @CreatedBy, @CreatedOn, @LinkDocType, @LinkDocId)"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql

                    .Parameters.AddWithValue("@TranDate", SqlDbType.DateTime).Value = DateTimePicker.Value.Date
                    .Parameters.AddWithValue("@CustomerName", clientName)
                    .Parameters.AddWithValue("@DocumentNo", noteNo)
                    .Parameters.AddWithValue("@TranType", "DEBIT NOTE")
                    ' The taxable value is the grand total minus _cessRate, and _cessRate is
                    ' stored as the tax collected. Example: a grand total of 10100 and _cessRate
                    ' of 100 store TotalValue 10000 and TotalTaxCollected 100.
                    .Parameters.AddWithValue("@TotalValue", _grandTotal - _cessRate)
                    .Parameters.AddWithValue("@TotalTaxCollected", _cessRate)
                    .Parameters.AddWithValue("@TaxName", _tcsAmount)
                    .Parameters.AddWithValue("@TCSRate", tcsRate)
                    .Parameters.AddWithValue("@TranId", noteId)
                    ' The TCS row is linked back to the source invoice through the "INVOICE" link
                    ' type and _invoiceId.
                    .Parameters.AddWithValue("@LinkDocType", "INVOICE")
                    .Parameters.AddWithValue("@LinkDocId", _invoiceId)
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
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice S 32.3")
                    Exit Sub
                End Try
            End Using
        End If

Step4:

        ' Commit is the only point where the changes become permanent. CommitMode.Immediate makes
        ' SQL Server Compact flush them to the database file before the call returns. Any earlier
        ' exit leaves nothing committed.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()

Step10:
        ' After a successful save, the form stores the note number in _productNameValue and
        ' switches flags: a new note sets _isClientMode and an update sets _isEditMode. Each
        ' outcome is logged as a user event.
        If _clientNameValue = String.Empty Then
            _productNameValue = noteNo
            _isClientMode = True
            DatabaseLogging.LogEvent(String.Format("Debit Note No.'{0}' saved successfully", noteNo), "User", "Debit Note Save")
        Else
            _productNameValue = noteNo
            _isEditMode = True
            DatabaseLogging.LogEvent(String.Format("Debit Note No.'{0}' updated successfully", noteNo), "User", "Debit Note Save")
        End If

        ' "Save" closes the form right away without opening the preview.
        If saveMode = "Save" Then
            Me.Close()
            Exit Sub
        End If

        ' The dashboard is given the document type "DEBIT NOTE" and the note id as text for the
        ' preview form to use. The wait cursor is set before the preview opens.
        Me.Cursor = Cursors.WaitCursor : My.Forms.DashboardForm.DocumentType = "DEBIT NOTE" : My.Forms.DashboardForm.DocumentNumber = noteId.ToString : Me.Cursor = Cursors.WaitCursor

        ' The preview opens only when this form has an owner and the preview is not already
        ' visible. The owner's Name chooses the preview's owner, and any name other than the two
        ' listed means no preview is shown.
        If Not Me.Owner Is Nothing Then
            If My.Forms.PrintPreviewForm2.Visible = False Then
                Select Case Me.Owner.Name
                    Case "frmsearchdebitnote"
                        My.Forms.PrintPreviewForm2.Show(My.Forms.SearchDebitNoteForm)
                    Case "frmdashboard"
                        My.Forms.PrintPreviewForm2.Show(My.Forms.DashboardForm)

                End Select

            End If
        End If

        Me.Cursor = Cursors.Default

        ' The cursor is reset and the form closes whether or not a preview was opened.
        Me.Close()

    End Sub

#End Region

End Class
