' Lists purchase bills from the local SQL Server Compact database and lets the user open, print,
' delete, mark as paid or export them to Excel. loadrecords copies the filter controls into form
' fields and starts LoadGridWorker. The worker builds and runs the query, works out each row's
' payment status and drops rows that fail the status filter. RunWorkerCompleted binds the result
' to the grid and fills the total and count labels. Delete and mark-paid run their SQL in one
' transaction on the shared connection cn and then call loadrecords again, while FormClosing and
' Closing use CloseTask to put off closing until a running worker has finished.
Imports System.Data.SqlServerCe

Public Class SearchPurchasesForm
    ''' <summary>
    ''' Read once when the form is created, and reused by the worker and by every command built in
    ''' this form.
    ''' </summary>
    Dim conString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Form-level connection used only by DeletePurchase and MarkPurchaseAsPaid. Each opens it, so
    ''' it must be closed before they return, or the next Open on the already-open connection fails.
    ''' The worker uses its own local connection instead.
    ''' </summary>
    Dim cn As New SqlCeConnection(conString)
    ''' <summary>
    ''' Filled on the worker thread and then bound to the grid on the UI thread. The cell
    ''' formatting, totals and Excel export all read from it, so it must not be replaced while a
    ''' load is running.
    ''' </summary>
    Dim readall As DataTable
    ''' <summary>
    ''' Key (the Id column) of the purchase the user last clicked or acted on. It is read by the
    ''' Details and Print menu handlers.
    ''' </summary>
    Friend _selectedPurchaseId As String = String.Empty
    Friend SelectedPaymentId As String = String.Empty

    ''' <summary>
    ''' Set by FormClosing when a worker is busy. RunWorkerCompleted checks it and closes the form
    ''' instead of binding the grid.
    ''' </summary>
    Dim CloseTask As Boolean = False

    ''' <summary>
    ''' Holds "UNPAID PURCHASE" only for the first load after the dashboard asks for unpaid bills.
    ''' RunWorkerCompleted clears it, so later loads use the normal filters.
    ''' </summary>
    Dim PurchaseType As String = String.Empty
    ''' <summary>
    ''' Snapshots of the filter controls taken by loadrecords on the UI thread. DoWork reads only
    ''' these fields, never the controls themselves.
    ''' </summary>
    Dim searchkeyword As String = String.Empty
    Dim periodselected As String = String.Empty
    ''' <summary>
    ''' Start and end dates of the search. Both are stored without a time part, and the query
    ''' includes both ends of the range.
    ''' </summary>
    Dim ddat As Date
    Dim ddato As Date

    ''' <summary>
    ''' Tracks whether the last select-all action checked every row. Select_All_or_Select_None flips
    ''' it, and loadrecords resets it along with the checkbox.
    ''' </summary>
    Dim Select_All As Boolean = False
    ''' <summary>
    ''' Reset at the start of every DeletePurchase call and set only after a successful commit. The
    ''' bulk delete reads it to count the rows that were really removed.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False
    ''' <summary>
    ''' Set in Shown when export is not allowed for the user. btnexcel_Click then does nothing.
    ''' </summary>
    Dim gridformatted As Boolean = False

    ''' <summary>
    ''' Checks view rights and sets the starting filters, and those assignments trigger the first
    ''' load. The status filter's handler is detached around its change so that it does not start a
    ''' load of its own.
    ''' </summary>
    Private Sub frmsearchpurchases_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("purchase_bill", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        MessagePanel.Visible = False

        'check for unpaid flag
        If My.Forms.DashboardForm.DocumentType = "UNPAID PURCHASE" Then
            ' Takes the dashboard's one-time request and clears it at once, so the next time this
            ' form opens it shows all purchases again.
            PurchaseType = "UNPAID PURCHASE"
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If

        If PurchaseType = String.Empty Then
            ' Setting SelectedIndex would normally raise cmbfilter_SelectedIndexChanged and start
            ' a load. Detaching the handler first leaves the period change below to start the
            ' single load.
            RemoveHandler StatusFilterComboBox.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
            StatusFilterComboBox.SelectedIndex = 0
            ' The period handler stays attached, so this assignment runs
            ' cmbperiodselect_SelectedIndexChanged. That handler sets both date pickers and calls
            ' loadrecords, which gives the first load.
            PeriodComboBox.SelectedIndex = 3
            AddHandler StatusFilterComboBox.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
        Else
            RemoveHandler StatusFilterComboBox.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
            StatusFilterComboBox.SelectedIndex = 0
            ' In the unpaid-only mode, setting the start date raises dtpfrom_ValueChanged. That
            ' switches the period list to index 9 and calls loadrecords, so the search covers
            ' every purchase from the first recorded one up to the date already in ToDatePicker.
            FromDatePicker.Value = AppUtilities.GetFirstTransactionDate("PURCHASE")
            AddHandler StatusFilterComboBox.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
        End If


    End Sub

    ''' <summary>
    ''' Runs on the worker thread and works in four steps: choose the SQL, fill readall, remove
    ''' duplicate rows produced by the keyword joins, then replace Status with a display value and
    ''' filter on it. It touches no controls; its inputs are the fields set by loadrecords.
    ''' </summary>
    Private Sub BackgroundLoadCustomer_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork

        Dim mystr As String = String.Empty
        ' One filter list drives both the type and the status filter. "GST", "Non GST" and "Bill
        ' of Supply" pick a query with a PurchaseType condition, while "Paid", "Unpaid" and
        ' "Overdue" fall to Case Else here and are applied after the status step.
        If searchkeyword = String.Empty Then
            ' Without a keyword, the query joins each purchase only to its supplier, so each
            ' purchase appears at most once.
            Select Case periodselected
                Case "GST"
                    mystr = "SELECT P.PurchaseType, P.PurchaseId, P.PurchaseDate, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.PBillNo, P.TotalAmount, P.Id, P.Status, P.ShowStatus, P.DueDate " &
                    "from ProductPurchases P, SupplierRegister S " &
                    "WHERE S.Id = P.SupplierId and P.Deleted = 0 and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and P.PurchaseType = 'GST' " &
                    "Order By P.PurchaseDate Desc, P.Id Desc"
                Case "Non GST"
                    mystr = "SELECT P.PurchaseType, P.PurchaseId, P.PurchaseDate, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.PBillNo, P.TotalAmount, P.Id, P.Status, P.ShowStatus, P.DueDate " &
                    "from ProductPurchases P, SupplierRegister S " &
                    "WHERE S.Id = P.SupplierId and P.Deleted = 0 and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and P.PurchaseType = 'Non GST' " &
                    "Order By P.PurchaseDate Desc, P.Id Desc"
                Case "Bill of Supply"
                    mystr = "SELECT P.PurchaseType, P.PurchaseId, P.PurchaseDate, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.PBillNo, P.TotalAmount, P.Id, P.Status, P.ShowStatus, P.DueDate " &
                        "from ProductPurchases P, SupplierRegister S " &
                        "WHERE S.Id = P.SupplierId and P.Deleted = 0 and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and P.PurchaseType = 'Bill of Supply' " &
                        "Order By P.PurchaseDate Desc, P.Id Desc"
                Case Else
                    mystr = "SELECT P.PurchaseType, P.PurchaseId, P.PurchaseDate, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.PBillNo, P.TotalAmount, P.Id, P.Status, P.ShowStatus, P.DueDate " &
                    "from ProductPurchases P, SupplierRegister S " &
                    "WHERE S.Id = P.SupplierId and P.Deleted = 0 and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate " &
                    "Order By P.PurchaseDate Desc, P.Id Desc"
            End Select
        Else
            ' With a keyword, the query left-joins the line items and their products so the
            ' keyword can match a product name or line description. A purchase with several lines
            ' can then come back once per line, and the loop after the fill removes those copies.
            Select Case periodselected
                Case "GST"
                    mystr = "SELECT P.PurchaseType, P.PurchaseId, P.PurchaseDate, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.PBillNo, P.TotalAmount, P.Id, P.Status, P.ShowStatus, P.DueDate " &
                        "from SupplierRegister S, ProductPurchases P LEFT OUTER JOIN PurchaseParticulars AS PP " &
                        "ON PP.PurchaseId = P.PurchaseId LEFT OUTER JOIN ProductMaster AS PM ON PP.ProductId = PM.Id " &
                        "WHERE (S.Id = P.SupplierId and P.Deleted = 0) and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and P.PurchaseType = 'GST' and (P.PurchaseId like @SearchWord or S.CompanyName like @SearchWord or " &
                        "P.PBillNo like @SearchWord or PM.ProductName like @SearchWord or " &
                        "PP.Description like @SearchWord or P.Remarks like @SearchWord) " &
                    "Order By P.PurchaseDate Desc, P.Id Desc"
                Case "Non GST"
                    mystr = "SELECT P.PurchaseType, P.PurchaseId, P.PurchaseDate, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.PBillNo, P.TotalAmount, P.Id, P.Status, P.ShowStatus, P.DueDate " &
                        "from SupplierRegister S, ProductPurchases P LEFT OUTER JOIN PurchaseParticulars AS PP " &
                        "ON PP.PurchaseId = P.PurchaseId LEFT OUTER JOIN ProductMaster AS PM ON PP.ProductId = PM.Id " &
                        "WHERE (S.Id = P.SupplierId and P.Deleted = 0) and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and P.PurchaseType = 'Non GST' and (P.PurchaseId like @SearchWord or S.CompanyName like @SearchWord or " &
                        "P.PBillNo like @SearchWord or PM.ProductName like @SearchWord or " &
                        "PP.Description like @SearchWord or P.Remarks like @SearchWord) " &
                    "Order By P.PurchaseDate Desc, P.Id Desc"
                Case "Bill of Supply"
                    mystr = "SELECT P.PurchaseType, P.PurchaseId, P.PurchaseDate, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.PBillNo, P.TotalAmount, P.Id, P.Status, P.ShowStatus, P.DueDate " &
                        "from SupplierRegister S, ProductPurchases P LEFT OUTER JOIN PurchaseParticulars AS PP " &
                        "ON PP.PurchaseId = P.PurchaseId LEFT OUTER JOIN ProductMaster AS PM ON PP.ProductId = PM.Id " &
                        "WHERE (S.Id = P.SupplierId and P.Deleted = 0) and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and P.PurchaseType = 'Bill of Supply' and (P.PurchaseId like @SearchWord or S.CompanyName like @SearchWord or " &
                        "P.PBillNo like @SearchWord or PM.ProductName like @SearchWord or " &
                        "PP.Description like @SearchWord or P.Remarks like @SearchWord) " &
                    "Order By P.PurchaseDate Desc, P.Id Desc"
                Case Else
                    mystr = "SELECT P.PurchaseType, P.PurchaseId, P.PurchaseDate, S.CompanyName, S.ContactNo, P.PlaceofSupply, P.PBillNo, P.TotalAmount, P.Id, P.Status, P.ShowStatus, P.DueDate " &
                    "from SupplierRegister S, ProductPurchases P LEFT OUTER JOIN PurchaseParticulars AS PP " &
                    "ON PP.PurchaseId = P.PurchaseId LEFT OUTER JOIN ProductMaster AS PM ON PP.ProductId = PM.Id " &
                    "WHERE (S.Id = P.SupplierId and P.Deleted = 0) and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and (P.PurchaseId like @SearchWord or S.CompanyName like @SearchWord or " &
                    "P.PBillNo like @SearchWord or PM.ProductName like @SearchWord or " &
                    "PP.Description like @SearchWord or P.Remarks like @SearchWord) " &
                    "Order By P.PurchaseDate Desc, P.Id Desc"
            End Select
        End If


        ' A local connection that hides the form-level cn, so the background query never shares a
        ' connection with a delete or mark-paid running on the UI thread.
        Using cn As New SqlCeConnection(conString)
            Using cmd As New SqlCeCommand(mystr, cn)
                With cmd
                    .Parameters.AddWithValue("FromDate", ddat)
                    .Parameters.AddWithValue("ToDate", ddato)
                    ' The keyword is wrapped for a substring match; for example "cem" becomes
                    ' "%cem%" and matches any field containing "cem". The parameter is added even
                    ' when the chosen query has no @SearchWord.
                    .Parameters.AddWithValue("@SearchWord", "%" & searchkeyword & "%")
                End With


                ' The adapter opens and closes the connection itself. readall is replaced with a
                ' new table on every load, never added to.
                Using da As New SqlCeDataAdapter(cmd)
                    readall = New DataTable
                    da.Fill(readall)
                End Using
            End Using
        End Using

        'remove duplicate table rows
        If searchkeyword <> String.Empty Then
            ' Rows are sorted by date and then Id, so every copy of one purchase sits next to the
            ' others. Walking from the end, a row is removed when its Id equals the Id of the row
            ' just kept; for example, Ids 7, 7, 7, 5 become 7, 5. Going backwards keeps RemoveAt
            ' from shifting rows the loop has not reached yet.
            Dim tempid As String = String.Empty
            For i As Integer = readall.Rows.Count - 1 To 0 Step -1
                If tempid = String.Empty Then
                    tempid = readall.Rows(i)("Id")
                Else
                    If tempid = readall.Rows(i)("Id").ToString Then
                        readall.Rows.RemoveAt(i)
                    Else
                        tempid = readall.Rows(i)("Id").ToString
                    End If
                End If
            Next
        End If

        'update status
        Dim row As Integer = 0

        ' row keeps pace with the For Each position, so readall.Rows(row) is the same row as dRow.
        ' Rows whose ShowStatus is false keep the Status value stored in the database.
        For Each dRow As DataRow In readall.Rows
            If CBool(dRow("ShowStatus")) Then
                ' A stored PAID stays PAID. Otherwise the due date decides: a due date before
                ' today becomes "OVERDUE (n days)", and a due date of today or later becomes
                ' UNPAID. For example, a midnight due date ten days ago gives Now minus DueDate of
                ' ten days plus the time of day, and Days turns that into 10.
                If dRow("Status").ToString = "PAID" Then
                    readall.Rows(row)("Status") = "PAID"
                Else
                    'check date
                    If CDate(dRow("DueDate")) < Now.Date Then
                        'OVERDUE
                        readall.Rows(row)("Status") = "OVERDUE (" & (Now - CDate(readall.Rows(row)("DueDate"))).Days & " days)"
                    Else
                        'Unpaid
                        readall.Rows(row)("Status") = "UNPAID"
                    End If
                End If
            End If

            ' Advanced for every row, including rows that were not changed, so the index stays in
            ' step with dRow.
            row = row + 1
        Next

        ' The unpaid-only mode keeps UNPAID and OVERDUE rows and then returns at once, so the
        ' status filter below is skipped for this load.
        If PurchaseType = "UNPAID PURCHASE" Then
            AppUtilities.DeleteFilteredRows(readall, "Status IS NULL or Status = 'PAID'")
            readall.AcceptChanges()
            Exit Sub
        End If

        ' Each status filter deletes the other two states and any row with no status, such as a
        ' row whose ShowStatus is false and has no stored value. AcceptChanges makes the deletions
        ' final before the table is bound.
        Select Case periodselected
            Case "Paid"
                AppUtilities.DeleteFilteredRows(readall, "Status IS NULL or Status = 'UNPAID' OR Status like 'OVERDUE%'")
                readall.AcceptChanges()
            Case "Unpaid"
                AppUtilities.DeleteFilteredRows(readall, "Status IS NULL or Status = 'PAID' OR Status like 'OVERDUE%'")
                readall.AcceptChanges()
            Case "Overdue"
                AppUtilities.DeleteFilteredRows(readall, "Status IS NULL or Status = 'PAID' OR Status = 'UNPAID'")
                readall.AcceptChanges()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends. If closing was put off, it closes the form and
    ''' binds nothing. Otherwise it shows the table, hides the helper columns and computes the
    ''' footer figures from readall.
    ''' </summary>
    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted
        'grid has been loaded
        If CloseTask = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            CloseTask = False
            Exit Sub
        End If

        ' Cleared on every completion, so the unpaid-only mode applies only to the first load.
        PurchaseType = String.Empty

        LoadingPicture.Visible = False
        ' loadrecords detached the select-all handler before starting, so it is attached again
        ' here too. Otherwise the header checkbox would stop working after a failed load.
        If e.Error IsNot Nothing Then
            AddHandler SelectCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Binding the table brings in all twelve selected columns after the two leading unbound
        ' columns. Column 0 is the row checkbox and column 1 is the serial number, so the indexes
        ' used in this form are the query's column position plus two.
        DataGrid.RowTemplate.Height = 35
        DataGrid.DataSource = readall
        DataGrid.ClearSelection()

        ' Column 9 is TotalAmount. The en-IN provider applies Indian digit grouping to its
        ' displayed values.
        DataGrid.Columns(9).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")

        ' Hides Id (10), ShowStatus (12) and DueDate (13). The code still reads them from the
        ' cells, for the key and for the mark-paid menu.
        DataGrid.Columns(10).Visible = False
        DataGrid.Columns(12).Visible = False
        DataGrid.Columns(13).Visible = False

        ' With no rows, the grid and every bulk-action control are hidden and the no-records
        ' picture is shown instead.
        If readall.Rows.Count <= 0 Then
            NoRecordsPicture.Visible = True
            DataGrid.Visible = False
            SelectCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
            PaidLink.Visible = False
        Else
            NoRecordsPicture.Visible = False
            DataGrid.Visible = True
            SelectCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
            PaidLink.Visible = True

        End If

        ' Attached again in step with the RemoveHandler in loadrecords, so the checkbox reacts to
        ' the user again only after the new rows are in place.
        AddHandler SelectCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged

        'total
        Dim mytotal As Decimal = 0
        ' Compute returns DBNull on an empty table, so IIf falls back to "0". IIf evaluates both
        ' arguments, so the sum is computed twice. For example, amounts 100000 and 23456 show as
        ' 1,23,456.00 with en-IN grouping.
        mytotal = CDec(IIf(IsDBNull(readall.Compute("SUM(TotalAmount)", "")), "0", readall.Compute("SUM(TotalAmount)", "")))
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & mytotal.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

        Dim mycount As Integer = 0
        ' Counts are taken on the Status strings made by DoWork. Overdue uses LIKE because its
        ' text carries the day count, such as "OVERDUE (4 days)".
        mycount = CInt(IIf(IsDBNull(readall.Compute("Count(Id)", "Status = 'PAID'")), "0", readall.Compute("Count(Id)", "Status = 'PAID'")))
        ClosedLabel.Text = "Paid : " & mycount

        mycount = CInt(IIf(IsDBNull(readall.Compute("Count(Id)", "Status = 'UNPAID'")), "0", readall.Compute("Count(Id)", "Status = 'UNPAID'")))
        OpenLabel.Text = "Unpaid : " & mycount

        mycount = CInt(IIf(IsDBNull(readall.Compute("Count(Id)", "Status like 'OVERDUE%'")), "0", readall.Compute("Count(Id)", "Status like 'OVERDUE%'")))
        OverdueLabel.Text = "Overdue : " & mycount

    End Sub

    ''' <summary>
    ''' The single entry point for reloading. It copies every filter control into fields, hides the
    ''' grid behind the loading picture and starts the worker. A second call while the worker runs
    ''' only shows a warning and does not queue a load.
    ''' </summary>
    Private Sub loadrecords()
        If LoadGridWorker.IsBusy <> True Then
            'loading purchase list with search keyword
            periodselected = StatusFilterComboBox.SelectedItem

            ' Detached so that clearing the checkbox does not run Select_All_or_Select_None
            ' against the rows about to be replaced. RunWorkerCompleted attaches it again on both
            ' its success and error paths.
            RemoveHandler SelectCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
            SelectCheckBox.Checked = False
            Select_All = False

            ' Only the date parts are kept. The query compares PurchaseDate against these two
            ' midnights.
            ddat = FromDatePicker.Value.Date
            ddato = ToDatePicker.Value.Date

            'temp variable
            If Trim(KeywordTextBox.Text) = "" Then
                searchkeyword = String.Empty
            Else
                searchkeyword = Trim(KeywordTextBox.Text)
            End If

            LoadingPicture.Visible = True
            NoRecordsPicture.Visible = False
            DataGrid.Visible = False
            ' After this call, the form must not change readall or the snapshot fields until
            ' RunWorkerCompleted has run.
            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' S. No. is unbound and rewritten at paint time from the display position when it differs, so it stays 1..n
    ''' after the user sorts a column.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(DataGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(DataGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then DataGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' A click on any data row decides whether "mark paid" is offered, opens the context menu at
    ''' the mouse unless the checkbox column was clicked, and records that row's key.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid.CellClick
        If e.RowIndex >= 0 Then
            ' The mouse position is in screen coordinates; subtracting the form's location, less
            ' fixed offsets, turns it into the point relative to the form that ContextMenu.Show
            ' expects.
            Dim xx As Integer = MousePosition.X - Me.Location.X - 5
            Dim yy As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim pp As New Point(xx, yy)

            ' Mark-paid is offered only on rows whose status is calculated (ShowStatus True) and
            ' not already PAID, so UNPAID and OVERDUE rows get it.
            If DataGrid.Rows(e.RowIndex).Cells(12).Value.ToString = "True" Then
                If DataGrid.Rows(e.RowIndex).Cells(11).Value.ToString = "PAID" Then
                    MarkPaidMenuItem.Visible = False
                Else
                    MarkPaidMenuItem.Visible = True
                End If
            Else
                MarkPaidMenuItem.Visible = False
            End If

            ' Leaving out column 0 lets the user tick a row's checkbox without a menu popping up.
            If e.ColumnIndex <> 0 Then
                'the menu shows unless the select column was clicked
                Me.ContextMenu.Show(Me, pp)
            End If

            'set id from clicked row
            _selectedPurchaseId = DataGrid.Rows(e.RowIndex).Cells(10).Value.ToString
        End If
    End Sub

    Private Sub DetailsToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DetailsMenuItem.Click
        'the selected id is set on cell click
        If My.Forms.PurchaseEntryForm.Visible = False Then
            ' The key is handed over through DashboardForm.SelectedId, set before Show. Nothing
            ' happens if the entry form is already open.
            My.Forms.DashboardForm.SelectedId = _selectedPurchaseId
            My.Forms.PurchaseEntryForm.Show(Me)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Checks Add rights and then opens the entry form without handing it a key. As with Details,
    ''' nothing happens if the entry form is already open.
    ''' </summary>
    Private Sub btnadd_Click(sender As System.Object, e As System.EventArgs) Handles AddButton.Click
        If UserRights.IsAllowed("purchase_bill", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If My.Forms.PurchaseEntryForm.Visible = False Then
            My.Forms.PurchaseEntryForm.Show(Me)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Escape closes the form. Page Down (Keys.Next) moves focus from the search box to the grid.
    ''' </summary>
    Private Sub frmsearchcustomers_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Next Then
            ' Marking the key as handled keeps the focused control from also acting on Page Down.
            DataGrid.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub frmsearchcustomers_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then Exit Sub
        ' Runs only when no worker is busy. Releasing the table before Dispose frees the loaded
        ' rows; a close that was put off is finished later through RunWorkerCompleted.
        readall = Nothing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Enter opens the current row the same way a double-click does. Delete removes it through the
    ''' same single-row path as the context menu, with its confirmation and passcode prompts.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If DataGrid.CurrentCell.RowIndex >= 0 Then
                If My.Forms.PurchaseEntryForm.Visible = False Then
                    _selectedPurchaseId = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(10).Value.ToString
                    My.Forms.DashboardForm.SelectedId = _selectedPurchaseId
                    My.Forms.PurchaseEntryForm.Show(Me)
                End If
                e.Handled = True
            End If
        End If

        ' The supplier name passed in is taken from column 5 and is used only in the confirmation
        ' text.
        If e.KeyCode = Keys.Delete Then
            If DataGrid.CurrentCell.RowIndex >= 0 Then
                'set id from clicked row
                _selectedPurchaseId = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(10).Value.ToString

                'delete
                DeletePurchase(_selectedPurchaseId, DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes one purchase and its related records inside one transaction on cn. ReloadRecord True
    ''' means a single interactive delete, with confirmation, passcode, success message and reload.
    ''' False is the bulk path, where the caller has already confirmed and reloads once at the end.
    ''' </summary>
    Private Sub DeletePurchase(ByVal PrimaryKeyId As String, ByVal SupplierName As String, ByVal ReloadRecord As Boolean)
        ' Cleared first, so a permission failure, a "No" answer or any error leaves it False for
        ' the bulk caller's count.
        lastDeleteDone = False
        If UserRights.IsAllowed("purchase_bill", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Default button 2 makes "No" the answer if the user just presses Enter.
        If ReloadRecord = True Then
            If MessageBox.Show(String.Format("Are you sure to delete selected purchase from '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", SupplierName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        'ask for the passcode when one is set
        If ReloadRecord AndAlso My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            'check for admin passcode 
            Dim frmp As New PasscodeForm
            ' Only a single delete asks here. A bulk delete asked once in LinkDelete.
            If frmp.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If

        'check connection
        cn.Open()

        'begin tran in case of any error
        Dim trans As SqlCeTransaction = cn.BeginTransaction()

        'get purchaseid
        Dim stockid As String = String.Empty
        ' The purchase row is read inside the transaction to get the stock tracker key and payment
        ' key used by the later statements, and its display number for the log and message.
        Dim keyid As String = String.Empty
        Dim purchaseid As String = String.Empty
        Dim paymentid As String = String.Empty
        Dim strsql As String = String.Empty

        ' Every command in this method uses cn and the same transaction, so all eight statements
        ' commit or roll back together.
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = trans
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = "Select StockTrackerId, ID, PurchaseId, PaymentId " &
                       "from ProductPurchases where ID = @Id"
                .Parameters.AddWithValue("@Id", PrimaryKeyId)
            End With

            ' The reader is closed by the end of this block, before any other command runs on the
            ' connection.
            Using reader As SqlCeDataReader = cmd.ExecuteReader
                If reader.Read Then
                    If reader("StockTrackerId") IsNot DBNull.Value Then
                        stockid = reader("StockTrackerId").ToString
                    End If

                    If reader("Id") IsNot DBNull.Value Then
                        keyid = reader("Id").ToString
                    End If

                    If reader("PurchaseId") IsNot DBNull.Value Then
                        purchaseid = reader("PurchaseId").ToString
                    End If

                    If reader("PaymentId") IsNot DBNull.Value Then
                        paymentid = reader("PaymentId").ToString
                    End If
                End If
            End Using
        End Using

        ' Without a stock tracker key the stock updates below would match nothing. An unknown Id
        ' also comes out here, because nothing was read.
        If stockid = String.Empty OrElse keyid = String.Empty Then
            trans.Rollback()
            cn.Close()
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A soft delete. "Deleted = 0" leaves an already-deleted row alone, so it keeps its
        ' earlier UpdatedOn and UpdatedBy. The later list queries filter on P.Deleted = 0, so the
        ' bill disappears from this form.
        strsql = ("UPDATE ProductPurchases SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                  "WHERE Id = @Id and Deleted = 0")

        ' The only connection used below is cn; cn1 is created here but not passed to the command.
        Using cn1 As New SqlCeConnection(conString)
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = trans
                    .Connection = cn
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Parameters.AddWithValue("@Id", PrimaryKeyId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                ' Each statement follows the same failure pattern: roll back, close cn so the next
                ' call can open it again, tell the user, and log the first 250 characters of the
                ' error under a numbered step name.
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' If the rollback itself fails, that error is logged and the method returns
                    ' without closing cn.
                    Try
                        'rollback transaction 
                        trans.Rollback()
                    Catch ex1 As Exception
                        'error log
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Delete 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    'close the connection after rollback
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'error log
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Delete 1")
                    Exit Sub
                End Try
            End Using
        End Using

        ' Line items are linked through PurchaseTranId, which holds the purchase's row Id rather
        ' than its display PurchaseId.
        strsql = ("UPDATE PurchaseParticulars SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                  "WHERE PurchaseTranId = @Id and Deleted = 0")

        Using cn1 As New SqlCeConnection(conString)
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = trans
                    .Connection = cn
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Parameters.AddWithValue("@Id", PrimaryKeyId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        'rollback transaction 
                        trans.Rollback()
                    Catch ex1 As Exception
                        'error log
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Delete 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    'close the connection after rollback
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'error log
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Delete 2")
                    Exit Sub
                End Try
            End Using
        End Using

        ' The ledger entry for the bill is keyed by TranType "Purchase" and the row Id read back
        ' from the database (keyid), and is soft-deleted like the bill.
        strsql = ("UPDATE AccountRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                  "WHERE TranType = @TranType and TranId = @TranId and Deleted = 0")

        Using cn1 As New SqlCeConnection(conString)
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = trans
                    .Connection = cn
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Parameters.AddWithValue("@TranId", keyid)
                    .Parameters.AddWithValue("@TranType", "Purchase")
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        'rollback transaction 
                        trans.Rollback()
                    Catch ex1 As Exception
                        'error log
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Delete 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    'close the connection after rollback
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'error log
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Delete 3")
                    Exit Sub
                End Try
            End Using
        End Using

        'delete item stocks
        strsql = ("UPDATE ItemRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                  "WHERE StockTrackerId = @StockTrackerId and Deleted = 0")

        ' The stock rows and serials added by this purchase share its StockTrackerId.
        ' Soft-deleting them removes the bill's quantities from stock.
        Using cn1 As New SqlCeConnection(conString)
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = trans
                    .Connection = cn
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Parameters.AddWithValue("@StockTrackerId", stockid)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        'rollback transaction 
                        trans.Rollback()
                    Catch ex1 As Exception
                        'error log
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Delete 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    'close the connection after rollback
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'error log
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Delete 4")
                    Exit Sub
                End Try
            End Using
        End Using

        'delete serial
        strsql = ("UPDATE StockSerials SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                  "WHERE StockTrackerId = @StockTrackerId and Deleted = 0")

        ' Serials use the same tracker key as the stock rows, so both sets go together.
        Using cn1 As New SqlCeConnection(conString)
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = trans
                    .Connection = cn
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Parameters.AddWithValue("@StockTrackerId", stockid)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        'rollback transaction 
                        trans.Rollback()
                    Catch ex1 As Exception
                        'error log
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Delete 5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    'close the connection after rollback
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'error log
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Delete 5")
                    Exit Sub
                End Try
            End Using
        End Using

        ' From here on the rows are removed for good rather than flagged. The payment ledger
        ' entries are matched by the purchase's PaymentId; when that column was null, paymentid is
        ' an empty string.
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = trans
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"
                .Parameters.AddWithValue("@TranType", "Purchase Payment")
                .Parameters.AddWithValue("@TranId", paymentid)
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    'rollback transaction 
                    trans.Rollback()
                Catch ex1 As Exception
                    'error log
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Delete 6 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                'close the connection after rollback
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'error log
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Delete 6")
                Exit Sub
            End Try
        End Using

        ' Payments recorded against this bill are matched by PBillId, which holds the bill's row
        ' Id.
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = trans
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = "Delete from PaymentRegister WHERE PBillId = @TranId"
                .Parameters.AddWithValue("@TranId", PrimaryKeyId)
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    'rollback transaction 
                    trans.Rollback()
                Catch ex1 As Exception
                    'error log
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Delete 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                'close the connection after rollback
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'error log
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Delete 7")
                Exit Sub
            End Try
        End Using

        ' TCS entries for the bill are keyed by the same row Id, with the type fixed to
        ' 'PURCHASE'.
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = trans
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = "Delete from TCSRegister where TranId = @Id and TranType = 'PURCHASE'"
                .Parameters.AddWithValue("@Id", PrimaryKeyId)
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    'rollback transaction 
                    trans.Rollback()
                Catch ex1 As Exception
                    'error log
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Purchase Delete 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                'close the connection after rollback
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'error log
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Purchase Delete 8")
                Exit Sub
            End Try
        End Using

        'commit transaction
        trans.Commit(CommitMode.Immediate)
        ' Set only after the commit, so the bulk delete counts only bills whose changes are
        ' stored.
        lastDeleteDone = True
        ' cn is closed after every successful delete, so the next call in a bulk loop can open it
        ' again.
        If cn.State = ConnectionState.Open Then
            cn.Close()
        End If

        'check and save log
        DatabaseLogging.LogEvent(String.Format("Purchase bill '{0}' deleted successfully, ID : {1}", purchaseid, PrimaryKeyId), "User", "Purchase Entry Delete")

        ' In bulk mode the caller shows one summary message and reloads once, instead of once per
        ' bill.
        If ReloadRecord = True Then
            MessageBox.Show(String.Format("Purchase Bill '{0}' Deleted Successfully!!", purchaseid), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadrecords()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the checkbox column does nothing, so fast ticking does not open the entry
    ''' form. Any other cell opens the current row by handing its key over through
    ''' DashboardForm.SelectedId.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid.CellDoubleClick
        If e.ColumnIndex <> 0 Then
            If DataGrid.CurrentCell.RowIndex >= 0 Then
                If My.Forms.PurchaseEntryForm.Visible = False Then
                    _selectedPurchaseId = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(10).Value.ToString
                    My.Forms.DashboardForm.SelectedId = _selectedPurchaseId
                    My.Forms.PurchaseEntryForm.Show(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the grid's current row rather than the stored key, with the single-delete prompts.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteMenuItem.Click
        If DataGrid.CurrentCell.RowIndex >= 0 Then
            'set id from clicked row
            _selectedPurchaseId = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(10).Value.ToString

            'delete
            DeletePurchase(_selectedPurchaseId, DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' For an admin without the export role, the grid is limited to single-cell selection with
    ''' clipboard copy turned off, and gridformatted blocks the Excel button.
    ''' </summary>
    Private Sub frmsearchcustomers_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        'export 2 excel option is not available in the Lite Edition
        If AccessControl.IsAdminMode = True AndAlso AccessControl.IsRoleValid("report.export") = False Then
            ' Turning off multi-select and clipboard copy stops rows from being copied out of the
            ' grid as a way around the blocked export.
            DataGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            DataGrid.MultiSelect = False
            DataGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            gridformatted = True
            HelpTips.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
        End If
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the search button's handler, which calls loadrecords.
    ''' </summary>
    Private Sub txtkeyword_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Puts off closing while a worker is busy: it sets CloseTask, asks the worker to cancel,
    ''' cancels this close and disables the form. DoWork does not read CancellationPending, so the
    ''' load runs to its end and RunWorkerCompleted then closes the form.
    ''' </summary>
    Private Sub frmsearchcustomers_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
            CloseTask = True
            ' LoadGridWorker is handled first and returns, so SearchWorker is checked here only
            ' when the grid load is idle.
            If LoadGridWorker.IsBusy Then
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
                Exit Sub
            End If

            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a green message panel that MessageTimer hides again on its next tick.
    ''' </summary>
    Public Sub ShowStatusMessage(ByVal Message As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = Message
        MessageTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Turning the timer off makes each message show for one timer interval only.
    ''' </summary>
    Private Sub TimerMessage_Tick(sender As Object, e As System.EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Reloads using whatever filters are currently set and puts the cursor back in the search box.
    ''' </summary>
    Friend Sub RefreshAndFocus()
        'reload grid records
        loadrecords()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Colours the status cell: UNPAID red, PAID green, OVERDUE orange-red. Rows whose status is
    ''' not calculated keep the default colour.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGrid.CellFormatting
        ' Guards against the index running past the table, for example while the grid is being
        ' rebound.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= readall.Rows.Count - 1 Then
            ' The grid is bound through the table's DefaultView, so sorting a column reorders that
            ' view. Reading by view position keeps each colour on the right row after a sort.
            Dim _rowView As DataRowView = readall.DefaultView(e.RowIndex)
            Select Case _rowView("Status").ToString
                Case "UNPAID"
                    DataGrid.Rows(e.RowIndex).Cells(11).Style.ForeColor = Color.Red
                Case "PAID"
                    DataGrid.Rows(e.RowIndex).Cells(11).Style.ForeColor = Color.Green
            End Select

            ' Overdue text carries a day count, such as "OVERDUE (3 days)", so a Contains check is
            ' used instead of a Case label.
            If _rowView("Status").ToString.Contains("OVERDUE") Then
                DataGrid.Rows(e.RowIndex).Cells(11).Style.ForeColor = Color.OrangeRed
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the grid's current row paid, with confirmation and a reload afterwards.
    ''' </summary>
    Private Sub ConvertToPAIDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkPaidMenuItem.Click
        If DataGrid.CurrentCell.RowIndex >= 0 Then
            'set id from clicked row
            _selectedPurchaseId = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(10).Value.ToString

            'change status
            MarkPurchaseAsPaid(_selectedPurchaseId, DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' Sets the stored status of one purchase to PAID in a one-statement transaction on cn, after a
    ''' rights check. ReloadRecord has the same meaning as in DeletePurchase. The dashboard summary
    ''' is refreshed only by the bulk path.
    ''' </summary>
    Private Sub MarkPurchaseAsPaid(ByVal PrimaryKeyId As String, ByVal SupplierName As String, ByVal ReloadRecord As Boolean)
        If UserRights.IsAllowed("purchase_bill", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Default button 2 makes "No" the answer if the user just presses Enter.
        If ReloadRecord = True Then
            If MessageBox.Show(String.Format("Are you sure to mark selected purchase from '{0}' as 'PAID'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", SupplierName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        'check connection
        cn.Open()

        'begin tran in case of any error
        Dim trans As SqlCeTransaction = cn.BeginTransaction()

        ' The update has no Deleted condition and overwrites any stored status. DoWork keeps the
        ' stored PAID as it is, so the row then shows as PAID.
        Dim strsql As String = String.Empty

        'status update
        strsql = ("UPDATE ProductPurchases SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                  "WHERE Id = @Id")

        Using cn1 As New SqlCeConnection(conString)
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = trans
                    .Connection = cn
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Parameters.AddWithValue("@Id", PrimaryKeyId)
                    .Parameters.AddWithValue("@Status", "PAID")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                ' Failures follow the same rollback, close, message and log pattern as in
                ' DeletePurchase.
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        'rollback transaction 
                        trans.Rollback()
                    Catch ex1 As Exception
                        'error log
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Mark Purchase 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    'close the connection after rollback
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'error log
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Mark Purchase 1")
                    Exit Sub
                End Try
            End Using
        End Using

        'commit transaction
        trans.Commit(CommitMode.Immediate)
        ' Closed so the next call, for example the next row of a bulk mark, can open cn again.
        If cn.State = ConnectionState.Open Then
            cn.Close()
        End If

        'check and save log
        DatabaseLogging.LogEvent(String.Format("Purchase bill from '{0}' marked paid successfully, ID : {1}", SupplierName, PrimaryKeyId), "User", "Mark Purchase")

        ' In bulk mode the caller shows a single summary and reloads once.
        If ReloadRecord = True Then
            MessageBox.Show(String.Format("Purchase Bill From '{0}' Marked 'PAID' Successfully!!", SupplierName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            loadrecords()

        End If
    End Sub

    ''' <summary>
    ''' Turns the chosen period name into a from and to date, then reloads once. A name not listed
    ''' here leaves the pickers unchanged but still reloads.
    ''' </summary>
    Private Sub cmbperiodselect_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        ' Detaching the picker handlers stops each date assignment from running dtpfrom or dtpto
        ' ValueChanged. Those handlers would move the list to index 9 and start extra loads.
        RemoveHandler ToDatePicker.ValueChanged, AddressOf dtpto_ValueChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf dtpfrom_ValueChanged

        Dim selectedperiod As Object = PeriodComboBox.SelectedItem
        Select Case selectedperiod
            Case "Today"
                FromDatePicker.Value = Now
                ToDatePicker.Value = Now
            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
            Case "This week"
                ' Weeks start on Monday here: (DayOfWeek + 6) Mod 7 is the number of days since
                ' Monday. A Wednesday (3) gives 2, and a Sunday (0) gives 6.
                FromDatePicker.Value = Now.AddDays(-((CInt(DateTime.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now
            Case "This month"
                ' The first of the month is built as text "MM/01/yyyy" and parsed with en-US, so
                ' the zero padding must match the "MM" format. Month 3 gives "03/01/" followed by
                ' the year, and month 11 needs no padding.
                If Now.Month < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now
            Case "Last month"
                ' In January the previous month is December of the previous year.
                If Now.Month - 1 = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & (Now.Year - 1), "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    If Now.Month - 1 < 10 Then
                        ' & binds less tightly than -, so month 5 gives "0" & 4, that is "04/01/"
                        ' followed by the year.
                        FromDatePicker.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact((Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Going back Day + 1 days always lands on the second-to-last day of the previous
                ' month. For example, the 15th goes back 16 days. That date is passed to
                ' GetLastDayOfMonth.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))
            Case "This year"
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now
        End Select


        ' Handlers are attached again before the single reload, so later manual edits to the
        ' pickers are noticed again.
        AddHandler ToDatePicker.ValueChanged, AddressOf dtpto_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf dtpfrom_ValueChanged
        ' Called once for every period, with the dates just set.
        loadrecords()
    End Sub

    ''' <summary>
    ''' The label acts as placeholder text and is shown only while the search box is empty.
    ''' </summary>
    Private Sub txtkeyword_TextChanged(sender As System.Object, e As System.EventArgs) Handles KeywordTextBox.TextChanged
        If KeywordTextBox.Text = "" Then
            SearchMaskLabel.Visible = True
        Else
            SearchMaskLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A manual date change marks the period as index 9 without running the period handler. That
    ''' handler would otherwise reset the dates the user just picked.
    ''' </summary>
    Private Sub dtpfrom_ValueChanged(sender As System.Object, e As System.EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        loadrecords()
    End Sub

    ''' <summary>
    ''' Same as for the start date, but triggered by the end date.
    ''' </summary>
    Private Sub dtpto_ValueChanged(sender As System.Object, e As System.EventArgs) Handles ToDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        loadrecords()
    End Sub

    ''' <summary>
    ''' A click on the placeholder label passes focus to the text box underneath it.
    ''' </summary>
    Private Sub lblmask_Click(sender As Object, e As EventArgs) Handles SearchMaskLabel.Click
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' A search uses the typed keyword together with the current period and filter.
    ''' </summary>
    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        loadrecords()
    End Sub

    ''' <summary>
    ''' Each filter change reloads the list and returns the cursor to the search box.
    ''' </summary>
    Private Sub cmbfilter_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles StatusFilterComboBox.SelectedIndexChanged
        loadrecords()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Prints the purchase from the last cell click, handed over through DashboardForm. Nothing
    ''' opens if the preview is already showing.
    ''' </summary>
    Private Sub PrintExportEmailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintMenuItem.Click
        My.Forms.DashboardForm.DocumentType = "PURCHASE"
        My.Forms.DashboardForm.DocumentNumber = _selectedPurchaseId
        Me.Cursor = Cursors.WaitCursor
        If My.Forms.PrintPreviewForm2.Visible = False Then My.Forms.PrintPreviewForm2.Show(Me)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes every checked row after asking once for confirmation and, if an approval code is
    ''' set, once for the passcode. Each row goes through DeletePurchase in bulk mode, and the grid
    ''' is reloaded once at the end.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        If UserRights.IsAllowed("purchase_bill", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The condition is <> No, so any answer other than "No" goes ahead.
        If MessageBox.Show(String.Format("Are you sure to delete selected purchase(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            ' An empty approval code means no passcode is needed.
            If My.Forms.DashboardForm.ApprovalCode = String.Empty Then
                'proceed without enter passcode
            Else
                'check for password
                Dim frmp As New PasscodeForm
                If frmp.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                    'incorrect passcode
                    Exit Sub
                End If
            End If

            'set current cell and deselect all
            DataGrid.CurrentCell = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(1)
            ' Moving the current cell to column 1 ends any edit still open in a checkbox cell, so
            ' the loop below reads the committed ticks.
            DataGrid.ClearSelection()

            'check records for delete
            Dim totaldeleted As Integer = 0
            ' Column 10 holds the key and column 5 the supplier name for each checked row.
            Dim keyid As String = String.Empty

            'loop through grid and delete only checked rows
            For Each row As DataGridViewRow In DataGrid.Rows
                ' A checkbox value that was never set counts as unchecked.
                If Convert.ToBoolean(row.Cells(0).Value) Then
                    'get key id
                    keyid = row.Cells(10).Value.ToString

                    'delete id
                    DeletePurchase(keyid, row.Cells(5).Value.ToString, False)

                    'count
                    If lastDeleteDone Then totaldeleted = totaldeleted + 1
                End If
            Next

            ' Only committed deletes are counted. The "select records" message also appears when
            ' rows were ticked but none of them could be deleted.
            If totaldeleted > 0 Then
                MessageBox.Show(totaldeleted & " purchase(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                loadrecords()
            Else
                MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks every checked row paid after one confirmation, then reloads and refreshes the
    ''' dashboard summary.
    ''' </summary>
    Private Sub LinkPaid_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles PaidLink.LinkClicked
        If UserRights.IsAllowed("purchase_bill", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The condition is <> No, so any answer other than "No" goes ahead.
        If MessageBox.Show(String.Format("Are you sure to mark selected purchase(s) as 'PAID'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            'set current cell and deselect all
            DataGrid.CurrentCell = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(1)
            ' Ends any open checkbox edit and clears highlighting before the checked rows are
            ' read.
            DataGrid.ClearSelection()

            'check records to mark as paid
            Dim totaldeleted As Integer = 0
            Dim keyid As String = String.Empty

            'loop through grid and mark only checked rows
            For Each row As DataGridViewRow In DataGrid.Rows
                ' The count includes each checked row handed to MarkPurchaseAsPaid, as that method
                ' returns no result.
                If Convert.ToBoolean(row.Cells(0).Value) Then
                    'get key id
                    keyid = row.Cells(10).Value.ToString

                    'mark id as paid
                    MarkPurchaseAsPaid(keyid, row.Cells(5).Value.ToString, False)

                    'count
                    totaldeleted = totaldeleted + 1
                End If
            Next

            ' A reload is needed so DoWork recomputes the status text and the colours for the rows
            ' just marked.
            If totaldeleted > 0 Then
                MessageBox.Show(totaldeleted & " purchase(s) marked 'PAID' successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                loadrecords()
                ' The dashboard's figures are refreshed only here, not after a single mark-paid.
                My.Forms.DashboardForm.RefreshSummary()
            Else
                MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles all row checkboxes from the link. The header checkbox handler is detached meanwhile,
    ''' because setting Checked inside Select_All_or_Select_None would otherwise toggle the rows a
    ''' second time.
    ''' </summary>
    Private Sub LinkSelect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        DataGrid.CurrentCell = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(1)
        DataGrid.ClearSelection()
        ' Without this, the Checked change below would run chkselect_CheckedChanged and undo the
        ' toggle.
        RemoveHandler SelectCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
        Select_All_or_Select_None()
        AddHandler SelectCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
    End Sub

    ''' <summary>
    ''' Checks or clears column "SelectAll" (column 0) on every row, according to the Select_All
    ''' state, and brings the header checkbox in line. When called from the checkbox's own handler,
    ''' setting Checked to the value it already has raises no second event.
    ''' </summary>
    Private Sub Select_All_or_Select_None()
        Dim X As Integer = 0
        ' If everything is currently selected, every row is cleared and the state is reset;
        ' otherwise every row is checked. For example, two clicks in a row select all and then
        ' none.
        If Select_All = True Then
            Do While X < DataGrid.RowCount
                DataGrid.Rows(X).Cells("SelectAll").Value = False
                X = X + 1
            Loop
            SelectCheckBox.Checked = False
            Select_All = False
            Exit Sub
        End If

        ' Rows are counted through RowCount, so an empty grid leaves the loop at once.
        Do While X < DataGrid.RowCount
            DataGrid.Rows(X).Cells("SelectAll").Value = True
            X = X + 1
        Loop
        Select_All = True
        SelectCheckBox.Checked = True
    End Sub

    ''' <summary>
    ''' Ends any open cell edit before toggling, so no pending checkbox edit overwrites the new
    ''' values.
    ''' </summary>
    Private Sub chkselect_CheckedChanged(sender As Object, e As EventArgs) Handles SelectCheckBox.CheckedChanged
        DataGrid.CurrentCell = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(1)
        DataGrid.ClearSelection()
        Select_All_or_Select_None()
    End Sub

    ''' <summary>
    ''' Exports the rows currently in the grid view, in the grid's sort order, to an .xlsx file
    ''' built with EPPlus (OfficeOpenXml). It saves the file where the user chooses and opens it.
    ''' </summary>
    Private Sub btnexcel_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        ' Set in Shown when the user lacks the export role.
        If gridformatted = True Then Exit Sub
        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim bonusdt As New Data.DataTable
        ' ToTable on DefaultView copies the rows in their current view order, so the sheet matches
        ' what the grid shows after sorting. readall itself is not changed.
        bonusdt = readall.DefaultView.ToTable
        ' The serial number is added as a text column in first place. The three helper columns are
        ' removed, leaving ten columns for A to J.
        bonusdt.Columns.Add("SNo", GetType(System.String)).SetOrdinal(0)
        bonusdt.Columns.Remove("Id")
        bonusdt.Columns.Remove("ShowStatus")
        bonusdt.Columns.Remove("DueDate")

        Dim x = 0
        Dim z = "1"

        ' Rows are numbered from 1 in view order, with text values "1", "2" and so on. The For
        ' Each variable is not used; x indexes the same row.
        For Each row As DataRow In bonusdt.Rows
            bonusdt.Rows(x)("SNo") = z
            z = CStr(CDbl(z) + 1)
            x = x + 1
        Next

        x = 0
        ' Sets the final column order that the header labels and column formats below depend on:
        ' SNo, Status, Type, Id, Date, Supplier, Contact, State, Bill No and Amount.
        bonusdt.Columns("Status").SetOrdinal(1)
        bonusdt.Columns("PurchaseType").SetOrdinal(2)
        bonusdt.Columns("PurchaseId").SetOrdinal(3)
        bonusdt.Columns("PurchaseDate").SetOrdinal(4)
        bonusdt.Columns("CompanyName").SetOrdinal(5)
        bonusdt.Columns("ContactNo").SetOrdinal(6)
        bonusdt.Columns("PlaceofSupply").SetOrdinal(7)
        bonusdt.Columns("PBillNo").SetOrdinal(8)
        bonusdt.Columns("TotalAmount").SetOrdinal(9)

        Try
            ' EPPlus builds the workbook in memory; nothing is written to disk until the user
            ' picks a file.
            Dim pck As New OfficeOpenXml.ExcelPackage
            Dim wbook As OfficeOpenXml.ExcelWorksheet = pck.Workbook.Worksheets.Add("Purchases")

            ' The DataTable column names are written to row 1 and then overwritten with the
            ' readable labels below.
            wbook.Cells("A1").LoadFromDataTable(bonusdt, True)
            wbook.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

            ' Column 5 (E) is PurchaseDate and column 10 (J) is TotalAmount, as set by the
            ' ordinals above.
            wbook.Column(5).Style.Numberformat.Format = "dd-MMM-yy"
            wbook.Column(10).Style.Numberformat.Format = "0.00"

            wbook.Column(1).Width = 15
            wbook.Column(2).Width = 15
            wbook.Column(3).Width = 15
            wbook.Column(4).Width = 15
            wbook.Column(5).Width = 15
            wbook.Column(6).Width = 40
            wbook.Column(7).Width = 15
            wbook.Column(8).Width = 25
            wbook.Column(9).Width = 25
            wbook.Column(10).Width = 15

            ' These labels must stay in the same order as the SetOrdinal calls.
            wbook.Cells("A1").Value = "SNo."
            wbook.Cells("B1").Value = "Status"
            wbook.Cells("C1").Value = "Type"
            wbook.Cells("D1").Value = "Purchase ID"
            wbook.Cells("E1").Value = "Date"
            wbook.Cells("F1").Value = "Supplier Name"
            wbook.Cells("G1").Value = "Contact No."
            wbook.Cells("H1").Value = "State"
            wbook.Cells("I1").Value = "Purchase Bill No."
            wbook.Cells("J1").Value = "Total Amount"

            Dim wrange As OfficeOpenXml.ExcelRange = wbook.Cells("A1:J1")

            wrange.Style.Font.Bold = True
            wrange.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            wrange.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
            wrange.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            wrange.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

            Dim sfd As New SaveFileDialog
            ' The file name uses the searched date range with underscores, giving a name of the
            ' form Purchases_dd_MM_yyyy_to_dd_MM_yyyy.
            Dim fromdate As String = Format(ddat, "dd-MM-yyyy").Replace("-", "_")
            Dim todate As String = Format(ddato, "dd-MM-yyyy").Replace("-", "_")
            sfd.FileName = "Purchases_" & fromdate & "_to_" & todate
            sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            sfd.FilterIndex = 1
            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The file is created and closed first; WriteAllBytes then replaces its contents
                ' with the finished package.
                Dim fx As IO.FileStream = System.IO.File.Create(sfd.FileName)
                fx.Close()
                IO.File.WriteAllBytes(sfd.FileName, pck.GetAsByteArray)
                fx.Dispose()
                Me.Cursor = Cursors.Default
                ' Opens the saved file with whatever program the system has set for .xlsx files.
                Process.Start(sfd.FileName)
            End If
            ' EPPlus objects are disposed only on the normal path; any error goes to the catch
            ' below instead.
            Me.Cursor = Cursors.Default
            wrange.Dispose()
            wbook.Dispose()
            pck.Dispose()
        Catch ex As Exception
            ' Any error while building, saving or opening the file shows the shared generic error
            ' message.
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default
    End Sub
End Class
