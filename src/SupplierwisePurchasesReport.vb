' Shows one supplier's non-deleted purchases within a date range and exports them to an Excel
' workbook. Loading fills the supplier list and sets a default 30-day range, but leaves the grid
' empty until a search runs. Search, Reset and closing all go through a single background worker.
' The worker's query writes into the shared table sdt, which the completion handler binds to the
' grid and the export link later saves. PSuppId and the two date fields are set on the UI thread
' before each run, because the worker reads those fields rather than the controls.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class SupplierwisePurchasesReport

    'Connection to db
    Private _connectionString As String = BillingData.GetConnectionString()

    ''' <summary>
    ''' Shared connection, used only to load the supplier list; the background query opens its own
    ''' connection.
    ''' </summary>
    Dim scnstr As SqlCeConnection = New SqlCeConnection(_connectionString)
    Dim sdt As DataTable = New DataTable

    'flags
    Private CancelCloseApp As Boolean = False

    Private PSuppId As String = String.Empty
    Dim sDateFrom, sDateto As DateTime

    Public Sub New()
        InitializeComponent()
        ' The export handler has no Handles clause, so it is attached here.
        AddHandler BtnExport.LinkClicked, AddressOf BtnExport_LinkClicked
    End Sub

    Private Sub frmreportsupplierwisepurchases_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Default range runs from 30 days back up to today.
        DtpFrom.Value = AppUtilities.AddDaysTo(Now, -30)
        DtpUpto.Value = Now
        ' .Date drops the time of day, so both bounds become midnight values; for example, 14:00
        ' on a day becomes 00:00 of that day.
        sDateFrom = DtpFrom.Value.Date
        sDateto = DtpUpto.Value.Date

        ImageLoading.Visible = False
        ImageNoRecords.Visible = True
        DataGridView1.Visible = False

        ' Only the supplier list loads here; records wait for an explicit search.
        BindDatatosuppliers()

    End Sub

    Private Sub BindDatatosuppliers()

        Dim sda As SqlCeDataAdapter = New SqlCeDataAdapter()
        Dim ds As DataSet = New DataSet()
        Dim sSQL As String = Nothing

        sSQL = "SELECT Id, CompanyName FROM SupplierRegister where Deleted = 0 order by Id desc"

        scnstr.Open()

        Dim sqlCmd = New SqlCeCommand(sSQL, scnstr)
        sda.SelectCommand = sqlCmd
        sda.Fill(ds)
        sda.Dispose()
        sqlCmd.Dispose()
        scnstr.Close()

        ' Adds a placeholder row with Id "0" at index 0, which the Search button treats as "no
        ' supplier chosen".
        Dim drp As DataRow = ds.Tables(0).NewRow()
        drp("Id") = "0"
        drp("CompanyName") = "Select"
        ds.Tables(0).Rows.InsertAt(drp, 0)
        CmbSupplier.DataSource = ds.Tables(0)
        CmbSupplier.ValueMember = "Id"
        CmbSupplier.DisplayMember = "CompanyName"
        CmbSupplier.SelectedIndex = 0

    End Sub

    Public Sub StartSearch()
        ' Only one query may run at a time; a second request while the worker is busy shows a
        ' message and is dropped.
        If BackgroundSearch.IsBusy <> True Then
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False
            ' The selected Id is copied to a field here, because DoWork runs off the UI thread.
            PSuppId = CStr(CmbSupplier.SelectedValue)
            BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub BackgroundSearch_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundSearch.DoWork
        Using scnstr As SqlCeConnection = New SqlCeConnection(_connectionString)
            Using ccm As SqlCeCommand = New SqlCeCommand("SELECT P.PurchaseType, P.PBillNo, S.CompanyName, P.PurchaseDate, P.Remarks, P.SubTotal, P.CGST, P.SGST, P.IGST, P.DiscountAmt, P.ShippingAmt, P.RoundOff, P.TotalAmount from ProductPurchases P, SupplierRegister S WHERE S.Id = P.SupplierId and P.Deleted = 0 and SupplierId = @SupplierId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate Order By P.Id Desc", scnstr)
                ccm.Parameters.AddWithValue("@SupplierId", PSuppId)
                ccm.Parameters.AddWithValue("FromDate", sDateFrom)
                ccm.Parameters.AddWithValue("ToDate", sDateto)

                Using sda As SqlCeDataAdapter = New SqlCeDataAdapter(ccm)
                    ' Each run builds a new table, which the completion handler binds and the
                    ' export writes out.
                    sdt = New DataTable
                    sda.Fill(sdt)
                End Using
            End Using
        End Using
    End Sub

    Private Sub BackgroundSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted

        ' The form was asked to close while the query ran, so it closes now. FormClosing no longer
        ' cancels because the worker has finished.
        If CancelCloseApp = True Then
            Me.Close()
            CancelCloseApp = False
            Return
        End If

        ImageLoading.Visible = False
        ' On error the loading image is hidden, but the grid and the no-records image stay as they
        ' were.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Unable to load records: " & e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' An empty result hides both the grid and the export link, so an empty table cannot be
        ' exported.
        If sdt.Rows.Count <= 0 Then
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
            BtnExport.Visible = False
        Else
            ImageNoRecords.Visible = False
            DataGridView1.Visible = True
            BtnExport.Visible = True
        End If

        'Apply formatting to grid as it gets erased after assigning datasource
        DataGridView1.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.Columns(8).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.Columns(9).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.Columns(10).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.Columns(11).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.Columns(12).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        ' Set before the DataSource so that generated rows take the 35-pixel height.
        DataGridView1.RowTemplate.Height = 35
        DataGridView1.DataSource = sdt
        DataGridView1.ClearSelection()

    End Sub

    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Writes each row's 1-based position into the first cell, so row index 0 shows 1. The
            ' write is skipped when the value already matches, so repaints do not reassign the
            ' cell.
            If Not Equals(DataGridView1.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then DataGridView1.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
        End If
    End Sub

    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click

        ' Index 0 is the "Select" placeholder row added in BindDatatosuppliers.
        If CmbSupplier.SelectedIndex = 0 Then
            MessageBox.Show("Please select supplier first!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        sDateFrom = DtpFrom.Value.Date
        sDateto = DtpUpto.Value.Date
        StartSearch()
    End Sub

    Private Sub frmreportsupplierwisepurchases_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click
        ' Reset skips the placeholder check, so it searches with the placeholder Id "0".
        CmbSupplier.SelectedIndex = 0
        DtpFrom.Value = AppUtilities.AddDaysTo(Now, -30)
        DtpUpto.Value = Now
        sDateFrom = DtpFrom.Value.Date
        sDateto = DtpUpto.Value.Date
        StartSearch()
    End Sub

    Private Sub frmreportsupplierwisepurchases_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

        If BackgroundSearch.IsBusy Then
            ' The flag tells the completion handler to close the form once the worker ends.
            CancelCloseApp = True

            If BackgroundSearch.IsBusy Then
                'cancel the async operation 
                BackgroundSearch.CancelAsync()
                'also cancel the ui from closing 
                e.Cancel = True
                'disable the form until the operation completes 
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the search results to the Excel file that the user names, the column names on the first row.
    ''' </summary>
    Private Sub BtnExport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim saveDialog As New SaveFileDialog With {.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*",
            .FileName = "Supplierwise_Purchases_" & Format(sDateFrom, "dd_MM_yyyy") & "_to_" & Format(sDateto, "dd_MM_yyyy")}
        If saveDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            Using package As New OfficeOpenXml.ExcelPackage()
                Dim worksheet = package.Workbook.Worksheets.Add("Supplierwise Purchases")
                worksheet.Cells("A1").LoadFromDataTable(sdt, True)
                ' Row 1 holds the column headers written by LoadFromDataTable.
                worksheet.Row(1).Style.Font.Bold = True
                package.SaveAs(New IO.FileInfo(saveDialog.FileName))
            End Using
        Catch ex As Exception
            ' Any failure while building or saving the file shows one shared generic message, not
            ' the exception text.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
