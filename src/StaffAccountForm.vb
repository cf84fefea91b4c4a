' Shows and edits one staff record with its salary setup, balance and statement, switching between
' new and existing mode through StaffId. Load checks the view right and fills the lookups. For an
' existing id it calls ReloadAccountDetails and then LoadGrid. Save validates the fields and runs
' one or three statements in a single transaction. Only after a commit does it set StaffId and
' reload both parts, so a failed save leaves the form in its previous mode. HasChanges carries the
' result to the owning staff list when the form closes.
Imports System.Data.SqlServerCe
Imports System.Globalization

''' <summary>
''' The staff account: a staff member's details in EmployeeRegister, the salary and commission
''' setup that invoices and payslips read from StaffSalaryMaster, the account balance, and the
''' statement of the payments and adjustments posted to AccountRegister. It opens on the EmpId
''' handed over in DashboardForm.SelectedId, or empty for a new staff member. The payment and
''' adjustment forms read StaffId, StaffName and AccountDisabled and refresh it after they save.
''' </summary>
Public Class StaffAccountForm
    ''' <summary>
    ''' Read once per form; each method opens and disposes its own connection from it.
    ''' </summary>
    Private ReadOnly _connectionString As String = BillingData.GetConnectionString()

    ''' <summary>EmpId of the open account; empty until a new staff member is saved.</summary>
    Friend StaffId As String = String.Empty
    ''' <summary>
    ''' Set only from a loaded EmployeeRegister row, so it stays empty for an unsaved staff member;
    ''' the title and the close message use it.
    ''' </summary>
    Friend StaffName As String = String.Empty
    ''' <summary>True when the staff status is not ACTIVE; payments and adjustments are refused then.</summary>
    Friend AccountDisabled As Boolean = False
    ''' <summary>Set when the account or its entries changed, so the staff list reloads on close.</summary>
    Friend HasChanges As Boolean = False

    ''' <summary>
    ''' The rights check runs before anything is read, so a user without the view right never loads
    ''' any data.
    ''' </summary>
    Private Sub StaffAccountForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If Not UserRights.IsAllowed("staff", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            ' Me.Close inside Load does not end this handler, so the Return is what stops the
            ' lookups and details from loading.
            Return
        End If

        ' Filled before the details load, though ReloadAccountDetails sets the combo text even
        ' when a stored value is not among these items.
        FillLookup(DesignationComboBox, "designation")
        FillLookup(DepartmentComboBox, "department")
        ' This flag also decides whether Save rewrites StaffSalaryMaster at all.
        SalaryGroupBox.Enabled = UserRights.IsAllowed("staff_salary_setup", "Update")

        ' The id is cleared once read, so the next open without one starts a new staff member.
        StaffId = My.Forms.DashboardForm.SelectedId
        My.Forms.DashboardForm.SelectedId = String.Empty
        ' IsNullOrEmpty also catches Nothing, and the next line turns that into String.Empty so
        ' the new-record test in Save sees an empty id.
        If String.IsNullOrEmpty(StaffId) Then
            StaffId = String.Empty
            Me.Text = "New Staff Information"
            StatusLabel.Text = "UNSAVED"
            ' Payments, adjustments and the device link all need a saved EmpId, so they stay off
            ' until the first save reloads the account.
            PaymentButton.Enabled = False
            AdjustmentButton.Enabled = False
            BiometricButton.Enabled = False
        Else
            ReloadAccountDetails()
            LoadGrid()
        End If
    End Sub

    ''' <summary>
    ''' Takes the second column of each lookup row and appends it without clearing, so a second call
    ''' would duplicate the items.
    ''' </summary>
    Private Sub FillLookup(ByVal box As ComboBox, ByVal lookup As String)
        For Each row As DataRow In BillingData.LoadLookupTable(lookup).Rows
            box.Items.Add(row(1).ToString())
        Next
    End Sub

    ''' <summary>
    ''' Loads the staff member's details, salary setup, status and balance for StaffId.
    ''' </summary>
    Friend Sub ReloadAccountDetails()
        ' Both queries share one connection; each reader is disposed before the next command runs.
        Using conn As New SqlCeConnection(_connectionString)
            conn.Open()
            Using cmd As New SqlCeCommand("Select * from EmployeeRegister where EmpId = @EmpId", conn)
                cmd.Parameters.AddWithValue("@EmpId", StaffId)
                Using reader As SqlCeDataReader = cmd.ExecuteReader()
                    ' When no row matches, the fields and AccountDisabled keep their previous
                    ' values.
                    If reader.Read() Then
                        StaffName = reader("EmpName").ToString()
                        StaffNameTextBox.Text = StaffName
                        DesignationComboBox.Text = reader("Designation").ToString()
                        DepartmentComboBox.Text = reader("Department").ToString()
                        ContactNoTextBox.Text = reader("ContactNo").ToString()
                        EmailTextBox.Text = reader("EMailId").ToString()
                        AddressTextBox.Text = reader("Address").ToString()
                        BiometricIdTextBox.Text = reader("BiometricID").ToString()
                        ' Checked records whether the date is NULL, and Value is set only when it
                        ' is not, because CDate on DBNull would throw.
                        BirthDatePicker.Checked = reader("DoB") IsNot DBNull.Value
                        If BirthDatePicker.Checked Then BirthDatePicker.Value = CDate(reader("DoB"))
                        AnniversaryDatePicker.Checked = reader("AnniversaryDate") IsNot DBNull.Value
                        If AnniversaryDatePicker.Checked Then AnniversaryDatePicker.Value = CDate(reader("AnniversaryDate"))
                        ' A NULL flag reads as unchecked.
                        SalesCommissionCheckBox.Checked = reader("SalesCommApplicable") IsNot DBNull.Value AndAlso CBool(reader("SalesCommApplicable"))
                        StatusLabel.Text = reader("Status").ToString()
                        ' Any status text other than exactly "ACTIVE" disables the account.
                        AccountDisabled = StatusLabel.Text <> "ACTIVE"
                        StatusLabel.ForeColor = If(AccountDisabled, Color.Red, Color.Green)
                    End If
                End Using
            End Using
            ' The salary row is optional, and without one the bank and commission fields keep what
            ' they showed before.
            Using cmd As New SqlCeCommand("Select BankName, BankAccount, IFSC, PoSSalesCommType, PoSSalesComm, PoSSalesFrom from StaffSalaryMaster where EmpId = @EmpId", conn)
                cmd.Parameters.AddWithValue("@EmpId", StaffId)
                Using reader As SqlCeDataReader = cmd.ExecuteReader()
                    If reader.Read() Then
                        BankNameTextBox.Text = reader("BankName").ToString()
                        BankAccountTextBox.Text = reader("BankAccount").ToString()
                        IfscTextBox.Text = reader("IFSC").ToString()
                        CommissionTypeComboBox.Text = reader("PoSSalesCommType").ToString()
                        CommissionTextBox.Text = reader("PoSSalesComm").ToString()
                        ' A NULL start date leaves the picker at its current value, which Save
                        ' then writes back.
                        If reader("PoSSalesFrom") IsNot DBNull.Value Then CommissionFromPicker.Value = CDate(reader("PoSSalesFrom"))
                    End If
                End Using
            End Using
        End Using

        StaffIdTextBox.Text = StaffId
        ' The id cannot change after loading, so the UPDATE's WHERE EmpId always targets the
        ' loaded record.
        StaffIdTextBox.ReadOnly = True
        Me.Text = StaffName & " (ID : " & StaffId & ") - Staff Account"
        ' Payments are posted as debits, so a staff member who has been paid more than credited
        ' shows a negative balance.
        Dim balance As Decimal = BillingData.GetAccountBalance(StaffId, "EMPLOYEE")
        ' The en-IN culture groups digits the Indian way. A balance of -123456.7 shows as "A/c
        ' Balance : " plus the symbol and "-1,23,456.70". A zero balance is green.
        BalanceLabel.Text = "A/c Balance : " & Defaults.CurrencySymbol & " " & balance.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        BalanceLabel.ForeColor = If(balance >= 0, Color.Green, Color.Red)
        ' These are enabled on every reload whatever AccountDisabled says.
        PaymentButton.Enabled = True
        AdjustmentButton.Enabled = True
        BiometricButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads the statement: every AccountRegister entry of this staff account, newest first.
    ''' </summary>
    Friend Sub LoadGrid()
        ' A fresh table on each call replaces the grid's source, so rows from an earlier load
        ' never accumulate.
        Dim statement As New DataTable
        Using conn As New SqlCeConnection(_connectionString)
            ' The aliases become the grid's column headings. Deleted = 0 hides removed entries.
            ' Ordering by Id after TranDate puts the entry posted last first among entries on the
            ' same date.
            Using cmd As New SqlCeCommand("Select TranDate As [Date], Description, TranType As [Entry], DrAmt As Debit, CrAmt As Credit from AccountRegister " &
                                          "where AccountType = @AccountType and AccountId = @AccountId and Deleted = 0 Order By TranDate Desc, Id Desc", conn)
                cmd.Parameters.AddWithValue("@AccountType", "EMPLOYEE")
                cmd.Parameters.AddWithValue("@AccountId", StaffId)
                Using adapter As New SqlCeDataAdapter(cmd)
                    adapter.Fill(statement)
                End Using
            End Using
        End Using
        StatementGrid.DataSource = statement
        ' Binding selects the first row by default; clearing leaves nothing highlighted.
        StatementGrid.ClearSelection()
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' The mode comes from StaffId, not from the id textbox, which stays editable only for a
        ' new record.
        Dim isNew As Boolean = StaffId = String.Empty
        If Not UserRights.IsAllowed("staff", If(isNew, "Add", "Update")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Edits to a disabled account are refused; a new record passes because the flag starts
        ' False.
        If AccountDisabled Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim empId As String = Trim(StaffIdTextBox.Text)
        Dim empName As String = Trim(StaffNameTextBox.Text)
        Dim contactNo As String = Trim(ContactNoTextBox.Text)
        ' The values are trimmed first, so whitespace alone counts as missing.
        If empId = String.Empty OrElse empName = String.Empty Then
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A staff id stays with its account entries, so an id that was ever used, even by a deleted
        ' staff member, is not given again.
        If isNew AndAlso IsStaffIdUsed(empId) Then
            MessageBox.Show(String.Format("Staff ID '{0}' already exists!!", empId), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A True result from this check is taken as a clash and blocks the save. The mode and the
        ' id are passed along with the number.
        If contactNo <> String.Empty AndAlso DatabaseChecks.IsMobileNoUnique(contactNo, "EMPLOYEE", If(isNew, "SAVE", "UPDATE"), empId) Then
            MessageBox.Show(String.Format("Contact number '{0}' already belongs to another staff member!!", contactNo), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Holds one statement for the staff row, plus two more when the salary setup is editable.
        Dim queries As New List(Of String)
        If isNew Then
            ' New staff always start ACTIVE; the UPDATE never touches Status.
            queries.Add("INSERT INTO EmployeeRegister (EmpId, EmpName, Designation, Department, ContactNo, EMailId, Address, BiometricID, DoB, AnniversaryDate, SalesCommApplicable, Status, UpdatedBy, UpdatedOn, Deleted) " &
                        "VALUES (@EmpId, @EmpName, @Designation, @Department, @ContactNo, @EMailId, @Address, @BiometricID, @DoB, @AnniversaryDate, @SalesCommApplicable, 'ACTIVE', @UpdatedBy, @UpdatedOn, 0)")
        Else
            queries.Add("UPDATE EmployeeRegister SET EmpName = @EmpName, Designation = @Designation, Department = @Department, ContactNo = @ContactNo, EMailId = @EMailId, Address = @Address, " &
                        "BiometricID = @BiometricID, DoB = @DoB, AnniversaryDate = @AnniversaryDate, SalesCommApplicable = @SalesCommApplicable, UpdatedBy = @UpdatedBy, UpdatedOn = @UpdatedOn WHERE EmpId = @EmpId")
        End If
        If SalaryGroupBox.Enabled Then
            ' Delete-then-insert replaces the salary row whether or not one existed. When the
            ' group box is disabled, the stored row is left as it was.
            queries.Add("DELETE FROM StaffSalaryMaster WHERE EmpId = @EmpId")
            queries.Add("INSERT INTO StaffSalaryMaster (EmpId, BankName, BankAccount, IFSC, PoSSalesCommType, PoSSalesComm, PoSSalesFrom, UpdatedBy, UpdatedOn, Deleted) " &
                        "VALUES (@EmpId, @BankName, @BankAccount, @IFSC, @PoSSalesCommType, @PoSSalesComm, @PoSSalesFrom, @UpdatedBy, @UpdatedOn, 0)")
        End If

        ' One transaction covers every statement, so a failed salary insert also undoes the staff
        ' insert or update.
        Using conn As New SqlCeConnection(_connectionString)
            conn.Open()
            Dim transaction As SqlCeTransaction = conn.BeginTransaction()
            Try
                For Each query As String In queries
                    Using cmd As New SqlCeCommand(query, conn)
                        cmd.Transaction = transaction
                        ' Each statement gets the same full parameter set, so one loop serves the
                        ' insert, update and delete alike.
                        With cmd.Parameters
                            .AddWithValue("@EmpId", empId)
                            .AddWithValue("@EmpName", empName)
                            .AddWithValue("@Designation", Trim(DesignationComboBox.Text))
                            .AddWithValue("@Department", Trim(DepartmentComboBox.Text))
                            .AddWithValue("@ContactNo", contactNo)
                            .AddWithValue("@EMailId", Trim(EmailTextBox.Text))
                            .AddWithValue("@Address", Trim(AddressTextBox.Text))
                            ' An empty biometric id is stored as NULL, which the device forms read as
                            ' "no device account".
                            .AddWithValue("@BiometricID", If(Trim(BiometricIdTextBox.Text) = String.Empty, CObj(DBNull.Value), Trim(BiometricIdTextBox.Text)))
                            ' Dates are stored without their time part, and the explicit DateTime
                            ' type gives DBNull a type.
                            .Add("@DoB", SqlDbType.DateTime).Value = If(BirthDatePicker.Checked, CObj(BirthDatePicker.Value.Date), DBNull.Value)
                            .Add("@AnniversaryDate", SqlDbType.DateTime).Value = If(AnniversaryDatePicker.Checked, CObj(AnniversaryDatePicker.Value.Date), DBNull.Value)
                            .AddWithValue("@SalesCommApplicable", SalesCommissionCheckBox.Checked)
                            .AddWithValue("@BankName", Trim(BankNameTextBox.Text))
                            .AddWithValue("@BankAccount", Trim(BankAccountTextBox.Text))
                            .AddWithValue("@IFSC", Trim(IfscTextBox.Text).ToUpper())
                            .AddWithValue("@PoSSalesCommType", CommissionTypeComboBox.Text)
                            ' Val reads only the leading number: "12.5%" gives 12.5, and "abc" or
                            ' an empty box gives 0.
                            .AddWithValue("@PoSSalesComm", Val(CommissionTextBox.Text))
                            ' Written on every save, even when sales commission is not applicable.
                            .Add("@PoSSalesFrom", SqlDbType.DateTime).Value = CommissionFromPicker.Value.Date
                            .AddWithValue("@UpdatedBy", Defaults.CompanyName)
                            .Add("@UpdatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                ' CommitMode.Immediate flushes the commit to the database file before returning.
                transaction.Commit(CommitMode.Immediate)
            Catch ex As Exception
                transaction.Rollback()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Only the first 250 characters of the exception text are logged; a 900-character
                ' trace keeps characters 0 to 249.
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, Math.Min(250, ex.ToString.Length)), "Error", "Staff Save")
                ' Leaving here skips the reload, so the typed values stay and a new record remains
                ' new.
                Exit Sub
            End Try
        End Using

        ' StaffId is set only after a commit, so later saves on this form run as updates.
        StaffId = empId
        HasChanges = True
        ReloadAccountDetails()
        LoadGrid()
        DatabaseLogging.LogEvent(String.Format("Staff account '{0}' {1} successfully", empName, If(isNew, "added", "updated")), "User", "Staff Save")
        MessageBox.Show(String.Format("Staff account '{0}' {1} successfully!!", empName, If(isNew, "added", "updated")), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' No Deleted filter is used, so soft-deleted staff still reserve their id. ExecuteScalar
    ''' returns Nothing when no row matches.
    ''' </summary>
    Private Function IsStaffIdUsed(ByVal empId As String) As Boolean
        Using conn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand("Select Id from EmployeeRegister where EmpId = @EmpId", conn)
                cmd.Parameters.AddWithValue("@EmpId", empId)
                conn.Open()
                Return cmd.ExecuteScalar() IsNot Nothing
            End Using
        End Using
    End Function

    Private Sub PaymentButton_Click(sender As Object, e As EventArgs) Handles PaymentButton.Click
        ' Opens the shared payment form modelessly with this form as owner, and does nothing if it
        ' is already showing.
        If StaffPaymentForm.Visible = False Then StaffPaymentForm.Show(Me)
    End Sub

    Private Sub AdjustmentButton_Click(sender As Object, e As EventArgs) Handles AdjustmentButton.Click
        If StaffAdjustmentForm.Visible = False Then StaffAdjustmentForm.Show(Me)
    End Sub

    ''' <summary>
    ''' The device window takes the staff member through DocumentType and DocumentNumber and clears
    ''' them when it opens.
    ''' </summary>
    Private Sub BiometricButton_Click(sender As Object, e As EventArgs) Handles BiometricButton.Click
        ' Set just before the dialog opens, since the device window reads these values and then
        ' clears them.
        My.Forms.DashboardForm.DocumentType = "EMPLOYEE"
        My.Forms.DashboardForm.DocumentNumber = StaffId
        Using biometric As New UserBiometricForm
            biometric.ShowDialog(Me)
        End Using
    End Sub

    Private Sub StaffAccountForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The staff list this account was opened from is reloaded when anything was saved.
    ''' </summary>
    Private Sub StaffAccountForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' TryCast gives Nothing when there is no owner or the owner is another form, and then
        ' nothing is reloaded.
        Dim staffList As StaffSearchForm = TryCast(Owner, StaffSearchForm)
        If HasChanges AndAlso staffList IsNot Nothing Then
            staffList.ShowMessage(String.Format("Staff account '{0}' updated successfully!!", StaffName))
            staffList.ReloadAndFocus()
        End If
    End Sub
End Class
