' Edits the name of a single unit record whose Id is held in UnitMasterForm.Unitid. Loading reads
' that record's name into the text box and snapshots it. Saving checks rights, normalizes and
' validates the name, rejects duplicates and writes the update inside a transaction. On closing,
' the snapshot is compared with the current text so unsaved edits prompt a discard confirmation.
' The shared connection field serves only the two read queries, while the update opens its own
' connection.
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.Text

Public Class EditUnitForm
    Private connectionString As String
    ''' <summary>
    ''' Opened and closed inside LoadUnit and UnitNameExists in turn, so those two calls must never
    ''' overlap.
    ''' </summary>
    Private connection As SqlCeConnection
    ''' <summary>
    ''' Name as read from the database, shown in the confirmation and success messages instead of
    ''' the new name; stays Nothing if no row or a null name was read.
    ''' </summary>
    Private originalUnitName As String
    ''' <summary>
    ''' Trimmed name snapshot taken after load and again after a successful save; Closing compares
    ''' it against currentState.
    ''' </summary>
    Dim initialState As StringBuilder
    Dim currentState As StringBuilder
    Public Sub New()
        connectionString = BillingData.GetConnectionString()
        connection = New SqlCeConnection(connectionString)
        initialState = New StringBuilder
        currentState = New StringBuilder
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' An empty Unitid means no unit was selected, so the form closes before any snapshot is taken.
    ''' Capturing after LoadUnit makes the loaded name count as unchanged.
    ''' </summary>
    Private Sub frmeditunit_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UnitMasterForm.Unitid <> String.Empty Then
            LoadUnit(UnitMasterForm.Unitid)
        Else
            Me.Close()
            Exit Sub
        End If
        CaptureInitialState()
    End Sub

    ''' <summary>
    ''' Both snapshots store trimmed text, so edits that only add leading or trailing spaces are not
    ''' treated as changes.
    ''' </summary>
    Private Sub CaptureInitialState()
        initialState.Clear()
        initialState.Append(Trim(UnitNameBox.Text))
    End Sub

    Private Sub CaptureCurrentState()
        currentState.Clear()
        currentState.Append(Trim(UnitNameBox.Text))
    End Sub

    ''' <summary>
    ''' If the Id matches no row or UnitName is null, the text box keeps whatever it held before.
    ''' </summary>
    Private Sub LoadUnit(ByVal unitId As String)

        connection.Open()
        Dim query As String
        query = "select UnitName from UnitMaster where Id = @Id"
        Dim command As New SqlCeCommand(query, connection)
        command.Parameters.AddWithValue("@Id", unitId)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read Then
            If Not IsDBNull(reader("UnitName")) Then
                UnitNameBox.Text = reader("UnitName").ToString
                originalUnitName = UnitNameBox.Text
            End If
        End If
        reader.Close()
        connection.Close()
        UnitNameBox.Focus()
    End Sub

    ''' <summary>
    ''' Normalizes the name whenever the box loses focus, so the user sees the trimmed, title-cased
    ''' form before saving.
    ''' </summary>
    Private Sub txtname_LostFocus(sender As Object, e As EventArgs) Handles UnitNameBox.LostFocus
        UnitNameBox.Text = AppUtilities.ToTitleCase(Trim(UnitNameBox.Text))
    End Sub
    ''' <summary>
    ''' Escape closes through the normal Closing path, which can still cancel the close. Ctrl+S
    ''' needs Control as the only modifier, so Ctrl+Shift+S does nothing.
    ''' </summary>
    Private Sub frmeditunit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            UnitMasterForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Steps run in this order: rights, normalization, empty check, optional confirmation,
    ''' duplicate check, then update. Any failed step exits without writing anything.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        If UserRights.IsAllowed("unit_master", "Update") Then
            ' Repeated here because Enter or Ctrl+S can reach this handler without the LostFocus
            ' normalization running first.
            UnitNameBox.Text = AppUtilities.ToTitleCase(Trim(UnitNameBox.Text))
            Dim unitName As String = Trim(UnitNameBox.Text)
            If unitName = "" Then
                MessageBox.Show("Unit name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                UnitNameBox.Focus()
                Exit Sub
            End If
            If DashboardForm.ConfirmActions = True Then
                If MessageBox.Show(String.Format("Are you sure to update unit name '{0}'?", originalUnitName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' The query leaves out the record being edited, so saving a name that is still
            ' unchanged passes this check.
            If UnitNameExists(unitName) Then
                MessageBox.Show("Unit name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                UnitNameBox.Focus()
                Exit Sub
            End If
            Dim query As String = String.Empty
            query = query +
               "Update UnitMaster set UnitName = @UnitName, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
            Using conn As New SqlCeConnection(connectionString)
                conn.Open()
                Dim transaction As SqlCeTransaction = conn.BeginTransaction
                Using cmd As New SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = conn
                    cmd.CommandType = System.Data.CommandType.Text
                    cmd.CommandText = query
                    With cmd
                        .Parameters.AddWithValue("@UnitName", unitName)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' UpdatedOn is typed explicitly as DateTime rather than inferred, and uses
                        ' local time.
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        .Parameters.AddWithValue("@Id", UnitMasterForm.Unitid)
                        Try
                            cmd.ExecuteNonQuery()
                            transaction.Commit(CommitMode.Immediate)
                            conn.Close()
                            MessageBox.Show(String.Format("Unit Name '{0}' Updated Successfully!!", originalUnitName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DatabaseLogging.LogEvent(String.Format("Unit name '{0}' updated successfully", originalUnitName), "User", "Unit Master Edit Save")

                            ' After the commit, the list is refreshed and the snapshot is retaken
                            ' so Closing finds no difference and skips the discard prompt. Unitid
                            ' is cleared, so the next edit needs a fresh selection.
                            UnitMasterForm.ReloadUnits()
                            UnitMasterForm.Focus()
                            CaptureInitialState()
                            UnitMasterForm.Unitid = String.Empty
                            Me.Close()
                        Catch ex As Exception
                            ' If the rollback itself throws, only the rollback error is logged and
                            ' the handler exits. The original exception is not logged in that
                            ' case.
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Unit Master Edit RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            ' The update's own connection is closed when its Using block ends.
                            ' This check concerns the shared read connection.
                            If connection.State = ConnectionState.Open Then
                                connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Unit Master Edit Save")

                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Else
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one other non-deleted row already has this exact name. Only the
    ''' first row is read, because finding one match is enough.
    ''' </summary>
    Public Function UnitNameExists(ByVal unitName As String) As Boolean
        connection.Open()
        Dim query As String
        query = "select UnitName from UnitMaster where UnitName = @UnitName and Deleted = 0 and Not Id = @Id"
        Dim command As New SqlCeCommand(query, connection)
        command.Parameters.AddWithValue("UnitName", unitName)
        command.Parameters.AddWithValue("Id", UnitMasterForm.Unitid)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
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
    ''' Enter in the name box saves directly, so the name is normalized inside the save handler.
    ''' </summary>
    Private Sub txtname_KeyDown(sender As Object, e As KeyEventArgs) Handles UnitNameBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Skipping the prompt requires the snapshots to match. For example, a loaded "Box" edited to
    ''' "Boxes" prompts, and answering No cancels the close with both snapshots kept.
    ''' </summary>
    Private Sub frmeditunit_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        CaptureCurrentState()
        If AppUtilities.AreStringBuildersDifferent(initialState, currentState) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            Else
                UnitMasterForm.Focus()
            End If
        End If
        ' Reached only when the close goes ahead, so a cancelled close still has both snapshots
        ' for a later attempt.
        currentState = Nothing
        initialState = Nothing
    End Sub
End Class
