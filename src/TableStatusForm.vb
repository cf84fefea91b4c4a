' Lists every non-deleted restaurant table with its hold status, running bill amount and assigned
' employee, and lets the user reopen a table's held items in the billing form or wipe all held
' data. On load, the grid's columns are built once. FetchData then reads TableMaster and, for each
' table, queries TableHoldRegister and RestroTableStatus to rebuild the DataTable bound to the
' grid. Double-click or Enter hands the row's Id to BillingForm3 and closes the form, while Escape
' returns focus to BillingForm3. The shared _connection is opened and closed inside both FetchData
' and the clear-all handler, so it has to be closed before either of them starts.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class TableStatusForm
    ''' <summary>
    ''' Read once when the form is constructed, and used both for the shared connection and for the
    ''' short-lived connections the adapters open.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Long-lived connection reused for the per-table reader queries and for the clear-all
    ''' transaction; each of those methods opens and closes it itself.
    ''' </summary>
    Private _connection As SqlCeConnection = New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' Backing store for the grid; its columns are added once in TableCreation and its rows are
    ''' rebuilt on every FetchData.
    ''' </summary>
    Private _tableData As DataTable = New DataTable
    ''' <summary>
    ''' Only read in the Load handler, so it must be set before the form is shown.
    ''' </summary>
    Friend _isDarkMode As Boolean = False
    ''' <summary>
    ''' Sum of each table's rounded amount, reset at the start of FetchData and shown in
    ''' TotalAmountLabel.
    ''' </summary>
    Private _totalAmount As Decimal = 0.0

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub TableStatusForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Columns must exist before FetchData adds six-value rows in this exact column order.
        TableCreation()
        FetchData()
        If _isDarkMode = True Then
            BackColor = Color.DarkGray
            TableGrid.BackgroundColor = Color.DarkGray
            TableGrid.DefaultCellStyle.BackColor = Color.Silver
            TableGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
        End If
    End Sub

    ''' <summary>
    ''' Column positions matter: the handlers read Id at index 0 and Status at index 3, and
    ''' FetchData hides index 5 (StartTime). A second call would throw, because DataTable column
    ''' names must be unique.
    ''' </summary>
    Private Sub TableCreation()
        _tableData.Columns.Add("Id", GetType(Integer))
        _tableData.Columns.Add("TableName", GetType(String))
        _tableData.Columns.Add("TotalPrice", GetType(Decimal))
        _tableData.Columns.Add("Status", GetType(String))
        _tableData.Columns.Add("ServedBy", GetType(String))
        _tableData.Columns.Add("StartTime", GetType(String))
    End Sub

    Private Sub FetchData()
        ' Clearing and accepting the rows lets repeat calls, such as after clear-all, start from
        ' an empty table and a zero total.
        _tableData.Rows.Clear()
        _tableData.AcceptChanges()
        _totalAmount = 0.0
        Dim query As String = String.Empty
        query = "SELECT Id, TableName FROM TableMaster WHERE Deleted = 0 ORDER BY Id ASC"
        Dim tables As New DataTable
        ' The table list comes through its own connection, so _connection is opened only once this
        ' list is ready.
        Using cn As New SqlCeConnection(_connectionString)
            Using sc As New SqlCeCommand(query, cn)
                Using da As New SqlCeDataAdapter(sc)
                    tables = New DataTable
                    da.Fill(tables)
                End Using
            End Using
        End Using
        Dim tableId As String = String.Empty
        Dim tableName As String = String.Empty
        Dim status As String = "AVAILABLE"
        Dim amount As Decimal = 0.0
        Dim startTime As String = String.Empty
        Dim servedBy As String = String.Empty
        Dim billType As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim taxAmount As Decimal = 0.0
        Dim rdr As SqlCeDataReader
        Dim holdItems As DataTable
        _connection.Open()
        ' The per-table values are declared outside the loop, so each one is reset here to avoid
        ' carrying over from the previous table.
        For Each tableRow As DataRow In tables.Rows
            status = "AVAILABLE"
            amount = 0.0
            tableId = tableRow("Id").ToString()
            tableName = tableRow("TableName").ToString()
            startTime = String.Empty
            ' GST is the default when the hold row has no BillType, or when the table has no hold
            ' rows at all.
            billType = "GST"
            igstRate = String.Empty
            taxAmount = 0.0
            query = "Select Id from TableHoldRegister WHERE TableId = @Id"
            Dim cmdCheck As New SqlCeCommand(query, _connection)
            cmdCheck.Parameters.AddWithValue("Id", tableId)
            rdr = cmdCheck.ExecuteReader
            ' A single hold row for the table is enough to mark it OCCUPIED.
            If rdr.Read Then
                status = "OCCUPIED"
            End If
            rdr.Close()

            If status = "OCCUPIED" Then
                query = "Select BillType from TableHoldRegister WHERE TableId = @Id"
                Dim cmdBillType As New SqlCeCommand(query, _connection)
                cmdBillType.Parameters.AddWithValue("Id", tableId)
                rdr = cmdBillType.ExecuteReader
                ' Only the first hold row's BillType is read, and it decides the tax treatment of
                ' every item on that table.
                If rdr.Read Then
                    If rdr("BillType") IsNot DBNull.Value Then
                        billType = rdr("BillType").ToString()
                    End If
                End If
                rdr.Close()
                query = "Select ItemId, BillType, TotalPrice, IgstRate from TableHoldRegister WHERE TableId = @Id"
                ' The items are filled through a separate connection while _connection stays open
                ' for the reader queries.
                Using cn As New SqlCeConnection(_connectionString)
                    Using sc As New SqlCeCommand(query, cn)
                        sc.Parameters.AddWithValue("Id", tableId)
                        Using da As New SqlCeDataAdapter(sc)
                            holdItems = New DataTable
                            da.Fill(holdItems)
                        End Using
                    End Using
                End Using
                If holdItems.Rows.Count > 0 Then
                    For Each itemRow As DataRow In holdItems.Rows
                        ' Example: for a GST bill, an item with TotalPrice 200 and IgstRate 18
                        ' gives a tax of 200*18/100 = 36, adding 236. A missing or zero rate adds
                        ' just 200, and a non-GST bill always adds TotalPrice alone.
                        If billType = "GST" Then
                            igstRate = String.Empty
                            If itemRow("IgstRate") IsNot DBNull.Value Then
                                igstRate = itemRow("IgstRate").ToString()
                            End If
                            taxAmount = 0.0
                            If Val(igstRate) > 0.0 Then
                                taxAmount = (Val(itemRow("TotalPrice")) * Val(igstRate)) / 100
                            End If
                            amount = Convert.ToDouble(amount) + (Val(itemRow("TotalPrice")) + Convert.ToDouble(taxAmount))
                        Else
                            amount = Convert.ToDouble(amount) + Val(itemRow("TotalPrice"))
                        End If
                    Next
                End If
            End If

            query = "Select EmpId from TableHoldRegister WHERE TableId = @Id"
            Dim cmdEmployee As New SqlCeCommand(query, _connection)
            cmdEmployee.Parameters.AddWithValue("Id", tableId)
            rdr = cmdEmployee.ExecuteReader()
            ' The employee comes from the first hold row's EmpId. A null EmpId, an empty EmpId or
            ' no hold row at all gives "Not Assigned".
            If rdr.Read Then
                If rdr("EmpId") IsNot DBNull.Value Then
                    If Not (rdr("EmpId") = "") Then
                        servedBy = AppUtilities.GetEmployeeName((rdr("EmpId")).ToString)
                    Else
                        servedBy = "Not Assigned"
                    End If
                Else
                    servedBy = "Not Assigned"
                End If
            Else
                servedBy = "Not Assigned"
            End If
            rdr.Close()

            query = "Select StartTime from RestroTableStatus WHERE TableId = @Id"
            Dim cmdStartTime As New SqlCeCommand(query, _connection)
            cmdStartTime.Parameters.AddWithValue("Id", tableId)
            rdr = cmdStartTime.ExecuteReader()
            If rdr.Read Then
                If rdr("StartTime") IsNot DBNull.Value Then
                    ' A stored 14:05 is shown as "02:05 PM".
                    startTime = Format(rdr("StartTime"), "hh:mm tt")
                End If
            End If
            rdr.Close()
            ' Math.Round uses banker's rounding by default, so 10.5 becomes 10. The total sums the
            ' same rounded values the grid shows.
            _totalAmount += Math.Round(amount)
            ' The en-IN culture groups digits Indian-style, so 123456 is shown as "1,23,456.00".
            _tableData.Rows.Add(New Object() {tableId, tableName, Math.Round(amount).ToString("N2", CultureInfo.GetCultureInfo("en-IN")), status, servedBy, startTime})
        Next
        _connection.Close()
        ' With no tables, the grid is hidden and the method exits before binding, which leaves
        ' TotalAmountLabel unchanged.
        If _tableData.Rows.Count > 0 Then
            NoRecordsImage.Visible = False
            TableGrid.Visible = True
        Else
            NoRecordsImage.Visible = True
            TableGrid.Visible = False
            Exit Sub
        End If
        TableGrid.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        TableGrid.RowTemplate.Height = 25
        TableGrid.DataSource = _tableData
        ' StartTime is filled for each row but hidden from view.
        TableGrid.Columns(5).Visible = False
        TotalAmountLabel.Text = "Total Amount : " & _totalAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    Private Sub TableGrid_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles TableGrid.DataBindingComplete
        ' Clearing the selection after every rebinding stops the first row from appearing
        ' selected.
        TableGrid.ClearSelection()
    End Sub

    Private Sub TableGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles TableGrid.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' Cells(0) holds the table Id; header clicks (row index -1) are ignored.
            My.Forms.BillingForm3.LoadTableItems(TableGrid.Rows(e.RowIndex).Cells(0).Value.ToString, True, True)
            Close()
        End If
    End Sub

    Private Sub TableGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles TableGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter uses the row of the current cell rather than the event's row index.
            My.Forms.BillingForm3.LoadTableItems(TableGrid.Rows(TableGrid.CurrentCell.RowIndex).Cells(0).Value.ToString, True, True)
            Close()
        End If
    End Sub

    Private Sub TableStatusForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape gives focus back to the billing form before closing this one.
            My.Forms.BillingForm3.Focus()
            Close()
            e.Handled = True
        End If
    End Sub

    Private Sub TableGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles TableGrid.CellFormatting
        ' The range check keeps the DefaultView index valid, since grid rows are matched to view
        ' rows by the same index.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= _tableData.Rows.Count - 1 Then
            ' Occupied tables get a red Status cell and all others a green one.
            If _tableData.DefaultView.Item(e.RowIndex).Item("Status").ToString = "OCCUPIED" Then
                TableGrid.Rows(e.RowIndex).Cells(3).Style.ForeColor = Color.Red
            Else
                TableGrid.Rows(e.RowIndex).Cells(3).Style.ForeColor = Color.Green
            End If
        End If
    End Sub

    Private Sub ClearAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ClearAllLink.LinkClicked
        ' The prompt appears only when confirmations are enabled on the dashboard; otherwise
        ' clearing proceeds straight away.
        If My.Forms.DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to clear all tables?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        End If
        _connection.Open()
        ' All three deletes share one transaction, so a failure in any of them rolls back the
        ' earlier ones too.
        Dim tr As SqlCeTransaction = _connection.BeginTransaction()
        Dim str As String = String.Empty
        str += "Delete from TableHoldRegister"
        Using cmd As SqlCeCommand = New SqlCeCommand()
            cmd.Transaction = tr
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = str
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tr.Rollback()
                Catch ex1 As Exception
                    _connection.Close()
                    ' The log tag names the failing step (0, 1 or 2), with "RB" added when the
                    ' rollback itself failed.
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Table Clear 0 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                ' The connection is closed before exiting so that a later FetchData or clear-all
                ' can open it again.
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Clear 0")
                Exit Sub
            End Try
        End Using

        str = "Delete from RestroTableStatus"
        Using cmd As SqlCeCommand = New SqlCeCommand()
            cmd.Transaction = tr
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = str
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tr.Rollback()
                Catch ex1 As Exception
                    _connection.Close()
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Table Clear 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Clear 1")
                Exit Sub
            End Try
        End Using

        str = "Delete from HoldTableKoTPrint"
        Using cmd As SqlCeCommand = New SqlCeCommand()
            cmd.Transaction = tr
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = str
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    tr.Rollback()
                Catch ex1 As Exception
                    _connection.Close()
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Table Clear 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Clear 2")
                Exit Sub
            End Try
        End Using
        ' CommitMode.Immediate makes SQL Server CE flush the changes to disk as part of the
        ' commit.
        tr.Commit(CommitMode.Immediate)
        ' The connection must be closed before FetchData, because opening an already open
        ' connection throws.
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
        FetchData()
        MessageBox.Show(String.Format("All Tables Cleared Successfully!!", String.Empty), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Lets the billing form refresh its view of available tables now that every hold has been
        ' removed.
        My.Forms.BillingForm3.AvailableTable()
    End Sub
End Class
