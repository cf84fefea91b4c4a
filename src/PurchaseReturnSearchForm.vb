' Lists purchase returns for a date range, optionally narrowed by return type and a search word,
' and lets the user open, print, export or delete them. StartSearch copies the filter controls
' into fields and starts LoadGridWorker. SearchRecordTask builds and runs the query off the UI
' thread into records, and SearchRecordCompleted binds records to the grid and sums the totals.
' The period combo and the date pickers set each other with their handlers detached, so one user
' change leads to a single search. Other forms get the chosen record through DashboardForm fields
' set just before they are shown. DeleteMultiRow marks a return and its linked rows deleted inside
' one transaction, either for one row or for each ticked row of a batch.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class PurchaseReturnSearchForm

    ''' <summary>
    ''' Read once when the form is created; the worker's own connection and the shared delete
    ''' connection are both built from it.
    ''' </summary>
    Private connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Used only by DeleteMultiRow, which opens it at the start of each delete; searches never
    ''' touch it and open their own connection on the worker.
    ''' </summary>
    Private sqlConnection As SqlCeConnection = New SqlCeConnection(connectionString)
    ''' <summary>
    ''' Filled on the worker thread by SearchRecordTask and read on the UI thread only after
    ''' RunWorkerCompleted, by the grid binding, the total label and the export; each search
    ''' replaces it with a new table.
    ''' </summary>
    Private records As DataTable
    ''' <summary>
    ''' Id of the grid row last clicked or acted on, taken from column 10; DashboardForm.SelectedId
    ''' and DocumentNumber are filled from it.
    ''' </summary>
    Friend _selectedId As String = String.Empty
    Friend _searchPoNumber As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing while a worker is still running; the completion handler then closes the
    ''' form instead of binding results, and clears the flag.
    ''' </summary>
    Private wasCancelled As Boolean = False

    ''' <summary>
    ''' Filter snapshot taken by StartSearch, so the worker never reads controls.
    ''' </summary>
    Dim searchParameter As String = String.Empty
    ''' <summary>
    ''' Holds the FilterComboBox item text. "GST", "Non GST" and "Bill of Supply" add a ReturnType
    ''' condition to the query, and any other text lists every type.
    ''' </summary>
    Dim searchFilter As String = String.Empty
    ''' <summary>
    ''' Taken with .Date from the pickers, so both bounds are midnight values; the export also
    ''' reuses them in the suggested file name.
    ''' </summary>
    Dim fromDate As Date
    Dim toDate As Date

    ''' <summary>
    ''' Set in Shown when admin mode lacks the report.export role; ExportButton does nothing while
    ''' it is True.
    ''' </summary>
    Dim readOnlyAccess As Boolean = False
    ''' <summary>
    ''' Records whether ToggelItAll last ticked every row, so its next call unticks them.
    ''' StartSearch resets it because a new search rebinds the grid.
    ''' </summary>
    Dim selectAllToggle As Boolean = False
    ''' <summary>
    ''' Result of the last DeleteMultiRow call; the batch delete reads it after each row to count
    ''' only committed deletes.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub PurchaseReturnSearchForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Without the View right the form closes before the combos are set, so no search runs.
        If Not UserRights.IsAllowed("purchase_return", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Return
        End If
        MessagePanel.Visible = False
        ' FilterComboBox's handler is detached while its index is set, so that change starts no
        ' search. Changing PeriodComboBox's selection then raises
        ' PeriodComboBox_SelectedIndexChanged, which fills the date pickers and runs the first
        ' StartSearch.
        RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged
        FilterComboBox.SelectedIndex = 0
        PeriodComboBox.SelectedIndex = 3
        AddHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged

    End Sub

#Region "Procedures"

    ''' <summary>
    ''' Runs on the worker thread, so it reads only the fields StartSearch filled and must not touch
    ''' controls. The result lands in records, which the completion handler binds.
    ''' </summary>
    Private Sub SearchRecordTask(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork
        Dim sql As String = String.Empty

        ' Without a search word the query joins only suppliers, giving one row per return. With a
        ' word it also outer-joins particulars and products, so the word can match a product name
        ' or a line description.
        If searchParameter = String.Empty Then

            ' The four variants differ only in the ReturnType condition. Deleted = 0 hides
            ' soft-deleted returns in each of them.
            Select Case searchFilter
                Case "GST"
                    sql = "SELECT P.ReturnId, P.ReturnType, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.RBillNo, P.ReturnDate, P.TotalAmount, P.Id from ProductPurchaseReturns P, SupplierRegister S WHERE S.Id = P.SupplierId and P.Deleted = 0 and P.ReturnDate >= @FromDate and P.ReturnDate <= @ToDate and P.ReturnType = 'GST' Order By P.ReturnDate, P.Id Desc"
                Case "Non GST"
                    sql = "SELECT P.ReturnId, P.ReturnType, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.RBillNo, P.ReturnDate, P.TotalAmount, P.Id from ProductPurchaseReturns P, SupplierRegister S WHERE S.Id = P.SupplierId and P.Deleted = 0 and P.ReturnDate >= @FromDate and P.ReturnDate <= @ToDate and P.ReturnType = 'Non GST' Order By P.ReturnDate, P.Id Desc"
                Case "Bill of Supply"
                    sql = "SELECT P.ReturnId, P.ReturnType, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.RBillNo, P.ReturnDate, P.TotalAmount, P.Id from ProductPurchaseReturns P, SupplierRegister S WHERE S.Id = P.SupplierId and P.Deleted = 0 and P.ReturnDate >= @FromDate and P.ReturnDate <= @ToDate and P.ReturnType = 'Bill of Supply' Order By P.ReturnDate, P.Id Desc"
                Case Else
                    sql = "SELECT P.ReturnId, P.ReturnType, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.RBillNo, P.ReturnDate, P.TotalAmount, P.Id from ProductPurchaseReturns P, SupplierRegister S WHERE S.Id = P.SupplierId and P.Deleted = 0 and P.ReturnDate >= @FromDate and P.ReturnDate <= @ToDate Order By P.ReturnDate, P.Id Desc"
            End Select
        Else
            Select Case searchFilter
                Case "GST"
                    ' Each of these strings ends with an open parenthesis, and the OR list
                    ' appended below closes it. This keeps the search-word conditions grouped
                    ' under the date and type conditions.
                    sql = "SELECT P.ReturnId, P.ReturnType, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.RBillNo, P.ReturnDate, P.TotalAmount, P.Id from SupplierRegister AS S, ProductPurchaseReturns AS P LEFT OUTER JOIN PurchaseReturnParticulars AS PP ON PP.ReturnId = P.ReturnId LEFT OUTER JOIN ProductMaster AS PM ON PP.ProductId = PM.ID WHERE (S.Id = P.SupplierId and P.Deleted = 0) and P.ReturnDate >= @FromDate and P.ReturnDate <= @ToDate and P.ReturnType = 'GST' and ("
                Case "Non GST"
                    sql = "SELECT P.ReturnId, P.ReturnType, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.RBillNo, P.ReturnDate, P.TotalAmount, P.Id from SupplierRegister AS S, ProductPurchaseReturns AS P LEFT OUTER JOIN PurchaseReturnParticulars AS PP ON PP.ReturnId = P.ReturnId LEFT OUTER JOIN ProductMaster AS PM ON PP.ProductId = PM.ID WHERE (S.Id = P.SupplierId and P.Deleted = 0) and P.ReturnDate >= @FromDate and P.ReturnDate <= @ToDate and P.ReturnType = 'Non GST' and ("
                Case "Bill of Supply"
                    sql = "SELECT P.ReturnId, P.ReturnType, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.RBillNo, P.ReturnDate, P.TotalAmount, P.Id from SupplierRegister AS S, ProductPurchaseReturns AS P LEFT OUTER JOIN PurchaseReturnParticulars AS PP ON PP.ReturnId = P.ReturnId LEFT OUTER JOIN ProductMaster AS PM ON PP.ProductId = PM.ID WHERE (S.Id = P.SupplierId and P.Deleted = 0) and P.ReturnDate >= @FromDate and P.ReturnDate <= @ToDate and P.ReturnType = 'Bill of Supply' and ("
                Case Else
                    sql = "SELECT P.ReturnId, P.ReturnType, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.RBillNo, P.ReturnDate, P.TotalAmount, P.Id from SupplierRegister AS S, ProductPurchaseReturns AS P LEFT OUTER JOIN PurchaseReturnParticulars AS PP ON PP.ReturnId = P.ReturnId LEFT OUTER JOIN ProductMaster AS PM ON PP.ProductId = PM.ID WHERE (S.Id = P.SupplierId and P.Deleted = 0) and P.ReturnDate >= @FromDate and P.ReturnDate <= @ToDate and ("
            End Select
            ' All branches use the same @SearchWord pattern. A return matches if the supplier
            ' name, the return bill number, a product name, a line description or its remarks
            ' contains the word.
            sql &= "S.CompanyName like @SearchWord or P.RBillNo like @SearchWord or PM.ProductName like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.ReturnDate, P.Id Desc"
        End If

        ' The worker opens its own connection from connectionString instead of using
        ' sqlConnection, so a search never shares a connection object with a delete.
        Using connection As New SqlCeConnection(connectionString)
            Using command As New SqlCeCommand(sql, connection)
                'Insert param
                With command
                    .Parameters.AddWithValue("FromDate", fromDate)
                    .Parameters.AddWithValue("ToDate", toDate)
                    ' Wrapping the word in % turns LIKE into a contains-match: "bolt" becomes
                    ' "%bolt%" and matches "Hex bolt 10mm".
                    .Parameters.AddWithValue("@SearchWord", "%" + searchParameter + "%")
                End With

                Using adapter As New SqlCeDataAdapter(command)
                    ' A fresh table on each run means the grid never mixes rows from two searches.
                    records = New DataTable
                    adapter.Fill(records)
                End Using
            End Using
        End Using

        ' The outer joins return one row per matching particular, so a return with three matching
        ' lines comes back three times and needs the pass below.
        If searchParameter <> String.Empty Then
            'Remove Duplicate Id Based on Id Column
            Dim strPrevious As String = String.Empty
            ' Rows are ordered by ReturnDate and then Id, so copies of one return sit next to each
            ' other. Walking upward from the last row, any row whose Id equals the one kept just
            ' below it is removed; for Ids 7, 7, 5, index 2 keeps 5, index 1 keeps 7 and index 0
            ' is removed. Walking backward lets RemoveAt run without shifting rows not yet
            ' visited.
            For index As Integer = records.Rows.Count - 1 To 0 Step -1
                If strPrevious = String.Empty Then
                    strPrevious = records.Rows(index).Item("Id")
                Else
                    If strPrevious = records.Rows(index).Item("Id").ToString() Then
                        records.Rows.RemoveAt(index)
                    Else
                        strPrevious = records.Rows(index).Item("Id").ToString()
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the worker ends, so it is the only place that puts the new
    ''' records into the grid.
    ''' </summary>
    Private Sub SearchRecordCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted

        ' The close that FormClosing postponed is carried out here, once the worker has finished
        ' with records.
        If wasCancelled = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            wasCancelled = False
            Return
        End If

        LoadingImage.Visible = False
        ' On a failed query, the handler that StartSearch detached is attached again. The grid
        ' stays hidden, as StartSearch left it.
        If e.Error IsNot Nothing Then
            AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Grid column 9 formats its values with the Indian culture, the same culture the total
        ' label uses.
        Me.DataGridView.Columns(9).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        ' RowTemplate affects only rows created after it is set, so it must be assigned before
        ' DataSource.
        DataGridView.RowTemplate.Height = 35
        DataGridView.DataSource = records
        DataGridView.ClearSelection()
        ' Column 10 carries the Id read by the click, key, delete and print handlers; it stays in
        ' the grid but is hidden.
        DataGridView.Columns(10).Visible = False

        ' With zero rows, the grid and the select and delete controls are all hidden, and only the
        ' no-records image shows.
        If records.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            DataGridView.Visible = False
            SelectCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            DataGridView.Visible = True
            SelectCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
        End If

        'Updating grid
        Dim total As Decimal
        ' Pairs with the RemoveHandler in StartSearch. The Handles clause gives the first subscription,
        ' so each remove/add pair leaves exactly one.
        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
        ' Compute returns DBNull when there are no rows, so the total falls back to 0.
        total = IIf(IsDBNull(records.Compute("SUM(TotalAmount)", "")), "0", records.Compute("SUM(TotalAmount)", ""))
        ' The en-IN culture with "N2" uses Indian digit grouping: 1234567.5 shows as 12,34,567.50
        ' after the currency symbol.
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & total.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

#End Region

    ''' <summary>
    ''' The IsBusy guard stops a second search from starting while records is still being filled; in
    ''' that case the user only gets a warning.
    ''' </summary>
    Private Sub StartSearch()
        If Not LoadGridWorker.IsBusy Then
            ' Everything the worker needs is copied here on the UI thread, because
            ' SearchRecordTask must not read controls.
            searchFilter = CStr(FilterComboBox.SelectedItem)
            ' Detached so that clearing the box does not run ToggelItAll. SearchRecordCompleted
            ' attaches it again on both its error and success paths.
            RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
            SelectCheckBox.Checked = False
            selectAllToggle = False
            ' .Date drops the time part that the period handler's Now() values carry.
            fromDate = FromDatePicker.Value.Date
            toDate = ToDatePicker.Value.Date

            ' Text made only of spaces counts as no search word, so the simpler supplier-only
            ' query is used.
            If Trim(SearchTextBox.Text) = "" Then
                searchParameter = String.Empty
            Else
                searchParameter = Trim(SearchTextBox.Text)
            End If

            ' The grid stays hidden until the completion handler chooses between the grid and the
            ' no-records image.
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            DataGridView.Visible = False

            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Column 1 is unbound. The serial number is rewritten at paint time when it differs, so it follows display
    ''' order after sorting and never sticks to a record.
    ''' </summary>
    Private Sub DataGridView_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView.RowPrePaint
        ' A newly created cell holds Nothing, which never equals an Integer, so each row gets its
        ' number on its first paint; after that, the cell is written only when the number changes.
        If (e.RowIndex >= 0) AndAlso Not Equals(DataGridView.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(DataGridView.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then DataGridView.Rows(e.RowIndex).Cells(1).Value = (e.RowIndex + 1)
        End If
    End Sub

    Private Sub DataGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView.CellClick
        If e.RowIndex >= 0 Then
            ' show the contextmenustrip at the mouse.
            Dim xPoint As Integer = Windows.Forms.Control.MousePosition.X - Me.Location.X - 5
            Dim yPoint As Integer = Windows.Forms.Control.MousePosition.Y - Me.Location.Y - 23
            Dim p As System.Drawing.Point = New System.Drawing.Point(xPoint, yPoint)
            ' Clicks on column 0, whose value the batch delete reads as the tick, record the row's
            ' Id without opening the menu.
            If e.ColumnIndex <> 0 Then
                ContextMenu.Show(Me, p)
            End If
            _selectedId = DataGridView.Rows(e.RowIndex).Cells(10).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' The Visible check keeps a single PurchaseSerialPicker open; the row's Id travels through
    ''' DashboardForm.SelectedId.
    ''' </summary>
    Private Sub DetailsMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        If Not PurchaseReturnForm.Visible Then
            DashboardForm.SelectedId = _selectedId
            PurchaseReturnForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Adding needs the Add right; the entry form opens only if it is not already shown.
    ''' </summary>
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        If Not UserRights.IsAllowed("purchase_return", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Not PurchaseReturnForm.Visible Then
            PurchaseReturnForm.Show(Me)
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        StartSearch()
    End Sub

    Private Sub PurchaseReturnSearchForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            ' PageDown moves focus into the grid, so Enter and Delete then act on its current row.
            DataGridView.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub PurchaseReturnSearchForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then Exit Sub
        ' records is dropped before the form disposes itself.
        records = Nothing
        MyBase.Dispose()
    End Sub

    Private Sub DataGridView_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView.KeyDown
        ' Enter opens the current row's details. Handled stops the grid from also moving down a
        ' row.
        If e.KeyCode = Keys.Enter Then
            If DataGridView.CurrentCell.RowIndex >= 0 Then
                If Not PurchaseReturnForm.Visible Then
                    _selectedId = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(10).Value.ToString
                    DashboardForm.SelectedId = _selectedId
                    If Not PurchaseReturnForm.Visible Then
                        PurchaseReturnForm.Show(Me)
                    End If
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Delete Then
            If DataGridView.CurrentCell.RowIndex >= 0 Then
                _selectedId = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(10).Value.ToString

                'Delete the return on the current row
                DeleteMultiRow(_selectedId, DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(4).Value.ToString, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Soft-deletes one purchase return and its linked rows in a single transaction on
    ''' sqlConnection. With SingleRow True it confirms, asks for the passcode and refreshes on
    ''' success. With False it does none of these, because the batch delete has asked once already
    ''' and refreshes after its loop. ReturnBillNo is used only in the confirmation text.
    ''' </summary>
    Private Sub DeleteMultiRow(ReturnTranId As String, ReturnBillNo As String, SingleRow As Boolean)
        ' Cleared first, so any early return, including a refused right or a No answer, reports no
        ' delete to the batch loop.
        lastDeleteDone = False
        If Not UserRights.IsAllowed("purchase_return", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If SingleRow = True Then
            Dim msg As DialogResult = MessageBox.Show(String.Format("Are you sure to delete selected purchase return bill from '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", ReturnBillNo), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            ' Button2 is the default, so pressing Enter on this dialog answers No.
            If msg = Windows.Forms.DialogResult.No Then Return
        End If

        'Ask for the passcode when one is set (a bulk delete asked once before its loop).
        If SingleRow AndAlso DashboardForm.ApprovalCode <> String.Empty Then
            Dim passcodeDialog As New PasscodeForm
            If passcodeDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        End If

        ' Open the Connection.
        sqlConnection.Open()
        ' Every command below is bound to this transaction, so the soft deletes and hard deletes
        ' commit together or roll back together.
        Dim transaction As SqlCeTransaction = sqlConnection.BeginTransaction()
        Dim strStockTrackerId As String = String.Empty
        Dim strParticularId As String = String.Empty
        Dim strBillNo As String = String.Empty
        Dim strPaymentId As String = String.Empty
        Dim strquery As String = String.Empty

        Using command As New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = sqlConnection
            command.CommandType = CommandType.Text
            ' The payment Id is read before anything changes. Its PaymentRegister row is deleted
            ' later in this method, and the "PR Payment" account entries are found by this Id.
            command.CommandText = "Select Id from PaymentRegister where PReturnId = @Id"
            command.Parameters.AddWithValue("@Id", ReturnTranId)
            Using reader As SqlCeDataReader = command.ExecuteReader
                If reader.Read Then
                    If Not reader("Id") Is DBNull.Value Then
                        strPaymentId = reader("Id").ToString
                    End If
                End If
            End Using
        End Using

        Using command As New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = sqlConnection
            command.CommandType = CommandType.Text
            ' StockTrackerId links the return to its ItemRegister and StockSerials rows. The
            ' return's Id is the TranId of its AccountRegister and TCSRegister entries, and
            ' ReturnId gives the bill number for the success message and log.
            command.CommandText = "Select StockTrackerId, ID, ReturnId from ProductPurchaseReturns where ID = @Id"
            command.Parameters.AddWithValue("@Id", ReturnTranId)
            Using reader As SqlCeDataReader = command.ExecuteReader
                If reader.Read Then
                    If Not reader("StockTrackerId") Is DBNull.Value Then
                        strStockTrackerId = reader("StockTrackerId").ToString
                    End If

                    If Not reader("Id") Is DBNull.Value Then
                        strParticularId = reader("Id").ToString
                    End If

                    If Not reader("ReturnId") Is DBNull.Value Then
                        strBillNo = reader("ReturnId").ToString
                    End If
                End If
            End Using
        End Using

        ' The updates below need both keys. Without either one, the method leaves before changing
        ' any row, and the transaction is never committed.
        If strStockTrackerId = String.Empty OrElse strParticularId = String.Empty Then
            If sqlConnection.State = ConnectionState.Open Then sqlConnection.Close()
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Mark the purchase return as deleted.
        strquery = "UPDATE ProductPurchaseReturns SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id and Deleted = 0"
        ' "and Deleted = 0" limits each soft delete to live rows, so deleting an already deleted
        ' return again changes nothing in these tables.
        Using connection As New SqlCeConnection(connectionString)
            Using command As New SqlCeCommand()
                command.Transaction = transaction
                command.Connection = sqlConnection
                command.CommandType = CommandType.Text
                command.CommandText = strquery
                With command
                    .Parameters.AddWithValue("@Id", ReturnTranId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With

                ' On failure the transaction is rolled back, the connection is closed, the user is
                ' warned and the error is logged under a source naming this step; the step number
                ' shows which statement failed.
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Return Delete 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If sqlConnection.State = ConnectionState.Open Then sqlConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Return Delete 1")
                    Exit Sub
                End Try
            End Using
        End Using

        ' Mark the purchase return particulars as deleted.
        strquery = "UPDATE PurchaseReturnParticulars SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE ReturnTranId = @Id and Deleted = 0"
        ' Lines are matched on ReturnTranId against the return's Id, not against the bill's
        ' ReturnId.
        Using connection As New SqlCeConnection(connectionString)
            Using command As New SqlCeCommand()
                command.Transaction = transaction
                command.Connection = sqlConnection
                command.CommandType = CommandType.Text
                command.CommandText = strquery
                With command
                    .Parameters.AddWithValue("@Id", ReturnTranId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With

                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Return Delete 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If sqlConnection.State = ConnectionState.Open Then sqlConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Return Delete 2")
                    Exit Sub
                End Try
            End Using
        End Using

        ' Mark the account entries as deleted.
        strquery = "UPDATE AccountRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE TranType = @TranType and TranId = @TranId and Deleted = 0"
        ' The return's own ledger entries are found by TranType "Purchase Return" together with
        ' the return's Id.
        Using connection As New SqlCeConnection(connectionString)
            Using command As New SqlCeCommand()
                command.Transaction = transaction
                command.Connection = sqlConnection
                command.CommandType = CommandType.Text
                command.CommandText = strquery
                With command
                    .Parameters.AddWithValue("@TranId", strParticularId)
                    .Parameters.AddWithValue("@TranType", "Purchase Return")
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With

                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Return Delete 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If sqlConnection.State = ConnectionState.Open Then sqlConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Return Delete 3")
                    Exit Sub
                End Try
            End Using
        End Using

        ' Declare the query to Update item stock data.
        strquery = "UPDATE ItemRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE StockTrackerId = @StockTrackerId and Deleted = 0"
        ' The stock movement and its serial numbers share StockTrackerId, so both updates use the
        ' value read at the start.
        Using connection As New SqlCeConnection(connectionString)
            Using command As New SqlCeCommand()
                command.Transaction = transaction
                command.Connection = sqlConnection
                command.CommandType = CommandType.Text
                command.CommandText = strquery
                With command
                    .Parameters.AddWithValue("@StockTrackerId", strStockTrackerId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With

                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Return Delete 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If sqlConnection.State = ConnectionState.Open Then sqlConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Return Delete 4")
                    Exit Sub
                End Try
            End Using
        End Using

        ' Declare the query to Update item stock serials data.
        strquery = "UPDATE StockSerials SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE StockTrackerId = @StockTrackerId and Deleted = 0"
        Using connection As New SqlCeConnection(connectionString)
            Using command As New SqlCeCommand()
                command.Transaction = transaction
                command.Connection = sqlConnection
                command.CommandType = CommandType.Text
                command.CommandText = strquery
                With command
                    .Parameters.AddWithValue("@StockTrackerId", strStockTrackerId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With

                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Delete 5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If sqlConnection.State = ConnectionState.Open Then sqlConnection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Delete 5")
                    Exit Sub
                End Try
            End Using
        End Using

        'Here Delete In AccountRegister
        Using command As New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = sqlConnection
            command.CommandType = CommandType.Text
            ' Unlike the steps above, the payment's ledger entries, the payment itself and the TCS
            ' entries are removed outright rather than marked deleted.
            command.CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"
            With command
                .Parameters.AddWithValue("@TranType", "PR Payment")
                .Parameters.AddWithValue("@TranId", strPaymentId)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Delete 6 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If sqlConnection.State = ConnectionState.Open Then sqlConnection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Delete 6")
                Exit Sub
            End Try
        End Using

        'Here Delete In Payment Register 
        Using command As New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = sqlConnection
            command.CommandType = CommandType.Text
            ' Payments are matched on PReturnId using the return's Id, the same key that was used
            ' to read strPaymentId.
            command.CommandText = "Delete from PaymentRegister WHERE PReturnId = @TranId"
            command.Parameters.AddWithValue("@TranId", ReturnTranId)

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Delete 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If sqlConnection.State = ConnectionState.Open Then sqlConnection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Delete 7")
                Exit Sub
            End Try
        End Using

        'Here Delete In TCSRegister
        Using command As New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = sqlConnection
            command.CommandType = CommandType.Text
            ' TCS entries use the return's Id as TranId, with their own upper-case type text.
            command.CommandText = "Delete from TCSRegister where TranId = @Id and TranType = 'PURCHASE RETURN'"
            command.Parameters.AddWithValue("@Id", strParticularId)
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "PR Delete 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If sqlConnection.State = ConnectionState.Open Then sqlConnection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PR Delete 8")
                Exit Sub
            End Try
        End Using

        ' Immediate commit mode writes the transaction to the database file at once instead of
        ' deferring the flush.
        transaction.Commit(CommitMode.Immediate)
        ' Set only here, after the commit, so the batch count includes only committed deletes.
        lastDeleteDone = True

        If sqlConnection.State = ConnectionState.Open Then sqlConnection.Close()

        ' The log uses strBillNo read from the database, not the ReturnBillNo text shown in the
        ' confirmation.
        DatabaseLogging.LogEvent(String.Format("Purchase return bill '{0}' deleted successfully, ID : {1}", strBillNo, ReturnTranId), "User", "Purchase Return Delete")

        If SingleRow = True Then
            MessageBox.Show(String.Format("Purchase Return Bill '{0}' Deleted Successfully!!", strBillNo), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Only the single-row path refreshes here; the batch delete runs one search after its
            ' loop ends.
            StartSearch()
        End If

    End Sub

    ''' <summary>
    ''' A double-click on any column except 0 opens the details, in line with how CellClick treats
    ''' column 0.
    ''' </summary>
    Private Sub DataGridView_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        If e.ColumnIndex <> 0 Then
            If DataGridView.CurrentCell.RowIndex >= 0 Then
                If Not PurchaseReturnForm.Visible Then
                    _selectedId = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(10).Value.ToString
                    DashboardForm.SelectedId = _selectedId
                    PurchaseReturnForm.Show(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the current cell's row, which a CellClick just before it has made current, and takes
    ''' the single-row confirmation path.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If DataGridView.CurrentCell.RowIndex >= 0 Then
            _selectedId = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(10).Value.ToString
            DeleteMultiRow(_selectedId, DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(4).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' Shown runs after Load, so these restrictions are in place before the user can act on the
    ''' grid.
    ''' </summary>
    Private Sub PurchaseReturnSearchForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = True Then
            ' In admin mode without the report.export role, the grid allows only single-cell
            ' selection with clipboard copy turned off, and readOnlyAccess stops ExportButton.
            If Not AccessControl.IsRoleValid("report.export") Then
                DataGridView.SelectionMode = DataGridViewSelectionMode.CellSelect
                DataGridView.MultiSelect = False
                DataGridView.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

                readOnlyAccess = True

                'ToolTip Update
                HintToolTip.SetToolTip(ExportButton, "This feature is not available in the Lite Edition.")
            End If
        End If
        SearchTextBox.Focus()
    End Sub

    Private Sub SearchTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub PurchaseReturnSearchForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' e.Cancel keeps the form alive while LoadGridWorker is still writing records. The form is
        ' disabled meanwhile, and SearchRecordCompleted closes it once the worker ends.
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
            wasCancelled = True
            If Me.LoadGridWorker.IsBusy = True Then
                Me.LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf Me.SearchWorker.IsBusy = True Then
                Me.SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    'Use this if there is need to show message from other forms.
    Public Sub ShowMessage(ByVal message As String)
        ' Public so other forms can post a status line here; the panel stays up until the next
        ' MessageTimer tick.
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = message
        MessageTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' The first tick hides the panel and stops the timer, so each message shows for one timer
    ''' interval.
    ''' </summary>
    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    Public Sub RefreshReturnList()
        StartSearch()
    End Sub

    ''' <summary>
    ''' The print preview reads the document type and Id from DashboardForm.
    ''' </summary>
    Private Sub PrintExportMenuItem_Click(sender As Object, e As EventArgs) Handles PrintExportMenuItem.Click
        ' _selectedId here is the row last clicked or acted on in the grid.
        DashboardForm.DocumentType = "PURCHASE RETURN"
        DashboardForm.DocumentNumber = _selectedId

        Cursor = Cursors.WaitCursor

        If Not PrintPreviewForm2.Visible Then
            PrintPreviewForm2.Show(Me)
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The date pickers' handlers are detached while both dates are set. Otherwise each assignment
    ''' would switch the period to index 9 and start its own search; instead, one StartSearch runs
    ''' at the end.
    ''' </summary>
    Private Sub PeriodComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        RemoveHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        ' The item text chooses the range. An item matching none of these cases leaves the pickers
        ' as they are, but a search still runs.
        Select Case PeriodComboBox.SelectedItem
            Case "Today"
                FromDatePicker.Value = Now()
                ToDatePicker.Value = Now()
            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now(), -1)
            Case "This week"
                ' DayOfWeek counts Sunday as 0, so adding 6 and taking mod 7 gives the days since
                ' Monday. Wednesday (3) gives 2 and Sunday (0) gives 6, so the week starts on
                ' Monday.
                FromDatePicker.Value = Now.AddDays(-((CInt(DateTime.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now()
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -7)
                ToDatePicker.Value = Now()
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -14)
                ToDatePicker.Value = Now()
            Case "This month"
                ' ParseExact with "MM" needs two digits, so months below 10 get a leading zero.
                ' Month 3 builds "03/01/" plus the year, which parses with the en-US culture as
                ' the first of that month.
                If Now.Month < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now()
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -30)
                ToDatePicker.Value = Now()
            Case "Last month"
                ' In January, the previous month is December of the previous year.
                If Now.Month - 1 = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    If Now.Month - 1 < 10 Then
                        FromDatePicker.Value = Date.ParseExact("0" & (Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact((Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Going back Day + 1 days always lands in the previous month. On day 15 it goes
                ' back 16 days, to the day before that month's last day; that date is then passed
                ' to AppUtilities.GetLastDayOfMonth.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))
            Case "This year"
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now()
        End Select
        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged
        StartSearch()
    End Sub

    ''' <summary>
    ''' SearchMaskLabel acts as a placeholder over the box and shows only for empty text. Text made
    ''' only of spaces hides it, even though StartSearch treats such text as no word.
    ''' </summary>
    Private Sub SearchTextBox_TextChanged(sender As Object, e As EventArgs) Handles SearchTextBox.TextChanged
        If SearchTextBox.Text = "" Then
            SearchMaskLabel.Visible = True
        Else
            SearchMaskLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A date picked by hand moves the period combo to index 9 with its handler detached, so the
    ''' period handler cannot overwrite the chosen dates. The search then runs with both pickers as
    ''' they stand.
    ''' </summary>
    Private Sub ToDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        StartSearch()
    End Sub

    ''' <summary>
    ''' Mirrors ToDatePicker_ValueChanged for the start date.
    ''' </summary>
    Private Sub FromDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        StartSearch()
    End Sub

    Private Sub SearchMaskLabel_Click(sender As Object, e As EventArgs) Handles SearchMaskLabel.Click
        SearchTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Each change of the type filter searches at once and puts the cursor back in the search box.
    ''' </summary>
    Private Sub FilterComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FilterComboBox.SelectedIndexChanged
        StartSearch()
        SearchTextBox.Focus()
    End Sub

    ''' <summary>
    ''' One confirmation and passcode cover the batch. Each checked row then goes through
    ''' DeleteMultiRow without its own confirmation. intCounter counts only the rows whose delete
    ''' was committed.
    ''' </summary>
    Private Sub DeleteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        If Not UserRights.IsAllowed("purchase_return", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim msg As DialogResult = MessageBox.Show(String.Format("Are you sure to delete selected stock adjustment(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        ' Button2 is the default, so pressing Enter here cancels the whole batch.
        If msg = Windows.Forms.DialogResult.No Then Return

        'Ask for the passcode when one is set.
        If DashboardForm.ApprovalCode <> String.Empty Then
            Dim passcodeDialog As New PasscodeForm
            If passcodeDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        End If

        ' Moving the current cell off column 0 ends any pending tick edit, so the loop below reads
        ' committed tick values.
        DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(1)
        DataGridView.ClearSelection()
        Dim intCounter As Integer = 0
        Dim strReturnTranId As String = String.Empty

        For Each Item As DataGridViewRow In DataGridView.Rows
            If Convert.ToBoolean(Item.Cells(0).Value) = True Then
                strReturnTranId = Item.Cells(10).Value.ToString
                ' Passing False skips the per-row confirmation, passcode and refresh that
                ' DeleteMultiRow performs for single rows.
                DeleteMultiRow(strReturnTranId, Item.Cells(4).Value.ToString, False)
                If lastDeleteDone Then intCounter = intCounter + 1
            End If
        Next

        ' Zero committed deletes lead to the select-records warning, whether nothing was ticked or
        ' every ticked delete failed.
        If intCounter > 0 Then
            MessageBox.Show(intCounter & " purchase return(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            StartSearch()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' ToggelItAll sets SelectCheckBox.Checked. With the handler attached, that change would call
    ''' ToggelItAll again and undo the toggle, so the handler is detached around the call.
    ''' </summary>
    Private Sub SelectAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(1)
        DataGridView.ClearSelection()
        RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
        ToggelItAll()
        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' Ticks or unticks every row's "SelectAll" cell according to selectAllToggle. It then sets
    ''' SelectCheckBox and the flag to match, so the box, the flag and the ticks agree after each
    ''' call.
    ''' </summary>
    Private Sub ToggelItAll()
        Dim i As Integer = 0
        If selectAllToggle = False Then
            While i < DataGridView.RowCount
                DataGridView.Rows(i).Cells("SelectAll").Value = True
                i = i + 1
            End While
            selectAllToggle = True
            SelectCheckBox.Checked = True
        Else
            While i < DataGridView.RowCount
                DataGridView.Rows(i).Cells("SelectAll").Value = False
                i = i + 1
            End While
            SelectCheckBox.Checked = False
            selectAllToggle = False
        End If

    End Sub

    ''' <summary>
    ''' Runs when the user clicks the box. ToggelItAll then sets Checked to the value it already
    ''' holds, which raises no further CheckedChanged.
    ''' </summary>
    Private Sub SelectCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectCheckBox.CheckedChanged
        DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(1)
        DataGridView.ClearSelection()
        ToggelItAll()
    End Sub

    Private Sub ExportButton_Click(sender As Object, e As EventArgs) Handles ExportButton.Click
        If readOnlyAccess = False Then
            If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return

            Dim dataTable As New DataTable
            ' The grid is bound to DefaultView, so ToTable copies the rows in the order the user
            ' has sorted the grid.
            dataTable = records.DefaultView.ToTable()

            ' SNo is inserted first and Id is dropped, leaving nine columns. The SetOrdinal calls
            ' below order them for sheet columns A to I: SNo, ReturnId, ReturnType, ReturnDate,
            ' CompanyName, ContactNo, PlaceofSupply, RBillNo, TotalAmount.
            dataTable.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
            dataTable.Columns.Remove("Id")
            Dim intpp As Integer = 0
            Dim strsno As String = 1
            ' Numbers the rows 1, 2, 3 and so on in export order.
            For Each row As DataRow In dataTable.Rows
                dataTable.Rows(intpp)("SNo") = strsno
                strsno += 1
                intpp = intpp + 1
            Next
            intpp = 0
            dataTable.Columns("ReturnId").SetOrdinal(1)
            dataTable.Columns("ReturnType").SetOrdinal(2)
            dataTable.Columns("ReturnDate").SetOrdinal(3)
            dataTable.Columns("CompanyName").SetOrdinal(4)
            dataTable.Columns("ContactNo").SetOrdinal(5)
            dataTable.Columns("PlaceofSupply").SetOrdinal(6)
            dataTable.Columns("RBillNo").SetOrdinal(7)
            dataTable.Columns("TotalAmount").SetOrdinal(8)

            Try
                Dim pck As New OfficeOpenXml.ExcelPackage()
                Dim ws = pck.Workbook.Worksheets.Add("Purchase Returns")

                ' True writes the DataTable column names as row 1; the heading cells set below
                ' then overwrite them with display names.
                ws.Cells("A1").LoadFromDataTable(dataTable, True)

                ' pack each cell same font
                ws.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

                ' After the reordering, column 4 holds ReturnDate and column 9 holds TotalAmount.
                ws.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                ws.Column(9).Style.Numberformat.Format = "0.00"

                'Width Setter
                ws.Column(1).Width = 15
                ws.Column(2).Width = 15
                ws.Column(3).Width = 15
                ws.Column(4).Width = 15
                ws.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                ws.Column(5).Width = 40
                ws.Column(6).Width = 15
                ws.Column(7).Width = 25
                ws.Column(8).Width = 15
                ws.Column(9).Width = 15
                ''''''''''
                'Headings
                ''''''''''
                ws.Cells("A1").Value = "SNo."
                ws.Cells("B1").Value = "Return ID"
                ws.Cells("C1").Value = "Type"
                ws.Cells("D1").Value = "Return Date"
                ws.Cells("E1").Value = "Supplier"
                ws.Cells("F1").Value = "Contact No."
                ws.Cells("G1").Value = "State"
                ws.Cells("H1").Value = "Return Bill No."
                ws.Cells("I1").Value = "Total Amount"
                '
                Dim hdrRange = ws.Cells("A1:XFD1")
                ' A1:XFD1 spans the whole first row, up to Excel's last column.
                hdrRange.Style.Font.Bold = True
                hdrRange.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                hdrRange.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                hdrRange.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                hdrRange.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                ' get handle to the save file dialog box
                Dim saveFileDialog As New System.Windows.Forms.SaveFileDialog

                ' The dates appear as dd_MM_yyyy in the suggested file name, because the dashes
                ' are replaced with underscores.
                Dim tempFromDate As String = Format((fromDate), "dd-MM-yyyy").Replace("-", "_")
                Dim tempToDate As String = Format((toDate), "dd-MM-yyyy").Replace("-", "_")

                saveFileDialog.FileName = "Purchase_Returns" + "_" + tempFromDate + "_to_" + tempToDate

                saveFileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                saveFileDialog.FilterIndex = 1

                If (saveFileDialog.ShowDialog() = DialogResult.OK) Then

                    ' Make a FileStream pointing to a file to save.
                    Dim strm As IO.FileStream = IO.File.Create(saveFileDialog.FileName)
                    ' The empty file just created is closed here; WriteAllBytes then writes the
                    ' whole package to the same path.
                    strm.Close()

                    ' Write the information to that file.
                    IO.File.WriteAllBytes(saveFileDialog.FileName, pck.GetAsByteArray())

                    ' Close the Stream and Release All Resources
                    strm.Dispose()
                    Cursor = Cursors.Default

                    ' Opens the saved workbook with the program associated with its file type.
                    System.Diagnostics.Process.Start(saveFileDialog.FileName)
                End If
                Cursor = Cursors.Default
                hdrRange.Dispose()
                ws.Dispose()
                pck.Dispose()
            Catch ex As Exception
                Cursor = Cursors.Default
                ' Any exception while building, saving or opening the workbook ends in a generic
                ' error message.
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Cursor = Cursors.Default
        End If
    End Sub

End Class
