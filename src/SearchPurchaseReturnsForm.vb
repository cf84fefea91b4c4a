' Lists purchase returns from a SQL Server Compact database for a date range, optionally filtered
' by a keyword matched against supplier company name and/or return bill number, and exports the
' listed rows to an Excel workbook. The search and reset buttons copy the picker dates into fields
' and call RunSearch, which captures the keyword and starts the background worker. DoWork builds
' the query from those fields and fills dt off the UI thread, and RunWorkerCompleted binds dt to
' the grid and switches the placeholder images. If the form is closed during a search, the close
' is postponed until the search completes.
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.Globalization

Public Class SearchPurchaseReturnsForm

    Private ConString As String = BillingData.GetConnectionString()    'To set the connection string
    Private con As New SqlCeConnection(ConString)    'To set the connection
    ''' <summary>
    ''' Replaced by every search and read by the completion handler and the export, so the export
    ''' always writes the last search's rows.
    ''' </summary>
    Private dt As New DataTable()
    ''' <summary>
    ''' Set when a close is attempted mid-search; the completion handler then closes the form
    ''' instead of showing results.
    ''' </summary>
    Private ThreadMustClose As Boolean = False
    Private searchterm As String = String.Empty
    Private startdate As Date
    Private enddate As Date
    ''' <summary>
    ''' These two flags mirror the checkboxes and choose which columns the keyword is matched
    ''' against in DoWork.
    ''' </summary>
    Private suppname As Boolean = True
    Private billnotview As Boolean = True

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AddHandler BtnExport.LinkClicked, AddressOf BtnExport_LinkClicked
    End Sub

    Private Sub frmbrsale_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        DtpFrom.Value = AppUtilities.AddDaysTo(Now, -30)
        DtpUpto.Value = Now
        ' Only the date part is kept, so both bounds hold midnight values.
        startdate = DtpFrom.Value.Date
        enddate = DtpUpto.Value.Date
        ImageLoading.Visible = False
        ImageNoRecords.Visible = True
        DataGridView1.Visible = False
    End Sub

    Public Sub RunSearch()

        ' Only one search runs at a time; a second request is refused rather than queued.
        If BackgroundSearch.IsBusy <> True Then
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False
            ' The keyword is read here on the UI thread because DoWork must not touch controls.
            searchterm = Trim(TxtKeyword.Text)
            BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub backgroundSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundSearch.DoWork
        Dim query As String = String.Empty

        ' The base query ends in "and " so the date clause can always follow, with or without a
        ' keyword clause.
        query = "SELECT P.ReturnType, P.RBillNo, S.CompanyName, P.ReturnDate, P.Remarks, P.SubTotal, P.CGST, P.SGST, P.IGST, P.DiscountAmt, P.ShippingAmt, P.RoundOff, P.TotalAmount from SupplierRegister S, ProductPurchaseReturns P where S.Id = P.SupplierId and P.Deleted = 0 and "
        If Not searchterm = "" Then
            If suppname = True Then
                query = query & "(S.CompanyName like @SearchWord "
            End If
            If billnotview = True Then
                ' The base query contains no "@", so an "@" here means the supplier clause already
                ' opened the parenthesis; the bill clause is then joined with "or". With both
                ' flags set the text becomes "(S.CompanyName like @SearchWord or P.RBillNo like
                ' @SearchWord ) and"; with neither, no keyword clause is added.
                If query.Contains("@") Then
                    query = query & "or P.RBillNo like @SearchWord "
                Else
                    query = query & "(P.RBillNo like @SearchWord "
                End If
            End If
            If query.Contains("@") Then
                query = query & ") and "
            End If
        End If

        ' Rows come back with the highest Id first.
        query = query & " P.ReturnDate >= @FromDate and P.ReturnDate <= @ToDate Order By P.Id Desc"
        Using con As New SqlCeConnection(ConString)
            Using cmd As New SqlCeCommand(query, con)
                ' Wrapping in % gives a substring match, e.g. "ab" becomes "%ab%"; any % or _
                ' typed in the keyword also act as wildcards.
                cmd.Parameters.AddWithValue("@SearchWord", "%" & searchterm & "%")
                cmd.Parameters.AddWithValue("FromDate", startdate)
                cmd.Parameters.AddWithValue("ToDate", enddate)
                Using sda As New SqlCeDataAdapter(cmd)
                    ' A new table is filled rather than clearing the bound one, so the grid keeps
                    ' its old data until the completion handler rebinds it.
                    dt = New DataTable()
                    sda.Fill(dt)
                End Using
            End Using
        End Using
    End Sub

    Private Sub backgroundSearch_RunWorkerCompleted(ByVal sender As Object, _
     ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles BackgroundSearch.RunWorkerCompleted
        If ThreadMustClose Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            ThreadMustClose = False
        Else
            ' On error both the grid and the no-records image stay hidden, as RunSearch left them.
            ImageLoading.Visible = False
            If e.Error IsNot Nothing Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If dt.Rows.Count <= 0 Then
                ImageNoRecords.Visible = True
                DataGridView1.Visible = False
                BtnExport.Visible = False

            Else
                ImageNoRecords.Visible = False
                DataGridView1.Visible = True
                BtnExport.Visible = True
            End If

            ' Columns at indexes 5 through 12 use Indian number grouping when their format groups
            ' digits, e.g. 1234567.5 shown as 12,34,567.50 with two decimals.
            DataGridView1.Columns(5).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(6).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(7).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(8).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(9).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(10).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(11).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
            DataGridView1.Columns(12).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")

            ' Set before binding so the newly created rows take this height.
            Me.DataGridView1.RowTemplate.Height = 35
            DataGridView1.DataSource = dt
            DataGridView1.ClearSelection()
        End If

    End Sub

    ''' <summary>
    ''' The serial column is unbound and rewritten at paint time when it differs, so numbers follow display order
    ''' after sorting.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint
        ' Row 0 shows 1, row 1 shows 2, and so on; comparing first avoids writing the cell on
        ' every repaint.
        If e.RowIndex >= 0 AndAlso Not Equals(DataGridView1.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(DataGridView1.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then DataGridView1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub btnsearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSearch.Click
        ' The pickers are read only on click, so changing them alone does not refresh the list.
        startdate = DtpFrom.Value.Date
        enddate = DtpUpto.Value.Date
        RunSearch()
    End Sub

    Private Sub frmbrsale_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Closing goes through FormClosing, which may postpone it while a search runs.
            Me.Close()
            e.Handled = True
        End If

    End Sub

    Private Sub btnreset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnReset.Click
        TxtKeyword.Text = ""
        DtpFrom.Value = AppUtilities.AddDaysTo(Now, -30)
        DtpUpto.Value = Now
        startdate = DtpFrom.Value.Date
        enddate = DtpUpto.Value.Date
        ' Setting the checkboxes raises their CheckedChanged handlers when they change, so both
        ' flags are true before the new search starts.
        ChkSupplierName.Checked = True
        ChkBillNo.Checked = True
        RunSearch()
    End Sub

    Private Sub frmbrsale_FromClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' DoWork never checks for cancellation, so the query runs to the end; the close is
        ' cancelled and the form disabled until RunWorkerCompleted sees ThreadMustClose and closes
        ' it.
        If BackgroundSearch.IsBusy Then
            ThreadMustClose = True
            If BackgroundSearch.IsBusy Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub chksuppname_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkSupplierName.CheckedChanged
        If ChkSupplierName.Checked = True Then
            suppname = True
        Else
            suppname = False
        End If
    End Sub

    Private Sub chkbillno_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBillNo.CheckedChanged
        If ChkBillNo.Checked = True Then
            billnotview = True
        Else
            billnotview = False
        End If
    End Sub

    Private Sub frmreportsearchpurchasereturns_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set once the form is visible so the keyword box receives it.
        TxtKeyword.Focus()
    End Sub

    ''' <summary>
    ''' Writes the listed purchase returns to an Excel file that the user names.
    ''' </summary>
    Private Sub BtnExport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Using xlPackage As New OfficeOpenXml.ExcelPackage()
            Dim worksheet As OfficeOpenXml.ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Purchase Returns")
            ' Writes the query's columns with their names as a header row in row 1; the grid's
            ' serial numbers are not exported.
            worksheet.Cells("A1").LoadFromDataTable(dt, True)
            worksheet.Row(1).Style.Font.Bold = True
            Using saveFileDialog1 As New SaveFileDialog()
                ' The suggested name embeds both range bounds as day, month and year joined by
                ' underscores.
                saveFileDialog1.FileName = "Purchase_Returns_" & Format(startdate, "dd_MM_yyyy") & "_to_" & Format(enddate, "dd_MM_yyyy")
                saveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                    ' The workbook is built before the dialog, so cancelling simply discards it.
                    System.IO.File.WriteAllBytes(saveFileDialog1.FileName, xlPackage.GetAsByteArray())
                End If
            End Using
        End Using
    End Sub
End Class
