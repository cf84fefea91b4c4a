' Lists the items mapped to the discount scheme whose id is in _schemeId and lets the user tick
' items and remove them from that scheme. Loading runs on SearchWorker: DoWork reads the mapped
' items, finds each item's current schemes, and fills _resultTable. RunWorkerCompleted then binds
' that table to ItemsGridView. Removing deletes every ticked mapping in one transaction and then
' reloads. _itemsDeleted makes the form return DialogResult OK on close, and _closePending holds
' back a close requested during a load until the worker completes.
Imports System.Data.SqlServerCe
Imports System.ComponentModel

Partial Class DeleteDiscountItemsForm

    ''' <summary>
    ''' Shared connection that the remove handler uses for its transaction and delete commands,
    ''' opening and closing it itself.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    Dim _connection As SqlCeConnection = New SqlCeConnection(_connectionString)
    Friend _filterText As String = String.Empty
    ''' <summary>
    ''' Replaced with a new table on each load, so earlier results are never appended to.
    ''' </summary>
    Dim _itemsTable As New DataTable
    Dim _schemesTable As New DataTable
    ''' <summary>
    ''' Rows of ItemId, ItemName and Remarks (the item's current scheme names), filled by DoWork and
    ''' bound to the grid once loading ends.
    ''' </summary>
    Dim _resultTable As New DataTable

    ''' <summary>
    ''' Set when the user closes the form during a load, so the completion handler can finish the
    ''' close.
    ''' </summary>
    Private _closePending As Boolean = False

    Friend _schemeId As String = String.Empty

    Dim _itemsDeleted As Boolean = False
    ''' <summary>
    ''' Records what the last ToggleSelectAll did; the next call does the opposite, whatever the
    ''' individual ticks are.
    ''' </summary>
    Dim _allSelected As Boolean = False

    Private Sub DeleteDiscountItemsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.SuspendLayout()

        ' The columns must exist before DoWork adds its three-value rows.
        CreateResultColumns()
        ItemsGridView.Visible = False
        LoadingPictureBox.Visible = False
        NoRecordsPictureBox.Visible = True

        LoadItems()
        Me.ResumeLayout()
    End Sub

    Private Sub CreateResultColumns()
        _resultTable.Columns.Add("ItemId", GetType(String))
        _resultTable.Columns.Add("ItemName", GetType(String))
        _resultTable.Columns.Add("Remarks", GetType(String))
    End Sub

    Private Sub LoadItems()
        If SearchWorker.IsBusy <> True Then
            LoadingPictureBox.Visible = True
            NoRecordsPictureBox.Visible = False
            ' Binds an empty copy while loading, so the grid is not bound to _resultTable while
            ' DoWork clears and refills it on the worker thread.
            ItemsGridView.DataSource = _resultTable.Copy
            ItemsGridView.Visible = False

            ' Detached for the whole load and attached again in RunWorkerCompleted on both the
            ' error path and the success path.
            RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub SearchWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        Dim query As String = String.Empty
        ' One row per mapping of this scheme, in the order the mappings were added (S.Id).
        query = "Select P.ProductName, P.Id from ProductMaster AS P, SchemeMappedItems AS S where P.Id = S.ItemId and S.SchemeId = @SchemeId Order By S.Id Asc"
        Using connection As New SqlCeConnection(_connectionString)
            Using command As New SqlCeCommand(query, connection)
                command.Parameters.AddWithValue("SchemeId", _schemeId)
                Using adapter As New SqlCeDataAdapter(command)
                    _itemsTable = New DataTable
                    adapter.Fill(_itemsTable)
                End Using
            End Using
        End Using

        ' Cleared so a reload after a removal does not duplicate rows.
        _resultTable.Clear()
        Dim applicableSchemes As String = String.Empty
        query = String.Empty

        _connection.Open()
        Try

        For Each itemRow As DataRow In _itemsTable.Rows
            applicableSchemes = String.Empty

            ' Per item, every non-deleted scheme the item is mapped to, including the scheme being
            ' edited.
            query = "Select SchemeName, EndDate from DiscountSchemes D, SchemeMappedItems S where D.Id = S.SchemeId and D.Deleted = 0 and S.ItemId = @ItemId"
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    command.Parameters.AddWithValue("ItemId", itemRow.Item("Id").ToString)

                    Using adapter As New SqlCeDataAdapter(command)
                        _schemesTable = New DataTable
                        adapter.Fill(_schemesTable)
                    End Using
                End Using
            End Using

            For Each schemeRow As DataRow In _schemesTable.Rows
                ' A null EndDate counts as open-ended and is listed. Otherwise only schemes ending
                ' after today are listed, so one ending today is left out.
                If schemeRow.Item("EndDate") Is DBNull.Value = False Then
                    If CDate(schemeRow.Item("EndDate")) > Now.Date Then
                        applicableSchemes = applicableSchemes & schemeRow.Item("SchemeName").ToString & ", "
                    End If
                Else
                    applicableSchemes = applicableSchemes & schemeRow.Item("SchemeName").ToString & ", "
                End If
            Next

            ' Example: schemes A (no end date) and B (already ended) build "A, ". Trim gives "A,",
            ' and the step below removes the comma, giving "A".
            applicableSchemes = Trim(applicableSchemes)

            If applicableSchemes.EndsWith(",") = True Then
                applicableSchemes = applicableSchemes.Remove(applicableSchemes.Length - 1, 1)
            End If

            ' An item with no current scheme keeps an empty Remarks cell.
            If applicableSchemes = String.Empty Then
                applicableSchemes = ""
            End If

            _resultTable.Rows.Add(itemRow.Item("Id").ToString, itemRow.Item("ProductName").ToString, applicableSchemes)
        Next

        Finally
            _connection.Close()
        End Try
    End Sub

    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' A close was requested while loading, so the form closes now and skips updating the grid.
        If _closePending = True Then
            Me.Close()
            _closePending = False
            Exit Sub
        End If
        LoadingPictureBox.Visible = False

        ' e.Error is set when DoWork throws. The grid and the selection controls are hidden, as
        ' for an empty result.
        If e.Error IsNot Nothing Then
            NoRecordsPictureBox.Visible = True
            ItemsGridView.Visible = False
            SelectCheckBox.Visible = False
            SelectAllLinkLabel.Visible = False
            RemoveLinkLabel.Visible = False
            AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If _resultTable.Rows.Count <= 0 Then
            NoRecordsPictureBox.Visible = True
            ItemsGridView.Visible = False

            SelectCheckBox.Visible = False
            SelectAllLinkLabel.Visible = False
            RemoveLinkLabel.Visible = False
        Else
            NoRecordsPictureBox.Visible = False
            ItemsGridView.Visible = True

            SelectCheckBox.Visible = True
            SelectAllLinkLabel.Visible = True
            RemoveLinkLabel.Visible = True
        End If

        ItemsGridView.RowTemplate.Height = 30
        ' Swaps the empty copy bound in LoadItems for the filled table.
        ItemsGridView.DataSource = _resultTable
        ItemsGridView.ClearSelection()
        ' Column 3 stays in the grid but hidden; RemoveLinkLabel_LinkClicked reads each row's item
        ' id from cell 3.
        ItemsGridView.Columns(3).Visible = False

        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
        ItemsGridView.Focus()
    End Sub

    Private Sub SelectAllLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLinkLabel.LinkClicked
        ' Moving the current cell to column 2 of the same row ends any pending edit before the
        ' checkbox values change.
        ItemsGridView.CurrentCell = ItemsGridView.Rows(ItemsGridView.CurrentCell.RowIndex).Cells(2)
        ItemsGridView.ClearSelection()

        ' Detached so that setting SelectCheckBox.Checked inside ToggleSelectAll does not fire the
        ' handler and toggle a second time.
        RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
        ToggleSelectAll()
        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' Sets the SelectAll cell of every grid row to the same value and keeps SelectCheckBox and
    ''' _allSelected in step with it.
    ''' </summary>
    Private Sub ToggleSelectAll()
        Dim i As Integer = 0

        If _allSelected = False Then
            While i < ItemsGridView.RowCount
                ItemsGridView.Rows(i).Cells("SelectAll").Value = True
                i += 1
            End While

            _allSelected = True
            SelectCheckBox.Checked = True
        Else
            While i < ItemsGridView.RowCount
                ItemsGridView.Rows(i).Cells("SelectAll").Value = False
                i += 1
            End While

            SelectCheckBox.Checked = False
            _allSelected = False
        End If
    End Sub

    ''' <summary>
    ''' Runs when the user clicks the checkbox itself. ToggleSelectAll then sets Checked to the
    ''' value it already has, which raises no new event.
    ''' </summary>
    Private Sub SelectCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectCheckBox.CheckedChanged
        ItemsGridView.CurrentCell = ItemsGridView.Rows(ItemsGridView.CurrentCell.RowIndex).Cells(2)
        ItemsGridView.ClearSelection()
        ToggleSelectAll()
    End Sub

    Private Sub RemoveLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles RemoveLinkLabel.LinkClicked
        ' The rights check comes before the confirmation, so a user without delete rights is never
        ' asked.
        If UserRights.IsAllowed("discount_schemes_master", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to delete selected item(s) to scheme?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Ends a pending checkbox edit so the value just ticked is read in the loop below.
        ItemsGridView.CurrentCell = ItemsGridView.Rows(ItemsGridView.CurrentCell.RowIndex).Cells(2)
        ItemsGridView.ClearSelection()

        Dim Count As Integer = 0

        _connection.Open()

        ' Every delete from this click shares one transaction, so they are all kept or none is.
        Dim sqlCT As SqlCeTransaction = _connection.BeginTransaction()

        Dim query As String = String.Empty
        Dim itemId As String = String.Empty

        For Each row As DataGridViewRow In ItemsGridView.Rows
            ' Only rows whose cell 0 converts to True are deleted; unticked or empty cells are
            ' skipped.
            If Convert.ToBoolean(row.Cells(0).Value) = True Then
                itemId = row.Cells(3).Value.ToString

                query = "Delete From SchemeMappedItems WHERE SchemeId = @SchemeId and ItemId = @ItemId"

                Using cmd As New SqlCeCommand
                    cmd.Transaction = sqlCT
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query
                    With cmd
                        .Parameters.AddWithValue("@SchemeId", _schemeId)
                        .Parameters.AddWithValue("@ItemId", itemId)
                    End With

                    Try
                        cmd.ExecuteNonQuery()
                        ' Counts commands run, not rows affected, so a mapping already gone still
                        ' adds one.
                        Count = Count + 1
                    Catch exp As Exception
                        Try
                            sqlCT.Rollback()
                        Catch ex As Exception
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sch Item D 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(exp.ToString.Substring(0, 250), "Error", "Sch Item D 1")
                        Exit Sub
                    End Try
                End Using
            End If
        Next

        ' Reached only when every ticked row's delete ran; commits them together.
        sqlCT.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()

        ' A zero count means no row was ticked, since every failure exits above.
        If Count > 0 Then
            _itemsDeleted = True
            MessageBox.Show(Count & " " & "selected item(s) deleted successfully from scheme!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Reloads so the grid no longer shows the removed items.
            LoadItems()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub DeleteDiscountItemsForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub DeleteDiscountItemsForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing during a load is cancelled and the form is disabled. RunWorkerCompleted sees
        ' _closePending and closes the form once the worker ends.
        If SearchWorker.IsBusy = True Then
            _closePending = True

            If SearchWorker.IsBusy = True Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub DeleteDiscountItemsForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Returns OK only if at least one removal succeeded while the form was open.
        If _itemsDeleted = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
