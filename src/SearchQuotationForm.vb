' Lists quotations for a date range, narrowed by type, derived status or keyword, for opening,
' printing, converting, closing, deleting or export. Filter, period and date changes and the
' search button all call RefreshQuotations, which snapshots the controls into fields and starts
' LoadGridWorker. DoWork then fills dt and derives each row's Status off the UI thread, and
' RunWorkerCompleted binds dt and fills the labels. Row clicks record Quotid, which the menu
' handlers hand on through DashboardForm's shared fields. Deletes and closing marks run in
' transactions on the shared consql, and a close waits for a running load.
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class SearchQuotationForm
    ''' <summary>
    ''' Read once when the form is created; every connection opened here, including the worker's
    ''' own, uses it.
    ''' </summary>
    Dim ConStr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection opened and closed inside DeleteQuotation and MarkQuotationClosed. The
    ''' background load declares its own local consql, so it never touches this one.
    ''' </summary>
    Dim consql As New SqlCeConnection(ConStr)
    ''' <summary>
    ''' Rebuilt by each background load and bound as the grid's data source. CellFormatting and the
    ''' Excel export read it through DefaultView, so its view order matches the grid rows.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Id of the quotation last clicked or acted on; the menu handlers pass it on as
    ''' DashboardForm.DocumentNumber.
    ''' </summary>
    Public Quotid As String = String.Empty
    Public QuotNo As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a close has to wait for the load worker; RunWorkerCompleted then
    ''' performs the close and clears it.
    ''' </summary>
    Dim isFormClosing As Boolean = False
    ''' <summary>
    ''' This field and the three below hold the keyword, filter item and date range.
    ''' RefreshQuotations copies them from the controls on the UI thread because DoWork runs on a
    ''' worker thread and reads only these fields.
    ''' </summary>
    Dim stxtkeyword As String = String.Empty
    Dim squotationtype As String = String.Empty
    Dim sstartdate As Date
    Dim senddate As Date
    ''' <summary>
    ''' True when Shown found export not permitted; ExcelButton_Click then returns at once.
    ''' </summary>
    Dim notallow As Boolean = False
    ''' <summary>
    ''' Whether checkevent last ticked every row; the next call unticks them all instead.
    ''' </summary>
    Dim allselect As Boolean = False
    ''' <summary>
    ''' Result of the latest DeleteQuotation call: reset to False on entry and set True only after
    ''' the commit, so the bulk delete can count deletes that really happened.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False

    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Closes at once without the View right. Otherwise it sizes rows, sets both combo boxes and
    ''' hides the conversion menu items the business type does not use.
    ''' </summary>
    Private Sub SearchQuotationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Load the icon for form
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'Check if user has permission to view quotations
        If UserRights.IsAllowed("quotation", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        'Increase row hieght for better visualization
        QuotationGrid.RowTemplate.Height = 35
        MessagePanel.Visible = False

        'Load the required combobox in list
        RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged
        ' The filter handler is detached while index 0 is set, so that change starts no load.
        ' Setting the period index next does raise PeriodComboBox_SelectedIndexChanged, which
        ' fills the date pickers and makes the form's first RefreshQuotations call.
        FilterComboBox.SelectedIndex = 0
        PeriodComboBox.SelectedIndex = 3
        AddHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged

        ' Point of Sale hides only the invoice conversion; Restaurant hides both conversions.
        ' CellClick applies these rules again each time it reshows the menu items.
        If DashboardForm.BusinessType = "Point of Sale" Then
            ConvertInvoiceMenuItem.Visible = False
        End If
        If DashboardForm.BusinessType = "Restaurant" Then
            ConvertInvoiceMenuItem.Visible = False
            ConvertProformaMenuItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no control: it reads the snapshot fields, fills dt and
    ''' derives the Status column. Without a keyword it reads QuotationRegister alone. With one it
    ''' joins QuotationParticulars so item names and descriptions can match, which can yield one row
    ''' per matching line.
    ''' </summary>
    Private Sub LoadGridWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork
        Dim strsql As String = String.Empty
        ' Only 'GST', 'Non GST' and 'Bill of Supply' narrow the SQL by QuotationType.
        If stxtkeyword = String.Empty Then
            Select Case squotationtype
                Case "GST"
                    strsql = "SELECT QuotationType, QuotationNo, TranDate, MobileNo, ClientName, State, Address, " & _
                        "ClientGSTIN, TotalAmount, ValidTill, Id, isClosed, ShowStatus, isRecurring from QuotationRegister " & _
                        "where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and QuotationType = 'GST' " & _
                        "Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    strsql = "SELECT QuotationType, QuotationNo, TranDate, MobileNo, ClientName, State, Address, " & _
                        "ClientGSTIN, TotalAmount, ValidTill, Id, isClosed, ShowStatus, isRecurring from QuotationRegister " & _
                        "where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and QuotationType = 'Non GST' " & _
                        "Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    strsql = "SELECT QuotationType, QuotationNo, TranDate, MobileNo, ClientName, State, Address, " & _
                        "ClientGSTIN, TotalAmount, ValidTill, Id, isClosed, ShowStatus, isRecurring from QuotationRegister " & _
                        "where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and QuotationType = 'Bill of Supply' " & _
                        "Order By TranDate Desc, Id Desc"
                ' Every other filter item lands here and reads all types, including 'Open',
                ' 'Closed', 'Overdue' and 'Recurring', which are applied to dt once Status is
                ' filled.
                Case Else
                    strsql = "SELECT QuotationType, QuotationNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, TotalAmount, " & _
                    "ValidTill, Id, isClosed, ShowStatus, isRecurring from QuotationRegister where Deleted = 0 and TranDate >= @FromDate and " & _
                    "TranDate < @ToDate Order By TranDate Desc, Id Desc"
            End Select
        Else
            ' Each branch ends its WHERE clause with an open bracket, which the keyword conditions
            ' appended below close.
            Select Case squotationtype
                Case "GST"
                    strsql = "SELECT QR.QuotationType, QR.QuotationNo, QR.TranDate, QR.MobileNo, QR.ClientName, QR.State, QR.Address, " &
                        "QR.ClientGSTIN, QR.TotalAmount, QR.ValidTill, QR.Id, QR.isClosed, QR.ShowStatus, QR.isRecurring from QuotationRegister AS QR, " &
                        "QuotationParticulars AS QP WHERE QR.Id = QP.QuotTranId and QR.Deleted = 0 and QP.Deleted = 0 and " &
                        "QR.TranDate >= @FromDate and QR.TranDate < @ToDate and QR.QuotationType = 'GST' and ("
                Case "Non GST"
                    strsql = "SELECT QR.QuotationType, QR.QuotationNo, QR.TranDate, QR.MobileNo, QR.ClientName, QR.State, QR.Address, " &
                        "QR.ClientGSTIN, QR.TotalAmount, QR.ValidTill, QR.Id, QR.isClosed, QR.ShowStatus, QR.isRecurring from QuotationRegister AS QR, " &
                        "QuotationParticulars AS QP WHERE QR.Id = QP.QuotTranId and QR.Deleted = 0 and QP.Deleted = 0 and " &
                        "QR.TranDate >= @FromDate and QR.TranDate < @ToDate and QR.QuotationType = 'Non GST' and ("
                Case "Bill of Supply"
                    strsql = "SELECT QR.QuotationType, QR.QuotationNo, QR.TranDate, QR.MobileNo, QR.ClientName, QR.State, QR.Address, " &
                        "QR.ClientGSTIN, QR.TotalAmount, QR.ValidTill, QR.Id, QR.isClosed, QR.ShowStatus, QR.isRecurring from QuotationRegister AS QR, " &
                        "QuotationParticulars AS QP WHERE QR.Id = QP.QuotTranId and QR.Deleted = 0 and QP.Deleted = 0 and " &
                        "QR.TranDate >= @FromDate and QR.TranDate < @ToDate and QR.QuotationType = 'Bill of Supply' and ("
                Case Else
                    strsql = "SELECT QR.QuotationType, QR.QuotationNo, QR.TranDate, QR.MobileNo, QR.ClientName, QR.State, QR.Address, QR.ClientGSTIN, QR.TotalAmount, " &
                    "QR.ValidTill, QR.Id, QR.isClosed, QR.ShowStatus, QR.isRecurring from QuotationRegister AS QR, QuotationParticulars AS QP WHERE " &
                    "QR.Id = QP.QuotTranId and QR.Deleted = 0 and QP.Deleted = 0 and QR.TranDate >= @FromDate and QR.TranDate < @ToDate and ("
            End Select
            ' One pattern value is tested against seven columns. Because of the join, a quotation
            ' with several matching lines comes back once per line. Ordering by TranDate then Id
            ' keeps those copies next to each other, since they share both values, and the removal
            ' loop below relies on that.
            strsql &= "QR.QuotationNo like @SearchWord or QR.Address like @SearchWord or QR.ClientName like @SearchWord or " &
                "QR.MobileNo like @SearchWord or QP.ItemName like @SearchWord or QP.Description like @SearchWord or QR.Remarks like @SearchWord) " &
                "Order By QR.TranDate, QR.Id Desc"
        End If
        ' This Using declares a local consql that shadows the field, so the worker has its own
        ' connection, disposed when the block ends.
        Using consql As New SqlCeConnection(ConStr)
            Using cmd As New SqlCeCommand(strsql, consql)
                With cmd
                    ' The day after the end date is paired with the strict < in the SQL, so the
                    ' whole end day is included. An end date of the 10th gives TranDate < the 11th
                    ' at midnight, which takes in any time on the 10th.
                    .Parameters.AddWithValue("FromDate", sstartdate)
                    .Parameters.AddWithValue("ToDate", senddate.AddDays(1))
                    ' The keyword is wrapped in % so LIKE matches it anywhere in a column; 'abc'
                    ' becomes '%abc%'.
                    .Parameters.AddWithValue("@SearchWord", "%" & stxtkeyword & "%")
                End With
                Using adp As New SqlCeDataAdapter(cmd)
                    dt = New DataTable
                    adp.Fill(dt)
                End Using
            End Using
        End Using
        ' Status is not part of the query, so it is added here as a string column; rows it is
        ' never set for keep DBNull.
        If dt.Columns.Contains("Status") = False Then
            dt.Columns.Add("Status", GetType(String))
        End If
        ' For keyword searches only, dt is walked from the last row up, and a row is removed when
        ' its Id equals that of the row kept just below it. Going backwards keeps RemoveAt from
        ' shifting rows not yet visited. With Ids 7, 7, 5 in that order, 5 and the second 7 stay
        ' and the first 7 is removed.
        Dim strprev As String = String.Empty
        If stxtkeyword <> String.Empty Then
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If strprev = String.Empty Then
                    strprev = dt.Rows(i)("Id")
                Else
                    If strprev = dt.Rows(i)("Id").ToString() Then
                        dt.Rows.RemoveAt(i)
                    Else
                        strprev = dt.Rows(i)("Id").ToString()
                    End If
                End If
            Next
        End If
        ' Status is set only for rows with ShowStatus true, tested in this order: isClosed gives
        ' CLOSED, then isRecurring gives RECURRING, then a ValidTill before today gives OVERDUE
        ' with a day count, and anything else OPEN. Rows with ShowStatus false keep a null Status.
        Dim index As Integer = 0
        For Each drow As DataRow In dt.Rows
            If drow("ShowStatus") Then
                If drow("isClosed") Then
                    dt.Rows(index)("Status") = "CLOSED"
                Else
                    If drow("isRecurring") Then
                        dt.Rows(index)("Status") = "RECURRING"
                    Else
                        ' ValidTill is compared with today's date, so a quotation valid till today
                        ' is still OPEN. The count is the whole days of Now minus ValidTill: with
                        ' ValidTill three days back at midnight and Now at 10:00, the span is 3
                        ' days 10 hours and the text is 'OVERDUE (3 days)'.
                        If CDate(drow("ValidTill")) < Now.Date Then
                            dt.Rows(index)("Status") = "OVERDUE (" & (Now - CDate(dt.Rows(index)("ValidTill"))).Days & " days)"
                        Else
                            dt.Rows(index)("Status") = "OPEN"
                        End If
                    End If
                End If
            End If
            index += 1
        Next

        ' Status filters act on dt, not in SQL. Each filter expression names NULL and every status
        ' except the chosen one, which are the rows to drop. AcceptChanges then commits the
        ' pending row changes, so the grid, the sum and the counts see the table as it is left.
        Select Case squotationtype
            Case "Open"
                AppUtilities.DeleteFilteredRows(dt, "Status IS NULL or Status = 'CLOSED' OR Status like 'OVERDUE%' or Status = 'RECURRING'")
                dt.AcceptChanges()
            Case "Closed"
                AppUtilities.DeleteFilteredRows(dt, "Status IS NULL or Status = 'OPEN' OR Status like 'OVERDUE%' or Status = 'RECURRING'")
                dt.AcceptChanges()
            Case "Overdue"
                AppUtilities.DeleteFilteredRows(dt, "Status IS NULL or Status = 'CLOSED' OR Status = 'OPEN' or Status = 'RECURRING'")
                dt.AcceptChanges()
            Case "Recurring"
                AppUtilities.DeleteFilteredRows(dt, "Status IS NULL or Status = 'CLOSED' OR Status = 'OPEN' OR Status like 'OVERDUE%'")
                dt.AcceptChanges()
            ' Type filters were already applied by the SQL, so no rows are dropped for them.
            Case Else
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. It either completes a deferred close, reports a failed
    ''' load, or binds dt and refreshes the labels. Every path except the deferred close reattaches
    ''' the select-all handler that RefreshQuotations detached.
    ''' </summary>
    Private Sub LoadGridWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted
        ' FormClosing canceled the close and set this flag while the worker ran. The form is
        ' re-enabled and closed again now that LoadGridWorker is no longer busy, so neither
        ' Closing nor FormClosing holds it back.
        If isFormClosing = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            isFormClosing = False
            Exit Sub
        End If

        LoadingImage.Visible = False
        ' On a failed load dt is not rebound and the grid stays hidden as RefreshQuotations left
        ' it; only the loading image goes away.
        If e.Error IsNot Nothing Then
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Column 11 is formatted with the same en-IN culture used for the total label below.
        QuotationGrid.Columns(11).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
        QuotationGrid.RowTemplate.Height = 35
        QuotationGrid.DataSource = dt
        QuotationGrid.ClearSelection()

        ' Hides the key and flag columns that binding dt adds after the designer columns. Like the
        ' Cells("Id") and Cells("Status") reads, they are found by name.
        QuotationGrid.Columns("isClosed").Visible = False
        QuotationGrid.Columns("ShowStatus").Visible = False
        QuotationGrid.Columns("Id").Visible = False
        QuotationGrid.Columns("isRecurring").Visible = False
        ' An empty result shows the no-records image and hides the grid, select-all and delete
        ' controls, so no bulk action is offered on an empty grid.
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            QuotationGrid.Visible = False
            SelectAllCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            QuotationGrid.Visible = True
            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
        End If
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        ' SUM over no rows gives DBNull, so IIf substitutes "0", which converts to 0 for the
        ' Decimal. IIf evaluates both arms, so Compute runs twice. The en-IN culture groups digits
        ' in the Indian way: a total of 123456.5 shows as 1,23,456.50.
        Dim dtotal As Decimal = IIf(IsDBNull(dt.Compute("SUM(TotalAmount)", "")), "0", dt.Compute("SUM(TotalAmount)", ""))
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & dtotal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))

        ' Counts are taken from dt after the status filter, so with a status filter chosen only
        ' that status can have a nonzero count. The RECURRING count uses like without a wildcard,
        ' which matches the exact text.
        Dim total As Integer = IIf(IsDBNull(dt.Compute("Count(Id)", "Status = 'CLOSED'")), "0", dt.Compute("Count(Id)", "Status = 'CLOSED'"))
        ClosedCountLabel.Text = "Closed : " & total

        total = IIf(IsDBNull(dt.Compute("Count(Id)", "Status = 'OPEN'")), "0", dt.Compute("Count(Id)", "Status = 'OPEN'"))
        OpenCountLabel.Text = "Open : " & total

        total = IIf(IsDBNull(dt.Compute("Count(Id)", "Status like 'OVERDUE%'")), "0", dt.Compute("Count(Id)", "Status like 'OVERDUE%'"))
        OverdueCountLabel.Text = "Overdue : " & total

        total = IIf(IsDBNull(dt.Compute("Count(Id)", "Status like 'RECURRING'")), "0", dt.Compute("Count(Id)", "Status like 'RECURRING'"))
        RecurringCountLabel.Text = "Recurring : " & total


    End Sub

    ''' <summary>
    ''' Single entry point for reloading. While the worker is busy it refuses with a message and
    ''' changes nothing. Otherwise it snapshots the filter, dates and trimmed keyword into fields,
    ''' unticks select-all, hides the grid and starts the worker.
    ''' </summary>
    Friend Sub RefreshQuotations()
        If LoadGridWorker.IsBusy <> True Then
            squotationtype = FilterComboBox.SelectedItem
            ' Detached so that unticking the box here does not run checkevent; RunWorkerCompleted
            ' reattaches it.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            SelectAllCheckBox.Checked = False
            allselect = False
            ' .Date drops the pickers' time of day, so the SQL range starts at midnight of the
            ' start date.
            sstartdate = FromDatePicker.Value.Date
            senddate = ToDatePicker.Value.Date
            ' A keyword of only spaces counts as none, so the plain register query is used.
            If Trim(KeywordTextBox.Text) = "" Then
                stxtkeyword = String.Empty
            Else
                stxtkeyword = Trim(KeywordTextBox.Text)
            End If
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            QuotationGrid.Visible = False
            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Writes the 1-based display position into cell 1 of each row as it is painted, so numbering
    ''' follows the current display order. The value is written only when it differs, so an
    ''' unchanged row is not rewritten on every paint.
    ''' </summary>
    Private Sub QuotationGrid_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles QuotationGrid.RowPrePaint
        'Assign sno	
        If e.RowIndex >= 0 AndAlso Not Equals(QuotationGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(QuotationGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then QuotationGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Sets the menu items for the row's status and business type, opens the context menu at the
    ''' mouse position and records the row's Id in Quotid. A null Status converts to an empty
    ''' string, so such a row gets the open-row menu items.
    ''' </summary>
    Private Sub QuotationGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles QuotationGrid.CellClick
        If e.RowIndex >= 0 Then
            ' The screen mouse position is made relative to the form's location, less fixed
            ' offsets, to place the menu.
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim point As New Point(x, y)
            ' Throughout this form, the Status column is read as the status text and the Id column
            ' that binding dt adds as the quotation Id.
            If QuotationGrid.Rows(e.RowIndex).Cells("Status").Value.ToString() = "CLOSED" OrElse QuotationGrid.Rows(e.RowIndex).Cells("Status").Value.ToString() = "RECURRING" Then
                ' Closed and recurring rows offer neither conversion nor a second close mark.
                ConvertInvoiceMenuItem.Visible = False
                ConvertProformaMenuItem.Visible = False
                MarkClosedMenuItem.Visible = False
            Else
                ' The invoice item stays hidden for Point of Sale, as Load hid it. Restaurant is
                ' hidden again below, and the invoice convert handler acts only for General and
                ' Professional.
                ConvertInvoiceMenuItem.Visible = (DashboardForm.BusinessType <> "Point of Sale")
                ConvertProformaMenuItem.Visible = True
                MarkClosedMenuItem.Visible = True
            End If
            ' Restaurant rows never get either conversion, whatever their status.
            If DashboardForm.BusinessType = "Restaurant" Then
                ConvertInvoiceMenuItem.Visible = False
                ConvertProformaMenuItem.Visible = False
            End If
            ' Column 0 is the tick column the bulk delete reads; clicks there show no menu but
            ' still record Quotid.
            If e.ColumnIndex <> 0 Then ItemContextMenu.Show(CType(Me, Control), point)
            Quotid = QuotationGrid.Rows(e.RowIndex).Cells("Id").Value.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Needs the Add right. Quotid is cleared and the caller tag set before QuotationForm is shown,
    ''' owned by this form, and only when it is not already visible.
    ''' </summary>
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        'Check if user is having permission to add new quotation
        If UserRights.IsAllowed("quotation", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If QuotationForm.Visible = False Then
            DashboardForm.CallerForm = "Quotation Search"
            Quotid = String.Empty
            QuotationForm.Show(CType(Me, IWin32Window))
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form; PageDown (Keys.Next) moves focus into the grid.
    ''' </summary>
    Private Sub SearchQuotationForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyCode = Keys.Next Then
            QuotationGrid.Focus()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Reloads with the current filters and returns focus to the keyword box; the keyword text is
    ''' left as it is.
    ''' </summary>
    Friend Sub ResetSearch()
        RefreshQuotations()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Runs on each close attempt. While either worker is busy it returns at once and leaves the
    ''' outcome to FormClosing.
    ''' </summary>
    Private Sub SearchQuotationForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then Exit Sub
        ' The recurring-quotation processing starts on its own thread, so the close does not wait
        ' for it.
        Dim objThread As New Threading.Thread(AddressOf InvoiceService.ProcessRecurringQuotations)
        objThread.Start()
        ' With no worker busy FormClosing will not cancel, so the table is dropped and the form
        ' disposed here.
        dt = Nothing

        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Opens QuotationForm for the Quotid recorded by the last row click, passing it through
    ''' DashboardForm.DocumentNumber.
    ''' </summary>
    Private Sub DetailsMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        If QuotationForm.Visible = False Then
            DashboardForm.DocumentNumber = Quotid
            DashboardForm.CallerForm = "Quotation Search"
            QuotationForm.Show(CType(Me, IWin32Window))
        End If
    End Sub

    ''' <summary>
    ''' Opens the invoice form matching the business type with this quotation as its source, then
    ''' closes this search; other business types do nothing. The invoice form is owned by
    ''' DashboardForm, so it is not closed along with this form.
    ''' </summary>
    Private Sub ConvertInvoiceMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertInvoiceMenuItem.Click
        Select Case DashboardForm.BusinessType
            Case "General"
                If InvoiceForm2.Visible = False Then
                    DashboardForm.DocumentNumber = Quotid
                    DashboardForm.CallerForm = "Convert Quotation"
                    InvoiceForm2.Show(CType(DashboardForm, IWin32Window))
                    Me.Close()
                End If
            Case "Professional"
                If InvoiceForm.Visible = False Then
                    DashboardForm.DocumentNumber = Quotid
                    DashboardForm.CallerForm = "Convert Quotation"
                    InvoiceForm.Show(CType(DashboardForm, IWin32Window))
                    Me.Close()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same hand-off as the invoice conversion, to the proforma form, for any business type that
    ''' can reach this item.
    ''' </summary>
    Private Sub ConvertProformaMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertProformaMenuItem.Click
        If ProformaInvoiceForm.Visible = False Then
            DashboardForm.DocumentNumber = Quotid
            DashboardForm.CallerForm = "Convert Quotation"
            ProformaInvoiceForm.Show(CType(DashboardForm, IWin32Window))
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the current row like a double-click, and Delete deletes it with the
    ''' single-delete prompts. Both act on the current cell's row, not on ticked rows.
    ''' </summary>
    Private Sub QuotationGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles QuotationGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If QuotationGrid.CurrentCell.RowIndex >= 0 Then
                If QuotationForm.Visible = False Then
                    Quotid = QuotationGrid.Rows(QuotationGrid.CurrentCell.RowIndex).Cells("Id").Value.ToString()
                    DashboardForm.CallerForm = "Quotation Search"
                    DashboardForm.DocumentNumber = Quotid
                    QuotationForm.Show(CType(Me, IWin32Window))
                End If
                e.Handled = True
            End If
        End If

        If e.KeyCode = Keys.Delete Then
            If QuotationGrid.CurrentCell.RowIndex >= 0 Then
                Quotid = QuotationGrid.Rows(QuotationGrid.CurrentCell.RowIndex).Cells("Id").Value.ToString()
                ' Cell 6 supplies the name shown in the confirmation, the success message and the
                ' log entry.
                DeleteQuotation(Quotid, QuotationGrid.Rows(QuotationGrid.CurrentCell.RowIndex).Cells(6).Value.ToString(), True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes one quotation's register row, particulars and subtotals in one transaction on the
    ''' shared consql. redrawgrid True marks a single delete: it adds the confirmation, the passcode
    ''' when ApprovalCode is set, a success message and a reload. The bulk delete passes False,
    ''' having asked once itself, and reads lastDeleteDone afterwards.
    ''' </summary>
    Private Sub DeleteQuotation(ByVal quotid As String, ByVal name As String, ByVal redrawgrid As Boolean)
        ' Reset first, so every early return (no right, answer No, passcode refused, SQL failure)
        ' reports the delete as not done.
        lastDeleteDone = False
        'Check if user is having permission to delete the bill
        If UserRights.IsAllowed("quotation", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Ask for confirmation before deleting the bill
        If redrawgrid = True Then
            If MessageBox.Show("Are you sure to delete quotation issued to '" & name & "'?" & System.Environment.NewLine & System.Environment.NewLine _
                           & "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Asked only for a single delete, when DashboardForm.ApprovalCode is set. The bulk delete
        ' asks once before its loop.
        If redrawgrid AndAlso DashboardForm.ApprovalCode <> String.Empty Then
            'the passcode confirms that the user is authorized to delete the bill(s)
            Dim objchkpwdopen As New PasscodeForm()
            Dim result As DialogResult = objchkpwdopen.ShowDialog()
            If result <> Windows.Forms.DialogResult.OK Then Exit Sub
        End If

        'Executes SQL if user answers Yes or response is OK after inserting password
        consql.Open()
        ' All three deletes run inside this transaction, and none of them is committed unless all
        ' three succeed and the commit below is reached.
        Dim Sqltran As SqlCeTransaction = consql.BeginTransaction()
        Using SQLCmd As New SqlCeCommand
            With SQLCmd
                .Transaction = Sqltran
                .Connection = consql
                .CommandType = CommandType.Text
                .CommandText = "Delete from QuotationRegister WHERE Id = @Id"
                .Parameters.AddWithValue("@Id", quotid)
                ' On failure the transaction is rolled back, the connection closed, and the error
                ' shown and logged. If the rollback itself throws, that error is logged and shown
                ' instead and the method returns.
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Sqltran.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Quotation Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If consql.State = ConnectionState.Open Then consql.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Delete")
                    Exit Sub
                End Try
            End With
        End Using

        ' Item lines are matched by QuotTranId, which holds the register Id.
        Using SQLCmd As New SqlCeCommand
            With SQLCmd
                .Transaction = Sqltran
                .Connection = consql
                .CommandType = CommandType.Text
                .CommandText = "Delete from QuotationParticulars WHERE QuotTranId = @Id"
                .Parameters.AddWithValue("@Id", quotid)
                ' Same failure handling as the first delete, with its own log tags.
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Sqltran.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Quotation Delete 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If consql.State = ConnectionState.Open Then consql.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Delete 2")
                    Exit Sub
                End Try
            End With
        End Using
        ' Subtotal rows are matched by QuotationTranId.
        Using SQLCmd As New SqlCeCommand
            With SQLCmd
                .Transaction = Sqltran
                .Connection = consql
                .CommandType = CommandType.Text
                .CommandText = "Delete from QuotationSubTotals WHERE QuotationTranId = @Id"
                .Parameters.AddWithValue("@Id", quotid)
                ' Same failure handling as the first delete, with its own log tags.
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Sqltran.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Quotation Delete 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If consql.State = ConnectionState.Open Then consql.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Delete 3")
                    Exit Sub
                End Try
            End With
        End Using

        ' CommitMode.Immediate writes the changes to the database file at commit time.
        ' lastDeleteDone becomes True only after this succeeds.
        Sqltran.Commit(CommitMode.Immediate)
        lastDeleteDone = True
        If consql.State = ConnectionState.Open Then consql.Close()
        DatabaseLogging.LogEvent("Quotation issued to '" & name & "' deleted successfully", "User", "Quotation Delete")
        ' Bulk deletes skip the message and reload here; the caller does both once for all rows.
        If redrawgrid = True Then
            MessageBox.Show("Quotation Issued To '" & name & "' Deleted Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshQuotations()
        End If
    End Sub

    ''' <summary>
    ''' Double-click opens the current row's quotation, except on column 0, the tick column.
    ''' </summary>
    Private Sub QuotationGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles QuotationGrid.CellDoubleClick
        If e.ColumnIndex <> 0 Then
            If QuotationGrid.CurrentCell.RowIndex >= 0 Then
                If QuotationForm.Visible = False Then
                    Quotid = QuotationGrid.Rows(QuotationGrid.CurrentCell.RowIndex).Cells("Id").Value.ToString()
                    DashboardForm.CallerForm = "Quotation Search"
                    DashboardForm.DocumentNumber = Quotid
                    QuotationForm.Show(CType(Me, IWin32Window))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Context-menu delete of the current row, with the single-delete prompts.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If QuotationGrid.CurrentCell.RowIndex >= 0 Then
            Quotid = QuotationGrid.Rows(QuotationGrid.CurrentCell.RowIndex).Cells("Id").Value.ToString()
            DeleteQuotation(Quotid, QuotationGrid.Rows(QuotationGrid.CurrentCell.RowIndex).Cells(6).Value.ToString(), True)
        End If
    End Sub

    ''' <summary>
    ''' Context-menu close mark of the current row, with its confirmation.
    ''' </summary>
    Private Sub MarkClosedMenuItem_Click(sender As Object, e As EventArgs) Handles MarkClosedMenuItem.Click
        If QuotationGrid.CurrentCell.RowIndex >= 0 Then
            Quotid = QuotationGrid.Rows(QuotationGrid.CurrentCell.RowIndex).Cells("Id").Value.ToString()
            MarkQuotationClosed(Quotid, QuotationGrid.Rows(QuotationGrid.CurrentCell.RowIndex).Cells(6).Value.ToString(), True)
        End If
    End Sub
    ''' <summary>
    ''' Sets isClosed and the update stamp for one quotation in a transaction on the shared consql,
    ''' after the Update right and, when redrawgrid is True, a confirmation. The next load shows the
    ''' row as CLOSED, since isClosed is tested before any other status.
    ''' </summary>
    Private Sub MarkQuotationClosed(ByVal quotid As String, ByVal name As String, ByVal redrawgrid As Boolean)
        'Check if user is having permission to edit quotations
        If UserRights.IsAllowed("quotation", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Ask for confirmation before mark as closed
        If redrawgrid = True Then
            If MessageBox.Show("Are you sure to mark selected quotation created for '" & name & "' as 'CLOSED'?" & System.Environment.NewLine & System.Environment.NewLine _
                           & "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        'Executes SQL if user answers Yes
        consql.Open()
        Dim Sqltran As SqlCeTransaction = consql.BeginTransaction()

        Dim strsql As String = String.Empty
        strsql = "UPDATE QuotationRegister SET isClosed = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
            "WHERE Id = @Id"

        Using consql1 As New SqlCeConnection(ConStr)
            Using SQLcmd1 As New SqlCeCommand
                With SQLcmd1
                    .Transaction = Sqltran
                    .Connection = consql
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Parameters.AddWithValue("@Id", quotid)
                    .Parameters.AddWithValue("@Status", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    ' Failure handling matches DeleteQuotation: rollback, close, show and log, and
                    ' a failed rollback is logged and shown before returning.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            Sqltran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Mark Quot 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If consql.State = ConnectionState.Open Then consql.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Mark Quot 1")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Committed immediately; with redrawgrid True the success message and reload follow.
        Sqltran.Commit(CommitMode.Immediate)
        If consql.State = ConnectionState.Open Then consql.Close()
        DatabaseLogging.LogEvent("Quotation created for '" & name & "' marked closed successfully, ID : " & quotid, "User", "Mark Quot")
        If redrawgrid = True Then
            MessageBox.Show("Quotation Created For '" & name & "' Marked 'CLOSED' Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshQuotations()
        End If
    End Sub

    ''' <summary>
    ''' In admin mode without the report.export role, the grid allows only single-cell selection
    ''' with clipboard copy off, and notallow makes the Excel button do nothing, its tooltip giving
    ''' the reason.
    ''' </summary>
    Private Sub SearchQuotationForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = True AndAlso AccessControl.IsRoleValid("report.export") = False Then
            'Showing Export 2 Excel option disabled message if not available for Lite user looking to upgrade
            QuotationGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            QuotationGrid.MultiSelect = False
            QuotationGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            notallow = True
            ToolTipHelper.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
        End If

        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the keyword box runs the search button's click, which calls RefreshQuotations.
    ''' </summary>
    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        'If enter key is pressed
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While a worker is busy the close is canceled, the worker asked to cancel, and the form
    ''' disabled so nothing else starts. isFormClosing tells RunWorkerCompleted to close the form
    ''' afterwards. DoWork never reads CancellationPending, so the load runs to its end before that
    ''' close.
    ''' </summary>
    Private Sub SearchQuotationForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
            isFormClosing = True
            If LoadGridWorker.IsBusy = True Then
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf SearchWorker.IsBusy = True Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Public, so other forms can post a status line here. The panel stays up until the first
    ''' MessageTimer tick, which hides it and stops the timer.
    ''' </summary>
    Public Sub ShowMessage(ByVal msg As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = msg
        MessageTimer.Enabled = True
    End Sub

    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Hands the document type and Quotid to PrintPreviewForm2 through DashboardForm's shared
    ''' fields before showing it, unless it is already visible.
    ''' </summary>
    Private Sub PrintMenuItem_Click(sender As Object, e As EventArgs) Handles PrintMenuItem.Click
        DashboardForm.DocumentType = "QUOTATION"
        DashboardForm.DocumentNumber = Quotid
        Me.Cursor = Cursors.WaitCursor
        If PrintPreviewForm2.Visible = False Then
            PrintPreviewForm2.Show(CType(Me, IWin32Window))
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Colors the Status cell by the row's status. The row is read from dt.DefaultView at the
    ''' grid's row index, which lines up because the grid is bound to dt and shows its default view
    ''' order.
    ''' </summary>
    Private Sub QuotationGrid_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles QuotationGrid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dt.Rows.Count - 1 Then
            Dim drow As DataRowView = dt.DefaultView(e.RowIndex)
            Select Case drow("Status").ToString()
                Case "OPEN"
                    QuotationGrid.Rows(e.RowIndex).Cells("Status").Style.ForeColor = Color.Green
                Case "CLOSED"
                    QuotationGrid.Rows(e.RowIndex).Cells("Status").Style.ForeColor = Color.Red
                Case "RECURRING"
                    QuotationGrid.Rows(e.RowIndex).Cells("Status").Style.ForeColor = Color.Teal
            End Select
            ' OVERDUE text carries a day count, so it is matched with Contains rather than in the
            ' Select Case.
            If drow("Status").ToString().Contains("OVERDUE") Then
                QuotationGrid.Rows(e.RowIndex).Cells("Status").Style.ForeColor = Color.OrangeRed
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills both date pickers from the chosen period, then reloads once. The pickers' handlers are
    ''' detached while they are set, so neither fires its own reload or moves the period box to
    ''' index 9.
    ''' </summary>
    Private Sub PeriodComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        'Change the related from and to date values
        RemoveHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        Select Case PeriodComboBox.SelectedItem
            Case "Today"
                FromDatePicker.Value = Now()
                ToDatePicker.Value = Now()
            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now(), -1)
            Case "This week"
                ' (DayOfWeek + 6) Mod 7 is the number of days since Monday: Monday gives 0,
                ' Wednesday (3 + 6) Mod 7 = 2, Sunday (0 + 6) = 6. The range therefore runs from
                ' Monday to today.
                FromDatePicker.Value = Now().AddDays(-((CInt(Date.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now()
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -7)
                ToDatePicker.Value = Now()
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -14)
                ToDatePicker.Value = Now()
            Case "This month"
                ' ParseExact with MM needs two digits, so months below 10 get a leading zero:
                ' month 3 gives "03/01/" followed by the year. The en-US culture fixes the slash
                ' as the separator.
                If Now.Month < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now()
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -30)
                ToDatePicker.Value = Now()
            Case "Last month"
                ' In January the previous month is December of the year before; otherwise it is
                ' the previous month of this year, zero-padded as above.
                If Now.Month - 1 = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    If Now.Month - 1 < 10 Then
                        FromDatePicker.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Going back Day + 1 days always lands in the previous month: on the 15th it goes
                ' back 16 days, to one day before that month's last day. That date is passed to
                ' GetLastDayOfMonth for the end of the range.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))
            Case "This year"
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now()
        End Select

        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        ' One reload for the whole period change; when triggered from Load this is the form's
        ' first load.
        RefreshQuotations()
    End Sub

    ''' <summary>
    ''' SearchMaskLabel acts as a watermark, shown only while the box is empty; clicking it focuses
    ''' the box.
    ''' </summary>
    Private Sub KeywordTextBox_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        'Hide/Show watermark for the keyword box
        If KeywordTextBox.Text = "" Then
            SearchMaskLabel.Visible = True
            Exit Sub
        Else
            SearchMaskLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A manual date change moves the period box to index 9 with its handler detached, so the
    ''' period logic does not overwrite the picked dates, then reloads.
    ''' </summary>
    Private Sub FromDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        RefreshQuotations()
    End Sub

    ''' <summary>
    ''' Same as the From picker: period box to index 9 without its handler, then a reload.
    ''' </summary>
    Private Sub ToDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        RefreshQuotations()
    End Sub

    Private Sub SearchMaskLabel_Click(sender As Object, e As EventArgs) Handles SearchMaskLabel.Click
        KeywordTextBox.Focus()
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        RefreshQuotations()
    End Sub

    ''' <summary>
    ''' Each filter change reloads: type filters act in the SQL, status filters on dt afterwards.
    ''' </summary>
    Private Sub FilterComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FilterComboBox.SelectedIndexChanged
        RefreshQuotations()
        KeywordTextBox.Focus()
    End Sub


    ''' <summary>
    ''' Bulk delete of the ticked rows. The right, the confirmation and the passcode are checked
    ''' once here, and each row goes through DeleteQuotation with redrawgrid False, so there are no
    ''' per-row prompts or reloads.
    ''' </summary>
    Private Sub DeleteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        'Check if user is having permission to delete the bill
        If UserRights.IsAllowed("quotation", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Ask for confirmation before deleting the bill
        If MessageBox.Show("Are you sure to delete selected quotation(s)?" & System.Environment.NewLine & System.Environment.NewLine _
                           & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", _
                           "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If DashboardForm.ApprovalCode <> String.Empty Then
            'the passcode confirms that the user is authorized to delete the bill(s)
            Dim objchkpwdopen As New PasscodeForm()
            Dim result As DialogResult = objchkpwdopen.ShowDialog()
            If result <> Windows.Forms.DialogResult.OK Then Exit Sub
        End If

        ' Moving the current cell to column 1 takes it off the tick column, ending any edit there
        ' so the last tick is committed before cell 0 is read.
        QuotationGrid.CurrentCell = QuotationGrid.Rows(QuotationGrid.CurrentCell.RowIndex).Cells(1)
        QuotationGrid.ClearSelection()
        Dim i As Integer = 0
        Dim Id As String = String.Empty
        ' Each row is deleted in its own transaction, so a failure partway leaves the earlier rows
        ' deleted. i counts only the deletes that were committed.
        For Each row As DataGridViewRow In QuotationGrid.Rows
            If Convert.ToBoolean(row.Cells(0).Value) Then
                Id = row.Cells("Id").Value.ToString()
                DeleteQuotation(Id, row.Cells(6).Value.ToString(), False)
                If lastDeleteDone Then i += 1
            End If
        Next
        ' When nothing was ticked, or every delete failed or was refused, no reload happens and
        ' the warning is shown instead.
        If i > 0 Then
            MessageBox.Show(i & " quotation(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshQuotations()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Toggles every tick through checkevent. The checkbox handler is detached because checkevent
    ''' sets SelectAllCheckBox.Checked, which would otherwise run checkevent again and undo the
    ''' toggle.
    ''' </summary>
    Private Sub SelectAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        QuotationGrid.CurrentCell = QuotationGrid.Rows(QuotationGrid.CurrentCell.RowIndex).Cells(1)
        QuotationGrid.ClearSelection()
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        checkevent()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' Toggles on allselect, not on the checkbox. When False it ticks the SelectAll cell of every
    ''' row and sets allselect and the box to True; when True it unticks every row and sets both to
    ''' False. On an empty grid only the flag and box change.
    ''' </summary>
    Private Sub checkevent()
        Dim i As Integer = 0
        If allselect = True Then
            GoTo uncheck
        End If
        While i < QuotationGrid.RowCount
            QuotationGrid.Rows(i).Cells("SelectAll").Value = True
            i += 1
        End While
        allselect = True
        SelectAllCheckBox.Checked = True
        Exit Sub
uncheck:
        While i < QuotationGrid.RowCount
            QuotationGrid.Rows(i).Cells("SelectAll").Value = False
            i += 1
        End While
        SelectAllCheckBox.Checked = False
        allselect = False
    End Sub

    ''' <summary>
    ''' The box's new state is not read: checkevent flips allselect and sets Checked to match, which
    ''' is the value the click already gave as long as allselect agreed with the box.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        QuotationGrid.CurrentCell = QuotationGrid.Rows(QuotationGrid.CurrentCell.RowIndex).Cells(1)
        QuotationGrid.ClearSelection()
        checkevent()
    End Sub

    ''' <summary>
    ''' Exports the rows as currently shown to an .xlsx file through EPPlus after a confirmation,
    ''' then opens it. Nothing happens when notallow is set.
    ''' </summary>
    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If notallow = True Then
            Exit Sub
        End If
        Dim result As DialogResult = MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim dtnew As New DataTable
        ' DefaultView.ToTable copies the rows in the view's current order, so the sheet follows
        ' the grid's sort.
        dtnew = dt.DefaultView.ToTable()

        ' SNo is placed first and numbered in that order. Id, isClosed and ShowStatus are dropped;
        ' isRecurring is not, so after the reordering below it ends up last, in column M, under
        ' its column name.
        dtnew.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        dtnew.Columns.Remove("Id")
        dtnew.Columns.Remove("isClosed")
        dtnew.Columns.Remove("ShowStatus")
        Dim idx As Integer = 0
        ' counter is a String; += 1 converts it to a number and back, so it goes "1", "2", "3".
        Dim counter As String = 1
        For Each row As DataRow In dtnew.Rows
            dtnew.Rows(idx)("SNo") = counter
            counter += 1
            idx += 1
        Next

        'Reorder the columns to our need
        idx = 0
        ' These ordinals fix columns A to L. Excel column numbers below are the ordinal plus one:
        ' TranDate at 4 is column 5, TotalAmount at 10 is column 11, ValidTill at 11 is column 12.
        dtnew.Columns("Status").SetOrdinal(1)
        dtnew.Columns("QuotationType").SetOrdinal(2)
        dtnew.Columns("QuotationNo").SetOrdinal(3)
        dtnew.Columns("TranDate").SetOrdinal(4)
        dtnew.Columns("ClientName").SetOrdinal(5)
        dtnew.Columns("MobileNo").SetOrdinal(6)
        dtnew.Columns("Address").SetOrdinal(7)
        dtnew.Columns("ClientGSTIN").SetOrdinal(8)
        dtnew.Columns("State").SetOrdinal(9)
        dtnew.Columns("TotalAmount").SetOrdinal(10)
        dtnew.Columns("ValidTill").SetOrdinal(11)

        Try

            'Create the worksheet
            Dim p As New ExcelPackage()
            Dim ws As ExcelWorksheet = p.Workbook.Worksheets.Add("Quotations")

            'Load the datatable into the sheet, starting from the cell A1. Print the column names on row 1
            ws.Cells("A1").LoadFromDataTable(dtnew, True)

            'Calibri Font for whole sheet
            ws.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
            'Format the header row
            '------------------------------
            ''Set Date format
            ws.Column(5).Style.Numberformat.Format = "dd-MMM-yy"
            ' Columns 5 and 12 hold TranDate and ValidTill, and column 11 holds TotalAmount, by
            ' the ordinals set above.
            ws.Column(12).Style.Numberformat.Format = "dd-MMM-yy"

            'Set Currency
            ws.Column(11).Style.Numberformat.Format = "0.00"
            ws.Column(1).Width = 15
            ws.Column(2).Width = 15
            ws.Column(3).Width = 15
            ws.Column(4).Width = 15
            ws.Column(5).Width = 15
            ws.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Column(6).Width = 40
            ws.Column(7).Width = 15
            ws.Column(8).Width = 40
            ws.Column(9).Width = 15
            ws.Column(10).Width = 25
            ws.Column(11).Width = 15
            ws.Column(12).Width = 15
            '------------------------------------
            ws.Cells("A1").Value = "SNo."
            ' Row 1 first holds the DataTable column names from LoadFromDataTable; these lines
            ' overwrite A1 to L1 with display titles.
            ws.Cells("B1").Value = "Status"
            ws.Cells("C1").Value = "Type"
            ws.Cells("D1").Value = "Quotation No."
            ws.Cells("E1").Value = "Date"
            ws.Cells("F1").Value = "Customer Name"
            ws.Cells("G1").Value = "Contact No."
            ws.Cells("H1").Value = "Address"
            ws.Cells("I1").Value = "GSTIN"
            ws.Cells("J1").Value = "State"
            ws.Cells("K1").Value = "Total Amount"
            ws.Cells("L1").Value = "Valid Till"

            ' A1:XFD1 spans the whole first row, XFD being the last column of an .xlsx sheet.
            Dim r As ExcelRange = ws.Cells("A1:XFD1")
            r.Style.Font.Bold = True
            r.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            r.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            r.Style.Fill.PatternType = ExcelFillStyle.Solid
            r.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

            Dim fd As New SaveFileDialog
            ' The suggested name carries the searched range with underscores, as
            ' Quotations_dd_MM_yyyy_to_dd_MM_yyyy.
            Dim stfrom As String = Format(sstartdate, "dd-MM-yyyy").Replace("-", "_")
            Dim stto As String = Format(senddate, "dd-MM-yyyy").Replace("-", "_")

            fd.FileName = "Quotations_" & stfrom & "_to_" & stto
            fd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            fd.FilterIndex = 1

            If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' File.Create makes or empties the file and is closed at once; WriteAllBytes then
                ' writes the whole package. Process.Start opens the saved file with its associated
                ' program.
                Dim FS As System.IO.FileStream = System.IO.File.Create(fd.FileName)
                FS.Close()
                System.IO.File.WriteAllBytes(fd.FileName, p.GetAsByteArray())
                FS.Dispose()
                Cursor = Cursors.Default
                System.Diagnostics.Process.Start(fd.FileName)
            End If

            Cursor = Cursors.Default

            'Dispose all the objects to avoid memory leaks
            r.Dispose()
            ws.Dispose()
            p.Dispose()

        Catch ex As Exception
            ' Any failure while building or saving the workbook shows a generic message; the
            ' cursor is reset to default on every path.
            Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub
End Class
