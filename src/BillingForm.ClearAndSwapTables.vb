' Clears or moves the saved order for one restaurant table, and looks up a client id by name and
' mobile number, all through the form's shared _connection. Clearing and swapping follow the same
' path: open the connection, start one transaction, run one command against each of
' TableHoldRegister, RestroTableStatus and HoldTableKoTPrint in that order, then commit and close.
' If any step fails, the transaction is rolled back, an error box is shown, a tagged log entry is
' written and the method returns early. The client lookup opens and closes the same connection on
' its own, so none of these methods should be called while another one holds the connection open.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes every row for tableId from the three hold tables as one unit, then empties BillItems
    ''' and recomputes totals. tableName is used only in message text.
    ''' </summary>
    Private Sub ClearTable(tableId As String, tableName As String, showMessages As Boolean)
        ' The prompt appears only when showMessages and the dashboard's ConfirmActions are both
        ' true. AndAlso short-circuits, so otherwise no dialog is shown, and answering No returns
        ' before the connection is opened.
        If showMessages AndAlso My.Forms.DashboardForm.ConfirmActions AndAlso MessageBox.Show("Are you sure To clear table '" & tableName & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        _connection.Open()
        ' All three commands below are given this one transaction, so the deletes either all land
        ' at the commit or are all rolled back.
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
        Dim query As String = String.Empty
        query &= "Delete from TableHoldRegister WHERE TableId = @TableId"


        Using command As New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = _connection
            command.CommandType = CommandType.Text
            command.CommandText = query
            command.Parameters.AddWithValue("@TableId", tableId)

            Try


                ' This is step 0 of 3. If it fails, nothing has been deleted yet.
                command.ExecuteNonQuery()
            Catch ex As Exception

                Try
                    ' Rollback discards any deletes already run in this transaction before the
                    ' error is reported.
                    transaction.Rollback()
                Catch ex1 As Exception
                    ' The log tag names the step number, and "RB" marks a failed rollback. For
                    ' example, "Table Clear 0 RB" means the rollback after step 0 threw.
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Table Clear 0 RB")
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try


                ' The connection is closed after the rollback. The method then exits
                ' without committing, so the grid keeps its items.
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Clear 0")

                Exit Sub
            End Try

        End Using

        query = "Delete from RestroTableStatus WHERE TableId = @TableId"

        Using statusCommand As New SqlCeCommand()
            statusCommand.Transaction = transaction
            statusCommand.Connection = _connection
            statusCommand.CommandType = CommandType.Text
            statusCommand.CommandText = query
            statusCommand.Parameters.AddWithValue("@TableId", tableId)

            Try


                ' This is step 1. If it fails, the rollback also undoes the hold-register delete
                ' from step 0.
                statusCommand.ExecuteNonQuery()
            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Table Clear 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try


                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Clear 1")

                Exit Sub
            End Try

        End Using

        query = "Delete from HoldTableKoTPrint WHERE TableId = @TableId"

        Using kotCommand As New SqlCeCommand()
            kotCommand.Transaction = transaction
            kotCommand.Connection = _connection
            kotCommand.CommandType = CommandType.Text
            kotCommand.CommandText = query
            kotCommand.Parameters.AddWithValue("@TableId", tableId)

            Try


                ' This is step 2. If it fails, the rollback undoes both earlier deletes.
                kotCommand.ExecuteNonQuery()
            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Table Clear 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try


                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Clear 2")

                Exit Sub
            End Try

        End Using

        ' This line is reached only after all three deletes succeeded. CommitMode.Immediate asks
        ' SQL Server CE to flush the commit to the database file right away.
        transaction.Commit(CommitMode.Immediate)

        If _connection.State = ConnectionState.Open Then _connection.Close()

        ' When a caller passes showMessages False, the clear runs without a confirmation or a
        ' success box, but error boxes are still shown.
        If showMessages Then
            MessageBox.Show(String.Format("Table '{0}' Cleared Successfully!!", tableName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The in-memory bill is reset only after a successful commit, so a failed clear leaves
        ' both the database and the grid unchanged.
        BillItems.Clear()
        RecalculateTotals()
    End Sub


    ''' <summary>
    ''' Moves the held order of the selected table to another table chosen in TableSwapForm. It
    ''' re-keys the same three tables in the same order as ClearTable.
    ''' </summary>
    Private Sub btnSwapTable_Click(sender As Object, e As EventArgs) Handles SwapTableMenuItem.Click
        ' No swap starts while any of these five forms is visible.
        If My.Forms.TableStatusForm.Visible OrElse My.Forms.KotHistoryForm.Visible OrElse My.Forms.ReservationSearchForm.Visible OrElse My.Forms.ClosureReportForm.Visible OrElse My.Forms.SaleHistoryForm.Visible Then Exit Sub
        ' The first entry in TableComboBox never starts a swap.
        If TableComboBox.SelectedIndex = 0 Then Exit Sub
        ' The dialog gets the source table's id and name from the combo box, and its theme flag
        ' from _isBillSettled.
        Dim swapForm As New TableSwapForm With {._useDarkTheme = _isBillSettled, ._fromTableId = CStr(TableComboBox.SelectedValue), ._fromTableName = CStr(CType(TableComboBox.SelectedItem, DataRowView)("TableName"))}
        ' Anything other than OK, including closing the dialog, leaves the database untouched.
        ' _toTableId is read from the dialog only after it returns OK.
        If swapForm.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        _connection.Open()
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
        Dim query As String = String.Empty
        ' Each update changes TableId from the source id to the destination id. Rows keep their
        ' other values, so the order moves to the new table as it stands.
        query &= "Update TableHoldRegister Set TableId = @NewTableId WHERE TableId = @TableId"


        Using holdCommand As New SqlCeCommand()
            holdCommand.Transaction = transaction
            holdCommand.Connection = _connection
            holdCommand.CommandType = CommandType.Text
            holdCommand.CommandText = query
            holdCommand.Parameters.AddWithValue("@TableId", swapForm._fromTableId)
            holdCommand.Parameters.AddWithValue("@NewTableId", swapForm._toTableId)

            Try


                ' This is step 0 of 3. The log tags "Table Swap n" and "Table Swap n RB" follow
                ' the same scheme as ClearTable.
                holdCommand.ExecuteNonQuery()
            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Table Swap 0 RB")
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try


                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Swap 0")

                Exit Sub
            End Try

        End Using

        query = "Update RestroTableStatus Set TableId = @NewTableId WHERE TableId = @TableId"


        Using statusCommand As New SqlCeCommand()
            statusCommand.Transaction = transaction
            statusCommand.Connection = _connection
            statusCommand.CommandType = CommandType.Text
            statusCommand.CommandText = query
            statusCommand.Parameters.AddWithValue("@TableId", swapForm._fromTableId)
            statusCommand.Parameters.AddWithValue("@NewTableId", swapForm._toTableId)

            Try


                ' This is step 1. If it fails, the rollback restores the source table id in
                ' TableHoldRegister.
                statusCommand.ExecuteNonQuery()
            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Table Swap 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try


                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Swap 1")

                Exit Sub
            End Try

        End Using

        query = "Update HoldTableKoTPrint Set TableId = @NewTableId WHERE TableId = @TableId"


        Using kotCommand As New SqlCeCommand()
            kotCommand.Transaction = transaction
            kotCommand.Connection = _connection
            kotCommand.CommandType = CommandType.Text
            kotCommand.CommandText = query
            kotCommand.Parameters.AddWithValue("@TableId", swapForm._fromTableId)
            kotCommand.Parameters.AddWithValue("@NewTableId", swapForm._toTableId)

            Try


                ' This is step 2. If it fails, both earlier updates are rolled back.
                kotCommand.ExecuteNonQuery()
            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Table Swap 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try


                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Swap 2")

                Exit Sub
            End Try

        End Using

        ' The commit happens only after all three updates succeed, so all three tables point to
        ' the same table afterwards.
        transaction.Commit(CommitMode.Immediate)

        If _connection.State = ConnectionState.Open Then _connection.Close()

        ' The success text names the source table, not the destination.
        MessageBox.Show(String.Format("Table '{0}' Swapped Successfully!!", swapForm._fromTableName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The combo box then selects the destination table, so the form shows the order under its
        ' new table.
        TableComboBox.SelectedValue = swapForm._toTableId

    End Sub

    ''' <summary>
    ''' Returns the ClientId of an undeleted client whose MobileNo and FullName both match exactly.
    ''' If no row matches or ClientId is NULL, it returns String.Empty. The result is always a
    ''' String, though the declared type is Object.
    ''' </summary>
    Public Function GetClientId(fullName As String, mobileNo As String) As Object
        _connection.Open()
        Dim result As String = String.Empty

        ' The result variable holds the SQL text first and is overwritten with the returned value
        ' below.
        result = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"

        Dim command As New SqlCeCommand(result, _connection)
        command.Parameters.AddWithValue("@MobileNo", mobileNo)
        command.Parameters.AddWithValue("@FullName", fullName)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        ' Only the first row is read. If two undeleted clients share a name and number, the id
        ' returned is whichever row the reader yields first.
        If reader.Read() Then
            If reader("ClientId") IsNot DBNull.Value Then
                result = reader("ClientId").ToString()
            Else
                result = String.Empty
            End If

        Else
            result = String.Empty
        End If

        ' The reader is closed before the connection so that _connection can be opened again by
        ' the next call.
        reader.Close()
        _connection.Close()
        Return result
    End Function
End Class
