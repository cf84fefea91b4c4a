' Lists cash transfers from the PaymentRegister table in a grid: either the 50 newest, or up to
' 100 whose name contains a keyword. The user can then open or delete the chosen record. Two
' BackgroundWorkers run the queries off the UI thread. Each DoWork fills the shared mDt, and each
' RunWorkerCompleted binds mDt to the grid, so both start paths check that neither worker is busy.
' When the form is closed while a worker runs, FormClosing cancels the close and disables the
' form, and the completed handler closes it afterwards.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class CashTransferSearchForm
    ''' <summary>
    ''' Read once per form instance; each DoWork opens its own connection from this string.
    ''' </summary>
    Dim mStrConnString As String = BillingData.GetConnectionString()
    Dim mCon As SqlCeConnection = New SqlCeConnection(mStrConnString)

    ''' <summary>
    ''' Written on a worker thread and read on the UI thread. Each DoWork replaces it with a new
    ''' table rather than clearing it, so the grid is always rebound to a fresh table.
    ''' </summary>
    Dim mDt As New DataTable
    ''' <summary>
    ''' Holds the Id column value of the last picked row as text, and stays empty until a row is
    ''' clicked, entered or double-clicked. It is public and is set before CashTransferForm is
    ''' shown.
    ''' </summary>
    Public _selectedId As String = String.Empty
    Public _selectedPaidTo As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a worker is busy. It makes the next completed handler close the form
    ''' instead of binding results.
    ''' </summary>
    Dim CancelandExit As Boolean = False
    ''' <summary>
    ''' The trimmed keyword is copied here on the UI thread, so SearchWorker's DoWork reads this
    ''' field and never touches the text box from its own thread.
    ''' </summary>
    Dim mReturnMob As String = String.Empty
    Dim mIsFirstLoad As Boolean = True

    Private Sub frmSearchCashReceipts_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        MessagePanel.Visible = False
        ReloadRecentTransfers()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no control. It fetches the 50 newest non-deleted cash
    ''' transfers by descending Id. Any exception thrown here reaches RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork
        Using mCon = New SqlCeConnection(mStrConnString)
            Using mCmd As SqlCeCommand = New SqlCeCommand("Select TOP 50 TranDate, FullName, Amount, Remarks, Id from PaymentRegister WHERE AccountType = @AccountType and Deleted = 0 Order By Id Desc", mCon)
                mCmd.Parameters.AddWithValue("AccountType", "CASH TRANSFER")
                Using mDa As SqlCeDataAdapter = New SqlCeDataAdapter(mCmd)
                    mDt = New DataTable
                    mDa.Fill(mDt)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs after DoWork ends, whether it failed or not. It checks the close request first, so a
    ''' pending close wins over showing results.
    ''' </summary>
    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        If CancelandExit Then
            ' A disabled form does not close under Mono.
            Enabled = True
            Close()
            CancelandExit = False
            Exit Sub
        End If
        ImageLoading.Visible = False
        ' On error only the loading image is hidden. The grid stays hidden, as
        ' ReloadRecentTransfers left it, and the old data source is kept.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A zero-row result swaps the grid for the no-records image, but the empty table is still
        ' bound below.
        If mDt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            TransfersGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            TransfersGrid.Visible = True
        End If
        ' Column 3 is formatted with en-IN culture rules, whose digit grouping differs from en-US.
        TransfersGrid.Columns(3).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        TransfersGrid.RowTemplate.Height = 35

        TransfersGrid.DataSource = mDt
        ' Binding can leave the first row selected; clearing means no row looks picked until the
        ' user clicks one.
        TransfersGrid.ClearSelection()
        ' Column 5 is hidden but still read by the row handlers as the record Id.
        TransfersGrid.Columns(5).Visible = False
    End Sub
    ''' <summary>
    ''' Starts LoadWorker after hiding the grid and showing the loading image; the form's Load event
    ''' calls it first.
    ''' </summary>
    Public Sub ReloadRecentTransfers()
        ' Only one load or search runs at a time. A second request gets a warning and is not queued.
        If Not LoadWorker.IsBusy = True AndAlso Not SearchWorker.IsBusy Then
            ImageLoading.Visible = True
            NoRecordsImage.Visible = False
            TransfersGrid.Visible = False
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles TransfersGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Serial numbers are written at paint time, so they follow display order and start at
            ' 1: row index 0 shows 1.
            ' Set only when it changes: setting a cell repaints its row.
            If Not Equals(TransfersGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then TransfersGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If

    End Sub

    Private Sub TransfersGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles TransfersGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Turns the screen mouse position into a point relative to the form's location,
            ' shifted by the fixed 5 and 23 offsets, for showing the context menu there.
            Dim mXPoint As Integer = Windows.Forms.Control.MousePosition.X - Location.X - 5
            Dim mYPoint As Integer = Windows.Forms.Control.MousePosition.Y - Location.Y - 23
            Dim LocationPoint As Point = New Point(mXPoint, mYPoint)
            ContextMenu.Show(Me, LocationPoint)
            ' The Details menu item does not read the grid itself, so it relies on this id taken
            ' from the clicked row.
            _selectedId = TransfersGrid.Rows(e.RowIndex).Cells(5).Value.ToString

        End If
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click

        ' Blank or whitespace-only input stops the search and returns focus to the text box.
        If String.IsNullOrWhiteSpace(KeywordTextBox.Text) Then
            MessageBox.Show("Enter either full or partial name of the person to search", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            KeywordTextBox.Focus()
            Exit Sub
        End If

        ' For example, "  ram " becomes "ram", which DoWork wraps as the pattern "%ram%".
        mReturnMob = Trim(KeywordTextBox.Text)
        If Not SearchWorker.IsBusy = True AndAlso Not LoadWorker.IsBusy Then
            RecentTransfersGroup.Text = "Search Result(s)"
            TransfersGrid.Visible = False
            ImageLoading.Visible = True
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub frmSearchCashReceipts_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Next Then
            TransfersGrid.Focus()
            e.Handled = True

        End If
    End Sub


    ''' <summary>
    ''' Returns up to 100 non-deleted cash transfers whose FullName contains the keyword anywhere.
    ''' Any % or _ the user types also act as LIKE wildcards.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork
        Dim Q As String = String.Empty

        Q = "Select TOP 100 TranDate, FullName, Amount, Remarks, Id from PaymentRegister WHERE AccountType = @AccountType and Deleted = 0 and FullName LIKE @SearchWord Order By Id Desc"

        Using mCon = New SqlCeConnection(mStrConnString)
            Using mCmd As SqlCeCommand = New SqlCeCommand(Q, mCon)
                With mCmd
                    .Parameters.AddWithValue("@SearchWord", "%" & mReturnMob & "%")
                    .Parameters.AddWithValue("AccountType", "CASH TRANSFER")
                End With
                Using mDa As SqlCeDataAdapter = New SqlCeDataAdapter(mCmd)
                    mDt = New DataTable
                    mDa.Fill(mDt)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Mirrors the load handler's close, error and empty-result handling, but leaves column 3's
    ''' format alone.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        If CancelandExit Then
            ' A disabled form does not close under Mono.
            Enabled = True
            Close()
            CancelandExit = False
            Exit Sub
        End If

        ImageLoading.Visible = False
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If mDt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            TransfersGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            TransfersGrid.Visible = True
        End If

        TransfersGrid.RowTemplate.Height = 35
        TransfersGrid.DataSource = mDt
        TransfersGrid.ClearSelection()
        TransfersGrid.Columns(5).Visible = False
    End Sub

    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ResetSearch()
    End Sub
    ''' <summary>
    ''' The title changes back only if LoadWorker is now running. If a search was still busy,
    ''' ReloadRecentTransfers only warns, and "Search Result(s)" stays.
    ''' </summary>
    Private Sub ResetSearch()
        KeywordTextBox.Text = ""
        ReloadRecentTransfers()
        If LoadWorker.IsBusy Then RecentTransfersGroup.Text = "Recent Cash Transfer(s)"
        KeywordTextBox.Focus()
    End Sub
    Private Sub frmSearchCashReceipts_FormClosing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If LoadWorker.IsBusy Or SearchWorker.IsBusy Then Exit Sub
        ' Only reached when no worker is running, so no DoWork is still writing mDt.
        mDt = Nothing
        Me.Dispose()
    End Sub


    Private Sub DetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        ' Opening is skipped while CashTransferForm is already visible, so one instance shows at a
        ' time.
        If Not CashTransferForm.Visible Then
            DashboardForm.CallerForm = "Cash Transfer Search"
            CashTransferForm.Show(Me)
        End If
    End Sub


    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles TransfersGrid.KeyDown
        ' Enter is marked handled for any current row, even when the details form is already open,
        ' so the grid does not move to the next row.
        If e.KeyCode = Keys.Enter Then
            If TransfersGrid.CurrentCell.RowIndex >= 0 Then
                If Not CashTransferForm.Visible Then
                    _selectedId = TransfersGrid.Rows(TransfersGrid.CurrentCell.RowIndex).Cells(5).Value.ToString

                    DashboardForm.CallerForm = "Cash Transfer Search"
                    CashTransferForm.Show(Me)

                End If
                e.Handled = True
            End If
        End If

        ' Delete passes the row's Id and the text of column 2 to DeleteCashreceipt.
        If e.KeyCode = Keys.Delete Then
            If TransfersGrid.CurrentCell.RowIndex >= 0 Then
                _selectedId = TransfersGrid.Rows(TransfersGrid.CurrentCell.RowIndex).Cells(5).Value.ToString
                DeleteCashreceipt(_selectedId, TransfersGrid.Rows(TransfersGrid.CurrentCell.RowIndex).Cells(2).Value.ToString)
            End If

        End If
    End Sub

    Private Sub DeleteCashreceipt(SlNO As String, Mode As String)
    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles TransfersGrid.CellDoubleClick
        ' Uses the current cell's row rather than e.RowIndex to pick the record.
        If TransfersGrid.CurrentCell.RowIndex >= 0 Then
            If Not CashTransferForm.Visible Then
                _selectedId = TransfersGrid.Rows(TransfersGrid.CurrentCell.RowIndex).Cells(5).Value.ToString
                DashboardForm.CallerForm = "Cash Transfer Search"
                CashTransferForm.Show(Me)
            End If
        End If

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If TransfersGrid.CurrentCell.RowIndex >= 0 Then
            _selectedId = TransfersGrid.Rows(TransfersGrid.CurrentCell.RowIndex).Cells(5).Value.ToString
            DeleteCashreceipt(_selectedId, TransfersGrid.Rows(TransfersGrid.CurrentCell.RowIndex).Cells(2).Value.ToString)
        End If
    End Sub
    Private Sub frmSearchCashReceipts_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the keyword box goes through the Search button's click, so the same validation and
    ''' busy check apply.
    ''' </summary>
    Private Sub txtkeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The close is cancelled and the form disabled while a worker runs. Neither DoWork checks
    ''' CancellationPending, so the query finishes first. The completed handler then re-enables the
    ''' form and calls Close again, and that time no worker is busy.
    ''' </summary>
    Private Sub frmsearchcashtransfers_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If LoadWorker.IsBusy Or SearchWorker.IsBusy Then
            CancelandExit = True
            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a green notice panel with the given text; MessageTimer hides it on its next tick.
    ''' </summary>
    Public Sub ShowMessage(msg As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = msg
        MessageTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Stops the timer after one tick, so each ShowMessage hides the panel once.
    ''' </summary>
    Private Sub TimerMessage_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False

    End Sub


End Class
