' Handles the store-items screen: marking items Hot Deal or Out of Stock, opening the item editor
' from the grid, deleting, editing the sale price in the grid, exporting the filtered list to
' Excel, switching between the items, categories and collections panels, and building the category
' tree with item counts. Every database write sets Sync to True, stamps UpdatedBy and UpdatedOn,
' then raises DataChanged and shows SyncPendingLabel, which tells the user that changes still have
' to be pushed online. The mark methods use the shared _connection and expect it to be closed on
' entry. The price edit opens a connection of its own. InitializeCategoryColumns has to run once
' before LoadCategories2 fills _categoriesTable2.
Imports System.Data.SqlServerCe
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Public Class OnlineStoreForm
    Inherits Form

    ''' <summary>
    ''' Sets HotDeal on one OnlineStoreItems row inside a transaction. When showMessages is False
    ''' there is no confirmation, no success box and no ReloadItems, so a caller that marks several
    ''' items that way must refresh the grid itself afterwards. The rights check still runs and can
    ''' show its warning.
    ''' </summary>
    Private Sub MarkHotDeal(ByVal ID As String, ByVal itemname As String, ByVal showMessages As Boolean)
        If Not UserRights.IsAllowed("online_store_item", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If showMessages Then
            ' Button2 makes No the default answer, so pressing Enter does not change the item by
            ' accident.
            Dim inputResponse As DialogResult = MessageBox.Show(String.Format("Are you sure to mark store item '{0}' as Hot Deal?", itemname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If inputResponse = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Opening the shared connection throws if it is already open, so every path through this
        ' method must leave it closed.
        _connection.Open()
        Dim transaction As SqlCeTransaction
        transaction = _connection.BeginTransaction()

        Dim sqlQuery = String.Empty

        sqlQuery = "UPDATE OnlineStoreItems SET HotDeal = @HotDeal, Sync = @Sync, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        Using connection As New SqlCeConnection(_connectionString)
            Using sqlCmd As New SqlCeCommand
                sqlCmd.Transaction = transaction
                sqlCmd.Connection = _connection
                sqlCmd.CommandType = CommandType.Text
                sqlCmd.CommandText = sqlQuery

                With sqlCmd
                    .Parameters.AddWithValue("@Id", ID)
                    ' Sync is set to True together with the flag so the row is picked up by the
                    ' next push to the online store.
                    .Parameters.AddWithValue("@HotDeal", True)
                    .Parameters.AddWithValue("@Sync", True)
                    ' UpdatedBy takes the company name from Defaults rather than a user name, and
                    ' UpdatedOn is typed as DateTime so the local clock value is stored without a
                    ' string conversion.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With

                Try
                    sqlCmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' If the rollback itself fails, the rollback error is logged and the
                        ' method exits straight away, so the second message and the log of the
                        ' original error are skipped.
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "O Item Hot Deal RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Item Hot Deal")
                    Exit Sub
                End Try

            End Using
        End Using

        ' CommitMode.Immediate flushes the change to the database file at commit time instead of
        ' deferring the write.
        transaction.Commit(CommitMode.Immediate)

        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If

        DatabaseLogging.LogEvent(String.Format("Store item '{0}' marked Hot Deal successfully, ID : {1}", itemname, ID), "User", "O Item Hot Deal")

        ' These flags are raised only after a successful commit, so the sync-pending hint never
        ' appears for a failed update.
        DataChanged = True
        SyncPendingLabel.Visible = True

        If showMessages Then
            MessageBox.Show(String.Format("Store Item '{0}' Marked 'Hot Deal' Successfully!!", itemname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call ReloadItems()
        End If


    End Sub

    ''' <summary>
    ''' Reads the item id from grid column 7 and the name from column 3, then runs the confirmed
    ''' (showMessages True) path. Nothing happens while a sync is running.
    ''' </summary>
    Private Sub OnMarkOutOfStockClick(sender As Object, e As EventArgs) Handles MarkOutOfStockMenuItem.Click
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If ItemsGrid.CurrentCell.RowIndex >= 0 Then
            _selectedItemId = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(7).Value.ToString()

            MarkOutOfStock(_selectedItemId, ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(3).Value.ToString(), True)
        End If
    End Sub

    ''' <summary>
    ''' Works like MarkHotDeal but sets OutofStock. It follows the same rights check, confirmation,
    ''' shared-connection transaction, Sync flag and logging, and the same showMessages contract.
    ''' </summary>
    Private Sub MarkOutOfStock(ByVal ID As String, ByVal itemname As String, ByVal showMessages As Boolean)
        If Not UserRights.IsAllowed("online_store_item", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If showMessages Then
            Dim inputResponse As DialogResult = MessageBox.Show(String.Format("Are you sure to mark store item '{0}' as Out of Stock?", itemname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If inputResponse = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        _connection.Open()
        Dim transaction As SqlCeTransaction
        transaction = _connection.BeginTransaction()

        Dim sqlQuery = String.Empty

        ' Only OutofStock is set to True here; this method never clears the flag.
        sqlQuery = "UPDATE OnlineStoreItems SET OutofStock = @OutofStock, Sync = @Sync, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        Using connection As New SqlCeConnection(_connectionString)
            Using sqlCmd As New SqlCeCommand
                sqlCmd.Transaction = transaction
                sqlCmd.Connection = _connection
                sqlCmd.CommandType = CommandType.Text
                sqlCmd.CommandText = sqlQuery

                With sqlCmd
                    .Parameters.AddWithValue("@Id", ID)
                    .Parameters.AddWithValue("@OutofStock", True)
                    .Parameters.AddWithValue("@Sync", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With

                Try
                    sqlCmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        ' A failed rollback is logged under its own "RB" tag, so it can be told
                        ' apart from a failed update in the log.
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "O Item Out Stock RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Item Out Stock")
                    Exit Sub
                End Try
            End Using
        End Using

        transaction.Commit(CommitMode.Immediate)

        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If

        DatabaseLogging.LogEvent(String.Format("Store item '{0}' marked Out of Stock successfully, ID : {1}", itemname, ID), "User", "O Item Out Stock")

        DataChanged = True
        SyncPendingLabel.Visible = True

        If showMessages Then
            MessageBox.Show(String.Format("Store Item '{0}' Marked 'Out of Stock' Successfully!!", itemname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call ReloadItems()
        End If
    End Sub

    ''' <summary>
    ''' Opens StoreItemForm for the current row, passing the id from column 7 and the store,
    ''' category table and credential values as they stand. The grid is reloaded only when the
    ''' dialog returns OK.
    ''' </summary>
    Private Sub OnEditItemClick(sender As Object, e As EventArgs) Handles EditItemButton.Click
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim newStoreItem As StoreItemForm = New StoreItemForm With {
            ._editingItemId = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(7).Value.ToString(),
            ._itemReference = StoreId,
            ._itemMode = _storeId,
            ._categoryTable = _categoryLookupTable,
            ._referenceCode = ApiCredentials
        }

        If newStoreItem.ShowDialog() = DialogResult.OK Then
            ReloadItems()
        End If

        ' DataChanged may already be set by earlier edits, so the label is shown again even when
        ' this dialog was cancelled.
        If DataChanged Then
            SyncPendingLabel.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Enter opens the editor for the current row, and Delete deletes it with confirmation. The
    ''' sync guard runs for every key, including plain navigation keys, while a sync is in progress.
    ''' </summary>
    Private Sub OnGridKeyDown(sender As Object, e As KeyEventArgs) Handles ItemsGrid.KeyDown
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter AndAlso ItemsGrid.CurrentCell.RowIndex >= 0 Then
            Dim editStoreItem = New StoreItemForm With {
                ._editingItemId = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(7).Value.ToString(),
                ._itemReference = StoreId,
                ._itemMode = _storeId,
                ._categoryTable = _categoryLookupTable,
                ._referenceCode = ApiCredentials
            }

            If editStoreItem.ShowDialog() = DialogResult.OK Then
                ReloadItems()
            End If

            ' Marking the key handled stops the grid's own Enter handling, which would otherwise
            ' move the current cell down a row after the editor closes.
            e.Handled = True
        End If

        If e.KeyCode = Keys.Delete Then
            If ItemsGrid.CurrentCell.RowIndex >= 0 Then
                _selectedItemId = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(7).Value.ToString()

                ' The True argument asks DeleteStoreItem for the interactive path, matching the
                ' delete button.
                Call DeleteStoreItem(_selectedItemId, ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(3).Value.ToString(), True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the same toggle as the checkbox. The checkbox handler is detached first because
    ''' ToggleSelectAll sets ItemSelectCheckBox.Checked, and with the handler attached that change
    ''' would call ToggleSelectAll a second time and undo the toggle.
    ''' </summary>
    Private Sub OnSelectAllLinkClicked2(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ItemSelectLink.LinkClicked
        ' The current cell is moved to column 1 on the same row and the selection is cleared
        ' before the SelectAllItems cells are rewritten.
        ItemsGrid.CurrentCell = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(1)
        ItemsGrid.ClearSelection()

        RemoveHandler ItemSelectCheckBox.CheckedChanged, AddressOf OnSelectAllCheckedChanged

        Call ToggleSelectAll()

        AddHandler ItemSelectCheckBox.CheckedChanged, AddressOf OnSelectAllCheckedChanged
    End Sub

    ''' <summary>
    ''' Flips _allItemsSelected and writes the new state into the SelectAllItems cell of every row,
    ''' then syncs the checkbox. For example, with 3 rows and nothing selected, all 3 cells become
    ''' True and the flag becomes True; the next call sets all 3 back to False.
    ''' </summary>
    Private Sub ToggleSelectAll()
        Dim i As Integer = 0
        If Not _allItemsSelected Then
            While i < ItemsGrid.RowCount
                ItemsGrid.Rows(i).Cells("SelectAllItems").Value = True
                i = i + 1
            End While

            _allItemsSelected = True
            ' When the user clicked the checkbox, Checked already holds this value, so this
            ' assignment raises no second CheckedChanged.
            ItemSelectCheckBox.Checked = True
        Else
            While i < ItemsGrid.RowCount
                ItemsGrid.Rows(i).Cells("SelectAllItems").Value = False
                i = i + 1
            End While

            ItemSelectCheckBox.Checked = False
            _allItemsSelected = False
        End If
    End Sub

    ''' <summary>
    ''' The user clicking the checkbox reaches ToggleSelectAll through here. The toggle direction
    ''' comes from _allItemsSelected, not from the checkbox state.
    ''' </summary>
    Private Sub OnSelectAllCheckedChanged(sender As Object, e As EventArgs) Handles ItemSelectCheckBox.CheckedChanged
        ItemsGrid.CurrentCell = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(1)
        ItemsGrid.ClearSelection()

        Call ToggleSelectAll()
    End Sub

    Private Sub OnDeleteItemClick(sender As Object, e As EventArgs) Handles DeleteItemButton.Click
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The id is kept in _selectedItemId before the call, so DeleteStoreItem gets the same
        ' value that the field holds.
        If ItemsGrid.CurrentCell.RowIndex >= 0 Then
            _selectedItemId = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(7).Value.ToString()

            Call DeleteStoreItem(_selectedItemId, ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(3).Value.ToString(), True)
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking any cell except columns 0 and 4 opens the editor for that row. A
    ''' double-click in those two columns does nothing here.
    ''' </summary>
    Private Sub OnGridCellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellDoubleClick
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If ItemsGrid.CurrentCell.RowIndex >= 0 Then
            If ItemsGrid.CurrentCell.ColumnIndex <> 0 And Not ItemsGrid.CurrentCell.ColumnIndex = 4 Then
                Dim editStoreItem = New StoreItemForm With {
                   ._editingItemId = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(7).Value.ToString(),
                   ._itemReference = StoreId,
                   ._itemMode = _storeId,
                   ._categoryTable = _categoryLookupTable,
                   ._referenceCode = ApiCredentials
               }

                If editStoreItem.ShowDialog() = DialogResult.OK Then
                    ReloadItems()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports the current view of _couponsTable to an .xlsx file chosen by the user and then opens
    ''' the file. Because DefaultView is used, the active filter and sort decide which rows are
    ''' written and in what order.
    ''' </summary>
    Private Sub OnExportExcelClick(sender As Object, e As EventArgs) Handles ExportItemsButton.Click
        Dim exportTable As DataTable
        Dim rowIndex As Integer
        Dim serialNo As String

        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        exportTable = New DataTable
        ' ToTable produces a separate table, so the column removals and reordering below do not
        ' touch the grid's data source.
        exportTable = _couponsTable.DefaultView.ToTable()
        exportTable.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        exportTable.Columns.Remove("Id")
        exportTable.Columns.Remove("HotDeal1")
        exportTable.Columns.Remove("OutofStock1")
        exportTable.Columns.Remove("Enabled")

        rowIndex = 0
        ' serialNo is a String, so VB converts it for the addition and back again: "1" + 1 gives
        ' 2, stored as "2", giving serial numbers 1, 2, 3 and so on down the rows.
        serialNo = 1
        For Each row As DataRow In exportTable.Rows
            exportTable.Rows(rowIndex)("SNo") = serialNo
            serialNo = serialNo + 1
            rowIndex = rowIndex + 1
        Next
        rowIndex = 0

        ' These ordinals fix columns A to G as SNo, ItemCode, ItemName, OutofStock, HotDeal, MRP
        ' and SalePrice. The fixed header texts, widths and number formats below depend on this
        ' order. Any remaining columns follow after G.
        exportTable.Columns("ItemCode").SetOrdinal(1)
        exportTable.Columns("ItemName").SetOrdinal(2)
        exportTable.Columns("OutofStock").SetOrdinal(3)
        exportTable.Columns("HotDeal").SetOrdinal(4)
        exportTable.Columns("MRP").SetOrdinal(5)
        exportTable.Columns("SalePrice").SetOrdinal(6)

        Try
            Dim package As New ExcelPackage()
            Dim worksheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Store Items")
            ' True writes the DataTable column names into row 1, and data starts at row 2. Those
            ' names are then overwritten with display labels.
            worksheet.Cells("A1").LoadFromDataTable(exportTable, True)
            worksheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
            ' Columns 6 and 7 are MRP and SalePrice after the reordering, so both show two
            ' decimals.
            worksheet.Column(6).Style.Numberformat.Format = "0.00"
            worksheet.Column(7).Style.Numberformat.Format = "0.00"

            worksheet.Column(1).Width = 15
            worksheet.Column(2).Width = 15
            worksheet.Column(3).Width = 40
            worksheet.Column(4).Width = 15
            worksheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            worksheet.Column(5).Width = 15
            worksheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            worksheet.Column(6).Width = 15
            worksheet.Column(7).Width = 15

            worksheet.Cells("A1").Value = "SNo."
            worksheet.Cells("B1").Value = "Item Code"
            worksheet.Cells("C1").Value = "Item Name"
            worksheet.Cells("D1").Value = "Out of Stock"
            worksheet.Cells("E1").Value = "Hot Deal"
            worksheet.Cells("F1").Value = "M.R.P."
            worksheet.Cells("G1").Value = "SalePrice"

            ' XFD is the last column of an xlsx sheet, so this styles the whole first row, not
            ' only the seven labelled cells.
            Dim headerRange As ExcelRange = worksheet.Cells("A1:XFD1")
            headerRange.Style.Font.Bold = True
            headerRange.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            headerRange.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            headerRange.Style.Fill.PatternType = ExcelFillStyle.Solid
            headerRange.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            Dim saveDialog As New SaveFileDialog()
            saveDialog.FileName = "Store_Items"
            saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveDialog.FilterIndex = 1

            If saveDialog.ShowDialog() = DialogResult.OK Then
                ' File.Create makes or truncates the file and the stream is closed at once, so
                ' WriteAllBytes can open the same path for writing.
                Dim fileStream As FileStream = File.Create(saveDialog.FileName)
                fileStream.Close()
                File.WriteAllBytes(saveDialog.FileName, package.GetAsByteArray())
                fileStream.Dispose()
                Me.Cursor = Cursors.Default
                ' Process.Start on a file path hands it to the shell, which opens it in whatever
                ' program is registered for .xlsx.
                Process.Start(saveDialog.FileName)
            End If

            Me.Cursor = Cursors.Default
            headerRange.Dispose()
            worksheet.Dispose()
            package.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the items panel and styles its link as the active tab: teal and underlined, with the
    ''' other two gray and regular. All three tab handlers build their fonts from
    ''' StoreItemsLink.Font, so the tab links share one font family and size.
    ''' </summary>
    Private Sub OnItemsTabClick(sender As Object, e As EventArgs) Handles LinkStoreItemList.Click
        Dim origFont As Font = StoreItemsLink.Font
        Dim underline As Font = New Font(origFont, FontStyle.Underline)
        Dim notunderline As Font = New Font(origFont, FontStyle.Regular)

        ItemsListPanel.Visible = True
        ItemCategoriesPanel.Visible = False
        CollectionItemsPanel.Visible = False

        LinkStoreItemList.ForeColor = Color.Teal
        LinkStoreItemList.Font = underline

        LinkStoreItemCategoryLabel.ForeColor = Color.Gray
        LinkStoreItemCategoryLabel.Font = notunderline

        LinkStoreItemCollection.ForeColor = Color.Gray
        LinkStoreItemCollection.Font = notunderline

        ItemsListPanel.Location = New System.Drawing.Point(0, 0)
        ItemsListPanel.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Shows the categories panel, styles its link as active and rebuilds the tree with fresh
    ''' counts through LoadCategories2 on every click.
    ''' </summary>
    Private Sub OnCategoriesTabClick(sender As Object, e As EventArgs) Handles LinkStoreItemCategoryLabel.Click
        Dim origFont As Font = StoreItemsLink.Font
        Dim underline As Font = New Font(origFont, FontStyle.Underline)
        Dim notunderline As Font = New Font(origFont, FontStyle.Regular)

        ItemsListPanel.Visible = False
        ItemCategoriesPanel.Visible = True
        CollectionItemsPanel.Visible = False

        LinkStoreItemCategoryLabel.ForeColor = Color.Teal
        LinkStoreItemCategoryLabel.Font = underline

        LinkStoreItemList.ForeColor = Color.Gray
        LinkStoreItemList.Font = notunderline

        LinkStoreItemCollection.ForeColor = Color.Gray
        LinkStoreItemCollection.Font = notunderline

        ItemCategoriesPanel.Location = New System.Drawing.Point(0, 0)
        ItemCategoriesPanel.Dock = DockStyle.Fill

        Call LoadCategories2()
    End Sub
    ''' <summary>
    ''' Shows the collections panel, styles its link as active and reloads it through
    ''' LoadCollections on every click.
    ''' </summary>
    Private Sub OnOtherTabClick(sender As Object, e As EventArgs) Handles LinkStoreItemCollection.Click
        Dim origFont As Font = StoreItemsLink.Font
        Dim underline As Font = New Font(origFont, FontStyle.Underline)
        Dim notunderline As Font = New Font(origFont, FontStyle.Regular)

        ItemsListPanel.Visible = False
        ItemCategoriesPanel.Visible = False
        CollectionItemsPanel.Visible = True

        LinkStoreItemCollection.ForeColor = Color.Teal
        LinkStoreItemCollection.Font = underline

        LinkStoreItemCategoryLabel.ForeColor = Color.Gray
        LinkStoreItemCategoryLabel.Font = notunderline

        LinkStoreItemList.ForeColor = Color.Gray
        LinkStoreItemList.Font = notunderline

        CollectionItemsPanel.Location = New Point(0, 0)
        CollectionItemsPanel.Dock = DockStyle.Fill

        Call LoadCollections()
    End Sub

    ''' <summary>
    ''' A KeyPress handler is attached to the editing TextBox each time an edit control is shown.
    ''' The cast assumes the editing control is a TextBox.
    ''' </summary>
    Private Sub OnGridEditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles ItemsGrid.EditingControlShowing
        Dim txt As TextBox = CType(e.Control, TextBox)
        AddHandler txt.KeyPress, AddressOf ValidatePriceKeyPress
    End Sub

    ''' <summary>
    ''' Filtering applies only when _clickedColumnIndex is 5. The value may contain digits and one
    ''' dot, with at most two digits after the dot, and control keys such as Backspace always pass.
    ''' </summary>
    Private Sub ValidatePriceKeyPress(sender As Object, e As KeyPressEventArgs)
        Dim txt As TextBox = CType(sender, TextBox)

        If _clickedColumnIndex = 5 Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Exit Sub
            End If

            ' A second dot is refused. For example, with "12.5" in the box, typing "." is blocked.
            If txt.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            ' A digit typed after the dot is refused when two decimals already exist. With
            ' "12.50", the dot is at index 2 and the length is 5, and 5 - 2 = 3, so a digit placed
            ' after the dot is blocked. Typing in the whole-number part before the dot still
            ' works.
            If txt.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso txt.SelectionStart > txt.Text.IndexOf(".") AndAlso txt.Text.Length - txt.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub OnGridCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles ItemsGrid.CellBeginEdit
        ' The value from before the edit is kept in the cell's Tag, so OnGridCellEndEdit can
        ' restore it or detect that nothing changed.
        ItemsGrid.CurrentCell.Tag = ItemsGrid.CurrentCell.Value
    End Sub

    ''' <summary>
    ''' Saves an edited cell to OnlineStoreItems.SalePrice for the row whose id is in column 7.
    ''' Column 0 is ignored. A DBNull entry gets the value from before the edit back, and an
    ''' unchanged value exits without touching the database.
    ''' </summary>
    Private Sub OnGridCellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellEndEdit
        If e.ColumnIndex = 0 Then
            Exit Sub
        End If

        If ItemsGrid.CurrentCell.Value Is DBNull.Value Then
            ItemsGrid.CurrentCell.Value = ItemsGrid.CurrentCell.Tag
            Exit Sub
        ElseIf ItemsGrid.CurrentCell.Value = Nothing And Not ItemsGrid.CurrentCell.Value = 0 Then
            ItemsGrid.CurrentCell.Value = ItemsGrid.CurrentCell.Tag
            Exit Sub
        ElseIf ItemsGrid.CurrentCell.Tag = ItemsGrid.CurrentCell.Value Then
            Exit Sub
        End If

        ' Tag is cleared before the rights check, so a denied save leaves the new value shown in
        ' the cell without storing the old one.
        ItemsGrid.CurrentCell.Tag = Nothing

        If Not UserRights.IsAllowed("online_store_item", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim salePrice As String
        salePrice = ItemsGrid.CurrentCell.Value

        Dim sqlQuery As String = "Update OnlineStoreItems set SalePrice = @SalePrice, Sync = @Sync, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"

        ' This save uses its own connection in a Using block instead of the shared _connection, so
        ' it does not depend on the shared connection's state.
        Using sqlConnection As New SqlCeConnection(_connectionString)
            sqlConnection.Open()
            Dim sqlTransaction As SqlCeTransaction = sqlConnection.BeginTransaction()

            Using cmdUsersInsert As New SqlCeCommand
                With cmdUsersInsert
                    .Transaction = sqlTransaction
                    .Connection = sqlConnection
                    .CommandType = CommandType.Text
                    .CommandText = sqlQuery
                    .Parameters.AddWithValue("@Id", ItemsGrid.Rows(e.RowIndex).Cells(7).Value.ToString)
                    .Parameters.AddWithValue("@Sync", True)
                    ' An empty string is stored as "0" rather than sent empty.
                    If salePrice = "" Then
                        .Parameters.AddWithValue("@SalePrice", "0")
                    Else
                        .Parameters.AddWithValue("@SalePrice", salePrice)
                    End If
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With
                Try
                    cmdUsersInsert.ExecuteNonQuery()
                    ' The commit comes right after the update in the same Try block, so a failed
                    ' commit is also rolled back and reported.
                    sqlTransaction.Commit(CommitMode.Immediate)
                    sqlConnection.Close()

                    DataChanged = True
                    SyncPendingLabel.Visible = True
                Catch ex As Exception
                    Try
                        sqlTransaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "O Item Price RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Item Price")
                    Exit Sub
                End Try

            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Defines the schema of _categoriesTable2. Adding a column whose name already exists throws,
    ''' so this must run only once.
    ''' </summary>
    Private Sub InitializeCategoryColumns()
        _categoriesTable2.Columns.Add("Id", GetType(Integer))
        _categoriesTable2.Columns.Add("Category", GetType(String))
        _categoriesTable2.Columns.Add("ParentId", GetType(Integer))
        _categoriesTable2.Columns.Add("ItemCount", GetType(String))
    End Sub

    ''' <summary>
    ''' Reloads all non-deleted categories and the item-to-category links, then rebuilds
    ''' _categoriesTable2 with each category's item count and binds it to the tree. Clearing removes
    ''' old rows but keeps the columns.
    ''' </summary>
    Private Sub LoadCategories2()
        _categoriesTable2.Clear()

        Dim categories As DataTable = New DataTable
        Dim storeItemCategories As DataTable = New DataTable

        Using connection As New SqlCeConnection(_connectionString)
            connection.Open()

            Dim sqlQuery As String = "SELECT * FROM OnlineStoreCategories WHERE Deleted = 0 ORDER BY Id ASC"

            Using cmd As New SqlCeCommand(sqlQuery, connection)
                Using adp As New SqlCeDataAdapter(cmd)
                    adp.Fill(categories)
                End Using
            End Using

            sqlQuery = "SELECT * FROM OnlineStoreItemCategories WHERE Deleted = 0 ORDER BY Id ASC"

            Using cmd As New SqlCeCommand(sqlQuery, connection)
                Using adp As New SqlCeDataAdapter(cmd)
                    adp.Fill(storeItemCategories)
                End Using
            End Using

        End Using

        If categories.Rows.Count > 0 Then
            Dim totalCount As Integer = 0
            Dim allLeafCategories As String

            For Each TestCatRow As DataRow In categories.Rows
                totalCount = 0
                ' The helper's result is treated as a comma-separated id list. The category's own
                ' id is put in front, so its direct items are counted along with those of its
                ' descendants.
                allLeafCategories = GetDescendantIds(categories, TestCatRow("Id"), 0)
                allLeafCategories = TestCatRow("Id").ToString() + "," + allLeafCategories

                Dim SS() As String = allLeafCategories.Split(",")

                For i As Integer = 0 To SS.Length - 1
                    Dim readLC As String = SS(i)

                    ' Each link row whose LeafCatId equals an id in the list adds one. For
                    ' example, a category 3 with descendants 5 and 8 and links to 5, 5 and 8 gets
                    ' a count of 3. Link rows are counted, not distinct items, so one item linked
                    ' to two of those ids counts twice.
                    For Each codeRow As DataRow In storeItemCategories.Rows
                        If codeRow("LeafCatId") = readLC Then
                            totalCount = totalCount + 1
                        End If
                    Next
                Next
                ' totalCount is an Integer, but it is stored in the ItemCount column, which is
                ' typed String.
                _categoriesTable2.Rows.Add(TestCatRow("Id"), TestCatRow("Category").ToString(), TestCatRow("ParentId"), totalCount)
            Next


            ' The key and parent field names are set before DataSource, so the tree nests each row
            ' under the row whose Id matches its ParentId.
            CategoryTreeList.ParentFieldName = "ParentId"
            CategoryTreeList.KeyFieldName = "Id"

            CategoryTreeList.DataSource = _categoriesTable2
            CategoryTreeList.RowHeight = 30
            CategoryTreeList.Visible = True
            NoRecordsImage.Visible = False

        Else
            ' With no categories the tree is hidden and the empty-state image is shown in its
            ' place. _categoriesTable2 has already been cleared at this point.
            CategoryTreeList.Visible = False
            NoRecordsImage.Visible = True
        End If
    End Sub

End Class
