' Saves a delivery note from the form's fields into a SQL Server Compact database in one
' transaction, and refills the temporary print tables used to preview it. SaveDeliveryNote first
' checks user rights and optional confirmation, then validates required fields, mobile, state,
' total and GSTIN before touching the database. It then opens _connection, takes a note number
' from AppSettings for a new note (or keeps the existing one when editing), writes the register
' row, replaces the item and subtotal rows, and rewrites the Tmp tables. A failing step rolls back
' and logs an event whose source names that step. After the commit it may start a background SMS
' thread, records the saved number, and either closes the form or opens the print preview.
Imports System.Data.SqlServerCe
Imports System.Threading

Partial Public Class DeliveryNoteForm
    Inherits System.Windows.Forms.Form

    Private Sub SaveDeliveryNote(ByVal mode As String)
        ' noteData gathers the note number, customer name, client id and mobile. It feeds the
        ' register, particulars and print rows, and after the commit it becomes the Customer of
        ' the SMS job.
        Dim noteData As New DocumentCustomer
        ' The edition role check applies only to new notes and only while
        ' AccessControl.IsAdminMode is True. Edits of existing notes skip it.
        If _documentNo = String.Empty AndAlso AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("delivery.note") = False Then
                MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' New notes need the "Add" right and edits need the "Update" right. The Yes/No prompt
        ' appears only when DashboardForm.ConfirmActions is True. Answering No leaves without any
        ' change.
        If _documentNo = String.Empty Then
            If UserRights.IsAllowed("delivery_note", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                If DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to save new delivery note?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        Else
            If UserRights.IsAllowed("delivery_note", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                If DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to update delivery note?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' l records whether any required field is empty. Each check sets l and shows its own error
        ' picture instead of returning at once, so every missing field is flagged before the
        ' single message is shown.
        Dim l As Boolean = False
        If Trim(StateComboBox.Text) = "" Then l = True : If Trim(StateComboBox.Text) = "" Then ErrorStatePicture.Visible = True Else ErrorStatePicture.Visible = False
        ' With client entry selected this condition is False, so ErrorClientPicture is hidden
        ' here. The next check then shows it again only when the client combo is empty.
        If GuestRadio.Checked = True And Trim(ClientTextBox.Text) = "" Then l = True : ErrorClientPicture.Visible = True Else ErrorClientPicture.Visible = False
        If ClientRadio.Checked = True And Trim(ClientComboBox.Text) = "" Then l = True : ErrorClientPicture.Visible = True
        ' The mobile number is required only for a registered client. Guest notes may leave it
        ' blank.
        If ClientRadio.Checked = True And Trim(MobileTextBox.Text) = "" Then l = True : ErrorMobilePicture.Visible = True Else ErrorMobilePicture.Visible = False
        If ShippingCheckBox.Checked = True And Trim(ShippingAmountTextBox.Text) = "" Then l = True : ShippingErrorPictureBox.Visible = True Else ShippingErrorPictureBox.Visible = False
        ' The shipping tax rate is required only when shipping is ticked and _gstMode is "GST". In
        ' any other mode an empty rate is accepted.
        If ShippingCheckBox.Checked = True And Trim(ShippingTaxComboBox.Text) = "" And _gstMode = "GST" Then l = True : ShippingTaxErrorPictureBox.Visible = True Else ShippingTaxErrorPictureBox.Visible = False
        If ReferenceCheckBox.Checked = True And Trim(ReferenceTextBox.Text) = "" Then l = True : ErrorDocRefPicture.Visible = True Else ErrorDocRefPicture.Visible = False
        ' Stops before any database work, so a missing field never opens the connection or changes
        ' data.
        If l = True Then MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
        ' At least one grid row is needed. Focus moves to CodeTextBox so the user can add an item
        ' straight away. The rows actually saved are read later from _itemsTable.
        If FirstGrid.RowCount <= 0 Then
            CodeTextBox.Focus()
            MessageBox.Show("Please add atleast one item in delivery note!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The format check runs only when the mobile text is non-empty and Val of it is at least
        ' 6000000000. Val returns 0 for text that starts with letters, so such text skips this
        ' check.
        If Trim(MobileTextBox.Text) <> "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
            If AppUtilities.IsValidMobileNumber(Trim(MobileTextBox.Text)) = False Then
                ErrorMobilePicture.Visible = True
                MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                MobileTextBox.Focus()
                Exit Sub
            Else
                ErrorMobilePicture.Visible = False
            End If
        End If
        ' A typed state must match a list entry. FindStringExact returns a negative index when
        ' nothing matches, which blocks the save.
        If Trim(StateComboBox.Text) <> "" Then
            If StateComboBox.FindStringExact(StateComboBox.Text) < 0 Then
                ErrorStatePicture.Visible = True
                MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                StateComboBox.Focus()
                Exit Sub
            Else
                ErrorStatePicture.Visible = False
            End If
        End If
        ' Only a negative grand total blocks the save. A total of exactly zero is allowed.
        If GrandTotal < 0 Then MessageBox.Show("Total amount cannot be less than zero!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
        ' An invalid GSTIN is a soft error that the user may override. An empty GSTIN is not
        ' checked at all.
        If Trim(ClientGstinTextBox.Text) <> "" AndAlso AppUtilities.IsValidGstin(Trim(ClientGstinTextBox.Text)) = False Then
            If MessageBox.Show("Customer GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' TypeComboBox must have a selection, because ToString is called on SelectedItem. The
        ' value "Non GST" later suppresses the stored GSTIN, item tax rates and the state number
        ' in PoS.
        Dim noteType As String = Me.TypeComboBox.SelectedItem.ToString
        Dim nextSequence As String = String.Empty
        ' Number, name and client id start empty. DocumentNo is filled only after the AppSettings
        ' read for a new note, or from _clientType when editing.
        noteData.DocumentNo = String.Empty
        noteData.CustomerName = String.Empty
        noteData.ClientId = String.Empty
        noteData.MobileNo = Trim(MobileTextBox.Text)
        Dim address As String = Trim(AddressTextBox.Text)
        Dim state As String = Trim(StateComboBox.Text)
        Dim gstin As String = Trim(ClientGstinTextBox.Text).ToUpper
        Dim remarks As String = Trim(RemarksTextBox.Text)
        Dim accountType As String = String.Empty
        Dim accountId As String = String.Empty
        Dim deliveryTerms As String = Trim(DeliveryTermsTextBox.Text)
        Dim docReference As String = String.Empty
        Dim docReferenceNo As String = String.Empty
        Dim shippingTaxRate As String = String.Empty
        ' The reference kind and its upper-cased number are taken only when ReferenceCheckBox is
        ' ticked. Otherwise both stay empty and are later stored as NULL.
        If ReferenceCheckBox.Checked = True Then docReference = ReferenceComboBox.SelectedItem.ToString : docReferenceNo = Trim(ReferenceTextBox.Text).ToUpper Else docReference = String.Empty : docReferenceNo = String.Empty
        ' For a registered client the id is found from the name and mobile, and
        ' ClientRegisterStore.UpdateClientDetails runs before the transaction begins. A later
        ' rollback in this method therefore does not reach that call.
        If ClientRadio.Checked = True Then
            noteData.CustomerName = Trim(ClientComboBox.Text)
            noteData.ClientId = CStr(FindClientId(noteData.CustomerName, noteData.MobileNo))
            accountType = "CLIENT"
            accountId = noteData.ClientId
            ClientRegisterStore.UpdateClientDetails(noteData.ClientId, address, String.Empty, gstin)
            ' When IsPartyAvailable returns True for this client, the save stops and asks for the
            ' account to be enabled. This check runs after the client details call above.
            If DatabaseChecks.IsPartyAvailable(noteData.ClientId, "CLIENT") = True Then
                MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            ' Guest notes leave ClientId, accountType and accountId empty. As a result AccountType
            ' and AccountId are stored as NULL and the ClientRegister update near the end is
            ' skipped.
            noteData.CustomerName = Trim(ClientTextBox.Text)
        End If
        Dim noteId As Integer
        Dim amountWords As String = String.Empty
        ' A total with no fraction goes to the Int32 overload of ConvertAmountToWords and any
        ' other total goes through as it is. For example, 1500 equals Convert.ToInt32(1500), so
        ' the integer form is used. 1500.5 converts to 1500, which differs, so the fractional
        ' value is passed.
        If GrandTotal = Convert.ToInt32(GrandTotal) Then
            amountWords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(GrandTotal))
        Else
            amountWords = AppUtilities.ConvertAmountToWords(GrandTotal)
        End If
        ' The earlier check only tests the shipping text for emptiness. This one rejects a parsed
        ' ShippingCharge of zero or less, so an entry of "0" passes the first check but stops
        ' here.
        If ShippingCheckBox.Checked = True And ShippingCharge <= 0 Then
            ShippingErrorPictureBox.Visible = True
            ShippingAmountTextBox.Focus()
            MessageBox.Show("Enter Valid Shipping Amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ShippingErrorPictureBox.Visible = False
        End If
        ' The shipping tax rate is kept only when its numeric value is above zero. A rate of "0"
        ' or a blank stays empty and is stored as NULL.
        If Val(ShippingTaxComboBox.Text) > 0 Then
            shippingTaxRate = Trim(ShippingTaxComboBox.Text)
        End If
        Dim sql As String = String.Empty
        ' From here on, every command uses _connection with this transaction. On failure, a
        ' handler rolls back, closes the connection if it is still open, shows a message and logs
        ' the exception with a step tag. If the rollback itself throws, a separate log entry
        ' tagged "RB" is written instead.
        _connection.Open()
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
        ' A new note takes its number from the AppSettings counter and format. The counter
        ' write-back happens inside the same transaction, so the counter advances only if the
        ' whole save commits.
        If _documentNo = String.Empty Then
            Dim resetMonthly As Boolean = False
            ' resetDate stays at Now when DelNoteIDResetDate is NULL, and it is passed to both
            ' template calls below.
            Dim resetDate As Date = Now
            Using j As New SqlCeCommand
                j.Transaction = transaction
                j.Connection = _connection
                j.CommandType = CommandType.Text
                j.CommandText = "Select DelNoteSeq, DelNoteIDFormat, ResetDelNoteSeqMonthly, DelNoteIDResetDate from AppSettings"
                Using i As SqlCeDataReader = j.ExecuteReader
                    ' Only the first AppSettings row is read. An empty table takes the Else
                    ' branch, which rolls back and reports wrong settings.
                    If i.Read = True Then
                        ' A NULL ResetDelNoteSeqMonthly leaves resetMonthly at False.
                        If Not i("ResetDelNoteSeqMonthly") Is DBNull.Value Then
                            If CBool(i("ResetDelNoteSeqMonthly")) = True Then
                                resetMonthly = True
                            Else
                                resetMonthly = False
                            End If
                        End If
                        If Not i("DelNoteIDResetDate") Is DBNull.Value Then
                            resetDate = CDate(i("DelNoteIDResetDate"))
                        End If
                        ' Both the counter and the format must be non-NULL. ExpandTemplate builds
                        ' this note's number from the current counter, and IncrementCounter gives
                        ' the value to store for the next note.
                        If Not i("DelNoteSeq") Is DBNull.Value AndAlso Not i("DelNoteIDFormat") Is DBNull.Value Then
                            noteData.DocumentNo = TemplateFormatter.ExpandTemplate(CStr(i("DelNoteSeq")), CStr(i("DelNoteIDFormat")), resetMonthly, resetDate)
                            nextSequence = TemplateFormatter.IncrementCounter(CStr(i("DelNoteSeq")), resetMonthly, resetDate)
                        Else
                            ' The reader is closed before the rollback so that no reader stays
                            ' open on the connection when the transaction ends.
                            i.Close()
                            Try
                                transaction.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 1 RB")
                                MessageBox.Show("Incorrect Quotation Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            MessageBox.Show("Incorrect Delivery Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect delivery note settings found!!", "Error", "Del Note Save 1")
                            Exit Sub
                        End If
                    Else
                        i.Close()
                        Try
                            transaction.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 2 RB")
                            MessageBox.Show("Incorrect Delivery Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Incorrect Delivery Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect Delivery Note Settings Found!!", "Error", "Del Note Save 2")
                        Exit Sub
                    End If
                End Using
            End Using
            sql = String.Empty
            ' When monthly reset is on and the next counter is "1", the reset date column is
            ' written along with the counter. In all other cases only DelNoteSeq changes.
            If resetMonthly = True And nextSequence = "1" Then
                sql = "UPDATE AppSettings SET DelNoteSeq = @DelNoteSeq, DelNoteIDResetDate = @DelNoteIDResetDate"
            Else
                sql = "UPDATE AppSettings SET DelNoteSeq = @DelNoteSeq"
            End If
            Using j As New SqlCeCommand
                j.Transaction = transaction
                j.Connection = _connection
                j.CommandType = CommandType.Text
                j.CommandText = sql
                ' The counter is stored as the string that IncrementCounter returned.
                j.Parameters.AddWithValue("@DelNoteSeq", nextSequence)
                ' The reset date is one day past what AppUtilities.GetLastDayOfMonth returns for
                ' today. The plain counter update does not refer to it.
                j.Parameters.AddWithValue("@DelNoteIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                ' If the counter update fails, nothing has been written yet, so the rollback
                ' leaves AppSettings unchanged.
                Try
                    j.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 3")
                    Exit Sub
                End Try
            End Using
        Else
            ' When editing, no counter is allocated and AppSettings is not touched. The note
            ' number is taken from the _clientType field.
            noteData.DocumentNo = _clientType
        End If
        sql = String.Empty
        ' The update matches the row by Id = @Id, taken from _documentNo, and fills UpdatedBy and
        ' UpdatedOn from the @CreatedBy and @CreatedOn values. DocTaxMethod appears only in the
        ' insert, so it is set when the note is created and not on later edits.
        If _documentNo = String.Empty Then
            sql += "INSERT INTO DeliveryNoteRegister (NoteType, NoteNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, ShippingDate, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, ShippingAmt, RoundOff, DiscountAmt, TotalAmount, Remarks, AccountType, AccountId, DeliveryTerms, DocReference, DocReferenceNo, DocTaxMethod, ShippingTaxRate, CessAmt, ShippingCessRate, CreatedBy, CreatedOn) "
            sql += "VALUES (@NoteType, @NoteNo, @TranDate, @MobileNo, @ClientName, @State, @Address, @ClientGSTIN, @ShippingDate, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @ShippingAmt, @RoundOff, @DiscountAmt, @TotalAmount, @Remarks, @AccountType, @AccountId, @DeliveryTerms, @DocReference, @DocReferenceNo, @DocTaxMethod, @ShippingTaxRate, @CessAmt, @ShippingCessRate, @CreatedBy, @CreatedOn)"
        Else
            sql += "Update DeliveryNoteRegister set NoteType = @NoteType, NoteNo = @NoteNo, TranDate = @TranDate, ClientName = @ClientName, MobileNo = @MobileNo, State = @State, Address = @Address, ClientGSTIN = @ClientGSTIN, ShippingDate = @ShippingDate, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, SubTotalAmount = @SubTotalAmount, DiscountAmt = @DiscountAmt, TotalAmount = @TotalAmount, AccountType = @AccountType, AccountId = @AccountId, DeliveryTerms = @DeliveryTerms, Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo, ShippingTaxRate = @ShippingTaxRate, CessAmt = @CessAmt, ShippingCessRate = @ShippingCessRate, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
        End If
        ' Parameters are matched by name, so the order they are added in does not matter. The
        ' insert text simply ignores @Id.
        Using j As New SqlCeCommand
            With j
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@NoteType", noteType)
                .Parameters.AddWithValue("@NoteNo", noteData.DocumentNo)
                ' .Date removes the time part, so both dates are stored at midnight.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.Add("@ShippingDate", SqlDbType.DateTime).Value = ValidTillPicker.Value.Date
                .Parameters.AddWithValue("@MobileNo", noteData.MobileNo)
                .Parameters.AddWithValue("@ClientName", noteData.CustomerName)
                .Parameters.AddWithValue("@State", state)
                .Parameters.AddWithValue("@Address", address)
                ' A "Non GST" note stores NULL for ClientGSTIN even if a GSTIN was typed. The
                ' print header below still receives the typed value.
                If noteType = "Non GST" Then
                    .Parameters.AddWithValue("@ClientGSTIN", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ClientGSTIN", gstin)
                End If
                ' Negative sub, CGST, SGST, IGST and grand totals are stored as NULL, while zero
                ' is kept as zero.
                If ItemsTotal < 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", ItemsTotal)
                End If
                If CgstTotal < 0 Then
                    .Parameters.AddWithValue("@CgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CgstAmt", CgstTotal)
                End If
                If SgstTotal < 0 Then
                    .Parameters.AddWithValue("@SgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SgstAmt", SgstTotal)
                End If
                If IgstTotal < 0 Then
                    .Parameters.AddWithValue("@IgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@IgstAmt", IgstTotal)
                End If
                ' Shipping of zero or less is stored as NULL, which is stricter than the totals
                ' above.
                If ShippingCharge <= 0 Then
                    .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAmt", ShippingCharge)
                End If
                ' A discount of zero or less is stored as NULL.
                If DiscountTotal <= 0 Then
                    .Parameters.AddWithValue("@DiscountAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DiscountAmt", DiscountTotal)
                End If
                If GrandTotal < 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", GrandTotal)
                End If
                ' Round-off may be negative and is stored with its sign; for example -0.25 is
                ' kept. Only an exact zero becomes NULL, and cess below follows the same rule.
                If RoundOffAmount = 0 Then
                    .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RoundOff", RoundOffAmount)
                End If
                If CessTotal = 0 Then
                    .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", CessTotal)
                End If
                ' _shippingCessRate is stored as it stands, with no NULL substitution.
                .Parameters.AddWithValue("@ShippingCessRate", _shippingCessRate)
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
                ' A guest note leaves accountType empty, so both account columns become NULL
                ' together.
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
                ' _taxMethod is stored as text here, and it also decides below whether item tax
                ' rates are copied.
                .Parameters.AddWithValue("@DocTaxMethod", _taxMethod.ToString)
                ' The creator and updater columns take Defaults.CompanyName.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                .Parameters.AddWithValue("@Id", _documentNo)
                .Parameters.AddWithValue("@ShowStatus", True)

            End With
            Try
                j.ExecuteNonQuery()
                ' For a new note, the same command and connection then run SELECT @@IDENTITY
                ' straight after the insert to get the new row's Id. For an edit, the Id is
                ' _documentNo. noteId links the particulars and subtotal rows and is the number
                ' passed to the print step.
                If _documentNo = String.Empty Then
                    j.CommandText = "Select @@IDENTITY"
                    noteId = Convert.ToInt32(j.ExecuteScalar)
                Else
                    noteId = CInt(_documentNo)
                End If
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 4")
                Exit Sub
            End Try
        End Using
        ' The Tmp tables hold just the document being printed. They are emptied and refilled
        ' inside the transaction, so a rollback restores their previous contents.
        sql = String.Empty
        sql += "DELETE FROM TmpDocuments"
        Using j As New SqlCeCommand
            j.Transaction = transaction
            j.Connection = _connection
            j.CommandType = CommandType.Text
            j.CommandText = sql
            Try
                j.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 5")
                Exit Sub
            End Try
        End Using
        sql = String.Empty
        sql += "INSERT INTO TmpDocuments (DocumentNo, TranDate, ClientName, MobileNo, Address, State, GSTIN, SubTotalAmount, TotalAmount, UserId, AmtWords, DeliveryTerms, DocumentName, DocLine1Text, DocLine2Text, DocLine1Val, DocLine2Val, PoS) "
        sql += "VALUES (@DocumentNo, @TranDate, @ClientName, @MobileNo, @Address, @State, @GSTIN, @SubTotalAmount, @TotalAmount, @UserId, @AmtWords, @DeliveryTerms, @DocumentName, @DocLine1Text, @DocLine2Text, @DocLine1Val, @DocLine2Val, @PoS)"
        Using j As New SqlCeCommand
            With j
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@DocumentNo", noteData.DocumentNo)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@ClientName", noteData.CustomerName)
                .Parameters.AddWithValue("@MobileNo", noteData.MobileNo)
                .Parameters.AddWithValue("@Address", address)
                ' The typed GSTIN goes to the print header even for a "Non GST" note.
                .Parameters.AddWithValue("@GSTIN", gstin)
                .Parameters.AddWithValue("@State", state)
                If ItemsTotal < 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", ItemsTotal)
                End If
                If GrandTotal < 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", GrandTotal)
                End If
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
                .Parameters.AddWithValue("@AmtWords", amountWords)
                ' Delivery terms are stored here as they stand, including an empty string, while
                ' the register stores NULL for empty terms.
                .Parameters.AddWithValue("@DeliveryTerms", deliveryTerms)
                .Parameters.AddWithValue("@DocumentName", "DELIVERY NOTE")
                .Parameters.AddWithValue("@DocLine1Text", "Shipping Date")
                ' The shipping date is formatted as two-digit day, two-digit month and four-digit
                ' year, joined by hyphens.
                .Parameters.AddWithValue("@DocLine1Val", Format(ValidTillPicker.Value.Date, "dd-MM-yyyy"))
                ' For a GST note, PoS joins BillingData.GetStateNo(state), a hyphen and the state
                ' name. For example, if that call returns "7", PoS becomes "7-" followed by the
                ' state. A "Non GST" note prints the state alone.
                If noteType = "Non GST" Then
                    .Parameters.AddWithValue("@PoS", state)
                Else
                    .Parameters.AddWithValue("@PoS", BillingData.GetStateNo(state) & "-" & state)
                End If
            End With
            Try
                j.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 6 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 6")
                Exit Sub
            End Try
        End Using
        sql = String.Empty
        ' The print item rows from any earlier document are cleared before the new rows are added
        ' in the loop below.
        sql += "DELETE FROM TmpDocumentParticulars"
        Using j As New SqlCeCommand
            j.Transaction = transaction
            j.Connection = _connection
            j.CommandType = CommandType.Text
            j.CommandText = sql
            Try
                j.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 7")
                Exit Sub
            End Try
        End Using
        ' When editing, the old item rows are deleted by NoteTranId and then rewritten from
        ' _itemsTable, so the register keeps exactly the current items.
        If _documentNo <> String.Empty Then
            sql = String.Empty
            sql += "Delete from DeliveryNoteParticulars where NoteTranId = @Id"
            Using j As New SqlCeCommand
                j.Transaction = transaction
                j.Connection = _connection
                j.CommandType = CommandType.Text
                j.CommandText = sql
                j.Parameters.AddWithValue("@Id", _documentNo)
                Try
                    j.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 8 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 8")
                    Exit Sub
                End Try
            End Using
        End If
        ' These per-item holders are reused across loop passes. Each one is reassigned on every
        ' pass before it is bound, including all four tax rates, which are set on every branch.
        Dim serialNo As String = String.Empty
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim printName As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim uiUnit As String = String.Empty
        Dim uiQty As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim discount As String = String.Empty
        Dim amount As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim description As String = String.Empty
        Dim hsn As String = String.Empty
        Dim mrp As String = String.Empty
        Dim cessRate As String = String.Empty
        sql = String.Empty
        sql += "INSERT INTO DeliveryNoteParticulars (NoteTranId, NoteNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, MRP, CessRate, UIUoM, UIQty) "
        sql += "VALUES (@NoteTranId, @NoteNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @MRP, @CessRate, @UIUoM, @UIQty)"
        ' Each _itemsTable row gives one DeliveryNoteParticulars row and one
        ' TmpDocumentParticulars row. The register row keeps the item name and stock unit and
        ' quantity. The print row uses the print name and the display unit and quantity instead.
        For Each i As DataRow In _itemsTable.Rows
            serialNo = i("Id").ToString
            itemId = i("ItemId").ToString
            itemName = i("ItemName").ToString
            ' The print name and HSN are looked up by ItemId for each row, and they are used only
            ' in the print row.
            printName = AppUtilities.GetProductPrintName(i("ItemId").ToString)
            hsn = AppUtilities.GetProductHsn(i("ItemId").ToString)
            unit = i("UoM").ToString
            qty = i("Qty").ToString
            discount = i("DiscountPercent").ToString
            salePrice = i("SalePrice").ToString
            amount = i("TotalPrice").ToString
            description = i("Description").ToString
            mrp = i("MRP").ToString
            uiUnit = i("UIUoM").ToString
            uiQty = i("UIQty").ToString
            ' An empty display unit or quantity falls back to the stock value. For example, an
            ' empty UIUoM with UoM "PCS" becomes "PCS".
            If uiUnit = String.Empty Then uiUnit = unit
            If uiQty = String.Empty Then uiQty = qty

            ' Item tax rates are copied only for GST notes whose _taxMethod is 0 or 1. Every other
            ' case stores empty rates.
            If noteType = "GST" Then
                If _taxMethod = 1 OrElse _taxMethod = 0 Then
                    cgstRate = i("CgstRate").ToString
                    sgstRate = i("SgstRate").ToString
                    igstRate = i("IgstRate").ToString
                    cessRate = i("CessRate").ToString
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
            ' A new command is built and disposed for each item, with the shared SQL text and the
            ' current row's values.
            Using j As New SqlCeCommand
                With j
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@NoteTranId", noteId)
                    .Parameters.AddWithValue("@NoteNo", noteData.DocumentNo)
                    .Parameters.AddWithValue("@ItemSerialNo", serialNo)
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@ItemName", itemName)
                    .Parameters.AddWithValue("@Qty", qty)
                    .Parameters.AddWithValue("@Unit", unit)
                    .Parameters.AddWithValue("@SalePrice", salePrice)
                    .Parameters.AddWithValue("@UIQty", uiQty)
                    .Parameters.AddWithValue("@UIUoM", uiUnit)
                    ' MRP becomes NULL when it is empty or its numeric value is zero. For example,
                    ' "0.00" gives Val 0 and is stored as NULL.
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
                End With
                ' A failure on any item rolls back all item rows already written in this loop,
                ' together with the header and the counter.
                Try
                    j.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 9")
                    Exit Sub
                End Try
            End Using
            ' The description is blanked only for the print row, when the item's print-description
            ' setting is off. This comes after the register insert, so the stored row keeps the
            ' full text.
            If Not AppUtilities.IsPrintDescEnabled(itemId) Then description = String.Empty
            Using j As New SqlCeCommand
                With j
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    ' The print item row has an HSN column but no cess rate column.
                    .CommandText = "INSERT INTO TmpDocumentParticulars (ItemSerialNo, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, HSN, MRP) " _
                        & "VALUES (@ItemSerialNo, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @HSN, @MRP)"
                    .Parameters.AddWithValue("@ItemSerialNo", serialNo)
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
                    .Parameters.AddWithValue("@Amount", amount)
                    .Parameters.AddWithValue("@CGSTRate", cgstRate)
                    .Parameters.AddWithValue("@SGSTRate", sgstRate)
                    .Parameters.AddWithValue("@IGSTRate", igstRate)
                    .Parameters.AddWithValue("@Description", description)
                    .Parameters.AddWithValue("@HSN", hsn)
                End With
                ' A failure here also rolls back the register item row just written for the same
                ' item.
                Try
                    j.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 10 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 10")
                    Exit Sub
                End Try
            End Using
        Next

        ' The print subtotal rows are cleared before being rebuilt from TaxTable.
        sql = String.Empty
        sql += "DELETE FROM TmpDocumentSubTotals"
        Using j As New SqlCeCommand
            j.Transaction = transaction
            j.Connection = _connection
            j.CommandType = CommandType.Text
            j.CommandText = sql
            Try
                j.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    SaveButton.Enabled = True
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 11 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 11")
                Exit Sub
            End Try
        End Using
        ' When editing, the old subtotal rows are deleted by NoteTranId before TaxTable is written
        ' again.
        If _documentNo <> String.Empty Then
            sql = String.Empty
            sql += "Delete from DeliveryNoteSubTotals where NoteTranId = @Id"
            Using j As New SqlCeCommand
                j.Transaction = transaction
                j.Connection = _connection
                j.CommandType = CommandType.Text
                j.CommandText = sql
                j.Parameters.AddWithValue("@Id", _documentNo)
                Try
                    j.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 12 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 12")
                    Exit Sub
                End Try
            End Using
        End If
        sql = String.Empty
        sql += "INSERT INTO DeliveryNoteSubTotals (NoteTranId, NoteNo, TotalName, TotalAmount) "
        sql += "VALUES (@NoteTranId, @NoteNo, @TotalName, @TotalAmount)"
        ' Every TaxTable row is stored in DeliveryNoteSubTotals, with its text and amount bound as
        ' strings and linked by noteId and the note number.
        For Each i As DataRow In TaxTable.Rows
            Using j As New SqlCeCommand
                j.Transaction = transaction
                j.Connection = _connection
                j.CommandType = CommandType.Text
                j.CommandText = sql
                With j
                    .Parameters.AddWithValue("@NoteTranId", noteId)
                    .Parameters.AddWithValue("@NoteNo", noteData.DocumentNo)
                    .Parameters.AddWithValue("@TotalName", i("Text").ToString)
                    .Parameters.AddWithValue("@TotalAmount", i("Amount").ToString)
                End With
                Try
                    j.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 13 RB")
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 13")
                    Exit Sub
                End Try
            End Using
            ' "Sub Total" and "TOTAL AMOUNT" are left out of the print subtotals because the print
            ' header already holds those two amounts. The comparison is case-sensitive, so "Sub
            ' total" would still be copied.
            If i("Text").ToString <> "Sub Total" And i("Text").ToString <> "TOTAL AMOUNT" Then
                Using j As New SqlCeCommand
                    j.Transaction = transaction
                    j.Connection = _connection
                    j.CommandType = CommandType.Text
                    j.CommandText = "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)"
                    With j
                        .Parameters.AddWithValue("@TotalName", i("Text").ToString)
                        .Parameters.AddWithValue("@TotalAmount", i("Amount").ToString)
                    End With
                    Try
                        j.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 14 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 14")
                        Exit Sub
                    End Try
                End Using
            End If
        Next

        ' The client's address, state and GSTIN are written inside the transaction only for a
        ' registered client with a non-empty id. An empty GSTIN is written as an empty string,
        ' which replaces any stored one.
        If ClientRadio.Checked = True And noteData.ClientId <> String.Empty Then
            sql = String.Empty
            sql += "UPDATE ClientRegister SET Address = @Address, State = @State, GSTIN = @GSTIN WHERE ClientId = @ClientId"
            Using j As New SqlCeCommand
                j.Transaction = transaction
                j.Connection = _connection
                j.CommandType = CommandType.Text
                j.CommandText = sql
                With j
                    .Parameters.AddWithValue("@Address", address)
                    .Parameters.AddWithValue("@State", state)
                    .Parameters.AddWithValue("@GSTIN", gstin)
                    .Parameters.AddWithValue("@ClientId", noteData.ClientId)
                End With
                Try
                    j.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Del Note Save 15 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Save 15")
                    Exit Sub
                End Try
            End Using
        End If

        ' CommitMode.Immediate writes the commit to the database file before the call returns.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()
        ' After the commit, sdocid takes the note number. bnew_v marks a new save and bmod_v marks
        ' an edit. SMS is considered only for new notes.
        If _documentNo = String.Empty Then
            sdocid = noteData.DocumentNo
            bnew_v = True
            ' The same mobile threshold as the validation decides whether an SMS is tried.
            If Trim(MobileTextBox.Text) <> "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                If DashboardForm.SmsEnabled = True Then
                    ' With this vendor code and a license, the SMS goes out whenever SMS is
                    ' enabled. Registered clients go through SendWithClient and guests through
                    ' SendWithoutClient, each on a new thread so the form does not wait for the
                    ' send.
                    If Defaults.VendorCode = "HITECH" And DashboardForm.IsLicensed = True Then
                        Dim clientNote As New DocumentSmsJob("Delivery Note Generated")
                        clientNote.Customer = noteData
                        clientNote.AmountText = "Rs " & AppUtilities.FormatAmount(GrandTotal) & "/-"
                        If ClientRadio.Checked = True Then
                            Dim smsThread As New Thread(AddressOf clientNote.SendWithClient)
                            smsThread.Start()
                        Else
                            ' A guest named exactly "Cash" or "CASH" is addressed as "Sir/Madam"
                            ' in the message.
                            If clientNote.Customer.CustomerName = "Cash" OrElse clientNote.Customer.CustomerName = "CASH" Then clientNote.Customer.CustomerName = "Sir/Madam"
                            Dim smsThread As New Thread(AddressOf clientNote.SendWithoutClient)
                            smsThread.Start()
                        End If
                    ElseIf DashboardForm.SmsEnabled = True And DashboardForm.IsLicensed = True Then
                        If BillingData.IsSmsAutoSend("Delivery Note Generated") = True Then
                            Dim notifier As New DocumentSmsJob("Delivery Note Generated")
                            notifier.Customer = noteData
                            notifier.AmountText = "Rs " & AppUtilities.FormatAmount(GrandTotal) & "/-"
                            If ClientRadio.Checked = True Then
                                Dim notifyThread As New Thread(AddressOf notifier.SendWithClient)
                                notifyThread.Start()
                            Else
                                If notifier.Customer.CustomerName = "Cash" OrElse notifier.Customer.CustomerName = "CASH" Then notifier.Customer.CustomerName = "Sir/Madam"
                                Dim notifyThread As New Thread(AddressOf notifier.SendWithoutClient)
                                notifyThread.Start()
                            End If
                        End If
                    End If
                End If
            End If
            ' The log records the note number rather than the register Id.
            DatabaseLogging.LogEvent(String.Format("Delivery Note No.'{0}' saved successfully", noteData.DocumentNo), "User", "Del Note Save")
        Else
            sdocid = noteData.DocumentNo
            bmod_v = True
            DatabaseLogging.LogEvent(String.Format("Delivery Note No.'{0}' updated successfully", noteData.DocumentNo), "User", "Del Note Save")
        End If
        ' In "Save" mode the form closes here, and no print data is prepared.
        If mode = "Save" Then Me.Close() : Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' DocumentNumber carries noteId, the register row Id, not the formatted note number.
        DashboardForm.DocumentType = "DELIVERY NOTE"
        DashboardForm.DocumentNumber = noteId.ToString
        Me.Cursor = Cursors.WaitCursor
        ' The preview opens only when the form has an owner, the preview is not already visible,
        ' and the owner's Name is one of the two listed. It is shown as owned by the matching
        ' form. In any other case the form just closes.
        If Me.Owner IsNot Nothing Then
            If PrintPreviewForm2.Visible = False Then
                Dim ownerName As String = Me.Owner.Name
                Select Case ownerName
                    Case "frmsearchdeliverychallan"
                        PrintPreviewForm2.Show(DeliveryNoteSearchForm)
                    Case "frmdashboard"
                        PrintPreviewForm2.Show(DashboardForm)
                End Select
            End If
        End If
        ' The cursor is reset and the form closes whether or not the preview was opened.
        Me.Cursor = Cursors.Default
        Me.Close()


    End Sub
End Class
