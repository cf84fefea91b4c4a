' Runs a filtered report of sale returns on a background worker and shows the result in a grid
' with a rupee total. The search button, Enter key and reset button copy the keyword, dates,
' match-field flags and return type into fields. DoWork builds and runs the query from those
' fields, then fills GetReportDatatable and GetTotalAmount, which the completion handler binds and
' displays. Closing during a search is held back until the worker completes, and the export link
' saves the last result table to a spreadsheet.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class SaleReturnReportForm
    Private database As String = BillingData.GetConnectionString()
    Dim connect1 As New SqlCeConnection(database)
    ''' <summary>
    ''' Holds only the currency symbol string of the en-IN culture, and is prefixed to the total
    ''' label text.
    ''' </summary>
    Dim culture As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    Dim datefrom As DateTime
    Dim dateto As DateTime
    Dim GetReportDatatable As New DataTable
    Dim cancelflag As Boolean = False
    Dim GetTotalAmount As Decimal = 0.0
    Dim GetTextEncrypted As String = String.Empty
    ''' <summary>
    ''' These three flags mirror the match-field check boxes and decide which columns the keyword is
    ''' matched against.
    ''' </summary>
    Dim oneditClient As Boolean = True
    Dim oneditMobile As Boolean = True
    Dim oneditInvoiceNo As Boolean = True
    ''' <summary>
    ''' Set by the radio button handlers; until one of them runs it stays empty, and the query takes
    ''' the branch that filters on S.ReturnType.
    ''' </summary>
    Dim ReturnType As String = String.Empty

    Public Sub New()
        InitializeComponent()
        AddHandler ExportLink.LinkClicked, AddressOf ExportLink_LinkClicked
    End Sub

    Private Sub SaleReturnReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        datefrom = FromPicker.Value.Date
        dateto = UptoPicker.Value.Date
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultGrid.Visible = False
        TotalLabel.Text = "Total Amount : " & culture & " " & "0.00" & " "
    End Sub

    ''' <summary>
    ''' Does not reread the date pickers, so callers must set datefrom and dateto first, as
    ''' ResetButton_Click does.
    ''' </summary>
    Public Sub StartSearch()
        If SearchWorker.IsBusy = False Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultGrid.Visible = False
            GetTextEncrypted = Trim(KeywordTextBox.Text)
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub SearchWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        Dim GetCommandText As String = String.Empty
        ' The base text has no "@", so the Contains("@") checks below tell whether an earlier
        ' keyword clause was already opened.
        GetCommandText = "SELECT S.ReturnType, S.ReturnNo, S.TranDate, S.ClientName, S.MobileNo, S.TotalAmount, S.Remarks, S.InvoiceNo from SaleReturns S WHERE S.Deleted = 0 and "
        ' With keyword "98" and only the mobile and invoice boxes ticked, this yields "(S.MobileNo
        ' like @SearchWord or S.InvoiceNo like @SearchWord ) and". With a keyword but no box
        ' ticked, no "@" is added, so no bracket is opened or closed and the keyword is ignored.
        If Not GetTextEncrypted = "" Then
            If oneditClient Then
                GetCommandText += "(S.ClientName like @SearchWord "
            End If
            If oneditMobile Then
                If GetCommandText.Contains("@") Then
                    GetCommandText += "or S.MobileNo like @SearchWord "
                Else
                    GetCommandText += "(S.MobileNo like @SearchWord "
                End If
            End If
            If oneditInvoiceNo Then
                If GetCommandText.Contains("@") Then
                    GetCommandText += "or S.InvoiceNo like @SearchWord "
                Else
                    GetCommandText += "(S.InvoiceNo like @SearchWord "
                End If
            End If
            If GetCommandText.Contains("@") Then
                GetCommandText += ") and "
            End If
        End If
        ' Only "All" drops the return type condition; each other value must equal S.ReturnType
        ' exactly.
        If ReturnType = "All" Then
            GetCommandText += " S.TranDate >= @FromDate and S.TranDate <= @ToDate Order By S.Id ASC"
        Else
            GetCommandText += " S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.ReturnType = @Type Order By S.Id ASC"
        End If
        Using con As New SqlCeConnection(database)
            Using cmd As New SqlCeCommand(GetCommandText, con)
                With cmd
                    ' The keyword is wrapped in % on both sides, so LIKE matches it anywhere in
                    ' the column. All four parameters are added whatever text was built.
                    .Parameters.AddWithValue("@SearchWord", "%" & GetTextEncrypted & "%")
                    .Parameters.AddWithValue("FromDate", datefrom)
                    .Parameters.AddWithValue("ToDate", dateto)
                    .Parameters.AddWithValue("Type", ReturnType)
                End With
                Using da As New SqlCeDataAdapter(cmd)
                    ' A new table is made on every run, so the grid and the export never see rows
                    ' from an earlier search.
                    GetReportDatatable = New DataTable
                    da.Fill(GetReportDatatable)
                End Using
            End Using
        End Using
        ' Adds the TotalAmount of every returned row; with no rows the total stays 0, shown later
        ' as "0.00".
        GetTotalAmount = 0.0
        Dim z = 0
        For Each row As DataRow In GetReportDatatable.Rows
            GetTotalAmount += GetReportDatatable.Rows(z).Item("TotalAmount")
            z = z + 1
        Next
        z = 0
    End Sub

    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' Set by FormClosing when the form was closed mid-search; the deferred close happens here
        ' once the worker has finished.
        If cancelflag = True Then
            Me.Close()
            cancelflag = False
        Else
            LoadingImage.Visible = False
            If e.Error IsNot Nothing Then
                ExportLink.Visible = False
                MessageBox.Show(e.Error.Message, "Oops", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' An empty result hides the grid and export link but still binds the empty table and
            ' updates the total below.
            If GetReportDatatable.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                ResultGrid.Visible = False
                ExportLink.Visible = False
            Else
                NoRecordsImage.Visible = False
                ResultGrid.Visible = True
                ExportLink.Visible = True
            End If
            ' Column 7 is given Indian number formatting to match the total label.
            ResultGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ResultGrid.RowTemplate.Height = 35
            ResultGrid.DataSource = GetReportDatatable
            ResultGrid.ClearSelection()
            ' en-IN grouping with N2 writes 123456.5 as "1,23,456.50".
            TotalLabel.Text = "Total Amount : " & culture & " " & GetTotalAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If

    End Sub

    ''' <summary>
    ''' Writes the one-based row position into the first cell, so the third visible row shows 3; the
    ''' Equals check avoids rewriting a cell that already holds the right number.
    ''' </summary>
    Private Sub ResultGrid_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles ResultGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(Me.ResultGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then Me.ResultGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub KeywordTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Goes through SearchButton_Click, which rereads the date pickers before searching.
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub ClientNameCheck_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ClientNameCheck.CheckedChanged
        If ClientNameCheck.Checked = True Then
            oneditClient = True
        Else
            oneditClient = False
        End If
    End Sub

    Private Sub ContactNoCheck_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ContactNoCheck.CheckedChanged
        If ContactNoCheck.Checked = True Then
            oneditMobile = True
        Else
            oneditMobile = False
        End If
    End Sub

    Private Sub InvoiceNoCheck_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles InvoiceNoCheck.CheckedChanged
        If InvoiceNoCheck.Checked = True Then
            oneditInvoiceNo = True
        Else
            oneditInvoiceNo = False
        End If
    End Sub

    ''' <summary>
    ''' Refuses a second search while one is running, because DoWork writes the shared result
    ''' fields.
    ''' </summary>
    Private Sub SearchButton_Click(sender As System.Object, e As System.EventArgs) Handles SearchButton.Click
        If SearchWorker.IsBusy = False Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultGrid.Visible = False
            GetTextEncrypted = Trim(KeywordTextBox.Text)
            datefrom = FromPicker.Value.Date
            dateto = UptoPicker.Value.Date
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub ResetButton_Click(sender As System.Object, e As System.EventArgs) Handles ResetButton.Click
        ' Setting these controls fires their CheckedChanged handlers, which reset ReturnType to
        ' "All" and the match flags to True before the search starts.
        AllRadio.Checked = True
        KeywordTextBox.Text = ""
        ClientNameCheck.Checked = True
        InvoiceNoCheck.Checked = True
        ContactNoCheck.Checked = True
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        datefrom = FromPicker.Value.Date
        dateto = UptoPicker.Value.Date
        StartSearch()
    End Sub

    Private Sub SaleReturnReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While a search runs, the close is cancelled and the form disabled; RunWorkerCompleted sees
    ''' cancelflag and closes again, when the worker is no longer busy, so this branch is skipped.
    ''' </summary>
    Private Sub SaleReturnReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If SearchWorker.IsBusy = True Then
            cancelflag = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
                Exit Sub
            End If
        End If
    End Sub

    Private Sub AllRadio_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles AllRadio.CheckedChanged
        If AllRadio.Checked = True Then
            ReturnType = "All"
        End If
    End Sub

    Private Sub NonGstRadio_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles NonGstRadio.CheckedChanged
        If NonGstRadio.Checked = True Then
            ReturnType = "Non GST"
        End If
    End Sub

    Private Sub GstRadio_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles GstRadio.CheckedChanged
        If GstRadio.Checked = True Then
            ReturnType = "GST"
        End If
    End Sub

    Private Sub BillOfSupplyRadio_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles BillOfSupplyRadio.CheckedChanged
        If BillOfSupplyRadio.Checked = True Then
            ReturnType = "Bill of Supply"
        End If
    End Sub

    ''' <summary>
    ''' Writes the search results to the Excel file that the user names, the column names on the first row.
    ''' </summary>
    Private Sub ExportLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' The suggested name puts both dates in day_month_year form.
        Dim saveDialog As New SaveFileDialog With {.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*",
            .FileName = "Sale_Returns_" & Format(datefrom, "dd_MM_yyyy") & "_to_" & Format(dateto, "dd_MM_yyyy")}
        If saveDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            Using package As New OfficeOpenXml.ExcelPackage()
                Dim worksheet = package.Workbook.Worksheets.Add("Sale Returns")
                ' True writes the column names on row 1, with data from row 2, which is why row 1
                ' is then made bold.
                worksheet.Cells("A1").LoadFromDataTable(GetReportDatatable, True)
                worksheet.Row(1).Style.Font.Bold = True
                package.SaveAs(New IO.FileInfo(saveDialog.FileName))
            End Using
        Catch ex As Exception
            ' Any failure in building or saving the file shows one generic message, and the
            ' exception detail is not shown.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
