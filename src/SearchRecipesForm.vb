' Lists recipes from RecipeRegister in a grid, filtered by a status choice and an optional
' item-name keyword, and lets the user open, add or soft-delete them. LoadingData copies the
' filter and keyword from the UI thread into fields. The LoadGridWorker DoWork handler then builds
' and runs the query into the shared StrSearch table, and RunWorkerCompleted binds that table and
' updates the counters. Deleting flags the register row and its particulars as Deleted inside one
' transaction on the form-level connection. Single-row paths confirm and refresh themselves, while
' the bulk link confirms once and calls the same routine for each checked row. A close request
' that arrives while a worker is running is deferred through the CloseForm flag.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class SearchRecipesForm
    ''' <summary>
    ''' The connection string is read once per form instance. The load worker opens its own
    ''' connection from it, while ConnCE is the shared connection the delete transaction runs on.
    ''' </summary>
    Dim RetrievedConnection As String = BillingData.GetConnectionString()
    Dim ConnCE As SqlCeConnection = New System.Data.SqlServerCe.SqlCeConnection(RetrievedConnection)
    ''' <summary>
    ''' StrSearch is replaced by each load. It is filled on the worker thread and read by the
    ''' binding, the formatting handler and the counters once the load completes.
    ''' </summary>
    Private StrSearch As DataTable
    ''' <summary>
    ''' Holds the Id text from grid cell 5 of the last row clicked or acted on. It is Friend, so
    ''' other code in the project can read it.
    ''' </summary>
    Friend _selectedRecipeId As String = String.Empty
    Friend _selectedItemName As String = String.Empty
    ''' <summary>
    ''' FormClosing sets this when a close arrives while a worker is busy. RunWorkerCompleted sees
    ''' it, closes the form and clears it instead of binding results.
    ''' </summary>
    Dim CloseForm As Boolean = False
    ''' <summary>
    ''' StrKeyword and FilterName are snapshots taken by LoadingData on the UI thread, so DoWork
    ''' reads these fields rather than the controls.
    ''' </summary>
    Dim StrKeyword As String = String.Empty
    Dim FilterName As String = String.Empty
    ''' <summary>
    ''' Records whether ChooseOption last checked all rows (True) or cleared them (False). Each load
    ''' resets it to False, so the next toggle checks all rows.
    ''' </summary>
    Dim CheckSetTracker As Boolean = False
    Dim StrLastUpdateDate As Date
    Dim UpdateOnScr As Date
    ''' <summary>
    ''' Reset at the start of each DeleteOnClick and set True only after the commit. The bulk delete
    ''' reads it after each call to count successes.
    ''' </summary>
    Dim DeleteSucceeded As Boolean = False
    Private Sub frmsearchrecipes_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' The access check comes first, so a user without View rights leaves before any query
        ' runs.
        If UserRights.IsAllowed("recipe_master", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        MessagePanel.Visible = False
        ' The filter's handler is detached while index 0 is set, so that assignment does not start
        ' a load ahead of the explicit LoadingData call below.
        RemoveHandler StatusFilter.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
        StatusFilter.SelectedIndex = 0
        AddHandler StatusFilter.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
        LoadingData()
    End Sub
    Private Sub LoadingData()
        ' Only one load may run at a time. A request made while LoadGridWorker is busy shows a
        ' warning instead of being queued.
        If LoadGridWorker.IsBusy <> True Then
            FilterName = StatusFilter.SelectedItem
            ' The select-all handler is detached so that unchecking the box here does not run
            ' ChooseOption against the old rows. RunWorkerCompleted reattaches it on both the
            ' error path and the success path.
            RemoveHandler SelectAllCheck.CheckedChanged, AddressOf CheckBox1_CheckedChanged
            SelectAllCheck.Checked = False
            CheckSetTracker = False
            ' A blank or whitespace-only keyword becomes empty, which selects the unfiltered
            ' queries in DoWork. Otherwise the trimmed text is used, e.g. '  cake ' becomes
            ' 'cake'.
            If Trim(KeywordBox.Text) = "" Then
                StrKeyword = String.Empty
            Else
                StrKeyword = Trim(KeywordBox.Text)
            End If
            ' The grid is hidden during the load and only the loading image shows.
            ' RunWorkerCompleted decides whether the grid or the no-records image appears.
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            RecipeGrid.Visible = False
            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads only the snapshotted StrKeyword and FilterName. Six
    ''' query shapes are chosen by status filter and keyword presence. Every shape excludes
    ''' soft-deleted rows and orders by Id, newest first.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork
        Dim strQuery As String = String.Empty
        If StrKeyword = String.Empty Then
            Select Case FilterName
                Case "Active"
                    strQuery = "SELECT Status, ItemName, CreatedOn, Id " & _
                                "from RecipeRegister WHERE Deleted = 0 and Status = 'ACTIVE' Order By Id Desc"
                Case "Not Active"
                    strQuery = "SELECT Status, ItemName, CreatedOn, Id " & _
                                "from RecipeRegister WHERE Deleted = 0 and Status = 'NOT ACTIVE' Order By Id Desc"
                ' Any filter text other than 'Active' or 'Not Active' lists all statuses.
                Case Else
                    strQuery = "SELECT Status, ItemName, CreatedOn, Id " & _
                                "from RecipeRegister WHERE Deleted = 0 Order By Id Desc"
            End Select
        Else
            Select Case FilterName
                Case "Active"
                    strQuery = "SELECT Status, ItemName, CreatedOn, Id " & _
                                "from RecipeRegister WHERE Deleted = 0 and Status = 'ACTIVE' and ("
                Case "Not Active"
                    strQuery = "SELECT Status, ItemName, CreatedOn, Id " & _
                                "from RecipeRegister WHERE Deleted = 0 and Status = 'NOT ACTIVE' and ("
                Case Else
                    strQuery = "SELECT Status, ItemName, CreatedOn, Id " & _
                                "from RecipeRegister WHERE Deleted = 0 and ("
            End Select
            ' The keyword variants end with an open parenthesis, which this line closes around the
            ' LIKE condition.
            strQuery = strQuery & "ItemName like @SearchWord) Order By Id Desc"
        End If
        Using conCE1 As New SqlCeConnection(RetrievedConnection)
            Using cmdCE As New SqlCeCommand(strQuery, conCE1)
                ' The keyword is wrapped in % wildcards for a contains match, e.g. 'cake' becomes
                ' '%cake%'. The parameter is added even for the queries without a keyword, which
                ' do not reference it.
                cmdCE.Parameters.AddWithValue("@SearchWord", "%" & StrKeyword & "%")
                Using sdaCE As New SqlCeDataAdapter(cmdCE)
                    ' A new table is created for each load, so rows are not appended to the
                    ' previous result. Any exception raised here reaches RunWorkerCompleted as
                    ' e.Error.
                    StrSearch = New DataTable
                    sdaCE.Fill(StrSearch)
                End Using
            End Using
        End Using
    End Sub

    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted
        ' A pending close takes priority. FormClosing disabled the form and cancelled the close,
        ' so the form is re-enabled and closed here and the results are discarded.
        If CloseForm = True Then
            Me.Enabled = True
            Me.Close()
            CloseForm = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        ' On error the handler is reattached and the grid stays hidden, so the user sees neither
        ' the old list nor the no-records image.
        If e.Error IsNot Nothing Then
            AddHandler SelectAllCheck.CheckedChanged, AddressOf CheckBox1_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        RecipeGrid.RowTemplate.Height = 35
        RecipeGrid.DataSource = StrSearch
        RecipeGrid.ClearSelection()
        ' An empty result hides the grid and every selection and delete control, so bulk actions
        ' cannot be started on an empty list.
        If StrSearch.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            RecipeGrid.Visible = False
            SelectAllCheck.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            RecipeGrid.Visible = True
            SelectAllCheck.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
        End If
        AddHandler SelectAllCheck.CheckedChanged, AddressOf CheckBox1_CheckedChanged
        ' Counts use en-IN digit grouping, so 123456 rows show as 'Count : 1,23,456'.
        TotalCountLabel.Text = "Count : " & StrSearch.Rows.Count.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        Dim strCounter As Integer
        ' Compute returns DBNull when nothing matches, and '0' is used in that case; the result is
        ' converted to Integer on assignment. Only the exact statuses 'ACTIVE' and 'NOT ACTIVE'
        ' are counted, so the two figures need not add up to the total.
        strCounter = IIf(IsDBNull(StrSearch.Compute("Count(Id)", ("Status='ACTIVE'"))), "0", StrSearch.Compute("Count(Id)", ("Status='ACTIVE'")))
        EnabledCountLabel.Text = "Enabled : " & strCounter.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        strCounter = IIf(IsDBNull(StrSearch.Compute("Count(Id)", ("Status='NOT ACTIVE'"))), "0", StrSearch.Compute("Count(Id)", ("Status='NOT ACTIVE'")))
        DisabledCountLabel.Text = "Disabled : " & strCounter.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
    End Sub
    ''' <summary>
    ''' Cell 1 is overwritten with a one-based serial number at paint time, e.g. row index 0 shows
    ''' 1. The comparison skips the write when the number is already in place.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles RecipeGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(RecipeGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then RecipeGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Clicking a row in any column except the checkbox column (0) opens the row menu near the
    ''' pointer. It also stores that row's Id from cell 5 for the menu actions.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles RecipeGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Converts the screen pointer into a point relative to the form by subtracting the
            ' form's location and a fixed offset. For example, a pointer at (500, 300) with the
            ' form at (100, 50) gives (395, 227).
            Dim strX As Integer = MousePosition.X - Me.Location.X - 5
            Dim strY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim loc = New Point(strX, strY)
            If e.ColumnIndex <> 0 Then
                RowContextMenu.Show(Me, loc)
            End If
            _selectedRecipeId = RecipeGrid.Rows(e.RowIndex).Cells(5).Value.ToString
        End If
    End Sub
    Private Sub DetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewDetailsMenuItem.Click
        ' The editor receives the last clicked row's Id through DashboardForm.DocumentNumber
        ' before it is shown. Nothing happens if the editor is already visible.
        If AddRecipeForm.Visible = False Then
            DashboardForm.DocumentNumber = _selectedRecipeId
            AddRecipeForm.Show(Me)
        End If
    End Sub

    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles AddRecipeButton.Click
        If UserRights.IsAllowed("recipe_master", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If AddRecipeForm.Visible = False Then
            AddRecipeForm.Show(Me)
        End If
    End Sub
    Private Sub frmsearchrecipes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
                e.Handled = True
            Case Keys.PageDown
                RecipeGrid.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' If the close was cancelled or a worker is busy, nothing is released, so the deferred close
    ''' in RunWorkerCompleted can still use the form. Otherwise the result table is dropped and the
    ''' form disposed.
    ''' </summary>
    Private Sub frmsearchrecipes_Closing(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If e.Cancel OrElse LoadGridWorker.IsBusy OrElse SearchWorker.IsBusy Then Exit Sub
        StrSearch = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Enter opens the current row in the editor, and Delete runs a confirmed single-row delete.
    ''' Both read the Id from cell 5, and the delete also passes the name from cell 3.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles RecipeGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If RecipeGrid.CurrentCell.RowIndex >= 0 Then
                If AddRecipeForm.Visible = False Then
                    _selectedRecipeId = RecipeGrid.Rows(RecipeGrid.CurrentCell.RowIndex).Cells(5).Value.ToString
                    DashboardForm.DocumentNumber = _selectedRecipeId
                    AddRecipeForm.Show(Me)
                End If
                e.Handled = True
            End If
        End If
        If e.KeyCode = Keys.Delete Then
            If RecipeGrid.CurrentCell.RowIndex >= 0 Then
                _selectedRecipeId = RecipeGrid.Rows(RecipeGrid.CurrentCell.RowIndex).Cells(5).Value.ToString()
                DeleteOnClick(_selectedRecipeId, RecipeGrid.Rows(RecipeGrid.CurrentCell.RowIndex).Cells(3).Value.ToString, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Soft-deletes one recipe by flagging its RecipeRegister row and the RecipeParticulars rows
    ''' linked to it. Msgbox True means an interactive single delete that confirms, may ask for a
    ''' passcode, reports success and reloads. Msgbox False is the bulk path, which skips all of
    ''' those because its caller handles them.
    ''' </summary>
    Private Sub DeleteOnClick(StrId As String, StrRecipe As String, Msgbox As Boolean)
        ' Cleared first, so any early exit, such as a denied right or a cancelled prompt, reads as
        ' a failure to the bulk caller.
        DeleteSucceeded = False
        Dim Resp As DialogResult
        If UserRights.IsAllowed("recipe_master", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Msgbox = True Then
            Resp = MessageBox.Show(String.Format("Are you sure to delete recipe of '{0}'?{1}{1}Warning : You won't be able to undo this change.", StrRecipe, Environment.NewLine, Environment.NewLine), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        End If
        ' When Msgbox is False no dialog is shown and Resp keeps its default value, which is not
        ' No, so the bulk path continues to the update.
        If Resp = Windows.Forms.DialogResult.No Then Exit Sub
        ' The passcode is asked only when an approval code is held in the session, and only for a
        ' single delete (the bulk caller asks once). Anything but OK cancels.
        If Msgbox AndAlso DashboardForm.ApprovalCode <> String.Empty Then
            Dim ObjfrmAuth As New PasscodeForm
            Dim result = ObjfrmAuth.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                'this runs when the passcode is correct  
            Else
                'this runs when the passcode is incorrect 
                Exit Sub
            End If
        End If
        ' Both updates run in one transaction on ConnCE. The register row and its particulars are
        ' therefore either both flagged or rolled back together.
        ConnCE.Open()
        Dim transaction As SqlCeTransaction
        transaction = ConnCE.BeginTransaction()
        Dim CmdString As String = String.Empty
        ' Only rows still at Deleted = 0 are touched. Deleting an already-deleted Id updates
        ' nothing, raises no error and still counts as a success. UpdatedBy takes the configured
        ' company name and UpdatedOn the current time.
        CmdString = "UPDATE RecipeRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn
                            WHERE Id = @Id and Deleted = 0"
        Using ConCe As New SqlCeConnection(RetrievedConnection)
            Using cmdCE As New SqlCeCommand()
                cmdCE.Transaction = transaction
                cmdCE.Connection = ConnCE
                cmdCE.CommandType = CommandType.Text
                cmdCE.CommandText = CmdString
                With cmdCE
                    .Parameters.AddWithValue("@Id", StrId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                ' On failure the transaction is rolled back, the connection closed and the first
                ' 250 characters of the error logged, and the routine exits with DeleteSucceeded
                ' still False. If the rollback itself fails, that error is logged under the tag
                ' ending in 'RB' instead.
                Try
                    cmdCE.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        If ConnCE.State = ConnectionState.Open Then ConnCE.Close()
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Recipe Delete 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If ConnCE.State = ConnectionState.Open Then ConnCE.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Recipe Delete 1")
                    Exit Sub
                End Try
            End Using
        End Using

        ' Child rows are matched by RecipeTranId against the same Id as the register row.
        CmdString = "UPDATE RecipeParticulars SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn
                            WHERE RecipeTranId = @Id and Deleted = 0"
        Using ConCe As New SqlCeConnection(RetrievedConnection)
            Using cmdCE As New SqlCeCommand()
                cmdCE.Transaction = transaction
                cmdCE.Connection = ConnCE
                cmdCE.CommandType = CommandType.Text
                cmdCE.CommandText = CmdString
                With cmdCE
                    .Parameters.AddWithValue("@Id", StrId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                ' Failure handling is the same as for the first update, with logging under the
                ' 'Recipe Delete 2' tags.
                Try
                    cmdCE.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        If ConnCE.State = ConnectionState.Open Then ConnCE.Close()
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Recipe Delete 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If ConnCE.State = ConnectionState.Open Then ConnCE.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Recipe Delete 2")
                    Exit Sub
                End Try
            End Using
        End Using
        ' The commit happens only after both updates succeed. Success is logged as a user event
        ' for both interactive and bulk deletes.
        transaction.Commit()
        DeleteSucceeded = True
        If ConnCE.State = ConnectionState.Open Then ConnCE.Close()
        DatabaseLogging.LogEvent(String.Format("Recipe of '{0}' deleted successfully, ID : {1}", StrRecipe, StrId), "User", "Recipe Delete")
        ' Only the interactive path reloads here; the bulk caller reloads once after its loop.
        If Msgbox = True Then
            MessageBox.Show(String.Format("Recipe of '{0}' Deleted Successfully!!", StrRecipe), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            LoadingData()
        End If
    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles RecipeGrid.CellDoubleClick
        ' A double-click on any column except the checkbox column opens the current row in the
        ' editor, the same as pressing Enter.
        If e.ColumnIndex <> 0 Then
            If RecipeGrid.CurrentCell.RowIndex >= 0 Then
                If AddRecipeForm.Visible = False Then
                    _selectedRecipeId = RecipeGrid.Rows(RecipeGrid.CurrentCell.RowIndex).Cells(5).Value.ToString
                    DashboardForm.DocumentNumber = _selectedRecipeId
                    AddRecipeForm.Show(Me)
                End If
            End If
        End If
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' Uses the current cell's row, reassigning _selectedRecipeId from cell 5 before the
        ' delete.
        If RecipeGrid.CurrentCell.RowIndex >= 0 Then
            _selectedRecipeId = RecipeGrid.Rows(RecipeGrid.CurrentCell.RowIndex).Cells(5).Value.ToString
            DeleteOnClick(_selectedRecipeId, RecipeGrid.Rows(RecipeGrid.CurrentCell.RowIndex).Cells(3).Value.ToString, True)
        End If
    End Sub

    Private Sub frmsearchrecipes_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        KeywordBox.Focus()
    End Sub
    Private Sub txtkeyword_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles KeywordBox.KeyDown
        ' Enter in the keyword box acts as the search button, which reloads the list with the new
        ' keyword.
        If e.KeyCode = Keys.Enter Then SearchButton.PerformClick() : e.Handled = True
    End Sub

    Private Sub frmsearchrecipes_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A close during a load or search is cancelled and the form disabled. CancelAsync is
        ' requested and CloseForm set, so the worker's completion handler can finish the close.
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
            CloseForm = True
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
    ''' Public, so code outside this form can post a status note. The green panel stays until
    ''' MessageTimer's next tick hides it and stops the timer.
    ''' </summary>
    Public Sub ShowMessage(msg1 As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = msg1
        MessageTimer.Enabled = True
    End Sub
    Private Sub TimerMessage_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Colours the status cell (2) green for ACTIVE and red for NOT ACTIVE, reading the status from
    ''' StrSearch's default view by row index. Other statuses keep the default colour, and the
    ''' bounds check skips grid rows beyond the table's row count.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles RecipeGrid.CellFormatting
        If e.RowIndex >= 0 Then
            If e.RowIndex <= StrSearch.Rows.Count - 1 Then
                Dim strRowState As String = StrSearch.DefaultView.Item(e.RowIndex).Item("Status").ToString
                Select Case strRowState
                    Case "ACTIVE"
                        RecipeGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Green
                    Case "NOT ACTIVE"
                        RecipeGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Red
                End Select
            End If
        End If
    End Sub
    Private Sub txtkeyword_TextChanged(sender As System.Object, e As System.EventArgs) Handles KeywordBox.TextChanged
        ' The mask label acts as placeholder text, shown only while the box is empty; clicking it
        ' focuses the box.
        If KeywordBox.Text = "" Then
            MaskLabel.Visible = True
        Else
            MaskLabel.Visible = False
        End If
    End Sub

    Private Sub lblmask_Click(sender As System.Object, e As System.EventArgs) Handles MaskLabel.Click
        Me.KeywordBox.Focus()
    End Sub

    Private Sub cmbfilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StatusFilter.SelectedIndexChanged
        ' Any filter change reloads the list with the current keyword and returns focus to the
        ' keyword box.
        LoadingData()
        KeywordBox.Focus()
    End Sub

    ''' <summary>
    ''' Bulk delete of the checked rows. Rights, confirmation and passcode are checked once here,
    ''' then DeleteOnClick runs for each row with Msgbox False, so it asks nothing and does not
    ''' reload.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        If UserRights.IsAllowed("recipe_master", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim Resp As DialogResult
        Resp = MessageBox.Show(String.Format("Are you sure to delete selected recipe(s)?{0}{0}Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", Environment.NewLine, Environment.NewLine, String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Resp = Windows.Forms.DialogResult.No Then Exit Sub
        If DashboardForm.ApprovalCode <> String.Empty Then
            Dim ObjfrmAuth As New PasscodeForm
            Dim result = ObjfrmAuth.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                'this runs when the passcode is correct  
            Else
                'this runs when the passcode is incorrect 
                Exit Sub
            End If
        End If
        ' Moving the current cell to column 1 and clearing the selection ends any checkbox edit in
        ' progress, so the loop reads the latest ticks.
        RecipeGrid.CurrentCell = RecipeGrid.Rows(RecipeGrid.CurrentCell.RowIndex).Cells(1)
        RecipeGrid.ClearSelection()
        Dim StrCounter As Integer = 0
        Dim StrSelected As Integer = 0
        Dim StrRemarks As String = String.Empty
        For Each row As DataGridViewRow In RecipeGrid.Rows
            ' A row counts as selected when cell 0 converts to True. Nothing converts to False, so
            ' unticked rows are skipped.
            If Convert.ToBoolean(row.Cells(0).Value) Then
                StrRemarks = row.Cells(5).Value.ToString
                DeleteOnClick(StrRemarks, row.Cells(3).Value.ToString, False)
                ' This counts rows passed to DeleteOnClick, and separately those whose update succeeded.
                StrSelected = StrSelected + 1
                If DeleteSucceeded Then StrCounter = StrCounter + 1
            End If
        Next
        ' The summary reports successes against attempts; e.g. three checked rows with one failure
        ' show '2 of 3'. With nothing checked, a warning is shown and the list is not reloaded.
        If StrSelected > 0 Then
            MessageBox.Show(String.Format("{0} of {1} recipe(s) deleted successfully!!", StrCounter, StrSelected), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            LoadingData()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' The select-all handler is detached while ChooseOption sets the box. Otherwise setting
    ''' SelectAllCheck.Checked would call ChooseOption again and undo the toggle.
    ''' </summary>
    Private Sub LinkSelect_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        RecipeGrid.CurrentCell = RecipeGrid.Rows(RecipeGrid.CurrentCell.RowIndex).Cells(1)
        RecipeGrid.ClearSelection()
        RemoveHandler SelectAllCheck.CheckedChanged, AddressOf CheckBox1_CheckedChanged
        ChooseOption()
        AddHandler SelectAllCheck.CheckedChanged, AddressOf CheckBox1_CheckedChanged
    End Sub

    ''' <summary>
    ''' Toggles every row's SelectAll cell based on CheckSetTracker rather than the checkbox, then
    ''' brings the box and the tracker to the new state.
    ''' </summary>
    Private Sub ChooseOption()
        Dim i As Integer = 0
        If CheckSetTracker = False Then
            For i = 0 To RecipeGrid.RowCount - 1
                RecipeGrid.Rows(i).Cells("SelectAll").Value = True
            Next
            CheckSetTracker = True
            SelectAllCheck.Checked = True
        Else
            For i = 0 To RecipeGrid.RowCount - 1
                RecipeGrid.Rows(i).Cells("SelectAll").Value = False
            Next
            SelectAllCheck.Checked = False
            CheckSetTracker = False
        End If
    End Sub
    ''' <summary>
    ''' Runs when the user ticks the box. While the tracker matches the box, ChooseOption sets
    ''' Checked to the value it already has, so this handler is not re-entered.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles SelectAllCheck.CheckedChanged
        RecipeGrid.CurrentCell = RecipeGrid.Rows(RecipeGrid.CurrentCell.RowIndex).Cells(1)
        RecipeGrid.ClearSelection()
        ChooseOption()
    End Sub

    ''' <summary>
    ''' Lets other code in the project reload the list through the same single-load guard.
    ''' </summary>
    Friend Sub RefreshList()
        LoadingData()
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        LoadingData()
    End Sub

End Class
