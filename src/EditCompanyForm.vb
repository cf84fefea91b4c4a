' Loads one company's name into CompanyNameBox, lets the user edit it and writes the new name back
' to MultiCompanies after a confirmation and a duplicate check. The reads use the form-level
' connection, while the update opens its own connection and runs inside a transaction that is
' either committed or rolled back. On success the company list form is reloaded, its selected key
' is cleared and this form closes. On failure the error is logged and the form stays open for
' another try.
Imports System.Data.SqlServerCe

''' <summary>
''' Renames the company whose Id is in CompanyManagementForm._selectedRowKey. The shared connection
''' con is opened and closed inside each call that uses it.
''' </summary>
Public Class EditCompanyForm
    ''' <summary>
    ''' The same setting also feeds the separate connection used by the save, so the reads and the
    ''' update reach the same database.
    ''' </summary>
    Dim constr As String = BillingData.GetRemoteSetting()
    Dim con As New SqlCeConnection(constr)

    Private Sub frmeditbranch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Without a selected key there is no row to edit, so the form closes as soon as it loads.
        If CompanyManagementForm._selectedRowKey <> String.Empty Then
            bindbranchdetails(CompanyManagementForm._selectedRowKey)
        Else
            Me.Close()
        End If
    End Sub
    Private Sub bindbranchdetails(ByVal id As String)
        con.Open()
        Dim branch_query As String = "Select CompanyName from MultiCompanies where Id = @Id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(branch_query, con)
        cmd.Parameters.AddWithValue("@Id", id)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        ' If no row has this Id, or its name is NULL, the box keeps whatever text it already had.
        If dr.Read Then
            If dr.Item("CompanyName") IsNot DBNull.Value Then
                CompanyNameBox.Text = dr.Item("CompanyName").ToString()
            End If
        End If
        dr.Close()
        con.Close()
        CompanyNameBox.Focus()
    End Sub
    ''' <summary>
    ''' Normalizing when focus leaves the box shows the user the trimmed, title-cased name that will
    ''' be checked and saved.
    ''' </summary>
    Private Sub txtbrandname_LostFocus(sender As Object, e As EventArgs) Handles CompanyNameBox.LostFocus
        CompanyNameBox.Text = AppUtilities.ToTitleCase(Trim(CompanyNameBox.Text))
    End Sub
    Private Sub frmeditbranch_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            CompanyManagementForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' The name is normalized again here because Ctrl+S can trigger a save without the box ever
        ' losing focus.
        CompanyNameBox.Text = AppUtilities.ToTitleCase(Trim(CompanyNameBox.Text))
        Dim cname As String = Trim(CompanyNameBox.Text)
        If cname = "" Then
            MessageBox.Show("Company name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CompanyNameBox.Focus()
            Exit Sub
        End If
        ' The user confirms before the duplicate check runs, so a taken name is reported only
        ' after answering Yes.
        Dim dlg As DialogResult = MessageBox.Show(String.Format("Are you sure to update company name?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dlg = DialogResult.No Then
            Exit Sub
        End If
        If IsCompanyNameTaken(cname) = True Then
            MessageBox.Show("Company name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CompanyNameBox.Focus()
            Exit Sub
        End If
        Dim updtquery As String = String.Empty
        updtquery += "Update MultiCompanies SET CompanyName = @Name where Id = @Id"
        Using conn As New SqlCeConnection(constr)
            conn.Open()
            '********Transaction Begin******
            Dim trans As SqlCeTransaction = conn.BeginTransaction()
            Using cmd As New SqlCeCommand()
                cmd.Transaction = trans
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = updtquery
                With cmd
                    .Parameters.AddWithValue("@Name", cname)
                    .Parameters.AddWithValue("@Id", CompanyManagementForm._selectedRowKey)
                End With
                '*******Try to Commit when query success then commit otherwise Rollback************
                Try
                    cmd.ExecuteNonQuery()
                    '**********Commit*********
                    trans.Commit(CommitMode.Immediate)
                    conn.Close()
                    MessageBox.Show(String.Format("Company Name Updated Successfully!!", String.Empty), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("Company name updated successfully", String.Empty), "User", "MC Edit Save")
                    ' The list is reloaded before _selectedRowKey is cleared; once it is empty, a
                    ' newly opened edit form closes at load instead of editing this row.
                    CompanyManagementForm.ReloadCompanies()
                    CompanyManagementForm.Focus()
                    CompanyManagementForm._selectedRowKey = String.Empty
                    Me.Close()
                Catch ex As Exception
                    '******RollBack************
                    Try
                        ' If the rollback itself fails, the handler logs that failure and returns
                        ' without logging the original error.
                        trans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString().Substring(0, 250), "Error", "MC Edit RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' This checks the form-level con, not conn; conn is closed by its Using block
                    ' when the handler ends.
                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "MC Edit Save")
                End Try
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Returns True when any other row not marked Deleted already has this name. The row being
    ''' edited is excluded by Id, so saving a company under its own current name does not count as a
    ''' duplicate.
    ''' </summary>
    Public Function IsCompanyNameTaken(cname As String) As Boolean
        con.Open()
        Dim branch_query As String = "Select CompanyName from MultiCompanies where CompanyName = @Name and Deleted = 0 and Not Id = @Id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(branch_query, con)
        cmd.Parameters.AddWithValue("Name", cname)
        cmd.Parameters.AddWithValue("Id", CompanyManagementForm._selectedRowKey)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            dr.Close()
            con.Close()
            Return True
        End If
        dr.Close()
        con.Close()
        Return False
    End Function
End Class
