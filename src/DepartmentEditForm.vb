' Edits the name of one department, the one whose Id the master form holds in _selectedId. On load
' the stored name is read into the text box and a trimmed baseline is recorded. Saving checks
' rights, title-cases the text, rejects an empty name or one used by another non-deleted
' department, and then updates the row in a transaction. On success it refreshes the master list,
' clears the selection and closes. On closing, the current text is compared with the baseline to
' decide whether to ask about discarding changes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Text

Public Class DepartmentEditForm
    'Connection String
    Dim connectionString As String = BillingData.GetConnectionString()
    'Connection Object
    Dim connection As New SqlCeConnection(connectionString)
    ''' <summary>
    ''' Holds the name exactly as read at load, and the confirmation, success message and log entry
    ''' use it; editing "sales" to "Accounts" is reported as 'sales'.
    ''' </summary>
    Dim oldDepartmentName As String
    ''' <summary>
    ''' initialData and currentData hold trimmed snapshots of the name box, which the Closing
    ''' handler compares to detect unsaved edits.
    ''' </summary>
    Dim initialData As New StringBuilder
    Dim currentData As New StringBuilder

    Private Sub DepartmentEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If My.Forms.DepartmentMasterForm._selectedId <> String.Empty Then
            LoadDepartment(My.Forms.DepartmentMasterForm._selectedId)
        Else
            Me.Close()
            Exit Sub
        End If
        ' The baseline is taken after loading, so the loaded name itself does not count as an
        ' unsaved change. This line is skipped when the form has just been closed for lack of a
        ' selection.
        CaptureInitialData()

    End Sub

    ''' <summary>
    ''' Also called after a successful save, so the close that follows finds no difference and does
    ''' not prompt.
    ''' </summary>
    Private Sub CaptureInitialData()
        initialData.Clear()
        initialData.Append(Trim(TxtName.Text))
    End Sub
    Private Sub CaptureCurrentData()
        currentData.Clear()
        currentData.Append(Trim(TxtName.Text))
    End Sub

    ''' <summary>
    ''' Uses the shared connection, which must be closed on entry, because opening an already open
    ''' connection throws; the method closes it again before returning. If no row matches or the
    ''' name is null, the box and oldDepartmentName keep their previous values.
    ''' </summary>
    Private Sub LoadDepartment(ByVal id As String)
        'open connection
        connection.Open()
        Dim query As String
        query = "select DepartmentName from DepartmentMaster where Id = @Id"
        Dim cmd As New SqlCeCommand(query, connection)
        cmd.Parameters.AddWithValue("@Id", id)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read Then
            If reader("DepartmentName") IsNot DBNull.Value Then
                TxtName.Text = reader("DepartmentName").ToString
                Me.oldDepartmentName = TxtName.Text
            End If
        End If
        reader.Close()
        connection.Close()
        TxtName.Focus()

    End Sub

    'Customize Data Entry
    Private Sub TxtName_LostFocus(sender As Object, e As EventArgs) Handles TxtName.LostFocus
        ' Normalizing on leaving the box makes the shown text match what a save would store.
        TxtName.Text = AppUtilities.ToTitleCase(Trim(TxtName.Text))
    End Sub

    Private Sub DepartmentEditForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape goes through Close, so the unsaved-change prompt in the Closing handler still
        ' applies.
        If e.KeyCode = Keys.Escape Then
            My.Forms.DepartmentMasterForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            TxtName.Text = AppUtilities.ToTitleCase(Trim(TxtName.Text))
            BtnSave.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order: rights, normalization, empty check, optional confirmation,
    ''' duplicate check, update; any failed step exits before the database is written.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        'permission check for updating the record
        If Not UserRights.IsAllowed("department_master", "Update") Then   'parameters (form_name , permission_name) as in controlright table column names
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        TxtName.Text = AppUtilities.ToTitleCase(Trim(TxtName.Text))
        Dim departmentName As String
        departmentName = Trim(TxtName.Text)

        ' The value is already trimmed, so a name of only spaces also counts as empty.
        If departmentName = "" Then
            MessageBox.Show("Department name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtName.Focus()
            Exit Sub
        End If

        ' The confirmation is asked only when the dashboard's ConfirmActions flag is set;
        ' otherwise the save proceeds without it.
        If My.Forms.DashboardForm.ConfirmActions Then
            If MessageBox.Show(String.Format("Are you sure to update department name '{0}'?", oldDepartmentName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        'check department is exist or not
        If DepartmentNameExists(departmentName) Then
            MessageBox.Show("Department name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtName.Focus()
            Exit Sub
        End If

        Dim query As String = String.Empty
        ' The UpdatedBy and UpdatedOn columns are filled from parameters named @CreatedBy and
        ' @CreatedOn.
        query += "Update DepartmentMaster set DepartmentName = @DepartmentName, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"

        Using conn As New SqlCeConnection(connectionString)
            conn.Open()
            Dim transaction = conn.BeginTransaction
            Using cmd As New SqlCeCommand
                cmd.Transaction = transaction
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = query
                With cmd
                    .Parameters.AddWithValue("@DepartmentName", departmentName)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    .Parameters.AddWithValue("@Id", My.Forms.DepartmentMasterForm._selectedId)
                End With
                Try
                    cmd.ExecuteNonQuery()
                    ' CommitMode.Immediate makes SQL Server Compact flush the committed change to
                    ' the database file at commit time.
                    transaction.Commit(CommitMode.Immediate)
                    conn.Close()
                    MessageBox.Show(String.Format("Department Name '{0}' Updated Successfully!!", oldDepartmentName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("Department name '{0}' updated successfully", oldDepartmentName), "User", "Department Master Edit Save")
                    My.Forms.DepartmentMasterForm.LoadDepartments()
                    My.Forms.DepartmentMasterForm.Focus()
                    ' The baseline is re-taken and the selection cleared before Close, so Closing
                    ' sees no change, and a later open without a new selection closes at once.
                    CaptureInitialData()
                    My.Forms.DepartmentMasterForm._selectedId = String.Empty
                    Me.Close()

                Catch ex As Exception
                    ' If the rollback itself fails, only that failure is logged and the method
                    ' returns; the original exception is not logged.
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Department Master Edit RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Department Master Edit Save")
                    Exit Sub
                End Try

            End Using
        End Using
    End Sub

    'Check department name is exist or not
    Function DepartmentNameExists(ByVal name As String) As Boolean
        'open connection
        connection.Open()
        Dim query As String
        ' Any returned row means another live department already has the name; only the presence
        ' of a row matters, not its contents.
        query = "select DepartmentName from DepartmentMaster where DepartmentName = @DepartmentName and Deleted = 0 and Not Id = @Id"
        Dim cmd As New SqlCeCommand(query, connection)
        cmd.Parameters.AddWithValue("DepartmentName", name)
        cmd.Parameters.AddWithValue("Id", My.Forms.DepartmentMasterForm._selectedId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read Then
            reader.Close()
            connection.Close()
            Return True
        Else
            reader.Close()
            connection.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Enter in the name box saves, with the same checks as clicking the button.
    ''' </summary>
    Private Sub TxtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtName.KeyDown
        If e.KeyCode = Keys.Enter Then
            BtnSave.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, including Escape and the close after a save. Answering No cancels the
    ''' close and keeps the form open with its edits; otherwise the master form gets focus.
    ''' </summary>
    Private Sub DepartmentEditForm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        CaptureCurrentData()
        If AppUtilities.AreStringBuildersDifferent(initialData, currentData) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        Else
            My.Forms.DepartmentMasterForm.Focus()
        End If
        ' The snapshots are released only when the close goes ahead; a cancelled close leaves them
        ' in place for the next attempt.
        currentData = Nothing
        initialData = Nothing

    End Sub
End Class
