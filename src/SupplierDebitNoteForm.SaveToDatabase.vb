' Saves a supplier debit note from this form to a SQL Server Compact database, either as a new
' note or as an update to the one being edited. Permission and confirmation checks run first, then
' required-field validation; only after that is the shared _sqlConnection opened and a single
' transaction started. A new note takes its number from the counter in AppSettings and advances
' that counter. The header then goes to SuppCrDrNotes, lines from _itemsTable and totals from
' _taxTable are replaced, and a supplier debit is written to AccountRegister and TCSRegister.
' _pendingItemCode chooses between add and update, and each failed step rolls back, closes the
' connection, logs a step tag and exits.
Imports System.Data.SqlServerCe

Partial Public Class SupplierDebitNoteForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' saveAction only changes what happens after a successful commit: the value "Save" shows a
    ''' success message and closes the form, and any other value leaves the form open. Each failure
    ''' path returns early without throwing, so callers cannot tell from the call whether the note
    ''' was saved.
    ''' </summary>
    Private Sub SaveSupplierDebitNote(ByVal saveAction As String)
        ' This gate runs before every other check, so when IsAdminMode is True nothing is
        ' validated, opened or written.
        If AccessControl.IsAdminMode = True Then
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' An empty _pendingItemCode means the form holds a new note, so the "Add" right is
        ' checked. Otherwise the field holds the Id of the stored note and the "Update" right is
        ' needed. The same test selects INSERT or UPDATE throughout the rest of the method.
        If Me._pendingItemCode = String.Empty Then
            If UserRights.IsAllowed("purchase_debit_note", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The yes/no prompt appears only when the dashboard's ConfirmActions setting is on.
            ' Answering No leaves before any database work.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to save new supplier debit note?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            If UserRights.IsAllowed("purchase_debit_note", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to update supplier debit note?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' Both required fields are checked before the single message appears, so every missing
        ' field has its error icon shown at the same time.
        Dim hasMissingFields As Boolean = False
        If Trim(StateComboBox.Text) = "" Then
            hasMissingFields = True
            If Trim(StateComboBox.Text) = "" Then StateErrorIcon.Visible = True Else StateErrorIcon.Visible = False
        End If
        ' The vendor icon is cleared here when the field is filled, so an icon left over from an
        ' earlier failed save disappears.
        If Trim(VendorComboBox.Text) = "" Then
            hasMissingFields = True
            ClientErrorIcon.Visible = True
        Else
            ClientErrorIcon.Visible = False
        End If
        If hasMissingFields = True Then
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' At least one grid row is required. Focus moves to the item entry box so the user can add
        ' one straight away.
        If ItemsGrid2.RowCount <= 0 Then
            ItemTextBox.Focus()
            MessageBox.Show("Please add atleast one item in debit note!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Format validation applies only to entries whose numeric value is at least 6000000000. A
        ' ten-digit entry such as 9000000000 is validated, a shorter number such as 12345 passes
        ' through unchecked, and a blank field is allowed.
        If Trim(MobileTextBox.Text) <> "" And Val(Trim(MobileTextBox.Text)) >= 6000000000 Then
            If AppUtilities.IsValidMobileNumber(Trim(MobileTextBox.Text)) = False Then
                MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                MobileTextBox.Focus()
                Exit Sub
            End If
        End If

        ' Free text typed into the state combo is accepted only if it matches one of the list's
        ' entries exactly. A state that is not in the list keeps the error icon and stops the
        ' save.
        If Trim(StateComboBox.Text) <> "" Then
            If StateComboBox.FindStringExact(StateComboBox.Text) < 0 Then
                StateErrorIcon.Visible = True
                MessageBox.Show("Invalid Place of Supply (State)!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                StateComboBox.Focus()
                Exit Sub
            Else
                StateErrorIcon.Visible = False
            End If
        End If

        ' The supplier Id is looked up from the company name typed in the vendor combo. The same
        ' Id later keys both the header row and the AccountRegister entry.
        Dim supplierId As String = BillingData.GetActiveSupplierIdByCompany(Trim(VendorComboBox.Text))
        ' noteType is the selected transaction type as text. A value of "GST" makes each line
        ' carry its tax rates, and the value also starts the ledger description.
        Dim noteType As String = TransactionTypeBox.SelectedItem.ToString
        Dim newSequence As String = String.Empty
        Dim noteNo As String = String.Empty
        Dim supplierName As String = Trim(VendorComboBox.Text)
        Dim mobileNo As String = Trim(MobileTextBox.Text)
        ' Address and GSTIN come from form fields filled elsewhere, not from visible text boxes on
        ' this form.
        Dim address As String = _supplierAddress
        Dim state As String = Trim(StateComboBox.Text)
        Dim gstin As String = _gstin
        Dim remarks As String = Trim(RemarksTextBox.Text)
        ' These four values are never assigned before use, except cessRate inside the item loop.
        ' As a result DocReference, DocReferenceNo and ShippingTaxRate are always written as null.
        Dim docReference As String = String.Empty
        Dim docReferenceNo As String = String.Empty
        Dim shippingTaxRate As String = String.Empty
        Dim cessRate As String = String.Empty

        ' The save stops with the "enable account" message whenever this check returns True for
        ' the supplier Id.
        If DatabaseChecks.IsPartyAvailable(supplierId, "SUPPLIER") = True Then
            MessageBox.Show("Oops!! Supplier account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim noteId As Integer
        Dim sqlText As String = ""

        ' The connection opens only after every validation has passed, so none of the early exits
        ' above leave it open.
        _sqlConnection.Open()

        ' One transaction covers the counter update, the header, the lines, the subtotals, the
        ' ledger row and the TCS rows. A rollback at any step therefore also undoes the counter
        ' increment, and a failed save does not use up a note number.
        Dim transaction As SqlCeTransaction = _sqlConnection.BeginTransaction()

        If Me._pendingItemCode = String.Empty Then
            Dim resetMonthly As Boolean = False
            Dim resetDate As Date = Now
            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                ' Only the first row of AppSettings is read. A missing row, or a null counter or
                ' format, aborts the save as a settings error.
                cmd.CommandText = "Select SuppDRSeq, SuppDRIDFormat, ResetSuppDRSeqMonthly, SuppDRIDResetDate from AppSettings"
                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    If reader.Read Then
                        ' A null ResetSuppDRSeqMonthly leaves resetMonthly False, and a null reset
                        ' date leaves resetDate at the current time.
                        If reader.Item("ResetSuppDRSeqMonthly") IsNot DBNull.Value Then
                            If CBool(reader.Item("ResetSuppDRSeqMonthly")) = True Then
                                resetMonthly = True
                            Else
                                resetMonthly = False
                            End If
                        End If
                        If reader.Item("SuppDRIDResetDate") IsNot DBNull.Value Then
                            resetDate = CDate(reader.Item("SuppDRIDResetDate"))
                        End If
                        If reader.Item("SuppDRSeq") IsNot DBNull.Value AndAlso reader.Item("SuppDRIDFormat") IsNot DBNull.Value Then
                            ' The note number and the next counter value are both derived from the
                            ' same stored counter read inside this transaction, using the same
                            ' reset flag and reset date.
                            noteNo = TemplateFormatter.ExpandTemplate(CStr(reader.Item("SuppDRSeq")), CStr(reader.Item("SuppDRIDFormat")), resetMonthly, resetDate)
                            newSequence = TemplateFormatter.IncrementCounter(CStr(reader.Item("SuppDRSeq")), resetMonthly, resetDate)
                        Else
                            ' The reader is closed before the rollback and the early exit because
                            ' it is still open on the shared connection.
                            reader.Close()
                            Try
                                transaction.Rollback()
                            Catch ex As Exception
                                ' If the rollback itself fails, the method logs the failure and
                                ' shows a settings message from here, and exits without running
                                ' the close below.
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Save 1 RB")
                                MessageBox.Show("Incorrect Supplier Debit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            ' After a successful rollback the connection is closed, the user is
                            ' told, and the step tag "SuppDR Save 1" is logged so failures can be
                            ' told apart in the log.
                            If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                            MessageBox.Show("Incorrect Supplier Debit Note Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect supplier debit note settings found!!", "Error", "SuppDR Save 1")
                            Exit Sub
                        End If
                    Else
                        ' This branch runs when AppSettings has no rows at all. It is handled the
                        ' same way as null settings, but logs the tag "SuppDR Save 2".
                        reader.Close()
                        Try
                            transaction.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Save 2 RB")
                            MessageBox.Show("Incorrect Supplier Debit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                        MessageBox.Show("Incorrect Supplier Debit Note Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect supplier debit note settings found!!", "Error", "SuppDR Save 2")
                        Exit Sub
                    End If
                End Using
            End Using
            sqlText = String.Empty

            ' When monthly reset is on and the counter has come back as "1", the stored reset date
            ' is moved forward as well. It is set to GetLastDayOfMonth(Now) plus one day. In
            ' every other case only the counter is written.
            If resetMonthly = True And newSequence = "1" Then
                ' This is the statement that also rewrites the reset date. Both statements
                ' overwrite the whole AppSettings table, which assumes it holds the single
                ' settings row read above.
                sqlText = "UPDATE AppSettings SET SuppDRIDResetDate = @SuppDRIDResetDate, SuppDRSeq = @SuppDRSeq"
            Else
                sqlText = "UPDATE AppSettings SET SuppDRSeq = @SuppDRSeq"
            End If

            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                ' newSequence is written back as text, which is the form it came back in from
                ' IncrementCounter.
                cmd.Parameters.AddWithValue("@SuppDRSeq", newSequence)
                ' The reset-date parameter is bound in both branches, but the counter-only
                ' statement does not reference it. AddWithValue returns the parameter, and the
                ' .Value assignment replaces the SqlDbType placeholder with the computed date.
                cmd.Parameters.AddWithValue("@SuppDRIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' A failed counter update rolls back the transaction opened above. A later
                        ' save therefore sees the counter as it was before this attempt.
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "SuppDR Save 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Save 3")
                    Exit Sub
                End Try
            End Using
        Else
            ' When editing, the existing number in _lastName is reused, and the counter in
            ' AppSettings is not touched. Editing a note never consumes a new number.
            noteNo = Me._lastName
        End If

        sqlText = String.Empty
        If Me._pendingItemCode = String.Empty Then
            ' The INSERT sets CreatedBy and CreatedOn along with all header fields. The UPDATE
            ' below writes the same parameter values into UpdatedBy and UpdatedOn instead.
            sqlText &= "INSERT INTO SuppCrDrNotes (TranType, NoteType, NoteNo, TranDate, PurchaseBillNo, MobileNo, SupplierId, SupplierName, State, Address, GSTIN, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, CessAmt, ShippingAmt, RoundOff, TotalAmount, Remarks, DocReference, DocReferenceNo, DocTaxMethod, ShippingTaxRate, ShippingCessRate, CreatedBy, CreatedOn, TCS, TCSAmt) "
            sqlText &= "VALUES (@TranType, @NoteType, @NoteNo, @TranDate, @PurchaseBillNo, @MobileNo, @SupplierId, @SupplierName, @State, @Address, @GSTIN, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @CessAmt, @ShippingAmt, @RoundOff, @TotalAmount, @Remarks, @DocReference, @DocReferenceNo, @DocTaxMethod, @ShippingTaxRate, @ShippingCessRate, @CreatedBy, @CreatedOn, @TCS, @TCSAmt)"
        Else
            ' The UPDATE leaves TranType and DocTaxMethod unchanged even though parameters for
            ' them are bound below. It targets the row whose Id equals _pendingItemCode.
            sqlText &= "Update SuppCrDrNotes set NoteType = @NoteType, NoteNo = @NoteNo, TranDate = @TranDate, PurchaseBillNo = @PurchaseBillNo, SupplierId = @SupplierId, SupplierName = @SupplierName, MobileNo = @MobileNo, State = @State, Address = @Address, GSTIN = @GSTIN, CgstAmt = @CgstAmt, SgstAmt = @SgstAmt, IgstAmt = @IgstAmt, CessAmt = @CessAmt, ShippingAmt = @ShippingAmt, RoundOff = @RoundOff, SubTotalAmount = @SubTotalAmount, TotalAmount = @TotalAmount, Remarks = @Remarks, DocReference = @DocReference, DocReferenceNo = @DocReferenceNo, ShippingTaxRate = @ShippingTaxRate, ShippingCessRate = @ShippingCessRate, TCS = @TCS, TCSAmt = @TCSAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
        End If
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _sqlConnection
                .CommandType = CommandType.Text
                .CommandText = sqlText
                ' Every row this method writes to SuppCrDrNotes gets TranType "DEBIT NOTE".
                .Parameters.AddWithValue("@TranType", "DEBIT NOTE")
                .Parameters.AddWithValue("@NoteType", noteType)
                .Parameters.AddWithValue("@NoteNo", noteNo)
                .Parameters.AddWithValue("@PurchaseBillNo", Trim(BillNumberTextBox.Text))
                ' The header keeps the full picker value, including its time part, whereas the
                ' ledger and TCS rows below store only the date.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = NoteDatePicker.Value
                .Parameters.AddWithValue("@MobileNo", mobileNo)
                .Parameters.AddWithValue("@SupplierName", supplierName)
                .Parameters.AddWithValue("@SupplierId", supplierId)
                .Parameters.AddWithValue("@State", state)
                .Parameters.AddWithValue("@Address", address)
                .Parameters.AddWithValue("@GSTIN", gstin)

                ' A zero subtotal is stored as 0 and only a negative one becomes null. For the
                ' tax, shipping and cess amounts that follow, zero is also stored as null; for
                ' example, a CGST total of 0 is written as null.
                If Me._subTotal < 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", Me._subTotal)
                End If

                If Me._cgstTotal <= 0 Then
                    .Parameters.AddWithValue("@CgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CgstAmt", Me._cgstTotal)
                End If

                ' The SgstAmt column receives _amountBeforeTax. It is written as null when that
                ' value is zero or less.
                If Me._amountBeforeTax <= 0 Then
                    .Parameters.AddWithValue("@SgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SgstAmt", Me._amountBeforeTax)
                End If

                If Me._igstTotal <= 0 Then
                    .Parameters.AddWithValue("@IgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@IgstAmt", Me._igstTotal)
                End If

                If Me._additionalCharges <= 0 Then
                    .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAmt", Me._additionalCharges)
                End If

                ' The grand total is written as given when it is zero or more, and as null when it
                ' is negative.
                If Me._grandTotal < 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", Me._grandTotal)
                End If

                ' Round-off is written as null only when it is exactly zero, so a negative
                ' adjustment such as -0.25 is stored as -0.25.
                If Me._grandTotal2 = 0 Then
                    .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RoundOff", Me._grandTotal2)
                End If
                If Me._cessTotal = 0 Then
                    .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", Me._cessTotal)
                End If

                ' TCS fields are filled only when tax display is on and _purchaseTotal is
                ' positive. In that case the TCS column holds the selected TCS combo value and
                ' TCSAmt holds _purchaseTotal; with _purchaseTotal at 0 both are null.
                If Defaults.ShowTax = True Then
                    If Me._purchaseTotal > 0 Then
                        .Parameters.AddWithValue("@TCS", TcsComboBox.SelectedValue)
                        .Parameters.AddWithValue("@TCSAmt", Me._purchaseTotal)
                    Else
                        .Parameters.AddWithValue("@TCS", DBNull.Value)
                        .Parameters.AddWithValue("@TCSAmt", DBNull.Value)
                    End If
                Else
                    .Parameters.AddWithValue("@TCS", DBNull.Value)
                    .Parameters.AddWithValue("@TCSAmt", DBNull.Value)
                End If

                .Parameters.AddWithValue("@ShippingCessRate", Me._shippingCessRate)
                ' An empty remarks string is stored as null rather than as "".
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

                ' DocTaxMethod is taken from _savedSequence as text. Only the INSERT uses it.
                .Parameters.AddWithValue("@DocTaxMethod", Me._savedSequence.ToString)

                ' CreatedBy, and UpdatedBy on edits, hold Defaults.CompanyName.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                ' @Id is bound on both paths. On an insert it holds the empty string and the
                ' INSERT text does not reference it.
                .Parameters.AddWithValue("@Id", Me._pendingItemCode)
            End With
            Try
                cmd.ExecuteNonQuery()
                ' The new row's Id is read with @@IDENTITY on the same connection and transaction,
                ' straight after the insert. noteId then links every lines, subtotals, ledger and
                ' TCS row written below.
                If Me._pendingItemCode = String.Empty Then
                    cmd.CommandText = "Select @@IDENTITY"
                    noteId = Convert.ToInt32(cmd.ExecuteScalar())
                Else
                    ' On an edit the existing Id is reused, so every child row written below
                    ' points at the same note.
                    noteId = CInt(Me._pendingItemCode)
                End If
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "SuppDR Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Save 4")
                Exit Sub
            End Try

        End Using

        ' On an edit, all stored lines are deleted before the form's current lines are inserted.
        ' This replaces the lines rather than merging them, and without it a re-save would
        ' duplicate every line.
        If Me._pendingItemCode <> String.Empty Then    'Delete previous particulars
            sqlText = String.Empty
            sqlText &= "Delete from SuppCrDrNoteParticulars where NoteTranId = @Id"
            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                cmd.Parameters.AddWithValue("@Id", Me._pendingItemCode)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        ' The save button is re-enabled only on this path, where the rollback
                        ' itself failed.
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "SuppDR Save 8 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Save 8")
                    Exit Sub
                End Try
            End Using
        End If

        Dim serialNo As String = String.Empty
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim printName As String = String.Empty
        Dim hsnCode As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim discount As String = String.Empty
        Dim purchasePrice As String = String.Empty
        Dim amount As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim description As String = String.Empty
        Dim sgstRate As String = String.Empty

        sqlText = String.Empty
        sqlText &= "INSERT INTO SuppCrDrNoteParticulars (NoteTranId, NoteNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, PurchasePrice, Amount, CGSTRate, SGSTRate, IGSTRate, CessRate, Discount, Description) "
        sqlText &= "VALUES (@NoteTranId, @NoteNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @PurchasePrice, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @CessRate, @Discount, @Description)"
        ' Each row of _itemsTable becomes one SuppCrDrNoteParticulars row. A fresh command is
        ' built for each row because parameters are added, not reset, on every pass.
        For Each row As DataRow In Me._itemsTable.Rows
            serialNo = row("Id").ToString
            itemId = row("ItemId").ToString
            itemName = row("ItemName").ToString
            printName = AppUtilities.GetProductPrintName(row("ItemId").ToString) '   Description
            hsnCode = AppUtilities.GetProductHsn(row("ItemId").ToString)   'HSN/SAC Code
            unit = row("UoM").ToString
            qty = row("Qty").ToString
            discount = row("DiscountPercent").ToString
            purchasePrice = row("PurchasePrice").ToString
            amount = row("TotalPrice").ToString
            description = row("Description").ToString
            ' Only "GST" notes carry line tax rates. For any other type, DBNull.Value.ToString
            ' yields an empty string, so the four rate parameters are sent as "".
            If noteType = "GST" Then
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

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _sqlConnection
                    .CommandType = CommandType.Text
                    .CommandText = sqlText
                    ' noteId and noteNo are repeated on every line so the lines can be tied to the
                    ' header by Id and by number.
                    .Parameters.AddWithValue("@NoteTranId", noteId)
                    .Parameters.AddWithValue("@NoteNo", noteNo)
                    .Parameters.AddWithValue("@ItemSerialNo", serialNo)
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@ItemName", itemName)
                    ' Quantities, prices, discount and amount are passed as the text of the
                    ' DataRow values, not as numbers.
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
                    ' CreatedBy and CreatedOn are bound here, but the INSERT text above does not
                    ' list them.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    ' One failed line insert rolls back the whole save, including the header and
                    ' the counter update.
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "SuppDR Save 9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Save 9")
                    Exit Sub
                End Try
            End Using
        Next

        ' On an edit, the old subtotal rows are removed for the same reason as the lines, so the
        ' insert loop below leaves exactly the current _taxTable rows.
        If Me._pendingItemCode <> String.Empty Then 'Delete previous notetotals
            sqlText = String.Empty
            sqlText &= "Delete from SuppCrDrNoteSubTotals where NoteTranId = @Id"
            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = _sqlConnection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                cmd.Parameters.AddWithValue("@Id", Me._pendingItemCode)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        SaveButton.Enabled = True
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "SuppDR Save 12 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Save 12")
                    Exit Sub
                End Try
            End Using
        End If

        sqlText = String.Empty
        sqlText &= "INSERT INTO SuppCrDrNoteSubTotals (NoteTranId, NoteNo, TotalName, TotalAmount) "
        sqlText &= "VALUES (@NoteTranId, @NoteNo, @TotalName, @TotalAmount)"
        ' Each _taxTable row is stored as a name/amount pair. Its "Text" column becomes TotalName
        ' and its "Amount" column becomes TotalAmount, both passed as text.
        For Each row As DataRow In Me._taxTable.Rows
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _sqlConnection
                    .CommandType = CommandType.Text
                    .CommandText = sqlText
                    .Parameters.AddWithValue("@NoteTranId", noteId)
                    .Parameters.AddWithValue("@NoteNo", noteNo)
                    .Parameters.AddWithValue("@TotalName", row("Text").ToString)
                    .Parameters.AddWithValue("@TotalAmount", row("Amount").ToString)
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "SuppDR Save 13 RB")
                    End Try
                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Save 13")
                    Exit Sub
                End Try
            End Using
        Next

        ' Example: noteType "GST" and noteNo "DN-5" give "GST Debit Note (No.: DN-5)".
        Dim ledgerDescription As String = String.Format("{0} Debit Note (No.: {1})", noteType, noteNo)

        sqlText = String.Empty
        ' On an edit, the existing ledger row is found by transaction type, note Id, account type
        ' and supplier Id, and its date, description and amount are overwritten. A new note
        ' inserts a fresh row.
        If Me._pendingItemCode <> String.Empty Then
            sqlText &= "Update AccountRegister SET TranDate = @TranDate, Description = @Description, DrAmt = @DrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where TranType = @TranType and TranId = @TranId and AccountType = @AccountType and AccountId = @AccountId"
        Else
            sqlText &= "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            sqlText &= "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
        End If
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _sqlConnection
                .CommandType = CommandType.Text
                .CommandText = sqlText
                .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                .Parameters.AddWithValue("@AccountId", supplierId)
                ' The ledger date drops the time part of the picker value.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = NoteDatePicker.Value.Date
                .Parameters.AddWithValue("@Description", ledgerDescription)
                ' The supplier is debited with _grandTotal, the same figure stored as the header's
                ' TotalAmount.
                .Parameters.AddWithValue("@DrAmt", Me._grandTotal)
                .Parameters.AddWithValue("@TranType", "Supplier Debit Note")
                .Parameters.AddWithValue("@TranId", noteId)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "SuppDR Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Save 4")
                Exit Sub
            End Try
        End Using

        sqlText = String.Empty
        ' Any TCS row for this note Id is removed on both paths. The insert below then adds at
        ' most one row per save, so repeated saves do not pile up TCS entries.
        sqlText &= "Delete from TCSRegister where TranId = @Id and TranType = 'SUPPLIER DEBIT NOTE'"
        Using cmd As New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _sqlConnection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sqlText
            cmd.Parameters.AddWithValue("@Id", noteId)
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
                If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice S 32.1")
                Exit Sub
            End Try
        End Using

        ' A TCS row is written only when tax display is on and a TCS entry other than the first is
        ' selected in the combo. Index 0 counts as no TCS.
        If Defaults.ShowTax = True And TcsComboBox.SelectedIndex > 0 Then
            ' The rate is looked up from the selected TCS value and stored beside the collected
            ' amount.
            Dim tcsRate As Decimal = CDec(BillingData.GetTcsRate(CStr(TcsComboBox.SelectedValue)))
            sqlText = String.Empty
            sqlText &= "INSERT INTO TCSRegister (TranDate, CustomerName, DocumentNo, TranType, TotalValue, TotalTaxCollected, TaxName, TCSRate, TranId, CreatedBy, CreatedOn, LinkDocType, LinkDocId) "
            sqlText &= "VALUES (@TranDate, @CustomerName, @DocumentNo, @TranType, @TotalValue, @TotalTaxCollected, @TaxName, @TCSRate, @TranId, @CreatedBy, @CreatedOn, @LinkDocType, @LinkDocId)"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = transaction
                    .Connection = _sqlConnection
                    .CommandType = CommandType.Text
                    .CommandText = sqlText
                    .Parameters.AddWithValue("@TranDate", SqlDbType.DateTime).Value = NoteDatePicker.Value.Date
                    ' The supplier's name goes into the CustomerName column, because the register
                    ' is shared with other transaction types.
                    .Parameters.AddWithValue("@CustomerName", Trim(VendorComboBox.Text))
                    .Parameters.AddWithValue("@DocumentNo", noteNo)
                    .Parameters.AddWithValue("@TranType", "SUPPLIER DEBIT NOTE")
                    .Parameters.AddWithValue("@TotalValue", Me._grandTotal)
                    ' This parameter is bound, but the INSERT column list does not include it.
                    .Parameters.AddWithValue("@AmountReceived", Me._grandTotal - Me._purchaseTotal)
                    ' The tax collected is _purchaseTotal, the same figure stored as TCSAmt on the
                    ' header.
                    .Parameters.AddWithValue("@TotalTaxCollected", Me._purchaseTotal)
                    .Parameters.AddWithValue("@TaxName", TcsComboBox.SelectedValue)
                    .Parameters.AddWithValue("@TCSRate", tcsRate)
                    .Parameters.AddWithValue("@TranId", noteId)
                    ' A blank purchase bill number leaves the link columns null. Otherwise the row
                    ' links to document type "PURCHASE BILL" with the typed bill number.
                    If Trim(BillNumberTextBox.Text) = "" Then
                        .Parameters.AddWithValue("@LinkDocType", DBNull.Value)
                        .Parameters.AddWithValue("@LinkDocId", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@LinkDocType", "PURCHASE BILL")
                        .Parameters.AddWithValue("@LinkDocId", Trim(BillNumberTextBox.Text))
                    End If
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
                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice S 32.3")
                    Exit Sub
                End Try
            End Using
        End If

        ' The commit uses CommitMode.Immediate, so the data is flushed to the database file at
        ' commit time. The connection is closed straight after so the next save can open it again.
        transaction.Commit(CommitMode.Immediate)
        If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()

        ' After adding, the new Id is stored in _pendingItemCode. A second save from the same form
        ' then takes the update path instead of inserting a duplicate note and using up another
        ' number.
        If Me._pendingItemCode = String.Empty Then
            Me._pendingItemCode = noteId.ToString
            Me._debitNoteNo = noteNo
            Me._isAdded = True
            DatabaseLogging.LogEvent(String.Format("Supplier debit note No.'{0}' saved successfully", noteNo), "User", "SuppCR Save")
        Else
            Me._debitNoteNo = noteNo
            ' After an update the form is marked locked.
            Me._isLocked = True
            DatabaseLogging.LogEvent(String.Format("Supplier debit No.'{0}' updated successfully", noteNo), "User", "SuppCR Save")
        End If

        ' Only the "Save" action confirms success and closes the form. Any other saveAction leaves
        ' the form open with its state updated above.
        If saveAction = "Save" Then
            MessageBox.Show(String.Format("Supplier Debit Note No.'{0}' Added Successfully", noteNo), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If

    End Sub

End Class
