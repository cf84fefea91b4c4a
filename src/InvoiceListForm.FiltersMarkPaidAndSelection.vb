' Lists sale invoices in ResultsGrid and handles what the user does with them: filtering by
' period, date and keyword, printing, cloning, and marking invoices paid or deleting them, one at
' a time or in a batch. Almost every filter change ends in RefreshInvoices, and the date handlers
' detach one another while they set values so that a single change leads to a single refresh.
' Batch actions walk the rows whose column 0 checkbox is ticked and call the single-invoice
' routine with confirm False. They learn each outcome from the _markPaidFailed or _invoiceDeleted
' field. Grid positions carry meaning: column 5 holds the customer name, column 11 the invoice Id
' and column 13 the status cell.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceListForm
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Set in HandleShown when an admin lacks the "report.export" role; the grid has already been
  ''' limited to single-cell selection with clipboard copy off.
  ''' </summary>
  Dim _exportRestricted As Boolean
  ''' <summary>
  ''' Tracks the last state ToggleSelectAll applied, which decides the next toggle, rather than
  ''' SelectCheckBox2.Checked.
  ''' </summary>
  Dim _allSelected As Boolean
  ''' <summary>
  ''' Set True only on a failure path in MarkInvoicePaid and never cleared there, so a batch caller
  ''' must reset it to False before each call.
  ''' </summary>
  Dim _markPaidFailed As Boolean
  ''' <summary>
  ''' Read by the batch delete loop after each DeleteInvoice call and reset to False before each
  ''' one.
  ''' </summary>
  Dim _invoiceDeleted As Boolean

  ''' <summary>
  ''' When the role is missing, the restriction applies only in admin mode. The menu caption is
  ''' "Print" when the print invoice type contains "mm" or the form runs for point of sale.
  ''' HandlePrintClick routes on the same two conditions.
  ''' </summary>
  Private Sub HandleShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    If AccessControl.IsAdminMode = True Then
      If AccessControl.IsRoleValid("report.export") = False Then

        ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
        ResultsGrid.MultiSelect = False
        ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
        _exportRestricted = True

        HintToolTip.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")

      End If
    End If

    KeywordTextBox.Focus()

    If BillingData.GetPrintInvoiceType("").Contains("mm") = True Then
      PrintExportEmailMenuItem.Text = "Print"
    ElseIf _callerMode = "PoS" OrElse My.Forms.DashboardForm.BusinessType = "Point of Sale" Then
      PrintExportEmailMenuItem.Text = "Print"
    Else
      PrintExportEmailMenuItem.Text = "Print / Export / Email"
    End If

    LoadPrintSettings()
  End Sub

  ''' <summary>
  ''' Enter runs the same path as clicking SearchButton. Setting Handled stops the key from reaching
  ''' the text box's default handling.
  ''' </summary>
  Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeywordTextBox.KeyDown
    If e.KeyCode = Keys.Enter Then
      SearchButton.PerformClick()
      e.Handled = True
    End If
  End Sub

  ''' <summary>
  ''' Closing is refused while either worker runs. The form is disabled and _closeAfterPrint is set
  ''' instead. If both are busy, only LoadGridWorker is asked to cancel on this attempt.
  ''' </summary>
  Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
      _closeAfterPrint = True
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
  ''' The banner stays until the next MessageTimer tick, after which HideSuccessMessage hides it.
  ''' </summary>
  Sub ShowSuccessMessage(ByVal message As String)
    MessagePanel.Visible = True
    MessagePanel.BackColor = Color.LightGreen
    MessageLabel.ForeColor = Color.Black
    MessageLabel.Text = message
    MessageTimer.Enabled = True
  End Sub

  ''' <summary>
  ''' Turning the timer off here makes each ShowSuccessMessage call produce exactly one tick.
  ''' </summary>
  Private Sub HideSuccessMessage(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessageTimer.Tick
    MessagePanel.Visible = False
    MessageTimer.Enabled = False
  End Sub

  ''' <summary>
  ''' Column 2 of the current row picks the document type. A current cell is required, or the row
  ''' lookup fails.
  ''' </summary>
  Private Sub HandlePrintClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintExportEmailMenuItem.Click
    If ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString = "Bill of Supply" Then
      My.Forms.DashboardForm.DocumentType = "BILL OF SUPPLY"
    Else
      My.Forms.DashboardForm.DocumentType = "INVOICE"
    End If
    My.Forms.DashboardForm.DocumentNumber = _selectedInvoiceId
    ' On the preview paths the id is handed straight to InvoicePrintPreview, and the dashboard's
    ' number and type are blanked once Show returns. If the preview is already open, nothing is
    ' shown and the values set above stay in place.
    If _callerMode = "PoS" OrElse My.Forms.DashboardForm.BusinessType = "Point of Sale" Then
      If My.Forms.InvoicePrintPreview.Visible = False Then
        My.Forms.InvoicePrintPreview._saleInvoiceId = _selectedInvoiceId
        My.Forms.InvoicePrintPreview.Show(Me)
        My.Forms.DashboardForm.DocumentNumber = String.Empty
        My.Forms.DashboardForm.DocumentType = String.Empty
      End If
    Else
      If BillingData.GetPrintInvoiceType("").Contains("mm") = True Then
        If My.Forms.InvoicePrintPreview.Visible = False Then
          My.Forms.InvoicePrintPreview._saleInvoiceId = _selectedInvoiceId
          My.Forms.InvoicePrintPreview.Show(Me)
          My.Forms.DashboardForm.DocumentNumber = String.Empty
          My.Forms.DashboardForm.DocumentType = String.Empty
        End If
      Else
        ' This path leaves DocumentNumber and DocumentType set on the dashboard for
        ' PrintPreviewForm2.
        Me.Cursor = Cursors.WaitCursor
        If My.Forms.PrintPreviewForm2.Visible = False Then
          My.Forms.PrintPreviewForm2.Show(Me)
        End If
        Me.Cursor = Cursors.Default
      End If
    End If
  End Sub

  ''' <summary>
  ''' The status comes from dt.DefaultView at the grid's row index, so the grid rows must follow the
  ''' view's order. The OVERDUE check runs after the exact matches and overrides them. Any other
  ''' status leaves the cell's colour as it was.
  ''' </summary>
  Private Sub FormatStatusCell(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting
    If e.RowIndex >= 0 AndAlso e.RowIndex <= dt.Rows.Count - 1 Then
      Dim rowView As DataRowView = dt.DefaultView(e.RowIndex)
      Select Case rowView("Status").ToString
        Case "UNPAID"
          ResultsGrid.Rows(e.RowIndex).Cells(13).Style.ForeColor = Color.Red
        Case "PAID"
          ResultsGrid.Rows(e.RowIndex).Cells(13).Style.ForeColor = Color.Green
      End Select
      If rowView("Status").ToString.Contains("OVERDUE") Then
        ResultsGrid.Rows(e.RowIndex).Cells(13).Style.ForeColor = Color.OrangeRed
      End If
    End If
  End Sub

  Private Sub HandleMarkPaidClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarkAsPaidMenuItem.Click
    If ResultsGrid.CurrentCell.RowIndex >= 0 Then
      ' Also stores the id in _selectedInvoiceId, the field that the print and clone handlers use.
      _selectedInvoiceId = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(11).Value.ToString
      MarkInvoicePaid(_selectedInvoiceId, ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
    End If
  End Sub

  ''' <summary>
  ''' Sets one invoice's Status to "PAID" and stamps UpdatedBy with Defaults.CompanyName and
  ''' UpdatedOn with Now. With confirm True it asks first, reports the result and refreshes the
  ''' list. With confirm False it stays silent on success, leaving summaries to the batch caller.
  ''' </summary>
  Private Sub MarkInvoicePaid(ByVal invoiceId As String, ByVal customerName As String, ByVal confirm As Boolean)
    If UserRights.IsAllowed("invoice", "Update") = False Then
      MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    Else

      If confirm = True Then

        ' Button2, the "No" button, is the default, so pressing Enter does not apply the change.
        If MessageBox.Show(String.Format("Are you sure to mark selected invoice from '{0}' as 'PAID'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. This will only mark invoice as paid and do not add any new account entry in ledger (if applicable).", customerName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
          Exit Sub
        End If

      End If

      ' The command runs on the shared _connection inside this transaction. Every exit path below
      ' closes that connection again.
      _connection.Open()
      Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
      Dim query As String = String.Empty
      query = "UPDATE SaleInvoices SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

      Using connection As New SqlCeConnection(_connectionString)
        Using command As New SqlCeCommand
          command.Transaction = transaction
          command.Connection = _connection
          command.CommandType = CommandType.Text
          command.CommandText = query
          With command
            .Parameters.AddWithValue("@Id", invoiceId)
            .Parameters.AddWithValue("@Status", "PAID")
            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
          End With
          Try
            command.ExecuteNonQuery()
          Catch ex As Exception
            Try
              transaction.Rollback()
            Catch rollbackEx As Exception
              ' When the rollback itself fails, this branch reports, closes the connection and
              ' exits without running the outer failure steps below.
              DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "Mark Invoice 1 RB")
              If _connection.State = ConnectionState.Open Then
                _connection.Close()
              End If
              _markPaidFailed = True
              MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
              Exit Sub
            End Try
            If _connection.State = ConnectionState.Open Then
              _connection.Close()
            End If
            _markPaidFailed = True
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Mark Invoice 1")
            Exit Sub
          End Try
        End Using
      End Using
      Try
        ' Commit sits outside the command's Using blocks, after the parameters and command have
        ' been disposed. CommitMode.Immediate flushes the change to the database file at commit
        ' time.
        transaction.Commit(CommitMode.Immediate)
      Catch ex As Exception
        _connection.Close()
        _markPaidFailed = True
        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' Here the logged text is clamped with Math.Min. For a 120-character message, Substring(0,
        ' 120) takes all of it.
        DatabaseLogging.LogEvent(ex.ToString.Substring(0, Math.Min(250, ex.ToString.Length)), "Error", "Mark Invoice 2")
        Exit Sub
      End Try
      If _connection.State = ConnectionState.Open Then
        _connection.Close()
      End If


      ' The success log entry is written for both single and batch calls.
      DatabaseLogging.LogEvent(String.Format("Invoice from '{0}' marked paid successfully, ID : {1}", customerName, invoiceId), "User", "Mark Invoice")

      If confirm = True Then
        MessageBox.Show(String.Format("Sale Invoice From '{0}' Marked 'PAID' Successfully!!", customerName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        RefreshInvoices()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Clones the invoice held in _selectedInvoiceId. "General" opens InvoiceForm2 and "Professional"
  ''' opens InvoiceForm. Any other business type does nothing, and an editor that is already visible
  ''' is left as is.
  ''' </summary>
  Private Sub HandleCloneClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateInvoiceCloneMenuItem2.Click
    Select Case My.Forms.DashboardForm.BusinessType
      Case "General"
        If My.Forms.InvoiceForm2.Visible = False Then
          My.Forms.DashboardForm.DocumentNumber = _selectedInvoiceId
          My.Forms.DashboardForm.CallerForm = "Invoice Clone"
          My.Forms.InvoiceForm2.Show(Me)
        End If
      Case "Professional"
        If My.Forms.InvoiceForm.Visible = False Then
          My.Forms.DashboardForm.DocumentNumber = _selectedInvoiceId
          My.Forms.DashboardForm.CallerForm = "Invoice Clone"
          My.Forms.InvoiceForm.Show(Me)
        End If
    End Select
  End Sub

  Private Sub HandleDateRangeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PeriodComboBox2.SelectedIndexChanged

    ' The picker handlers are detached while the preset writes both dates; otherwise each write
    ' would force the period combo back to index 9 and trigger its own refresh.
    RemoveHandler ToDatePicker2.ValueChanged, AddressOf HandleToDateChanged
    RemoveHandler FromDatePicker2.ValueChanged, AddressOf HandleFromDateChanged

    Select Case PeriodComboBox2.SelectedItem
      Case "Today"
        FromDatePicker2.Value = Now
        ToDatePicker2.Value = Now
      Case "Yesterday"
        FromDatePicker2.Value = AppUtilities.AddDaysTo(Now, -1)
        ToDatePicker2.Value = AppUtilities.AddDaysTo(Now, -1)
      Case "This week"
        ' (DayOfWeek + 6) Mod 7 counts days back to Monday. Wednesday (3) gives 2, Monday (1)
        ' gives 0 and Sunday (0) gives 6.
        FromDatePicker2.Value = Now.AddDays(-((CInt(System.DateTime.Now.DayOfWeek) + 6) Mod 7))
        ToDatePicker2.Value = Now
      Case "Last 7 days"
        FromDatePicker2.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker2.Value = Now
      Case "Last 14 days"
        FromDatePicker2.Value = AppUtilities.AddDaysTo(Now, -14)
        ToDatePicker2.Value = Now
      Case "This month"
        ' Months below 10 get a leading zero so the string fits "MM". Month 4 becomes "04/01/"
        ' followed by the year. The en-US culture fixes how the string is parsed.
        If Now.Month < 10 Then
          FromDatePicker2.Value = DateTime.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
        Else
          FromDatePicker2.Value = DateTime.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
        End If

        ToDatePicker2.Value = Now
      Case "Last 30 days"
        FromDatePicker2.Value = AppUtilities.AddDaysTo(Now, -30)
        ToDatePicker2.Value = Now
      Case "Last month"
        ' In January, the last month is December of the previous year.
        If Now.Month - 1 = 0 Then
          FromDatePicker2.Value = DateTime.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
        Else
          If Now.Month - 1 < 10 Then
            FromDatePicker2.Value = DateTime.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
          Else
            FromDatePicker2.Value = DateTime.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
          End If
        End If

        ' Going back Now.Day + 1 days always lands in the previous month, since stepping back Day
        ' days reaches its last day. For example, the 15th goes back 16 days. That date is passed
        ' to AppUtilities.GetLastDayOfMonth.
        ToDatePicker2.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-Now.Day - 1))
      Case "This year"
        FromDatePicker2.Value = DateTime.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))

        ToDatePicker2.Value = Now
      ' Any other item changes neither date but still refreshes below.
      Case Else
    End Select

    AddHandler ToDatePicker2.ValueChanged, AddressOf HandleToDateChanged
    AddHandler FromDatePicker2.ValueChanged, AddressOf HandleFromDateChanged

    RefreshInvoices()
  End Sub

  Private Sub HandleSearchTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeywordTextBox.TextChanged
    ' MaskLabel2 acts as a placeholder while the box is empty. Clicking it moves focus to the box
    ' through FocusSearchBox.
    If KeywordTextBox.Text = "" Then
      MaskLabel2.Visible = True
    Else
      MaskLabel2.Visible = False
    End If
  End Sub

  Private Sub HandleRefreshClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchButton.Click
    RefreshInvoices()
  End Sub

  ''' <summary>
  ''' A manual date switches the combo to index 9 with its handler detached, so the preset logic
  ''' does not overwrite the date just chosen.
  ''' </summary>
  Private Sub HandleToDateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToDatePicker2.ValueChanged
    RemoveHandler PeriodComboBox2.SelectedIndexChanged, AddressOf HandleDateRangeChanged
    PeriodComboBox2.SelectedIndex = 9
    AddHandler PeriodComboBox2.SelectedIndexChanged, AddressOf HandleDateRangeChanged
    RefreshInvoices()
  End Sub

  Private Sub HandleFromDateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FromDatePicker2.ValueChanged
    RemoveHandler PeriodComboBox2.SelectedIndexChanged, AddressOf HandleDateRangeChanged
    PeriodComboBox2.SelectedIndex = 9
    AddHandler PeriodComboBox2.SelectedIndexChanged, AddressOf HandleDateRangeChanged
    RefreshInvoices()
  End Sub

  Private Sub FocusSearchBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskLabel2.Click
    KeywordTextBox.Focus()
  End Sub

  ''' <summary>
  ''' Focus returns to the keyword box after the refresh.
  ''' </summary>
  Private Sub HandleFilterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterComboBox2.SelectedIndexChanged
    RefreshInvoices()
    KeywordTextBox.Focus()
  End Sub

  ''' <summary>
  ''' Deletes every row ticked in column 0. The passcode dialog is required only when the
  ''' dashboard's ApprovalCode is non-empty, and cancelling it aborts before any row is touched.
  ''' </summary>
  Private Sub HandleDeleteLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DeleteLink2.LinkClicked
    If UserRights.IsAllowed("invoice", "Delete") = False Then
      MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    Else
      If MessageBox.Show(String.Format("Are you sure to delete selected invoice(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
        Exit Sub
      Else
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
          If New PasscodeForm().ShowDialog() = DialogResult.OK Then

          Else
            Exit Sub
          End If
        End If

        ' Moving the current cell off the checkbox column ends any pending checkbox edit, so the
        ' loop reads committed values.
        ResultsGrid.CurrentCell = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(1)
        ResultsGrid.ClearSelection()

        Dim count As Integer = 0
        Dim invoiceId = String.Empty

        For Each row As DataGridViewRow In ResultsGrid.Rows

          If Convert.ToBoolean(row.Cells(0).Value) Then
            invoiceId = row.Cells(11).Value.ToString
            _invoiceDeleted = False
            DeleteInvoice(invoiceId, row.Cells(5).Value.ToString, False)
            ' Only rows for which DeleteInvoice left _invoiceDeleted True are counted.
            If _invoiceDeleted Then count += 1
          End If

        Next

        ' A zero count shows the "select records first" message whether nothing was ticked or
        ' every delete failed.
        If count > 0 Then
          MessageBox.Show(count & " invoice(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
          RefreshInvoices()
          My.Forms.DashboardForm.RefreshSummary()
        Else
          MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Batch form of MarkInvoicePaid. A single confirmation covers all ticked rows, and each call
  ''' runs with confirm False so no per-invoice dialogs or refreshes appear.
  ''' </summary>
  Private Sub HandleMarkPaidLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PaidLink.LinkClicked
    If UserRights.IsAllowed("invoice", "Update") = False Then
      MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    Else
      If MessageBox.Show(String.Format("Are you sure to mark selected invoice(s) as 'PAID'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. This will only mark invoice as paid and do not add any new account entry in ledger (if applicable).", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
        Exit Sub
      Else

        ResultsGrid.CurrentCell = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(1)
        ResultsGrid.ClearSelection()

        Dim count As Integer = 0
        Dim invoiceId = String.Empty

        For Each row As DataGridViewRow In ResultsGrid.Rows

          If Convert.ToBoolean(row.Cells(0).Value) Then
            invoiceId = row.Cells(11).Value.ToString
            _markPaidFailed = False
            MarkInvoicePaid(invoiceId, row.Cells(5).Value.ToString, False)
            ' A row counts as done unless that call set _markPaidFailed.
            If Not _markPaidFailed Then count += 1
          End If

        Next

        If count > 0 Then
          MessageBox.Show(count & " invoice(s) marked 'PAID' successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
          RefreshInvoices()
          My.Forms.DashboardForm.RefreshSummary()
        Else
          MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' The checkbox handler is detached because ToggleSelectAll sets SelectCheckBox2.Checked, which
  ''' would otherwise toggle the rows a second time.
  ''' </summary>
  Private Sub HandleSelectAllLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SelectLink2.LinkClicked

    ResultsGrid.CurrentCell = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(1)
    ResultsGrid.ClearSelection()

    RemoveHandler SelectCheckBox2.CheckedChanged, AddressOf HandleSelectAllChecked

    ToggleSelectAll()

    AddHandler SelectCheckBox2.CheckedChanged, AddressOf HandleSelectAllChecked
  End Sub

  ''' <summary>
  ''' Flips the "SelectAll" cell of every row based on _allSelected, then brings the checkbox and
  ''' the field into line. With no rows, only the flag and the checkbox change.
  ''' </summary>
  Private Sub ToggleSelectAll()

    Dim index As Integer = 0

    If _allSelected = True Then
      While index < ResultsGrid.RowCount
        ResultsGrid.Rows(index).Cells("SelectAll").Value = False
        index = index + 1
      End While
      SelectCheckBox2.Checked = False
      _allSelected = False
      Exit Sub
    End If

    While index < ResultsGrid.RowCount
      ResultsGrid.Rows(index).Cells("SelectAll").Value = True
      index = index + 1
    End While

    _allSelected = True
    SelectCheckBox2.Checked = True

  End Sub

  ''' <summary>
  ''' When the user ticks the box, ToggleSelectAll assigns the value Checked already holds. As long
  ''' as _allSelected agrees with the box, no further CheckedChanged event follows.
  ''' </summary>
  Private Sub HandleSelectAllChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectCheckBox2.CheckedChanged

    ResultsGrid.CurrentCell = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(1)
    ResultsGrid.ClearSelection()

    ToggleSelectAll()
  End Sub

End Class
