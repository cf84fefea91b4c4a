' Sets a new password for a user row in the UserMaster table of a SQL Server Compact database. The
' save handler checks UserRights, requires both boxes to be filled and equal after trimming, and
' asks for confirmation. It then runs a parameterized UPDATE inside a transaction, using the
' connection string read when the form is created. Both success and failure are written through
' DatabaseLogging.
Imports System.Data.SqlServerCe
Public Class SetPasswordForm
    ''' <summary>
    ''' Read from BillingData once per form instance; each save opens its own connection with it.
    ''' </summary>
    Private dbpath As String = BillingData.GetConnectionString()
    Private Sub frmsetnewpassword_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
#If False Then
        If My.Forms.CacheRefresher.CurrentUserName <> String.Empty Then Me.Text = My.Forms.CacheRefresher.CurrentUserName & " - Set Password"
#End If
    End Sub
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Saving continues only when IsRestrictedMode is True; otherwise the access-denied message
        ' is shown and nothing is written.
        If UserRights.IsRestrictedMode = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Each error icon is set for its own box, so with a blank password and "abc" in confirm,
        ' only PasswordErrorIcon shows.
        If Trim(PasswordTextBox.Text) = "" Or Trim(ConfirmTextBox.Text) = "" Then
            If Trim(PasswordTextBox.Text) = "" Then
                PasswordErrorIcon.Visible = True
            Else
                PasswordErrorIcon.Visible = False
            End If
            If Trim(ConfirmTextBox.Text) = "" Then
                ConfirmErrorIcon.Visible = True
            Else
                ConfirmErrorIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        PasswordErrorIcon.Visible = False : ConfirmErrorIcon.Visible = False
#If False Then
        Dim UserName As String = My.Forms.CacheRefresher.CurrentUserName
#Else
        ' The #If False branch is never compiled, so UserName is empty here and the UPDATE matches
        ' rows whose UserName is empty.
        Dim UserName As String = String.Empty
#End If
        Dim ConfirmPassword As String = Trim(ConfirmTextBox.Text)
        Dim Password As String = Trim(PasswordTextBox.Text)
        ' The comparison uses trimmed text, so " abc" and "abc" count as equal and "abc" is what
        ' gets stored.
        If ConfirmPassword <> Password Then
            MessageBox.Show("Entered passwords are not same!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to set new password?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim Query As String = String.Empty
        Query += "UPDATE UserMaster SET UserPassword = @Userpassword where UserName = @UserName"
        Using conn As New SqlCeConnection(dbpath)
            conn.Open()
            Dim trans As SqlCeTransaction = conn.BeginTransaction
            Using comm As New SqlCeCommand
                With comm
                    .Transaction = trans
                    .Connection = conn
                    .CommandType = CommandType.Text
                    .CommandText = Query
                    .Parameters.AddWithValue("@UserName", UserName)
                    .Parameters.AddWithValue("@UserPassword", Password)
                End With
                Try
                    comm.ExecuteNonQuery()
                    ' Immediate commit mode writes the change to the database file before
                    ' returning.
                    trans.Commit(CommitMode.Immediate)
                    conn.Close()
                    DatabaseLogging.LogEvent(String.Format("User '{0}' password updated successfully", UserName), "User", "Set Password Save")
                    MessageBox.Show(String.Format("User '{0}' Password Updated Successfully!!", UserName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                Catch ex As Exception
                    ' If the rollback itself fails, only the rollback error is logged, not the
                    ' original exception.
                    Try
                        trans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Set Password Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    conn.Close()
                    ' Only the first 250 characters of the exception text are logged.
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Set Password Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' After closing on Escape, the key is marked handled so it is not processed further.
    ''' </summary>
    Private Sub frmsetnewpassword_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
