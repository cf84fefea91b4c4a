' Builds a GST summary for a date range by totalling the tax on purchases and on sales. On load it
' checks the user's view permission, sets the range to the current month and starts a background
' search. The worker thread sums non-deleted GST purchases and sales from the SQL CE database and
' writes PURCHASES, SALES and NET PAYABLE rows of formatted strings into the shared DataTable. The
' completion handler on the UI thread then binds that table to the grid or shows the error. If the
' user closes the form while the worker runs, the close waits until the worker finishes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class InputOutputTaxReportForm

    Dim connectionstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by every search run: DoWork opens it at the start and its Finally block closes it, so
    ''' the next run can open it again.
    ''' </summary>
    Dim connection As New SqlCeConnection(connectionstring)
    ''' <summary>
    ''' Set by FormClosing when a close is requested during a search. RunWorkerCompleted reads it
    ''' and closes the form instead of showing results.
    ''' </summary>
    Dim closingcheck As Boolean = False
    ''' <summary>
    ''' Its columns are created once on load. Each run clears and refills its rows on the worker
    ''' thread, and they are all strings so the grid shows the pre-formatted amounts as they are.
    ''' </summary>
    Private dt As New DataTable
    ''' <summary>
    ''' Handles form load 
    ''' </summary>
    Private Sub InputOutputTaxReportForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        'check permission
        If UserRights.IsAllowed("input_output_tax_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Return
        End If
        'datagrid settings
        Me.DataGridView.AutoGenerateColumns = False
        FromPicker.Value = AppUtilities.GetFirstDayOfMonth(Now)
        UpToPicker.Value = AppUtilities.GetLastDayOfMonth(Now)
        DataGridView.Visible = False
        WaitMessageLabel.Visible = True
        'show all the results
        CreateDatasource()
        StartSearch()
    End Sub

    ''' <summary>
    ''' The column order must match the argument order of every Rows.Add call in DoWork:
    ''' description, taxable total, CGST, SGST, IGST, cess, total tax, total including tax.
    ''' </summary>
    Private Sub CreateDatasource()
        dt.Columns.Add("Description", GetType(String))
        dt.Columns.Add("Total", GetType(String))
        dt.Columns.Add("CGST", GetType(String))
        dt.Columns.Add("SGST", GetType(String))
        dt.Columns.Add("IGST", GetType(String))
        dt.Columns.Add("Cess", GetType(String))
        dt.Columns.Add("TotalTax", GetType(String))
        dt.Columns.Add("TotalIncludingTax", GetType(String))
    End Sub


    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchButton.Click
        StartSearch()
    End Sub

    ''' <summary>
    ''' Written on the UI thread by StartSearch and read only by the worker, so DoWork never touches
    ''' the date pickers.
    ''' </summary>
    Dim fromdate As DateTime
    Dim tilldate As DateTime
    Public Sub StartSearch()
        'run a new thread
        If BackgroundSearch.IsBusy <> True Then
            'Hide all the results
            WaitMessageLabel.Text = "Please wait!! Analyzing and computing tax data . . ."
            WaitMessageLabel.Visible = True
            DataGridView.Visible = False
            ' The grid is unbound before the worker clears and refills dt on another thread.
            DataGridView.DataSource = Nothing
            ' .Date drops the time, and the queries compare with >= and <=. For 1 to 31 March both
            ' bounds sit at midnight, so a stored value later than midnight on the 31st falls
            ' outside the range.
            fromdate = FromPicker.Value.Date
            tilldate = UpToPicker.Value.Date
            DataGroupBox.Text = "Tax details from " & Format(fromdate, "dd-MMM-yyyy") & " to " & Format(tilldate, "dd-MMM-yyyy")
            ' Start the asynchronous operation.
            BackgroundSearch.RunWorkerAsync()
            Return
        End If
        MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and must not touch controls. It runs one aggregate query for
    ''' purchases and one for sales, then adds three rows to dt.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundSearch.DoWork
        Dim fsubtotal As Decimal = 0
        Dim fcgst As Decimal = 0
        Dim fsgst As Decimal = 0
        Dim figst As Decimal = 0
        Dim fcess As Decimal = 0
        Dim fttltax As Decimal = 0
        Dim fttlinctax As Decimal = 0
        Dim ssubtotal As Decimal = 0
        Dim scgst As Decimal = 0
        Dim ssgst As Decimal = 0
        Dim sigst As Decimal = 0
        Dim scess As Decimal = 0
        Dim sttltax As Decimal = 0
        Dim sttlinctax As Decimal = 0
        Dim diffcgst As Decimal = 0
        Dim diffsgst As Decimal = 0
        Dim diffigst As Decimal = 0
        Dim diffttltax As Decimal = 0
        Dim diffcess As Decimal = 0
        ' Clear removes the previous run's rows but keeps the columns.
        dt.Clear()

        connection.Open()
        Dim reader As SqlCeDataReader = Nothing
        Try
        Dim strSearch As String
        ' SUM yields NULL when no row matches, which is why each field is checked for DBNull
        ' below. An empty range therefore reports zeros.
        strSearch = "Select Sum(SubTotal) as SubTotal, SUM(CGST) as CGST, SUM(SGST) as SGST, SUM(IGST) as IGST, SUM(CessAmt) as Cess from ProductPurchases where Deleted = 0 and PurchaseDate >= @FromDate and PurchaseDate <= @ToDate and PurchaseType = @Type"
        Dim command As New SqlCeCommand(strSearch, connection)
        command.Parameters.AddWithValue("FromDate", fromdate)
        command.Parameters.AddWithValue("ToDate", tilldate)
        command.Parameters.AddWithValue("Type", "GST")
        reader = command.ExecuteReader()
        If reader.Read() Then
            If reader("SubTotal") IsNot DBNull.Value Then
                fsubtotal = reader("SubTotal")
            End If
            If reader("CGST") IsNot DBNull.Value Then
                fcgst = reader("CGST")
            End If
            If reader("SGST") IsNot DBNull.Value Then
                fsgst = reader("SGST")
            End If
            If reader("IGST") IsNot DBNull.Value Then
                figst = reader("IGST")
            End If
            If reader("Cess") IsNot DBNull.Value Then
                fcess = reader("Cess")
            End If
        End If
        reader.Close()
        ' For example, CGST 900 + SGST 900 + IGST 0 + cess 0 gives 1,800 total tax, and a subtotal
        ' of 10,000 then gives 11,800 including tax.
        fttltax = fcgst + fsgst + figst + fcess
        fttlinctax = fsubtotal + fttltax
        ' N2 with the en-IN culture uses Indian digit grouping, so 1234567.5 shows as
        ' "12,34,567.50".
        dt.Rows.Add("PURCHASES", fsubtotal.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), fcgst.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), fsgst.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), figst.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), fcess.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), fttltax.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), fttlinctax.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")))

        strSearch = "Select Sum(SubTotalAmount) as SubTotal, SUM(CGSTAmt) as CGST, SUM(SGSTAmt) as SGST, SUM(IGSTAmt) as IGST, SUM(CessAmt) as Cess from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and InvoiceType = @Type"
        Dim command2 As New SqlCeCommand(strSearch, connection)
        command2.Parameters.AddWithValue("FromDate", fromdate)
        command2.Parameters.AddWithValue("ToDate", tilldate)
        command2.Parameters.AddWithValue("Type", "GST")
        reader = command2.ExecuteReader()
        If reader.Read() Then
            If reader("SubTotal") IsNot DBNull.Value Then
                ssubtotal = reader("SubTotal")
            End If
            If reader("CGST") IsNot DBNull.Value Then
                scgst = reader("CGST")
            End If
            If reader("SGST") IsNot DBNull.Value Then
                ssgst = reader("SGST")
            End If
            If reader("IGST") IsNot DBNull.Value Then
                sigst = reader("IGST")
            End If
            If reader("Cess") IsNot DBNull.Value Then
                scess = reader("Cess")
            End If
        End If
        reader.Close()
        Finally
            ' Closes a reader that an exception left open. Closing the connection matters because
            ' the field is reused, and opening an already open connection throws on the next run.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            connection.Close()
        End Try
        ' The sales totals use only local values already read, so they are computed after the
        ' connection is released.
        sttltax = scgst + ssgst + sigst + scess
        sttlinctax = ssubtotal + sttltax
        dt.Rows.Add("SALES", ssubtotal.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), scgst.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), ssgst.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), sigst.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), scess.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), sttltax.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), sttlinctax.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")))

        ' Net payable is output tax on sales minus input tax on purchases, per component. Sales
        ' CGST 1,500 minus purchase CGST 900 gives 600. A larger purchase tax gives a negative
        ' figure, shown with a minus sign.
        diffcgst = scgst - fcgst
        diffigst = sigst - figst
        diffsgst = ssgst - fsgst
        diffttltax = sttltax - fttltax
        diffcess = scess - fcess
        ' The taxable total and including-tax columns are left empty because only tax differences
        ' are reported for this row.
        dt.Rows.Add("NET PAYABLE", "", diffcgst.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), diffsgst.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), diffigst.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), diffcess.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), diffttltax.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, whether it ended normally or with an exception
    ''' carried in e.Error.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        ' This second Close reaches FormClosing when the worker is no longer busy, so the close
        ' goes through this time.
        If closingcheck = True Then
            Me.Close()
            closingcheck = False
            Return
        End If
        If e.Error IsNot Nothing Then
            WaitMessageLabel.Visible = True
            WaitMessageLabel.Text = "Oops!! " & e.Error.Message
            DataGridView.Visible = False
        ElseIf dt.Rows.Count > 0 Then
            WaitMessageLabel.Visible = False
            DataGridView.Visible = True
            ' The row height is set before binding so that the rows created by the binding use it.
            Me.DataGridView.RowTemplate.Height = 37
            DataGridView.DataSource = dt
            DataGridView.ClearSelection()
        Else
            WaitMessageLabel.Visible = True
            WaitMessageLabel.Text = "Oops!! No data found"
            DataGridView.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Picks out the NET PAYABLE row by its position, index 2, so this depends on DoWork adding
    ''' PURCHASES, SALES and NET PAYABLE in that order. A new Font object is created for each of
    ''' cells 0 to 6 on every formatting event.
    ''' </summary>
    Private Sub DataGridView_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex = 2 Then
            DataGridView.Rows.Item(e.RowIndex).Cells(0).Style.Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Bold)
            DataGridView.Rows.Item(e.RowIndex).Cells(1).Style.Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Bold)
            DataGridView.Rows.Item(e.RowIndex).Cells(2).Style.Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Bold)
            DataGridView.Rows.Item(e.RowIndex).Cells(3).Style.Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Bold)
            DataGridView.Rows.Item(e.RowIndex).Cells(4).Style.Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Bold)
            DataGridView.Rows.Item(e.RowIndex).Cells(5).Style.Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Bold)
            DataGridView.Rows.Item(e.RowIndex).Cells(6).Style.Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Bold)
        End If
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        FromPicker.Value = AppUtilities.GetFirstDayOfMonth(Now)
        UpToPicker.Value = AppUtilities.GetLastDayOfMonth(Now)
        'run search
        SearchButton.PerformClick()
    End Sub
    Private Sub InputOutputTaxReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'key combination
        If e.KeyCode = Keys.Escape Then
            ' Close raises FormClosing, so pressing Escape during a search also waits for the
            ' worker to finish.
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub InputOutputTaxReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The close is cancelled and the form disabled to block further input. RunWorkerCompleted
        ' sees closingcheck and closes the form once the worker returns.
        If BackgroundSearch.IsBusy Then
            closingcheck = True
            BackgroundSearch.CancelAsync()
            e.Cancel = True
            Me.Enabled = False
        End If
    End Sub
End Class
