' Handles two billing-screen actions for the selected table: moving its held order to another
' table, and building the list of items still to send to the kitchen. SwapTable asks a
' TableSwapForm for the destination. It then rewrites the table id in three tables inside one
' transaction on the shared _connection and reselects the destination in TableComboBox.
' GenerateKot reads the table's held items and already-printed quantities and nets them into the
' shared _itemsTable. It drops items that are not printable and hands the result to KotPrintForm.
' Both actions treat combo index 0 as "no table" and do nothing while PaymentForm or any of four
' history/report forms is visible.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only a Yes answer closes the form; a No answer returns and leaves billing open.
    ''' </summary>
    Private Sub ConfirmAndClose()
        If MessageBox.Show("Are you sure to end billing and go to dashboard?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Return
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves every held, status and printed-ticket row from the selected table to the one picked in
    ''' TableSwapForm, all or nothing.
    ''' </summary>
    Private Sub SwapTable(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SwapTableLinkLabel.LinkClicked
        ' The swap is silently ignored while payment or any of the listed history/report forms is
        ' showing, so the table cannot change under them.
        If My.Forms.PaymentForm.Visible Then
            Return
        End If
        If My.Forms.KotHistoryForm.Visible OrElse My.Forms.ReservationSearchForm.Visible OrElse My.Forms.ClosureReportForm.Visible OrElse My.Forms.SaleHistoryForm.Visible Then
            Return
        End If
        ' Index 0 of the combo is the placeholder entry, so no real table is selected.
        If TableComboBox.SelectedIndex = 0 Then
            Return
        End If
        ' The dialog gets the source id and display name; after an OK result the code reads the
        ' destination from its _toTableId.
        Dim ct As New TableSwapForm
        ct._useDarkTheme = _darkMode
        ct._fromTableId = CStr(TableComboBox.SelectedValue)
        ct._fromTableName = CStr(DirectCast(TableComboBox.SelectedItem, DataRowView).Item("TableName"))
        If ct.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If
        ' The shared connection is opened here and every exit below, on commit or on any failed
        ' step, closes it again.
        _connection.Open()
        ' One transaction covers all three updates, so a failure in any of them rolls back the
        ' earlier ones and leaves both tables as they were.
        Dim objTransaction As SqlCeTransaction = _connection.BeginTransaction()
        Dim statement As String = String.Empty
        statement += "Update TableHoldRegister Set TableId = @NewTableId WHERE TableId = @TableId"
        Using sqlCmd As New SqlCeCommand()
            With sqlCmd
                .Transaction = objTransaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = statement
                .Parameters.AddWithValue("@TableId", ct._fromTableId)
                .Parameters.AddWithValue("@NewTableId", ct._toTableId)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        objTransaction.Rollback()
                    Catch exRollback As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "Table Swap 0 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    ' After a successful rollback the connection is closed, the user is told, and
                    ' the original error is logged under the step's own tag.
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Swap 0")
                    Return
                End Try
            End With
        End Using
        ' Second step: moves the table's status row; its errors are tagged "Table Swap 1".
        statement = "Update RestroTableStatus Set TableId = @NewTableId WHERE TableId = @TableId"
        Using sqlCmd As New SqlCeCommand()
            With sqlCmd
                .Transaction = objTransaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = statement
                .Parameters.AddWithValue("@TableId", ct._fromTableId)
                .Parameters.AddWithValue("@NewTableId", ct._toTableId)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        objTransaction.Rollback()
                    Catch exRollback As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "Table Swap 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Swap 1")
                    Return
                End Try
            End With
        End Using
        ' Third step: moves records of quantities already printed on kitchen tickets, so
        ' GenerateKot on the new table does not reprint them.
        statement = "Update HoldTableKoTPrint Set TableId = @NewTableId WHERE TableId = @TableId"
        Using sqlCmd As New SqlCeCommand()
            With sqlCmd
                .Transaction = objTransaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = statement
                .Parameters.AddWithValue("@TableId", ct._fromTableId)
                .Parameters.AddWithValue("@NewTableId", ct._toTableId)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        objTransaction.Rollback()
                    Catch exRollback As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "Table Swap 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Swap 2")
                    Return
                End Try
            End With
        End Using
        ' The commit runs only when all three updates succeeded. CommitMode.Immediate writes the
        ' changes through before the connection is closed.
        objTransaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
        MessageBox.Show(String.Format("Table '{0}' Swapped Successfully!!", ct._fromTableName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Selecting the destination id in the combo switches the form to the table the order now
        ' belongs to.
        TableComboBox.SelectedValue = CInt(ct._toTableId)
    End Sub

    ''' <summary>
    ''' Builds the kitchen ticket for the selected table from held quantities minus printed
    ''' quantities, keeping only printable items.
    ''' </summary>
    Private Sub GenerateKot(ByVal sender As Object, ByVal e As System.EventArgs) Handles KotButton.Click
        ' As with swapping, the whole action is skipped without a message while any of these forms
        ' is visible.
        If Not My.Forms.PaymentForm.Visible AndAlso Not My.Forms.KotHistoryForm.Visible AndAlso Not My.Forms.ReservationSearchForm.Visible AndAlso Not My.Forms.ClosureReportForm.Visible AndAlso Not My.Forms.SaleHistoryForm.Visible Then
            If TableComboBox.SelectedIndex = 0 Then
                MessageBox.Show("You need to select table number first for generating KoT!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ' The form's current order list must be non-empty, even though the ticket itself is
            ' built from the database rows below.
            If _orderItems.Rows.Count <= 0 Then
                MessageBox.Show("No items available for this table!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ' _itemsTable is reused between calls, so it is emptied and its changes accepted
            ' before refilling.
            _itemsTable.Rows.Clear()
            _itemsTable.AcceptChanges()
            Dim kotPrintTable As New DataTable()
            Dim holdTable As New DataTable()
            ' The shared connection is only opened and closed around the reads; both queries use
            ' their own connections built from _connectionString.
            _connection.Open()
            Dim statement As String = String.Empty
            ' Ordering by Id makes the first held row of each item decide that item's position on
            ' the ticket.
            statement = "SELECT * from TableHoldRegister where TableId = @TableId Order By Id ASC"
            Dim index, rowIndex As Integer
            Using con As New SqlCeConnection(_connectionString)
                Using sqlCmd As New SqlCeCommand(statement, con)
                    sqlCmd.Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue)
                    Using adapter As New SqlCeDataAdapter(sqlCmd)
                        adapter.Fill(holdTable)
                    End Using
                End Using
            End Using
            statement = "SELECT * from HoldTableKotPrint where TableId = @TableId Order By Id ASC"
            Using con As New SqlCeConnection(_connectionString)
                Using sqlCmd As New SqlCeCommand(statement, con)
                    sqlCmd.Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue)
                    Using adapter As New SqlCeDataAdapter(sqlCmd)
                        adapter.Fill(kotPrintTable)
                    End Using
                End Using
            End Using
            _connection.Close()
            index = 0
            ' Held rows for the same item are merged into one row. For example, item 5 held twice
            ' with 2 and 3 gives one row with quantity 5.
            For Each holdRow As DataRow In holdTable.Rows
                index = 0
                ' When no row matches, Select returns an empty array, FirstOrDefault gives
                ' Nothing, and IndexOf(Nothing) gives -1, which marks a new item.
                index = _itemsTable.Rows.IndexOf(_itemsTable.Select(String.Format("ItemId = '{0}'", holdRow("ItemId"))).FirstOrDefault())
                If index < 0 Then
                    ' The kitchen comes from the category row whose Id equals the item id and has
                    ' a KitchenId. Without such a row the item goes to kitchen "1".
                    Dim categoryRows As DataRow() = CategoriesTable.Select("NOT KitchenId IS NULL and Id=" & holdRow("ItemId").ToString(), "ID Desc")
                    If categoryRows.Length > 0 Then
                        _itemsTable.Rows.Add(holdRow("ItemId").ToString(), holdRow("ItemName").ToString(), holdRow("Qty").ToString(), categoryRows(0)("KitchenId").ToString())
                    Else
                        _itemsTable.Rows.Add(holdRow("ItemId").ToString(), holdRow("ItemName").ToString(), holdRow("Qty").ToString(), "1")
                    End If
                Else
                    _itemsTable.Rows(index)("Quantity") = Val(holdRow("Qty")) + Val(_itemsTable.Rows(index)("Quantity"))
                End If
            Next
            ' Quantities already printed are subtracted and clamped at zero. For example, held 5
            ' and printed 3 leaves 2, while printed 7 leaves 0 rather than -2.
            For Each printedRow As DataRow In kotPrintTable.Rows
                index = 0
                index = _itemsTable.Rows.IndexOf(_itemsTable.Select(String.Format("ItemId = '{0}'", printedRow("ItemId"))).FirstOrDefault())
                If index >= 0 Then
                    If Val(Val(_itemsTable.Rows(index)("Quantity")) - Val(printedRow("KoTPrintQty"))) >= 0 Then
                        _itemsTable.Rows(index)("Quantity") = Val(_itemsTable.Rows(index)("Quantity")) - Val(printedRow("KoTPrintQty"))
                    Else
                        _itemsTable.Rows(index)("Quantity") = "0"
                    End If
                End If
            Next
            rowIndex = 0
            ' Items whose category row does not have KoTPrint = True are zeroed. rowIndex follows
            ' the For Each order so it addresses the current row.
            For Each itemRow As DataRow In _itemsTable.Rows
                index = 0
                index = CategoriesTable.Rows.IndexOf(CategoriesTable.Select(String.Format("Id = {0} and KoTPrint = True", itemRow("ItemId"))).FirstOrDefault())
                If index < 0 Then
                    _itemsTable.Rows(rowIndex)("Quantity") = "0"
                End If
                rowIndex += 1
            Next
            ' Zeroed rows are removed here, whether fully printed or non-printable, and
            ' AcceptChanges makes the deletions final before the count check.
            AppUtilities.DeleteFilteredRows(_itemsTable, "Quantity = '0'")
            _itemsTable.AcceptChanges()
            ' An empty result means every held item was either already printed or not marked for
            ' printing.
            If _itemsTable.Rows.Count <= 0 Then
                MessageBox.Show("No items available for KoT generation!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ' The print form receives the printed-quantity table as _holdTable, together with the
            ' netted items, the server's id and the table id and name.
            Dim kotForm As New KotPrintForm With {.sServedBy = _employeeId, ._tableId = CStr(TableComboBox.SelectedValue), ._tableNo = CStr(DirectCast(TableComboBox.SelectedItem, DataRowView)("TableName")), ._itemsTable = _itemsTable, ._holdTable = kotPrintTable, ._kotType = "Dine-in"}
            kotForm.ShowDialog()
        End If
    End Sub
End Class
