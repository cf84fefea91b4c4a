' Records one expense in SQL Server Compact: it loads the lookup lists, checks the entry, saves it
' in a transaction and can print a voucher. On load the lists are filled, the caller name is taken
' from DashboardForm.CallerForm, and defaultVal takes a snapshot of the fields. Closing compares
' that snapshot with currentVal to warn about unsaved changes. The shared conn field is opened and
' closed around each read, while each save opens its own connection. After a save, srcfrm decides
' whether the form closes or clears itself for the next entry, and printexpense fills
' TmpPaymentReceipt before opening PrintPreviewForm.
Imports System.Text

''' <summary>
''' Adds or edits a single ExpenseRegister row. editid holds the Id of the record being edited; when
''' it is empty the form is in add mode.
''' </summary>
Public Class ExpenseDetailsForm
    ''' <summary>
    ''' Read once when the form is built. It feeds the shared conn and each separate connection
    ''' opened for the ExpenseMaster and ExpenseRegister writes.
    ''' </summary>
    Private connstr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection that each read method opens and closes around its own query. It must be
    ''' closed before the next such method runs, because opening a connection that is already open
    ''' throws.
    ''' </summary>
    Dim conn As New Data.SqlServerCe.SqlCeConnection(connstr)
    ''' <summary>
    ''' Besides picking the mode, it chooses the staff lookup in loadstaff, the UPDATE or INSERT
    ''' statement, and the rights checked ("Update" or "Add").
    ''' </summary>
    Dim editid As String = String.Empty
    ''' <summary>
    ''' Expense name read by Form_Edit_Load. It goes into the window title and into the update log
    ''' message, so that message keeps the name loaded at open time even if the type was changed.
    ''' </summary>
    Dim plan As String = String.Empty
    ''' <summary>
    ''' Caller name copied from DashboardForm.CallerForm at load. The value "Expense Search" makes a
    ''' successful save close the form instead of resetting it.
    ''' </summary>
    Dim srcfrm As String = String.Empty
    ''' <summary>
    ''' Snapshot of the field values at load and after each save. Closing compares it with
    ''' currentstr to spot unsaved edits.
    ''' </summary>
    Dim defstr As New StringBuilder
    Dim currentstr As New StringBuilder

    Private Sub frmexpense_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Reuses the executable's own icon, so this form shows the application icon.
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' When the "global_date_lock" right reports View as allowed, the date picker is locked to
        ' its current value.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If

        ' Only sets the currency symbol label from Defaults.CurrencySymbol.
        loadcurremployee()

        Me.Text = "Add Expense"
        loadexptype()
        loadpaymode()
        loadstaff()
        ' Safe because loadpaymode always adds five fixed entries, so index 0 exists even with no
        ' banks. Save validation rejects index 0, so the user must pick another entry before
        ' saving.
        Me.PayModeComboBox.SelectedIndex = 0

#If False Then
        If frmsearchexpenses.CurrentTranId <> String.Empty Then
            editid = frmsearchexpenses.CurrentTranId
            frmsearchexpenses.CurrentTranId = String.Empty
            srcfrm = DashboardForm.CallerForm
            DashboardForm.CallerForm = String.Empty
            Me.SaveButton.Text = "Update"
            Form_Edit_Load(editid)
        ElseIf DashboardForm.CallerForm <> String.Empty Then
#Else
        ' The caller name is taken and then cleared, so a later open of this form that sets no
        ' caller does not inherit it.
        If DashboardForm.CallerForm <> String.Empty Then
#End If
            srcfrm = DashboardForm.CallerForm
            DashboardForm.CallerForm = String.Empty
        End If

        ' Must run after every list is filled and the default pay mode is set. Otherwise closing
        ' an untouched form would see those defaults as changes.
        defaultVal()
    End Sub

    ''' <summary>
    ''' Joins the field values with no separators, in a fixed order that currentVal must match
    ''' exactly. Because there are no separators, moving characters between neighbouring fields can
    ''' go unnoticed: Amount "12" with PaidTo "3" and Amount "1" with PaidTo "23" both give "123".
    ''' </summary>
    Private Sub defaultVal()
        defstr.Clear()
        defstr.Append(DatePicker.Value.ToString)
        defstr.Append(Trim(ExpenseTypeComboBox.Text))
        defstr.Append(Trim(AmountTextBox.Text))
        defstr.Append(Trim(PaidToTextBox.Text))
        defstr.Append(Trim(RemarksTextBox.Text))
        ' SelectedItem is Nothing when no item is selected (index -1), so the guard avoids a
        ' NullReferenceException.
        If PayModeComboBox.SelectedIndex >= 0 Then
            defstr.Append(Trim(PayModeComboBox.SelectedItem.ToString))
        End If
        defstr.Append(Trim(ChequeNoTextBox.Text))
        defstr.Append(Trim(PaidByComboBox.Text))
    End Sub

    ''' <summary>
    ''' Builds the same string as defaultVal from the current field values. Closing uses it for the
    ''' comparison.
    ''' </summary>
    Private Sub currentVal()
        currentstr.Clear()
        currentstr.Append(DatePicker.Value.ToString)
        currentstr.Append(Trim(ExpenseTypeComboBox.Text))
        currentstr.Append(Trim(AmountTextBox.Text))
        currentstr.Append(Trim(PaidToTextBox.Text))
        currentstr.Append(Trim(RemarksTextBox.Text))
        If PayModeComboBox.SelectedIndex >= 0 Then
            currentstr.Append(Trim(PayModeComboBox.SelectedItem.ToString))
        End If
        currentstr.Append(Trim(ChequeNoTextBox.Text))
        currentstr.Append(Trim(PaidByComboBox.Text))
    End Sub

    Private Sub loadexptype()
        ' Binds the "expense" lookup table, which supplies the Id and ExpenseName columns.
        ExpenseTypeComboBox.DataSource = BillingData.LoadLookupTable("expense")
        ExpenseTypeComboBox.ValueMember = "Id"
        ExpenseTypeComboBox.DisplayMember = "ExpenseName"
        ' Setting a DataSource shows the first row, so the text is cleared to start with no type
        ' chosen.
        ExpenseTypeComboBox.Text = ""
    End Sub

    Private Sub loadstaff()
        ' editid must already be set when this runs for the edit-mode staff list ("paymentstaff")
        ' to be used.
        If editid <> String.Empty Then
            PaidByComboBox.DataSource = BillingData.LoadLookupTable("paymentstaff")
        Else
            PaidByComboBox.DataSource = BillingData.LoadLookupTable("enabledstaff")
        End If
        ' Both value and display are the name, so PaidBy is saved as the staff name, not an id.
        PaidByComboBox.ValueMember = "EmpName"
        PaidByComboBox.DisplayMember = "EmpName"
        PaidByComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Lists the first column of each bank lookup row, then five fixed modes. With two banks the
    ''' items are [bank1, bank2, Cheque, Card Payment, Mobile Wallet, Demand Draft, Bank Transfer].
    ''' </summary>
    Private Sub loadpaymode()
        Dim tmd As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To tmd.Rows.Count - 1
            PayModeComboBox.Items.Add(tmd.Rows(i).Item(0).ToString)
        Next
        PayModeComboBox.Items.Add("Cheque")
        PayModeComboBox.Items.Add("Card Payment")
        PayModeComboBox.Items.Add("Mobile Wallet")
        PayModeComboBox.Items.Add("Demand Draft")
        PayModeComboBox.Items.Add("Bank Transfer")
    End Sub

    Private Sub loadcurremployee()
        CurrencyLabel.Text = Defaults.CurrencySymbol
    End Sub

#Region "Code for Edit"

    ''' <summary>
    ''' Fills the fields from one non-deleted ExpenseRegister row joined to its ExpenseMaster name.
    ''' If no row matches, the fields keep their current values.
    ''' </summary>
    Private Sub Form_Edit_Load(ByVal cid As String)
        conn.Open()
        Dim sql As String = "select E.TranDate, EM.ExpenseName, E.PaidTo, E.Amount, E.Remarks, E.PayMode, E.ChequeNo, E.PaidBy from ExpenseRegister E, ExpenseMaster EM where E.Id = @Id and EM.Id = E.Type and E.Deleted = 0"
        Dim cmd As New Data.SqlServerCe.SqlCeCommand(sql, conn)
        cmd.Parameters.AddWithValue("Id", cid)
        Dim dtr As Data.SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
        If dtr.Read Then
            ' The name sets the combo text, plan and the window title together.
            If dtr("ExpenseName") IsNot DBNull.Value Then
                ExpenseTypeComboBox.Text = dtr("ExpenseName").ToString
                plan = dtr("ExpenseName").ToString
                Me.Text = plan & " - Expense Details"
            End If
            If dtr("TranDate") IsNot DBNull.Value Then
                DatePicker.Value = CDate(dtr("TranDate"))
            End If
            If dtr("PaidTo") IsNot DBNull.Value Then
                PaidToTextBox.Text = dtr("PaidTo").ToString
            End If
            If dtr("Amount") IsNot DBNull.Value Then
                ' The stored decimal is shown through AppUtilities.FormatAmount instead of its raw
                ' ToString.
                AmountTextBox.Text = AppUtilities.FormatAmount(CDec(dtr("Amount")))
            End If
            If dtr("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = dtr("Remarks").ToString
            End If
            If dtr("PayMode") IsNot DBNull.Value Then
                ' FindStringExact returns -1 when the stored mode is no longer in the list, for
                ' example a removed bank. That leaves nothing selected, so save validation will
                ' require a new choice.
                PayModeComboBox.SelectedIndex = PayModeComboBox.FindStringExact(CStr(dtr("PayMode")))
            End If
            If dtr("ChequeNo") IsNot DBNull.Value Then
                ChequeNoTextBox.Text = dtr("ChequeNo").ToString
            End If
            If dtr("PaidBy") IsNot DBNull.Value Then
                ' Set as text, so a stored name that is missing from the current staff list is
                ' still shown.
                PaidByComboBox.Text = dtr("PaidBy").ToString
            End If
        End If
        dtr.Close()
        conn.Close()
        ' Focus goes to the date after loading, where the keyboard entry starts.
        DatePicker.Focus()
    End Sub
#End Region

#Region "Restrict users from entering invalid values in text fields"
    ''' <summary>
    ''' Allows only digits and control keys such as Backspace in the cheque number box.
    ''' </summary>
    Private Sub txtcheqno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ChequeNoTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys and one dot, with at most two digits after the dot.
    ''' </summary>
    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        ElseIf AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Stops a third decimal digit once the caret is after the dot. For "12.34", length 5 minus
        ' dot index 2 is 3, so a digit typed after the dot is refused. With the caret before the
        ' dot (position 1), typing still works and gives "152.34".
        If AmountTextBox.Text.Contains(".") AndAlso (Char.IsNumber(e.KeyChar)) Then
            If ((AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf("."))) Then
                If (AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".")) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Trims and title-cases the free-text name fields. Save calls it first, so the stored names
    ''' are normalised.
    ''' </summary>
    Private Sub txttrim()
        PaidByComboBox.Text = AppUtilities.ToTitleCase(Trim(PaidByComboBox.Text))
        PaidToTextBox.Text = AppUtilities.ToTitleCase(Trim(PaidToTextBox.Text))
        ExpenseTypeComboBox.Text = AppUtilities.ToTitleCase(Trim(ExpenseTypeComboBox.Text))
    End Sub

    ''' <summary>
    ''' After normalising the typed type, checks that it exists and is not deleted. If it does not,
    ''' the user is offered to add it to ExpenseMaster. Answering No clears the text. Lacking the
    ''' "Add" right leaves the text in place, and save then rejects it through ExpenseTypeExists.
    ''' </summary>
    Private Sub cmbexptype_LostFocus(sender As Object, e As System.EventArgs) Handles ExpenseTypeComboBox.LostFocus
        ExpenseTypeComboBox.Text = AppUtilities.ToTitleCase(Trim(ExpenseTypeComboBox.Text))

        Dim ptype = Trim(ExpenseTypeComboBox.Text)

        If ptype <> "" Then
            ' The shared connection is closed on both paths before the insert below, which uses
            ' its own connection cn.
            conn.Open()
            Dim sql As String = "Select ExpenseName from ExpenseMaster where ExpenseName = @ExpenseName and Deleted = 0"
            Dim cmd As New Data.SqlServerCe.SqlCeCommand(sql, conn)
            cmd.Parameters.AddWithValue("ExpenseName", ptype)
            Dim dtr As Data.SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
            If dtr.Read Then
                dtr.Close()
                conn.Close()
                Exit Sub
            End If
            dtr.Close()
            conn.Close()
            If MessageBox.Show("You entered a new expense name '" & ptype & "'" & " which does not exist in database. Do you like to save this expense name?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                ExpenseTypeComboBox.Text = ""
                Exit Sub
            End If

            If Not UserRights.IsAllowed("expense", "Add") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim sqlstr As String = String.Empty
            sqlstr &= "INSERT INTO ExpenseMaster (ExpenseName, CreatedBy, CreatedOn) "
            sqlstr &= "VALUES (@ExpenseName, @CreatedBy, @CreatedOn)"

            ' The new master row is written in its own committed transaction, separate from any
            ' expense save.
            Using cn As New Data.SqlServerCe.SqlCeConnection(connstr)
                cn.Open()
                Dim tx As Data.SqlServerCe.SqlCeTransaction = cn.BeginTransaction()
                Using cmd1 As New Data.SqlServerCe.SqlCeCommand
                    With cmd1
                        .Transaction = tx
                        .Connection = cn
                        .CommandType = CommandType.Text
                        .CommandText = sqlstr
                        .Parameters.AddWithValue("@ExpenseName", ptype)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        Try
                            .ExecuteNonQuery()
                            tx.Commit(SqlServerCe.CommitMode.Immediate)
                            cn.Close()

                            MessageBox.Show("Expense " & "'" & ptype & "'" & " Added Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DatabaseLogging.LogEvent("Expense " & "'" & ptype & "'" & " added successfully", "User", "Expense Save ExpType")

                            ' loadexptype rebinds the list and clears Text, so the typed name is
                            ' kept and put back after the reload.
                            Dim tmpp As String = Trim(ExpenseTypeComboBox.Text)
                            loadexptype()
                            ExpenseTypeComboBox.Text = tmpp
                        Catch ex As Exception
                            Try
                                tx.Rollback()
                            Catch exy As Exception
                                DatabaseLogging.LogEvent(exy.ToString.Substring(0, 250), "Error", "Expense Save ExpType RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If conn.State = ConnectionState.Open Then
                                conn.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Expense Save ExpType")
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        End If
    End Sub

    Private Sub txttrim_LostFocus(sender As Object, e As System.EventArgs) Handles PaidToTextBox.LostFocus
        txttrim()
    End Sub

    Private Sub cmb_leaving(sender As Object, e As System.EventArgs)
        txttrim()
    End Sub

#Region "Buttons Save and Save and Print Click"

    ''' <summary>
    ''' Save and Print go through the same method and differ only in the printmode string.
    ''' </summary>
    Private Sub savedata(sender As System.Object, e As System.EventArgs) Handles SaveButton.Click
        Savedata_method("Save")
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        Savedata_method("Print")
    End Sub

#End Region

    ''' <summary>
    ''' printmode "Print" also prints a voucher after a successful save. Any other value just saves.
    ''' </summary>
    Private Sub Savedata_method(ByVal printmode As String)
        ' When called from the search caller, the add limit and rights are checked before any
        ' validation. The same checks are repeated later for every caller.
        If editid = String.Empty And srcfrm = "Expense Search" Then
            ' Adding is blocked with the limit message when AccessControl reports admin mode and a
            ' staff user together.
            If AccessControl.IsAdminMode AndAlso AccessControl.IsStaffUser() Then
                MessageBox.Show("Oops!! It seems that you have exceeded limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If Not UserRights.IsAllowed("expense", "Add") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        If editid <> String.Empty And srcfrm = "Expense Search" Then
            If Not UserRights.IsAllowed("expense", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' Trims before validation, so fields holding only spaces count as empty.
        txttrim()
        ' Required fields are type, amount, paid-to, paid-by and a pay mode at index above 0.
        ' Remarks and cheque number are optional. Each error icon is set on its own, so every
        ' missing field shows at once.
        If Trim(ExpenseTypeComboBox.Text) = "" OrElse Trim(AmountTextBox.Text) = "" OrElse Trim(PaidToTextBox.Text) = "" OrElse Me.PayModeComboBox.SelectedIndex <= 0 OrElse Trim(PaidByComboBox.Text) = "" Then
            If Trim(ExpenseTypeComboBox.Text) = "" Then
                ExpenseTypeErrorIcon.Visible = True
            Else
                ExpenseTypeErrorIcon.Visible = False
            End If

            If Trim(AmountTextBox.Text) = "" Then
                AmountErrorIcon.Visible = True
            Else
                AmountErrorIcon.Visible = False
            End If

            If Trim(PaidByComboBox.Text) = "" Then
                PaidByErrorIcon.Visible = True
            Else
                PaidByErrorIcon.Visible = False
            End If

            If Me.PayModeComboBox.SelectedIndex <= 0 Then
                PayModeErrorIcon.Visible = True
            Else
                PayModeErrorIcon.Visible = False
            End If

            If Trim(PaidToTextBox.Text) = "" Then
                PaidToErrorIcon.Visible = True
            Else
                PaidToErrorIcon.Visible = False
            End If
            ' The text prompt appears only when ConfirmActions is on. Otherwise the icons alone
            ' signal the problem.
            If DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

        ' All icons are cleared once the required fields are present.
        ExpenseTypeErrorIcon.Visible = False
        AmountErrorIcon.Visible = False
        PaidByErrorIcon.Visible = False
        PayModeErrorIcon.Visible = False
        PaidToErrorIcon.Visible = False

        ' The type may have been typed freely, so it must match a non-deleted ExpenseMaster name
        ' before its Id is looked up.
        If Not ExpenseTypeExists(Trim(ExpenseTypeComboBox.Text)) Then
            ExpenseTypeErrorIcon.Visible = True
            ExpenseTypeComboBox.Focus()
            MessageBox.Show("Invalid Expense Type!!" & Environment.NewLine & Environment.NewLine & "Tip : You may add new plan type through Master >> Expense Master", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ExpenseTypeErrorIcon.Visible = False

        ' The rights check and optional confirmation here apply to every caller, not just the
        ' search form.
        If editid <> String.Empty Then
            If Not UserRights.IsAllowed("expense", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If DashboardForm.ConfirmActions Then
                If MessageBox.Show("Are you sure to update expense?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            If AccessControl.IsAdminMode AndAlso AccessControl.IsStaffUser() Then
                MessageBox.Show("Oops!! It seems that you have exceeded limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If Not UserRights.IsAllowed("expense", "Add") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If DashboardForm.ConfirmActions Then
                If MessageBox.Show("Are you sure to save expense?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' ptype holds the ExpenseMaster Id as a string, and the amount is passed as text. PayMode
        ' and PaidBy take the combo text untrimmed.
        Dim newid As String = String.Empty
        Dim pname As String = Trim(ExpenseTypeComboBox.Text)
        Dim ptype As String = GetExpenseTypeId(Trim(ExpenseTypeComboBox.Text))
        Dim pcost As String = Trim(AmountTextBox.Text)
        Dim ppaidto As String = Trim(PaidToTextBox.Text)
        Dim premarks As String = Trim(RemarksTextBox.Text)
        Dim vpaymode As String = PayModeComboBox.Text
        Dim vcheqbank As String = (Trim(ChequeNoTextBox.Text))
        Dim vstaffname As String = (PaidByComboBox.Text)

        Dim sqlstr As String = String.Empty
        ' The update writes UpdatedBy and UpdatedOn from the same @CreatedBy and @CreatedOn values
        ' the insert uses.
        If editid <> String.Empty Then
            sqlstr &= "Update ExpenseRegister set TranDate = @TranDate, Type = @Type, Amount = @Amount, PaidTo = @PaidTo, Remarks = @Remarks, PayMode = @PayMode, ChequeNo = @ChequeNo, PaidBy = @PaidBy, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
            sqlstr &= "where Id = @Id"
        Else
            sqlstr &= "INSERT INTO ExpenseRegister (TranDate, Type, Amount, PaidTo, Remarks, PayMode, ChequeNo, PaidBy, CreatedBy, CreatedOn) "
            sqlstr &= "VALUES (@TranDate, @Type, @Amount, @PaidTo, @Remarks, @PayMode, @ChequeNo, @PaidBy, @CreatedBy, @CreatedOn)"
        End If

        ' A separate connection keeps this transaction apart from the shared conn that the read
        ' methods open and close.
        Using cn As New Data.SqlServerCe.SqlCeConnection(connstr)
            cn.Open()
            Dim txn As Data.SqlServerCe.SqlCeTransaction = cn.BeginTransaction()
            Using cmd As New Data.SqlServerCe.SqlCeCommand
                With cmd
                    .Transaction = txn
                    .Connection = cn
                    .CommandType = CommandType.Text
                    .CommandText = sqlstr
                    .Parameters.AddWithValue("@Id", editid)
                    ' Only the date part is stored, so a pick at 14:35 is saved as midnight of
                    ' that day. @CreatedOn below keeps the full current time.
                    .Parameters.AddWithValue("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@Type", ptype)
                    .Parameters.AddWithValue("@Amount", pcost)
                    .Parameters.AddWithValue("@PaidTo", ppaidto)
                    .Parameters.AddWithValue("@Remarks", premarks)
                    .Parameters.AddWithValue("@PayMode", vpaymode)
                    .Parameters.AddWithValue("@ChequeNo", vcheqbank)
                    .Parameters.AddWithValue("@PaidBy", vstaffname)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    ' Marks that the commit succeeded. A later failure in logging, printing or
                    ' closing is then only logged, with no rollback.
                    Dim txnDone As Boolean = False
                    Try
                        .ExecuteNonQuery()
                        If editid = String.Empty Then
                            ' @@IDENTITY on the same connection and transaction returns the Id the
                            ' INSERT just generated. Converted, it becomes a numeric string such
                            ' as "57" for printexpense.
                            .CommandText = "Select @@IDENTITY"
                            newid = CStr(Convert.ToInt32(.ExecuteScalar))
                        Else
                            newid = editid
                        End If
                        txn.Commit(SqlServerCe.CommitMode.Immediate)
                        txnDone = True
                        cn.Close()
                        txn.Dispose()
                        cmd.Dispose()
                        cn.Dispose()
                        ' There are three outcomes. A new record from the search caller closes the
                        ' form, and so does an edit from the search caller. Any other caller,
                        ' adding or editing, clears the form and stays open.
                        If editid = String.Empty And srcfrm = "Expense Search" Then
                            ' The snapshot is retaken so that closing right after the save does
                            ' not ask about discarding data that was just saved.
                            defaultVal()
#If False Then
                            frmsearchexpenses.LoadSearch()
#End If
                            DatabaseLogging.LogEvent("Expense " & "'" & pname & "'" & " added successfully", "User", "Expense Save 1")
                            If printmode = "Print" Then
                                Me.Cursor = Cursors.WaitCursor
                                ' Prints before closing because printexpense reads srcfrm and
                                ' Me.Owner to choose the preview owner.
                                printexpense(newid)
                                Me.Cursor = Cursors.Default
                                Me.Close()
                            Else
#If False Then
                                frmsearchexpenses.ShowMessage("You successfully added new '" & pname & "' expense!!")
                                frmsearchexpenses.Focus()
#End If
                                Me.Close()
                            End If
                        ElseIf editid <> String.Empty And srcfrm = "Expense Search" Then
                            defaultVal()
#If False Then
                            frmsearchexpenses.LoadSearch()
#End If
                            ' Logs plan, the name loaded when editing began.
                            DatabaseLogging.LogEvent("Expense " & "'" & plan & "'" & " updated successfully", "User", "Expense Save 2")
                            If printmode = "Print" Then
                                Me.Cursor = Cursors.WaitCursor
                                printexpense(newid)
                                Me.Cursor = Cursors.Default
                                Me.Close()
                            Else
#If False Then
                                frmsearchexpenses.ShowMessage("You successfully updated expense '" & plan & "' !!")
                                frmsearchexpenses.Focus()
#End If
                                Me.Close()
                            End If
                        Else
                            DatabaseLogging.LogEvent("New expense '" & pname & "' saved successfully", "User", "Expense Save")
                            ' Order matters: the fields are cleared first and then snapshotted.
                            ' Snapshotting before the clear would make the empty form look
                            ' changed.
                            defLoad()
                            defaultVal()
                            DatePicker.Focus()
                            If printmode = "Print" Then
                                Me.Cursor = Cursors.WaitCursor
                                printexpense(newid)
                                Me.Cursor = Cursors.Default
                            Else
                                MessageBox.Show("New Expense Saved Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    Catch ex As Exception
                        ' After a commit there is nothing to roll back, so the error is only
                        ' logged.
                        If txnDone Then
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Expense Save")
                            Exit Sub
                        End If
                        ' Rolls back the uncommitted save. If the rollback itself fails, that
                        ' failure is logged and reported instead.
                        Try
                            txn.Rollback()
                            txn.Dispose()
                            cmd.Dispose()
                            cn.Dispose()
                        Catch exy As Exception
                            DatabaseLogging.LogEvent(exy.ToString.Substring(0, 250), "Error", "Expense Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If cn.State = ConnectionState.Open Then
                            cn.Close()
                        End If
                        txn.Dispose()
                        cmd.Dispose()
                        cn.Dispose()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Expense Save")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the fields to a blank new entry. Setting pay mode index 0 raises
    ''' SelectedIndexChanged, which disables and clears the cheque number box.
    ''' </summary>
    Private Sub defLoad()
        DatePicker.Value = Now
        ExpenseTypeComboBox.Text = ""
        AmountTextBox.Text = ""
        PaidToTextBox.Text = ""
        RemarksTextBox.Text = ""
        PayModeComboBox.SelectedIndex = 0
        PaidByComboBox.Text = ""
        ChequeNoTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' True only when a non-deleted ExpenseMaster row has this exact name. It uses the shared
    ''' connection and closes it on both paths.
    ''' </summary>
    Public Function ExpenseTypeExists(ByVal ptype As String) As Boolean
        conn.Open()
        Dim sql As String = "select ExpenseName from ExpenseMaster where ExpenseName = @ExpenseName and Deleted = 0"
        Dim cmd As New Data.SqlServerCe.SqlCeCommand(sql, conn)
        cmd.Parameters.AddWithValue("ExpenseName", ptype)
        Dim dtr As Data.SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
        If dtr.Read Then
            dtr.Close()
            conn.Close()
            ExpenseTypeExists = True
        Else
            dtr.Close()
            conn.Close()
            ExpenseTypeExists = False
        End If
    End Function

    ''' <summary>
    ''' Returns the matching non-deleted Id as a string. It returns an empty string when no row
    ''' matches or the Id is null, and the first row read when several match.
    ''' </summary>
    Public Function GetExpenseTypeId(ByVal ptype As String) As String
        conn.Open()
        Dim sql As String = "select Id from ExpenseMaster where ExpenseName = @ExpenseName and Deleted = 0"
        Dim cmd As New Data.SqlServerCe.SqlCeCommand(sql, conn)
        cmd.Parameters.AddWithValue("ExpenseName", ptype)
        Dim dtr As Data.SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
        If dtr.Read Then
            If dtr("Id") IsNot DBNull.Value Then
                GetExpenseTypeId = dtr("Id").ToString
            Else
                GetExpenseTypeId = String.Empty
            End If
        Else
            GetExpenseTypeId = String.Empty
        End If
        dtr.Close()
        conn.Close()
        cmd.Dispose()
        dtr.Dispose()
    End Function

#Region "Key Down Events"

    ''' <summary>
    ''' Escape closes the form, which still runs the Closing discard prompt. Ctrl+S clicks
    ''' SaveButton, so it follows the same path as a mouse click. The Modifiers test requires
    ''' Control alone, so Ctrl+Shift+S does nothing.
    ''' </summary>
    Private Sub common_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Focus goes back to an owner named "frmsearchexpenses" before closing.
            If Me.Owner IsNot Nothing AndAlso Me.Owner.Name = "frmsearchexpenses" Then
                Me.Owner.Focus()
            End If
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbpaymode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PayModeComboBox.SelectedIndexChanged
        ' Indexes 0 and 1 keep the cheque box disabled. With two banks, index 2 ("Cheque") and
        ' later entries enable it. With no banks, "Cheque" is index 0 and stays disabled.
        If Me.PayModeComboBox.SelectedIndex > 1 Then
            Me.ChequeNoTextBox.Enabled = True
        Else
            Me.ChequeNoTextBox.Enabled = False
            ' Cleared so that a mode without the box saves an empty ChequeNo.
            Me.ChequeNoTextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds currentstr and compares it with the snapshot. Differences prompt before leaving,
    ''' and answering No cancels the close.
    ''' </summary>
    Private Sub frmexpense_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        currentVal()
        If AppUtilities.AreStringBuildersDifferent(defstr, currentstr) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                ' Leaving before the builders are cleared keeps them for the next close attempt.
                Exit Sub
            End If
        Else
            If Me.Owner IsNot Nothing AndAlso Me.Owner.Name = "frmsearchexpenses" Then
                Me.Owner.Focus()
            End If
        End If
        currentstr = Nothing
        defstr = Nothing
    End Sub

    ''' <summary>
    ''' Home, End, Up and Down are swallowed so these keys cannot change the date value.
    ''' </summary>
    Private Sub dtpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Builds a one-row voucher for record rid in TmpPaymentReceipt, then opens PrintPreviewForm as
    ''' an "Expense Voucher". It reads the header and the record on the shared connection, then
    ''' replaces the temp row in one transaction.
    ''' </summary>
    Private Sub printexpense(ByVal rid As String)
        ' If no record is found, these defaults remain: Date Nothing is DateTime.MinValue and the
        ' amount is 0.
        Dim tidt As Date = Nothing
        Dim tdam As Decimal = Nothing
        Dim cname As String = String.Empty
        Dim lid As String = String.Empty
        Dim tlston As String = String.Empty
        Dim tpay As String = String.Empty
        Dim tadrs As String = String.Empty
        Dim tchq As String = String.Empty
        Dim txam As String = String.Empty
        Dim trmk As String = String.Empty
        conn.Open()

        Dim sql As String = "Select GSTCompanyName as CompanyName, GSTAddress as Address from HeaderPrintSetup"
        Dim cmd As New Data.SqlServerCe.SqlCeCommand(sql, conn)
        Dim dtr As Data.SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
        If dtr.Read Then
            If dtr("CompanyName") IsNot DBNull.Value Then
                cname = dtr("CompanyName").ToString
            End If

            If dtr("Address") IsNot DBNull.Value Then
                tadrs = dtr("Address").ToString
            End If
        End If
        dtr.Close()

        ' Falls back to the CompanySetup header when the print header name is empty or still holds
        ' the placeholder text.
        If cname = "" OrElse cname = "company name here ..." Then
            sql = "Select CompanyName, Address from CompanySetup"
            cmd = New Data.SqlServerCe.SqlCeCommand(sql, conn)
            dtr = cmd.ExecuteReader()
            If dtr.Read Then
                If dtr("CompanyName") IsNot DBNull.Value Then
                    cname = dtr("CompanyName").ToString
                End If

                If dtr("Address") IsNot DBNull.Value Then
                    tadrs = dtr("Address").ToString
                End If
            End If
            dtr.Close()
        End If

        Dim psname As String = String.Empty
        sql = "Select EM.ExpenseName, E.Type, E.PaidTo, E.TranDate, E.Remarks, E.Amount, E.PayMode, E.ChequeNo from ExpenseRegister E, ExpenseMaster EM where EM.Id = E.Type and E.Id = @Id"
        cmd = New Data.SqlServerCe.SqlCeCommand(sql, conn)
        cmd.Parameters.AddWithValue("Id", rid)
        dtr = cmd.ExecuteReader()
        If dtr.Read Then
            If dtr("ExpenseName") IsNot DBNull.Value Then
                psname = dtr("ExpenseName").ToString
            End If

            If dtr("Type") IsNot DBNull.Value Then
                lid = dtr("Type").ToString
            End If

            If dtr("TranDate") IsNot DBNull.Value Then
                tidt = CDate(dtr("TranDate"))
            End If

            If dtr("PaidTo") IsNot DBNull.Value Then
                tlston = dtr("PaidTo").ToString
            End If

            If dtr("PayMode") IsNot DBNull.Value Then
                tpay = dtr("PayMode").ToString
            End If

            If dtr("Amount") IsNot DBNull.Value Then
                tdam = CDec(dtr("Amount"))
            Else
                ' A null amount prints as 0.
                tdam = 0D
            End If

            If dtr("Remarks") IsNot DBNull.Value Then
                trmk = dtr("Remarks").ToString
            End If

            If dtr("ChequeNo") IsNot DBNull.Value Then
                tchq = dtr("ChequeNo").ToString
            End If

        End If
        dtr.Close()

        ' A whole amount goes to the converter as an Int32, otherwise as a decimal. 1500.00 equals
        ' Convert.ToInt32 = 1500, so it passes 1500. For 1500.50, Convert.ToInt32 rounds half to
        ' even, giving 1500, which is not equal, so the decimal is passed.
        If tdam = Convert.ToInt32(tdam) Then
            txam = AppUtilities.ConvertAmountToWords(Convert.ToInt32(tdam))
        Else
            txam = AppUtilities.ConvertAmountToWords(tdam)
        End If

        ' The delete and insert share one transaction, so once committed the table holds only this
        ' voucher row.
        Dim maintran As SqlServerCe.SqlCeTransaction = conn.BeginTransaction()
        Dim delqy As String = String.Empty
        delqy &= "Delete from TmpPaymentReceipt"
        Using cmdx As New Data.SqlServerCe.SqlCeCommand
            With cmdx
                .Transaction = maintran
                .Connection = conn
                .CommandType = CommandType.Text
                .CommandText = delqy
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        maintran.Rollback()
                    Catch exy As Exception
                        DatabaseLogging.LogEvent(exy.ToString.Substring(0, 250), "Error", "Expense Save Print 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Expense Save Print 1 RB")
                    Exit Sub
                End Try
            End With
        End Using
        ' The description is the expense name, with any remarks in parentheses, for example "Rent
        ' (office)".
        If trmk = String.Empty Then
            trmk = psname
        Else
            trmk = psname & " (" & trmk & ")"
        End If

        delqy = "INSERT INTO TmpPaymentReceipt (CompanyName, Address, ReceiptNo, TranDate, AmtWords, Amount, Description, PaymentDetails, FullName) "
        delqy &= "VALUES (@CompanyName, @Address, @ReceiptNo, @TranDate, @AmtWords, @Amount, @Description, @PaymentDetails, @FullName)"
        Using cmdx As New Data.SqlServerCe.SqlCeCommand
            With cmdx
                .Transaction = maintran
                .Connection = conn
                .CommandType = CommandType.Text
                .CommandText = delqy
                .Parameters.AddWithValue("@CompanyName", cname)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = tidt
                .Parameters.AddWithValue("@Address", tadrs)
                ' ReceiptNo takes the cheque number, PaymentDetails the pay mode and FullName the
                ' paid-to name.
                .Parameters.AddWithValue("@ReceiptNo", tchq)
                .Parameters.AddWithValue("@AmtWords", txam)
                .Parameters.AddWithValue("@Amount", tdam)
                .Parameters.AddWithValue("@Description", trmk)
                .Parameters.AddWithValue("@PaymentDetails", tpay)
                .Parameters.AddWithValue("@FullName", tlston)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        maintran.Rollback()
                    Catch exy As Exception
                        DatabaseLogging.LogEvent(exy.ToString.Substring(0, 250), "Error", "Expense Save Print 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Expense Save Print 2")
                    Exit Sub
                End Try
            End With
        End Using

        maintran.Commit(SqlServerCe.CommitMode.Immediate)
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If

        ' If the preview is already visible it is not shown again. The search caller path closes
        ' this form after printing, so the preview is owned by this form's owner instead.
        If Not PrintPreviewForm.Visible Then
            With PrintPreviewForm
                ._recordId = String.Empty
                ._documentType = "Expense Voucher"

                If srcfrm = "Expense Search" Then
                    .Show(Me.Owner)
                    .Focus()
                Else
                    .Show(Me)
                    .Focus()
                End If
            End With
        End If

    End Sub
End Class
