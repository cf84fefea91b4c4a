' Manages customer loans in a local SQL Server Compact database: creating a loan with its
' instalment schedule and ledger entries, showing a loaded loan read-only with its schedule and
' payments, writing a loan off, and deleting a payment and then reallocating what remains. The
' Load handler binds the customer names, takes a loan Id handed over by the dashboard, and calls
' loaddata, which fills and locks the fields and loads the schedule grid. Saving resolves the
' client from name and contact number and writes every row inside one transaction, then reloads
' through loaddata. Entering the Payments tab runs Check before loadtransactions, and the totals
' that loadtransactions computes are what the write-off posts. The fields below carry state
' between these handlers.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class CustomerLoanForm
    ''' <summary>
    ''' Read once when the form instance is created. loademischedule and loadtransactions use it to
    ''' open connections of their own, separate from the shared one.
    ''' </summary>
    Dim Constring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection shared by most methods. Each opens and closes it around its own work, except
    ''' SelectClientByName and loadinvoices, which expect it already open.
    ''' </summary>
    Dim Con As New SqlCeConnection(Constring)
    ''' <summary>
    ''' Holds LoanRegister.Id, the identity key. loanno holds the separate LoanId number shown in
    ''' descriptions.
    ''' </summary>
    Friend _loanId As String = String.Empty
    Friend _loanNo As String = String.Empty
    ''' <summary>
    ''' ClientId of the current customer. It is set by the contact lookup, the name and Id lookups,
    ''' loaddata, and GetClientId during save. The duplicate-name check, ledger inserts, payment
    ''' query and write-off all read it.
    ''' </summary>
    Dim accountid As String = String.Empty
    ''' <summary>
    ''' Invoice number text shown in the invoice list. It is set together with invid and cleared
    ''' whenever the placeholder entry is selected.
    ''' </summary>
    Dim invno As String = String.Empty
    ''' <summary>
    ''' Id of the chosen invoice, or empty when none is chosen. Empty stores null invoice columns
    ''' and also makes the save post the loan-amount debit to the client ledger.
    ''' </summary>
    Dim invid As String = String.Empty
    ''' <summary>
    ''' LoanId number of the loaded or just-saved loan. The write-off description quotes it.
    ''' </summary>
    Dim loanno As String = String.Empty
    ''' <summary>
    ''' Set when loaddata finds the row and never set back to False in this form. It decides whether
    ''' the schedule layout is expanded or the Payments tab is removed.
    ''' </summary>
    Dim loanloaded As Boolean = False
    ''' <summary>
    ''' Schedule rows bound to EmiScheduleGrid. CellFormatting reads status values from its default
    ''' view.
    ''' </summary>
    Dim dtEmi As DataTable
    ''' <summary>
    ''' Set by ClientSelected just before SelectCustomerForm is shown, together with the pending
    ''' flag below.
    ''' </summary>
    Friend _searchName As String = String.Empty
    Friend _searchPending As Boolean = False
    ''' <summary>
    ''' Set only by Check. It hides the write-off link and stops the payment menu from being
    ''' offered.
    ''' </summary>
    Dim loanclosed As Boolean = False
    ''' <summary>
    ''' Set after a successful save. The Closing handler reads it to decide whether to notify the
    ''' search form.
    ''' </summary>
    Dim loanadd As Boolean = False
    ''' <summary>
    ''' Set after a successful write-off. The Closing handler reads it in the same way as loanadd.
    ''' </summary>
    Dim loanupdated As Boolean = False
    ''' <summary>
    ''' Set by loadtransactions and used as the write-off credit amount.
    ''' </summary>
    Dim totalout As Decimal = Nothing
    ''' <summary>
    ''' Sum of the listed payment amounts, rebuilt from zero on each call to loadtransactions.
    ''' </summary>
    Dim totalreceived As Decimal = Nothing
    ''' <summary>
    ''' PaymentRegister Id of the clicked payment row. The delete handler uses it for the payment
    ''' row and its ledger rows.
    ''' </summary>
    Dim deltranid As String = String.Empty

    Private Sub CustomerLoanForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Uses the icon associated with the running executable, so the window matches the
        ' application icon.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Names must be bound before loaddata runs, because loaddata sets CustomerComboBox.Text on
        ' that bound list.
        clientload()

        ' The grid stays hidden behind the placeholder image until loademischedule finds schedule
        ' rows.
        EmiScheduleGrid.Visible = False
        NoRecordsImage.Visible = True
        ' Starts the invoice list at its first entry, which the invoice handler treats as no
        ' invoice chosen.
        InvoiceComboBox.SelectedIndex = 0

        ' The document number in session state is consumed and cleared, so the next opening of
        ' this form starts as a new loan unless it is set again.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then

        Else
            _loanId = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
        End If

        ' An empty Id means a new loan. The form then stays editable, and the save group stays
        ' visible.
        If _loanId <> String.Empty Then
            loaddata()
        End If
    End Sub

    ''' <summary>
    ''' Binds the distinct names of non-deleted customers in ascending order. Con is opened and
    ''' closed here, so it must be closed when this runs.
    ''' </summary>
    Private Sub clientload()
        CustomerComboBox.DataSource = Nothing
        Dim dadapter As New SqlCeDataAdapter
        Dim dttable As New DataSet
        Dim StrSql As String = Nothing

        StrSql = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"

        Con.Open()
        Dim cmd As New SqlCeCommand(StrSql, Con)
        dadapter.SelectCommand = cmd
        dadapter.Fill(dttable)
        dadapter.Dispose()
        cmd.Dispose()
        Con.Close()
        ' Detached during binding so that setting DataSource does not run a customer lookup.
        ' Clearing Text drops the first name the binding selects.
        RemoveHandler CustomerComboBox.SelectedIndexChanged, AddressOf CustomerComboBox_SelectedIndexChanged
        ' The DataSet holds a single table from the query, so Tables(0) is the name list.
        CustomerComboBox.DataSource = dttable.Tables(0)
        CustomerComboBox.ValueMember = "FullName"
        CustomerComboBox.DisplayMember = "FullName"
        CustomerComboBox.Text = ""
        AddHandler CustomerComboBox.SelectedIndexChanged, AddressOf CustomerComboBox_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Reads one LoanRegister row by its identity Id. Each non-null column fills its control and,
    ''' for most fields, disables it, which leaves a loaded loan read-only. Con is opened here and
    ''' closed after the reader, before the schedule is loaded.
    ''' </summary>
    Private Sub loaddata()
        Con.Open()

        Dim s As String = "Select * from LoanRegister where Id = @Id"
        Dim cmd As New SqlCeCommand(s, Con)
        cmd.Parameters.AddWithValue("@Id", _loanId)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            ' Marks the loan as found. The layout branch below depends on this flag.
            loanloaded = True

            If dr.Item("Id") Is DBNull.Value Then

            Else
                ' Rewrites _loanId from the row, so later queries use the key in the form the
                ' database returns.
                _loanId = dr.Item("Id").ToString()
            End If

            If dr.Item("TranDate") Is DBNull.Value Then

            Else
                LoanStartDatePicker.Value = dr.Item("TranDate")
                ' The start date is locked once loaded, because the schedule dates were built from
                ' it.
                LoanStartDatePicker.Enabled = False
            End If

            'contact no
            RemoveHandler ContactNoBox.Leave, AddressOf ContactNoBox_Leave

            If dr.Item("ContactNo") Is DBNull.Value Then

            Else
                ' Filled straight from the stored loan row, not looked up again in ClientRegister.
                ContactNoBox.Text = dr.Item("ContactNo").ToString()
                ContactNoBox.Enabled = False
            End If

            AddHandler ContactNoBox.Leave, AddressOf ContactNoBox_Leave

            'client name
            RemoveHandler CustomerComboBox.SelectedIndexChanged, AddressOf CustomerComboBox_SelectedIndexChanged

            If dr.Item("ClientName") Is DBNull.Value Then

            Else
                CustomerComboBox.Text = dr.Item("ClientName").ToString()
                CustomerComboBox.Enabled = False
            End If

            If dr.Item("ClientId") Is DBNull.Value Then

            Else
                ' Takes the ClientId stored on the loan row, so payments and write-off use the
                ' customer the loan was saved for.
                accountid = dr.Item("ClientId").ToString()
            End If

            AddHandler CustomerComboBox.SelectedIndexChanged, AddressOf CustomerComboBox_SelectedIndexChanged

            'loan name
            If dr.Item("LoanAcName") Is DBNull.Value Then

            Else
                LoanAccountNameBox.Text = dr.Item("LoanAcName").ToString()
                LoanAccountNameBox.Enabled = False
            End If

            ' Disabled even when the stored fee is null, unlike the other fields, which lock only
            ' when they have a value.
            ProcessingFeeBox.Enabled = False
            If dr.Item("ProcessingFee") Is DBNull.Value Then

            Else
                ' The stored fee is later added to the outstanding total by loadtransactions.
                ProcessingFeeBox.Text = dr.Item("ProcessingFee").ToString()
            End If

            If dr.Item("LoanAmount") Is DBNull.Value Then

            Else
                LoanAmountBox.Text = dr.Item("LoanAmount").ToString()
                LoanAmountBox.Enabled = False
            End If

            If dr.Item("NoofEMI") Is DBNull.Value Then

            Else
                EmiCountBox.Text = dr.Item("NoofEMI").ToString()
                EmiCountBox.Enabled = False
            End If

            If dr.Item("LoanId") Is DBNull.Value Then

            Else
                ' Keeps the LoanId number separately from the identity key held in _loanId.
                loanno = dr.Item("LoanId").ToString()
            End If

            If dr.Item("InvoiceNo") Is DBNull.Value Then

            Else
                ' Shows the stored invoice number as text. The invoice list itself is not set to
                ' that invoice.
                InvoiceNoBox.Text = dr.Item("InvoiceNo").ToString()
            End If

            ' Hiding ActionsGroup removes the save controls for a loaded loan, and the print link
            ' becomes available.
            InvoiceNoBox.Visible = True
            ActionsGroup.Visible = False
            PrintScheduleLink.Visible = True
        End If

        ' The reader is closed before Con so the connection can close cleanly.
        dr.Close()
        Con.Close()

        ' Saving also calls loaddata, but the save button group is hidden on any loaded loan, so
        ' the 50-pixel move and resize run only once per form.
        If loanloaded Then
            ' Runs after Con is closed. It loads the schedule rows whose LoanTranId equals
            ' _loanId.
            loademischedule()
            ' Each control moves up by 50 pixels and the schedule group and grid grow by the same
            ' 50 pixels, filling the space the hidden actions group left.
            PrintScheduleLink.Location = New Point(PrintScheduleLink.Location.X, PrintScheduleLink.Location.Y - 50)
            EmiScheduleGroup.Location = New Point(EmiScheduleGroup.Location.X, EmiScheduleGroup.Location.Y - 50)
            EmiScheduleGroup.Height += 50
            EmiScheduleGrid.Height += 50
        Else
            ' Reached only when the given Id matches no loan row.
            MainTabControl.TabPages.Remove(PaymentsTab)
            ' A missing loan shows only the empty-schedule image.
            EmiScheduleGrid.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Creates a new loan: checks rights and required fields, resolves and checks the customer,
    ''' rejects duplicate loan names, then writes every row in one transaction and reloads the form
    ''' through loaddata.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' When IsAdminMode is true, the form closes first and then shows the message, so nothing
        ' is saved.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The Add right on "customer_loan" is required before any validation runs.
        If UserRights.IsAllowed("customer_loan", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Val of blank text is 0, so zero and empty amounts or counts both fail. When
        ' confirmations are off, the icons are shown and the sub ends without saving and without a
        ' message.
        If Trim(ContactNoBox.Text) = "" OrElse Trim(CustomerComboBox.Text) = "" OrElse Trim(LoanAccountNameBox.Text) = "" OrElse Trim(LoanAmountBox.Text) = "" OrElse Val(Trim(LoanAmountBox.Text)) = 0 OrElse Trim(EmiCountBox.Text) = "" OrElse Val(Trim(EmiCountBox.Text)) = 0 Then
            ' Each icon is set on its own, so every failing field is marked at once rather than
            ' only the first.
            If Trim(ContactNoBox.Text) = "" Then
                ContactErrorIcon.Visible = True
            Else
                ContactErrorIcon.Visible = False
            End If

            If Trim(CustomerComboBox.Text) = "" Then
                CustomerErrorIcon.Visible = True
            Else
                CustomerErrorIcon.Visible = False
            End If

            If Trim(LoanAccountNameBox.Text) = "" Then
                NameErrorIcon.Visible = True
            Else
                NameErrorIcon.Visible = False
            End If

            If Trim(LoanAmountBox.Text) = "" OrElse Val(Trim(LoanAmountBox.Text)) = 0 Then
                AmountErrorIcon.Visible = True
            Else
                AmountErrorIcon.Visible = False
            End If

            If Trim(EmiCountBox.Text) = "" OrElse Val(Trim(EmiCountBox.Text)) = 0 Then
                EmiErrorIcon.Visible = True
            Else
                EmiErrorIcon.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            CustomerErrorIcon.Visible = False
            NameErrorIcon.Visible = False
            AmountErrorIcon.Visible = False
            EmiErrorIcon.Visible = False

            ' Without ConfirmActions the save goes ahead with no question asked.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                Dim message As String = String.Format("Are you sure to add customer loan for '{0}'?", Trim(CustomerComboBox.Text))
                If MessageBox.Show(message, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' FinTranId receives the identity Id of the new row. TranId is the next LoanId number
            ' shown to users.
            Dim FinTranId As Integer
            Dim TranId As String = String.Empty
            ' Each value is trimmed once here and reused by every insert below.
            Dim loanacname As String = Trim(LoanAccountNameBox.Text)
            Dim processingf As String = Trim(ProcessingFeeBox.Text)
            Dim loanamount As String = Trim(LoanAmountBox.Text)
            Dim emicount As String = Trim(EmiCountBox.Text)
            Dim permonthemi As String = Trim(PerMonthEmiBox.Text)
            Dim cliname As String = Trim(CustomerComboBox.Text)
            Dim clidetail As String = Trim(ContactNoBox.Text)

            'CHECK if client exist 
            accountid = GetClientId(Trim(CustomerComboBox.Text), Trim(ContactNoBox.Text))

            If accountid = String.Empty Then
                MessageBox.Show("Customer account does not exist!! Please create account first.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                Dim status As Boolean = False
                status = DatabaseChecks.IsPartyAvailable(accountid, "CLIENT")
                ' A True result blocks the save.
                If status = True Then
                    MessageBox.Show("Oops!! Customer account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    ' Lands on the label directly below, so it behaves like falling through to the
                    ' duplicate-name check.
                    GoTo proceed1
                End If
            End If
proceed1:

            ' Must follow GetClientId because the duplicate check is limited to accountid. The
            ' comparison is on the exact, title-cased name.
            If LoanNameExists(loanacname) = True Then
                MessageBox.Show("Loan account name already exist for this customer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                LoanAccountNameBox.Focus()
                Exit Sub
            End If

            Dim [cstr] As String = String.Empty

            ' Con stays open from here until commit, with one transaction shared by every command
            ' of the save.
            Con.Open()

            Dim tran As SqlCeTransaction = Con.BeginTransaction()

            Using cmd As New SqlCeCommand()
                cmd.Transaction = tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text

                'loan id
                cmd.CommandText = "Select LoanId from LoanRegister order by id desc"
                Using dr As SqlCeDataReader = cmd.ExecuteReader()
                    If dr.Read() Then
                        If dr.Item("LoanId") Is DBNull.Value Then
                            TranId = "1"
                        Else
                            TranId = Val(dr.Item("LoanId")) + 1
                        End If
                    Else
                        TranId = "1"
                    End If
                End Using
            End Using

            [cstr] += "INSERT INTO LoanRegister (TranDate, ContactNo, ClientName, ClientId, InvoiceId, InvoiceNo, LoanId, LoanAcName, ProcessingFee, LoanAmount, NoofEMI, MonthlyEMI, Status, CreatedBy, CreatedOn) "
            [cstr] += "VALUES (@TranDate, @ContactNo, @ClientName, @ClientId, @InvoiceId, @InvoiceNo, @LoanId, @LoanAcName, @ProcessingFee, @LoanAmount, @NoofEMI, @MonthlyEMI, @Status, @CreatedBy, @CreatedOn)"

            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = tran
                    .Connection = Con
                    .CommandType = CommandType.Text
                    .CommandText = [cstr]

                    'add parameters and their values
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = LoanStartDatePicker.Value.Date
                    .Parameters.AddWithValue("@ClientId", accountid)
                    .Parameters.AddWithValue("@ContactNo", clidetail)
                    .Parameters.AddWithValue("@ClientName", cliname)

                    ' With no invoice chosen, both invoice columns are stored as null.
                    If invid = String.Empty Then
                        .Parameters.AddWithValue("@InvoiceId", DBNull.Value)
                        .Parameters.AddWithValue("@InvoiceNo", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@InvoiceId", invid)
                        .Parameters.AddWithValue("@InvoiceNo", invno)
                    End If

                    ' Stores the LoanId number. The identity Id is produced by the database and
                    ' read back after the insert.
                    .Parameters.AddWithValue("@LoanId", TranId)
                    .Parameters.AddWithValue("@LoanAcName", loanacname)

                    ' A blank fee is stored as null. The same blank value also skips the fee
                    ' schedule row and the fee ledger debit below.
                    If processingf = String.Empty Then
                        .Parameters.AddWithValue("@ProcessingFee", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ProcessingFee", processingf)
                    End If

                    .Parameters.AddWithValue("@LoanAmount", loanamount)
                    .Parameters.AddWithValue("@NoofEMI", emicount)
                    ' Stores the displayed per-month figure, not the adjusted last instalment.
                    .Parameters.AddWithValue("@MonthlyEMI", permonthemi)
                    ' Every new loan starts as PENDING. The payment delete sets CLOSED only once
                    ' the remaining payments cover the whole schedule.
                    .Parameters.AddWithValue("@Status", "PENDING")

                    ' CreatedBy records Defaults.CompanyName on every row this form inserts.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                    ' Gets the identity Id of the LoanRegister row just inserted. That Id, not the
                    ' LoanId number, keys the schedule rows, the ledger TranId and _loanId.
                    cmd.CommandText = "Select @@IDENTITY"
                    ' Both commands run on the same connection and transaction, so @@IDENTITY
                    ' returns the Id of the LoanRegister row inserted just above.
                    FinTranId = Convert.ToInt32(cmd.ExecuteScalar)
                Catch EX1 As Exception
                    ' Every failure path has the same shape: roll back, close Con, show a message
                    ' and log the first 250 characters of the exception text. If the rollback
                    ' itself throws, that error is logged and the sub ends at once.
                    Try
                        tran.Rollback()
                    Catch EX2 As Exception
                        DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Save 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If Con.State = ConnectionState.Open Then
                        Con.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Save 1")
                    Exit Sub
                End Try
            End Using

            'save processing fee billing if more than 0
            If processingf <> String.Empty Then

                [cstr] = String.Empty
                [cstr] += "INSERT INTO LoanSchedule (LoanTranId, EMIDate, EMIType, EMIAmt, PaidAmt, Status) "
                [cstr] += "VALUES (@LoanTranId, @EMIDate, @EMIType, @EMIAmt, @PaidAmt, @Status)"

                Using cmd As New SqlCeCommand()
                    cmd.Transaction = tran
                    cmd.Connection = Con
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = [cstr]

                    With cmd
                        'add parameters and their values
                        .Parameters.Add("@EMIDate", SqlDbType.DateTime).Value = LoanStartDatePicker.Value.Date
                        ' LoanTranId ties schedule rows to the loan's identity Id, which
                        ' loademischedule and the payment logic filter on.
                        .Parameters.AddWithValue("@LoanTranId", FinTranId.ToString)
                        .Parameters.AddWithValue("@EMIType", "Processing Fee")
                        .Parameters.AddWithValue("@EMIAmt", processingf)
                        ' New schedule rows start with PaidAmt 0 and the UNPAID status, which
                        ' CellFormatting shows in red.
                        .Parameters.AddWithValue("@PaidAmt", "0")
                        .Parameters.AddWithValue("@Status", "UNPAID")
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch EX1 As Exception
                        Try
                            tran.Rollback()
                        Catch EX2 As Exception
                            DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Save 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If Con.State = ConnectionState.Open Then
                            Con.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Save 2")
                        Exit Sub
                    End Try
                End Using

                'save dr client entry
                [cstr] = String.Empty
                ' The ledger row carries TranType "Loan Account" and the identity Id in TranId,
                ' the same pair that Check searches when it looks for a write-off.
                [cstr] += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                [cstr] += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                Using cmd As New SqlCeCommand()
                    cmd.Transaction = tran
                    cmd.Connection = Con
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = [cstr]

                    With cmd
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", accountid)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = LoanStartDatePicker.Value.Date
                        .Parameters.AddWithValue("@Description", "Procesing fee due for loan account'" & loanacname & "'")
                        ' The debit equals the fee text as entered, matching the EMIAmt of the fee
                        ' schedule row.
                        .Parameters.AddWithValue("@DrAmt", processingf)
                        .Parameters.AddWithValue("@TranType", "Loan Account")
                        .Parameters.AddWithValue("@TranId", FinTranId.ToString)

                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch EX1 As Exception
                        Try
                            tran.Rollback()
                        Catch EX2 As Exception
                            DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Save 2.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If Con.State = ConnectionState.Open Then
                            Con.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Save 2.1 Save")
                        Exit Sub
                    End Try
                End Using

            End If

            'save loan schedule
            Dim totalemi As Decimal = Nothing
            ' EmiCountBox accepts at most two digits, and validation rejects 0, so the loop runs 1
            ' to 99 times.
            Dim noofepi As Integer = Val(EmiCountBox.Text)
            Dim loanamou As Decimal = Val(LoanAmountBox.Text)
            ' The date starts on the loan start date. Each pass adds one month before inserting,
            ' so no instalment falls on the start date itself.
            Dim datevalue As Date = LoanStartDatePicker.Value.Date
            Dim emiAmount As Decimal = Nothing

            [cstr] = String.Empty
            [cstr] += "INSERT INTO LoanSchedule (LoanTranId, EMIDate, EMIType, EMIAmt, PaidAmt, Status) "
            [cstr] += "VALUES (@LoanTranId, @EMIDate, @EMIType, @EMIAmt, @PaidAmt, @Status)"

            ' Posts one Installment row per month. Every row takes the displayed per-month figure,
            ' and the last row absorbs the rounding difference, so the rows always add up to the
            ' loan amount. Example: 1000 over 3 gives 333.33, 333.33 and 333.34. 200 over 3 gives
            ' 66.67, 66.67 and 66.66.
            Do Until noofepi = 0
                ' The first instalment falls one month after the start date. AddMonths moves the
                ' day back to the month's last day when needed, and because the date builds on
                ' itself, later dates keep that earlier day. Example: a start on 31 Jan gives 28
                ' or 29 Feb, then the 28th or 29th of Mar.
                datevalue = datevalue.AddMonths(1)
                ' Read again on every pass, but the text does not change during the loop, so only
                ' the last row can differ from it.
                emiAmount = Val(Trim(PerMonthEmiBox.Text))
                totalemi = totalemi + emiAmount

                'for last emi adjustment
                If noofepi = 1 Then
                    If totalemi > loanamou Then
                        Dim difamount = totalemi - loanamou
                        emiAmount = emiAmount - difamount
                        totalemi = totalemi - difamount
                    End If
                    If totalemi < loanamou Then
                        Dim difamount = loanamou - totalemi
                        emiAmount = emiAmount + difamount
                        totalemi = totalemi + difamount
                    End If
                End If

                Using cmd As New SqlCeCommand()
                    cmd.Transaction = tran
                    cmd.Connection = Con
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = [cstr]

                    With cmd
                        'add parameters and their values
                        .Parameters.Add("@EMIDate", SqlDbType.DateTime).Value = datevalue.Date
                        .Parameters.AddWithValue("@LoanTranId", FinTranId.ToString)
                        .Parameters.AddWithValue("@EMIType", "Installment")
                        ' EMIAmt is passed as a Decimal holding the possibly adjusted amount,
                        ' while PaidAmt is passed as text.
                        .Parameters.AddWithValue("@EMIAmt", emiAmount)
                        .Parameters.AddWithValue("@PaidAmt", "0")
                        .Parameters.AddWithValue("@Status", "UNPAID")
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch EX1 As Exception
                        Try
                            tran.Rollback()
                        Catch EX2 As Exception
                            DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Save 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If Con.State = ConnectionState.Open Then
                            Con.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Save 3")
                        Exit Sub
                    End Try
                End Using

                ' The loop runs once per instalment and stops when this count reaches zero.
                noofepi -= 1
            Loop

            'save cr client entry
            If invid = String.Empty Then
                [cstr] = String.Empty
                [cstr] += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                [cstr] += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                Using cmd As New SqlCeCommand()
                    cmd.Transaction = tran
                    cmd.Connection = Con
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = [cstr]

                    With cmd
                        .Parameters.AddWithValue("@AccountType", "CLIENT")
                        .Parameters.AddWithValue("@AccountId", accountid)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = LoanStartDatePicker.Value.Date
                        .Parameters.AddWithValue("@Description", "Loan amount for loan account'" & loanacname & "'")
                        ' Debits the loan amount text as entered, on the start date, under the
                        ' same TranType and TranId as the fee debit.
                        .Parameters.AddWithValue("@DrAmt", loanamount)
                        .Parameters.AddWithValue("@TranType", "Loan Account")
                        .Parameters.AddWithValue("@TranId", FinTranId.ToString)

                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch EX1 As Exception
                        Try
                            tran.Rollback()
                        Catch EX2 As Exception
                            DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Save 3.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If Con.State = ConnectionState.Open Then
                            Con.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Save 3.1 Save")
                        Exit Sub
                    End Try
                End Using
            End If

            ' Nothing from this save is written unless every insert above succeeded. Each failure
            ' path rolls back and leaves the sub before reaching this point.
            tran.Commit(CommitMode.Immediate)

            ' Closing Con after commit returns the shared connection to the closed state that the
            ' other handlers expect.
            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If

            ' _loanId now holds the identity key, so loademischedule, loaddata and the print link
            ' work on the new loan.
            _loanId = FinTranId.ToString
            loanno = TranId
            ' Lets the Closing handler tell the search form that a loan was added.
            loanadd = True

            loademischedule()

            MessageBox.Show(String.Format("Customer Loan Account '{0}' Created Successfully", loanacname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DatabaseLogging.LogEvent(String.Format("'{0}' customer loan account created successfully", loanacname), "User", "Loan Save")
            ' loaddata re-reads the new row, locks the fields, hides the actions group and loads
            ' the schedule again with the expanded layout.
            loaddata()
        End If
    End Sub

    Private Sub LoanAmountBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LoanAmountBox.KeyPress
        ' Only digits, control keys such as Backspace, and the dot get through. Any other key is
        ' discarded before the dot and decimal checks.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        ' The dot and two-decimal checks use the whole text, not the caret position. Example: with
        ' "12.34", the length 5 minus the dot index 2 equals 3, so any further digit is rejected.
        If LoanAmountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If LoanAmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso LoanAmountBox.Text.Length - LoanAmountBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as the loan amount box: digits, control keys and one dot, with at
    ''' most two typed decimals.
    ''' </summary>
    Private Sub ProcessingFeeBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ProcessingFeeBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If ProcessingFeeBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If ProcessingFeeBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ProcessingFeeBox.Text.Length - ProcessingFeeBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Digits only, so the count never has a sign or a fraction.
    ''' </summary>
    Private Sub EmiCountBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles EmiCountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub calculatepermonthemi()
        ' Val reads the leading number and gives 0 for blank text, so an empty box leads to the
        ' "0" branch below.
        Dim noofemi As Integer = Val(EmiCountBox.Text)
        Dim loanamou As Decimal = Val(LoanAmountBox.Text)

        ' Both values must be positive. Otherwise the box shows "0" rather than a division result.
        If loanamou > 0 And noofemi > 0 Then
            ' Rounded to two places for display. The schedule loop reads this text back, which is
            ' why its last instalment needs the adjustment. Example: 1000 / 3 gives "333.33".
            PerMonthEmiBox.Text = Format(loanamou / noofemi, "0.00")
        Else
            PerMonthEmiBox.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the displayed instalment on every edit, so the box always matches the current
    ''' amount and count.
    ''' </summary>
    Private Sub LoanAmountBox_TextChanged(sender As Object, e As EventArgs) Handles LoanAmountBox.TextChanged
        calculatepermonthemi()
    End Sub

    Private Sub EmiCountBox_TextChanged(sender As Object, e As EventArgs) Handles EmiCountBox.TextChanged
        calculatepermonthemi()
    End Sub

    ''' <summary>
    ''' Builds the same schedule the save loop would write, including the last-row adjustment, and
    ''' shows it in a message box without writing anything. Example: 1000 over 3 from 15 Jan lists
    ''' 15-02, 15-03 and 15-04 at 333.33, 333.33 and 333.34, then a total of 1000.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As EventArgs)
        Dim totalemi As Decimal = Nothing
        Dim noofemi As Integer = Val(EmiCountBox.Text)
        Dim loanamou As Decimal = Val(LoanAmountBox.Text)
        Dim datevalue As Date = LoanStartDatePicker.Value.Date
        Dim emiAmount As Decimal = Nothing
        Dim sb As String = String.Empty

        Do Until noofemi = 0
            datevalue = datevalue.AddMonths(1)
            emiAmount = Val(Trim(PerMonthEmiBox.Text))
            totalemi = totalemi + emiAmount

            'for last emi adjustment
            If noofemi = 1 Then
                If totalemi > loanamou Then
                    Dim difamount = totalemi - loanamou
                    emiAmount = emiAmount - difamount
                    totalemi = totalemi - difamount
                End If
                If totalemi < loanamou Then
                    Dim difamount = loanamou - totalemi
                    emiAmount = emiAmount + difamount
                    totalemi = totalemi + difamount
                End If
            End If

            ' Dates are shown as day-month-year, one instalment per line.
            sb += "Date : " & Format(datevalue, "dd-MM-yyyy") & " Amount : " & emiAmount & Environment.NewLine
            noofemi -= 1
        Loop

        ' After the adjustment on the last row, this total equals the loan amount.
        sb += " Total EMI : " & totalemi
        MessageBox.Show(sb)
    End Sub

    '<---------- check loan for existing loan system ----------> 
    Function LoanNameExists(Name As String) As Boolean
        ' Returns True when the same customer already has a loan with this exact account name. Con
        ' is opened and closed here, so it must be closed when this is called.
        Con.Open()
        Dim xstr As String = "Select LoanAcName from LoanRegister where LoanAcName = @Name and ClientId = @ClientId"
        Dim cmd As New SqlCeCommand(xstr, Con)
        cmd.Parameters.AddWithValue("Name", Name)
        cmd.Parameters.AddWithValue("ClientId", accountid)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        ' Only the existence of a row matters. No column of it is read.
        If dr.Read Then
            dr.Close()
            Con.Close()
            Return True
        Else
            dr.Close()
            Con.Close()
            Return False
        End If
    End Function

    '<---------- load loan schedule ------------->
    Private Sub loademischedule()
        ' Uses its own connection, so it can run whether or not the shared connection is open.
        Using ConN As New SqlCeConnection(Constring)
            ' Ordered by Id, so the fee row, inserted first, is listed before the instalments in
            ' their monthly order.
            Using cmd As New SqlCeCommand("SELECT EMIDate, EMIType, EMIAmt, PaidAmt, Status from LoanSchedule WHERE LoanTranId = @Id Order By Id ASC", ConN)
                cmd.Parameters.AddWithValue("Id", _loanId)
                Using adp As New SqlCeDataAdapter(cmd)
                    dtEmi = New DataTable
                    adp.Fill(dtEmi)
                End Using
            End Using
        End Using

        ' With no rows, the grid is hidden and the placeholder image is shown instead.
        If dtEmi.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            EmiScheduleGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            EmiScheduleGrid.Visible = True
        End If

        ' The row height is set before binding, so the rows created by the binding take it.
        EmiScheduleGrid.RowTemplate.Height = 35
        EmiScheduleGrid.DataSource = dtEmi

        ' Clears the selection the binding makes, so no row starts highlighted.
        EmiScheduleGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Title-casing on leave means LoanNameExists compares against the stored, title-cased form.
    ''' </summary>
    Private Sub LoanAccountNameBox_Leave(sender As Object, e As EventArgs) Handles LoanAccountNameBox.Leave
        LoanAccountNameBox.Text = AppUtilities.ToTitleCase(Trim(LoanAccountNameBox.Text))
    End Sub

    ''' <summary>
    ''' Serial numbers are written during painting, so they always follow the displayed row order.
    ''' </summary>
    Private Sub EmiScheduleGrid_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles EmiScheduleGrid.RowPrePaint
        ' Negative indexes are skipped because they do not refer to data rows.
        If e.RowIndex >= 0 Then
            ' Set only when it changes: setting a cell repaints its row.
            If Not Equals(EmiScheduleGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then EmiScheduleGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub EmiScheduleGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles EmiScheduleGrid.CellFormatting
        ' Reads the status from the view at the same index as the grid row, which holds while the
        ' grid shows dtEmi in its view order. Cell 5 is the Status column.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dtEmi.Rows.Count - 1 Then
            Dim strx = dtEmi.DefaultView(e.RowIndex)("Status").ToString()
            ' Only these three statuses get colours. WRITE OFF and any other value keep the
            ' default colour.
            Select Case strx
                Case "UNPAID"
                    EmiScheduleGrid.Rows(e.RowIndex).Cells(5).Style.ForeColor = System.Drawing.Color.Red
                Case "PARTIAL"
                    EmiScheduleGrid.Rows(e.RowIndex).Cells(5).Style.ForeColor = System.Drawing.Color.OrangeRed
                Case "PAID"
                    EmiScheduleGrid.Rows(e.RowIndex).Cells(5).Style.ForeColor = System.Drawing.Color.Green
            End Select
        End If
    End Sub

    Private Sub PaymentsTab_Enter(sender As Object, e As EventArgs) Handles PaymentsTab.Enter
        ' Check must run first because loadtransactions reads loanclosed to choose between the
        ' written-off label and the write-off link.
        Check()
        loadtransactions()
    End Sub

    Private Sub loadtransactions()
        ' Both totals start from zero, so entering the tab again does not add to earlier sums.
        totalout = 0
        totalreceived = 0

        Dim dttable As New DataTable
        ' Id is selected last so the grid adds it as an extra column at index 7, after the seven
        ' designer columns. Index 7 is then hidden here and read by PaymentsGrid_CellClick to know
        ' which payment to delete.
        Dim StrSql As String = "Select TranDate, ReceiptNo, Amount, PaymentMode, PaymentRef, Remarks, Id from PaymentRegister WHERE AccountType = 'CLIENT' and AccountId = @AccountId and Deleted = 0 and LoanTranId = @LoanTranId Order By ID ASC"

        ' This local Con hides the shared field, so the query runs on a separate connection
        ' whether or not the shared one is open.
        Using Con As New SqlCeConnection(Constring)
            Using cmd As New SqlCeCommand(StrSql, Con)
                With cmd
                    ' Payments are matched on the customer and on the loan's identity key, and
                    ' deleted payments are left out.
                    .Parameters.AddWithValue("AccountId", accountid)
                    .Parameters.AddWithValue("LoanTranId", _loanId)
                End With

                Using adp As New SqlCeDataAdapter(cmd)
                    adp.Fill(dttable)
                End Using
            End Using
        End Using

        For Each dr As DataRow In dttable.Rows
            ' Val turns each Amount into a number, and the results are summed into totalreceived.
            totalreceived += Val(dr.Item("Amount"))
        Next

        If dttable.Rows.Count <= 0 Then
            NoPaymentsImage.Visible = True
            PaymentsGrid.Visible = False
        Else
            NoPaymentsImage.Visible = False
            PaymentsGrid.Visible = True
        End If

        ' Column 3 uses the "c" format, so this culture sets the currency symbol and digit
        ' grouping of the Amount column.
        PaymentsGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        PaymentsGrid.RowTemplate.Height = 35
        ' The FormatProvider is set before binding, so the Amount column renders with the en-IN
        ' currency format from the start.
        PaymentsGrid.DataSource = dttable
        PaymentsGrid.ClearSelection()
        'hide id column
        PaymentsGrid.Columns(7).Visible = False

        ' Outstanding is loan amount plus processing fee minus payments received. Example: 10000 +
        ' 500 - 3000 = 7500. Blank boxes count as 0 through Val.
        totalout = Val(LoanAmountBox.Text) + Val(ProcessingFeeBox.Text) - totalreceived
        ' A written-off loan shows only the label. Otherwise the write-off link appears only while
        ' something is still outstanding.
        If loanclosed = True Then
            WrittenOffLabel.Visible = True
            WriteOffLink.Visible = False
        Else
            WrittenOffLabel.Visible = False
            If totalout > 0 Then
                WriteOffLink.Visible = True
            Else
                WriteOffLink.Visible = False
            End If
        End If

        ' en-IN groups digits as thousands and then in pairs, with two decimals. Example: 125000.5
        ' is shown as "1,25,000.50", after the currency symbol.
        TotalReceivedLabel.Text = "Total Received : " & Defaults.CurrencySymbol & " " & totalreceived.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        TotalOutstandingLabel.Text = "Total Outstanding : " & Defaults.CurrencySymbol & " " & totalout.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    Private Sub PaymentsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles PaymentsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Set only when it changes: setting a cell repaints its row.
            If Not Equals(PaymentsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then PaymentsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub ContactNoBox_Leave(sender As Object, e As EventArgs) Handles ContactNoBox.Leave
        ' A blank contact number does nothing, so accountid and the other fields keep their
        ' earlier values.
        If Trim(ContactNoBox.Text) <> "" Then
            Con.Open()
            ' Matches the exact mobile number among non-deleted customers, and only the first row
            ' found is used.
            Dim strI As String = "Select ClientId, FullName, State, GSTIN, Address from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim cmd As New SqlCeCommand(strI, Con)
            cmd.Parameters.AddWithValue("MobileNo", Trim(ContactNoBox.Text))
            Dim dr As SqlCeDataReader = cmd.ExecuteReader
            If dr.Read Then
                If dr.Item("ClientId") Is DBNull.Value Then

                Else
                    accountid = dr.Item("ClientId").ToString()
                End If

                If dr.Item("FullName") Is DBNull.Value Then

                Else
                    ' Con is open at this point, and ClientSelected opens Con again. The handler
                    ' is detached so that setting the text cannot trigger it.
                    RemoveHandler CustomerComboBox.SelectedIndexChanged, AddressOf CustomerComboBox_SelectedIndexChanged
                    CustomerComboBox.Text = dr.Item("FullName").ToString()
                    AddHandler CustomerComboBox.SelectedIndexChanged, AddressOf CustomerComboBox_SelectedIndexChanged
                End If

                ' Runs while Con and the reader are still open. loadinvoices depends on the open
                ' connection.
                loadinvoices(accountid)
            End If
            dr.Close()
            Con.Close()
        End If

    End Sub

    Private Sub CustomerComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CustomerComboBox.SelectedIndexChanged
        ' Blank text is ignored, and the lookup runs only when a list entry is actually selected.
        If CustomerComboBox.Text = "" Then

        ElseIf CustomerComboBox.SelectedIndex >= 0 Then
            ClientSelected()
        End If
    End Sub

    Private Sub ClientSelected()
        ' The customer count below uses LIKE with the typed text followed by "%". Example: "Ram"
        ' matches both "Ram Kumar" and "Ramesh", so the count is 2.
        If Trim(CustomerComboBox.Text) <> "" Then
            Con.Open()
            Dim strI As String = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
            Dim cmd As New SqlCeCommand(strI, Con)
            cmd.Parameters.AddWithValue("@SearchWord", Trim(CustomerComboBox.Text) & "%")
            Dim dr As SqlCeDataReader = cmd.ExecuteReader
            If dr.Read Then
                If dr.Item("Expr1") Is DBNull.Value Then

                Else
                    ' A prefix match on more than one customer hands the choice to the client
                    ' search form, with the typed name and pending flag set first. Exactly one
                    ' match loads that customer, but the exact-name lookup finds a row only if the
                    ' typed text is the full name.
                    If CInt(dr.Item("Expr1").ToString) > 1 Then
                        _searchName = Trim(CustomerComboBox.Text)
                        _searchPending = True
                        My.Forms.SelectCustomerForm.Show(Me)
                        dr.Close()
                        Con.Close()
                        Exit Sub
                    ElseIf CInt(dr.Item("Expr1").ToString) = 1 Then
                        ' Con and the count reader are still open here, which SelectClientByName
                        ' relies on because it never opens Con itself.
                        SelectClientByName(Trim(CustomerComboBox.Text))
                    End If
                End If
            Else
                ' Without a result row, the reader and Con are closed and nothing else changes.
                dr.Close()
                Con.Close()
                Exit Sub
            End If
            dr.Close()
            Con.Close()
        End If
    End Sub

    ''' <summary>
    ''' Uses the shared connection without opening or closing it, so the caller must already have
    ''' Con open, as ClientSelected does.
    ''' </summary>
    Friend Sub SelectClientByName(ClientN As String)
        ' A blank name does nothing. Otherwise the name must match a non-deleted customer's
        ' FullName exactly.
        If ClientN <> "" Then
            Dim strT As String = "Select ClientId, FullName, Address, GSTIN, MobileNo, State from ClientRegister where FullName = @Name and Deleted = 0"
            Dim cmd As New SqlCeCommand(strT, Con)
            cmd.Parameters.AddWithValue("Name", ClientN)
            Dim dr As SqlCeDataReader = cmd.ExecuteReader
            If dr.Read Then

                If dr.Item("ClientId") Is DBNull.Value Then

                Else
                    accountid = dr.Item("ClientId").ToString()
                End If

                If dr.Item("FullName") Is DBNull.Value Then

                Else
                    CustomerComboBox.Text = dr.Item("FullName").ToString()
                End If

                If dr.Item("MobileNo") Is DBNull.Value Then

                Else
                    ' Fills the contact number from the customer record, so GetClientId can later
                    ' match name and number together.
                    ContactNoBox.Text = dr.Item("MobileNo").ToString()
                End If

                ' The invoice list is rebuilt for the customer found, while the caller's
                ' connection is still open.
                loadinvoices(accountid)
            End If
            ' Only the reader is closed. Con stays open for the caller to close.
            dr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Unlike SelectClientByName, this opens and closes the shared connection itself.
    ''' </summary>
    Friend Sub SelectClientById(ClientId As String)
        ' A blank Id does nothing. The lookup matches on ClientId alone and fills the same fields
        ' as the name lookup.
        If ClientId <> "" Then
            Con.Open()

            Dim strT As String = "select ClientId, FullName, Address, GSTIN, MobileNo, State from ClientRegister where ClientId = @Id"
            Dim cmd As New SqlCeCommand(strT, Con)
            cmd.Parameters.AddWithValue("Id", ClientId)
            Dim dr As SqlCeDataReader = cmd.ExecuteReader
            If dr.Read Then

                If dr.Item("ClientId") Is DBNull.Value Then

                Else
                    accountid = dr.Item("ClientId").ToString()
                End If

                If dr.Item("FullName") Is DBNull.Value Then

                Else
                    CustomerComboBox.Text = dr.Item("FullName").ToString()
                End If

                If dr.Item("MobileNo") Is DBNull.Value Then

                Else
                    ContactNoBox.Text = dr.Item("MobileNo").ToString()
                End If

                loadinvoices(accountid)
            End If
            dr.Close()
            Con.Close()
        End If
    End Sub

    Private Sub ContactNoBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ContactNoBox.KeyPress
        ' Digits and control keys only, so the contact number can be matched exactly against
        ' stored mobile numbers.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the shared connection without opening it. Every caller holds Con open while calling
    ''' this.
    ''' </summary>
    Private Sub loadinvoices(accid As String)
        ' DataSource is cleared first because the Items collection cannot be changed while the
        ' list is bound.
        InvoiceComboBox.DataSource = Nothing
        InvoiceComboBox.Items.Clear()

        Dim dadapter As New SqlCeDataAdapter
        Dim dttable As New DataSet
        Dim StrSql As String = Nothing

        ' Lists only this customer's non-deleted invoices whose status is not PAID, newest first.
        StrSql = "SELECT Id, InvoiceNo FROM SaleInvoices WHERE NOT Status = 'PAID' and Deleted = 0 and AccountType = 'CLIENT' and AccountId = @AccountId order by Id desc"

        Dim cmd As New SqlCeCommand(StrSql, Con)
        cmd.Parameters.AddWithValue("AccountId", accid)
        dadapter.SelectCommand = cmd
        dadapter.Fill(dttable)
        dadapter.Dispose()
        cmd.Dispose()

        ' The "Select" row with Id 0 sits at index 0, and the invoice handler treats only indexes
        ' above 0 as a real invoice. Binding then leaves index 0 selected, so the balance lookup,
        ' which opens Con itself, is not run while Con is still open here.
        Dim newRow As DataRow = dttable.Tables(0).NewRow()
        ' The placeholder row has Id "0" and the text "Select".
        newRow("Id") = "0"
        newRow("InvoiceNo") = "Select"
        dttable.Tables(0).Rows.InsertAt(newRow, 0)

        InvoiceComboBox.DataSource = dttable.Tables(0)
        InvoiceComboBox.ValueMember = "Id"
        InvoiceComboBox.DisplayMember = "InvoiceNo"
        InvoiceComboBox.SelectedIndex = 0
    End Sub

    Function GetClientId(cfullname As String, cmobile As String)
        Con.Open()

        ' Starts empty, so both "no row" and "null ClientId" return an empty string.
        Dim clientid As String = String.Empty
        ' Requires the mobile number and full name to belong to the same non-deleted customer. Con
        ' is opened and closed here, so it must be closed when this is called.
        Dim strI As String = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
        Dim cmd As New SqlCeCommand(strI, Con)
        cmd.Parameters.AddWithValue("@MobileNo", cmobile)
        cmd.Parameters.AddWithValue("@FullName", cfullname)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            If dr.Item("ClientId") Is DBNull.Value Then
                clientid = String.Empty
            Else
                clientid = dr.Item("ClientId").ToString()
            End If
        Else
            clientid = String.Empty
        End If
        dr.Close()
        Con.Close()

        ' Returns the ClientId text, which the save handler compares with String.Empty.
        Return clientid
    End Function

    Private Sub InvoiceComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InvoiceComboBox.SelectedIndexChanged
        If InvoiceComboBox.SelectedIndex > 0 Then
            ' SelectedValue is the invoice Id and the displayed text is its number. Both are kept
            ' for the loan insert.
            invid = InvoiceComboBox.SelectedValue
            invno = InvoiceComboBox.GetItemText(InvoiceComboBox.SelectedItem)
            ' The argument is overwritten inside the function, so 0 only fills the parameter.
            InvoiceBalanceLabel.Text = "Bal.: " & Defaults.CurrencySymbol & " " & GetOutstandingBalance(0)
            InvoiceBalanceLabel.Visible = True
        Else
            ' Any index below 1, the placeholder or no selection, clears both invoice values and
            ' hides the balance.
            InvoiceBalanceLabel.Visible = False
            invid = String.Empty
            invno = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so Escape closes the form from any focused control.
    ''' </summary>
    Private Sub CustomerLoanForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub PrintScheduleLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles PrintScheduleLink.LinkClicked
        ' Passes the identity key, not the LoanId number, as the record to print.
        My.Forms.PrintPreviewForm._recordId = _loanId
        My.Forms.PrintPreviewForm._documentType = "Loan Schedule"

        ' The shared voucher form takes the new document before the visibility check, so an open
        ' voucher form keeps its window and just receives the new Id and type.
        If My.Forms.PrintPreviewForm.Visible = False Then
            My.Forms.PrintPreviewForm.Show(Me)
        End If
    End Sub

    Private Sub WriteOffLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles WriteOffLink.LinkClicked
        ' The Update right on "customer_loan" is required before the confirmation is shown.
        If UserRights.IsAllowed("customer_loan", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Any answer other than No proceeds. The default button is No, so pressing Enter cancels.
        If MessageBox.Show("Are you sure to write-off this loan account?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            ' One transaction covers three statements: the credit ledger row, the loan status
            ' change to CLOSED, and the WRITE OFF status on unpaid schedule rows. Any failure
            ' rolls all of them back.
            Con.Open()

            Dim tran As SqlCeTransaction = Con.BeginTransaction()

            'save cr client entry
            Dim [cstr] As String = String.Empty
            [cstr] += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, CreatedBy, CreatedOn, TranType, TranId) "
            [cstr] += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @CreatedBy, @CreatedOn, @TranType, @TranId)"

            Using cmd As New SqlCeCommand()
                cmd.Transaction = tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = [cstr]

                With cmd
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    .Parameters.AddWithValue("@AccountId", accountid)
                    ' TranId holds the identity key with TranType "Loan Account", the same pair
                    ' Check filters on.
                    .Parameters.AddWithValue("@TranId", _loanId)
                    .Parameters.AddWithValue("@TranType", "Loan Account")
                    ' The write-off is dated today, not on the loan start date.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                    ' Check() recognises a written-off loan by the text "Loan Account Write-Off"
                    ' in this description. Changing that wording stops the form from showing the
                    ' account as written off.
                    .Parameters.AddWithValue("@Description", Trim(LoanAccountNameBox.Text) & " Loan Account Write-Off (Loan ID:" & loanno & ")")
                    ' totalout comes from loadtransactions. The write-off link is only made
                    ' visible there, so the value matches the figures last shown on the Payments
                    ' tab.
                    .Parameters.AddWithValue("@CrAmt", totalout)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch EX1 As Exception
                    Try
                        tran.Rollback()
                    Catch EX2 As Exception
                        DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Writeoff 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If Con.State = ConnectionState.Open Then
                        Con.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Writeoff 1 Save")
                    Exit Sub
                End Try
            End Using

            [cstr] = "Update LoanRegister SET Status = @Status WHERE Id = @Id"

            Using cmd As New SqlCeCommand()
                cmd.Transaction = tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = [cstr]

                With cmd
                    ' Marks the loan CLOSED in the same transaction as the credit entry.
                    .Parameters.AddWithValue("@Status", "CLOSED")
                    .Parameters.AddWithValue("@Id", _loanId)
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch EX1 As Exception
                    Try
                        tran.Rollback()
                    Catch EX2 As Exception
                        DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Writeoff 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If Con.State = ConnectionState.Open Then
                        Con.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Writeoff 2 Save")
                    Exit Sub
                End Try
            End Using

            ' Only UNPAID rows become WRITE OFF. PARTIAL and PAID rows keep their status and paid
            ' amounts.
            [cstr] = "Update LoanSchedule SET Status = @Status WHERE LoanTranId = @Id and Status = 'UNPAID'"

            Using cmd As New SqlCeCommand()
                cmd.Transaction = tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = [cstr]

                With cmd
                    .Parameters.AddWithValue("@Status", "WRITE OFF")
                    .Parameters.AddWithValue("@Id", _loanId)
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch EX1 As Exception
                    Try
                        tran.Rollback()
                    Catch EX2 As Exception
                        DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Writeoff 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If Con.State = ConnectionState.Open Then
                        Con.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Writeoff 2 Save")
                    Exit Sub
                End Try
            End Using

            ' Committed only after all three statements succeed.
            tran.Commit(CommitMode.Immediate)

            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If

            tran.Dispose()

            ' Reloads the schedule so the WRITE OFF rows appear. loanclosed itself is set by Check
            ' the next time the Payments tab is entered.
            loademischedule()

            ' Lets the Closing handler tell the search form that the loan was updated.
            loanupdated = True
            ' The link and label are switched here directly, without running loadtransactions
            ' again.
            WriteOffLink.Visible = False
            WrittenOffLabel.Visible = True

            MessageBox.Show("Loan Account Write-off Completed Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DatabaseLogging.LogEvent(String.Format("'{0}' loan account writeoff completed successfully", Trim(LoanAccountNameBox.Text)), "User", "Loan Writeoff Save")
        End If
    End Sub

    Private Sub Check()
        ' Reset before the query, so a value left from an earlier loan or an earlier check does
        ' not remain.
        loanclosed = False
        Con.Open()
        ' A loan counts as closed only if a write-off ledger row exists for it. A CLOSED status
        ' reached by full payment does not set loanclosed.
        Dim strI As String = "Select * from AccountRegister where TranType = @TranType and TranId = @TranId and Description like @Desc"
        Dim cmd As New SqlCeCommand(strI, Con)
        cmd.Parameters.AddWithValue("@TranId", _loanId)
        cmd.Parameters.AddWithValue("@TranType", "Loan Account")
        cmd.Parameters.AddWithValue("@Desc", "%Loan Account Write-Off%")
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        ' Any single matching ledger row is enough to mark the loan as closed.
        If dr.Read Then
            loanclosed = True
        End If
        dr.Close()
        Con.Close()
    End Sub

    Private Sub PaymentsGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles PaymentsGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Converts the screen mouse position to form coordinates, moved by fixed offsets,
            ' where the payment menu is shown.
            Dim xp As Integer = MousePosition.X - Me.Location.X - 5
            Dim yp As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim point1 As New System.Drawing.Point(xp, yp)

            If loanclosed = False Then
                PaymentContextMenu.Show(Me, point1)
                ' Reads the hidden Id column. The delete menu acts on this value, so it is set
                ' only when the menu is offered, which is never on a written-off loan.
                deltranid = PaymentsGrid.Rows(e.RowIndex).Cells(7).Value.ToString
            End If
        End If
    End Sub

    Private Sub DeletePaymentMenuItem_Click(sender As Object, e As EventArgs) Handles DeletePaymentMenuItem.Click
        ' Stops when the customer account form's IsAccountDisabled property is True.
        If My.Forms.CustomerAccountForm.IsAccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The Delete right on "customer_loan" is required.
        If UserRights.IsAllowed("customer_loan", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If My.Forms.DashboardForm.ConfirmActions = True Then
            Dim message As String = String.Concat("Are you sure to delete selected payment entry?", Environment.NewLine, Environment.NewLine, "Warning : You won't be able to undo this change.")
            If MessageBox.Show(message, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' When an approval code is set, the passcode dialog must return OK before anything is
        ' deleted.
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            If (New PasscodeForm).ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
        End If

        ' One transaction deletes the payment and its ledger rows, sets the loan back to PENDING,
        ' resets every schedule row, reapplies the remaining payments, and may close the loan
        ' again. Any failure rolls all of it back.
        Con.Open()

        Dim tran As SqlCeTransaction = Con.BeginTransaction()

        'delete payment entry
        Dim [cstr] As String = String.Empty
        ' Deletes the payment row itself. The ledger rows tied to it are found next through
        ' TranType "Payments" and TranId equal to this payment Id.
        [cstr] = "Delete from PaymentRegister WHERE Id = @Id"
        Using cmd As New SqlCeCommand()
            cmd.Transaction = tran
            cmd.Connection = Con
            cmd.CommandType = CommandType.Text
            cmd.CommandText = [cstr]
            cmd.Parameters.AddWithValue("@Id", deltranid)

            Try
                cmd.ExecuteNonQuery()
            Catch EX1 As Exception
                Try
                    tran.Rollback()
                Catch EX2 As Exception
                    DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Payment Del RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If Con.State = ConnectionState.Open Then
                    Con.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Payment Del")
                Exit Sub
            End Try
        End Using

        'delete cr client entry
        [cstr] = String.Empty
        ' Removes every ledger row with TranType "Payments" whose TranId is this payment's Id.
        [cstr] = "Delete from AccountRegister WHERE TranId = @TranId and TranType = @TranType"
        Using cmd As New SqlCeCommand()
            cmd.Transaction = tran
            cmd.Connection = Con
            cmd.CommandType = CommandType.Text
            cmd.CommandText = [cstr]
            With cmd
                .Parameters.AddWithValue("@TranType", "Payments")
                .Parameters.AddWithValue("@TranId", deltranid)
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch EX1 As Exception
                Try
                    tran.Rollback()
                Catch EX2 As Exception
                    DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Payment Del 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If Con.State = ConnectionState.Open Then
                    Con.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Payment Del 2")
                Exit Sub
            End Try
        End Using

        'update loan status
        [cstr] = "UPDATE LoanRegister SET Status = @Status where Id = @Id"
        Using cmd As New SqlCeCommand()
            cmd.Transaction = tran
            cmd.Connection = Con
            cmd.CommandType = CommandType.Text
            cmd.CommandText = [cstr]
            With cmd
                .Parameters.AddWithValue("@Id", _loanId)
                .Parameters.AddWithValue("@Status", "PENDING")
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch EX1 As Exception
                Try
                    tran.Rollback()
                Catch EX2 As Exception
                    DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Pay Del 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If Con.State = ConnectionState.Open Then
                    Con.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Pay Del 3")
                Exit Sub
            End Try
        End Using

        ' Resets every schedule row of the loan, whatever its status, including the fee row and
        ' any WRITE OFF rows, to UNPAID with PaidAmt 0.
        [cstr] = "UPDATE LoanSchedule SET PaidAmt = @PaidAmt, Status = @Status where LoanTranId = @Id"
        Using cmd As New SqlCeCommand()
            cmd.Transaction = tran
            cmd.Connection = Con
            cmd.CommandType = CommandType.Text
            cmd.CommandText = [cstr]
            With cmd
                .Parameters.AddWithValue("@Id", _loanId)
                .Parameters.AddWithValue("@Status", "UNPAID")
                .Parameters.AddWithValue("@PaidAmt", 0)
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch EX1 As Exception
                Try
                    tran.Rollback()
                Catch EX2 As Exception
                    DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Pay Del 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If Con.State = ConnectionState.Open Then
                    Con.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Pay Del 4")
                Exit Sub
            End Try
        End Using

        [cstr] = String.Empty

        'update loan schedule
        Dim dts As New DataTable

        ' Runs after every row was reset to UNPAID with PaidAmt 0, so it returns the whole
        ' schedule in Id order with the processing fee first. The allocation below therefore
        ' starts from zero on every row.
        [cstr] = "Select Id, EMIAmt, PaidAmt from LoanSchedule WHERE Not Status = 'PAID' and LoanTranId = @LoanTranId Order By ID ASC"

        Using cmd As New SqlCeCommand()
            cmd.Connection = Con
            cmd.Transaction = tran
            cmd.CommandType = CommandType.Text
            cmd.CommandText = [cstr]
            cmd.Parameters.AddWithValue("LoanTranId", _loanId)

            Using adp As New SqlCeDataAdapter(cmd)
                adp.Fill(dts)
            End Using
        End Using

        ' Both totals stay 0 when their sums come back null, for example when no payments remain.
        Dim totalamountpaid As Decimal = Nothing
        Dim totalemiamount As Decimal = Nothing

        Using cmd As New SqlCeCommand()
            cmd.Transaction = tran
            cmd.Connection = Con
            ' Runs after the payment row was deleted inside this transaction, so the sum covers
            ' only the payments that remain.
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "Select Sum(Amount) as Expr1 from PaymentRegister where LoanTranId = @LoanTranId"

            cmd.Parameters.AddWithValue("LoanTranId", _loanId)

            Using dr As SqlCeDataReader = cmd.ExecuteReader()
                If dr.Read() Then
                    If dr.Item("Expr1") Is DBNull.Value Then

                    Else
                        totalamountpaid = Val(dr.Item("Expr1"))
                    End If
                End If
            End Using
        End Using

        Using cmd As New SqlCeCommand()
            cmd.Transaction = tran
            cmd.Connection = Con
            cmd.CommandType = CommandType.Text
            ' Adds up every schedule row of the loan, the processing fee included, for the closing
            ' test after the allocation.
            cmd.CommandText = "Select Sum(EMIAmt) as Expr1 from LoanSchedule where LoanTranId = @LoanTranId"
            cmd.Parameters.AddWithValue("LoanTranId", _loanId)

            Using dr As SqlCeDataReader = cmd.ExecuteReader()
                If dr.Read() Then
                    If dr.Item("Expr1") Is DBNull.Value Then

                    Else
                        totalemiamount = Val(dr.Item("Expr1"))
                    End If
                End If
            End Using
        End Using

        ' Reapplies the remaining payments from the oldest row forward. Example: rows 500 fee,
        ' 1000, 1000 and 1800 paid gives the fee PAID (1300 left), row 2 PAID (300 left), row 3
        ' PARTIAL at 300, then the loop stops. With no payments left, the schedule stays all
        ' UNPAID and the loan stays PENDING.
        If totalamountpaid > 0 Then
            [cstr] = String.Empty
            [cstr] = "UPDATE LoanSchedule SET PaidAmt = @PaidAmt, Status = @Status where LoanTranId = @LoanTranId and Id = @Id"

            ' The remaining money starts as the total of the payments that are left and shrinks
            ' row by row.
            Dim remainingamount As Decimal = totalamountpaid
            Dim ChkAmount As Decimal = 0
            Dim paidamount As Decimal = 0

            For Each dr As DataRow In dts.Rows

                ' After the reset, PaidAmt is 0 on each row, so ChkAmount is the row's full EMI
                ' amount.
                paidamount = Val(dr.Item("PaidAmt"))
                ChkAmount = Val(dr.Item("EMIAmt")) - Val(dr.Item("PaidAmt"))

                ' A row is marked PAID only when the remaining money covers its full unpaid part.
                ' Otherwise the whole remainder goes to this row as PARTIAL and the remainder
                ' turns negative, which ends the loop.
                If remainingamount >= ChkAmount Then
                    Using cmd As New SqlCeCommand()
                        cmd.Transaction = tran
                        cmd.Connection = Con
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = [cstr]
                        With cmd
                            .Parameters.AddWithValue("@Id", dr.Item("Id").ToString)
                            .Parameters.AddWithValue("@LoanTranId", _loanId)
                            ' A fully covered row records its whole EMI amount as paid.
                            .Parameters.AddWithValue("@PaidAmt", ChkAmount + paidamount)
                            .Parameters.AddWithValue("@Status", "PAID")
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                        Catch EX1 As Exception
                            Try
                                tran.Rollback()
                            Catch EX2 As Exception
                                DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Save 2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If Con.State = ConnectionState.Open Then
                                Con.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Save 2")
                            Exit Sub
                        End Try
                    End Using

                    ' The full unpaid part of this row is taken off what remains before moving on.
                    remainingamount = remainingamount - ChkAmount

                    If remainingamount <= 0 Then
                        Exit For
                    Else
                        ' The jump lands on the label just before Next, so it only moves on to the
                        ' next schedule row.
                        GoTo proceed1
                    End If
                Else
                    Using cmd As New SqlCeCommand()
                        cmd.Transaction = tran
                        cmd.Connection = Con
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = [cstr]
                        With cmd
                            .Parameters.AddWithValue("@Id", dr.Item("Id").ToString)
                            .Parameters.AddWithValue("@LoanTranId", _loanId)
                            ' A partly covered row records everything that is left, plus its
                            ' earlier paid amount.
                            .Parameters.AddWithValue("@PaidAmt", remainingamount + paidamount)
                            .Parameters.AddWithValue("@Status", "PARTIAL")
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                        Catch EX1 As Exception
                            Try
                                tran.Rollback()
                            Catch EX2 As Exception
                                DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Save 2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If Con.State = ConnectionState.Open Then
                                Con.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Save 2")
                            Exit Sub
                        End Try
                    End Using

                    remainingamount = remainingamount - ChkAmount

                    If remainingamount <= 0 Then
                        Exit For
                    Else
                        GoTo proceed1
                    End If
                End If
proceed1:
            Next

            ' The loan is closed again only when the remaining payments cover the summed EMI
            ' amounts of every schedule row, including the processing fee.
            If totalemiamount <= totalamountpaid Then
                [cstr] = String.Empty

                'update loan status
                [cstr] = "UPDATE LoanRegister SET Status = @Status where Id = @Id"
                Using cmd As New SqlCeCommand()
                    cmd.Transaction = tran
                    cmd.Connection = Con
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = [cstr]
                    With cmd
                        .Parameters.AddWithValue("@Id", _loanId)
                        .Parameters.AddWithValue("@Status", "CLOSED")
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch EX1 As Exception
                        Try
                            tran.Rollback()
                        Catch EX2 As Exception
                            DatabaseLogging.LogEvent(EX2.ToString.Substring(0, 250), "Error", "Loan Save 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If Con.State = ConnectionState.Open Then
                            Con.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(EX1.ToString.Substring(0, 250), "Error", "Loan Save 3")
                        Exit Sub
                    End Try
                End Using
            End If
        End If

        ' The payment deletion and all the reallocation become visible together at this point.
        tran.Commit(CommitMode.Immediate)

        If Con.State = ConnectionState.Open Then
            Con.Close()
        End If

        ' Lets other screens reload their loan lists after the status and schedule change.
        My.Forms.DashboardForm.RefreshClientBalances()

        ' Both grids are reloaded after commit, so they show the reallocated statuses and the new
        ' totals.
        loademischedule()

        loadtransactions()

        MessageBox.Show(String.Format("Selected Payment Deleted Successfully", ""), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The log entry names the deleted payment Id and the loan's identity key.
        DatabaseLogging.LogEvent(String.Format("ID : '{0}' payment deleted successfully in loan Id '{1}'", deltranid, _loanId), "User", "Client Payment Delete")
    End Sub

    Private Sub CustomerLoanForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Notifications are raised only when the owner form is named "frmsearchcustomerloans".
        ' Other owners get none.
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmsearchcustomerloans" Then
                ' Both notifications can fire from one form if a loan was added and then written
                ' off in the same session.
                If loanadd = True Then
                    My.Forms.SearchCustomerLoansForm.ShowMessage("Customer loan '" & Trim(LoanAccountNameBox.Text) & "' added successfully!!")
                    My.Forms.SearchCustomerLoansForm.ReloadLoans()
                End If

                If loanupdated = True Then
                    My.Forms.SearchCustomerLoansForm.ShowMessage("Customer loan '" & Trim(LoanAccountNameBox.Text) & "' updated successfully!!")
                    My.Forms.SearchCustomerLoansForm.ReloadLoans()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Balance equals total minus payments minus points value, plus debit notes, minus credit
    ''' notes. Example: 5000 - 2000 - 100 + 300 - 0 = 3200. For points, credit notes and debit
    ''' notes, only the first matching row is read.
    ''' </summary>
    Function GetOutstandingBalance(amt As Decimal) As Decimal
        ' Each amount starts at 0. A missing row or a null column leaves it at 0. Every query uses
        ' the invoice Id selected in the list, and Con is opened and closed here.
        Dim invamount As Decimal = Nothing
        Dim invamount1 As Decimal = Nothing
        Dim ptamt As Decimal = Nothing
        Dim dbtamt As Decimal = Nothing
        Dim cramt As Decimal = Nothing

        Con.Open()

        'get invoice paid amount
        Dim strI As String = "Select Sum(Amount) as Expr1, Count(Id) as Expr2 from PaymentRegister where InvoiceTranId = @Id and Deleted = 0"
        Dim cmd As New SqlCeCommand(strI, Con)
        cmd.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then

            If dr.Item("Expr1") Is DBNull.Value Then

            Else
                invamount = dr.Item("Expr1")
            End If

        End If
        dr.Close()

        'get invoice total amount
        strI = "Select TotalAmount from SaleInvoices where Id = @Id and Deleted = 0"
        Dim cmd1 As New SqlCeCommand(strI, Con)
        cmd1.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        dr = cmd1.ExecuteReader
        If dr.Read Then
            If dr.Item("TotalAmount") Is DBNull.Value Then

            Else
                invamount1 = dr.Item("TotalAmount")
            End If
        End If
        dr.Close()

        'get pointvalue
        strI = "Select PointsValue from SpentPoints where InvTranId = @Id"
        Dim cmd3 As New SqlCeCommand(strI, Con)
        cmd3.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        dr = cmd3.ExecuteReader
        If dr.Read Then
            If dr.Item("PointsValue") Is DBNull.Value Then

            Else
                ptamt = dr.Item("PointsValue")
            End If
        End If
        dr.Close()

        'get credit notes adjusted
        strI = "Select TotalAmount from CreditNotes where InvoiceId = @Id and Deleted = 0"
        Dim cmd4 As New SqlCeCommand(strI, Con)
        cmd4.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        dr = cmd4.ExecuteReader
        If dr.Read Then
            If dr.Item("TotalAmount") Is DBNull.Value Then

            Else
                dbtamt = dr.Item("TotalAmount")
            End If
        End If
        dr.Close()

        'get debit notes adjusted
        strI = "Select TotalAmount from DebitNotes where InvoiceId = @Id and Deleted = 0"
        Dim cmd5 As New SqlCeCommand(strI, Con)
        cmd5.Parameters.AddWithValue("Id", InvoiceComboBox.SelectedValue)
        dr = cmd5.ExecuteReader
        If dr.Read Then
            If dr.Item("TotalAmount") Is DBNull.Value Then

            Else
                cramt = dr.Item("TotalAmount")
            End If
        End If
        dr.Close()

        Con.Close()

        ' Computes total minus payments minus points first, then adds the DebitNotes amount and
        ' subtracts the CreditNotes amount in the two lines that follow.
        amt = invamount1 - invamount - ptamt
        amt = amt + cramt 'adding debit notes
        amt = amt - dbtamt 'less credit notes

        Return amt
    End Function
End Class
