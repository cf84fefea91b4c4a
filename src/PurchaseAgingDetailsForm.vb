' Shows one supplier's unpaid or overdue purchases for a chosen aging bucket, each with its
' outstanding balance and how many days it has been due. Callers set the Friend fields before the
' form loads. Load sets the captions and calls RunGrid, which starts a BackgroundWorker. DoWork
' picks a query, loads purchases and supplier payments, subtracts the payments from each purchase
' and adds a DueSince column, all into MyTable. RunWorkerCompleted then binds MyTable to the grid
' on the UI thread. A close requested mid-load is postponed through DoClose until the worker
' finishes.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class PurchaseAgingDetailsForm
    Private LocationPath As String = BillingData.GetConnectionString()
    Private mxConnection As New SqlCeConnection(LocationPath)
    ''' <summary>
    ''' The bucket queries use _fromDate as the later, inclusive upper bound and _toDate as the
    ''' earlier, inclusive lower bound; "0" and "90+" use only _fromDate.
    ''' </summary>
    Friend _fromDate, _toDate As Date
    ''' <summary>
    ''' Filled on the worker thread in DoWork and read only after RunWorkerCompleted fires on the UI
    ''' thread, so the grid never sees a half-built table.
    ''' </summary>
    Private MyTable As DataTable
    Friend _supplierId As String = String.Empty
    Friend _companyName As String = String.Empty
    Friend _agingBucket As String = String.Empty
    Friend _paymentStatus As String = String.Empty
    ''' <summary>
    ''' Set when the user closes the form during a load; RunWorkerCompleted then closes the form
    ''' instead of binding the grid.
    ''' </summary>
    Private DoClose As Boolean = False

    ''' <summary>
    ''' An unrecognised or empty bucket gets the generic caption, and DoWork then applies no date
    ''' filter.
    ''' </summary>
    Private Sub PurchaseAgingDetailsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case _agingBucket
            Case "90+"
                Text = _companyName + " Purchase Aging Details - 90+ Days"
            Case "61-90"
                Text = _companyName + " Purchase Aging Details - 61-90 Days"
            Case "31-60"
                Text = _companyName + " Purchase Aging Details - 31-60 Days"
            Case "1-30"
                Text = _companyName + " Purchase Aging Details - 1-30 Days"
            Case "0"
                Text = _companyName + " Purchase Aging Details - Current"
            Case Else
                Text = _companyName + " Purchase Aging Details"
        End Select
        ' Any status other than exactly "Unpaid" is shown, and queried, as overdue.
        If _paymentStatus = "Unpaid" Then
            GroupBoxData.Text = "Unpaid purchases for the selected period"
        Else
            GroupBoxData.Text = "Overdue purchases for the selected period"
        End If
        RunGrid()
    End Sub

    Private Sub RunGrid()
        ' Guards against a second RunWorkerAsync while a load is running, which would throw.
        If BackgroundLoadGrid.IsBusy <> True Then
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False

            ' Start the asynchronous operation.
            BackgroundLoadGrid.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundLoadGrid.DoWork
        Dim MyQuery As String = String.Empty

        ' Set up the SQL Query
        Dim MyTable2 As DataTable
        ' "Unpaid" buckets filter on PurchaseDate, others on DueDate. Every query keeps only this
        ' supplier's rows that are not deleted, not 'PAID' and have ShowStatus = 1, oldest
        ' purchase first. The three middle buckets share one inclusive range, e.g. from 31 Mar and
        ' to 1 Mar keeps rows dated 1 Mar through 31 Mar.
        If _paymentStatus = "Unpaid" Then
            Select Case _agingBucket
                Case "90+"
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 and P.PurchaseDate <= @FromDate Order By PurchaseDate ASC"
                Case "61-90"
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 and P.PurchaseDate <= @FromDate and P.PurchaseDate >= @ToDate Order By P.PurchaseDate ASC"
                Case "31-60"
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 and P.PurchaseDate <= @FromDate and P.PurchaseDate >= @ToDate Order By P.PurchaseDate ASC"
                Case "1-30"
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 and P.PurchaseDate <= @FromDate and P.PurchaseDate >= @ToDate Order By P.PurchaseDate ASC"
                Case "0"
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 and P.PurchaseDate = @FromDate Order By P.PurchaseDate ASC"
                Case Else
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 Order By P.PurchaseDate ASC"
            End Select
        Else
            Select Case _agingBucket
                Case "90+"
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 and P.DueDate <= @FromDate Order By PurchaseDate ASC"
                Case "61-90"
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 and P.DueDate <= @FromDate and P.DueDate >= @ToDate Order By P.PurchaseDate ASC"
                Case "31-60"
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 and P.DueDate <= @FromDate and P.DueDate >= @ToDate Order By P.PurchaseDate ASC"
                Case "1-30"
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 and P.DueDate <= @FromDate and P.DueDate >= @ToDate Order By P.PurchaseDate ASC"
                Case "0"
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 and P.DueDate = @FromDate Order By P.PurchaseDate ASC"
                Case Else
                    MyQuery = "SELECT P.PurchaseType, P.PurchaseDate, P.PurchaseId, S.CompanyName, S.ContactNo, P.TotalAmount, P.DueDate, P.Id from ProductPurchases P, SupplierRegister S WHERE P.SupplierId = S.Id and P.SupplierId = @SupplierId and P.Deleted = 0 and NOT P.Status = 'PAID' and P.ShowStatus = 1 Order By P.PurchaseDate ASC"
            End Select
        End If

        ' Each query uses its own short-lived connection; the adapter's Fill opens and closes it.
        Using MySqlServerConnection As New SqlCeConnection(LocationPath)
            Using command As SqlCeCommand = New SqlCeCommand(MyQuery, MySqlServerConnection)
                With command
                    .Parameters.AddWithValue("SupplierId", _supplierId)
                    .Parameters.AddWithValue("FromDate", _fromDate)
                    .Parameters.AddWithValue("ToDate", _toDate)
                End With

                ' Fill the datatable from adapter
                Using adapter As New SqlCeDataAdapter(command)
                    MyTable = New DataTable
                    adapter.Fill(MyTable)
                End Using
            End Using
        End Using

        MyTable2 = New DataTable

        ' Set up the SQL Query
        MyQuery = "Select Amount, PBillId, AccountId from PaymentRegister where AccountType = 'SUPPLIER' and Deleted = 0 and PBillId IS NOT NULL"

        Using ExpConnection As New SqlCeConnection(LocationPath)
            Using command As SqlCeCommand = New SqlCeCommand(MyQuery, ExpConnection)
                Using adapter As New SqlCeDataAdapter(command)
                    ' Fill the datatable.
                    adapter.Fill(MyTable2)
                End Using
            End Using
        End Using

        ' i tracks the position of dr so the same row is updated through MyTable.Rows(i).
        Dim i As Integer = 0
        Dim MyValue As Decimal = 0
        For Each dr As DataRow In MyTable.Rows
            MyValue = 0
            ' Sums payments whose PBillId equals this purchase's Id; Compute returns DBNull when
            ' none match, so the value falls back to 0. Example: TotalAmount 1000 with payments
            ' 300 and 200 becomes 500.
            MyValue = IIf(IsDBNull(MyTable2.Compute("Sum(Amount)", "PBillId = '" & dr("Id").ToString & "'")), "0", MyTable2.Compute("Sum(Amount)", "PBillId = '" & dr("Id").ToString & "'"))
            MyTable.Rows(i)("TotalAmount") = Val(Val(dr("TotalAmount")) - MyValue)
            i += 1
        Next

        ' Adds the text column that holds the "N day(s)" value built below.
        If Not MyTable.Columns.Contains("DueSince") Then
            MyTable.Columns.Add("DueSince", GetType(String))
        End If

        i = 0
        For Each dr2 As DataRow In MyTable.Rows
            ' Days are counted from DueDate, or from PurchaseDate when no due date is stored. A
            ' due date 1234 days ago gives "1,234 day(s)" with en-IN grouping; a future due date
            ' gives a negative count.
            If dr2("DueDate") Is DBNull.Value Then
                MyTable.Rows(i)("DueSince") = (Now - CDate(MyTable.Rows(i)("PurchaseDate"))).Days.ToString("N0", CultureInfo.GetCultureInfo("en-IN")) & " day(s)"
            Else
                MyTable.Rows(i)("DueSince") = (Now - CDate(MyTable.Rows(i)("DueDate"))).Days.ToString("N0", CultureInfo.GetCultureInfo("en-IN")) & " day(s)"
            End If
            i += 1
        Next

        ' Id is dropped only after the payment lookup above, which needs it to match PBillId.
        MyTable.Columns.Remove("Id")
    End Sub

    Private Sub BackgroundLoadGrid_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundLoadGrid.RunWorkerCompleted
        ' The close runs here once the worker has stopped; FormClosing then finds IsBusy false and
        ' lets it through.
        If DoClose Then
            Me.Close()
            DoClose = False
            Exit Sub
        End If
        ImageLoading.Visible = False

        ' e.Error is set when DoWork threw, for example on a database failure; the grid stays
        ' hidden and MyTable is not bound.
        If e.Error IsNot Nothing Then
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
            MessageBox.Show(e.Error.Message, "Oops", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Counts the current rows; zero shows the no-records image instead of the grid.
        If MyTable.Select("", "", DataViewRowState.CurrentRows).Count <= 0 Then
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
        Else
            ImageNoRecords.Visible = False
            DataGridView1.Visible = True
        End If

        ' Grid column index 6 formats its values with Indian grouping; the column must exist at
        ' this index or this line throws.
        DataGridView1.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ' Set before DataSource so the rows created by binding take the new height.
        DataGridView1.RowTemplate.Height = 35
        DataGridView1.DataSource = MyTable
        DataGridView1.ClearSelection()
    End Sub

    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) _
     Handles DataGridView1.RowPrePaint
        ' RowIndex is negative for header painting, which has no serial-number cell. The serial
        ' number is written only when it differs, so repeated repaints don't keep changing the
        ' cell.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' Update the serial number column with an increasing number
        If Not Equals(Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' While a load runs, this close is cancelled and the form disabled; DoWork never checks
    ''' CancellationPending, so the load finishes and RunWorkerCompleted performs the close.
    ''' </summary>
    Private Sub PurchaseAgingDetailsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If BackgroundLoadGrid.IsBusy Then
            DoClose = True
            ' Cancel the asynchronous operation.
            If BackgroundLoadGrid.IsBusy Then
                BackgroundLoadGrid.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
End Class
