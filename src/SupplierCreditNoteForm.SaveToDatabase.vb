' Writes the supplier credit note held in the form to a SQL Server Compact database as one
' transaction. SaveSupplierCreditNote first checks the edition, the user's rights, the
' confirmation and the required fields, then opens the shared Connection. For a new note it takes
' the next number from the AppSettings counter. It then writes the header row to SuppCrDrNotes,
' replaces the item rows from _itemsTable and the summary rows from _itemsView, writes the
' supplier entry in AccountRegister, and rebuilds the TCSRegister entry before committing. The
' money figures come from form fields such as _subTotal, _cgstTotal, _tcsAmount and _grandTotal,
' which the tax summary recalculation fills, so that summary must reflect the current items before
' this runs.
Imports System.Data.SqlServerCe

Partial Public Class SupplierCreditNoteForm
    Inherits Form

    ''' <summary>
    ''' Saves the note shown in the form. An empty CreditNoteRef means a new note; otherwise it is
    ''' the Id of the note being edited.
    ''' </summary>
    Private Sub SaveSupplierCreditNote(ByVal mode As String)
        ' An IsAdminMode of True ends the save here, before the rights check, any validation or
        ' any database work.
        If AccessControl.IsAdminMode = True Then
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Adding needs the "Add" right and editing needs "Update"; the confirmation prompt appears
        ' only when ConfirmActions is on.
        If CreditNoteRef = String.Empty Then
            ' A new note needs the Add right here. The Update right alone is not enough, unlike
            ' adding an item line, where either right will do.
            If UserRights.IsAllowed("purchase_credit_note", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            ElseIf My.Forms.DashboardForm.ConfirmActions Then
                ' Only an explicit No stops the save. Yes goes on to validation, and nothing on
                ' screen has changed yet.
                If MessageBox.Show("Are you sure to save new supplier credit note?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If
        Else
            ' Editing an existing note is gated on the Update right alone.
            If UserRights.IsAllowed("purchase_credit_note", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            ElseIf My.Forms.DashboardForm.ConfirmActions Then
                If MessageBox.Show("Are you sure to update supplier credit note?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If
        End If

        ' hasError stays False unless a required field below is empty. The later format checks for
        ' mobile and state do not set it; they exit on their own.
        Dim hasError As Boolean = False

        'Place of Supply (State)
        If Trim(StateComboBox.Text) = "" Then
            ' Both required-field checks run before the message, so both error markers can show at
            ' once.
            hasError = True
            ' There is no Else here, so a state marker already shown is hidden only by the
            ' list-match check further down.
            ErrorStatePicture.Visible = True
        End If

        'Supplier
        If Trim(VendorComboBox.Text) = "" Then
            hasError = True
            ' The supplier marker, by contrast, is hidden again as soon as the box has text.
            ErrorClientPicture.Visible = True
        Else
            ErrorClientPicture.Visible = False
        End If

        If hasError = True Then
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Nothing has been opened or written yet, so returning here leaves the database
            ' untouched.
            Exit Sub
        Else
            'Atleast 1 row in Item Particulars
            If ItemsGridView.RowCount <= 0 Then
                ' Focus moves to the item box before the message, so the user can type a product
                ' straight after closing it.
                ItemTextBox.Focus()
                MessageBox.Show("Please add atleast one item in credit note!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'Mobile Number
            If Trim(MobileTextBox.Text) <> "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
                ' Only text whose Val is at least 6000000000 reaches this format check. For
                ' example, 9876543210 is checked, while 5123456789, or text that Val reads as 0,
                ' passes unchecked.
                If AppUtilities.IsValidMobileNumber(Trim(MobileTextBox.Text)) = False Then
                    MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    MobileTextBox.Focus()
                    Exit Sub
                End If
            End If

            'Place of Supply (State)
            If Trim(StateComboBox.Text) <> "" Then
                ' FindStringExact ignores case and returns -1 when the typed text matches no list
                ' entry, so free text that only looks like a state is rejected.
                If StateComboBox.FindStringExact(StateComboBox.Text) < 0 Then
                    ' The marker is shown again because a state that is filled in but not listed
                    ' got past the required-field check above.
                    ErrorStatePicture.Visible = True
                    MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    StateComboBox.Focus()
                    Exit Sub
                Else
                    ' Only a state that matches a list entry clears the marker.
                    ErrorStatePicture.Visible = False
                End If
            End If

        End If

        ' The supplier Id is looked up from the typed company name. It is used for the
        ' availability check, as SupplierId on the note and as AccountId in the ledger.
        Dim supplierId As String = BillingData.GetActiveSupplierIdByCompany(Trim(VendorComboBox.Text))
        ' TypeComboBox must have a selection; if SelectedItem is Nothing this line throws before
        ' any connection is opened.
        Dim noteType As String = TypeComboBox.SelectedItem.ToString
        ' nextSeq is filled only on the new-note path, from the counter read inside the
        ' transaction.
        Dim nextSeq As String = String.Empty
        ' noteNumber is either freshly generated or copied from NoteNo. It is stored on the
        ' header, on every item row, on every subtotal row and on the TCS entry.
        Dim noteNumber As String = String.Empty

        Dim supplierName As String = Trim(VendorComboBox.Text)
        Dim mobileNo As String = Trim(MobileTextBox.Text)
        ' Address and GSTIN come from form members, not from text boxes on this form.
        Dim address As String = SupplierAddress
        Dim state As String = Trim(StateComboBox.Text)
        Dim gstin As String = SupplierGstin
        Dim remarks As String = Trim(RemarksTextBox.Text)
        ' These three stay empty in this method, so the DocReference, DocReferenceNo and
        ' ShippingTaxRate columns are written as NULL below.
        Dim docReference As String = String.Empty
        Dim docReferenceNo As String = String.Empty
        Dim shippingTaxRate As String = String.Empty

        ' This check runs before the connection opens, so leaving here needs no rollback.
        If DatabaseChecks.IsPartyAvailable(supplierId, "SUPPLIER") = True Then
            ' The save continues only when IsPartyAvailable returns False for this supplier Id
            ' with the SUPPLIER party type.
            MessageBox.Show("Oops!! Supplier account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' noteId is the header row's database Id. It comes from @@IDENTITY on insert and from
            ' CreditNoteRef on edit.
            Dim noteId As Integer
            Dim sql As String = String.Empty

            ' The connection is opened only after every check has passed, so the earlier exits
            ' have nothing to close.
            Connection.Open()
            ' Every write below runs on tran, including the sequence bump, so a failed step that
            ' rolls back also returns the note counter to its previous value and leaves no partial
            ' note, items or ledger rows.
            Dim tran As SqlCeTransaction = Connection.BeginTransaction()

            ' These defaults apply when the matching AppSettings column is NULL: no monthly reset,
            ' and the current time as the reset date.
            Dim resetMonthly As Boolean = False
            Dim resetDate As Date = Now
            ' Only a new note takes a number from the counter. An edit skips this whole block.
            If CreditNoteRef = String.Empty Then
                'Generating Supplier Credit Note No.
                Using cmd = New SqlCeCommand
                    ' The read joins tran, so it runs in the same transaction as the counter
                    ' update that follows.
                    cmd.Transaction = tran
                    cmd.Connection = Connection
                    cmd.CommandType = CommandType.Text
                    ' Only the first AppSettings row is read. If there is no row, or either column
                    ' is NULL, the transaction is rolled back and the save stops.
                    cmd.CommandText = "Select SuppCRSeq, SuppCRIDFormat, ResetSuppCRSeqMonthly, SuppCRIDResetDate from AppSettings"
                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read Then
                            ' A NULL ResetSuppCRSeqMonthly leaves resetMonthly False. Otherwise
                            ' CBool of the stored value decides.
                            If reader("ResetSuppCRSeqMonthly") IsNot DBNull.Value Then
                                If CBool(reader("ResetSuppCRSeqMonthly")) = True Then
                                    resetMonthly = True
                                Else
                                    resetMonthly = False
                                End If
                            End If
                            If reader("SuppCRIDResetDate") IsNot DBNull.Value Then
                                ' A stored reset date replaces Now, and both reset values are
                                ' passed to the two template calls below.
                                resetDate = CDate(reader("SuppCRIDResetDate"))
                            End If
                            If reader("SuppCRSeq") IsNot DBNull.Value AndAlso reader("SuppCRIDFormat") IsNot DBNull.Value Then
                                ' The number printed on the note comes from the current stored
                                ' SuppCRSeq, and nextSeq is what gets written back, so the stored
                                ' value always names the next note to be issued.
                                noteNumber = TemplateFormatter.ExpandTemplate(CStr(reader("SuppCRSeq")), CStr(reader("SuppCRIDFormat")), resetMonthly, resetDate)
                                ' nextSeq is also compared with "1" below to decide whether the
                                ' reset date is written back.
                                nextSeq = TemplateFormatter.IncrementCounter(CStr(reader("SuppCRSeq")), resetMonthly, resetDate)
                            Else
                                ' The reader is closed before the rollback rather than left open
                                ' until the end of the Using block.
                                reader.Close()
                                Try
                                    ' A failing rollback is logged and reported, and the method
                                    ' returns from inside this Catch.
                                    tran.Rollback()
                                Catch ex As Exception
                                    ' Only the first 250 characters of the exception text go to
                                    ' the log. The tag names the step that failed, and RB marks a
                                    ' failed rollback.
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppCR Save 1 RB")
                                    MessageBox.Show("Incorrect Supplier Credit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                ' After a rollback that succeeds, the connection is closed before
                                ' the message is shown and the event is logged.
                                If Connection.State = ConnectionState.Open Then Connection.Close()
                                MessageBox.Show("Incorrect Supplier Credit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent("Incorrect supplier credit note settings found!!", "Error", "SuppCR Save 1")
                                Exit Sub
                            End If
                        Else
                            ' This branch covers an AppSettings table with no rows at all.
                            reader.Close()
                            Try
                                tran.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppCR Save 2 RB")
                                MessageBox.Show("Incorrect Supplier Credit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If Connection.State = ConnectionState.Open Then Connection.Close()
                            MessageBox.Show("Incorrect Purchase Order Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect Supplier Credit Note settings found!!", "Error", "SuppCR Save 2")
                            Exit Sub
                        End If
                    End Using
                End Using

                sql = String.Empty
                ' The reset date is moved only when monthly reset is on and the counter has just
                ' restarted at "1"; every other save writes the sequence alone.
                If resetMonthly = True And nextSeq = "1" Then
                    sql = "UPDATE AppSettings SET SuppCRIDResetDate = @SuppCRIDResetDate, SuppCRSeq = @SuppCRSeq"
                Else
                    sql = "UPDATE AppSettings SET SuppCRSeq = @SuppCRSeq"
                End If

                'Update Supplier Credit Note sequence no.
                Using cmd = New SqlCeCommand
                    cmd.Transaction = tran
                    cmd.Connection = Connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    With cmd
                        ' The whole string returned by IncrementCounter becomes the stored
                        ' counter. The statement has no WHERE clause, so it writes every
                        ' AppSettings row.
                        .Parameters.AddWithValue("@SuppCRSeq", nextSeq)
                        ' The stored reset date becomes the day after the last day of this
                        ' month. For example, 15 March gives 31 March plus one day, so 1 April.
                        ' The value is bound on both statements but only written when the counter
                        ' restarts.
                        .Parameters.AddWithValue("@SuppCRIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                    End With
                    Try
                        ' A failure here rolls back before any note row exists, so the counter is
                        ' not advanced and no number is used up.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tran.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SuppCR Save 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then Connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppCR Save 3")
                        Exit Sub
                    End Try
                End Using
            Else
                ' An edited note keeps its stored number, and the sequence in AppSettings is left
                ' unchanged.
                noteNumber = NoteNo
            End If

            'SuppCrDrNotes
            sql = String.Empty

            ' An empty CreditNoteRef selects the insert. The column list and the VALUES list must
            ' stay in the same order.
            If CreditNoteRef = String.Empty Then
                sql += "INSERT INTO SuppCrDrNotes (TranType, NoteType, NoteNo, TranDate, PurchaseBillNo, MobileNo, SupplierId, SupplierName, State, Address, GSTIN, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, CessAmt, ShippingAmt, RoundOff, TotalAmount, Remarks, DocReference, DocReferenceNo, DocTaxMethod, ShippingTaxRate, ShippingCessRate, CreatedBy, CreatedOn, TCS, TCSAmt) "
                sql += "VALUES (@TranType, @NoteType, @NoteNo, @TranDate, @PurchaseBillNo, @MobileNo, @SupplierId, @SupplierName, @State, @Address, @GSTIN, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @CessAmt, @ShippingAmt, @RoundOff, @TotalAmount, @Remarks, @DocReference, @DocReferenceNo, @DocTaxMethod, @ShippingTaxRate, @ShippingCessRate, @CreatedBy, @CreatedOn, @TCS, @TCSAmt)"
            Else
                ' The update path reuses @CreatedBy and @CreatedOn for UpdatedBy and UpdatedOn,
                ' and leaves TranType, DocTaxMethod, CreatedBy and CreatedOn as first saved.
                sql += "Update SuppCrDrNotes set NoteType = @NoteType, NoteNo = @NoteNo, TranDate = @TranDate, PurchaseBillNo = @PurchaseBillNo, SupplierId = @SupplierId, SupplierName = @SupplierName, MobileNo = @MobileNo, State = @State, Address = @Address, GSTIN = @GSTIN, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt, CessAmt = @CessAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, SubTotalAmount = @SubTotalAmount, TotalAmount = @TotalAmount, Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo, ShippingTaxRate = @ShippingTaxRate, ShippingCessRate = @ShippingCessRate, TCS = @TCS, TCSAmt = @TCSAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
            End If
            ' One command carries the parameters for both statements. Names that a statement does
            ' not use, such as @Id on insert, are still bound.
            Using cmd = New SqlCeCommand
                With cmd
                    .Transaction = tran
                    .Connection = Connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@TranType", "CREDIT NOTE")
                    .Parameters.AddWithValue("@NoteType", noteType)
                    .Parameters.AddWithValue("@NoteNo", noteNumber)
                    ' The purchase bill number is trimmed and stored as typed. The same text later
                    ' becomes the link Id on the TCS entry.
                    .Parameters.AddWithValue("@PurchaseBillNo", Trim(BillNoTextBox.Text))
                    ' The note row keeps the picker's full date and time, while the ledger and TCS
                    ' rows use only .Date.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value
                    .Parameters.AddWithValue("@MobileNo", mobileNo)
                    .Parameters.AddWithValue("@SupplierName", supplierName)
                    .Parameters.AddWithValue("@SupplierId", supplierId)
                    .Parameters.AddWithValue("@State", state)
                    .Parameters.AddWithValue("@Address", address)
                    ' Name, state, address and GSTIN are copied onto the note row itself rather
                    ' than referenced through the supplier Id.
                    .Parameters.AddWithValue("@GSTIN", gstin)
                    ' Zero handling differs by column. SubTotalAmount and TotalAmount become NULL
                    ' only when negative, so zero is stored as 0. Tax and shipping become NULL at
                    ' zero or below. RoundOff and CessAmt become NULL only at exactly zero, so
                    ' negatives are kept.
                    If _subTotal < 0 Then
                        .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@SubTotalAmount", _subTotal)
                    End If
                    ' For example, an inter-state note has zero CGST and SGST totals, so both
                    ' columns are NULL and only IgstAmt holds a value.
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
                    ' _extraCharge is saved under ShippingAmt. It is the same value that was added
                    ' to the total during recalculation.
                    If _extraCharge <= 0 Then
                        .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ShippingAmt", _extraCharge)
                    End If
                    ' _grandTotal is the rounded total when round-off is enabled, so TotalAmount
                    ' matches the TOTAL row of the summary.
                    If _grandTotal < 0 Then
                        .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@TotalAmount", _grandTotal)
                    End If
                    ' With round-off on, a total of 100.40 becomes 100 and RoundOff stores -0.40.
                    ' A total that is already whole stores NULL.
                    If _roundOffAmount = 0 Then
                        .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@RoundOff", _roundOffAmount)
                    End If
                    ' _cessTotal is the unrounded sum of each line's TotalPrice times its cess
                    ' rate over 100.
                    If _cessTotal = 0 Then
                        .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@CessAmt", _cessTotal)
                    End If
                    ' TCS columns are filled only when tax is shown and _tcsAmount is above zero;
                    ' otherwise both are NULL.
                    If Defaults.ShowTax = True Then
                        ' _tcsAmount holds the TCS already cut to whole rupees. A computed TCS of
                        ' 0.40 gives 0, so both columns become NULL even though a TCS is selected.
                        If _tcsAmount > 0 Then
                            ' The selected value of the TCS list is stored as the TCS name. The
                            ' TCS entry below uses the same value as TaxName.
                            .Parameters.AddWithValue("@TCS", TcsComboBox.SelectedValue)
                            .Parameters.AddWithValue("@TCSAmt", _tcsAmount)
                        Else
                            .Parameters.AddWithValue("@TCS", DBNull.Value)
                            .Parameters.AddWithValue("@TCSAmt", DBNull.Value)
                        End If
                    Else
                        .Parameters.AddWithValue("@TCS", DBNull.Value)
                        .Parameters.AddWithValue("@TCSAmt", DBNull.Value)
                    End If
                    ' ShippingCessRate is bound as it stands, with no step that turns an empty
                    ' value into NULL.
                    .Parameters.AddWithValue("@ShippingCessRate", ShippingCessRate)
                    ' Blank remarks are stored as NULL rather than as an empty string.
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

                    If shippingTaxRate <> String.Empty Then
                        .Parameters.AddWithValue("@ShippingTaxRate", shippingTaxRate)
                    Else
                        .Parameters.AddWithValue("@ShippingTaxRate", DBNull.Value)
                    End If
                    .Parameters.AddWithValue("@DocTaxMethod", DocTaxMethod.ToString)
                    ' CreatedBy records Defaults.CompanyName, not a name for each user.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    ' The creation time is the clock time of this save. It is separate from the
                    ' note date chosen in DatePicker.
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    ' @Id carries CreditNoteRef as text, and only the update statement refers to
                    ' it.
                    .Parameters.AddWithValue("@Id", CreditNoteRef)
                End With
                Try
                    cmd.ExecuteNonQuery()
                    ' @@IDENTITY is read on the same connection and transaction right after the
                    ' insert; noteId then becomes the NoteTranId or TranId for items, subtotals,
                    ' ledger and TCS rows. On edit CreditNoteRef must parse as an integer.
                    If CreditNoteRef = String.Empty Then
                        ' The same command object runs the identity query, so it stays on the
                        ' connection and transaction of the insert.
                        cmd.CommandText = "Select @@IDENTITY"
                        ' Convert.ToInt32 turns the identity scalar into the integer stored later
                        ' as NoteTranId and TranId.
                        noteId = Convert.ToInt32(cmd.ExecuteScalar)
                    Else
                        noteId = CInt(CreditNoteRef)
                    End If
                Catch ex As Exception
                    Try
                        tran.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SuppCR Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' Once rolled back, the counter bump and the header write are both undone
                    ' before the connection closes.
                    If Connection.State = ConnectionState.Open Then Connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppCR Save 4")
                    Exit Sub
                End Try
            End Using

            ' On edit the stored items are replaced, not merged: all old rows for the note are
            ' deleted and every current row is inserted again below.
            If CreditNoteRef <> String.Empty Then
                ' Only the edit path deletes here, since a new note has no item rows yet.
                sql = String.Empty
                sql += "Delete from SuppCrDrNoteParticulars where NoteTranId = @Id"
                'Item Particulars
                Using cmd = New SqlCeCommand
                    cmd.Transaction = tran
                    cmd.Connection = Connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    With cmd
                        ' @Id is bound from CreditNoteRef, the Id of the note being edited.
                        .Parameters.AddWithValue("@Id", CreditNoteRef)
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tran.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SuppCR Save 8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then Connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppCR Save 8")
                        Exit Sub
                    End Try
                End Using
            End If

            'SuppCrDrNoteParticulars
            Dim serialNo As String = String.Empty
            ' These locals are overwritten for each item row before that row's insert.
            Dim itemId As String = String.Empty
            Dim itemName As String = String.Empty
            Dim unit As String = String.Empty
            ' Quantities, prices and amounts are saved as the text held in the grid row, for
            ' example 2 or 2.5 for Qty.
            Dim qty As String = String.Empty
            Dim purchasePrice As String = String.Empty
            Dim discount As String = String.Empty
            Dim amount As String = String.Empty
            Dim cgstRate As String = String.Empty
            Dim sgstRate As String = String.Empty
            Dim igstRate As String = String.Empty
            Dim description As String = String.Empty
            Dim cessRate As String = String.Empty

            sql = String.Empty

            ' The statement is built once and reused by the command created for each row.
            sql += "INSERT INTO SuppCrDrNoteParticulars (NoteTranId, NoteNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, PurchasePrice, Amount, CGSTRate, SGSTRate, IGSTRate, CessRate, Discount, Description) "
            sql += "VALUES (@NoteTranId, @NoteNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @PurchasePrice, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @CessRate, @Discount, @Description)"

            ' Items are written in _itemsTable row order, so the stored serial numbers follow the
            ' grid.
            For Each itemRow As DataRow In _itemsTable.Rows 'Save Item Particulars
                ' The Id column holds the line's serial number, not a database key.
                serialNo = itemRow("Id").ToString
                itemId = itemRow("ItemId").ToString
                itemName = itemRow("ItemName").ToString
                AppUtilities.GetProductPrintName(itemRow("ItemId").ToString)
                AppUtilities.GetProductHsn(itemRow("ItemId").ToString)
                unit = itemRow("UoM").ToString
                qty = itemRow("Qty").ToString
                ' The discount comes from the DiscountPercent column of the item row.
                discount = itemRow("DiscountPercent").ToString
                purchasePrice = itemRow("PurchasePrice").ToString
                ' Amount stores the line's TotalPrice, the same value the subtotal was summed
                ' from.
                amount = itemRow("TotalPrice").ToString
                description = itemRow("Description").ToString

                ' Rates are copied only for GST notes. Lines on Non GST and Bill of Supply notes
                ' keep no rate values.
                If noteType = "GST" Then
                    ' DataTable column lookup ignores case, so CgstRate reads the CGSTRate column.
                    cgstRate = itemRow("CgstRate").ToString
                    sgstRate = itemRow("SgstRate").ToString
                    igstRate = itemRow("IgstRate").ToString
                    cessRate = itemRow("CessRate").ToString
                Else
                    ' DBNull.Value.ToString returns an empty string, so non-GST notes store empty
                    ' strings in the rate columns rather than NULL.
                    cgstRate = DBNull.Value.ToString
                    sgstRate = DBNull.Value.ToString
                    igstRate = DBNull.Value.ToString
                    cessRate = DBNull.Value.ToString
                End If
                ' A new command per row keeps the parameter list from growing; reusing one command
                ' would add the same parameter names again on every row.
                Using cmd = New SqlCeCommand
                    cmd.Transaction = tran
                    cmd.Connection = Connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    With cmd
                        ' noteId ties each item row to the header row saved above.
                        .Parameters.AddWithValue("@NoteTranId", noteId)
                        .Parameters.AddWithValue("@NoteNo", noteNumber)
                        .Parameters.AddWithValue("@ItemSerialNo", serialNo)
                        .Parameters.AddWithValue("@ItemId", itemId)
                        .Parameters.AddWithValue("@ItemName", itemName)
                        .Parameters.AddWithValue("@Qty", qty)
                        .Parameters.AddWithValue("@Unit", unit)
                        .Parameters.AddWithValue("@PurchasePrice", purchasePrice)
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
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' In this step a failed rollback does not return at once. The lines after
                        ' this Try still close the connection, report and exit.
                        Try
                            tran.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SuppCR Save 9 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        If Connection.State = ConnectionState.Open Then Connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppCR Save 9")
                        Exit Sub
                    End Try
                End Using
            Next

            ' Subtotals are replaced the same way as items: delete all for the note, then insert
            ' the current set.
            If CreditNoteRef <> String.Empty Then
                sql = String.Empty
                sql += "Delete from SuppCrDrNoteSubTotals where NoteTranId = @Id"
                Using cmd = New SqlCeCommand
                    cmd.Transaction = tran
                    cmd.Connection = Connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    With cmd
                        .Parameters.AddWithValue("@Id", CreditNoteRef)
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tran.Rollback()
                        Catch ex2 As Exception
                            SaveButton.Enabled = True
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SuppCR Save 12 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then Connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppCR Save 12")
                        Exit Sub
                    End Try
                End Using
            End If

            sql = String.Empty
            sql += "INSERT INTO SuppCrDrNoteSubTotals (NoteTranId, NoteNo, TotalName, TotalAmount) "
            sql += "VALUES (@NoteTranId, @NoteNo, @TotalName, @TotalAmount)"
            ' _itemsView holds the summary grid as last built, from Sub Total through TOTAL, so
            ' the saved rows are exactly what was on screen. For example, one in-state line of
            ' 100.00 with rates "9" and "9" saves Sub Total 100.00, Add CGST (9%) 9.00, Add SGST
            ' (9%) 9.00 and TOTAL AMOUNT 118.00.
            For Each totalRow As DataRow In _itemsView.Rows
                Using cmd = New SqlCeCommand
                    cmd.Transaction = tran
                    cmd.Connection = Connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    With cmd
                        .Parameters.AddWithValue("@NoteTranId", noteId)
                        .Parameters.AddWithValue("@NoteNo", noteNumber)
                        ' The row's display label is stored as TotalName. The Type code and rate
                        ' columns of the summary row are not saved.
                        .Parameters.AddWithValue("@TotalName", totalRow("Text").ToString)
                        ' The amount is stored as formatted text: 18.00 for a tax row, or a whole
                        ' number in N0 format for the TCS row.
                        .Parameters.AddWithValue("@TotalAmount", totalRow("Amount").ToString)

                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' A failed rollback here is only logged. The close, message and exit
                            ' below still run.
                            tran.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SuppCR Save 13 RB")
                        End Try
                        If Connection.State = ConnectionState.Open Then Connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppCR Save 13")
                        Exit Sub
                    End Try
                End Using
            Next

            ' For example, noteType "GST" and noteNumber "12" give "GST Credit Note (No.: 12)".
            description = String.Format("{0} Credit Note (No.: {1})", noteType, noteNumber)
            'Account Register
            sql = String.Empty
            ' The ledger row is found by TranType, TranId, AccountType and AccountId together, so
            ' all four must equal what the first save wrote for the update to hit that row.
            If CreditNoteRef <> String.Empty Then
                ' On edit, the existing ledger row gets the new date, description and credit
                ' amount.
                sql += "Update AccountRegister SET TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where TranType = @TranType and TranId = @TranId and AccountType = @AccountType and AccountId = @AccountId"
            Else
                ' A new note adds one credit entry against the supplier account.
                sql += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                sql += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
            End If
            Using cmd = New SqlCeCommand
                cmd.Transaction = tran
                cmd.Connection = Connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sql
                With cmd
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", supplierId)
                    ' Only the date part is stored, so the ledger entry carries no time of day.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@Description", description)
                    ' The credit amount is _grandTotal, which already includes TCS, round-off,
                    ' discount and extra charge.
                    .Parameters.AddWithValue("@CrAmt", _grandTotal)
                    .Parameters.AddWithValue("@TranType", "Supplier Credit Note")
                    ' noteId links the ledger row back to the SuppCrDrNotes header.
                    .Parameters.AddWithValue("@TranId", noteId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        tran.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "SuppCR Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Connection.State = ConnectionState.Open Then Connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppCR Save 4")
                    Exit Sub
                End Try
            End Using

            'TCS Register
            sql = String.Empty
            ' The old TCS entry is always deleted, and a new one is inserted only when a TCS is
            ' selected below, so clearing the TCS on edit removes the earlier entry. On a new note
            ' nothing matches yet.
            sql += "Delete from TCSRegister where TranId = @Id and TranType = 'SUPPLIER CREDIT NOTE'"
            Using cmd = New SqlCeCommand
                cmd.Transaction = tran
                cmd.Connection = Connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sql
                With cmd
                    ' noteId is bound so that the delete reaches only the entry for this note.
                    .Parameters.AddWithValue("@Id", noteId)
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        tran.Rollback()
                    Catch ex2 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice S 32.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Connection.State = ConnectionState.Open Then Connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice S 32.1")
                    Exit Sub
                End Try
            End Using

            ' With ShowTax off, no TCS entry is written, and the delete above has already removed
            ' any earlier one.
            If Defaults.ShowTax = True Then
                ' Index 0 counts as no TCS. This entry depends on the selection, while the note
                ' row's TCS columns depend on _tcsAmount being above zero.
                If TcsComboBox.SelectedIndex > 0 Then
                    ' The rate is read again here so it can be stored in TCSRate.
                    Dim tcsRate As Decimal = BillingData.GetTcsRate(TcsComboBox.SelectedValue)
                    'TCSRegister
                    sql = String.Empty
                    ' The entry records the note total, the TCS charged, its name and rate, and
                    ' the optional linked purchase bill.
                    sql += "INSERT INTO TCSRegister (TranDate, CustomerName, DocumentNo, TranType, TotalValue, TotalTaxCollected, TaxName, TCSRate, TranId, CreatedBy, CreatedOn, LinkDocType, LinkDocId) "
                    sql += "VALUES (@TranDate, @CustomerName, @DocumentNo, @TranType, @TotalValue, @TotalTaxCollected, @TaxName, @TCSRate, @TranId, @CreatedBy, @CreatedOn, @LinkDocType, @LinkDocId)"
                    Using cmd = New SqlCeCommand
                        With cmd
                            .Transaction = tran
                            .Connection = Connection
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            ' The TCS entry keeps only the date part of the note date.
                            .Parameters.AddWithValue("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                            ' The supplier name goes into the CustomerName column.
                            .Parameters.AddWithValue("@CustomerName", Trim(VendorComboBox.Text))
                            .Parameters.AddWithValue("@DocumentNo", noteNumber)
                            ' This TranType must match the text in the delete above character for
                            ' character, or an edit would leave the old entry in place. The ledger
                            ' uses a different string, "Supplier Credit Note".
                            .Parameters.AddWithValue("@TranType", "SUPPLIER CREDIT NOTE")
                            ' TotalValue is the full note total with TCS included, while
                            ' TotalTaxCollected is the TCS in whole rupees.
                            .Parameters.AddWithValue("@TotalValue", _grandTotal)
                            .Parameters.AddWithValue("@AmountReceived", _grandTotal - _tcsAmount)
                            .Parameters.AddWithValue("@TotalTaxCollected", _tcsAmount)
                            .Parameters.AddWithValue("@TaxName", TcsComboBox.SelectedValue)
                            .Parameters.AddWithValue("@TCSRate", tcsRate)
                            ' TranId must be noteId so that the delete above can find this entry
                            ' on the next edit.
                            .Parameters.AddWithValue("@TranId", noteId)
                            If Trim(BillNoTextBox.Text) = "" Then
                                .Parameters.AddWithValue("@LinkDocType", DBNull.Value)
                                .Parameters.AddWithValue("@LinkDocId", DBNull.Value)
                            Else
                                ' The purchase bill number text is stored as the linked document
                                ' id. With no bill number, both link columns are NULL.
                                .Parameters.AddWithValue("@LinkDocType", "PURCHASE BILL")
                                .Parameters.AddWithValue("@LinkDocId", Trim(BillNoTextBox.Text))
                            End If
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                tran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice S 32.3 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If Connection.State = ConnectionState.Open Then Connection.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice S 32.3")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If

            ' CommitMode.Immediate flushes the committed changes to the database file before the
            ' call returns.
            tran.Commit(CommitMode.Immediate)

            ' The connection is closed after the commit, since the remaining steps need no
            ' database access.
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If

            ' After a first save CreditNoteRef takes the new Id, so saving again from the same
            ' open form updates this note instead of inserting a second one with a fresh number.
            If CreditNoteRef = String.Empty Then
                CreditNoteRef = noteId.ToString
                ' _creditNoteNo keeps the number just saved, on both the insert and the update
                ' path.
                _creditNoteNo = noteNumber
                ' _isAdded is set only on the insert path. An update sets _isLoaded instead.
                _isAdded = True
                ' The log entry records the saved note number under the User category.
                DatabaseLogging.LogEvent(String.Format("Supplier credit note No.'{0}' saved successfully", noteNumber), "User", "SuppCR Save")
            Else
                _creditNoteNo = noteNumber
                _isLoaded = True
                DatabaseLogging.LogEvent(String.Format("Supplier credit No.'{0}' updated successfully", noteNumber), "User", "SuppCR Save")
            End If

            ' Only the "Save" mode shows the success message and closes the form; any other mode
            ' leaves the form open on the saved note.
            If mode = "Save" Then
                ' The message shows the saved note number just before the form closes.
                MessageBox.Show(String.Format("Supplier Credit Note No.'{0}' Added Successfully", noteNumber), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If
        End If

    End Sub

End Class
