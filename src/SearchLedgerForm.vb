' Lets the user find a customer, supplier or staff record and open its ledger. The Category field,
' set before the form loads, picks the table and the query. Filldata copies the trimmed search
' text into onOldSearchWord and starts SearchWorker. DoWork fills _dtable off the UI thread, and
' RunWorkerCompleted binds that table to the grid. Each query aliases its columns to Name,
' Address, ContactNo, State, City and Id, so the grid handlers can read fixed positions with Id at
' index 5.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class SearchLedgerForm
    Dim onsqlconnDb As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Expected to be CLIENT, SUPPLIER or STAFF. Empty closes the form on load, and any other value
    ''' leaves the query text empty.
    ''' </summary>
    Public Category As String = String.Empty
    ''' <summary>
    ''' Replaced by a new table on every search and read by the completion handler on the UI thread.
    ''' </summary>
    Dim _dtable As New DataTable
    ''' <summary>
    ''' Set by FormClosing when a close is requested mid-search, so RunWorkerCompleted can finish
    ''' the close.
    ''' </summary>
    Dim onCancel As Boolean = False
    ''' <summary>
    ''' Snapshot of the search box taken on the UI thread, so DoWork reads this field instead of the
    ''' control.
    ''' </summary>
    Dim onOldSearchWord As String = String.Empty
    ''' <summary>
    ''' Holds the row's Id column (cell 5), not a phone number, captured by CellClick for the
    ''' context menu item.
    ''' </summary>
    Dim onContactNo As String = String.Empty
    Dim onFullName As String = String.Empty
    Private Sub SearchLedgerForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Closes before any query runs, since no table can be chosen without a category.
        If (Category = String.Empty) Then
            Me.Close()
            Exit Sub
        End If
        Select Case Category
            Case "CLIENT" : Me.Text = "Search Customer"
            Case "SUPPLIER" : Me.Text = "Search Supplier"
            Case "STAFF" : Me.Text = "Search Staff"
        End Select
        Filldata()
    End Sub
    Private Sub Filldata()
        ' RunWorkerAsync throws if the worker is already running, so a second request is refused
        ' with a message instead.
        If (SearchWorker.IsBusy <> True) Then
            onOldSearchWord = Trim(SearchTextBox.Text)
            ImageLoadingBox.Visible = True
            ImageNoRecordsBox.Visible = False
            ResultsGrid.Visible = False
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub SearchWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork
        Dim onQuery As String = String.Empty
        ' With no search word, the newest 500 non-deleted rows are listed. Otherwise every
        ' matching row is returned with no limit.
        If (onOldSearchWord = String.Empty) Then
            Select Case Category
                Case "CLIENT" : onQuery = "SELECT TOP 500 FullName as Name, Address, MobileNo as ContactNo, State, City, ClientId as Id from ClientRegister where Deleted = 0 Order By Id Desc"
                Case "SUPPLIER" : onQuery = "SELECT TOP 500 CompanyName as Name, Address, ContactNo, State, City, Id from SupplierRegister where Deleted = 0 Order By Id Desc"
                ' Designation and Department are aliased as State and City to keep the same grid
                ' layout; their headers are renamed after binding.
                Case "STAFF" : onQuery = "SELECT TOP 500 EmpName as Name, Address, ContactNo, Designation as State, Department as City, EmpId as Id from EmployeeRegister where Deleted = 0 Order By Id Desc"
            End Select
        Else
            Select Case Category
                Case "CLIENT" : onQuery = "SELECT FullName as Name, Address, MobileNo as ContactNo, State, City, ClientId as Id from ClientRegister where (FullName like @SearchWord OR Address like @SearchWord OR MobileNo like @SearchWord OR State like @SearchWord OR City like @SearchWord) AND Deleted = 0 Order By Id Desc"
                Case "SUPPLIER" : onQuery = "SELECT CompanyName as Name, Address, ContactNo, State, City, Id from SupplierRegister where (CompanyName like @SearchWord OR Address like @SearchWord OR ContactNo like @SearchWord OR State like @SearchWord OR City like @SearchWord) AND Deleted = 0 Order By Id Desc"
                Case "STAFF" : onQuery = "SELECT EmpName as Name, Address, ContactNo, Designation as State, Department as City, EmpId as Id from EmployeeRegister where (EmpName like @SearchWord OR Address like @SearchWord OR ContactNo like @SearchWord OR Designation like @SearchWord OR Department like @SearchWord) AND Deleted = 0 Order By Id Desc"
            End Select
        End If

        Using onconnsqlce As New SqlCeConnection(onsqlconnDb)
            Using _sqlcecmd As New SqlCeCommand(onQuery, onconnsqlce)
                ' Added even when the query has no @SearchWord. The value wraps the word in
                ' wildcards, so "ram" becomes "%ram%" and matches anywhere in any listed column.
                _sqlcecmd.Parameters.AddWithValue("SearchWord", "%" & onOldSearchWord & "%")
                Using _sqlceDataAdapter As New SqlCeDataAdapter(_sqlcecmd)
                    ' A fresh table stops rows from the previous search from piling up.
                    _dtable = New DataTable()
                    _sqlceDataAdapter.Fill(_dtable)
                End Using
            End Using
        End Using
    End Sub

    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' FormClosing cancelled the first close attempt, so the real close happens here once the
        ' worker has finished, and the flag is reset.
        If onCancel = True Then
            Me.Close()
            onCancel = False
            Exit Sub
        End If
        ImageLoadingBox.Visible = False
        ' Exceptions thrown in DoWork arrive here as e.Error rather than on the worker thread.
        If e.Error IsNot Nothing Then
            ImageNoRecordsBox.Visible = True
            ResultsGrid.Visible = False
            MessageBox.Show(e.Error.Message, "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If _dtable.Rows.Count <= 0 Then
            ImageNoRecordsBox.Visible = True
            ResultsGrid.Visible = False
        Else
            ImageNoRecordsBox.Visible = False
            ResultsGrid.Visible = True
        End If

        ' The table is bound even with zero rows, so the Columns(5) index below still exists. It
        ' hides the Id column.
        ResultsGrid.RowTemplate.Height = 35
        ResultsGrid.DataSource = _dtable
        ResultsGrid.ClearSelection()
        ResultsGrid.Columns(5).Visible = False
        If (Category = "STAFF") Then
            ResultsGrid.Columns(3).HeaderText = "Designation"
            ResultsGrid.Columns(4).HeaderText = "Department"
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ' Only an explicit search needs text. ResetButton clears the box and calls Filldata
        ' directly to reload the default list.
        If (String.IsNullOrWhiteSpace(SearchTextBox.Text) = True) Then
            MessageBox.Show("Enter keyword to search", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SearchTextBox.Focus()
            Exit Sub
        End If
        Filldata()
    End Sub

    Private Sub SearchTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchTextBox.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Enter goes through the button so the empty-text check still applies, and marking it
            ' handled stops further processing of the key.
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub SearchLedgerForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        SearchTextBox.Focus()
    End Sub

    Private Sub SearchLedgerForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' A close during a search is cancelled and the form disabled. RunWorkerCompleted then
        ' closes it once onCancel is set.
        If (SearchWorker.IsBusy = True) Then
            onCancel = True
            If (SearchWorker.IsBusy = True) Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        SearchTextBox.Text = ""
        Filldata()
    End Sub

    Private Sub ResultsGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ResultsGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Converts the screen pointer position to form-relative coordinates, using fixed
            ' offsets, so the menu opens near the clicked cell.
            Dim onX As Integer = MousePosition.X - Me.Location.X - 5
            Dim onY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim onrightClickLocate As New System.Drawing.Point(onX, onY)
            RowContextMenu.Show(Me, onrightClickLocate)

            ' Cell 5 is the aliased Id and cell 0 is Name. They are kept for
            ' ViewLedgerMenuItem_Click.
            onContactNo = ResultsGrid.Rows(e.RowIndex).Cells(5).Value.ToString
            onFullName = ResultsGrid.Rows(e.RowIndex).Cells(0).Value.ToString
        End If
    End Sub

    Private Sub ViewLedgerMenuItem_Click(sender As Object, e As EventArgs) Handles ViewLedgerMenuItem.Click
        ' Uses the Id and name stored by the most recent CellClick.
        LedgerReportForm.ClientCode = onContactNo
        LedgerReportForm.AccountName = onFullName
        LedgerReportForm.AccountType = Category
        ' If the report is already open, only its properties change and it is not shown again.
        If (LedgerReportForm.Visible = False) Then
            LedgerReportForm.Show(Me)
        End If
    End Sub

    Private Sub ResultsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ResultsGrid.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' While the report form is visible, a double-click changes nothing.
            If (LedgerReportForm.Visible = False) Then
                LedgerReportForm.ClientCode = ResultsGrid.Rows(e.RowIndex).Cells(5).Value.ToString
                LedgerReportForm.AccountName = ResultsGrid.Rows(e.RowIndex).Cells(0).Value.ToString
                LedgerReportForm.AccountType = Category
                LedgerReportForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ResultsGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles ResultsGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            'check whether a row is selected
            If ResultsGrid.CurrentCell.RowIndex >= 0 Then
                ' Enter on the grid acts like a double-click on the current cell's row.
                If (LedgerReportForm.Visible = False) Then
                    LedgerReportForm.ClientCode = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString
                    LedgerReportForm.AccountName = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(0).Value.ToString
                    LedgerReportForm.AccountType = Category
                    LedgerReportForm.Show(Me)
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub SearchLedgerForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub SearchLedgerForm_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Drops the form's reference to the result table when the form closes.
        _dtable = Nothing
    End Sub
End Class
