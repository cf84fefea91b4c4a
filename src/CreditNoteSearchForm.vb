' Searches saved credit notes by date range, note type and an optional keyword, lists them in a
' grid, and lets the user open, print, delete (one or all ticked rows) and export them to an Excel
' workbook. StartSearch copies the filter controls into fields on the UI thread and starts
' LoadGridWorker; DoWork builds the query and fills resultTable in the background, and
' RunWorkerCompleted binds that table to the grid and shows the total. The period list and the two
' date pickers each start a search, detaching one another's handlers while they change values so
' one user action runs one search. DeleteCreditNote removes a note and its related rows in a
' single transaction on the shared conn field and reports the outcome through lastDeleteDone. A
' close requested during a load is cancelled and finished by the completion handler.
Imports System.ComponentModel
Imports System.IO
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class CreditNoteSearchForm

    ''' <summary>
    ''' Read once when the form is created; both the shared delete connection and each background
    ''' search connection use it.
    ''' </summary>
    Dim connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Used only by DeleteCreditNote, which opens it, runs its transaction on it and closes it. The
    ''' background search opens its own connection instead of this one.
    ''' </summary>
    Dim conn As SqlCeConnection = New SqlCeConnection(connectionString)
    ''' <summary>
    ''' Replaced with a new table by every search in DoWork. It is bound to the grid, summed for the
    ''' total and copied for the Excel export.
    ''' </summary>
    Dim resultTable As DataTable
    ''' <summary>
    ''' Id of the note the user last clicked or acted on, read from grid cell 12. It is passed to
    ''' other forms through DashboardForm.DocumentNumber.
    ''' </summary>
    Friend _selectedNoteId As String = String.Empty
    Friend _pendingNoteId As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a close arrives during a load; RunWorkerCompleted checks it first
    ''' and closes instead of binding results.
    ''' </summary>
    Dim closeRequested As Boolean = False
    ''' <summary>
    ''' Keeps the caller name taken from DashboardForm.CallerForm in Load, after the shared value
    ''' has been cleared.
    ''' </summary>
    Dim callerName As String = String.Empty
    ''' <summary>
    ''' The keyword, note type and date fields are a copy of the filter controls made by
    ''' StartSearch, so DoWork reads fields rather than controls from its worker thread.
    ''' </summary>
    Dim searchKeyword As String = String.Empty
    Dim noteTypeFilter As String = String.Empty
    Dim fromDate As Date
    Dim toDate As Date
    ''' <summary>
    ''' Set in Shown when the user lacks the export role; the Excel button then does nothing.
    ''' </summary>
    Dim exportDisabled As Boolean = False
    ''' <summary>
    ''' Tracks whether ToggleSelectAll last ticked or unticked every row, and so decides what its
    ''' next call does.
    ''' </summary>
    Dim allSelected As Boolean = False
    ''' <summary>
    ''' False at the start of every DeleteCreditNote call and True only after its commit, so the
    ''' bulk delete counts only notes that were actually removed.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False

    Private Sub CreditNoteSearchForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Uses the icon embedded in the running executable as the window icon.
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Check if current user has proper permissions.
        If UserRights.IsAllowed("sale_credit_note", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close() : Exit Sub
        End If

        MessagePanel.Visible = False

        ResultGrid.RowTemplate.Height = 35

        ' Sets the shared label OrderDocumentBuilder uses for the item identifier. Any value not
        ' listed here, including an empty one, falls back to "S/N :".
        Select Case Defaults.SerialLabel
            Case "Part No"
                OrderDocumentBuilder._notes = "Part No. :"
            Case "Barcode"
                OrderDocumentBuilder._notes = "Barcode :"
            Case "Batch No"
                OrderDocumentBuilder._notes = "Batch No. :"
            Case Else
                OrderDocumentBuilder._notes = "S/N :"
        End Select

        ' Remember which form opened this one
        If DashboardForm.CallerForm <> String.Empty Then
            ' The shared caller name is read and then cleared, so it cannot be picked up by the
            ' next form that opens.
            callerName = DashboardForm.CallerForm
            DashboardForm.CallerForm = String.Empty
        End If
        If DashboardForm.DocumentType <> "Dashboard Search" Then
            ' The filter handler is detached while index 0 is set, so that change does not start a
            ' search. The period index set next fires the period handler, which fills both dates
            ' and runs the first search, unless the list is already at index 3.
            RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
            FilterComboBox.SelectedIndex = 0

            PeriodComboBox.SelectedIndex = 3
            AddHandler FilterComboBox.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
        Else
            ' Check if any search string is left searched before
            If DashboardForm.DocumentNumber <> String.Empty Then
                ' A dashboard search fills the keyword box and searches at once. The shared type
                ' and number are cleared only on this path; when no number was passed, no search
                ' runs on load.
                KeywordTextBox.Text = DashboardForm.DocumentNumber
                ' clear the search string so that it should not interfere the later popups
                DashboardForm.DocumentType = String.Empty
                DashboardForm.DocumentNumber = String.Empty

                StartSearch()
            End If
        End If

    End Sub

    Private Sub LoadGridWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork
        ' Runs on the background thread started by StartSearch. It reads only the fields
        ' StartSearch filled and writes resultTable, which RunWorkerCompleted then binds on the UI
        ' thread.
        Dim query As String = String.Empty
        ' Without a keyword, the note header table is queried alone. The four branches differ only
        ' in the NoteType condition, and any filter value other than the three named ones leaves
        ' the type unrestricted.
        If searchKeyword = String.Empty Then
            '' Check if user opt for no word search
            Select Case noteTypeFilter
                Case "GST"
                    ' The grid gets its columns from this select list, and other handlers read
                    ' cells 6 and 12 and format columns 11 and 12 by position. Changing the list
                    ' or its order therefore changes what those indexes point at.
                    query = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from CreditNotes where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and NoteType = 'GST' Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    query = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from CreditNotes where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and NoteType = 'Non GST' Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    query = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from CreditNotes where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and NoteType = 'Bill of Supply' Order By TranDate Desc, Id Desc"
                Case Else
                    query = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from CreditNotes where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate Order By TranDate Desc, Id Desc"
            End Select
        Else
            '' Search for the keyword
            Select Case noteTypeFilter
                Case "GST"
                    ' With a keyword, notes are joined to their particulars so item names and
                    ' descriptions can match as well. A note appears once per matching particulars
                    ' row, and a note with no particulars rows is not returned by this query.
                    query = "SELECT SR.NoteType, SR.NoteNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from CreditNotes AS SR, CreditNoteParticulars AS SP WHERE SR.Id = SP.NoteTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.NoteType = 'GST' and ("
                Case "Non GST"
                    query = "SELECT SR.NoteType, SR.NoteNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from CreditNotes AS SR, CreditNoteParticulars AS SP WHERE SR.Id = SP.NoteTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.NoteType = 'Non GST' and ("
                Case "Bill of Supply"
                    query = "SELECT SR.NoteType, SR.NoteNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from CreditNotes AS SR, CreditNoteParticulars AS SP WHERE SR.Id = SP.NoteTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.NoteType = 'Bill of Supply' and ("
                Case Else
                    query = "SELECT SR.NoteType, SR.NoteNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from CreditNotes AS SR, CreditNoteParticulars AS SP WHERE SR.Id = SP.NoteTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and ("
            End Select
            ' Closes the bracket that each branch above leaves open after "and (". Ordering by
            ' date and then by Id keeps all rows of one note next to each other, which the
            ' duplicate removal below depends on.
            query = query & "SR.InvoiceNo like @SearchWord or SR.ClientName like @SearchWord or SR.MobileNo like @SearchWord or SR.NoteNo like @SearchWord or SP.ItemName like @SearchWord or SP.Description like @SearchWord or SR.Remarks like @SearchWord) Order By SR.TranDate, SR.Id Desc"
        End If

        ' A fresh connection for each search, disposed by Using, so the worker thread never shares
        ' conn with a delete running on the UI thread.
        Using conncreditnotesearch As SqlCeConnection = New SqlCeConnection(connectionString)
            Using command As SqlCeCommand = New SqlCeCommand(query, conncreditnotesearch)
                command.Parameters.AddWithValue("FromDate", fromDate)
                command.Parameters.AddWithValue("ToDate", toDate)
                ' The search word is always added, even for queries that do not use it. Wrapping
                ' it in % matches any substring: the keyword "45" becomes "%45%". Any % or _ the
                ' user types also acts as a wildcard.
                command.Parameters.AddWithValue("@SearchWord", "%" & searchKeyword & "%")
                Using adapter As SqlCeDataAdapter = New SqlCeDataAdapter(command)
                    ' A new table is created on each run, so the table still bound to the grid is
                    ' not changed while this query fills.
                    resultTable = New DataTable
                    adapter.Fill(resultTable)
                End Using
            End Using
        End Using

        ' Removes the repeated rows produced by the join. Walking from the last row upwards, a row
        ' whose Id equals the Id of the row just below it is deleted. For example, Ids 7, 7, 5
        ' become 7, 5. Only adjacent repeats are removed, and walking backwards keeps RemoveAt
        ' from shifting rows that have not been visited yet.
        If searchKeyword <> String.Empty Then
            Dim creditnoteid As String = String.Empty
            For r As Integer = resultTable.Rows.Count - 1 To 0 Step -1
                If creditnoteid = String.Empty Then
                    creditnoteid = resultTable.Rows.Item(r).Item("Id")
                ElseIf creditnoteid = resultTable.Rows.Item(r).Item("Id").ToString Then
                    resultTable.Rows.RemoveAt(r)
                Else
                    creditnoteid = resultTable.Rows.Item(r).Item("Id").ToString
                End If
            Next
        End If

    End Sub

    Private Sub LoadGridWorker_RunWorkerCompleted(sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted
        '' If the form was asked to close while the query was running then close it now
        If closeRequested = True Then
            ' FormClosing cancelled the close while the load was running; the close is issued
            ' again here now that it has finished. DoWork never checks CancellationPending, so the
            ' form closes only after the query completes. The form is enabled first, since Mono
            ' does not close a disabled form.
            Me.Enabled = True : Me.Close() : closeRequested = False : Exit Sub
        End If

        LoadingPictureBox.Visible = False
        ' Runs on the UI thread once DoWork has finished, so the grid can be bound to the newly
        ' filled table here.
        ResultGrid.DataSource = resultTable

        ' Clears the selection the grid makes on binding, so no row looks selected before the user
        ' clicks one.
        ResultGrid.ClearSelection()

        ' Numbers in column 11 are formatted with en-IN culture settings, including its digit
        ' grouping.
        ResultGrid.Columns(11).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
        ' Column 12 holds the note id. It stays hidden, but its cells are still read whenever a
        ' row is opened, deleted or printed.
        ResultGrid.Columns(12).Visible = False

        ' With no rows, the grid and the select and delete links are hidden and the no-records
        ' image is shown instead.
        If resultTable.Rows.Count <= 0 Then
            NoRecordsPictureBox.Visible = True
            ResultGrid.Visible = False
            SelectAllCheckBox.Visible = False
            SelectAllLinkLabel.Visible = False
            DeleteLinkLabel.Visible = False
        Else
            NoRecordsPictureBox.Visible = False
            ResultGrid.Visible = True

            SelectAllCheckBox.Visible = True
            SelectAllLinkLabel.Visible = True
            DeleteLinkLabel.Visible = True
        End If

        ' StartSearch detaches this handler before every run and this line attaches it again once,
        ' so the header checkbox keeps a single subscription.
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged

        '' Display total
        Dim total As Decimal = IIf(IsDBNull(resultTable.Compute("SUM(TotalAmount)", "")), "0", resultTable.Compute("SUM(TotalAmount)", ""))
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & total.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' All searches go through here. While a load is still running, the call only shows a busy
    ''' message and the new filters are ignored.
    ''' </summary>
    Friend Sub StartSearch()
        If LoadGridWorker.IsBusy <> True Then
            ' The filter values are copied here on the UI thread, because DoWork must not read
            ' controls.
            noteTypeFilter = FilterComboBox.SelectedItem
            ' The header checkbox is unticked with its handler detached, so ToggleSelectAll does
            ' not run over the rows that are about to be replaced. RunWorkerCompleted attaches the
            ' handler again.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
            SelectAllCheckBox.Checked = False
            allSelected = False

            ' .Date drops the time of day, so both bounds are midnight values.
            fromDate = FromDatePicker.Value.Date
            toDate = ToDatePicker.Value.Date
            ' A keyword made only of spaces counts as no keyword and selects the header-only
            ' query.
            If Trim(KeywordTextBox.Text) = "" Then
                searchKeyword = String.Empty
            Else
                searchKeyword = Trim(KeywordTextBox.Text)
            End If

            ' The grid is hidden and the loading image shown until RunWorkerCompleted swaps them
            ' back.
            LoadingPictureBox.Visible = True
            NoRecordsPictureBox.Visible = False
            ResultGrid.Visible = False
            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub ResultGrid_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles ResultGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' The serial number is taken from the row index at paint time, so it stays 1-based and
            ' in order after sorting.
            ' Set only when it differs: each set repaints the row, which paints it again.
            If Not Object.Equals(ResultGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then ResultGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Any click on a data row records the row's note id. A click outside the checkbox column also
    ''' opens the row menu near the pointer, placed by converting the screen position to form
    ''' coordinates with fixed offsets.
    ''' </summary>
    Private Sub ResultGrid_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles ResultGrid.CellClick
        '' Proceed only if select row is valid not the column header
        If e.RowIndex >= 0 Then
            '' Context Menu Starts from here
            '' For upper range of x-axis in context menu
            Dim uprx As Integer = MousePosition.X - Me.Location.X - 5
            '' For lower range of y-axis in context menu
            Dim lwry As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim displaypoint As Point = New Point(uprx, lwry)

            '' Show context menu only if user selects any column other than the first one (which is select all checkbox)
            If e.ColumnIndex <> 0 Then
                RowContextMenu.Show(Me, displaypoint)
            End If

            ' Set for every column, including the checkbox column. ContextMenuStrip.Show returns
            ' at once, so the id is in place before any menu item can be clicked.
            _selectedNoteId = ResultGrid.Rows(e.RowIndex).Cells(12).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Opens the credit note form for a new note: the selected id is cleared and DocumentNumber is
    ''' left unset. The Visible check stops a second open of the same form.
    ''' </summary>
    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        ' Check if current user has proper permissions.
        If UserRights.IsAllowed("sale_credit_note", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If CreditNoteForm.Visible = False Then
            DashboardForm.CallerForm = "Credit Note Search"
            _selectedNoteId = String.Empty
            CreditNoteForm.Show(Me)
        End If
    End Sub

    Private Sub Frmcreditnotessearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, which goes through the deferred close when a load is running.
        ' PageDown moves focus into the grid.
        If e.KeyCode = Keys.Escape Then
            Me.Close() : e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            ResultGrid.Focus() : e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs the search again with the current filter values and puts focus back in the keyword box.
    ''' </summary>
    Friend Sub ResetAndSearch()
        StartSearch()
        KeywordTextBox.Focus()
    End Sub

    Private Sub Frmcreditnotessearch_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then Exit Sub
        ' Reached only when neither worker is busy; otherwise the form is kept for the close that
        ' comes later.
        resultTable = Nothing
        MyBase.Dispose()
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsMenuItem.Click
        ' Opens the note last clicked. Its id and the caller name are handed over through the
        ' shared DashboardForm fields before the form is shown.
        If CreditNoteForm.Visible = False Then
            '' credit note id needs to be passed first
            DashboardForm.DocumentNumber = _selectedNoteId
            DashboardForm.CallerForm = "Credit Note Search"
            '' Show Credit Note Menu
            CreditNoteForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the current row's note and Delete deletes it after confirmation. Both read the
    ''' row from CurrentCell, not from a click position.
    ''' </summary>
    Private Sub ResultGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles ResultGrid.KeyDown
        '' Open the credit note on Enter Key
        If e.KeyCode = Keys.Enter Then

            '' Check whether at least any cell is selected or not
            If ResultGrid.CurrentCell.RowIndex >= 0 Then
                If CreditNoteForm.Visible = False Then
                    _selectedNoteId = ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                    DashboardForm.CallerForm = "Credit Note Search"
                    DashboardForm.DocumentNumber = _selectedNoteId
                    CreditNoteForm.Show(Me)
                End If

                ' Marking Enter as handled stops the grid from also moving to the next row.
                e.Handled = True
            End If
        End If

        If e.KeyCode = Keys.Delete Then
            '' Check whether at least any cell is selected or not
            If ResultGrid.CurrentCell.RowIndex >= 0 Then
                _selectedNoteId = ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                ' True makes this a single delete: it asks for confirmation and the passcode,
                ' shows the result and refreshes the grid. Cell 6 supplies the client name used in
                ' the messages.
                DeleteCreditNote(_selectedNoteId, ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
            End If
        End If
    End Sub

    Private Sub ResultGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ResultGrid.CellDoubleClick
        '' If a valid row index is selected then open the credit note
        If e.ColumnIndex <> 0 Then
            If ResultGrid.CurrentCell.RowIndex >= 0 Then
                If CreditNoteForm.Visible = False Then
                    _selectedNoteId = ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                    DashboardForm.CallerForm = "Credit Note Search"
                    DashboardForm.DocumentNumber = _selectedNoteId
                    CreditNoteForm.Show(Me)
                End If
            End If
        End If
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteMenuItem.Click

        ' Clicking a cell makes it current, so this acts on the row the context menu was opened
        ' from.
        If ResultGrid.CurrentCell.RowIndex >= 0 Then
            _selectedNoteId = ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
            DeleteCreditNote(_selectedNoteId, ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
        End If
    End Sub

    Private Sub Frmcreditnotessearch_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        '' Disable multiselect feature in datagrid for the lite edition
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                ResultGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultGrid.MultiSelect = False
                ResultGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                exportDisabled = True
                ControlTips.SetToolTip(ExportExcelButton, "This feature is not available in the Lite Edition.")
            End If
        End If

        KeywordTextBox.Focus()
    End Sub

    '' If user press enter key in search box then click search button (trigger)
    Private Sub KeywordTextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter goes through the search button's click handler, so the keyboard and the button
            ' take the same path.
            SearchButton.PerformClick() : e.Handled = True
        End If
    End Sub

    Private Sub Frmcreditnotessearch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Either busy worker cancels the close and disables the form. closeRequested tells the
        ' load completion handler to finish the close.
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
            closeRequested = True
            '' If a query is busy then cancel the query and close the form when it completes
            If LoadGridWorker.IsBusy = True Then
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                ' The completed handler enables the form again and closes it.
                Me.Enabled = False
            ElseIf SearchWorker.IsBusy = True Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Public Sub ShowMessage(ByVal messageText As String)
        ' Shows a green status line to the user. The first MessageTimer tick hides it and stops
        ' the timer, so each message stays up for one timer interval.
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = messageText
        MessageTimer.Enabled = True
    End Sub

    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles PrintExportEmailMenuItem.Click

        '' Set Shared module value source form
        DashboardForm.DocumentType = "CREDIT NOTE"
        DashboardForm.DocumentNumber = _selectedNoteId

        ' The wait cursor covers only the opening of the preview form.
        Me.Cursor = Cursors.WaitCursor

        If PrintPreviewForm2.Visible = False Then
            PrintPreviewForm2.Show(Me)
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes one note and every related row listed below in one transaction. isdisplaymessage is
    ''' True for a single delete, which confirms, asks for the passcode, shows success and
    ''' refreshes. The bulk delete passes False, having asked once itself. The outcome is left in
    ''' lastDeleteDone.
    ''' </summary>
    Private Sub DeleteCreditNote(ByVal creditnoteid As String, ByVal clientname As String, ByVal isdisplaymessage As Boolean)
        ' Reset first, so every early exit (no rights, a No answer, a cancelled passcode, a failed
        ' step) leaves it False.
        lastDeleteDone = False


        ' Check if current user has proper permissions.
        If UserRights.IsAllowed("sale_credit_note", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If isdisplaymessage = True Then
            ' Button2, "No", is the default, so pressing Enter on the prompt does not delete
            ' anything.
            If MessageBox.Show(String.Format("Are you sure to delete credit note issued to '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", clientname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        End If
        ' Ask for the passcode if one is set (a bulk delete asked once before its loop)
        If isdisplaymessage AndAlso DashboardForm.ApprovalCode <> String.Empty Then
            Dim passcode As New PasscodeForm
            Dim passcodeResult As DialogResult = passcode.ShowDialog()
            If passcodeResult <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If

        ' noteNo stays empty when the note is not found or has no number. It is needed later to
        ' match the staff commission rows.
        Dim noteNo As String = String.Empty
        Dim noteId As String = creditnoteid

        ' Opened here and closed after the commit or after a successful rollback.
        conn.Open()
        ' Every command below joins this transaction, so nothing is saved until Commit. A failure
        ' at any step rolls back the deletes already run.
        Dim tran As SqlCeTransaction = conn.BeginTransaction()

        '' Get the Credit Note Number
        Using selectCommand As SqlCeCommand = New SqlCeCommand
            selectCommand.Transaction = tran
            selectCommand.Connection = conn
            selectCommand.CommandType = CommandType.Text
            selectCommand.CommandText = "Select StockTrackerId, NoteNo from CreditNotes where ID = @Id"
            selectCommand.Parameters.AddWithValue("@Id", noteId)

            ' The reader is disposed before the delete commands run on the same connection.
            Using reader As SqlCeDataReader = selectCommand.ExecuteReader
                If reader.Read Then
                    If Not reader.Item("NoteNo") Is DBNull.Value Then noteNo = CType(reader.Item("NoteNo"), Object).ToString
                End If
            End Using
        End Using

        '' Delete Credit Note
        Using noteCommand As SqlCeCommand = New SqlCeCommand
            noteCommand.Transaction = tran
            noteCommand.Connection = conn
            noteCommand.CommandType = CommandType.Text
            noteCommand.CommandText = "Delete from CreditNotes WHERE Id = @Id"
            noteCommand.Parameters.AddWithValue("@Id", noteId)

            Try
                ' Every delete step handles errors the same way: roll back, close the connection,
                ' show a generic error and log the first 250 characters of the exception. If the
                ' rollback itself throws, that error is logged and the method exits.
                noteCommand.ExecuteNonQuery()
            Catch deleteError As Exception
                Try
                    tran.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Delete RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If conn.State = ConnectionState.Open Then conn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(deleteError.ToString.Substring(0, 250), "Error", "CR Delete")
                Exit Sub
            End Try
        End Using

        '' Delete Credit Note Items
        Using command As SqlCeCommand = New SqlCeCommand
            command.Transaction = tran
            command.Connection = conn
            command.CommandType = CommandType.Text
            ' Line items are linked to the note through NoteTranId.
            command.CommandText = "Delete from CreditNoteParticulars WHERE NoteTranId = @Id"
            command.Parameters.AddWithValue("@Id", noteId)

            Try
                command.ExecuteNonQuery()
            Catch deleteError As Exception
                Try
                    tran.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Delete 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If conn.State = ConnectionState.Open Then conn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(deleteError.ToString.Substring(0, 250), "Error", "CR Delete 2")
                Exit Sub
            End Try
        End Using

        '' Delete SubTotal
        Using subTotalCommand As SqlCeCommand = New SqlCeCommand
            subTotalCommand.Transaction = tran
            subTotalCommand.Connection = conn
            subTotalCommand.CommandType = CommandType.Text
            ' Subtotal rows are also keyed by NoteTranId.
            subTotalCommand.CommandText = "Delete from CreditNoteSubTotals WHERE NoteTranId = @Id"
            subTotalCommand.Parameters.AddWithValue("@Id", noteId)

            Try
                subTotalCommand.ExecuteNonQuery()
            Catch deleteError As Exception
                Try
                    tran.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Delete 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If conn.State = ConnectionState.Open Then conn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(deleteError.ToString.Substring(0, 250), "Error", "CR Delete 3")
                Exit Sub
            End Try
        End Using

        '' Delete Clients/Customers Earning Points
        Using pointsCommand As SqlCeCommand = New SqlCeCommand
            pointsCommand.Transaction = tran
            pointsCommand.Connection = conn
            pointsCommand.CommandType = CommandType.Text
            ' Loyalty points rows are matched by the literal type 'CREDIT NOTE' and the document
            ' id.
            pointsCommand.CommandText = "Delete from PointsEarned WHERE TranType = 'CREDIT NOTE' and DocTranId = @Id"
            pointsCommand.Parameters.AddWithValue("@Id", noteId)

            Try
                pointsCommand.ExecuteNonQuery()
            Catch deleteError As Exception
                Try
                    tran.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Delete 3.1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If conn.State = ConnectionState.Open Then conn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(deleteError.ToString.Substring(0, 250), "Error", "CR Delete 3.1")
                Exit Sub
            End Try
        End Using

        '' Delete from Bank Account
        Using accountCommand As SqlCeCommand = New SqlCeCommand
            accountCommand.Transaction = tran
            accountCommand.Connection = conn
            accountCommand.CommandType = CommandType.Text
            ' Account register rows use the type text "Credit Note", not the upper-case form used
            ' for points and TCS rows.
            accountCommand.CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
            accountCommand.Parameters.AddWithValue("@Id", noteId)
            accountCommand.Parameters.AddWithValue("@TranType", "Credit Note")

            Try
                accountCommand.ExecuteNonQuery()
            Catch deleteError As Exception
                Try
                    tran.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Delete 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If conn.State = ConnectionState.Open Then conn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(deleteError.ToString.Substring(0, 250), "Error", "CR Delete 5")
                Exit Sub
            End Try
        End Using

        '' Delete Staff Commission 
        Using command As SqlCeCommand = New SqlCeCommand
            command.Transaction = tran
            command.Connection = conn
            command.CommandType = CommandType.Text
            ' Commission rows are matched by note id and a description built from the note number.
            ' For example, number 12 gives "Credit Note (No. 12)"; when no number was read, it
            ' gives "Credit Note (No. )".
            command.CommandText = "Delete from StaffCommissions WHERE InvTranId = @InvTranId and Description = @Description"
            command.Parameters.AddWithValue("@InvTranId", noteId)
            command.Parameters.AddWithValue("@Description", "Credit Note (No. " & noteNo & ")")

            Try
                command.ExecuteNonQuery()
            Catch deleteError As Exception
                Try
                    tran.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Delete 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If conn.State = ConnectionState.Open Then conn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(deleteError.ToString.Substring(0, 250), "Error", "CR Delete 7")
                Exit Sub
            End Try
        End Using


        '' Delete from TCS Register
        Using tcsCommand As SqlCeCommand = New SqlCeCommand
            tcsCommand.Transaction = tran
            tcsCommand.Connection = conn
            tcsCommand.CommandType = CommandType.Text
            ' Tax register rows are matched by id and the literal type 'CREDIT NOTE'.
            tcsCommand.CommandText = "Delete from TCSRegister WHERE TranId = @Id and TranType = 'CREDIT NOTE'"
            tcsCommand.Parameters.AddWithValue("@Id", noteId)

            Try
                tcsCommand.ExecuteNonQuery()
            Catch deleteError As Exception
                Try
                    tran.Rollback()
                Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Delete 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If conn.State = ConnectionState.Open Then conn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(deleteError.ToString.Substring(0, 250), "Error", "CR Delete 8")
                Exit Sub
            End Try
        End Using

        ' CommitMode.Immediate writes the changes to the database file as part of the commit.
        tran.Commit(CommitMode.Immediate)
        ' Set only after the commit succeeds, which is what the bulk delete counts.
        lastDeleteDone = True
        If conn.State = ConnectionState.Open Then conn.Close()
        ' The user event is always logged. The message and the refresh happen only for a single
        ' delete; the bulk caller refreshes once after its loop.
        DatabaseLogging.LogEvent(String.Format("Credit note issued to '{0}' deleted successfully", clientname), "User", "Credit Note Delete")

        If isdisplaymessage = True Then
            MessageBox.Show(String.Format("Credit Note Issued To '{0}' Deleted Successfully!!", clientname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            StartSearch()
        End If
    End Sub

    '' Perform search on module if current user changes the period
    Private Sub cmbperiodselect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        ' Both date handlers are detached while the period sets the dates. Otherwise each change
        ' would switch the list to the custom entry and start its own search; here a single search
        ' runs at the end.
        RemoveHandler ToDatePicker.ValueChanged, AddressOf dtpto_ValueChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf dtpfrom_ValueChanged

        ' Items not named here, such as the custom entry at index 9, leave the dates as they are
        ' and still search again.
        Select Case PeriodComboBox.SelectedItem
            ''Available options are: Today,Yesterday,This week,Last 7 days,Last 14 days,This month,Last 30 days, Last month,This year
            Case "Today"
                FromDatePicker.Value = Now
                ToDatePicker.Value = Now

            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)

            Case "This week"
                ''DayOfWeek =sunday  =0 , monday =1 ............... saturday = 6
                FromDatePicker.Value = Now.AddDays(-((CInt(Date.Now.DayOfWeek) + 6) Mod 7))      '' for monday to sunday
                ToDatePicker.Value = Now

            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now

            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now

            Case "This month"
                ''MM/dd/yyyy
                If Now.Month < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If

                ToDatePicker.Value = Now

            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now

            Case "Last month"
                Dim lastmonth As Integer = Now.Month - 1
                ' In January the previous month is December of the year before; other months
                ' subtract one and pad the same way.
                If lastmonth = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    If Now.Month - 1 < 10 Then
                        FromDatePicker.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If

                ' Going back Day + 1 days always lands inside the previous month. On the 15th it
                ' goes back 16 days, one day before that month's last day, and that date is passed
                ' to GetLastDayOfMonth.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-((Date.Now.Day) + 1)))

            Case "This year"
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now

        End Select

        ' The handlers are attached again before the search, so later manual edits are caught.
        AddHandler ToDatePicker.ValueChanged, AddressOf dtpto_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf dtpfrom_ValueChanged

        '' Search again with the new period
        StartSearch()
    End Sub

    '' Show the placeholder text only while the search keyword is empty
    Private Sub KeywordTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeywordTextBox.TextChanged
        If KeywordTextBox.Text = "" Then
            SearchMaskLabel.Visible = True
        Else
            SearchMaskLabel.Visible = False
        End If
    End Sub

    '' Perform search on module if current user change dates in date timepickers
    Private Sub dtpto_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToDatePicker.ValueChanged
        ' A manual date change switches the period list to index 9 with its handler detached, so
        ' the period handler does not overwrite the date just picked. Each change searches, and a
        ' change made during a running load only shows the busy message.
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        '' Search again with the new dates
        StartSearch()
    End Sub
    '' Perform search on module if current user change dates in date timepickers
    Private Sub dtpfrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromDatePicker.ValueChanged
        ' Same as the to-date handler: switch the list to index 9 without firing its handler, then
        ' search.
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged

        StartSearch()
    End Sub
    Private Sub lblmask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchMaskLabel.Click
        KeywordTextBox.Focus()
    End Sub

    '' Perform search on module when search button is clicked
    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        StartSearch()
    End Sub

    '' Perform search on module if current user changes the note type filter
    Private Sub cmbfilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterComboBox.SelectedIndexChanged
        StartSearch()
        KeywordTextBox.Focus()
    End Sub

    '' Delete Selected Credit Notes
    Private Sub deletequotation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DeleteLinkLabel.LinkClicked
        ' Check if current user has proper permissions.
        If UserRights.IsAllowed("sale_credit_note", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '' ask user confirmation
        If MessageBox.Show(String.Format("Are you sure to delete selected credit note(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        '' Ask for the passcode if one is set
        If DashboardForm.ApprovalCode <> String.Empty Then
            Dim passcode As New PasscodeForm
            Dim passcodeResult As DialogResult = passcode.ShowDialog()
            If passcodeResult <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If


        '' Hold datagrid handle first
        ResultGrid.CurrentCell = ResultGrid.Rows.Item(ResultGrid.CurrentCell.RowIndex).Cells(1)
        ResultGrid.ClearSelection()
        '' Delete every ticked credit note
        Dim nrecord As Integer = 0
        Dim creditnoteid As String = String.Empty
        ' Rows stay in the grid during the loop (the refresh comes afterwards), so the For Each
        ' walks a stable collection. False skips the per-note confirmation, passcode, message and
        ' refresh.
        For Each row As DataGridViewRow In ResultGrid.Rows
            If Convert.ToBoolean(row.Cells(0).Value) = True Then
                creditnoteid = row.Cells(12).Value.ToString
                DeleteCreditNote(creditnoteid, row.Cells(6).Value.ToString, False)
                If lastDeleteDone Then nrecord += 1
            End If
        Next

        ' Only the notes whose delete was committed are counted; zero means none was deleted.
        If nrecord > 0 Then
            MessageBox.Show(nrecord & " credit note(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            '' Redo Search to refresh the data in DataGridView
            StartSearch()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    '' Select All Selected Items
    Private Sub lnkselect_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SelectAllLinkLabel.LinkClicked
        '' Hold datagrid handle first
        ResultGrid.CurrentCell = ResultGrid.Rows.Item(ResultGrid.CurrentCell.RowIndex).Cells(1)
        ' The header checkbox handler is detached because ToggleSelectAll sets
        ' SelectAllCheckBox.Checked, which would otherwise call ToggleSelectAll again and undo the
        ' toggle.
        ResultGrid.ClearSelection()
        '' Ensure that Handler has been removed from check box
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
        '' Select All Items in Datagrid
        ToggleSelectAll()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
    End Sub

    ''' <summary>
    ''' Flips every row's "SelectAll" cell according to allSelected. When False, every row is ticked
    ''' and the header is checked; when True, the GoTo branch unticks them all. For example, two
    ''' calls in a row tick all rows and then clear them.
    ''' </summary>
    Private Sub ToggleSelectAll()
        Dim rowindexsign As Integer = 0

        If allSelected = True Then
            GoTo select_all_tick
        End If

        '' to tick  everything
        While rowindexsign < ResultGrid.RowCount
            ResultGrid.Rows.Item(rowindexsign).Cells.Item("SelectAll").Value = True
            rowindexsign += 1
        End While

        allSelected = True
        SelectAllCheckBox.Checked = True
        Exit Sub

select_all_tick:
        '' to untick everything
        While rowindexsign < ResultGrid.RowCount
            ResultGrid.Rows.Item(rowindexsign).Cells.Item("SelectAll").Value = False
            rowindexsign += 1
        End While

        SelectAllCheckBox.Checked = False
        allSelected = False
    End Sub

    '' Select All Items Using Check Box
    Private Sub chkselect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllCheckBox.CheckedChanged
        '' Hold datagrid handle first
        ResultGrid.CurrentCell = ResultGrid.Rows.Item(ResultGrid.CurrentCell.RowIndex).Cells(1)
        ResultGrid.ClearSelection()

        ToggleSelectAll()
    End Sub

    Private Sub btnexcel_Click(sender As Object, e As EventArgs) Handles ExportExcelButton.Click
        If exportDisabled = True Then Exit Sub

        ' Any answer other than No goes ahead with the export.
        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then
            Dim dt As New DataTable
            ' DefaultView.ToTable copies the rows in the view's current sort, so the file follows
            ' the order the user sorted the grid into.
            dt = resultTable.DefaultView.ToTable

            ' SNo is inserted as the first column and Id is dropped; the loop fills SNo with 1..n
            ' in the view's order.
            dt.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
            '' Remove fields from excel file (those are not required to be exported)
            dt.Columns.Remove("Id")

            ''The first column starts from 0
            Dim findex As Integer = 0
            Dim counter As String = 1

            For Each row As DataRow In dt.Rows
                dt.Rows(findex)("SNo") = counter
                counter = counter + 1
                findex = findex + 1
            Next

            findex = 0
            ' This order fixes the sheet layout: SNo in column A through TotalAmount in K,
            ' matching the header text and the per-column formats set below.
            dt.Columns("NoteType").SetOrdinal(1)
            dt.Columns("NoteNo").SetOrdinal(2)
            dt.Columns("TranDate").SetOrdinal(3)
            dt.Columns("InvoiceNo").SetOrdinal(4)
            dt.Columns("ClientName").SetOrdinal(5)
            dt.Columns("MobileNo").SetOrdinal(6)
            dt.Columns("Address").SetOrdinal(7)
            dt.Columns("ClientGSTIN").SetOrdinal(8)
            dt.Columns("ClientState").SetOrdinal(9)
            dt.Columns("TotalAmount").SetOrdinal(10)

            Try
                Dim p As New ExcelPackage
                Dim ws As ExcelWorksheet = p.Workbook.Worksheets.Add("Credit Notes")
                ' Writes the column names to row 1 and the data from row 2; the names are then
                ' replaced by display labels.
                ws.Cells("A1").LoadFromDataTable(dt, True)
                '' Change the font of excel sheet
                ws.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
                ''Formatting Cells - Numberformats
                ''Date
                ws.Column(4).Style.Numberformat.Format = "dd-MMM-yy"

                ''numbers 2 decimal
                ws.Column(11).Style.Numberformat.Format = "0.00"

                '' Setting Width
                ws.Column(1).Width = 15
                ws.Column(2).Width = 15
                ws.Column(3).Width = 15
                ws.Column(4).Width = 15
                ws.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Column(5).Width = 15
                ws.Column(6).Width = 40
                ws.Column(7).Width = 15
                ws.Column(8).Width = 40
                ws.Column(9).Width = 15
                ws.Column(10).Width = 25
                ws.Column(11).Width = 15

                '' Changing the header names
                ws.Cells("A1").Value = "SNo."
                ws.Cells("B1").Value = "Type"
                ws.Cells("C1").Value = "Note No."
                ws.Cells("D1").Value = "Date"
                ws.Cells("E1").Value = "Invoice No."
                ws.Cells("F1").Value = "Customer Name"
                ws.Cells("G1").Value = "Contact No."
                ws.Cells("H1").Value = "Address"
                ws.Cells("I1").Value = "GSTIN"
                ws.Cells("J1").Value = "State"
                ws.Cells("K1").Value = "Total Amount"

                ' Styles the whole first row out to XFD, the last Excel column.
                Dim headercell As ExcelRange = ws.Cells("A1: XFD1")
                headercell.Style.Font.Bold = True
                headercell.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                headercell.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                headercell.Style.Fill.PatternType = ExcelFillStyle.Solid
                headercell.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

                Dim sfd As New SaveFileDialog

                ' The file name uses the search dates in dd-MM-yyyy form, with dashes turned into
                ' underscores.
                Dim startdateinexcel As String = Format(fromDate, "dd-MM-yyyy").Replace("-", "_")
                Dim enddateinexcel As String = Format(toDate, "dd-MM-yyyy").Replace("-", "_")

                sfd.FileName = "Credit_Notes_" + startdateinexcel + "_to_" + enddateinexcel
                sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                sfd.FilterIndex = 1

                If sfd.ShowDialog() = DialogResult.OK Then
                    ' File.Create creates or empties the chosen file. WriteAllBytes then writes
                    ' the package, and Process.Start opens the file in the application associated
                    ' with .xlsx.
                    Dim contentObject As Stream = File.Create(sfd.FileName)
                    contentObject.Close()

                    File.WriteAllBytes(sfd.FileName, p.GetAsByteArray)

                    contentObject.Dispose()

                    Me.Cursor = Cursors.Default
                    System.Diagnostics.Process.Start(sfd.FileName)
                End If

                Me.Cursor = Cursors.Default

                ' These disposals run only when no exception occurred; any failure goes to the
                ' catch, which resets the cursor and shows a generic error.
                headercell.Dispose()
                ws.Dispose()
                p.Dispose()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
