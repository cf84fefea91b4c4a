' Lists supplier debit notes in a grid for a date range, an optional note type and an optional
' keyword, and lets the user open, delete, bulk-delete and export them to Excel. RefreshNotes
' copies the filter controls into fields and starts the BackgroundLoadGrid worker. Its DoWork
' builds and runs the query into tstbl off the UI thread, and RunWorkerCompleted then binds tstbl
' to NotesGrid, sets the empty-state controls and shows the summed total. Period, date-picker and
' filter events all lead to RefreshNotes, detaching each other's handlers for a moment so that one
' user action gives one reload. DeleteNote removes a note and its linked rows in one transaction,
' serves both the single and the bulk delete paths, and reports each outcome through
' lastDeleteDone; closing during a load waits until the worker completes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports OfficeOpenXml

Public Class SearchDebitNotesForm

    ''' <summary>
    ''' Connection string used both by the background load, which opens its own connection from it,
    ''' and by conn below.
    ''' </summary>
    Dim AppPath As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Long-lived connection used only by DeleteNote, which opens and closes it around each delete
    ''' transaction.
    ''' </summary>
    Dim conn As New SqlCeConnection(AppPath)
    ''' <summary>
    ''' Result of the last load. DoWork writes it on the worker thread, and the UI reads it only
    ''' after RunWorkerCompleted, for the grid binding, the total and the Excel export.
    ''' </summary>
    Dim tstbl As DataTable
    ''' <summary>
    ''' Id of the note last clicked or keyed in the grid, read from cell 12. It is passed to
    ''' DashboardForm.DocumentNumber before the note form opens, and it is cleared when adding a new
    ''' note.
    ''' </summary>
    Friend _selectedNoteId As String = String.Empty
    Friend _searchRequest As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a close is requested during a load, so that RunWorkerCompleted
    ''' finishes the close instead of binding results.
    ''' </summary>
    Dim CancelWaiting As Boolean = False
    ''' <summary>
    ''' Snapshots of the filter combo and the trimmed keyword, taken by RefreshNotes so that DoWork
    ''' never reads controls from the worker thread. An empty keyword selects the plain query.
    ''' </summary>
    Dim typeofnote As String = String.Empty, tempsearchword As String = String.Empty
    ''' <summary>
    ''' Date-only snapshots of the two pickers. DoWork uses them as the query range, and the export
    ''' uses them in the suggested file name.
    ''' </summary>
    Dim dtfrom, dtto As Date
    ''' <summary>
    ''' Form1_Shown sets selectall to block the Excel export. selectallmark records whether
    ''' ToggleSelectAll last checked or cleared every row, and it decides the direction of the next
    ''' toggle.
    ''' </summary>
    Dim selectall As Boolean = False, selectallmark As Boolean = False
    ''' <summary>
    ''' Outcome of the most recent DeleteNote call. It is reset at the start of each call and set
    ''' only after the commit, so the bulk delete loop can count successes.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False

    ''' <summary>
    ''' Runs the view-rights check before any setup and closes the form when access is denied, so a
    ''' denied user never triggers a query.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ''USER ACCESS CONTROL CODE...
        If Not UserRights.IsAllowed("purchase_debit_note", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        NotesGrid.RowTemplate.Height = 35
        MessagePanel.Visible = False
        ' The filter handler is detached while its index is set, so choosing the default filter
        ' starts no load. Setting the period index on the next line fires
        ' cmbperiodselect_SelectedIndexChanged, which performs the single initial RefreshNotes.
        RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
        FilterComboBox.SelectedIndex = 0
        PeriodComboBox.SelectedIndex = 3
        AddHandler FilterComboBox.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It picks one of eight query texts based on typeofnote and on
    ''' whether tempsearchword is empty, runs that query on a fresh connection, and leaves the rows
    ''' in tstbl. It touches no controls, because RefreshNotes already copied everything it needs
    ''' into fields.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundLoadGrid.DoWork
        Dim Stringcr As String = String.Empty

        ' The plain listing reads SuppCrDrNotes alone, and the filter only adds a NoteType
        ' condition. Any other combo value falls to Case Else, which lists debit notes of every
        ' type.
        If tempsearchword = String.Empty Then ' for normal condition
            Select Case typeofnote
                Case Is = "GST"
                    Stringcr = "SELECT NoteType, NoteNo, TranDate, PurchaseBillNo, SupplierName, MobileNo, Address, " _
                                                               & "GSTIN, State, TotalAmount, Id from SuppCrDrNotes " _
                                                               & "where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and NoteType = 'GST' and TranType = 'DEBIT NOTE' " _
                                                               & "Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    Stringcr = "SELECT NoteType, NoteNo, TranDate, PurchaseBillNo, SupplierName, MobileNo, Address, " _
                                                               & "GSTIN, State, TotalAmount, Id from SuppCrDrNotes " _
                                                               & "where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and NoteType = 'Non GST' and TranType = 'DEBIT NOTE' " _
                                                               & "Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    Stringcr = "SELECT NoteType, NoteNo, TranDate, PurchaseBillNo, SupplierName, MobileNo, Address, " _
                                                               & "GSTIN, State, TotalAmount, Id from SuppCrDrNotes " _
                                                               & "where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and NoteType = 'Bill of Supply' and TranType = 'DEBIT NOTE' " _
                                                               & "Order By TranDate Desc, Id Desc"
                Case Else
                    Stringcr = "SELECT NoteType, NoteNo, TranDate, PurchaseBillNo, SupplierName, MobileNo, Address, " _
                                                            & "GSTIN, State, TotalAmount, Id from SuppCrDrNotes " _
                                                            & "where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and TranType = 'DEBIT NOTE' " _
                                                            & "Order By TranDate Desc, Id Desc"
            End Select
        Else ' for searchkeyword condition
            ' The keyword search joins each note to its particulars and left-joins the supplier
            ' register for the name. The keyword can then match supplier name, note number, item
            ' name, address, item description or remarks. The particulars join is an inner one, so
            ' only notes with at least one non-deleted particular row can be found, and a note
            ' yields one row per matching particular.
            Select Case typeofnote
                Case Is = "GST"
                    Stringcr = "SELECT P.NoteType, P.NoteNo, P.TranDate, P.PurchaseBillNo, S.CompanyName AS SupplierName, P.MobileNo, P.Address, " _
                                & "P.GSTIN, P.State, P.TotalAmount, P.Id from SuppCrDrNoteParticulars PP, SuppCrDrNotes P " _
                                            & "LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.NoteTranId and PP.Deleted = 0 " _
                                            & "and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.NoteType = 'GST' and P.TranType = 'DEBIT NOTE' and " _
                                            & "(S.CompanyName like @SearchWord or P.NoteNo like @SearchWord or PP.ItemName like @SearchWord or " _
                                            & "P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
                Case "Non GST"
                    Stringcr = "SELECT P.NoteType, P.NoteNo, P.TranDate, P.PurchaseBillNo, S.CompanyName AS SupplierName, P.MobileNo, P.Address, " _
                                & "P.GSTIN, P.State, P.TotalAmount, P.Id from SuppCrDrNoteParticulars PP, SuppCrDrNotes P " _
                                            & "LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.NoteTranId and PP.Deleted = 0 " _
                                            & "and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.NoteType = 'Non GST' and P.TranType = 'DEBIT NOTE' and " _
                                            & "(S.CompanyName like @SearchWord or P.NoteNo like @SearchWord or PP.ItemName like @SearchWord or " _
                                            & "P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
                Case "Bill of Supply"
                    Stringcr = "SELECT P.NoteType, P.NoteNo, P.TranDate, P.PurchaseBillNo, S.CompanyName AS SupplierName, P.MobileNo, P.Address, " _
                                & "P.GSTIN, P.State, P.TotalAmount, P.Id from SuppCrDrNoteParticulars PP, SuppCrDrNotes P " _
                                            & "LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.NoteTranId and PP.Deleted = 0 " _
                                            & "and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.NoteType = 'Bill of Supply' and P.TranType = 'DEBIT NOTE' and " _
                                            & "(S.CompanyName like @SearchWord or P.NoteNo like @SearchWord or PP.ItemName like @SearchWord or " _
                                            & "P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
                Case Else
                    Stringcr = "SELECT P.NoteType, P.NoteNo, P.TranDate, P.PurchaseBillNo, S.CompanyName AS SupplierName, P.MobileNo, P.Address, " _
                                & "P.GSTIN, P.State, P.TotalAmount, P.Id from SuppCrDrNoteParticulars PP, SuppCrDrNotes P " _
                                            & "LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.NoteTranId and PP.Deleted = 0 " _
                                            & "and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.TranType = 'DEBIT NOTE' and " _
                                            & "(S.CompanyName like @SearchWord or P.NoteNo like @SearchWord or PP.ItemName like @SearchWord or " _
                                            & "P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
            End Select
        End If

        ' A new connection for each run keeps the worker apart from conn, which DeleteNote opens
        ' and closes on the UI thread.
        Using conn1 As New SqlCeConnection(AppPath)
            Using cmd As New SqlCeCommand(Stringcr, conn1)
                With cmd
                    .Parameters.AddWithValue("FromDate", dtfrom)
                    ' The range is half-open: TranDate must be at least the from-date and below
                    ' the to-date plus one day. This includes the whole last day whatever time is
                    ' stored; for example, a to-date on the 5th admits everything before midnight
                    ' starting the 6th.
                    .Parameters.AddWithValue("ToDate", dtto.AddDays(1))
                    ' The keyword is wrapped in % wildcards so it matches anywhere in a field,
                    ' e.g. "abc" becomes "%abc%".
                    .Parameters.AddWithValue("@SearchWord", "%" + tempsearchword + "%")
                End With
                Using da As New SqlCeDataAdapter(cmd)
                    tstbl = New DataTable()
                    da.Fill(tstbl)
                End Using
            End Using
        End Using
        ' Collapses the repeated rows produced by the particulars join. Rows of one note share
        ' TranDate and Id, so the ORDER BY keeps them next to each other, and removing a row whose
        ' Id equals the one just kept leaves one row per note. Example with Ids 7, 7, 5 from the
        ' top: i=2 keeps 5, i=1 keeps 7, and i=0 matches 7 and is removed, leaving 7, 5.
        If tempsearchword <> String.Empty Then
            Dim pid As String = String.Empty
            ' Walking from the end means RemoveAt never shifts a row the loop has yet to visit.
            For i As Integer = tstbl.Rows.Count - 1 To 0 Step -1
                If pid = String.Empty Then
                    pid = tstbl.Rows(i).Item("Id")
                ElseIf pid = tstbl.Rows(i).Item("Id").ToString Then
                    tstbl.Rows.RemoveAt(i)
                Else
                    pid = tstbl.Rows(i).Item("Id").ToString
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns. It either completes a deferred close, or shows
    ''' the results and re-attaches the select-all handler that RefreshNotes detached.
    ''' </summary>
    Private Sub BackgroundLoadGrid_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundLoadGrid.RunWorkerCompleted
        If CancelWaiting = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            CancelWaiting = False
        Else

            LoadingImage.Visible = False
            ' On a query error nothing is bound, and the grid stays hidden as RefreshNotes left
            ' it. The checkbox handler is still re-attached first, so select-all keeps working
            ' after a retry.
            If e.Error IsNot Nothing Then
                AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Column 11 gets the en-IN culture, so the amounts shown in it use Indian digit
            ' grouping.
            NotesGrid.Columns(11).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN") ''the code here displayed number in indian currency format..


            NotesGrid.RowTemplate.Height = 35
            NotesGrid.DataSource = tstbl  '' bind the datagridview 
            NotesGrid.ClearSelection()

            ' Column 12 holds the note Id that the click, key and delete handlers read. It is
            ' hidden rather than removed so those handlers can still read it.
            NotesGrid.Columns(12).Visible = False

            ' An empty result hides the grid, the select-all box and both links, and shows the
            ' no-records image instead.
            If tstbl.Rows.Count <= 0 Then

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
            ' Re-attached only after the grid is bound, pairing with the RemoveHandler in
            ' RefreshNotes.
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            ' Compute returns DBNull when the table has no rows, and that is mapped to 0. The
            ' en-IN N2 format then groups 1234567.5 as 12,34,567.50.
            Dim totalamount As Decimal = IIf(IsDBNull(tstbl.Compute("SUM(TotalAmount)", "")), "0", tstbl.Compute("SUM(TotalAmount)", ""))
            TotalLabel.Text = "Total : " + Defaults.CurrencySymbol + " " + totalamount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If
    End Sub

    ''' <summary>
    ''' Single entry point for every reload. When the worker is idle, it resets the select-all
    ''' state, copies the filters into fields and starts the worker. When a load is already running,
    ''' it refuses with a message rather than queueing.
    ''' </summary>
    Friend Sub RefreshNotes()
        If BackgroundLoadGrid.IsBusy <> True Then
            typeofnote = FilterComboBox.SelectedItem
            ' Detached so that unchecking the box here does not run ToggleSelectAll against the
            ' old rows; RunWorkerCompleted re-attaches it.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            SelectAllCheckBox.Checked = False
            selectallmark = False
            ' .Date drops the time of day that the period presets carry over from Now, so the
            ' range starts at midnight.
            dtfrom = FromDatePicker.Value.Date : dtto = ToDatePicker.Value.Date
            If Trim(KeywordTextBox.Text) = "" Then
                tempsearchword = String.Empty
            Else
                tempsearchword = Trim(KeywordTextBox.Text)
            End If
            ' The grid stays hidden during the load, and RunWorkerCompleted decides what to show
            ' afterwards.
            LoadingImage.Visible = True : NoRecordsImage.Visible = False : NotesGrid.Visible = False
            BackgroundLoadGrid.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


    End Sub

    ''' <summary>
    ''' Just before each row paints, writes its 1-based position into column 1, so the serial
    ''' numbers follow the current display order, for example after a column sort. It writes only
    ''' when the cell's value differs from that position.
    ''' </summary>
    Private Sub NotesGrid_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles NotesGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(NotesGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(NotesGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then NotesGrid.Rows(e.RowIndex).Cells(1).Value = (e.RowIndex + 1)
        End If
    End Sub

    ''' <summary>
    ''' A click on a data row records the note Id from cell 12. Outside column 0, which the bulk
    ''' delete reads as the row's check mark, it also pops up the row menu at the mouse pointer.
    ''' </summary>
    Private Sub NotesGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles NotesGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Converts the screen mouse position into a point relative to the form, which is what
            ' RowContextMenu.Show(Me, p) expects.
            Dim curX As Integer = MousePosition.X - Me.Location.X - 5
            Dim curY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim p As Point = New Point(curX, curY)
            If e.ColumnIndex <> 0 Then
                RowContextMenu.Show(Me, p)
            End If
            _selectedNoteId = NotesGrid.Rows(e.RowIndex).Cells(12).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Opens the note form empty: _selectedNoteId is cleared and CallerForm is set to this screen's
    ''' label first. This requires Add rights, and nothing happens while the note form is already
    ''' visible.
    ''' </summary>
    Private Sub AddNewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewButton.Click
        '' USER ACCESS AUTHORIZATION CODE ...
        If Not UserRights.IsAllowed("purchase_debit_note", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If My.Forms.SupplierDebitNoteForm.Visible = False Then
            My.Forms.DashboardForm.CallerForm = "Supplier Debit Note Search"
            _selectedNoteId = String.Empty
            My.Forms.SupplierDebitNoteForm.Show(Me)
        End If
    End Sub

    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        RefreshNotes()
    End Sub

    ''' <summary>
    ''' Escape closes the form, which goes through FormClosing and so waits for any running load.
    ''' PageDown moves focus into the grid.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close() ''' close form
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            NotesGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads with the current filters and then puts the cursor in the keyword box.
    ''' </summary>
    Friend Sub FocusSearch()
        RefreshNotes()
        KeywordTextBox.Focus()
    End Sub
    ''' <summary>
    ''' While a load is running this does nothing, leaving disposal to the close that
    ''' RunWorkerCompleted performs later. Otherwise it drops the result table and disposes the
    ''' form.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If BackgroundLoadGrid.IsBusy Then Exit Sub
        ''' --- release memory ---
        tstbl = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the note recorded by the last grid click, passing its Id through
    ''' DashboardForm.DocumentNumber.
    ''' </summary>
    Private Sub ViewDetailsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewDetailsMenuItem.Click
        If My.Forms.SupplierDebitNoteForm.Visible = False Then
            My.Forms.DashboardForm.CallerForm = "Supplier Debit Note Search"
            My.Forms.DashboardForm.DocumentNumber = _selectedNoteId
            My.Forms.SupplierDebitNoteForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the current row's note and is marked handled, so the grid does not also move to
    ''' the next row.
    ''' </summary>
    Private Sub dgc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NotesGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If NotesGrid.CurrentCell.RowIndex >= 0 Then
                If My.Forms.SupplierDebitNoteForm.Visible = False Then
                    _selectedNoteId = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                    My.Forms.DashboardForm.CallerForm = "Supplier Debit Note Search"
                    My.Forms.DashboardForm.DocumentNumber = _selectedNoteId
                    My.Forms.SupplierDebitNoteForm.Show(Me)
                End If
                e.Handled = True
            End If
        End If
        ' Delete sends the current row's Id and its cell 6, used as the supplier name in the
        ' messages, to DeleteNote with confirmation on.
        If e.KeyCode = Keys.Delete Then
            If NotesGrid.CurrentCell.RowIndex >= 0 Then
                _selectedNoteId = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                DeleteNote(_selectedNoteId, NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes one note and its linked rows in a single transaction on conn. A single delete passes
    ''' confirm=True, which asks for confirmation, may ask for the passcode, shows a success message
    ''' and reloads. The bulk delete passes False, because it already asked once and reloads once at
    ''' the end.
    ''' </summary>
    Private Sub DeleteNote(ByVal salesid As String, ByVal supplier As String, ByVal confirm As Boolean)
        ' Reset first, so any early exit (rights, refusal, passcode or failure) leaves it False.
        lastDeleteDone = False
        ' Rights are checked on every call, including once for each row of a bulk delete.
        If Not UserRights.IsAllowed("purchase_debit_note", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If confirm Then
            ' The Yes/No prompt defaults to No (Button2), so pressing Enter does not delete.
            If MessageBox.Show(String.Format("Are you sure to delete supplier debit note issued by '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", supplier), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' The passcode dialog appears only on a single delete when an approval code is set (the
        ' bulk delete asked once). Cancelling it abandons the delete before the connection opens.
        If Not confirm OrElse My.Forms.DashboardForm.ApprovalCode = String.Empty Then
        Else
            Dim passcodeForm As New PasscodeForm()
            If passcodeForm.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        End If
        Dim saleDate As String = String.Empty
        Dim invNo As String = salesid
        Dim invdate As String = String.Empty
        conn.Open()

        ' Every command below joins this transaction. The header, particulars, subtotals, account
        ' register and TCS deletes therefore commit together or not at all.
        Dim Trnsctn As SqlCeTransaction = conn.BeginTransaction()
        Dim strvoucher As String = String.Empty

        ' Reads the note number into strvoucher before anything is removed.
        Using cmdget As New SqlCeCommand
            With cmdget
                .Transaction = Trnsctn
                .Connection = conn
                .CommandType = CommandType.Text
                .CommandText = "Select NoteNo from SuppCrDrNotes where ID = @Id"
                .Parameters.AddWithValue("@Id", invNo)
            End With
            Using drrev As SqlCeDataReader = cmdget.ExecuteReader
                If drrev.Read Then
                    If drrev("NoteNo") IsNot DBNull.Value Then
                        strvoucher = drrev("NoteNo").ToString
                    End If
                End If
            End Using
        End Using

        ' The header row goes first, and the remaining tables are cleared by NoteTranId or TranId
        ' matching the same Id.
        Using cmddel As New SqlCeCommand
            With cmddel
                .Transaction = Trnsctn
                .Connection = conn
                .CommandType = CommandType.Text
                .CommandText = "Delete from SuppCrDrNotes WHERE Id = @Id"
                .Parameters.AddWithValue("@Id", invNo)
                ' Each step fails the same way: it rolls back, closes conn, shows a generic error,
                ' and logs the first 250 characters of the exception under a step tag. If the
                ' rollback itself throws, that exception is logged instead and the method returns.
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Trnsctn.Rollback()
                    Catch exc As Exception
                        DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "SuppDR Del RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then : conn.Close() : End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Del")
                    Exit Sub
                End Try
            End With
        End Using

        Using cmddel As New SqlCeCommand
            With cmddel
                .Transaction = Trnsctn
                .Connection = conn
                .CommandType = CommandType.Text
                .CommandText = "Delete from SuppCrDrNoteParticulars WHERE NoteTranId = @Id"
                .Parameters.AddWithValue("@Id", invNo)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Trnsctn.Rollback()
                    Catch exc As Exception
                        DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "SuppDR Del 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then : conn.Close() : End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Del 2")
                    Exit Sub
                End Try
            End With
        End Using


        Using cmddel As New SqlCeCommand
            With cmddel
                .Transaction = Trnsctn
                .Connection = conn
                .CommandType = CommandType.Text
                .CommandText = "Delete from SuppCrDrNoteSubTotals WHERE NoteTranId = @Id"
                .Parameters.AddWithValue("@Id", invNo)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Trnsctn.Rollback()
                    Catch exc As Exception
                        DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "SuppDR Del 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then : conn.Close() : End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Del 3")
                    Exit Sub
                End Try
            End With
        End Using


        ' Ledger rows are removed only where TranType is 'Supplier Debit Note', so account rows of
        ' other transaction types that share the same TranId stay.
        Using cmdledgerdel As New SqlCeCommand
            With cmdledgerdel
                .Transaction = Trnsctn
                .Connection = conn
                .CommandType = CommandType.Text
                .CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
                .Parameters.AddWithValue("@Id", invNo)
                .Parameters.AddWithValue("@TranType", "Supplier Debit Note")
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Trnsctn.Rollback()
                    Catch exc As Exception
                        DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "SuppDR Del 5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then : conn.Close() : End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SuppDR Del 5")
                    Exit Sub
                End Try
            End With
        End Using

        ' TCS rows are matched on TranId together with the upper-case type text 'SUPPLIER DEBIT
        ' NOTE'.
        Using cmddel As New SqlCeCommand
            With cmddel
                .Transaction = Trnsctn
                .Connection = conn
                .CommandType = CommandType.Text
                .CommandText = "Delete from TCSRegister where TranId = @Id and TranType = 'SUPPLIER DEBIT NOTE'"
                .Parameters.AddWithValue("@Id", invNo)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Trnsctn.Rollback()
                    Catch exc As Exception
                        DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Dr Delete 8 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then : conn.Close() : End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Dr Delete 8")
                    Exit Sub
                End Try
            End With
        End Using

        ' Immediate mode makes SQL Server Compact flush the commit to the database file before
        ' returning.
        Trnsctn.Commit(CommitMode.Immediate)
        ' Set only here, after the commit, so a caller counting deletes sees True only for notes
        ' that were actually removed.
        lastDeleteDone = True
        If conn.State = ConnectionState.Open Then : conn.Close() : End If
        DatabaseLogging.LogEvent(String.Format("Debit note issued to '{0}' deleted successfully", supplier), "User", "SuppDR Del")
        ' Bulk calls skip both the message and the reload; LinkDelete_LinkClicked instead reports
        ' one count and reloads once.
        If confirm = True Then
            MessageBox.Show(String.Format("Debit Note Issued To '{0}' Deleted Successfully!!", supplier), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshNotes()
        End If
    End Sub

    ''' <summary>
    ''' A double-click outside column 0 opens the current row's note, reading its Id from cell 12.
    ''' Column 0 is left for the row's check mark.
    ''' </summary>
    Private Sub NotesGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles NotesGrid.CellDoubleClick
        If e.ColumnIndex <> 0 Then
            If NotesGrid.CurrentCell.RowIndex >= 0 Then
                If My.Forms.SupplierDebitNoteForm.Visible = False Then
                    _selectedNoteId = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                    My.Forms.DashboardForm.CallerForm = "Supplier Debit Note Search"
                    My.Forms.DashboardForm.DocumentNumber = _selectedNoteId
                    My.Forms.SupplierDebitNoteForm.Show(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Context-menu delete of the current row, with confirmation on. Cell 6 is passed as the
    ''' supplier name shown in the messages.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
        If NotesGrid.CurrentCell.RowIndex >= 0 Then
            _selectedNoteId = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
            DeleteNote(_selectedNoteId, NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' Enter in the keyword box clicks the search button, which runs RefreshNotes, and is marked
    ''' handled so the key goes no further.
    ''' </summary>
    Private Sub txtkeyword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Closing is deferred while a load runs. The close is cancelled and the form disabled so no
    ''' new command starts. CancelWaiting then makes RunWorkerCompleted re-enable and close the form
    ''' once DoWork returns.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BackgroundLoadGrid.IsBusy = True Then
            CancelWaiting = True

            If BackgroundLoadGrid.IsBusy Then

                BackgroundLoadGrid.CancelAsync() '' ask the background worker to cancel
                e.Cancel = True ''don't close the form
                Me.Enabled = False

            End If

        End If
    End Sub
    ''' <summary>
    ''' Shows a green status banner with the given text and starts MessageTimer, whose first tick
    ''' hides the banner again.
    ''' </summary>
    Public Sub ShowStatusMessage(ByVal ProductMessage As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black ''for success message
        MessageLabel.Text = ProductMessage
        MessageTimer.Enabled = True
    End Sub
    Private Sub TimerMessage_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Applies a preset period to both date pickers and reloads once. The pickers' ValueChanged
    ''' handlers are detached meanwhile, because each would otherwise switch the combo to index 9
    ''' and start its own reload.
    ''' </summary>
    Private Sub cmbperiodselect_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        ''make the turn of background worker in ---- then_Value Change_then_Background worker turn
        RemoveHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        Select Case PeriodComboBox.SelectedItem
            Case Is = "Today"
                ' The presets keep Now's time of day, and RefreshNotes strips it before querying.
                FromDatePicker.Value = Now
                ToDatePicker.Value = Now
            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
            Case "This week"
                ' Steps back to Monday, since (DayOfWeek + 6) Mod 7 counts the days since Monday.
                ' For example, Wednesday (3) gives 2 and Sunday (0) gives 6.
                FromDatePicker.Value = Now.AddDays(-((Date.Now.DayOfWeek + 6) Mod 7))
                ToDatePicker.Value = Now
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now

            Case "This month"
                ' Builds the first of the month as MM/01/yyyy and parses it with en-US. Months
                ' below 10 need a leading zero for the two-digit MM pattern, so month 4 becomes
                ' "04/01/" followed by the year.
                If Now.Month < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now
            Case "Last month"
                ' In January, the previous month is December of the year before.
                If Now.Month - 1 = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    If Now.Month - 1 < 10 Then
                        FromDatePicker.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Subtracting Day + 1 days from today always lands inside the previous month. On
                ' the 15th, for example, going back 16 days reaches the day before that month's
                ' last day.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Date.Now.Day + 1)))
            Case "This year"
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now
        End Select

        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        ' The one reload for this preset, run after the picker handlers are back.
        Call RefreshNotes()

    End Sub

    ''' <summary>
    ''' Shows the placeholder label only while the keyword box is empty; clicking the label focuses
    ''' the box.
    ''' </summary>
    Private Sub txtkeyword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeywordTextBox.TextChanged
        If KeywordTextBox.Text = "" Then
            SearchMaskLabel.Visible = True
        Else
            SearchMaskLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A manual date change switches the period combo to index 9 without firing its handler, so
    ''' only this reload runs.
    ''' </summary>
    Private Sub ToDatePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        RefreshNotes()
    End Sub

    ''' <summary>
    ''' Same handling as the end-date picker, for the start date.
    ''' </summary>
    Private Sub FromDatePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        RefreshNotes()
    End Sub

    Private Sub lblmask_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchMaskLabel.Click
        KeywordTextBox.Focus()

    End Sub

    ''' <summary>
    ''' Changing the note-type filter reloads and returns focus to the keyword box.
    ''' </summary>
    Private Sub cmbfilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterComboBox.SelectedIndexChanged
        RefreshNotes()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Bulk delete of every row whose column 0 is checked. Rights, one confirmation and at most one
    ''' passcode prompt happen here. DeleteNote then runs for each checked row with confirm=False,
    ''' and lastDeleteDone counts the deletes that committed.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        If Not UserRights.IsAllowed("purchase_debit_note", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(String.Format("Are you sure to delete selected supplier debit note(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", ""), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        If My.Forms.DashboardForm.ApprovalCode = String.Empty Then
        Else
            Dim passcodeForm As New PasscodeForm()
            If passcodeForm.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        End If
        ' Moving the current cell to column 1 ends any edit in the check-box column, so a box just
        ' ticked is committed before the loop reads it.
        NotesGrid.CurrentCell = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(1)
        NotesGrid.ClearSelection()
        Dim deletedcount As Integer = 0
        Dim strresultskhataid As String = String.Empty
        For Each row As DataGridViewRow In NotesGrid.Rows
            ' Convert.ToBoolean turns an unset cell (Nothing) into False, so rows that were never
            ' ticked are skipped.
            If Convert.ToBoolean(row.Cells(0).Value) = True Then
                strresultskhataid = row.Cells(12).Value.ToString
                DeleteNote(strresultskhataid, row.Cells(6).Value.ToString, False)
                If lastDeleteDone Then deletedcount = deletedcount + 1
            End If
        Next
        ' A count of zero, whether nothing was checked or each checked delete did not commit,
        ' shows the warning and skips the reload.
        If deletedcount > 0 Then
            MessageBox.Show(deletedcount & " supplier debit note(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshNotes()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub
    ''' <summary>
    ''' The link toggles every check mark. The checkbox handler is detached so that ToggleSelectAll
    ''' setting SelectAllCheckBox.Checked does not re-enter it and reverse the toggle.
    ''' </summary>
    Private Sub LinkSelect_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        NotesGrid.CurrentCell = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(1)
        NotesGrid.ClearSelection()
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        ToggleSelectAll()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
    End Sub
    ''' <summary>
    ''' Sets every row's SelectAll cell to True when selectallmark is False, and to False otherwise.
    ''' It then flips selectallmark and mirrors the new state in SelectAllCheckBox. The GoTo labels
    ''' form two counting loops up to NotesGrid.RowCount; for example, with 3 rows and selectallmark
    ''' False, rows 0 to 2 are checked and selectallmark becomes True.
    ''' </summary>
    Private Sub ToggleSelectAll()
        Dim rowCount As Integer = 0

        If selectallmark = True Then
            GoTo uncheck
        End If
NextRecord:
        If rowCount < NotesGrid.RowCount Then
            NotesGrid.Rows(rowCount).Cells("SelectAll").Value = True
            rowCount = rowCount + 1
            GoTo NextRecord
        Else
            selectallmark = True
            SelectAllCheckBox.Checked = True
            Exit Sub
        End If
uncheck:
        If rowCount < NotesGrid.RowCount Then
            NotesGrid.Rows(rowCount).Cells("SelectAll").Value = False
            rowCount = rowCount + 1
            GoTo uncheck
        Else
            SelectAllCheckBox.Checked = False
            selectallmark = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' A user click on the box toggles based on selectallmark rather than on Checked. When the box
    ''' and the mark agree, ToggleSelectAll sets Checked to the value it already holds, so no second
    ''' CheckedChanged is raised.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllCheckBox.CheckedChanged
        NotesGrid.CurrentCell = NotesGrid.Rows(NotesGrid.CurrentCell.RowIndex).Cells(1)
        NotesGrid.ClearSelection()
        ToggleSelectAll()
    End Sub

    ''' <summary>
    ''' Exports the rows behind the grid to an .xlsx file using the OfficeOpenXml ExcelPackage. It
    ''' does nothing when Form1_Shown has set selectall.
    ''' </summary>
    Private Sub btnexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportExcelButton.Click
        If selectall = False Then
            If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then
                Dim TotalRows As Integer = 0, sno As String = 1

                Dim dtsearch As New DataTable
                ' DefaultView.ToTable copies the rows in the view's current sort order into a
                ' separate table. Adding SNo and dropping Id therefore leave tstbl and the grid
                ' untouched.
                dtsearch = tstbl.DefaultView.ToTable

                ' SNo goes first and Id is dropped, leaving eleven columns for sheet columns A to
                ' K.
                dtsearch.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
                Dim remcolumn As String = "Id"
                dtsearch.Columns.Remove(remcolumn)

                ' Fills SNo by position with 1, 2, 3 and so on. sno is a String that VB converts
                ' to a number for the addition and back again.
                For Each row As DataRow In dtsearch.Rows
                    dtsearch.Rows(TotalRows).Item("SNo") = sno
                    sno = sno + 1
                    TotalRows = TotalRows + 1
                Next
                TotalRows = 0
                ' Pins the column order from A=SNo through K=TotalAmount, so it matches the header
                ' captions written below.
                dtsearch.Columns("NoteType").SetOrdinal(1)
                dtsearch.Columns("NoteNo").SetOrdinal(2)
                dtsearch.Columns("TranDate").SetOrdinal(3)
                dtsearch.Columns("PurchaseBillNo").SetOrdinal(4)
                dtsearch.Columns("SupplierName").SetOrdinal(5)
                dtsearch.Columns("MobileNo").SetOrdinal(6)
                dtsearch.Columns("Address").SetOrdinal(7)
                dtsearch.Columns("State").SetOrdinal(9)
                dtsearch.Columns("GSTIN").SetOrdinal(8)
                dtsearch.Columns("TotalAmount").SetOrdinal(10)
                ''header line here
                Try
                    Dim package As New ExcelPackage
                    Dim workSheet3 As ExcelWorksheet = package.Workbook.Worksheets.Add("Supplier Debit Notes")
                    ' LoadFromDataTable writes the column names into row 1 and the data from row 2
                    ' onwards. The header cells are then overwritten with readable captions.
                    workSheet3.Cells("A1").LoadFromDataTable(dtsearch, True)
                    workSheet3.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
                    ' Column 4 (D) holds TranDate and column 11 (K) the total, matching the
                    ' ordinals set above.
                    workSheet3.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                    workSheet3.Column(11).Style.Numberformat.Format = "0.00"
                    workSheet3.Column(1).Width = 15
                    workSheet3.Column(2).Width = 15
                    workSheet3.Column(3).Width = 15
                    workSheet3.Column(4).Width = 15
                    workSheet3.Column(4).Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Left
                    workSheet3.Column(5).Width = 15
                    workSheet3.Column(6).Width = 40
                    workSheet3.Column(7).Width = 15
                    workSheet3.Column(8).Width = 40
                    workSheet3.Column(9).Width = 25
                    workSheet3.Column(10).Width = 25
                    workSheet3.Column(11).Width = 15
                    workSheet3.Cells("A1").Value = "SNo."
                    workSheet3.Cells("B1").Value = "Type"
                    workSheet3.Cells("C1").Value = "Note No."
                    workSheet3.Cells("D1").Value = "Date"
                    workSheet3.Cells("E1").Value = "Purchase Bill"
                    workSheet3.Cells("F1").Value = "Supplier Name"
                    workSheet3.Cells("G1").Value = "Contact No."
                    workSheet3.Cells("H1").Value = "Address"
                    workSheet3.Cells("I1").Value = "GSTIN"
                    workSheet3.Cells("J1").Value = "State"
                    workSheet3.Cells("K1").Value = "Total Amount"

                    ' A1:XFD1 spans the whole first row up to Excel's last column, so the header
                    ' style covers every header cell.
                    Dim hdrRange As ExcelRange = workSheet3.Cells("A1: XFD1")
                    hdrRange.Style.Font.Bold = True
                    hdrRange.Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    hdrRange.Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    hdrRange.Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    hdrRange.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                    Dim dialog As New SaveFileDialog()
                    ' The suggested file name embeds the snapshot range as dd_MM_yyyy, giving
                    ' Supplier_Debit_Notes_<from>_to_<to>.
                    Dim fdate As String = Format(dtfrom, "dd-MM-yyyy").Replace("-", "_")
                    Dim tdate As String = Format(dtto, "dd-MM-yyyy").Replace("-", "_")
                    dialog.FileName = "Supplier_Debit_Notes_" & fdate & "_to_" & tdate
                    dialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    dialog.FilterIndex = 1
                    If dialog.ShowDialog() = DialogResult.OK Then
                        ' The file is created and closed, and then WriteAllBytes writes the whole
                        ' package into it. Process.Start afterwards opens it with the program
                        ' associated with the file type.
                        Dim fs2 As FileStream = File.Create(dialog.FileName)
                        fs2.Close()
                        File.WriteAllBytes(dialog.FileName, package.GetAsByteArray)
                        fs2.Dispose()
                        Me.Cursor = Cursors.Default
                        Process.Start(dialog.FileName)
                    End If
                    Me.Cursor = Cursors.Default
                    hdrRange.Dispose()
                    workSheet3.Dispose()
                    package.Dispose()
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' In admin mode without the report.export role, the grid is limited to single-cell selection
    ''' with clipboard copy disabled. selectall is also set, so the export button only shows its
    ''' tooltip.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode Then
            If Not AccessControl.IsRoleValid("report.export") Then
                NotesGrid.SelectionMode = DataGridViewSelectionMode.CellSelect : NotesGrid.MultiSelect = False : NotesGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                selectall = True
                ToolTipHelper.SetToolTip(ExportExcelButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
