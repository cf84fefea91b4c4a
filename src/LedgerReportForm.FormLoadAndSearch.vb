' Loads and shows the ledger of a client, supplier or staff account over a chosen date range. On
' load the form checks that the account type and client code are set and that the user has view
' rights. It then adds five string columns to both the ledger and summary tables and starts the
' background search. The worker calls a loader picked by account type and copies each ledger row
' into the summary table. On completion the grid is rebound to the ledger, the grid or the
' no-records image is shown, and the total label gets a Cr or Dr suffix, while cell formatting
' colours each balance by its sign.
Partial Public Class LedgerReportForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContentPanel As Panel
    Friend WithEvents ExcelExportButton As PictureBox
    Friend WithEvents ResetButton As Button
    Friend WithEvents Last30DaysLabel As Label
    Friend WithEvents TodayLabel As Label
    Friend WithEvents YesterdayLabel As Label
    Friend WithEvents Last7DaysLabel As Label
    Friend WithEvents SearchButton As Button
    Friend WithEvents ToDatePicker As DateTimePicker
    Friend WithEvents TitleLabel As Label
    Friend WithEvents FilterPanel As Panel
    Friend WithEvents SummaryPanel As Panel
    Friend WithEvents TablePanel As Panel
    Friend WithEvents ButtonPanel As Panel
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents FromDatePicker As DateTimePicker
    Friend WithEvents DataGroupBox As GroupBox
    Friend WithEvents HeadingLabel As Label
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents RecordDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents TranDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents PayModeColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents BalanceColumn2 As DataGridViewTextBoxColumn

    Dim OpeningText As String
    Private LedgerTable As New DataTable
    Friend AccountName As String
    Private SafeAccountName As String

#Region "Form Load"
    Private Sub LoadReport(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Closes at once when either the account type or the client code is empty; Exit Sub keeps
        ' the column setup and search from running on a closing form.
        If AccountType = String.Empty OrElse ClientCode = String.Empty Then Close() : Exit Sub

        ' The default range is the last seven days, from today minus seven through now, and only
        ' the date parts are kept in FromDate and EndDate.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7) : ToDatePicker.Value = Now
        FromDate = FromDatePicker.Value.Date : EndDate = ToDatePicker.Value.Date
        DataGroupBox.Text = "Ledger from " & Format(FromDate, "dd-MMM-yyyy") & _
                                       " to " & Format(EndDate, "dd-MMM-yyyy")

        SafeAccountName = AppUtilities.SanitizeFileName(AccountName)
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True

        ResultsGrid.Visible = False
        ResultsGrid.RowTemplate.Height = 30
        ' Each known account type sets its window title and checks its own view right, and a
        ' denial closes the form before any columns are added or a search starts. Any other type
        ' falls through with no title change and no rights check.
        Select Case AccountType

            Case "CLIENT"
                Text = AccountName & " - Customer Ledger Report"
                If UserRights.IsAllowed("customer_ledger_report", "View") = False Then _
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Me.Close() : Exit Sub

            Case "SUPPLIER"
                Text = AccountName & " - Supplier Ledger Report"
                If UserRights.IsAllowed("supplier_ledger_report", "View") = False Then _
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Me.Close() : Exit Sub

            Case "STAFF"
                Text = AccountName & " - Staff Ledger Report"
                If UserRights.IsAllowed("staff_ledger_report", "View") = False Then _
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Me.Close() : Exit Sub

        End Select

        ' Order matters: both tables need their columns before RefreshLedger starts the worker,
        ' which adds five-value rows to SummaryTable.
        AddLedgerColumns() : AddDisplayColumns() : RefreshLedger()
    End Sub

    ''' <summary>
    ''' Every ledger column is String, so amounts and balances are held as text; FormatBalanceCell
    ''' turns Balance back into a number with Val.
    ''' </summary>
    Private Sub AddLedgerColumns()
        LedgerTable.Columns.Add("TranDate", GetType(String))
        LedgerTable.Columns.Add("Particulars", GetType(String))
        LedgerTable.Columns.Add("DebitAmt", GetType(String))
        LedgerTable.Columns.Add("CreditAmt", GetType(String))
        LedgerTable.Columns.Add("Balance", GetType(String))
    End Sub

    ''' <summary>
    ''' Columns are positional: CopyRowsInBackground fills Col1 to Col5 from TranDate, Particulars,
    ''' DebitAmt, CreditAmt and Balance, in that order.
    ''' </summary>
    Private Sub AddDisplayColumns()
        SummaryTable.Columns.Add("Col1", GetType(String))
        SummaryTable.Columns.Add("Col2", GetType(String))
        SummaryTable.Columns.Add("Col3", GetType(String))
        SummaryTable.Columns.Add("Col4", GetType(String))
        SummaryTable.Columns.Add("Col5", GetType(String))

    End Sub

#End Region

    Public Sub RefreshLedger()
        ' Allows only one search at a time, because RunWorkerAsync throws
        ' InvalidOperationException on a busy worker; a second request gets a message instead.
        If SearchWorker.IsBusy <> True Then
            FromDate = FromDatePicker.Value.Date : EndDate = ToDatePicker.Value.Date
            DataGroupBox.Text = "Ledger from " & Format(FromDate, "dd-MMM-yyyy") & _
                                " to " & Format(EndDate, "dd-MMM-yyyy")
            LoadingImage.Visible = True : NoRecordsImage.Visible = False

            'clear previous datas 
            ResultsGrid.DataSource = LedgerTable.Copy() : ResultsGrid.Visible = False
            ' The grid is bound to a copy and hidden before the worker starts, so it stops showing
            ' the live table while the worker fills it; SearchCompleted binds it back to
            ' LedgerTable.
            SearchWorker.RunWorkerAsync()
        Else

            MessageBox.Show("Please wait....application busy in previous command!! Try Again", _
            "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

    End Sub

    ''' <summary>
    ''' Runs on a worker thread, choosing the loader by AccountType; an unknown type calls no
    ''' loader.
    ''' </summary>
    Private Sub CopyRowsInBackground(sender As Object, e As System.ComponentModel.DoWorkEventArgs) _
        Handles SearchWorker.DoWork

        Select Case AccountType

            Case "CLIENT"
                LoadAccountStatement()
            Case "SUPPLIER"
                LoadSupplierLedger()
            Case "STAFF"
                LoadLedgerRows()

            Case Else

        End Select

        'check if any record exists
        SummaryTable.Clear()
        ' With no ledger rows, SummaryTable stays empty after the Clear above.
        If LedgerTable.Rows.Count > 0 Then

            Dim f1 As String = String.Empty, f2 As String = String.Empty, f3 As String = String.Empty, _
             f4 As String = String.Empty, f5 As String = String.Empty
            SummaryTable.Clear()
            ' Each ledger row becomes one summary row of strings, so a DebitAmt of "500.00" and a
            ' Balance of "-500.00" land in Col3 and Col5 unchanged.
            For Each newRow2 As DataRow In LedgerTable.Rows

                f1 = newRow2.Item("TranDate").ToString() : f2 = newRow2.Item("Particulars").ToString
                f3 = newRow2.Item("DebitAmt").ToString : f4 = newRow2.Item("CreditAmt").ToString
                f5 = newRow2.Item("Balance").ToString

                SummaryTable.Rows.Add(f1, f2, f3, f4, f5)
            Next

        End If
    End Sub

    Private Sub SearchCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) _
        Handles SearchWorker.RunWorkerCompleted

        ' If IsBusy is set when the search finishes, the form closes and the flag is reset instead
        ' of results being shown.
        If IsBusy = True Then Close() : IsBusy = False : Exit Sub

        LoadingImage.Visible = False
        ' An exception thrown in DoWork arrives here in e.Error; the view falls back to the
        ' no-records image, the total is cleared and the message is shown.
        If e.Error IsNot Nothing Then
            NoRecordsImage.Visible = True : ResultsGrid.Visible = False : TotalLabel2.Text = String.Empty
            MessageBox.Show(e.Error.Message, "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If
        If LedgerTable.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True : ResultsGrid.Visible = False
        Else : NoRecordsImage.Visible = False : ResultsGrid.Visible = True
        End If

        ' Rebinds to the live LedgerTable, replacing the copy bound in RefreshLedger.
        ResultsGrid.DataSource = LedgerTable

        ResultsGrid.PerformLayout()

        ' The sign of TotalAmount picks the suffix, and suppliers show the amount negated. For
        ' 1500 a client or staff account shows "1,500.00 Cr" and a supplier "-1,500.00 Cr". For
        ' -1500 they show "-1,500.00 Dr" and "1,500.00 Dr". The en-IN culture groups larger values
        ' as in 1,50,000.00.
        If TotalAmount >= 0 Then
            If AccountType = "SUPPLIER" Then
                TotalLabel2.Text = OpeningText & " " & (TotalAmount * -1).ToString("N2", _
                                                       Globalization.CultureInfo.GetCultureInfo("en-IN")) & " " & _
                                                        "Cr"

            Else
                TotalLabel2.Text = OpeningText & " " & TotalAmount.ToString("N2", _
                                                       Globalization.CultureInfo.GetCultureInfo("en-IN")) & " " & _
                                                        "Cr"
            End If
        Else
            If AccountType = "SUPPLIER" Then
                TotalLabel2.Text = OpeningText & " " & (TotalAmount * -1).ToString("N2", _
                                                       Globalization.CultureInfo.GetCultureInfo("en-IN")) & " " & _
                                                        "Dr"

            Else

                TotalLabel2.Text = OpeningText & " " & TotalAmount.ToString("N2", _
                                                       Globalization.CultureInfo.GetCultureInfo("en-IN")) & " " & _
                                                        "Dr"
            End If
        End If

    End Sub

    ''' <summary>
    ''' ClosingBalance is reset to zero on every call. For a row inside LedgerTable, the Balance
    ''' text is read through the default view and parsed with Val, which takes the leading numeric
    ''' part and gives 0 for empty or non-numeric text. Cell index 4 is then coloured, so "-250.50"
    ''' turns red while "" or "75" turns green.
    ''' </summary>
    Private Sub FormatBalanceCell(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting

        ClosingBalance = 0D
        If e.RowIndex >= 0 AndAlso e.RowIndex <= LedgerTable.Rows.Count - 1 Then
            Dim dataRows As DataRowView = LedgerTable.DefaultView(e.RowIndex)
            ClosingBalance = CDec(Val(dataRows("Balance").ToString()))
            If ClosingBalance < 0D Then
                ResultsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
            Else
                ResultsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Green

            End If

        End If

    End Sub


End Class
