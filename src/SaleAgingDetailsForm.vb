' Shows one client's unpaid or overdue sale invoices for a chosen aging bucket in a grid, with
' each invoice's outstanding balance and how many days it has been due. The caller sets the Friend
' fields before showing the form. Load sets the captions and starts BackgroundLoadGrid. DoWork
' builds InvoiceTable off the UI thread, and RunWorkerCompleted binds it to the grid. IsClosing
' links FormClosing and RunWorkerCompleted, so a close requested during a load waits until the
' worker finishes.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class SaleAgingDetailsForm
    Dim ConString As String = BillingData.GetConnectionString()
    Dim Connect As New SqlCeConnection(ConString)
    ''' <summary>
    ''' The bucket queries test the date as less than or equal to _fromDate and greater than or
    ''' equal to _toDate, so _fromDate is the later bound. For example, with _fromDate of 30 June
    ''' and _toDate of 1 June, a row dated 15 June matches and one dated 1 July does not.
    ''' </summary>
    Friend _fromDate As DateTime
    Friend _toDate As DateTime
    ''' <summary>
    ''' DoWork replaces this table on the worker thread, and RunWorkerCompleted reads it on the UI
    ''' thread only after the worker has finished.
    ''' </summary>
    Dim InvoiceTable As DataTable
    Friend _clientId As String = String.Empty
    Friend _clientName As String = String.Empty
    ''' <summary>
    ''' The recognised values are "90+", "61-90", "31-60", "1-30" and "0". Any other value,
    ''' including empty, gives a general caption and a query with no date filter.
    ''' </summary>
    Friend _agingBucket As String = String.Empty
    ''' <summary>
    ''' Only the exact text "Unpaid" selects filtering on TranDate. Every other value filters on
    ''' DueDate and is labelled overdue.
    ''' </summary>
    Friend _invoiceStatus As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a close arrives mid-load, and cleared by RunWorkerCompleted after it
    ''' closes the form.
    ''' </summary>
    Dim IsClosing As Boolean = False

    Private Sub SaleAgingDetailsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case _agingBucket
            Case "90+"
                Me.Text = Me._clientName + " Sale Aging Details - 90+ Days"
            Case "61-90"
                Me.Text = Me._clientName + " Sale Aging Details - 61-90 Days"
            Case "31-60"
                Me.Text = Me._clientName + " Sale Aging Details - 31-60 Days"
            Case "1-30"
                Me.Text = Me._clientName + " Sale Aging Details - 1-30 Days"
            Case "0"
                Me.Text = Me._clientName + " Sale Aging Details - Current"
            Case Else
                Me.Text = Me._clientName + " Sale Aging Details"
        End Select

        If Me._invoiceStatus = "Unpaid" Then
            Me.GroupBoxData.Text = "Unpaid invoices for the selected period"
        Else
            Me.GroupBoxData.Text = "Overdue invoices for the selected period"
        End If

        StartLoader()
    End Sub

    Private Sub StartLoader()

        ' RunWorkerAsync throws if the worker is already running, so a second request only shows a
        ' message.
        If Not Me.BackgroundLoadGrid.IsBusy Then
            Me.ImageLoading.Visible = True
            Me.ImageNoRecords.Visible = False
            Me.DataGridView1.Visible = False
            Me.BackgroundLoadGrid.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundLoadGrid.DoWork
        Dim InvQuery As String = String.Empty
        ' Both branches exclude PAID, deleted and hidden invoices. They differ only in whether the
        ' bucket's date range is tested against TranDate or DueDate.
        If Me._invoiceStatus = "Unpaid" Then
            Select Case _agingBucket
                Case "90+"
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 and TranDate <= @FromDate Order By TranDate ASC"
                Case "61-90"
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 and TranDate <= @FromDate and TranDate >= @ToDate Order By TranDate ASC"
                Case "31-60"
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 and TranDate <= @FromDate and TranDate >= @ToDate Order By TranDate ASC"
                Case "1-30"
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 and TranDate <= @FromDate and TranDate >= @ToDate Order By TranDate ASC"
                Case "0"
                    ' The "0" bucket uses equality, so only rows whose date equals _fromDate
                    ' exactly, time part included, are returned.
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 and TranDate = @FromDate Order By TranDate ASC"
                Case Else
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 Order By TranDate ASC"
            End Select
        Else
            'Get Vouchers with overdue Status only
            Select Case _agingBucket
                Case "90+"
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 and DueDate <= @FromDate Order By TranDate ASC"
                Case "61-90"
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 and DueDate <= @FromDate and DueDate >= @ToDate Order By TranDate ASC"
                Case "31-60"
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 and DueDate <= @FromDate and DueDate >= @ToDate Order By TranDate ASC"
                Case "1-30"
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 and DueDate <= @FromDate and DueDate >= @ToDate Order By TranDate ASC"
                Case "0"
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 and DueDate = @FromDate Order By TranDate ASC"
                Case Else
                    InvQuery = "SELECT InvoiceType, TranDate, InvoiceNo, ClientName, MobileNo, TotalAmount, DueDate, Id from SaleInvoices WHERE AccountType = 'CLIENT' and AccountId = @ClientId and Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 Order By TranDate ASC"
            End Select
        End If

        Using ConInvoices As New SqlCeConnection(ConString)
            Using InvoicesCmd As New SqlCeCommand(InvQuery, ConInvoices)
                With InvoicesCmd
                    ' All three parameters are added whatever query was chosen, even though some
                    ' queries use only ClientId or ClientId and FromDate.
                    .Parameters.AddWithValue("ClientId", Me._clientId)
                    .Parameters.AddWithValue("FromDate", Me._fromDate)
                    .Parameters.AddWithValue("ToDate", Me._toDate)
                End With

                Using daInvoices As New SqlCeDataAdapter(InvoicesCmd)
                    InvoiceTable = New DataTable
                    daInvoices.Fill(InvoiceTable)
                End Using
            End Using
        End Using

        ' The query does not return DueSince, so the column is added after the fill for the loop
        ' below to write into.
        If Not InvoiceTable.Columns.Contains("DueSince") Then
            InvoiceTable.Columns.Add("DueSince", GetType(String))
        End If

        Dim PayTable As New DataTable
        ' This loads invoice-linked client payments for every account, not just this client.
        ' Per-invoice sums are taken in memory below.
        Dim PayQuery As String = "Select Amount, InvoiceTranId, AccountId from PaymentRegister where AccountType = 'CLIENT' and Deleted = 0 and InvoiceTranId IS NOT NULL"
        Using ConPayments As New SqlCeConnection(ConString)
            Using PaymentsCmd As New SqlCeCommand(PayQuery, ConPayments)
                Using daPayments As New SqlCeDataAdapter(PaymentsCmd)
                    daPayments.Fill(PayTable)
                End Using
            End Using
        End Using

        Dim i As Integer = 0
        Dim TotalPaid As Decimal = 0

        For Each row As DataRow In InvoiceTable.Rows
            TotalPaid = 0
            ' Compute returns DBNull when no payment row matches the invoice Id, and IIf then
            ' substitutes "0". IIf evaluates both branches, so Compute runs twice per row. For
            ' example, payments of 300 and 200 against one invoice give 500.
            TotalPaid = CDec(IIf(IsDBNull(PayTable.Compute("Sum(Amount)", "InvoiceTranId = '" + row("Id").ToString() + "'")), "0", PayTable.Compute("Sum(Amount)", "InvoiceTranId = '" + row("Id").ToString() + "'")))
            ' TotalAmount is overwritten with the outstanding balance. Continuing the example, an
            ' invoice of 1000 becomes 500. Rows(i) is the same row as row, because i advances in
            ' step with the loop.
            InvoiceTable.Rows(i)("TotalAmount") = Val(Val(row("TotalAmount")) - TotalPaid)
            i = i + 1
        Next

        i = 0
        'Add no. of days overdue/Due Since
        For Each row As DataRow In InvoiceTable.Rows
            ' Days since due is counted from DueDate when one is set, and otherwise from TranDate.
            ' Days drops the partial day, so 10 days and 5 hours gives "10 day(s)", and a future
            ' date gives a negative count.
            If row("DueDate") Is DBNull.Value Then
                InvoiceTable.Rows(i)("DueSince") = (Now - CDate(InvoiceTable.Rows(i)("TranDate"))).Days.ToString("N0", CultureInfo.GetCultureInfo("en-IN")) + " day(s)"
            Else
                InvoiceTable.Rows(i)("DueSince") = (Now - CDate(InvoiceTable.Rows(i)("DueDate"))).Days.ToString("N0", CultureInfo.GetCultureInfo("en-IN")) + " day(s)"
            End If
            i = i + 1
        Next

        'Remove 0 amount cleared invoices
        AppUtilities.DeleteFilteredRows(InvoiceTable, "TotalAmount <= 0")
        ' Commits any pending edits and deletions, so the table bound to the grid carries only its
        ' current rows with no pending changes.
        InvoiceTable.AcceptChanges()
    End Sub


    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundLoadGrid.RunWorkerCompleted
        'If the form was closed while loading, close it now
        If Me.IsClosing Then
            ' Calling Close here fires FormClosing again. The worker is no longer busy at that
            ' point, so the close goes through.
            Me.Close()
            IsClosing = False
            Return
        End If
        Me.ImageLoading.Visible = False
        ' An exception thrown in DoWork arrives here. The loading image is already hidden, and the
        ' grid stays hidden because StartLoader hid it.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' When there are no current rows, the no-records image replaces the grid. The table is
        ' still bound below, so the grid's columns exist either way.
        If InvoiceTable.Select("", "", DataViewRowState.CurrentRows).Count <= 0 Then
            Me.ImageNoRecords.Visible = True
            Me.DataGridView1.Visible = False
        Else
            Me.ImageNoRecords.Visible = False
            Me.DataGridView1.Visible = True
        End If

        ' Grid column index 6 is given en-IN formatting, which matches the grouping used for the
        ' DueSince text.
        Me.DataGridView1.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.DataGridView1.RowTemplate.Height = 35
        Me.DataGridView1.DataSource = InvoiceTable
        Me.DataGridView1.ClearSelection()

    End Sub

    Private Sub DataGridView1_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint
        If (e.RowIndex >= 0) Then
            ' Column 0 shows a 1-based serial number. Row index 4 shows 5, and the value is
            ' written only when it differs, so repaints do not keep setting it.
            If Not Equals(Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub SaleAgingDetailsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' A close during a load is cancelled and the form is disabled to block input. CancelAsync
        ' only requests cancellation, so the close is finished by RunWorkerCompleted once the
        ' worker ends.
        If BackgroundLoadGrid.IsBusy Then
            IsClosing = True
            If (BackgroundLoadGrid.IsBusy) Then
                BackgroundLoadGrid.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
End Class
