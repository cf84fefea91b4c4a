' Adds one other-income account from a name and optional description. Leaving the name box trims
' and title-cases it. Saving passes through ordered gates (admin-mode flag, the "Add" right on
' other_income_account, a non-empty name, optional confirmation, the duplicate check, the
' reserved-name check) and then inserts one row into OtherIncomeMaster inside a transaction. The
' form-level connection is shared by IncomeAccountExists and the insert, and each opens and closes
' it. The duplicate check must therefore have closed it before the save opens it again. A
' successful save sets DialogResult to OK and closes the form.
Imports System.Data.SqlServerCe

Public Class OtherIncomeAccountForm

#Region "VARIABLES"

    ' DECLARE SQL COMMAND STRING
    Private sqlcmd As String = BillingData.GetConnectionString()

    ' DECALAR SQL CONNECTION
    Private sqlConn As New SqlCeConnection(sqlcmd)

#End Region

#Region "FORM LOAD"

    Private Sub frmotherincomeaddmaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ASSIGN APPLICATION EXECUTABLE ICON AS FORM ICON
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' START - FOCUS ON INCOME ACCOUNT NAME TEXT BOX
        AccountNameTextBox.Focus()
    End Sub

#End Region

#Region "TXT ACCOUNT NAME - LEAVE"

    ''' <summary>
    ''' Normalising on Leave lets the user see the trimmed, title-cased name before saving, and the
    ''' save repeats the same normalisation.
    ''' </summary>
    Private Sub txtacname_Leave(sender As Object, e As EventArgs) Handles AccountNameTextBox.Leave
        ' REMOVING LEADING AND TRAILING SPACES NAME TEXTBOX
        AccountNameTextBox.Text = AppUtilities.ToTitleCase(Trim(AccountNameTextBox.Text))
    End Sub

#End Region

#Region "BTN SAVE - CLICK"

    ''' <summary>
    ''' Each gate before the insert exits without writing anything, so a rejected name leaves the
    ''' database unchanged.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Restriction 1
        If AccessControl.IsAdminMode = True Then
            ' When the admin-mode flag is set, the form closes and the message follows; nothing is
            ' saved.
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'Permission Sec
        If UserRights.IsAllowed("other_income_account", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' validate
        If Trim(AccountNameTextBox.Text) = "" Then
            ' PERFORM ERROR PROVIDER TASK
            If Trim(AccountNameTextBox.Text) = "" Then
                ' The icon marks the empty name and is hidden again below once a non-empty name
                ' gets past this check.
                ErrorAcNameIcon.Visible = True
                AccountNameTextBox.Focus()
            Else
                ErrorAcNameIcon.Visible = False
            End If

            ' DISPLAY ERROR MESSAGE
            If My.Forms.DashboardForm.ConfirmActions = True Then MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub
        End If

        ' HIDE ERROR PROVIDER
        ErrorAcNameIcon.Visible = False

        ' REMOVING LEADING AND TRAILING SPACES
        AccountNameTextBox.Text = AppUtilities.ToTitleCase(Trim(AccountNameTextBox.Text))

        ' Assign Textbox Text Into variable
        Dim accName As String = Trim(AccountNameTextBox.Text)

        ' ASK FOR CONFIRMATION
        If My.Forms.DashboardForm.ConfirmActions = True Then
            ' Answering No stops before the duplicate lookup, so no query runs.
            If MessageBox.Show(String.Format("Are you sure to save other income account '{0}' ?", accName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' CHECK FOR DUPLICATE INCOME ACCOUNT NAME
        Dim AccountName As Boolean = IncomeAccountExists(accName)

        ' The lookup uses the normalised name, so the stored names are compared with the trimmed,
        ' title-cased text.
        If AccountName = True Then
            MessageBox.Show("Income account name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            AccountNameTextBox.Focus()
            Exit Sub
        End If

        ' RESERVED KEYWORD CHECKER
        If DatabaseChecks.IsValidAccountName(accName) = True Then
            ' A True result from IsValidAccountName is treated as a reserved name and blocks the
            ' save.
            MessageBox.Show("This is reserved name and you are not allowed to use!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            AccountNameTextBox.Focus()
            Exit Sub
        End If

        ' OPEN THE CONNECTION
        sqlConn.Open()

        ' BEGIN THE TRANSACTION
        Dim sqlTra As SqlCeTransaction = sqlConn.BeginTransaction()

        ' INSERT INCOME ACCOUNT INTO DATABASE
        Dim Query As String = String.Empty

        ' The account name is written as both IncomeAcId and IncomeAcName, so the duplicate check
        ' on the name also keeps the id from repeating.
        Query += "INSERT INTO OtherIncomeMaster (IncomeAcId, IncomeAcName, Description, CreatedBy, CreatedOn) "
        Query += "VALUES (@IncomeAcId, @IncomeAcName, @Description, @CreatedBy, @CreatedOn)"

        Using sqlComm As New SqlCeCommand()
            With sqlComm
                .Transaction = sqlTra
                .Connection = sqlConn
                .CommandType = CommandType.Text
                .CommandText = Query
                .Parameters.AddWithValue("@IncomeAcId", accName)
                .Parameters.AddWithValue("@IncomeAcName", accName)
                .Parameters.AddWithValue("@Description", Trim(DescriptionTextBox.Text))
                ' CreatedBy records Defaults.CompanyName rather than any user name.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                ' CreatedOn is typed explicitly as DateTime and takes the local time at the moment
                ' of saving.
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                Try
                    ' EXECUTE THE QUERY
                    .ExecuteNonQuery()
                Catch ex As Exception
                    ' On a failed insert the transaction is rolled back. If the rollback itself
                    ' throws, the connection is closed, that error is logged under "Add Income 1
                    ' RB" and the method exits. Otherwise the original error is logged under "Add
                    ' Income 1". In both cases only the first 250 characters of the exception text
                    ' are logged.
                    Try
                        ' ROLLBACK THE TRANSACTION
                        sqlTra.Rollback()
                    Catch exRollback As Exception
                        ' CLOSE THE CONNECTION
                        If sqlConn.State = ConnectionState.Open Then sqlConn.Close()

                        ' LOG FOR ERROR
                        DatabaseLogging.LogEvent(exRollback.ToString().Substring(0, 250), "Error", "Add Income 1 RB")

                        ' WORNING MESSAGE FOR USER
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub
                    End Try

                    ' CLOSE THE CONNECTION
                    If sqlConn.State = ConnectionState.Open Then sqlConn.Close()

                    ' WORNING MESSAGE FOR USER
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    ' LOG FOR ERROR
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Add Income 1")

                    Exit Sub
                End Try
            End With
        End Using

        ' COMMIT THE TRANSACTION
        sqlTra.Commit(CommitMode.Immediate)

        ' CLOSE CONNECTION IF OPENED
        If sqlConn.State = ConnectionState.Open Then sqlConn.Close()

        ' DIALOGRESULT
        DialogResult = DialogResult.OK

        ' DISPLAY SUCCESS MESSAGE
        MessageBox.Show(String.Format("Income Account '{0}' Added Successfully !!", accName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' CLOSING THE FORM
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Returns True when at least one row has IncomeAcName equal to accName. It expects the shared
    ''' connection to be closed on entry because it opens the connection itself. The Finally block
    ''' closes the reader, disposes the command and closes the connection on every path, including
    ''' when ExecuteReader throws, so the insert can reopen the connection afterwards.
    ''' </summary>
    Public Function IncomeAccountExists(ByVal accName As String) As Boolean
        ' OPEN DATABASE CONNECTION
        sqlConn.Open()

        Dim sqlStr As String = "Select IncomeAcName from OtherIncomeMaster where IncomeAcName = @Name"
        Dim sqlCmd As New SqlCeCommand(sqlStr, sqlConn)
        sqlCmd.Parameters.AddWithValue("Name", accName)
        Dim sqlRead As SqlCeDataReader = Nothing
        Try
            sqlRead = sqlCmd.ExecuteReader

            ' A single row is enough to prove the name exists, so only the first Read is checked.
            If sqlRead.Read = True Then
                sqlRead.Close()
                sqlConn.Close()
                Return True
            End If

            ' FOR NEW ACCOUNT NAME
            sqlRead.Close()
            sqlConn.Close()
            Return False
        Finally
            ' The state checks skip closing what the Try body already closed.
            If sqlRead IsNot Nothing AndAlso Not sqlRead.IsClosed Then sqlRead.Close()
            sqlCmd.Dispose()
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
    End Function

#Region "FROM - KEYDOWN"

    ''' <summary>
    ''' Esc closes the form without saving. Ctrl+S goes through PerformClick, so it passes every
    ''' check of the save button. Comparing Modifiers to Keys.Control alone means Ctrl+Shift+S does
    ''' not save.
    ''' </summary>
    Private Sub frmotherincomeaddmaster_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' CLOSES THE FORM IF "ESC" IS PRESSED
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If

        ' PERFORM CLICK EVENT ON SAVE BUTTON IF "CTRL + S" IS PRESSED
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

#End Region

End Class
