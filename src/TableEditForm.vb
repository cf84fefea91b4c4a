' Edits the name of one TableMaster row, chosen by the id held in TableMasterForm._selectedId. On
' load the stored name is read into TableNameTextBox and a trimmed copy is saved in INT_DataCheck.
' When the user saves, the code checks update rights, normalizes and validates the name,
' optionally asks for confirmation, rejects duplicates through TableNameExists, and then writes
' the change inside a transaction. On closing, the current text is compared with the saved copy so
' the user can be warned before leaving unsaved edits.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class TableEditForm

    ''' <summary>
    ''' sqlconn is shared by LoadTableDataInControls and TableNameExists; each opens it and closes
    ''' it in a Finally block, so it is closed between calls.
    ''' </summary>
    Dim connstring As String = BillingData.GetConnectionString()
    Dim sqlconn As New SqlCeConnection(connstring)
    Private TableNameFromDb As String

    ''' <summary>
    ''' INT_DataCheck holds the name as it was when loaded (or last saved), and INT_DataCheck1 holds
    ''' the text at closing; the Closing handler compares the two to detect unsaved edits.
    ''' </summary>
    Private INT_DataCheck As New Text.StringBuilder
    Private INT_DataCheck1 As New Text.StringBuilder

    Private Sub TableEditForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' With no selected id the form closes at once, and the snapshot step below is skipped.
        If TableMasterForm._selectedId <> String.Empty Then
            LoadTableDataInControls(TableMasterForm._selectedId)
        Else
            Me.Close()
            Exit Sub
        End If

        SetValuesInStringBuilder()
    End Sub

    Private Sub SetValuesInStringBuilder()
        INT_DataCheck.Clear()
        INT_DataCheck.Append(Trim(TableNameTextBox.Text))
    End Sub

    Private Sub SetValuesInStringBuilder1()
        INT_DataCheck1.Clear()
        INT_DataCheck1.Append(Trim(TableNameTextBox.Text))
    End Sub

    Private Sub LoadTableDataInControls(tableid As String)
        sqlconn.Open()
        Try
            Dim sqlstr As String

            sqlstr = "Select TableName from TableMaster where Id = @Id"
            Dim sqlcomm As New SqlCeCommand(sqlstr, sqlconn)
            sqlcomm.Parameters.AddWithValue("@Id", tableid)
            Dim sqlread As SqlCeDataReader = sqlcomm.ExecuteReader

            ' If no row matches, or TableName is NULL, the textbox and TableNameFromDb keep their
            ' defaults, so TableNameFromDb stays Nothing and messages show empty quotes.
            If sqlread.Read Then
                If Not sqlread.Item("TableName") Is DBNull.Value Then
                    TableNameTextBox.Text = sqlread.Item("TableName").ToString
                    ' TableNameFromDb keeps the name as loaded, so the confirmation, success and
                    ' log texts name the old value rather than the new one.
                    TableNameFromDb = TableNameTextBox.Text
                End If
            End If

            sqlread.Close()
        Finally
            sqlconn.Close()
        End Try
        TableNameTextBox.Focus()
    End Sub


    Private Sub TableNameTextBox_LostFocus(sender As Object, e As System.EventArgs) Handles TableNameTextBox.LostFocus
        TableNameTextBox.Text = AppUtilities.ToTitleCase(Trim(TableNameTextBox.Text))
    End Sub

    ''' <summary>
    ''' Escape closes the form, which runs the Closing check. Ctrl+S saves, but only when Ctrl is
    ''' the sole modifier, because Modifiers must equal Keys.Control exactly.
    ''' </summary>
    Private Sub designation_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            TableMasterForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            UpdateButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub btnsave_Click(sender As System.Object, e As System.EventArgs) Handles UpdateButton.Click
        If UserRights.IsAllowed("table_master", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The text is normalized before validation, so the emptiness test, the duplicate query and
        ' the stored value all use the same form; for example "  patio " is trimmed before
        ' AppUtilities.ToTitleCase is applied.
        TableNameTextBox.Text = AppUtilities.ToTitleCase(Trim(TableNameTextBox.Text))
        Dim TableName As String = Trim(TableNameTextBox.Text)

        If TableName = "" Then
            MessageBox.Show("Table name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TableNameTextBox.Focus()
            Exit Sub
        End If

        ' The confirmation prompt appears only when DashboardForm.ConfirmActions is True;
        ' otherwise the save goes straight on to the duplicate check.
        If DashboardForm.ConfirmActions = True Then
            If MessageBox.Show($"Are you sure to update table name '{TableNameFromDb}'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If


        If Me.TableNameExists(TableName) = True Then
            MessageBox.Show("Table name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TableNameTextBox.Focus()
            Exit Sub
        End If

        Dim StrUPD As String = String.Empty

        StrUPD += "Update TableMaster set TableName = @TableName, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
        Using conn12 As New SqlCeConnection(connstring)
            conn12.Open()
            Dim tran As SqlCeTransaction = conn12.BeginTransaction()
            Using cmd As New SqlCeCommand()
                cmd.Transaction = tran
                cmd.Connection = conn12
                cmd.CommandType = CommandType.Text
                cmd.CommandText = StrUPD
                With cmd
                    .Parameters.AddWithValue("@TableName", TableName)
                    ' UpdatedBy and UpdatedOn are filled from the parameters named @CreatedBy and
                    ' @CreatedOn, with Defaults.CompanyName and the current local time.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    .Parameters.AddWithValue("@Id", TableMasterForm._selectedId)
                End With
                Try
                    cmd.ExecuteNonQuery()
                    ' CommitMode.Immediate flushes the change to the database file before Commit
                    ' returns.
                    tran.Commit(CommitMode.Immediate)
                    conn12.Close()

                    MessageBox.Show($"Table Name '{TableNameFromDb}' Updated Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent($"Table name '{TableNameFromDb}' updated successfully",
                                                       "User", "Table Master Edit Save")
                    TableMasterForm.ReloadTables()
                    TableMasterForm.Focus()
                    ' The snapshot is refreshed to the saved name so that the Closing handler
                    ' triggered by Me.Close finds no differences and does not prompt.
                    Call SetValuesInStringBuilder()
                    ' Clearing the selected id means that a later open without a new selection
                    ' closes immediately in the Load handler.
                    TableMasterForm._selectedId = String.Empty
                    Me.Close()
                Catch ex As Exception
                    ' If the rollback itself fails, only that second exception is logged, and the
                    ' original error is not logged.
                    Try
                        tran.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Table Master Edit RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End Try
                    If sqlconn.State = ConnectionState.Open Then
                        sqlconn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Table Master Edit Save")
                End Try
            End Using
        End Using

    End Sub

    Public Function TableNameExists(TableName As String) As Boolean
        sqlconn.Open()
        Try
            Dim sqlcomm As SqlCeCommand
            ' Rows with the same id are excluded, so saving a row under its own name is not a
            ' duplicate. For example, when editing id 5 "Patio", a row with id 7 "Patio" counts
            ' only if its Deleted value is 0.
            Dim sqlstr As String = "Select TableName from TableMaster where TableName = @TableName and Deleted = 0 and Not Id = @Id"
            sqlcomm = New SqlCeCommand(sqlstr, sqlconn)
            sqlcomm.Parameters.AddWithValue("TableName", TableName)
            sqlcomm.Parameters.AddWithValue("Id", TableMasterForm._selectedId)
            Dim sqlread As SqlCeDataReader = sqlcomm.ExecuteReader

            ' Finding any matching row is enough to return True.
            If sqlread.Read Then
                sqlread.Close()
                sqlconn.Close()
                Return True
            Else
                sqlread.Close()
                sqlconn.Close()
                Return False
            End If
        Finally
            sqlconn.Close()
        End Try

    End Function

    Private Sub TableNameTextBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TableNameTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            UpdateButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub TableEditForm_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        SetValuesInStringBuilder1()

        ' When the names differ and the user answers No, e.Cancel keeps the form open and the
        ' builders stay intact for a later close.
        If AppUtilities.AreStringBuildersDifferent(INT_DataCheck, INT_DataCheck1) = True Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        Else
            TableMasterForm.Focus()
        End If
        ' The builders are released only when the form is actually closing.
        INT_DataCheck1 = Nothing
        INT_DataCheck = Nothing
    End Sub

End Class
