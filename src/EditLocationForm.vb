' Edits the name of the location whose Id is held in LocationMasterForm._selectedLocationId.
' Loading reads that row's name into the text box through the shared connection con and snapshots
' the trimmed text into oldData. Saving checks update rights, title-cases and validates the name,
' optionally asks for confirmation, rejects names used by other non-deleted rows, and then updates
' the row inside a transaction on its own connection. On close, the current trimmed text is
' compared with the snapshot so that unsaved edits need confirmation. A successful save refreshes
' the snapshot first, so the close that follows does not prompt.
Imports System.Text
Imports System.ComponentModel

Public Class EditLocationForm
    ''' <summary>
    ''' One connection string serves both the shared connection con, used for reads, and the
    ''' separate connection opened for each save.
    ''' </summary>
    Dim cs As String = BillingData.GetConnectionString()
    Dim con As New SqlServerCe.SqlCeConnection(cs)
    ''' <summary>
    ''' Keeps the name as loaded; the confirmation, success message and log entry all quote this
    ''' pre-edit name rather than the new one.
    ''' </summary>
    Dim oldname As String
    Dim oldData As New StringBuilder
    Dim newData As New StringBuilder

    Private Sub EditLocationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' With no selected Id the form closes straight away and skips both the read and the
        ' snapshot.
        If LocationMasterForm._selectedLocationId <> String.Empty Then
            EditLoad(LocationMasterForm._selectedLocationId)
        Else
            Me.Close()
            Exit Sub
        End If
        ' The snapshot is taken after the name is loaded, so the closing check reacts only to the
        ' user's own edits.
        getOldData()

    End Sub
    Private Sub getOldData()
        oldData.Clear()
        oldData.Append(Trim(LocationNameTextBox.Text))
    End Sub
    Private Sub getNewData()
        newData.Clear()
        newData.Append(Trim(LocationNameTextBox.Text))
    End Sub

    Private Sub EditLoad(ByVal Id As String)
        con.Open()

        Dim selectquerytabl = "Select LocationName from LocationMaster where Id = @Id"
        Dim cmda As New SqlServerCe.SqlCeCommand(selectquerytabl, con)
        cmda.Parameters.AddWithValue("@Id", Id)
        Dim dra As SqlServerCe.SqlCeDataReader
        dra = cmda.ExecuteReader
        If dra.Read Then
            ' A NULL name leaves the text box as it was and oldname unset.
            If dra("LocationName") IsNot DBNull.Value Then
                LocationNameTextBox.Text = dra("LocationName").ToString
                ' oldname is set only when a row with a non-NULL name is found.
                oldname = LocationNameTextBox.Text
            End If
        End If
        dra.Close()
        con.Close()
        LocationNameTextBox.Focus()
    End Sub
    Private Sub txtname_LostFocus(sender As Object, e As EventArgs) Handles LocationNameTextBox.LostFocus
        ' Title-cases the name when the box loses focus, so the user sees the normalised value
        ' before saving.
        LocationNameTextBox.Text = AppUtilities.ToTitleCase(Trim(LocationNameTextBox.Text))
    End Sub

    Private Sub EditLocationForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview = true via form properites
        If e.KeyCode = Keys.Escape Then
            ' The Closing handler can still cancel this close if the text differs from the
            ' snapshot.
            LocationMasterForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S Then
            ' Equality with Keys.Control means Ctrl+S alone triggers save; Ctrl+Shift+S does not
            ' match.
            If e.Modifiers = Keys.Control Then
                SaveButton.PerformClick()
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub btn_edit_save_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If Not UserRights.IsAllowed("location_master", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The name is normalised before validation, so the duplicate check and the update use
        ' exactly the text shown.
        LocationNameTextBox.Text = AppUtilities.ToTitleCase(Trim(LocationNameTextBox.Text))
        Dim name As String
        name = Trim(LocationNameTextBox.Text)
        If name = "" Then
            MessageBox.Show("Location name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            LocationNameTextBox.Focus()
            Exit Sub
        End If

        Dim rbt As DialogResult
        ' When ConfirmActions is False, no dialog is shown and rbt keeps its default value, which
        ' is not No, so the update goes ahead without asking.
        Dim rb As Boolean = DashboardForm.ConfirmActions
        If rb = True Then
            rbt = MessageBox.Show(String.Format("Are you sure to update location name '{0}'?", oldname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If

        If rbt <> Windows.Forms.DialogResult.No Then
            ' The duplicate query excludes the current Id, so saving a row under its unchanged
            ' name passes.
            Dim exist As Boolean = LocationNameExists(name)
            If exist = True Then
                MessageBox.Show("Location name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                LocationNameTextBox.Focus()
                Exit Sub
            Else

                Dim updatequery As String = String.Empty
                updatequery += "Update LocationMaster set LocationName = @LocationName, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"

                Using conn As New SqlServerCe.SqlCeConnection(cs)
                    conn.Open()
                    Dim trans As SqlServerCe.SqlCeTransaction = Nothing
                    trans = conn.BeginTransaction()
                    Using cmd As New SqlServerCe.SqlCeCommand()
                        cmd.Transaction = trans
                        cmd.Connection = conn

                        cmd.CommandType = CommandType.Text

                        cmd.CommandText = updatequery

                        With cmd
                            .Parameters.AddWithValue("@LocationName", name)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            ' The timestamp is added as a typed DateTime parameter instead of
                            ' through AddWithValue inference.
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Date.Now()
                            .Parameters.AddWithValue("@Id", LocationMasterForm._selectedLocationId)
                        End With
                        Try
                            cmd.ExecuteNonQuery()
                            ' Immediate commit mode flushes the change to the database file before
                            ' control returns.
                            trans.Commit(SqlServerCe.CommitMode.Immediate)
                            conn.Close()
                            MessageBox.Show(String.Format("Location Name '{0}' Updated Successfully!!", oldname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            DatabaseLogging.LogEvent(String.Format("Location name '{0}' updated successfully", oldname), "User", "Loc Master Edit Save")
                            LocationMasterForm.ReloadLocations()
                            LocationMasterForm.Focus()
                            ' Re-snapshotting the saved text makes newData equal oldData, so the
                            ' Close below skips the discard prompt.
                            getOldData()
                            ' Clearing the selection means the next load without a new selection
                            ' closes at once.
                            LocationMasterForm._selectedLocationId = String.Empty
                            Me.Close()
                        Catch ex As Exception
                            Try
                                trans.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Loc Master Edit RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If con.State = ConnectionState.Open Then
                                con.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Loc Master Edit Save")
                        End Try
                    End Using
                End Using
            End If
        End If
    End Sub
    Public Function LocationNameExists(ByVal item As String) As Boolean
        con.Open()
        ' Rows with Deleted other than 0 are ignored, so a soft-deleted row's name can be reused.
        Dim selectquerytabl = "Select LocationName from LocationMaster where LocationName = @LocationName and Deleted = 0 and Not Id = @Id"
        Dim cmda As New SqlServerCe.SqlCeCommand(selectquerytabl, con)
        cmda.Parameters.AddWithValue("LocationName", item)
        cmda.Parameters.AddWithValue("Id", LocationMasterForm._selectedLocationId)

        Dim dra As SqlServerCe.SqlCeDataReader
        dra = cmda.ExecuteReader
        ' A single row read is enough to report a duplicate; the reader and connection are closed
        ' on both branches so con is free for the next use.
        If dra.Read Then
            dra.Close()
            con.Close()
            Return True
        Else
            dra.Close()
            con.Close()
            Return False
        End If
    End Function

    Private Sub txtname_KeyDown(sender As Object, e As KeyEventArgs) Handles LocationNameTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the name box submits through the same path as the Save button, including
            ' its rights and duplicate checks.
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub EditLocationForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        getNewData()
        ' Only the trimmed name is compared, so changes to leading or trailing spaces alone do not
        ' count as edits.
        If AppUtilities.AreStringBuildersDifferent(oldData, newData) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                ' Cancelling keeps the form open with the user's unsaved text.
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        Else
            LocationMasterForm.Focus()
        End If
        ' Both buffers are released only once the close has been accepted.
        newData = Nothing
        oldData = Nothing
    End Sub

End Class
