' Lists debit notes from a SQL Server Compact database for a chosen date range, note type and
' optional keyword, and lets the user open, print, export to Excel or delete them. Every filter
' change funnels into StartSearch, which copies the control values into fields on the UI thread
' and starts LoadGridWorker. Its DoWork builds and runs the query into RetSaleReturn, and its
' completion handler binds that table to NotesGrid, toggles the empty-state controls and shows the
' total. Deletes go through RemoveData, which removes a note and its dependent rows in one
' transaction on the shared Con connection, for a single row or for every ticked row. Other forms
' are opened and fed through shared DashboardForm fields such as CallerForm, DocumentType and
' DocumentNumber.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO

''' <summary>
''' Grid cell 0 is the check box column read by the bulk delete, and cell 1 holds the painted serial
''' number. Cell 6 supplies the customer name shown in delete messages. Cell 12, hidden after each
''' load, holds the note Id that every open, print and delete action uses.
''' </summary>
Public Class SearchDebitNoteForm
    ''' <summary>
    ''' The connection string is read once when the form is created. The search worker opens its own
    ''' connection from it, while Con below is shared by RemoveData.
    ''' </summary>
    Dim oConn As String = BillingData.GetConnectionString()
    Dim Con As New SqlCeConnection(oConn)
    ''' <summary>
    ''' Result of the last search. It is written on the worker thread, and the UI binds it to the
    ''' grid and copies it for export only after the worker completes.
    ''' </summary>
    Dim RetSaleReturn As DataTable
    ''' <summary>
    ''' Id of the note last clicked or acted on. It reaches the note and preview forms through
    ''' DashboardForm.DocumentNumber and is cleared before a new note is added.
    ''' </summary>
    Friend _selectedId As String = String.Empty
    Friend _savedKeyword As String = String.Empty
    ''' <summary>
    ''' Set when the user closes the form while a worker runs. The close is then cancelled and
    ''' redone by RunWorkerCompleted once the query ends.
    ''' </summary>
    Dim IsClosing As Boolean = False
    Dim Search_DebitNoteCaption As String = String.Empty
    ''' <summary>
    ''' SearchKey, Search_NoteType, FromDate and ToDate are snapshots of the filter controls taken
    ''' by StartSearch. DoWork runs off the UI thread, so it reads these fields instead of the
    ''' controls.
    ''' </summary>
    Dim SearchKey As String = String.Empty
    Dim Search_NoteType As String = String.Empty
    Dim FromDate As Date
    Dim ToDate As Date
    ''' <summary>
    ''' Set in Shown when export is not permitted; the export button's click then does nothing.
    ''' </summary>
    Dim IsLiteExportprevented As Boolean = False
    ''' <summary>
    ''' Tracks whether all rows are currently ticked. SelectAllWorking flips it, and StartSearch
    ''' resets it to False along with the check box.
    ''' </summary>
    Dim IsSelectedAllWorking As Boolean = False
    ''' <summary>
    ''' Outcome of the latest RemoveData call, read by the bulk delete loop so that only committed
    ''' deletes are counted.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False

    Private Sub SearchDebitNoteForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Without View rights the form closes before any search starts.
        If Not UserRights.IsAllowed("sale_debit_note", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        MessagePanel.Visible = False
        NotesGrid.RowTemplate.Height = 35

        ' CallerForm is consumed here and cleared, so a form opened later does not see the same
        ' marker.
        If (DashboardForm.CallerForm <> String.Empty) Then
            Search_DebitNoteCaption = DashboardForm.CallerForm
            DashboardForm.CallerForm = String.Empty
        End If

        ' On a normal open, TypeFilter's handler is detached while its index is set, so only the
        ' period change starts a search. Two StartSearch calls in a row would otherwise hit the
        ' busy warning. Setting PeriodComboBox to index 3 fires its handler, which fills the date
        ' pickers and runs the first search.
        If (DashboardForm.DocumentType <> "Dashboard Search") Then
            RemoveHandler TypeFilterComboBox.SelectedIndexChanged, AddressOf TypeFilterComboBox_SelectedIndexChanged
            TypeFilterComboBox.SelectedIndex = 0
            PeriodComboBox.SelectedIndex = 3
            AddHandler TypeFilterComboBox.SelectedIndexChanged, AddressOf TypeFilterComboBox_SelectedIndexChanged
        Else
            ' For a dashboard search, the document number becomes the keyword and is searched over
            ' whatever dates the pickers already hold. Both shared fields are cleared so the next
            ' open behaves normally.
            If (DashboardForm.DocumentNumber <> String.Empty) Then
                KeywordTextBox.Text = DashboardForm.DocumentNumber
                DashboardForm.DocumentType = String.Empty
                DashboardForm.DocumentNumber = String.Empty
                StartSearch()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on a background thread and reads only the snapshot fields and oConn. With no keyword it
    ''' queries DebitNotes alone. With a keyword it joins DebitNoteParticulars so that item names
    ''' and descriptions are searched too. Type values other than the three listed, including
    ''' Nothing when no type is selected, fall to Case Else and apply no NoteType filter.
    ''' </summary>
    Private Sub LoadGridWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork
        Dim sql As String = String.Empty
        If (SearchKey = String.Empty) Then
            Select Case Search_NoteType
                Case "GST"
                    sql = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from DebitNotes where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and NoteType = 'GST' Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    sql = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from DebitNotes where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and NoteType = 'Non GST' Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    sql = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from DebitNotes where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and NoteType = 'Bill of Supply' Order By TranDate Desc, Id Desc"
                Case Else
                    sql = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from DebitNotes where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate Order By TranDate Desc, Id Desc"
            End Select
        Else
            ' Each keyword branch ends with an open parenthesis, which the appended OR list
            ' closes.
            Select Case Search_NoteType
                Case "GST"
                    sql = "SELECT SR.NoteType, SR.NoteNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from DebitNotes AS SR, DebitNoteParticulars AS SP WHERE SR.Id = SP.NoteTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.NoteType = 'GST' and ("
                Case "Non GST"
                    sql = "SELECT SR.NoteType, SR.NoteNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from DebitNotes AS SR, DebitNoteParticulars AS SP WHERE SR.Id = SP.NoteTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.NoteType = 'Non GST' and ("
                Case "Bill of Supply"
                    sql = "SELECT SR.NoteType, SR.NoteNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from DebitNotes AS SR, DebitNoteParticulars AS SP WHERE SR.Id = SP.NoteTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.NoteType = 'Bill of Supply' and ("
                Case Else
                    sql = "SELECT SR.NoteType, SR.NoteNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from DebitNotes AS SR, DebitNoteParticulars AS SP WHERE SR.Id = SP.NoteTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and ("
            End Select
            ' If the keyword matches a header field such as ClientName, every particular of that
            ' note satisfies the OR. A note with three particulars then comes back three times,
            ' and the loop after the query drops the repeats.
            sql = sql & "SR.InvoiceNo like @SearchWord or SR.ClientName like @SearchWord or SR.MobileNo like @SearchWord or SR.NoteNo like @SearchWord or SP.ItemName like @SearchWord or SP.Description like @SearchWord or SR.Remarks like @SearchWord) Order By SR.TranDate, SR.Id Desc"
        End If

        'get the data
        Using sConn As New SqlCeConnection(oConn)
            Using sComm As New SqlCeCommand(sql, sConn)
                With sComm
                    .Parameters.AddWithValue("FromDate", FromDate)
                    .Parameters.AddWithValue("ToDate", ToDate)
                    ' The keyword is wrapped in wildcards for LIKE, so "45" becomes "%45%" and
                    ' matches anywhere in any of the seven searched columns.
                    .Parameters.AddWithValue("@SearchWord", "%" & SearchKey & "%")
                End With
                Using sDa As New SqlCeDataAdapter(sComm)
                    ' A new table is created for each run, so the grid keeps showing its previous
                    ' table until the completion handler rebinds.
                    RetSaleReturn = New DataTable
                    sDa.Fill(RetSaleReturn)
                End Using
            End Using
        End Using

        ' Walks from the last row upward and removes a row when its Id equals the Id of the row
        ' just below it, so only adjacent repeats go. The ORDER BY keeps a note's rows together,
        ' which makes this work. Example: Ids 9, 9, 4 from top to bottom leave 9, 4. Walking
        ' backwards keeps the indexes valid after RemoveAt.
        If (SearchKey <> String.Empty) Then
            Dim RegId As String = String.Empty
            For i As Integer = RetSaleReturn.Rows.Count - 1 To 0 Step -1
                If RegId = "" Then
                    RegId = RetSaleReturn.Rows(i)("Id")
                ElseIf RegId = RetSaleReturn.Rows(i)("Id").ToString Then
                    RetSaleReturn.Rows.RemoveAt(i)
                Else
                    RegId = RetSaleReturn.Rows(i)("Id").ToString
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork finishes or throws.
    ''' </summary>
    Private Sub LoadGridWorker_RunWorkerCompleted(sender As Object _
       , e As System.ComponentModel.RunWorkerCompletedEventArgs) _
         Handles LoadGridWorker.RunWorkerCompleted

        ' When FormClosing deferred a close, the results are dropped and the form closes now.
        If (IsClosing = True) Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            IsClosing = False
            Exit Sub
        End If

        LoadingImage.Visible = False
        ' On a query error, the select-all handler that StartSearch detached is reattached before
        ' exiting. The grid stays hidden and the generic error is shown.
        If e.Error IsNot Nothing Then
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' ClearSelection stops the first row from appearing selected after each rebind.
        NotesGrid.DataSource = RetSaleReturn
        NotesGrid.ClearSelection()

        'format the current order grid 
        NotesGrid.Columns(11).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ' Column 11 gets Indian digit grouping, and column 12, the Id used by all row actions, is
        ' hidden from view.
        NotesGrid.Columns(12).Visible = False

        ' An empty result swaps the grid and its bulk controls for the no-records image.
        If (RetSaleReturn.Rows.Count <= 0) Then
            NoRecordsImage.Visible = True
            NotesGrid.Visible = False
            SelectAllCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            NotesGrid.Visible = True
            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
        End If
        ' Reattached only after the check box has settled, so the unchecking in StartSearch never
        ' ran SelectAllWorking.
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged

        ' SUM over an empty table returns DBNull, which becomes 0. Example: amounts 100 and
        ' 123356.7 sum to 123456.7, shown as "Total : " plus the currency symbol and "1,23,456.70"
        ' under en-IN grouping.
        Dim TotAmt As Decimal = IIf(IsDBNull(RetSaleReturn.Compute("SUM(TotalAmount)", "")), "0", RetSaleReturn.Compute("SUM(TotalAmount)", ""))
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & TotAmt.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

    End Sub

    ''' <summary>
    ''' Single entry point for every refresh. If the worker is still running, the request is not
    ''' queued; the user is warned and must search again.
    ''' </summary>
    Friend Sub StartSearch()
        If LoadGridWorker.IsBusy = False Then
            Search_NoteType = TypeFilterComboBox.SelectedItem
            ' The select-all box is unchecked with its handler detached, so no rows are ticked or
            ' unticked on a grid that is about to be replaced.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            SelectAllCheckBox.Checked = False
            IsSelectedAllWorking = False
            ' .Date drops the time, so both bounds are midnight values compared against TranDate.
            FromDate = FromDatePicker.Value.Date
            ToDate = ToDatePicker.Value.Date
            ' A keyword of only spaces counts as no keyword and takes the unjoined query.
            If (Trim(KeywordTextBox.Text) = "") Then
                SearchKey = String.Empty
            Else
                SearchKey = Trim(KeywordTextBox.Text)
            End If
            ' The grid stays hidden and the spinner shown until RunWorkerCompleted restores them.
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            NotesGrid.Visible = False
            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy " &
                            "in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub NotesGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles NotesGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' The serial number is recomputed on every paint from the row's display position. It
            ' is never stored in RetSaleReturn, so the export numbers its rows itself.
            ' Set only when it differs: each set repaints the row, which paints it again.
            If Not Object.Equals(NotesGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then NotesGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Converts the screen cursor position into form coordinates, less 5 and 23 pixels, to pop up
    ''' the row menu there. A click on column 0, the check box column, records the Id but shows no
    ''' menu, so ticking a row does not open it.
    ''' </summary>
    Private Sub NotesGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles NotesGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim X As Integer = MousePosition.X - Me.Location.X - 5
            Dim Y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim ppoint As New Point(X, Y)
            If e.ColumnIndex <> 0 Then
                RowContextMenu.Show(Me, ppoint)
            End If
            _selectedId = NotesGrid.Rows(e.RowIndex).Cells(12).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Opens DebitNoteForm empty: _selectedId is cleared and DocumentNumber is not set, while
    ''' CallerForm tells that form it came from this search. Nothing happens if the form is already
    ''' visible.
    ''' </summary>
    Private Sub AddNoteButton_Click(sender As Object, e As EventArgs) Handles AddNoteButton.Click
        If UserRights.IsAllowed("sale_debit_note", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If (DebitNoteForm.Visible = False) Then
            DashboardForm.CallerForm = "Debit Note Search"
            _selectedId = String.Empty
            DebitNoteForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form, and PageDown moves focus from the search box to the grid.
    ''' </summary>
    Private Sub SearchDebitNoteForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If

        If e.KeyCode = Keys.PageDown Then
            NotesGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reruns the current search before returning focus to the keyword box; being Friend, it is
    ''' reachable from other forms in the project.
    ''' </summary>
    Friend Sub FocusSearchBox()
        StartSearch()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' While either worker runs, disposal is skipped so the deferred close in RunWorkerCompleted
    ''' still has a live form. Otherwise the table reference is dropped and the form disposed.
    ''' </summary>
    Private Sub SearchDebitNoteForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If (LoadGridWorker.IsBusy = True) Or (SearchWorker.IsBusy = True) Then
            Exit Sub
        End If
        RetSaleReturn = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the _selectedId set by the cell click that opened the menu.
    ''' </summary>
    Private Sub ViewModifyMenuItem_Click(sender As Object, e As EventArgs) Handles ViewModifyMenuItem.Click
        If (DebitNoteForm.Visible = False) Then
            DashboardForm.DocumentNumber = _selectedId
            DashboardForm.CallerForm = "Debit Note Search"
            DebitNoteForm.Show(Me)
        End If
    End Sub

    Private Sub NotesGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles NotesGrid.KeyDown
        ' Enter opens the current row's note by passing its Id and the caller marker through
        ' DashboardForm, unless the note form is already open.
        If e.KeyCode = Keys.Enter AndAlso NotesGrid.CurrentCell.RowIndex >= 0 Then
            If DebitNoteForm.Visible = False Then
                _selectedId = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                DashboardForm.CallerForm = "Debit Note Search"
                DashboardForm.DocumentNumber = _selectedId
                DebitNoteForm.Show(Me)
            End If
            e.Handled = True
        End If

        ' Delete on a row takes the full interactive path (YesNo True): the user confirms, the
        ' passcode may be required, and the grid refreshes on success.
        If e.KeyCode = Keys.Delete AndAlso NotesGrid.CurrentCell.RowIndex >= 0 Then
            _selectedId = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
            RemoveData(_selectedId, NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
        End If
    End Sub

    Private Sub NotesGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles NotesGrid.CellDoubleClick
        ' Double-clicking any column other than the check box opens the current row's note, the
        ' same way as Enter.
        If e.ColumnIndex <> 0 AndAlso NotesGrid.CurrentCell.RowIndex >= 0 Then
            If DebitNoteForm.Visible = False Then
                _selectedId = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                DashboardForm.CallerForm = "Debit Note Search"
                DashboardForm.DocumentNumber = _selectedId
                DebitNoteForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' Deletes the current row, which the click that opened the menu made current.
        If NotesGrid.CurrentCell.RowIndex >= 0 Then
            _selectedId = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
            RemoveData(_selectedId, NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
        End If
    End Sub

    Private Sub SearchDebitNoteForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Only in admin mode, a missing report.export role turns off multi-row selection and
        ' clipboard copy and blocks the export button. The tooltip gives the reason, since the
        ' button's click then does nothing.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                NotesGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                NotesGrid.MultiSelect = False
                NotesGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                IsLiteExportprevented = True
                ToolTips.SetToolTip(ExportExcelButton, "This feature is not available in the Lite Edition.")
            End If
        End If
        KeywordTextBox.Focus()
    End Sub

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        ' Enter in the keyword box runs the same path as the Search button.
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub SearchDebitNoteForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A close during a busy worker is cancelled and the form disabled. IsClosing makes
        ' RunWorkerCompleted close the form later. DoWork does not check for cancellation, so the
        ' close waits for the running query to finish.
        If (LoadGridWorker.IsBusy = True) Or (SearchWorker.IsBusy = True) Then
            IsClosing = True
            If (LoadGridWorker.IsBusy = True) Then
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf (SearchWorker.IsBusy = True) Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    'MessagePanel
    Public Sub ShowMessage(msg As String)
        ' Shows msg on a green panel and starts MessageTimer. The timer's first tick hides the
        ' panel and stops itself, so each message stays up for one timer interval.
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

    Private Sub PrintExportMenuItem_Click(sender As Object, e As EventArgs) Handles PrintExportMenuItem.Click
        ' Passes the document kind and the selected Id through DashboardForm to PrintPreviewForm2,
        ' which is shown only if it is not already open. The wait cursor covers that form's load.
        DashboardForm.DocumentType = "DEBIT NOTE"
        DashboardForm.DocumentNumber = _selectedId
        Cursor = Cursors.WaitCursor
        If (PrintPreviewForm2.Visible = False) Then
            PrintPreviewForm2.Show(Me)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes one note and all of its dependent rows in a single transaction on the shared Con.
    ''' YesNo True is the interactive path: confirm, passcode, success message and refresh. False is
    ''' the bulk path, where the caller has already confirmed and refreshes once. Any failure rolls
    ''' back, logs, shows an error and leaves lastDeleteDone False.
    ''' </summary>
    Private Sub RemoveData(id As String, CustomerName As String, YesNo As Boolean)
        ' Reset first, so a rights denial, a No answer, a rejected passcode or a failure all read
        ' as not deleted.
        lastDeleteDone = False
        If UserRights.IsAllowed("sale_debit_note", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If YesNo Then
            ' Button2 (No) is the default, so pressing Enter cancels the delete.
            If MessageBox.Show(String.Format("Are you sure to delete debit note issued to '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", CustomerName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        ' An empty ApprovalCode skips the passcode prompt entirely, as does a bulk delete, which
        ' asked once before its loop.
        If (Not YesNo) OrElse (DashboardForm.ApprovalCode = String.Empty) OrElse (New PasscodeForm().ShowDialog() = DialogResult.OK) Then
            ' The note row, its particulars, sub totals, points earned, account register entries,
            ' staff commissions and TCS entries are all removed, each matched on the note Id.
            Dim DeleteQuery As String = "Delete from DebitNotes WHERE Id = @Id"
            Dim DeleteParticularsQuery As String = "Delete from DebitNoteParticulars WHERE NoteTranId = @Id"
            Dim DeleteSubTotalsQuery As String = "Delete from DebitNoteSubTotals WHERE NoteTranId = @Id"
            Dim DeletePointsEarned As String = "Delete from PointsEarned WHERE TranType = 'DEBIT NOTE' and DocTranId = @Id"

            Dim sDeleteQuery As String = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
            Dim SCDeleteQuery As String = "Delete from StaffCommissions WHERE InvTranId = @InvTranId and Description = @Description"
            Dim TcsDeleteQuery As String = "Delete from TCSRegister WHERE TranId = @Id and TranType = 'DEBIT NOTE'"

            Dim NoteNoCaption As String = String.Empty
            Dim sId As String = id

            ' Con is opened for this one delete and closed after the commit or on failure; a bulk
            ' delete opens and closes it once per note.
            Con.Open()
            Dim Tran As SqlCeTransaction = Con.BeginTransaction

            Using cmd As SqlCeCommand = New SqlCeCommand()
                cmd.Transaction = Tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                ' The note number is read inside the transaction, before anything is deleted,
                ' because staff commission rows are matched by a description built from it.
                cmd.CommandText = "Select StockTrackerId, NoteNo from DebitNotes where ID = @Id"
                cmd.Parameters.AddWithValue("@Id", sId)
                Using uda As SqlCeDataReader = cmd.ExecuteReader()
                    If uda.Read Then
                        If uda.Item("NoteNo") IsNot DBNull.Value Then
                            NoteNoCaption = uda.Item("NoteNo").ToString()
                        End If
                    End If
                End Using
            End Using

            'delete debit job
            Using cmd As SqlCeCommand = New SqlCeCommand()
                cmd.Transaction = Tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = DeleteQuery
                cmd.Parameters.AddWithValue("@Id", sId)
                ' Each step follows the same pattern. On an error the whole transaction is rolled
                ' back, the connection closed, the error shown, and the first 250 characters
                ' logged under a step tag. The method then exits with nothing deleted.
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Tran.Rollback()
                    Catch eX1 As Exception
                        DatabaseLogging.LogEvent(eX1.ToString.Substring(0, 250), "Error", "DR Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Con.State = ConnectionState.Open Then
                        Con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Delete")
                    Exit Sub
                End Try
            End Using

            'delete particulars
            Using cmd As SqlCeCommand = New SqlCeCommand()
                cmd.Transaction = Tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = DeleteParticularsQuery
                cmd.Parameters.AddWithValue("@Id", sId)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Tran.Rollback()
                    Catch eX1 As Exception
                        DatabaseLogging.LogEvent(eX1.ToString.Substring(0, 250), "Error", "DR Delete 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Con.State = ConnectionState.Open Then
                        Con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Delete 2")
                    Exit Sub
                End Try
            End Using

            'delete sub totals
            Using cmd As SqlCeCommand = New SqlCeCommand()
                cmd.Transaction = Tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = DeleteSubTotalsQuery
                cmd.Parameters.AddWithValue("@Id", sId)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Tran.Rollback()
                    Catch eX1 As Exception
                        DatabaseLogging.LogEvent(eX1.ToString.Substring(0, 250), "Error", "DR Delete 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Con.State = ConnectionState.Open Then
                        Con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Delete 3")
                    Exit Sub
                End Try
            End Using

            'delete points earned
            Using cmd As SqlCeCommand = New SqlCeCommand()
                cmd.Transaction = Tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = DeletePointsEarned
                cmd.Parameters.AddWithValue("@Id", sId)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Tran.Rollback()
                    Catch eX1 As Exception
                        DatabaseLogging.LogEvent(eX1.ToString.Substring(0, 250), "Error", "DR Delete 3.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Con.State = ConnectionState.Open Then
                        Con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Delete 3.1")
                    Exit Sub
                End Try
            End Using

            'delete account register records
            Using cmd As SqlCeCommand = New SqlCeCommand()
                cmd.Transaction = Tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sDeleteQuery
                With cmd
                    ' Account register rows are matched by both the transaction type text and the
                    ' note Id.
                    .Parameters.AddWithValue("@Id", sId)
                    .Parameters.AddWithValue("@TranType", "Debit Note")
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Tran.Rollback()
                    Catch eX1 As Exception
                        DatabaseLogging.LogEvent(eX1.ToString.Substring(0, 250), "Error", "DR Delete 5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Con.State = ConnectionState.Open Then
                        Con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Delete 5")
                    Exit Sub
                End Try
            End Using

            'delete commission charged by staffs
            Using cmd As SqlCeCommand = New SqlCeCommand()
                cmd.Transaction = Tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = SCDeleteQuery
                With cmd
                    .Parameters.AddWithValue("@InvTranId", sId)
                    ' Example: note number DN-7 gives the description "Debit Note (No. DN-7)". A
                    ' note with no number gives "Debit Note (No. )", which matches only rows
                    ' stored that way.
                    .Parameters.AddWithValue("@Description", "Debit Note" & " (No. " & NoteNoCaption & ")")
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Tran.Rollback()
                    Catch eX1 As Exception
                        DatabaseLogging.LogEvent(eX1.ToString.Substring(0, 250), "Error", "DR Delete 7 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Con.State = ConnectionState.Open Then
                        Con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Delete 7")
                    Exit Sub
                End Try
            End Using

            'delete tcsregister job
            Using cmd As SqlCeCommand = New SqlCeCommand()
                cmd.Transaction = Tran
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = TcsDeleteQuery
                cmd.Parameters.AddWithValue("@Id", sId)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Tran.Rollback()
                    Catch eX1 As Exception
                        DatabaseLogging.LogEvent(eX1.ToString.Substring(0, 250), "Error", "DR Delete 8 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Con.State = ConnectionState.Open Then
                        Con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "DR Delete 8")
                    Exit Sub
                End Try
            End Using

            ' CommitMode.Immediate makes SQL Server Compact flush the commit to the database file
            ' before returning, so the delete is on disk before the grid refreshes.
            Tran.Commit(CommitMode.Immediate)
            ' Set only after the commit succeeds; every early exit above leaves it False.
            lastDeleteDone = True
            If (Con.State = ConnectionState.Open) Then
                Con.Close()
            End If

            DatabaseLogging.LogEvent(String.Format("Debit note issued to '{0}' deleted successfully", CustomerName), "User", "Debit Note Delete")
            ' Only the interactive path shows its own message and refreshes. The bulk loop does
            ' both once, after all notes are processed.
            If YesNo Then
                MessageBox.Show(String.Format("Debit Note Issued To '{0}' Deleted Successfully!!", CustomerName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                StartSearch()
            End If
        End If
    End Sub

    Private Sub PeriodComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        ' Both pickers' handlers are detached while their values are set, so filling two dates
        ' neither flips the period to index 9 nor launches two searches. Exactly one search runs
        ' at the end. Items not listed, such as the index 9 entry, leave the dates as they are.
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
                ' Monday-based week start: (DayOfWeek + 6) Mod 7 is 0 on Monday and 6 on Sunday.
                ' On a Wednesday, (3 + 6) Mod 7 = 2, so the range starts two days back.
                FromDatePicker.Value = Now.AddDays(-((CInt(DateTime.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now()
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -7)
                ToDatePicker.Value = Now()
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -14)
                ToDatePicker.Value = Now()
            Case "This month"
                ' "MM/dd/yyyy" needs two-digit months, hence the padding. Month 3 gives "03/01/"
                ' plus the year, the first day of the current month.
                If (Now().Month < 10) Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now()
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -30)
                ToDatePicker.Value = Now()
            Case "Last month"
                ' In January the previous month is December of the prior year. Otherwise the month
                ' number minus one is padded the same way as above.
                If (Now().Month - 1 = 0) Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    If (Now().Month - 1) < 10 Then
                        FromDatePicker.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Going back Day + 1 days always lands inside the previous month (on day 1, two
                ' days back), and GetLastDayOfMonth is handed that date.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(0 - (Now.Day + 1)))
            Case "This year"
                ' The first of January of the current year.
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now()
        End Select
        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged
        StartSearch()
    End Sub

    Private Sub KeywordTextBox_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        ' The placeholder label shows only while the box is empty.
        If (KeywordTextBox.Text = "") Then
            SearchPlaceholderLabel.Visible = True
        Else
            SearchPlaceholderLabel.Visible = False
        End If
    End Sub

    Private Sub ToDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        ' Editing either date by hand moves the period to index 9 with its handler detached, so
        ' the preset logic does not overwrite the picked date. A search then runs.
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        StartSearch()
    End Sub

    Private Sub FromDatePicker_ValueChanged(ByVal sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        StartSearch()
    End Sub

    Private Sub SearchPlaceholderLabel_Click(sender As Object, e As EventArgs) Handles SearchPlaceholderLabel.Click
        ' Clicking the placeholder that lies over the box sends focus to the box.
        KeywordTextBox.Focus()
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        StartSearch()
    End Sub

    Private Sub TypeFilterComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TypeFilterComboBox.SelectedIndexChanged
        ' A type change reruns the search and returns focus to the keyword box.
        StartSearch()
        KeywordTextBox.Focus()
    End Sub

    Private Sub DeleteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        ' Bulk delete of every ticked row, checked for Delete rights before asking anything.
        If UserRights.IsAllowed("sale_debit_note", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Any answer other than No proceeds.
        If MessageBox.Show(String.Format("Are you sure to delete selected debit note(s)?" & _
        Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            ' The passcode is asked once here for the whole batch, which is why RemoveData skips
            ' it when YesNo is False.
            If (DashboardForm.ApprovalCode = String.Empty) OrElse (New PasscodeForm().ShowDialog() = DialogResult.OK) Then
                ' Moving the current cell to column 1 ends any edit on a check box cell, so the
                ' last tick is committed to its Value before the loop reads it.
                NotesGrid.CurrentCell = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(1)
                NotesGrid.ClearSelection()
                Dim SrCount As Integer = 0
                Dim DrId As String = String.Empty
                ' The grid is not refreshed inside the loop, because RemoveData with False never
                ' calls StartSearch, so the rows being iterated stay in place.
                For Each row As DataGridViewRow In NotesGrid.Rows
                    If Convert.ToBoolean(row.Cells(0).Value) = True Then
                        DrId = row.Cells(12).Value.ToString
                        ' Passing False skips the per-note confirmation and success message.
                        ' RemoveData still checks rights; the passcode was asked once above.
                        RemoveData(DrId, row.Cells(6).Value.ToString, False)
                        ' Only the notes whose delete was committed are counted.
                        If lastDeleteDone Then SrCount = SrCount + 1
                    End If
                Next
                ' A count of zero results both when nothing was ticked and when every delete
                ' failed.
                If (SrCount > 0) Then
                    MessageBox.Show(SrCount & " debit note(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    StartSearch()
                Else
                    MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If
    End Sub

    Private Sub SelectAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        ' Runs the toggle with the check box handler detached, because SelectAllWorking sets the
        ' check box itself and would otherwise re-enter through CheckedChanged.
        NotesGrid.CurrentCell = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(1)
        NotesGrid.ClearSelection()
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        SelectAllWorking()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' Toggles on IsSelectedAllWorking rather than on the box's state. The first call ticks every
    ''' row and checks the box; the next unticks all rows and clears it.
    ''' </summary>
    Private Sub SelectAllWorking()
        Dim Itm As Integer = 0
        If (IsSelectedAllWorking = False) Then
            While Itm < NotesGrid.RowCount
                NotesGrid.Rows(Itm).Cells("SelectAll").Value = True
                Itm = Itm + 1
            End While
            IsSelectedAllWorking = True
            SelectAllCheckBox.Checked = True
        Else
            While Itm < NotesGrid.RowCount
                NotesGrid.Rows(Itm).Cells("SelectAll").Value = False
                Itm = Itm + 1
            End While
            SelectAllCheckBox.Checked = False
            IsSelectedAllWorking = False
        End If
    End Sub

    Private Sub SelectAllCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        ' When the user ticks the box, this runs the toggle. Inside SelectAllWorking, Checked is
        ' set to the value it already has, which raises no further event.
        NotesGrid.CurrentCell = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(1)
        NotesGrid.ClearSelection()
        SelectAllWorking()
    End Sub

    ''' <summary>
    ''' Exports the rows of the last search, in the view's order, to an .xlsx workbook built with
    ''' OfficeOpenXml, after a confirmation.
    ''' </summary>
    Private Sub ExportExcelButton_Click(sender As Object, e As EventArgs) Handles ExportExcelButton.Click
        If (IsLiteExportprevented = False) AndAlso MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
            Dim dt As DataTable = New DataTable
            ' The view is copied to a new table, so the columns added, removed and reordered here
            ' leave RetSaleReturn and the grid untouched.
            Dim ViewCriteria = RetSaleReturn.DefaultView
            dt = ViewCriteria.ToTable
            'Add SNo
            dt.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
            ' Id is dropped, and the remaining columns are put in a fixed order so they line up
            ' with the headers written to A1 through K1.
            dt.Columns.Remove("Id")
            Dim r As Integer = 0
            Dim s_no = 1
            ' Rows are numbered 1, 2, 3 and so on in view order.
            For Each dr As DataRow In dt.Rows
                dt.Rows(r).Item("SNo") = s_no
                s_no += 1
                r += 1
            Next
            r = 0
            'Add SNo - End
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
                Dim pck As New OfficeOpenXml.ExcelPackage()
                Dim ws As OfficeOpenXml.ExcelWorksheet = pck.Workbook.Worksheets.Add("Debit Notes")
                ' LoadFromDataTable writes the column names into row 1 and the data from row 2.
                ' The names are then replaced by readable headers.
                ws.Cells("A1").LoadFromDataTable(dt, True)
                ws.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

                ' After the reordering, column D is TranDate and column K is TotalAmount.
                ws.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                ws.Column(11).Style.Numberformat.Format = "0.00"
                ws.Column(1).Width = 15
                ws.Column(2).Width = 15
                ws.Column(3).Width = 15
                ws.Column(4).Width = 15
                ws.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                ws.Column(5).Width = 15
                ws.Column(6).Width = 40
                ws.Column(7).Width = 15
                ws.Column(8).Width = 40
                ws.Column(9).Width = 15
                ws.Column(10).Width = 25
                ws.Column(11).Width = 15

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

                ' The header style covers the whole first row, up to the sheet's last column XFD.
                Dim hdr = ws.Cells("A1: XFD1")
                hdr.Style.Font.Bold = True
                hdr.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                hdr.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                hdr.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                hdr.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                Dim sfd As New SaveFileDialog
                ' The file name is built from the snapshot dates with dashes swapped for
                ' underscores, as Debit_Notes_dd_MM_yyyy_to_dd_MM_yyyy.
                Dim f_from As String = Format(FromDate, "dd-MM-yyyy").Replace("-", "_")
                Dim f_to As String = Format(ToDate, "dd-MM-yyyy").Replace("-", "_")
                sfd.FileName = "Debit_Notes_" & f_from & "_to_" & f_to
                sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                sfd.FilterIndex = 1
                If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim FileA As FileStream = File.Create(sfd.FileName)
                    FileA.Close()
                    ' The workbook bytes overwrite the file just created, and Process.Start then
                    ' opens it with the program registered for .xlsx.
                    File.WriteAllBytes(sfd.FileName, pck.GetAsByteArray())
                    FileA.Dispose()
                    Me.Cursor = Cursors.Default
                    System.Diagnostics.Process.Start(sfd.FileName)
                End If
                Me.Cursor = Cursors.Default
                hdr.Dispose()
                ws.Dispose()
                pck.Dispose()
            Catch ex As Exception
                ' Any error while building or saving the workbook shows the generic message, and
                ' the cursor is reset on every path.
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
