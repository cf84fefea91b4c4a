' Handles the billing form's order grid, table selection and menu tiles. Clicking the plus, minus
' or remove column of a grid row edits the held order in TableHoldRegister inside a transaction on
' the shared _connection, then mirrors the change into the in-memory _orderItems table and calls
' RecalculateTotals. Choosing a table loads its held rows into _orderItems, and clearing a table
' deletes its rows from three tables in one transaction. Each database method opens _connection
' itself and closes it on its normal and handled-error exits, so it expects the connection to be
' closed on entry. The menu tiles open one of five secondary forms, but only while none of those
' five is visible.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 1 raises the quantity by one, column 3 lowers it by one and column 6 removes the row;
    ''' a click on any other column only flashes the busy state. The grid stays disabled and the
    ''' loading image stays shown while the work runs, and every Exit Sub after this point restores
    ''' both.
    ''' </summary>
    Private Sub GridCellClicked(sender As Object, e As DataGridViewCellEventArgs) Handles ParticularsGrid.CellClick
        ' Clicks are ignored while any secondary form is open, and this check runs before the grid
        ' is disabled, so there is nothing to restore.
        If My.Forms.TableStatusForm.Visible OrElse My.Forms.KotHistoryForm.Visible OrElse My.Forms.ReservationSearchForm.Visible OrElse My.Forms.ClosureReportForm.Visible OrElse My.Forms.SaleHistoryForm.Visible Then Exit Sub
        ParticularsGrid.Enabled = False
        ImageLoadingPictureBox.Visible = True
        If e.ColumnIndex = 1 Then
            Dim salePrice As Decimal = CType(_orderItems.Rows(e.RowIndex).Item("SalePrice"), Decimal)
            ' Qty is kept as text. Val parses the stored quantity and adds one, for example "2"
            ' becomes 3 and is stored as "3", and Val(Qty) below turns it back into 3.
            Dim Qty As String = Val(Val(_orderItems.Rows(e.RowIndex).Item("Qty")) + 1)
            ' The line total is the unit price times the new quantity, for example 45.50 × 3 =
            ' 136.50.
            Dim cBillQty As Decimal = CType(salePrice * Val(Qty), Decimal)
            _connection.Open()
            ' The single UPDATE runs in a transaction so that a failure can be rolled back before
            ' the grid is touched.
            Dim updateTx As SqlCeTransaction = _connection.BeginTransaction
            Dim updxnQ As String = String.Empty
            updxnQ = "UPDATE TableHoldRegister Set Qty = @Qty, TotalPrice = @TotalPrice " +
                     "WHERE TableId = @TableId And ItemId = @ItemId"
            Using DeleteCommand As SqlCeCommand = New SqlCeCommand()
                DeleteCommand.Transaction = updateTx
                DeleteCommand.Connection = _connection
                DeleteCommand.CommandType = CommandType.Text
                DeleteCommand.CommandText = updxnQ
                With DeleteCommand
                    .Parameters.AddWithValue("@Qty", Qty)
                    ' The total is rounded to two places by Format and then passed through
                    ' AppUtilities.FormatAmount; the same expression is written to the grid after
                    ' the commit, so the stored and displayed totals match.
                    .Parameters.AddWithValue("@TotalPrice", AppUtilities.FormatAmount(CType(Format(cBillQty, "0.00"), Decimal)))
                    ' The row is matched by the table currently selected in the combo, because the
                    ' grid holds the items of that table.
                    .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue)
                    .Parameters.AddWithValue("@ItemId", _orderItems.Rows(e.RowIndex).Item("ItemId"))
                End With
                ' If the update fails, a rollback is tried. If the rollback also fails, that error
                ' is logged under its own "RB" tag and the method exits; otherwise the original
                ' error is logged. In both cases _orderItems is left unchanged.
                Try
                    DeleteCommand.ExecuteNonQuery()
                Catch UDex As Exception
                    Try
                        updateTx.Rollback()
                    Catch UDex1 As Exception
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(UDex1.ToString.Substring(0, 250), "Error", "Qty Increase 0 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ImageLoadingPictureBox.Visible = False
                        ParticularsGrid.Enabled = True
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(UDex.ToString.Substring(0, 250), "Error", "Qty Increase")
                    ImageLoadingPictureBox.Visible = False
                    ParticularsGrid.Enabled = True
                    Exit Sub
                End Try
            End Using
            ' The commit runs only after the update succeeded; CommitMode.Immediate flushes the
            ' change to the database file at once instead of deferring it.
            updateTx.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then _connection.Close()
            ' The in-memory row changes only after the commit, so the grid never shows a quantity
            ' that was not saved.
            _orderItems.Rows(e.RowIndex).Item("Qty") = Val(Qty)
            _orderItems.Rows(e.RowIndex).Item("TotalPrice") = AppUtilities.FormatAmount(CType(Format(cBillQty, "0.00"), Decimal))
            ' AcceptChanges marks the edited values as the row's new baseline.
            _orderItems.AcceptChanges()
            RecalculateTotals()
        End If
        If e.ColumnIndex = 3 Then
            Dim salePrice As Decimal = CType(_orderItems.Rows(e.RowIndex).Item("SalePrice"), Decimal)
            ' The new quantity is the stored one minus one. A quantity of 1 gives 0, and the guard
            ' below refuses it, so a row never drops below 1 here; column 6 is the only way to
            ' remove it.
            Dim Qty As Decimal = CType(Val(_orderItems.Rows(e.RowIndex).Item("Qty")) - 1, Decimal)
            ' This guard runs before the connection is opened, so the early exit leaves nothing to
            ' close.
            If Qty <= 0 Then
                ImageLoadingPictureBox.Visible = False
                ParticularsGrid.Enabled = True
                MessageBox.Show("You cannot reduce quantity further!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim cBillQty As Decimal = CType(salePrice * Qty, Decimal)
            _connection.Open()
            Dim updateTx As SqlCeTransaction = _connection.BeginTransaction
            Dim updxnQ As String = String.Empty
            updxnQ += "UPDATE TableHoldRegister Set Qty = @Qty, TotalPrice = @TotalPrice " +
                      "WHERE TableId = @TableId And ItemId = @ItemId"
            Using DeleteCommand As SqlCeCommand = New SqlCeCommand()
                DeleteCommand.Transaction = updateTx
                DeleteCommand.Connection = _connection
                DeleteCommand.CommandType = CommandType.Text
                DeleteCommand.CommandText = updxnQ
                With DeleteCommand
                    ' Val turns the decimal quantity into a Double for the parameter; the grid
                    ' gets the same Val(Qty) value after the commit.
                    .Parameters.AddWithValue("@Qty", Val(Qty))
                    .Parameters.AddWithValue("@TotalPrice", AppUtilities.FormatAmount(CType(Format(cBillQty, "0.00"), Decimal)))
                    .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue)
                    .Parameters.AddWithValue("@ItemId", _orderItems.Rows(e.RowIndex).Item("ItemId"))
                End With
                Try
                    DeleteCommand.ExecuteNonQuery()
                Catch UDex As Exception
                    Try
                        updateTx.Rollback()
                    Catch UDex1 As Exception
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(UDex1.ToString.Substring(0, 250), "Error", "Qty Decrease 0 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ImageLoadingPictureBox.Visible = False
                        ParticularsGrid.Enabled = True
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(UDex.ToString.Substring(0, 250), "Error", "Qty Decrease")
                    ImageLoadingPictureBox.Visible = False
                    ParticularsGrid.Enabled = True
                    Exit Sub
                End Try
            End Using
            updateTx.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then _connection.Close()
            _orderItems.Rows(e.RowIndex).Item("Qty") = Val(Qty)
            _orderItems.Rows(e.RowIndex).Item("TotalPrice") = AppUtilities.FormatAmount(CType(Format(cBillQty, "0.00"), Decimal))
            _orderItems.AcceptChanges()
            RecalculateTotals()
        End If
        ' Column 6 removes the row, but only after the user confirms.
        If e.ColumnIndex = 6 Then

            If MessageBox.Show("Are you sure to remove selected particular?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                ImageLoadingPictureBox.Visible = False
                ParticularsGrid.Enabled = True
                Exit Sub
            End If
            ' The held row is deleted from TableHoldRegister only when _customerCode is empty;
            ' otherwise the row is removed from _orderItems alone.
            If _customerCode = String.Empty Then
                _connection.Open()
                Dim updateTx As SqlCeTransaction = _connection.BeginTransaction
                Dim updxnQ As String = String.Empty
                updxnQ += "Delete from TableHoldRegister " +
                          "WHERE TableId = @TableId And ItemId = @ItemId"
                Using DeleteCommand As SqlCeCommand = New SqlCeCommand()
                    DeleteCommand.Transaction = updateTx
                    DeleteCommand.Connection = _connection
                    DeleteCommand.CommandType = CommandType.Text
                    DeleteCommand.CommandText = updxnQ
                    With DeleteCommand
                        .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue)
                        .Parameters.AddWithValue("@ItemId", _orderItems.Rows(e.RowIndex).Item("ItemId"))
                    End With
                    Try
                        DeleteCommand.ExecuteNonQuery()
                    Catch UDex As Exception
                        Try
                            updateTx.Rollback()
                        Catch UDex1 As Exception
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(UDex1.ToString.Substring(0, 250), "Error", "Table Part Del 0 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ImageLoadingPictureBox.Visible = False
                            ParticularsGrid.Enabled = True
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(UDex.ToString.Substring(0, 250), "Error", "Table Part Del 0")
                        ImageLoadingPictureBox.Visible = False
                        ParticularsGrid.Enabled = True
                        Exit Sub
                    End Try
                End Using
                updateTx.Commit(CommitMode.Immediate)
                If _connection.State = ConnectionState.Open Then _connection.Close()
            End If
            ' Delete followed by AcceptChanges removes the row from the table for good, so the
            ' rows after it move down one index.
            _orderItems.Rows(e.RowIndex).Delete()
            _orderItems.AcceptChanges()

            ' Renumbers Id from 1 in row order; the loop variable is not used and newCounter
            ' indexes the rows. For example, deleting the middle row of Ids 1, 2, 3 leaves 1, 2.
            Dim counter As Integer = 1
            Dim newCounter As Integer = 0
            For Each row As DataRow In _orderItems.Rows
                _orderItems.Rows(newCounter).Item("Id") = counter
                counter += 1
                newCounter += 1
            Next
            newCounter = 0

            ' The grid is rebound to _orderItems so it redraws after the removal.
            ParticularsGrid.DataSource = _orderItems
            ParticularsGrid.ClearSelection()
            RecalculateTotals()
        End If
        ' This is the common exit for every column path that runs to completion, so it restores
        ' the grid and hides the loading image.
        ParticularsGrid.Enabled = True
        ImageLoadingPictureBox.Visible = False
    End Sub


    ''' <summary>
    ''' Index 0 is the "no employee" entry and clears _employeeId. A real choice stores the id and,
    ''' when a real table is also selected, writes it straight to that table's held rows.
    ''' </summary>
    Private Sub EmployeeSelectionChanged(sender As Object, e As EventArgs) Handles ServedByComboBox.SelectedIndexChanged
        If ServedByComboBox.SelectedIndex > 0 Then
            _employeeId = ServedByComboBox.SelectedValue
            If TableComboBox.SelectedIndex > 0 Then
                UpdateTableEmployee()
            End If
            Exit Sub
        Else
            _employeeId = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Sets BillType and EmpId on every held row of the selected table, taken from TypeComboBox and
    ''' _employeeId. Both combos must have a selection, since their values are read with ToString.
    ''' The ClientId column is assigned its own value, so it keeps what it holds.
    ''' </summary>
    Private Sub UpdateTableEmployee()
        _connection.Open()
        Dim updateTx As SqlCeTransaction = _connection.BeginTransaction
        Dim updxnQ As String = "UPDATE TableHoldRegister Set BillType = @BillType, ClientId = ClientId, EmpId = @EmpId WHERE TableId = @TableId"
        Using DeleteCommand As SqlCeCommand = New SqlCeCommand()
            DeleteCommand.Transaction = updateTx
            DeleteCommand.Connection = _connection
            DeleteCommand.CommandType = CommandType.Text
            DeleteCommand.CommandText = updxnQ
            With DeleteCommand
                .Parameters.AddWithValue("@BillType", TypeComboBox.SelectedItem.ToString)
                .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue.ToString)
                .Parameters.AddWithValue("@EmpId", _employeeId)
                .Parameters.AddWithValue("@ClientId", _clientId)
            End With
            Try
                DeleteCommand.ExecuteNonQuery()
            Catch EmpUpd As Exception
                ' After a failed rollback, this method logs the rollback error, shows a message,
                ' and then also closes the connection and logs the original error.
                Try
                    updateTx.Rollback()
                Catch UDex1 As Exception
                    DatabaseLogging.LogEvent(UDex1.ToString.Substring(0, 250), "Error", "Table Hold 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(EmpUpd.ToString.Substring(0, 250), "Error", "Table Hold 1")
                Exit Sub
            End Try
        End Using
        updateTx.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()
    End Sub

    ''' <summary>
    ''' Index 0 means no table, so the customer fields are reset, the swap and clear links are
    ''' hidden and the order is emptied. A real table resets the same fields and then loads its held
    ''' items.
    ''' </summary>
    Private Sub TableSelectionChanged(sender As Object, e As EventArgs) Handles TableComboBox.SelectedIndexChanged
        If TableComboBox.SelectedIndex > 0 Then
            ClientComboBox.Text = ""
            MobileTextBox.Text = ""
            DiscountAllTextBox.Text = ""
            SwapTableLinkLabel.Visible = True
            ClearTableLinkLabel.Visible = True
            LoadTableItems(TableComboBox.SelectedValue.ToString, False, False)
            Exit Sub
        End If
        ClientComboBox.Text = ""
        MobileTextBox.Text = ""
        DiscountAllTextBox.Text = ""
        SwapTableLinkLabel.Visible = False
        ClearTableLinkLabel.Visible = False
        _orderItems.Clear()
        RecalculateTotals()
    End Sub

    ''' <summary>
    ''' clickDineIn presses the Dine-in button first. selectTable sets the table combo from code
    ''' with TableSelectionChanged detached, so setting the combo does not trigger a second load. In
    ''' that case tableId must parse as an integer for CInt.
    ''' </summary>
    Friend Sub LoadTableItems(tableId As String, selectTable As Boolean, clickDineIn As Boolean)
        If clickDineIn = True Then
            DineInButton.PerformClick()
        End If
        _orderType = "Dine-in"
        If selectTable = True Then
            RemoveHandler TableComboBox.SelectedIndexChanged, AddressOf TableSelectionChanged
            TableComboBox.SelectedValue = CInt(tableId)
            AddHandler TableComboBox.SelectedIndexChanged, AddressOf TableSelectionChanged
        End If
        ' The query runs on its own connection built from _connectionString, and _connection is
        ' only opened and closed around it.
        _connection.Open()
        Dim squery As String = String.Empty
        ' Ordering by Id keeps the held rows in the order they were entered.
        squery = "Select * from TableHoldRegister where TableId = @TableId Order By Id ASC"
        Dim holdTable As New System.Data.DataTable()
        Using tableConnection As New SqlCeConnection(_connectionString)
            Using selectCommand As New SqlCeCommand(squery, tableConnection)
                selectCommand.Parameters.AddWithValue("@TableId", tableId)

                Using adapter As New SqlCeDataAdapter(selectCommand)
                    adapter.Fill(holdTable)
                End Using
            End Using
        End Using
        _connection.Close()
        _orderItems.Clear()
        Dim counter As Integer = 1
        For Each row As DataRow In holdTable.Rows

            ' The bill type and the server are read from the first held row only. This relies on
            ' every row of the table carrying the same values, which UpdateTableEmployee keeps
            ' true by writing all rows of the table.
            If counter = 1 Then
                ' OnTaxTypeChanged is detached so that setting the index from stored data does not
                ' run the tax-type change logic.
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
                Select Case row("BillType").ToString
                    Case "GST"
                        ' ServedBy receives the bill type text here, not an employee. Any BillType
                        ' other than "GST" or "Bill of Supply" maps to "Non GST" at index 0.
                        ServedBy = "GST"
                        TypeComboBox.SelectedIndex = 1
                    Case "Bill of Supply"
                        ServedBy = "Bill of Supply"
                        TypeComboBox.SelectedIndex = 2
                    Case Else
                        ServedBy = "Non GST"
                        TypeComboBox.SelectedIndex = 0
                End Select
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged


                ' A null EmpId leaves the server combo as it is, and an empty string resets it to
                ' the "no employee" entry.
                If row("EmpId") IsNot DBNull.Value Then
                    ' EmployeeSelectionChanged is detached so that loading does not write the
                    ' employee back to the database.
                    RemoveHandler ServedByComboBox.SelectedIndexChanged, AddressOf EmployeeSelectionChanged
                    If row("EmpId").ToString = "" Then
                        ServedByComboBox.SelectedIndex = 0
                        _employeeId = String.Empty
                    Else
                        ServedByComboBox.SelectedValue = row("EmpId").ToString
                        ' If the stored id is not in the list, SelectedValue leaves the index at
                        ' -1. The combo then falls back to entry 0, while _employeeId still keeps
                        ' the stored id.
                        If ServedByComboBox.SelectedIndex < 0 Then ServedByComboBox.SelectedIndex = 0
                        _employeeId = row("EmpId").ToString
                    End If
                    AddHandler ServedByComboBox.SelectedIndexChanged, AddressOf EmployeeSelectionChanged
                End If
            End If
            ' Values are added by position and must follow the column order of _orderItems.
            ' SalePrice appears twice, once typed and once raw, and the trailing empty strings and
            ' Nothing fill the remaining columns.
            _orderItems.Rows.Add(row("Serial"), CType(row("ItemId"), Integer), row("ItemName").ToString, row("UoM").ToString, row("Qty").ToString, CType(row("SalePrice"), Decimal), Val(row("TotalPrice")),
                            row("CgstRate").ToString, row("SgstRate").ToString, row("IgstRate").ToString, row("DiscountVal").ToString, String.Empty, String.Empty, String.Empty, row("SalePrice"), row("MRP"), Nothing)
            counter = counter + 1
        Next
        ParticularsGrid.DataSource = _orderItems
        ParticularsGrid.ClearSelection()
        RecalculateTotals()
        SwapTableLinkLabel.Visible = True
        ClearTableLinkLabel.Visible = True
        Exit Sub
    End Sub

    ''' <summary>
    ''' Does nothing while a secondary form is open or when no table is chosen. It passes the table
    ''' id, the display name read from the bound DataRowView, and True for an interactive clear.
    ''' </summary>
    Private Sub ClearTableLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ClearTableLinkLabel.LinkClicked
        If My.Forms.TableStatusForm.Visible OrElse My.Forms.KotHistoryForm.Visible OrElse My.Forms.ReservationSearchForm.Visible OrElse My.Forms.ClosureReportForm.Visible OrElse My.Forms.SaleHistoryForm.Visible Then Exit Sub
        If TableComboBox.SelectedIndex = 0 Then Exit Sub
        ClearTable(TableComboBox.SelectedValue, DirectCast(TableComboBox.SelectedItem, DataRowView)("TableName"), True)
    End Sub

    ''' <summary>
    ''' seckd marks an interactive clear: only then is the user asked to confirm, and only when
    ''' DashboardForm.ConfirmActions is set, and only then is a success message shown. The three
    ''' deletes share one transaction, so the table's held items, status and KOT print rows are
    ''' removed together or not at all.
    ''' </summary>
    Private Sub ClearTable(tbid As String, tanm As String, seckd As Boolean)
        If seckd = True AndAlso My.Forms.DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure To clear table '" & tanm & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                Exit Sub
            End If
        End If
        _connection.Open()
        Dim updateTx As SqlCeTransaction = _connection.BeginTransaction
        Dim updxnQ As String = String.Empty
        updxnQ += "Delete from TableHoldRegister " +
                  "WHERE TableId = @TableId"
        Using DeleteCommand As SqlCeCommand = New SqlCeCommand()
            DeleteCommand.Transaction = updateTx
            DeleteCommand.Connection = _connection
            DeleteCommand.CommandType = CommandType.Text
            DeleteCommand.CommandText = updxnQ
            DeleteCommand.Parameters.AddWithValue("@TableId", tbid)
            Try
                DeleteCommand.ExecuteNonQuery()
            Catch TD0 As Exception
                Try
                    updateTx.Rollback()
                Catch UDex As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(UDex.ToString.Substring(0, 250), "Error", "Table Clear 0 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(TD0.ToString.Substring(0, 250), "Error", "Table Clear 0")
                Exit Sub
            End Try
        End Using
        ' The second and third deletes reuse updateTx, so nothing is committed until all three
        ' have succeeded.
        updxnQ = "Delete from RestroTableStatus " +
                 "WHERE TableId = @TableId"
        Using DeleteCommand As SqlCeCommand = New SqlCeCommand()
            DeleteCommand.Transaction = updateTx
            DeleteCommand.Connection = _connection
            DeleteCommand.CommandType = CommandType.Text
            DeleteCommand.CommandText = updxnQ
            DeleteCommand.Parameters.AddWithValue("@TableId", tbid)
            Try
                DeleteCommand.ExecuteNonQuery()
            Catch TD0 As Exception
                Try
                    updateTx.Rollback()
                Catch UDex As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(UDex.ToString.Substring(0, 250), "Error", "Table Clear 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(TD0.ToString.Substring(0, 250), "Error", "Table Clear 1")
                Exit Sub
            End Try
        End Using
        updxnQ = "Delete from HoldTableKoTPrint " +
         "WHERE TableId = @TableId"
        Using DeleteCommand As SqlCeCommand = New SqlCeCommand()
            DeleteCommand.Transaction = updateTx
            DeleteCommand.Connection = _connection
            DeleteCommand.CommandType = CommandType.Text
            DeleteCommand.CommandText = updxnQ
            DeleteCommand.Parameters.AddWithValue("@TableId", tbid)
            Try
                DeleteCommand.ExecuteNonQuery()
            Catch TD0 As Exception
                Try
                    updateTx.Rollback()
                Catch UDex As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(UDex.ToString.Substring(0, 250), "Error", "Table Clear 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(TD0.ToString.Substring(0, 250), "Error", "Table Clear 2")
                Exit Sub
            End Try
        End Using
        ' The commit runs only after all three deletes succeeded.
        updateTx.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()
        If seckd = True Then
            MessageBox.Show(String.Format("Table '{0}' Cleared Successfully!!", tanm), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The local order is emptied after any successful clear, whether or not tbid is the table
        ' shown in the grid.
        _orderItems.Clear()
        RecalculateTotals()
    End Sub

    Private Sub OnTableStatusFirstClick(sender As Object, e As EventArgs) Handles ItemCardImage4.Click
        ShowTableStatus()
    End Sub

    Private Sub OnTableStatusSecondClick(sender As Object, e As EventArgs) Handles ItemCardPanel4.Click
        ShowTableStatus()
    End Sub
    ''' <summary>
    ''' Uses the same five-form guard as the other tiles; Or evaluates every Visible check, with no
    ''' short-circuit. The theme flag is set before Show, and the form is shown owned by this form.
    ''' </summary>
    Private Sub ShowTableStatus()
        If My.Forms.TableStatusForm.Visible Or My.Forms.KotHistoryForm.Visible Or My.Forms.ReservationSearchForm.Visible Or My.Forms.ClosureReportForm.Visible Or My.Forms.SaleHistoryForm.Visible Then Exit Sub
        My.Forms.TableStatusForm._isDarkMode = _darkMode
        My.Forms.TableStatusForm.Show(Me)
    End Sub

    Private Sub OnKotHistoryFirstClick(sender As Object, e As EventArgs) Handles ItemCardImage2.Click
        ShowKotHistory()
    End Sub

    Private Sub OnKotHistorySecondClick(sender As Object, e As EventArgs) Handles ItemCardPanel2.Click
        ShowKotHistory()
    End Sub
    ''' <summary>
    ''' Same guard as the other tiles; it passes the dark-mode flag and then shows the KOT history
    ''' form owned by this form.
    ''' </summary>
    Private Sub ShowKotHistory()
        If My.Forms.TableStatusForm.Visible Or My.Forms.KotHistoryForm.Visible Or My.Forms.ReservationSearchForm.Visible Or My.Forms.ClosureReportForm.Visible Or My.Forms.SaleHistoryForm.Visible Then Exit Sub
        My.Forms.KotHistoryForm._darkTheme = _darkMode
        My.Forms.KotHistoryForm.Show(Me)
    End Sub

    Private Sub OnReservationsFirstClick(sender As Object, e As EventArgs) Handles ItemCardImage5.Click
        ShowReservations()
    End Sub

    Private Sub OnReservationsSecondClick(sender As Object, e As EventArgs) Handles ItemCardPanel5.Click
        ShowReservations()
    End Sub
    ''' <summary>
    ''' Same guard and theme hand-off as the other tiles, for the reservation search form.
    ''' </summary>
    Private Sub ShowReservations()
        If My.Forms.TableStatusForm.Visible Or My.Forms.KotHistoryForm.Visible Or My.Forms.ReservationSearchForm.Visible Or My.Forms.ClosureReportForm.Visible Or My.Forms.SaleHistoryForm.Visible Then Exit Sub
        My.Forms.ReservationSearchForm._darkTheme = _darkMode
        My.Forms.ReservationSearchForm.Show(Me)
    End Sub

    Private Sub OnPendingFirstClick(sender As Object, e As EventArgs) Handles ItemCardPanel3.Click
        OpenIfNoPendingTables()
    End Sub

    Private Sub OnPendingSecondClick(sender As Object, e As EventArgs) Handles ItemCardImage3.Click
        OpenIfNoPendingTables()
    End Sub
    ''' <summary>
    ''' The closure report opens only when TableHoldRegister is empty. Count(Id) covers every table,
    ''' so a single held row on any table blocks it.
    ''' </summary>
    Private Sub OpenIfNoPendingTables()
        If My.Forms.TableStatusForm.Visible Or My.Forms.KotHistoryForm.Visible Or My.Forms.ReservationSearchForm.Visible Or My.Forms.ClosureReportForm.Visible Or My.Forms.SaleHistoryForm.Visible Then Exit Sub
        _connection.Open()
        Dim ReadDr As SqlCeDataReader
        Dim squery As String = String.Empty
        Dim Pendtk0 As Integer = 0
        squery = "Select Count(Id) as Expr1 from TableHoldRegister"
        Dim DbCmd = New SqlCeCommand(squery, _connection)
        ReadDr = DbCmd.ExecuteReader
        If ReadDr.Read Then
            ' The DBNull check leaves the count at 0 when the value comes back null.
            If ReadDr("Expr1") IsNot DBNull.Value Then Pendtk0 = CType(ReadDr("Expr1"), Integer)
        End If
        ReadDr.Close()
        _connection.Close()
        If Pendtk0 <= 0 Then
            If My.Forms.ClosureReportForm.Visible = True Then
                Exit Sub
            End If
            My.Forms.ClosureReportForm._useDarkTheme = _darkMode
            My.Forms.ClosureReportForm.Show(Me)
        Else
            MessageBox.Show("You need to first clear pending table transactions!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Exit Sub
    End Sub

    Private Sub OnSaleHistoryFirstClick(sender As Object, e As EventArgs) Handles ItemCardImage.Click
        ShowSaleHistoryIfPermitted()
    End Sub

    Private Sub OnSaleHistorySecondClick(sender As Object, e As EventArgs) Handles ItemCardPanel.Click
        ShowSaleHistoryIfPermitted()
    End Sub
    ''' <summary>
    ''' The permission check runs before the visibility guard, so a user without invoice view rights
    ''' sees the denial message even while another secondary form is open.
    ''' </summary>
    Private Sub ShowSaleHistoryIfPermitted()
        If UserRights.IsAllowed("invoice", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If My.Forms.TableStatusForm.Visible Or My.Forms.KotHistoryForm.Visible Or My.Forms.ReservationSearchForm.Visible Or My.Forms.ClosureReportForm.Visible Or My.Forms.SaleHistoryForm.Visible Then Exit Sub
        My.Forms.SaleHistoryForm._darkTheme = _darkMode
        My.Forms.SaleHistoryForm.Show(Me)
    End Sub

    Private Sub OnCloseFirstClick(sender As Object, e As EventArgs) Handles ItemCardImage6.Click
        ConfirmCloseIfIdle()
    End Sub

    Private Sub OnCloseSecondClick(sender As Object, e As EventArgs) Handles ItemCardPanel6.Click
        ConfirmCloseIfIdle()
    End Sub
    ''' <summary>
    ''' ConfirmAndClose is reached only when none of the five secondary forms is visible.
    ''' </summary>
    Private Sub ConfirmCloseIfIdle()
        If My.Forms.TableStatusForm.Visible Or My.Forms.KotHistoryForm.Visible Or My.Forms.ReservationSearchForm.Visible Or My.Forms.ClosureReportForm.Visible Or My.Forms.SaleHistoryForm.Visible Then Exit Sub
        ConfirmAndClose()
    End Sub


End Class
