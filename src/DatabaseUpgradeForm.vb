' A sign-in form for a SQL Server CE company data file, which also picks the company and hands off
' to the dashboard or the company manager. On load it builds one connection from BillingData and
' tests it. It then reads the default company name and the multi-company setting, fills the
' company list and calls UpgradeDatabase. Every helper opens and closes the shared _connection
' itself, so each one expects it closed on entry. Choosing a company changes
' BillingData.ComponentCode, tells the other data modules to reset, and rebuilds _connection
' before checking the new file. _isLoaded separates a hand-off close from a close that ends the
' application.
Partial Public Class DatabaseUpgradeForm
    Inherits System.Windows.Forms.Form

    Private _connectionString As String
    Private _connection As SqlServerCe.SqlCeConnection
    Private _companyName As String
    Private _selectedCompanyName As String
    Private _isLoaded As Boolean

    ''' <summary>
    ''' Opens the default company's data file the way OnCompanySelected opens another's: the
    ''' company list is shown and filled only when more than one company is enabled, and the file
    ''' is brought to the current version before anyone signs in.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles Me.Load
        ' The connection string is taken from BillingData, and OnCompanySelected rebuilds it the
        ' same way after changing ComponentCode.
        _connectionString = BillingData.GetConnectionString()
        _connection = New SqlServerCe.SqlCeConnection(_connectionString)
        ' If the file cannot be opened, sign-in is disabled and the company list is left as
        ' designed.
        If CanConnectToDatabase() = False Then
            LoginButton.Enabled = False
            Exit Sub
        End If
        ' Besides returning the flag, this fills _companyName from CompanySetup, which
        ' LoadCompanies needs for its first row, so it must run first.
        Dim multiCompany As Boolean = IsMultiCompanyEnabled()
        CompanyComboBox.Visible = multiCompany
        If multiCompany Then LoadCompanies()
        UpgradeDatabase()
    End Sub

    ''' <summary>
    ''' Returns True only when the ENABLE MULTICOMPANY row in AppConfig holds "YES". A missing row,
    ''' a null or any other value gives False. The connection is closed on every return path.
    ''' </summary>
    Public Function IsMultiCompanyEnabled() As Boolean
        _connection.Open()
        Dim cmdCheckMultiCompany As String = "Select CompanyName from CompanySetup"
        Dim cmdCompanyName As New SqlServerCe.SqlCeCommand(cmdCheckMultiCompany, _connection)
        Dim drCompanyName As SqlServerCe.SqlCeDataReader
        drCompanyName = cmdCompanyName.ExecuteReader

        ' Only the first CompanySetup row is read; with no row or a null name, _companyName keeps
        ' its earlier value.
        If drCompanyName.Read Then
            If drCompanyName("CompanyName") IsNot DBNull.Value Then
                _companyName = drCompanyName("CompanyName").ToString()
                _selectedCompanyName = _companyName
            End If
        End If
        drCompanyName.Close()

        Dim cmdCheckMultiCompany2 As String = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE MULTICOMPANY'"
        Dim cmdCheckMultiCompany2cmd As New SqlServerCe.SqlCeCommand(cmdCheckMultiCompany2, _connection)
        Dim drCheckMultiCompany2cmd As SqlServerCe.SqlCeDataReader
        drCheckMultiCompany2cmd = cmdCheckMultiCompany2cmd.ExecuteReader

        If drCheckMultiCompany2cmd.Read Then
            If drCheckMultiCompany2cmd("ConfigValue") IsNot DBNull.Value Then
                If drCheckMultiCompany2cmd("ConfigValue") = "YES" Then
                    drCheckMultiCompany2cmd.Close()
                    _connection.Close()
                    Return True
                Else
                    drCheckMultiCompany2cmd.Close()
                    _connection.Close()
                    Return False
                End If
            Else
                drCheckMultiCompany2cmd.Close()
                _connection.Close()
                Return False
            End If
        Else
            drCheckMultiCompany2cmd.Close()
            _connection.Close()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Any exception from Open, whether from SqlCe or not, becomes False, so a missing file and an
    ''' unreadable one look the same to callers.
    ''' </summary>
    Public Function CanConnectToDatabase() As Boolean
        Try
            _connection.Open()
            _connection.Close()
            Return True
        Catch ex1 As SqlServerCe.SqlCeException
            Return False
        Catch ex2 As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False when a query on TaxSlabs runs and True when anything throws, such as when the
    ''' table does not exist.
    ''' </summary>
    Public Function IsTaxSlabTableMissing() As Boolean
        Try
            _connection.Open()

            Dim cmdPartialCheck As String = "Select Name from TaxSlabs"
            Dim createCmdPartialCheck As New SqlServerCe.SqlCeCommand(cmdPartialCheck, _connection)
            Dim drPartialCheck As SqlServerCe.SqlCeDataReader

            drPartialCheck = createCmdPartialCheck.ExecuteReader

            ' One Read is enough; an empty TaxSlabs table still returns False.
            drPartialCheck.Read()
            drPartialCheck.Close()

            _connection.Close()
            Return False

        Catch ex As Exception
            ' The connection is closed only if Open succeeded, so the catch itself cannot throw on
            ' a closed connection.
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
            Return True
        End Try

    End Function

    'User Text changed
    Private Sub ToggleUsernameHint(ByVal sender As Object, ByVal e As EventArgs) Handles UserNameTextBox.TextChanged
        ' The label sits as a hint over the box and is hidden once any text is present.
        If UserNameTextBox.TextLength > 0 Then
            UserNameLabel.Visible = False
        Else
            UserNameLabel.Visible = True
        End If
    End Sub
    'pwd text changed
    Private Sub TogglePasswordHint(ByVal sender As Object, ByVal e As EventArgs) Handles PasswordTextBox.TextChanged
        If PasswordTextBox.TextLength > 0 Then
            PasswordLabel.Visible = False
        Else
            PasswordLabel.Visible = True
        End If
    End Sub
    'Check text button
    Private Sub AuthenticateUser(ByVal sender As Object, ByVal e As EventArgs) Handles LoginButton.Click
        ' The user name is trimmed and upper-cased to match the upper-casing done while typing.
        ' The password is only trimmed, so its case is kept.
        Dim username As String = Trim(UserNameTextBox.Text).ToUpper()
        Dim password As String = Trim(PasswordTextBox.Text)

        If username = "" Or password = "" Then
            MessageBox.Show("Enter Valid Username And Password", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Both flags are cleared before the query so rights from an earlier attempt do not
            ' carry over.
            UserRights.IsRestrictedMode = False
            UserRights.IsViewOnlyMode = False
            _connection.Open()
            ' Only active, non-deleted users match, and only the first matching row is used.
            Dim cmdqu As String = "Select UserName, Id, ReadAccess, Admin from UserMaster where UserName = @UserName And UserPassword = @Password And Active = @Active and Deleted = 0"
            Dim cmdUser As New SqlServerCe.SqlCeCommand(cmdqu, _connection)
            cmdUser.Parameters.AddWithValue("UserName", username)
            cmdUser.Parameters.AddWithValue("Password", password)
            cmdUser.Parameters.AddWithValue("Active", True)
            Dim drUser As SqlServerCe.SqlCeDataReader
            drUser = cmdUser.ExecuteReader

            If drUser.Read Then
                If drUser("UserName") IsNot DBNull.Value Then
                    ' Defaults.CompanyName receives the matched user name, which the login log
                    ' message uses.
                    Defaults.CompanyName = drUser("UserName").ToString()
                End If
                If drUser("Id") IsNot DBNull.Value Then
                    My.Forms.DashboardForm.UserId = drUser("Id").ToString()
                End If
                If drUser("ReadAccess") IsNot DBNull.Value Then
                    If CBool(drUser("ReadAccess")) Then
                        UserRights.IsViewOnlyMode = True
                    End If
                End If
                If drUser("Admin") IsNot DBNull.Value Then
                    ' The Admin column sets both HasAdminRights and IsRestrictedMode; ReadAccess
                    ' only sets view-only mode.
                    If CBool(drUser("Admin")) Then
                        My.Forms.DashboardForm.HasAdminRights = True
                        UserRights.IsRestrictedMode = True
                    End If
                End If
                ' Reader and connection are closed here because UserHasAccessRights opens the same
                ' connection itself.
                drUser.Close()
                _connection.Close()

                Dim CheckACC As Boolean = UserHasAccessRights(My.Forms.DashboardForm.UserId)
                ' Sign-in stops only for a non-admin with no UACRights row. For example, an admin
                ' with no rights row goes on to the dashboard, while a plain user with none sees
                ' this message and stays on the form.
                If CheckACC = False And UserRights.IsRestrictedMode = False Then
                    MessageBox.Show("User access rights are not assigned to this user." & Environment.NewLine & Environment.NewLine & "Ask your administrator for assigning applicable access rights.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else


                    DatabaseLogging.LogEvent("User '" + Defaults.CompanyName + "' logged in successfully", "Security", "Login")
                    ' ComponentCode is the code set by the last company selection, or
                    ' BillingData's own value if none was made.
                    My.Forms.DashboardForm.CompanyCode = BillingData.ComponentCode
                    My.Forms.DashboardForm.LoadSettings()
                    My.Forms.DashboardForm.Show()
                    ' _isLoaded is set before Close so OnFormClosing does not exit the
                    ' application.
                    _isLoaded = True
                    Me.Close()
                End If
            Else
                ' A failed sign-in clears only the password, and the first failure reveals the
                ' reset link.
                PasswordTextBox.Text = ""
                MessageBox.Show("Enter Valid Username And Password", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                If ForgotPasswordLink.Visible = False Then
                    ShowLoginError()
                End If
                drUser.Close()
                _connection.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when at least one UACRights row exists for the id; the row's contents are not
    ''' examined.
    ''' </summary>
    Public Function UserHasAccessRights(UserId As String) As Boolean
        _connection.Open()

        Dim sqlcmd As String = "Select * from UACRights where UserId = @UserId"
        Dim sqlcommd As New SqlServerCe.SqlCeCommand(sqlcmd, _connection)

        sqlcommd.Parameters.AddWithValue("UserId", UserId)
        Dim sqldat As SqlServerCe.SqlCeDataReader

        sqldat = sqlcommd.ExecuteReader

        If sqldat.Read() Then
            sqldat.Close()
            _connection.Close()
            Return True
        Else
            sqldat.Close()
            _connection.Close()
            Return False
        End If


    End Function
    Private Sub ShowLoginError()
        ForgotPasswordLink.Visible = True
    End Sub

    'Tab follow multiple keys
    Private Sub OnUsernameKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles UserNameTextBox.KeyDown
        ' Enter moves from the user name to the password instead of being typed.
        If e.KeyCode = Keys.Enter Then
            Me.PasswordTextBox.Focus()
            e.Handled = True
        End If
    End Sub
    'Enter keydow
    Private Sub OnPasswordKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles PasswordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter submits through PerformClick, so it takes the same path as a mouse click.
            LoginButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    'Excape keydown from login
    Private Sub OnEscapeKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' OnFormClosing uses _isLoaded to decide whether this close ends the application.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    'Forced to upper
    Private Sub ConvertUsernameToUpper(ByVal sender As Object, ByVal e As EventArgs) Handles UserNameTextBox.Leave
        ' Upper-cases the text on leaving as well, which catches pasted text that KeyPress never
        ' sees.
        UserNameTextBox.Text = UserNameTextBox.Text.ToUpper
    End Sub
    Private Sub FocusUsername(ByVal sender As Object, ByVal e As EventArgs) Handles UserNameLabel.Click
        UserNameTextBox.Focus()
    End Sub
    Private Sub FocusPassword(ByVal sender As Object, ByVal e As EventArgs) Handles PasswordLabel.Click
        PasswordTextBox.Focus()
    End Sub

    'Force to Upper
    Private Sub OnUsernameKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles UserNameTextBox.KeyPress
        ' The upper-case character is inserted at the caret, and marking the event handled keeps
        ' the lower-case one out.
        If Char.IsLower(e.KeyChar) Then
            UserNameTextBox.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    'Application exit code
    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close with no hand-off ends the application; sign-in and company management
        ' set _isLoaded first.
        If e.CloseReason = CloseReason.UserClosing And _isLoaded = False Then
            Application.Exit()
        End If
    End Sub

    Private Sub ForgotPasswordLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles ForgotPasswordLink.LinkClicked
        ' The form is shown once at a time, with _selectedCompanyName passed into its _userName
        ' field.
        If My.Forms.ResetPasswordForm.Visible = False Then
            My.Forms.ResetPasswordForm._userName = _selectedCompanyName
            My.Forms.ResetPasswordForm.Show(Me)
        End If
    End Sub

    Private Function GetGreeting() As String
        ' Hours 0–3 give a plain welcome, 4–11 morning, 12–17 afternoon and 18–23 evening; for
        ' example, hour 14 gives the afternoon text.
        Dim theHour As Integer = Hour(Now)
        If theHour >= 0 AndAlso theHour <= 3 Then
            Return "Welcome back!"
        ElseIf theHour >= 4 AndAlso theHour <= 11 Then
            Return "Good morning, welcome back!"
        ElseIf theHour >= 12 AndAlso theHour <= 17 Then
            Return "Good afternoon, welcome back!"
        Else
            Return "Good evening, welcome back!"
        End If
    End Function

    Private Sub LoadCompanies()

        Dim localDataAdapter As SqlServerCe.SqlCeDataAdapter
        Dim companyCommand As SqlServerCe.SqlCeCommand
        Dim localDataSet As DataSet

        Dim query As String
        Dim newRow As DataRow

        'Be more specific for query, avoid *
        query = Nothing
        ' Only non-deleted companies are listed, in Id order.
        query = "SELECT CompanyId, CompanyName FROM MultiCompanies where Deleted = 0 order by Id ASC"
        _connection.Open()
        'Execute
        companyCommand = New SqlServerCe.SqlCeCommand(query, _connection)
        localDataAdapter = New SqlServerCe.SqlCeDataAdapter
        localDataSet = New DataSet
        localDataAdapter.SelectCommand = companyCommand
        localDataAdapter.Fill(localDataSet)

        'Cleanup
        localDataAdapter.Dispose()
        companyCommand.Dispose()

        _connection.Close()

        ' The CompanySetup company is inserted at index 0 under the fixed code COMP001, so
        ' selecting index 0 picks the default company.
        newRow = localDataSet.Tables(0).NewRow
        newRow("CompanyId") = "COMP001"
        newRow("CompanyName") = _companyName
        localDataSet.Tables(0).Rows.InsertAt(newRow, 0)
        'Bind
        RemoveHandler CompanyComboBox.SelectedIndexChanged, AddressOf OnCompanySelected
        CompanyComboBox.DataSource = localDataSet.Tables(0)
        CompanyComboBox.ValueMember = "CompanyId"
        CompanyComboBox.DisplayMember = "CompanyName"
        CompanyComboBox.SelectedIndex = 0
        AddHandler CompanyComboBox.SelectedIndexChanged, AddressOf OnCompanySelected
    End Sub

    Private Sub OnCompanySelected(sender As Object, e As EventArgs)
        ' The selected DataRowView comes from the bound table, and its CompanyId becomes
        ' BillingData.ComponentCode before GetConnectionString is read again.
        Dim selected As DataRowView = CompanyComboBox.SelectedItem
        BillingData.ComponentCode = selected("CompanyId")
        _selectedCompanyName = CType(CompanyComboBox.SelectedItem, DataRowView)("CompanyName")

        ' Each data module is reset after ComponentCode changes, so later queries use the newly
        ' chosen company.
        BillingData.ResetConnection()
        OrderDocumentBuilder.ResetConnection()
        DashboardQueries2.ReloadConnection()
        ClientRegisterStore.RefreshConnection()
        DatabaseChecks.ResetConnection()
        AppUtilities.ReloadConnection()
        SmsService.ResetConnection()
        InvoicePrinter2.RefreshConnection()

        ' _connection is replaced here; the earlier one was already closed by the helpers that
        ' used it.
        _connectionString = BillingData.GetConnectionString()
        _connection = New SqlServerCe.SqlCeConnection(_connectionString)
        If CanConnectToDatabase() = False Then
            LoginButton.Enabled = False
            MessageBox.Show("Database file of " + _selectedCompanyName + " is either not available or corrupted." + Environment.NewLine + Environment.NewLine + "Possible Solutions : " + Environment.NewLine + " - Restore database of company from 'Manage companies'" + Environment.NewLine + " - Repair database of company from 'Manage companies'", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            LoginButton.Enabled = True
        End If

        ' When the TaxSlabs query succeeds, the file is rejected and sign-in disabled, so
        ' UpgradeDatabase runs only when that check reports True.
        If IsTaxSlabTableMissing() = False Then
            Dim result = MessageBox.Show("Data file do not belongs to this edition!! Use correct data file to continue.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            LoginButton.Enabled = False
            Exit Sub
        End If

        UpgradeDatabase()
    End Sub
    Private Sub OnManageLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ManageCompaniesLink.LinkClicked
        ' Opening company management is also a hand-off, so _isLoaded is set to keep the
        ' application running after this form closes.
        If My.Forms.CompanyManagementForm.Visible = False Then
            Call My.Forms.CompanyManagementForm.Show()
            _isLoaded = True
            Me.Close()
        End If
    End Sub
End Class
