' Manages the store's product categories, collections and coupons on this form. Categories are
' shown in a tree list; a click on a node stores its id and name in shared fields, and the
' context-menu handlers read those fields to edit the category, open image sync or soft-delete it
' in one SQL CE transaction on the shared connection. Collections and coupons are loaded by
' background workers that fill a DataTable through their own connection. The completed handlers
' then bind that table to a grid and switch the loading and empty-state images. Both delete paths
' set Deleted and Sync flags and show the sync-pending label rather than removing rows.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports DevExpress.XtraTreeList

Partial Public Class OnlineStoreForm
    Inherits Form

    ''' <summary>
    ''' Builds a comma-terminated list of every descendant id of parentId, depth first, matching
    ''' ParentId as a string. For rows 2→1, 3→2 and 4→1, GetDescendantIds(table, "1", 0) returns
    ''' "2,3,4,": each child is followed at once by its own subtree. No match gives an empty string.
    ''' </summary>
    Function GetDescendantIds(table As DataTable, parentId As String, depth As Integer) As String

        Dim result As String

        Dim ids As String = String.Empty

        ' Recursion stops past depth 6, so a call starting at 0 reaches seven levels below
        ' parentId, and a ParentId cycle cannot recurse forever.
        If depth > 6 Then

            result = ids

            Return result

        End If

        For Each row As DataRow In table.Rows

            ' Root rows have a null ParentId and can never be a child, so they are skipped before
            ' the string compare.
            If row("ParentId") IsNot DBNull.Value Then

                If row("ParentId").ToString() = parentId Then

                    ' Both branches append the id and a comma. An empty ids gives the same result
                    ' either way.
                    If ids = String.Empty Then

                        ids = row("Id").ToString() + ","

                    Else

                        ids += row("Id").ToString() + ","

                    End If

                    ' The child's subtree is appended right after the child itself, so each id is
                    ' followed by its descendants before its next sibling.
                    ids += GetDescendantIds(table, row("Id").ToString(), depth + 1)

                End If

            End If

        Next

        result = ids

        Return result

    End Function

    Private Sub OnCustomNodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs) Handles CategoryTreeList.NodeCellStyle

        ' Top-level categories, those with no parent, are drawn bold; every other node is reset to
        ' regular.
        If (e.Node.Item("ParentId") Is DBNull.Value) Then
            e.Appearance.FontStyleDelta = FontStyle.Bold
        Else
            e.Appearance.FontStyleDelta = FontStyle.Regular
        End If

    End Sub

    Private Sub OnAddCategoryClick(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AddCategoryLink.LinkClicked
        ' Each action first checks the user's right on "online_store_item" and stops with the
        ' access-denied message if it is missing.
        If UserRights.IsAllowed("online_store_item", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim categoryDialog As New CategoryForm

        ' A new category can change both the tree and the category lookup list, so both are
        ' reloaded, and only when the dialog returns OK.
        If categoryDialog.ShowDialog() = DialogResult.OK Then
            LoadCategories2()
            LoadCategoryLookup()
        End If

    End Sub

    Private Sub OnNodeCellClick(sender As Object, e As RowCellClickEventArgs) Handles CategoryTreeList.RowCellClick
        ' The menu point is the screen mouse position made relative to the form's location,
        ' shifted by fixed offsets of 5 and 23.
        Dim x As Integer = Control.MousePosition.X - Me.Location.X - 5
        Dim y As Integer = Control.MousePosition.Y - Me.Location.Y - 23

        Dim menuLocation As New Point(x, y)

        ' The clicked node's id and name go into shared fields. The edit, manage-items and delete
        ' menu handlers read them later instead of the tree's selection.
        _categoryFilter2 = CType(e.Node.Item("Id"), String)
        _collectionFilter = CType(e.Node.Item("Category"), String)

        CategoryContextMenu.Show(Me, menuLocation)

    End Sub

    Private Sub OnEditCategoryClick(sender As Object, e As EventArgs) Handles EditCategoryMenuItem.Click
        If UserRights.IsAllowed("online_store_item", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim categoryDialog As New CategoryForm

        categoryDialog.CategoryId = _categoryFilter2

        ' Only the tree is reloaded after an edit. The lookup list is not refreshed here.
        If categoryDialog.ShowDialog() = DialogResult.OK Then
            LoadCategories2()
        End If

    End Sub

    Private Sub OnManageItemsClick(sender As Object, e As EventArgs) Handles ManageItemsMenuItem.Click


        If UserRights.IsAllowed("online_store_item", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim syncDialog As New CategoryImageSyncForm

        ' The image-sync dialog is handed the store id, the API credentials and the category
        ' chosen by the last node click.
        syncDialog._storeId = StoreId
        syncDialog._authToken = ApiCredentials
        syncDialog._statusCode = _storeId
        syncDialog._categoryId = _categoryFilter2

        syncDialog.ShowDialog()

    End Sub

    Private Sub OnDeleteCategoryClick(sender As Object, e As EventArgs) Handles DeleteCategoryMenuItem.Click
        ' Deleting is refused while a sync with the online store is running, and DeleteCategory
        ' checks this again.
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' An empty id means no node has been clicked yet, so nothing is deleted.
        If _categoryFilter2 <> String.Empty Then
            DeleteCategory(_categoryFilter2, _collectionFilter, True)
        End If

    End Sub

    ''' <summary>
    ''' Soft-deletes a category in three ordered updates inside one transaction. It marks the
    ''' category deleted and disabled, moves its direct children to the top level, and marks its
    ''' item links deleted. Any failure rolls the transaction back, logs the error and returns. With
    ''' showConfirmation False the question and success message are skipped, but the rights check
    ''' and passcode still apply.
    ''' </summary>
    Private Sub DeleteCategory(categoryId As String, categoryName As String, showConfirmation As Boolean)
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If UserRights.IsAllowed("online_store_item", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If showConfirmation Then
            ' The default button is No, so pressing Enter cancels the delete.
            If MessageBox.Show(String.Format("Are you sure to delete store category and de-link all associated items from this category '{0}'?" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change.", categoryName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        End If

        ' The passcode is asked for only when the session has an approval code. It is asked even
        ' when showConfirmation is False.
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim passcodeDialog As New PasscodeForm

            If passcodeDialog.ShowDialog() = DialogResult.Cancel Then Exit Sub

        End If

        ' The shared connection is opened here, and every exit path below closes it if it is still
        ' open.
        _connection.Open()

        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()

        Using command As New SqlCeCommand

            command.Transaction = transaction
            command.Connection = _connection
            command.CommandType = CommandType.Text
            ' Every row touched gets Sync = True, which flags the change for the next push to the
            ' online store.
            command.CommandText = "Update OnlineStoreCategories Set Enabled = @Enabled, Deleted = @Deleted, Sync = @Sync where Id = @Id"

            With command

                .Parameters.AddWithValue("@Id", categoryId)
                .Parameters.AddWithValue("@Deleted", True)
                .Parameters.AddWithValue("@Enabled", False)
                .Parameters.AddWithValue("@Sync", True)

                Try

                    .ExecuteNonQuery()

                Catch ex As Exception

                    ' If the update fails, the transaction is rolled back. If the rollback also
                    ' fails, that error is logged instead of the original one.
                    Try

                        transaction.Rollback()

                    Catch rollbackEx As Exception

                        ' Only the first 250 characters of the exception text are written to the
                        ' log.
                        DatabaseLogging.LogEvent(rollbackEx.ToString().Substring(0, 250), "Error", "O Cat Del RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "O Cat Del")

                    Exit Sub

                End Try

            End With

        End Using

        Using command As New SqlCeCommand

            command.Transaction = transaction
            command.Connection = _connection
            command.CommandType = CommandType.Text
            ' Only direct children are reparented, and their ParentId becomes null so they show as
            ' top-level nodes. Grandchildren keep pointing at those children, so the rest of the
            ' subtree stays intact.
            command.CommandText = "Update OnlineStoreCategories Set ParentId = @ParentId, Sync = @Sync where ParentId = @Id and Deleted = 0"

            With command

                .Parameters.AddWithValue("@Id", categoryId)
                .Parameters.AddWithValue("@ParentId", DBNull.Value)
                .Parameters.AddWithValue("@Sync", True)

                Try

                    .ExecuteNonQuery()

                Catch ex As Exception

                    Try

                        transaction.Rollback()

                    Catch rollbackEx As Exception

                        DatabaseLogging.LogEvent(rollbackEx.ToString().Substring(0, 250), "Error", "O Cat Del 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "O Cat Del 2")

                    Exit Sub

                End Try

            End With

        End Using


        Using command As New SqlCeCommand

            command.Transaction = transaction
            command.Connection = _connection
            command.CommandType = CommandType.Text
            ' Item-to-category links are marked deleted only where the category is the item's leaf
            ' category and the link is not already deleted.
            command.CommandText = "Update OnlineStoreItemCategories Set Deleted = @Deleted, Sync = @Sync where LeafCatId = @Id and Deleted = 0"

            With command

                .Parameters.AddWithValue("@Id", categoryId)
                .Parameters.AddWithValue("@Sync", True)
                .Parameters.AddWithValue("@Deleted", True)


                Try

                    .ExecuteNonQuery()

                Catch ex As Exception

                    Try

                        transaction.Rollback()

                    Catch rollbackEx As Exception

                        DatabaseLogging.LogEvent(rollbackEx.ToString().Substring(0, 250), "Error", "O Cat Del 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "O Cat Del 3")

                    Exit Sub

                End Try

            End With

        End Using


        ' The commit is reached only if all three updates succeeded, because every failure path
        ' exits before it.
        transaction.Commit()
        If _connection.State = ConnectionState.Open Then _connection.Close()


        DatabaseLogging.LogEvent(String.Format("Store category '{0}' deleted successfully", categoryName), "User", "O Item Delete")

        ' DataChanged records that local data now differs from the online store, and the label
        ' tells the user a sync is pending.
        DataChanged = True

        SyncPendingLabel.Visible = True

        ' The tree is reloaded whether or not confirmation was shown, so the deleted node
        ' disappears and its children appear at the top level.
        LoadCategories2()

        If showConfirmation Then
            MessageBox.Show(String.Format("Store Category '{0}' Deleted Successfully!!", categoryName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub OnAddCollectionClick(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AddCollectionLink.LinkClicked
        If UserRights.IsAllowed("online_store_item", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim collectionDialog As New CollectionEditForm

        ' The new-collection dialog is given _storeId through this field.
        collectionDialog._subscriptionLevel = _storeId

        If collectionDialog.ShowDialog() = DialogResult.OK Then
            LoadCollections()
        End If
    End Sub


    Private Sub LoadCollections()
        ' Only one load may run on BackgroundLoader at a time. A second request while busy just
        ' shows a warning.
        If BackgroundLoader.IsBusy <> True Then

            CollectionsLoadingImage.Visible = True
            CollectionsNoRecordsImage.Visible = False
            CollectionsGrid.Visible = False

            BackgroundLoader.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It reads the non-deleted collections and replaces the raw flag
    ''' columns with display columns before the completed handler binds the table.
    ''' </summary>
    Private Sub OnLoadCollectionsDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundLoader.DoWork

        _collectionsTable = New DataTable

        Dim query As String = String.Empty

        query = "SELECT CollectionName, ShowOnHome, ShowOnCart, ShowOnDetail, ShowOnSearch, ItemColl, Enabled, Id from OnlineStoreCollections where Deleted = 0 Order By Id ASC"

        ' The worker opens its own connection from _connectionString instead of using the shared
        ' _connection used by the deletes.
        Using connection As New SqlCeConnection(_connectionString), command As New SqlCeCommand(query, connection)

            Using adapter As New SqlCeDataAdapter(command)

                adapter.Fill(_collectionsTable)

            End Using

        End Using


        ' The display columns are added only if missing. Column names in a DataTable are matched
        ' without regard to case, so "isEnabled" below writes to IsEnabled.
        If _collectionsTable.Columns.Contains("IsEnabled") <> True Then
            _collectionsTable.Columns.Add("IsEnabled", GetType(String))
        End If

        If _collectionsTable.Columns.Contains("PageName") <> True Then
            _collectionsTable.Columns.Add("PageName", GetType(String))
        End If

        If _collectionsTable.Columns.Contains("ItemCount") <> True Then
            _collectionsTable.Columns.Add("ItemCount", GetType(String))
        End If

        ' rowIndex moves in step with the For Each, so Rows(rowIndex) is the same row as row.
        Dim rowIndex As Integer = 0
        Dim pageNames As String = String.Empty
        Dim itemCount As Integer = 0

        For Each row As DataRow In _collectionsTable.Rows

            pageNames = String.Empty

            If CBool(row("Enabled")) = True Then

                _collectionsTable.Rows(rowIndex)("isEnabled") = "Y"

            Else

                _collectionsTable.Rows(rowIndex)("isEnabled") = "N"

            End If

            ' Page names are joined in a fixed order. For example, Home, Detail and Search set
            ' with Cart clear gives "Home Page, Item Detail Page, Search Page", and no flags gives
            ' an empty string.
            If CBool(row("ShowOnHome")) = True Then
                pageNames = "Home Page"
            End If

            If CBool(row("ShowOnCart")) = True Then
                If pageNames = String.Empty Then
                    pageNames = "Cart Page"
                Else
                    pageNames += ", Cart Page"
                End If
            End If

            If CBool(row("ShowOnDetail")) = True Then
                If pageNames = String.Empty Then
                    pageNames = "Item Detail Page"
                Else
                    pageNames += ", Item Detail Page"
                End If
            End If


            If CBool(row("ShowOnSearch")) = True Then
                If pageNames = String.Empty Then
                    pageNames = "Search Page"
                Else
                    pageNames += ", Search Page"
                End If
            End If

            _collectionsTable.Rows(rowIndex)("PageName") = pageNames

            ' The item count is the number of comma-separated pieces. "12,15,18" gives 3, a
            ' trailing comma adds one more piece, and a non-null empty string still counts as 1. A
            ' null column gives "0".
            If row("ItemColl") IsNot DBNull.Value Then

                itemCount = 0

                For Each item As String In row("ItemColl").ToString().Split(","c)

                    itemCount += 1

                Next

                _collectionsTable.Rows(rowIndex)("ItemCount") = itemCount

            Else

                _collectionsTable.Rows(rowIndex)("ItemCount") = "0"

            End If

            rowIndex += 1

        Next

        ' The source columns are dropped once their values have been turned into display columns,
        ' so the grid never gets them.
        _collectionsTable.Columns.Remove("ShowOnHome")
        _collectionsTable.Columns.Remove("ShowOnCart")
        _collectionsTable.Columns.Remove("ShowOnDetail")
        _collectionsTable.Columns.Remove("ShowOnSearch")
        _collectionsTable.Columns.Remove("ItemColl")
        _collectionsTable.Columns.Remove("Enabled")

        ' Accepting changes marks the computed values as unchanged rows, not pending edits.
        _collectionsTable.AcceptChanges()

    End Sub

    Private Sub OnLoadCollectionsCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundLoader.RunWorkerCompleted

        ' If a close was requested while the load was running, the form closes here and the flag
        ' is reset instead of binding the grid.
        If _closeAfterLoad Then
            Me.Close()
            _closeAfterLoad = False
            Exit Sub
        End If

        CollectionsLoadingImage.Visible = False

        CollectionsGrid.RowTemplate.Height = 35

        CollectionsGrid.DataSource = _collectionsTable
        CollectionsGrid.ClearSelection()
        ' Cell 2 of each row is read as the collection id by the click, edit and delete handlers,
        ' so that column is kept but hidden.
        CollectionsGrid.Columns(2).Visible = False

        ' Rows.Count is used as a Boolean: any non-zero count shows the grid, and zero shows the
        ' no-records image.
        If _collectionsTable.Rows.Count Then

            CollectionsNoRecordsImage.Visible = False
            CollectionsGrid.Visible = True

        Else

            CollectionsNoRecordsImage.Visible = True
            CollectionsGrid.Visible = False

        End If

    End Sub

    Private Sub OnCollectionRowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles CollectionsGrid.RowPrePaint

        ' The row number is set at paint time, when it differs, from the display position, so it follows
        ' sorting. Negative indexes are header rows.
        If e.RowIndex >= 0 AndAlso Not Equals(CollectionsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(CollectionsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then CollectionsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Else
            Exit Sub
        End If

    End Sub

    Private Sub OnCollectionCellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CollectionsGrid.CellClick

        ' Clicks on the header row (index -1) are ignored.
        If e.RowIndex >= 0 Then

            _clickedColumnIndex = e.ColumnIndex

            Dim x As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim y As Integer = Control.MousePosition.Y - Me.Location.Y - 23

            Dim menuLocation As New Point(x, y)

            ' The context menu's Show returns at once, so the id below is stored before any menu
            ' item can be clicked.
            CollectionContextMenu.Show(Me, menuLocation)

            _currentCategory = CollectionsGrid.Rows(e.RowIndex).Cells(2).Value.ToString()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub OnEditCollectionClick(sender As Object, e As EventArgs) Handles EditCollectionMenuItem.Click
        If UserRights.IsAllowed("online_store_item", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim collectionDialog As New CollectionEditForm

        ' Edit takes the id from the current cell's row, while delete uses the id stored at cell
        ' click.
        collectionDialog._collectionId = CollectionsGrid.Rows(CollectionsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
        collectionDialog._subscriptionLevel = _storeId

        If collectionDialog.ShowDialog() = DialogResult.OK Then
            LoadCollections()
        End If

        ' DataChanged may have been set by this edit or by an earlier change, so the label is
        ' shown whenever it is True.
        If DataChanged Then
            SyncPendingLabel.Visible = True
        End If

    End Sub

    Private Sub OnDeleteCollectionClick(sender As Object, e As EventArgs) Handles DeleteCollectionMenuItem.Click

        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If CollectionsGrid.CurrentCell.RowIndex >= 0 Then

            _selectedItemId = CollectionsGrid.Rows(CollectionsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()

            ' The id passed is the one stored by the last cell click, and the name comes from cell
            ' 1 of the current row.
            DeleteCollection(_currentCategory, CollectionsGrid.Rows(CollectionsGrid.CurrentCell.RowIndex).Cells(1).Value.ToString(), True)

        End If

    End Sub

    ''' <summary>
    ''' Soft-deletes one collection with a single flagged update in a transaction, using the same
    ''' rights check, confirmation, passcode and rollback handling as DeleteCategory.
    ''' </summary>
    Private Sub DeleteCollection(collectionId As String, collectionName As String, showConfirmation As Boolean)
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If UserRights.IsAllowed("online_store_item", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If showConfirmation Then
            If MessageBox.Show(String.Format("Are you sure to delete collection '{0}'?" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change.", collectionName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        End If

        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim passcodeDialog As New PasscodeForm

            If passcodeDialog.ShowDialog() = DialogResult.Cancel Then Exit Sub

        End If

        _connection.Open()

        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()

        Using command As New SqlCeCommand

            command.Transaction = transaction
            command.Connection = _connection
            command.CommandType = CommandType.Text
            ' The row is kept, only flagged Deleted and Sync, so the next load drops it through
            ' the Deleted = 0 filter.
            command.CommandText = "Update OnlineStoreCollections Set Deleted = @Deleted, Sync = @Sync where Id = @Id"

            With command

                .Parameters.AddWithValue("@Id", collectionId)
                .Parameters.AddWithValue("@Deleted", True)
                .Parameters.AddWithValue("@Sync", True)

                Try

                    .ExecuteNonQuery()

                Catch ex As Exception

                    Try

                        transaction.Rollback()

                    Catch rollbackEx As Exception

                        DatabaseLogging.LogEvent(rollbackEx.ToString().Substring(0, 250), "Error", "O Coll Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "O Coll Delete")

                    Exit Sub

                End Try

            End With

        End Using

        transaction.Commit()
        If _connection.State = ConnectionState.Open Then _connection.Close()

        DatabaseLogging.LogEvent(String.Format("Store collection '{0}' deleted successfully", collectionName), "User", "O Coll Delete")

        DataChanged = True

        SyncPendingLabel.Visible = True

        ' The success message and the grid reload both happen only with showConfirmation. A silent
        ' call leaves the grid showing the old row until LoadCollections runs.
        If showConfirmation Then

            MessageBox.Show(String.Format("Store Collection '{0}' Deleted Successfully!!", collectionName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            LoadCollections()

        End If

    End Sub

    ''' <summary>
    ''' Runs on CouponWorker's thread. It builds the query from _notes, the upper-cased status
    ''' filter, and _barcode, the trimmed keyword, both set by SearchCoupons before the worker
    ''' starts.
    ''' </summary>
    Private Sub OnLoadCouponsDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles CouponWorker.DoWork

        _couponTable = New DataTable

        Dim query As String = String.Empty

        ' With no keyword, the query has no LIKE clause. "ENABLED" and "DISABLED" add a status
        ' condition, and any other filter value lists all non-deleted coupons.
        If _barcode = String.Empty Then

            Select Case _notes

                Case "ENABLED"

                    query = "SELECT CouponCode, UseFreq, DiscountType, DiscountValue, MinOrderValue, MaxDiscount, Status, Id from OnlineStoreCoupons where Deleted = 0 and Status = 'ENABLED' Order By Id ASC"

                Case "DISABLED"

                    query = "SELECT CouponCode, UseFreq, DiscountType, DiscountValue, MinOrderValue, MaxDiscount, Status, Id from OnlineStoreCoupons where Deleted = 0 and Status = 'DISABLED' Order By Id ASC"

                Case Else

                    query = "SELECT CouponCode, UseFreq, DiscountType, DiscountValue, MinOrderValue, MaxDiscount, Status, Id from OnlineStoreCoupons where Deleted = 0 Order By Id ASC"

            End Select

        Else

            Select Case _notes

                Case "ENABLED"

                    query = "SELECT CouponCode, UseFreq, DiscountType, DiscountValue, MinOrderValue, MaxDiscount, Status, Id from OnlineStoreCoupons where Deleted = 0 and Status = 'ENABLED' and "

                Case "DISABLED"

                    query = "SELECT CouponCode, UseFreq, DiscountType, DiscountValue, MinOrderValue, MaxDiscount, Status, Id from OnlineStoreCoupons where Deleted = 0 and Status = 'DISABLED' and "

                Case Else

                    query = "SELECT CouponCode, UseFreq, DiscountType, DiscountValue, MinOrderValue, MaxDiscount, Status, Id from OnlineStoreCoupons where Deleted = 0 and "

            End Select

            ' With a keyword, each branch ends in "and " so this LIKE clause can finish the WHERE
            ' clause. A filter of ENABLED with keyword SAVE returns enabled coupons whose code
            ' contains SAVE.
            query += "CouponCode like @SearchWord Order By Id ASC"

        End If

        Using connection As New SqlCeConnection(_connectionString), command As New SqlCeCommand(query, connection)

            ' The parameter is added even when the query has no @SearchWord. The keyword is
            ' wrapped in % so it matches anywhere in the code.
            command.Parameters.AddWithValue("@SearchWord", "%" + _barcode + "%")

            Using adapter As New SqlCeDataAdapter(command)

                adapter.Fill(_couponTable)

            End Using

        End Using


    End Sub

    Private Sub OnLoadCouponsCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles CouponWorker.RunWorkerCompleted

        ' Same deferred-close rule as the collections load, with its own flag.
        If _closeAfterCouponsLoad Then
            Me.Close()
            _closeAfterCouponsLoad = False
            Exit Sub
        End If

        CouponLoadingImage.Visible = False

        CouponsGrid.RowTemplate.Height = 35

        ' The en-IN culture is set as the format provider for columns 6 and 7 before the table is
        ' bound.
        CouponsGrid.Columns(6).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
        CouponsGrid.Columns(7).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")

        CouponsGrid.DataSource = _couponTable
        CouponsGrid.PerformLayout()
        CouponsGrid.ClearSelection()
        CouponsGrid.Columns(9).Visible = False

        If _couponTable.Rows.Count Then
            NoCouponRecordsImage.Visible = False
            CouponsGrid.Visible = True
            CouponSelectCheckBox.Visible = True
            CouponSelectLink.Visible = True
            CouponDeleteLink.Visible = True
            CouponEnabledLink.Visible = True
            CouponDisabledLink.Visible = True
        Else
            NoCouponRecordsImage.Visible = True
            CouponsGrid.Visible = False
            CouponSelectCheckBox.Visible = False
            CouponSelectLink.Visible = False
            CouponDeleteLink.Visible = False
            CouponEnabledLink.Visible = False
            CouponDisabledLink.Visible = False
        End If

        ' The select-all handler is attached again here because SearchCoupons detached it before
        ' clearing the checkbox.
        AddHandler CouponSelectCheckBox.CheckedChanged, AddressOf OnSelectAllChanged

        ' The counts come from the loaded table, so they follow the current filter. With ENABLED
        ' selected, Disabled shows 0. A DBNull result from Compute is shown as "0".
        Dim count As Integer = IIf(IsDBNull(_couponTable.Compute("Count(Id)", "Status = 'ENABLED'")), "0", _couponTable.Compute("Count(Id)", "Status = 'ENABLED'"))
        CouponEnabledLabel.Text = "Enabled : " & count

        count = IIf(IsDBNull(_couponTable.Compute("Count(Id)", "Status = 'DISABLED'")), "0", _couponTable.Compute("Count(Id)", "Status = 'DISABLED'"))
        CouponDisabledLabel.Text = "Disabled : " & count

        ' An empty filter string makes Compute count every loaded row.
        count = IIf(IsDBNull(_couponTable.Compute("Count(Id)", "")), "0", _couponTable.Compute("Count(Id)", ""))
        CouponAllLabel.Text = "All : " & count

    End Sub

    ''' <summary>
    ''' Starts a coupon reload on CouponWorker with the current filter and keyword. If a load is
    ''' already running, it shows a warning and changes nothing.
    ''' </summary>
    Friend Sub SearchCoupons()
        If CouponWorker.IsBusy <> True Then

            ' The combo's text is upper-cased so it matches the "ENABLED" and "DISABLED" cases in
            ' the worker.
            _notes = CouponFilterCombo.SelectedItem.ToString().ToUpper()

            ' The handler is removed before the checkbox is cleared, so unchecking does not run
            ' OnSelectAllChanged. The completed handler adds it back.
            RemoveHandler CouponSelectCheckBox.CheckedChanged, AddressOf OnSelectAllChanged
            CouponSelectCheckBox.Checked = False
            _allRowsSelected2 = False

            ' A keyword that is only spaces becomes empty, so the query has no LIKE clause.
            If Trim(CouponKeywordTextBox.Text) = "" Then
                _barcode = String.Empty
            Else
                _barcode = Trim(CouponKeywordTextBox.Text)
            End If

            CouponLoadingImage.Visible = True
            NoCouponRecordsImage.Visible = False
            CouponsGrid.Visible = False

            CouponWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub OnCouponRowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles CouponsGrid.RowPrePaint

        ' Same paint-time numbering as the collections grid, but the row number is kept in cell 1.
        If e.RowIndex >= 0 AndAlso Not Equals(CouponsGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(CouponsGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then CouponsGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        Else
            Exit Sub
        End If

    End Sub

End Class
