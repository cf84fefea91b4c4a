' Collects a new user name and password and adds them as a row in UserMaster. SaveButton_Click
' runs a fixed chain of gates: the rights check, required fields, password match and a Yes/No
' confirmation. It then checks for a duplicate name on the shared connection and inserts the row
' in a transaction on a fresh connection. Any failing gate shows a message and exits before the
' database is touched. The key handlers and the save code force the user name to upper case, so
' lookups and inserts always use upper-case names.
Imports System.Data.SqlServerCe

Public Class AddUserForm
    Dim iScustomerConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' This shared connection is used only for the duplicate-name lookup, and every path out of
    ''' that lookup closes it before the insert opens its own connection.
    ''' </summary>
    Dim iScustomerConnection As SqlCeConnection = New SqlCeConnection(iScustomerConnectionString)

    Private Sub AddUserForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
    End Sub

    Private Sub AddUserForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Saving continues only when IsRestrictedMode is True; otherwise the access-denied message
        ' is shown.
        If UserRights.IsRestrictedMode = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Each trimmed field is checked on its own, so each empty field shows its error icon and
        ' each filled one has its icon cleared, even though the save is refused.
        If (Trim(UserNameTextBox.Text) = "" OrElse Trim(PasswordTextBox.Text) = "" OrElse Trim(ConfirmPasswordTextBox.Text) = "") Then
            If Trim(UserNameTextBox.Text) = "" Then
                UserErrorIcon.Visible = True
            Else
                UserErrorIcon.Visible = False
            End If

            If Trim(PasswordTextBox.Text) = "" Then
                PasswordErrorIcon.Visible = True
            Else
                PasswordErrorIcon.Visible = False
            End If

            If Trim(ConfirmPasswordTextBox.Text) = "" Then
                ConfirmErrorIcon.Visible = True
            Else
                ConfirmErrorIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            UserErrorIcon.Visible = False
            PasswordErrorIcon.Visible = False
            ConfirmErrorIcon.Visible = False
        End If
        ' Only the name is upper-cased, so passwords are compared case-sensitively after trimming:
        ' "abc " matches "abc", but "Abc" does not.
        Dim usname As String = Trim(UserNameTextBox.Text).ToUpper
        Dim messagecon As String = Trim(ConfirmPasswordTextBox.Text)
        Dim messagepas As String = Trim(PasswordTextBox.Text)


        If (messagecon <> messagepas) Then
            MessageBox.Show("Entered passwords are not same!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            Dim check As DialogResult = MessageBox.Show("Are you sure to add new user?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If check = DialogResult.No Then
                Exit Sub
            End If
            iScustomerConnection.Open()
            ' Only rows with Deleted = 0 count as duplicates, so the name of a deleted user can be
            ' added again.
            Dim check_User_Name As String = "select UserName from UserMaster where UserName = @UserName and Deleted = 0"
            Dim check_User_Name_command As SqlCeCommand = New SqlCeCommand(check_User_Name, iScustomerConnection)
            check_User_Name_command.Parameters.AddWithValue("UserName", usname)
            Dim check_User_Name_Reader As SqlCeDataReader
            check_User_Name_Reader = check_User_Name_command.ExecuteReader
            ' A row whose UserName is DBNull is not treated as a duplicate, and the code falls
            ' through to the insert.
            If check_User_Name_Reader.Read Then
                If check_User_Name_Reader.Item("UserName") IsNot DBNull.Value Then
                    MessageBox.Show("User Name Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    check_User_Name_Reader.Close()
                    iScustomerConnection.Close()
                    Exit Sub
                End If
            End If
            check_User_Name_Reader.Close()
            iScustomerConnection.Close()
            Dim insert_query As String = String.Empty
            insert_query = insert_query & "INSERT INTO UserMaster (UserName, UserPassword, Active) "
            insert_query = insert_query & "VALUES (@UserName, @UserPassword, @Active)"
            ' The insert uses its own connection and transaction, sets Active to 1 and relies on
            ' the table for any other columns.
            Using con As New SqlCeConnection(iScustomerConnectionString)
                con.Open()
                Dim sTransaction As SqlCeTransaction = con.BeginTransaction
                Using iCommand As New SqlCeCommand
                    iCommand.Transaction = sTransaction
                    iCommand.Connection = con
                    iCommand.CommandType = Data.CommandType.Text
                    iCommand.CommandText = insert_query
                    With iCommand
                        .Parameters.AddWithValue("@UserName", usname)
                        .Parameters.AddWithValue("@UserPassword", messagepas)
                        .Parameters.AddWithValue("@Active", 1)
                        Try
                            iCommand.ExecuteNonQuery()
                            ' CommitMode.Immediate makes SQL Server CE flush the commit to the
                            ' database file before returning.
                            sTransaction.Commit(CommitMode.Immediate)
                            con.Close()
#If False Then
                            My.Forms.CacheRefresher.RefreshUsers()
                            My.Forms.CacheRefresher.RefreshUserNames()
                            My.Forms.CacheRefresher.RefreshUserRights()
#End If
                            DatabaseLogging.LogEvent(String.Format("'{0}' user successfully added", usname), "User", "Add User Save")
                            MessageBox.Show(String.Format("New User '{0}' Saved Successfully!!", usname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.Close()
                        Catch ex As Exception
                            ' If the rollback itself throws, only the rollback error is logged and
                            ' the sub exits, so the original exception is not logged.
                            Try
                                sTransaction.Rollback()
                            Catch exRollback As Exception
                                DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "Add User Save RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            con.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Add User Save")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End With
                End Using
            End Using
        End If
    End Sub

    Private Sub UserNameTextBox_LostFocus(sender As Object, e As EventArgs) Handles UserNameTextBox.LostFocus
        ' Upper-cases the whole text when focus leaves, which also covers pasted text that
        ' bypassed KeyPress.
        UserNameTextBox.Text = UserNameTextBox.Text.ToUpper()
    End Sub

    Private Sub UserNameTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles UserNameTextBox.KeyPress
        ' Each typed lowercase character is replaced with its upper-case form through
        ' SelectedText, which also overwrites any selection, and the original keystroke is
        ' suppressed.
        If Char.IsLower(e.KeyChar) Then
            UserNameTextBox.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub
End Class
