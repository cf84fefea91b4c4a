' Loads, filters and shows the online store's items and category choices on this form. ReloadItems
' copies the filter combo, category lookup and keyword box into form fields and starts
' StoreItemsWorker. LoadItemsInBackground turns those fields into one SQL Server Compact query and
' fills _couponsTable away from the UI thread. OnLoadItemsCompleted then binds that table to
' ItemsGrid and updates the counts. GetCategoryIdPath expands a chosen category into the ids the
' query matches, and BuildCategoryLookup fills the ParentLookUp editor. The grid-click, add and
' delete handlers act on the bound rows and call ReloadItems to refresh.
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class OnlineStoreForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the worker thread and reads only fields that ReloadItems set before starting it. The
    ''' query depends on three choices: with or without a keyword, "All" or a specific category, and
    ''' the upper-cased filter text. Unknown filter text falls to the Case Else queries, which only
    ''' exclude deleted rows.
    ''' </summary>
    Private Sub LoadItemsInBackground(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles StoreItemsWorker.DoWork
        ' A fresh table on each run means the completion handler never binds rows left over from
        ' an earlier load.
        Me._couponsTable = New DataTable()
        Dim query As String = String.Empty
        If Me._filterExpression = String.Empty Then
            If Me._categoryFilter = "All" Then
                Select Case Me._couponFilterText
                    Case "ENABLED"
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 and I.Enabled = 1 Order By I.ItemName ASC"
                    Case "DISABLED"
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 and I.Enabled = 0 Order By I.ItemName ASC"
                    Case "HOT DEALS"
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 and I.HotDeal = 1 Order By I.ItemName ASC"
                    Case "FEATURED"
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 and I.Featured = 1 Order By I.ItemName ASC"
                    Case "ON SALE"
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 and I.IsOnSale = 1 Order By I.ItemName ASC"
                    Case Else
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 Order By I.ItemName ASC"
                End Select
            Else
                ' The category queries join item categories and leave the WHERE clause open with
                ' "(" so the leaf-category alternatives can be appended inside it.
                Select Case Me._couponFilterText
                    Case "ENABLED"
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And I.Enabled = 1 And ("
                    Case "DISABLED"
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And I.Enabled = 0 And ("
                    Case "HOT DEALS"
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And I.HotDeal = 1 And ("
                    Case "FEATURED"
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And I.Featured = 1 And ("
                    Case "ON SALE"
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And I.IsOnSale = 1 And ("
                    Case Else
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And ("
                End Select
                ' Builds one numbered placeholder per id. For three ids this appends "C.LeafCatId
                ' = @LeafCatId0 OR C.LeafCatId = @LeafCatId1 OR C.LeafCatId = @LeafCatId2" before
                ' the closing bracket.
                For i As Integer = 0 To Me._leafCategoryIds.Length - 1 Step 1
                    query &= ("C.LeafCatId = @LeafCatId" & i)
                    If i < (Me._leafCategoryIds.Length - 1) Then
                        query &= " OR "
                    End If
                Next
                query &= ") ORDER BY I.ItemName ASC"
            End If
        Else
            If Me._categoryFilter = "All" Then
                Select Case Me._couponFilterText
                    Case "ENABLED"
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 and I.Enabled = 1 and ("
                    Case "DISABLED"
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 and I.Enabled = 0 and ("
                    Case "HOT DEALS"
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 and I.HotDeal = 1 and ("
                    Case "FEATURED"
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 and I.Featured = 1 and ("
                    Case "ON SALE"
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 and I.IsOnSale = 1 and ("
                    Case Else
                        query = "SELECT I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id from OnlineStoreItems I where I.Deleted = 0 and ("
                End Select
                ' One bound @SearchWord is matched against the item name, the store item name and
                ' the code. The brackets keep the OR terms from escaping the Deleted and status
                ' conditions.
                query &= "I.ItemName like @SearchWord or I.StoreItemName like @SearchWord or I.ItemCode like @SearchWord) Order By I.ItemName ASC"
            Else
                Select Case Me._couponFilterText
                    Case "ENABLED"
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And I.Enabled = 1 And ("
                    Case "DISABLED"
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And I.Enabled = 0 And ("
                    Case "HOT DEALS"
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And I.HotDeal = 1 And ("
                    Case "FEATURED"
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And I.Featured = 1 And ("
                    Case "ON SALE"
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And I.IsOnSale = 1 And ("
                    Case Else
                        query = "Select I.ItemCode, I.ItemName, I.SalePrice, I.MRP, I.Enabled, I.ImageAvailable, I.ImageCount, I.Id FROM OnlineStoreItems I JOIN OnlineStoreItemCategories C On C.ItemId = I.ItemId WHERE I.Deleted = 0 And C.Deleted = 0 And ("
                End Select
                For i As Integer = 0 To Me._leafCategoryIds.Length - 1 Step 1
                    query &= ("C.LeafCatId = @LeafCatId" & i)
                    If i < (Me._leafCategoryIds.Length - 1) Then
                        query &= " OR "
                    End If
                Next
                ' Closes the category alternatives and then ANDs the keyword match, so a row must
                ' be in a chosen category and also match the keyword.
                query &= ") AND (I.ItemName like @SearchWord or I.StoreItemName like @SearchWord or I.ItemCode like @SearchWord) Order By I.ItemName ASC"
            End If
        End If
        Using connection As New SqlCeConnection(Me._connectionString)
            Using command As New SqlCeCommand(query, connection)
                With command
                    ' The keyword is wrapped in wildcards, so "tea" becomes "%tea%" and matches
                    ' anywhere in the field. It is added on every run; an empty keyword gives
                    ' "%%", which the queries without @SearchWord never read.
                    .Parameters.AddWithValue("@SearchWord", "%" & Me._filterExpression & "%")
                    ' Parameter names are built the same way as the placeholders above, so index i
                    ' here binds @LeafCatId i in the text.
                    For i As Integer = 0 To Me._leafCategoryIds.Length - 1 Step 1
                        .Parameters.AddWithValue(("@LeafCatId" & i), Me._leafCategoryIds(i))
                    Next
                End With
                Using adapter As New SqlCeDataAdapter(command)
                    ' Fill opens and closes the connection itself, so the connection is never
                    ' opened explicitly here.
                    adapter.Fill(Me._couponsTable)
                End Using
            End Using
        End Using
        ' Adds a text Y/N column derived from the boolean Enabled field. The completion handler
        ' counts rows by filtering on this column.
        If Not Me._couponsTable.Columns.Contains("IsEnabled") Then
            Me._couponsTable.Columns.Add("IsEnabled", GetType(String))
        End If
        Dim rowIndex As Integer = 0
        For Each dr As DataRow In Me._couponsTable.Rows
            ' The Enabled value is used directly as the condition. rowIndex tracks the same row as
            ' dr, so each row gets "Y" or "N". The lower-case "isEnabled" still resolves, because
            ' the column lookup ignores case.
            If dr.Item("Enabled") Then
                Me._couponsTable.Rows(rowIndex).Item("isEnabled") = "Y"
            Else
                Me._couponsTable.Rows(rowIndex).Item("isEnabled") = "N"
            End If
            rowIndex += 1
        Next
        ' Dropping ImageAvailable and Enabled changes which columns remain for the grid to bind,
        ' so grid column indexes used elsewhere depend on this step.
        Me._couponsTable.Columns.Remove("ImageAvailable")
        Me._couponsTable.Columns.Remove("Enabled")
        ' Commits the Y/N writes so the bound table starts with no pending row changes.
        Me._couponsTable.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the worker ends, so grid and label updates are allowed here.
    ''' </summary>
    Private Sub OnLoadItemsCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles StoreItemsWorker.RunWorkerCompleted
        ' If a close was requested while loading, the form closes only now that the worker is
        ' finished. The flag is reset and no binding is done.
        If Me._closeWhenDone2 Then
            Close()
            Me._closeWhenDone2 = False
            Exit Sub
        End If
        ' On a failed load, the spinner is hidden and the select-all handler is re-attached before
        ' the error is shown, so the checkbox works again for the next try.
        If e.Error IsNot Nothing Then
            ItemLoadingImage.Visible = False
            AddHandler ItemSelectCheckBox.CheckedChanged, AddressOf OnSelectAllCheckedChanged
            MessageBox.Show(e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ItemLoadingImage.Visible = False
        ItemsGrid.RowTemplate.Height = 35
        ' Columns 5 and 6 are given the "en-IN" culture so their numbers format in that culture's
        ' style.
        ItemsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid.DataSource = Me._couponsTable
        ItemsGrid.ClearSelection()
        ' Column 7 carries the item Id, which the click and delete handlers read, so it stays
        ' bound but hidden.
        ItemsGrid.Columns(7).Visible = False
        ' With no rows, the grid and all selection and action links are hidden and the
        ' empty-result image is shown. Otherwise all of them are shown.
        If Me._couponsTable.Rows.Count <= 0 Then
            NoItemRecordsImage.Visible = True
            ItemsGrid.Visible = False
            ItemSelectCheckBox.Visible = False
            ItemSelectLink.Visible = False
            ItemDeleteLink.Visible = False
            LinkItemEnabled.Visible = False
            ItemDisabledLink.Visible = False
        Else
            NoItemRecordsImage.Visible = False
            ItemsGrid.Visible = True
            ItemSelectCheckBox.Visible = True
            ItemSelectLink.Visible = True
            ItemDeleteLink.Visible = True
            LinkItemEnabled.Visible = True
            ItemDisabledLink.Visible = True
        End If
        ' Re-attaches the handler that ReloadItems detached. Each completed load re-adds it once,
        ' matching that single removal.
        AddHandler ItemSelectCheckBox.CheckedChanged, AddressOf OnSelectAllCheckedChanged
        ' Compute counts Id values among rows whose IsEnabled is "N"; a DBNull result is treated
        ' as 0. The same is done for "Y" below, so the two labels together count every loaded row.
        Dim itemCount As Integer = IIf(IsDBNull(Me._couponsTable.Compute("Count(Id)", "IsEnabled = 'N'")), "0", Me._couponsTable.Compute("Count(Id)", "IsEnabled = 'N'"))
        ItemDisabledLabel.Text = "Disabled : " & itemCount
        'REM Get count Of enabled item (s)
        itemCount = IIf(IsDBNull(Me._couponsTable.Compute("Count(Id)", "IsEnabled = 'Y'")), "0", Me._couponsTable.Compute("Count(Id)", "IsEnabled = 'Y'"))
        ItemEnabledLabel.Text = "Enabled : " & itemCount
    End Sub

    ''' <summary>
    ''' Loads every non-deleted category, ordered by Id, into _categoriesTable. The adapter opens
    ''' and closes the connection.
    ''' </summary>
    Private Sub LoadCategories()
        Using connection As New SqlCeConnection(Me._connectionString)
            Using command As New SqlCeCommand("SELECT * from OnlineStoreCategories WHERE Deleted = 0 Order By Id ASC", connection)
                Using adapter As New SqlCeDataAdapter(command)
                    Me._categoriesTable = New DataTable()
                    adapter.Fill(Me._categoriesTable)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the chosen category id followed by the ids returned by GetDescendantIds for it. If
    ''' no non-deleted category has that id, the result is an empty array, and ReloadItems treats
    ''' that as "All".
    ''' </summary>
    Public Function GetCategoryIdPath(categoryId As String) As String()
        Dim categories As New DataTable
        Dim idPath As String() = New String() {}
        Using connection As New SqlCeConnection(Me._connectionString)
            ' Opened explicitly, so Fill leaves the connection open. The Using block closes it.
            connection.Open()
            Dim sql As String = "SELECT * FROM OnlineStoreCategories WHERE Deleted = 0 ORDER BY Id ASC"
            Using command As New SqlCeCommand(sql, connection)
                Using adapter As New SqlCeDataAdapter(command)
                    adapter.Fill(categories)
                End Using
            End Using
        End Using
        If categories.Rows.Count > 0 Then
            For Each dr As DataRow In categories.Rows
                If dr.Item("Id").ToString = categoryId Then
                    ' The descendant string is put after the category's own id, joined with a
                    ' comma, and split. With id "5" and descendants "7,9", the result is
                    ' {"5","7","9"}.
                    Dim idList As String = GetDescendantIds(categories, dr.Item("Id"), 0)
                    idList = dr.Item("Id").ToString & "," & idList
                    idPath = idList.Split(",")
                End If
            Next
        End If
        Return idPath
    End Function

    ''' <summary>
    ''' Makes sure the lookup table has its Id and Category columns, which are added only once. It
    ''' then reads non-deleted categories and rebuilds the display list from them.
    ''' </summary>
    Private Sub LoadCategoryLookup()
        If Not _categoryLookupTable.Columns.Contains("Id") Then
            _categoryLookupTable.Columns.Add("Id", GetType(Integer))
        End If
        If Not _categoryLookupTable.Columns.Contains("Category") Then
            _categoryLookupTable.Columns.Add("Category", GetType(String))
        End If
        Dim categories As New DataTable
        Using connection As New SqlCeConnection(_connectionString)
            Using command As New SqlCeCommand("SELECT * from OnlineStoreCategories WHERE Deleted = 0 Order By Id ASC", connection)
                Using adapter As New SqlCeDataAdapter(command)
                    categories = New DataTable
                    adapter.Fill(categories)
                End Using
            End Using
        End Using
        BuildCategoryLookup(categories)
    End Sub

    ''' <summary>
    ''' Rebuilds _categoryLookupTable from scratch, with a "Select" row of Id 0 first, then one row
    ''' per category showing its path. Parents are found by scanning the whole table for a matching
    ''' Id, so each level costs a full pass.
    ''' </summary>
    Private Sub BuildCategoryLookup(categories As DataTable)
        _categoryLookupTable.Clear()
        _categoryLookupTable.AcceptChanges()
        Dim categoryId As String = String.Empty
        Dim categoryName As String = String.Empty
        Dim parentName As String = String.Empty
        Dim grandParentName As String = String.Empty
        Dim fullPath As String = String.Empty
        _categoryLookupTable.Rows.Add(0, "Select")
        For Each dr1 As DataRow In categories.Rows
            categoryId = String.Empty
            categoryName = String.Empty
            parentName = String.Empty
            grandParentName = String.Empty
            fullPath = String.Empty
            categoryId = dr1.Item("Id").ToString
            categoryName = dr1.Item("Category").ToString
            ' Walks up at most two levels. A category Tea under Drinks under Food shows as "Food >
            ' Drinks > Tea", and ancestors above the grandparent are not included.
            If Not dr1.Item("ParentId") Is DBNull.Value Then
                For Each dr2 As DataRow In categories.Rows
                    If dr2.Item("Id").ToString = dr1.Item("ParentId").ToString Then
                        parentName = dr2.Item("Category").ToString
                        If Not dr2.Item("ParentId") Is DBNull.Value Then
                            For Each dr3 As DataRow In categories.Rows
                                If dr3.Item("Id").ToString = dr2.Item("ParentId").ToString Then
                                    grandParentName = dr3.Item("Category").ToString
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            fullPath = categoryName
            If parentName <> String.Empty Then
                fullPath = parentName & " > " & fullPath
                If grandParentName <> String.Empty Then
                    fullPath = grandParentName & " > " & fullPath
                End If
            End If
            _categoryLookupTable.Rows.Add(categoryId, fullPath)
        Next
        ' Binds the lookup editor to Id for its value and the path text for display. With
        ' ShowHeader off, ImmediatePopup on and Standard text editing, typing opens the list
        ' straight away.
        ParentLookUp.Properties.DataSource = _categoryLookupTable
        ParentLookUp.Properties.ValueMember = "Id"
        ParentLookUp.Properties.DisplayMember = "Category"
        ParentLookUp.Properties.ShowHeader = False
        ParentLookUp.Properties.ImmediatePopup = True
        ParentLookUp.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
    End Sub

    ''' <summary>
    ''' Does nothing but warn while a load is running, so the fields the worker reads are never
    ''' changed mid-run.
    ''' </summary>
    Friend Sub ReloadItems()
        If Not StoreItemsWorker.IsBusy Then
            Me._couponFilterText = ItemFilterComboBox2.SelectedItem
            ' Choosing the "Select" row gives EditValue 0, which matches no category id in
            ' GetCategoryIdPath. The empty result below then falls back to "All".
            Me._categoryFilter = ParentLookUp.EditValue
            If Me._categoryFilter = String.Empty Then
                Me._categoryFilter = "All"
            Else
                Dim categoryIds As String() = GetCategoryIdPath(Me._categoryFilter)
                If categoryIds.Length = 0 Then
                    Me._categoryFilter = "All"
                Else
                    ' _leafCategoryIds is set only when a category resolves. With "All" the
                    ' queries use no leaf placeholders.
                    Me._leafCategoryIds = categoryIds
                End If
            End If
            If Me._couponFilterText <> String.Empty Then
                ' Upper-cased because the worker compares against upper-case literals such as "HOT
                ' DEALS".
                Me._couponFilterText = Me._couponFilterText.ToUpper
            End If
            ' The handler is detached before the checkbox is cleared, so clearing it does not run
            ' the select-all logic. The completion handler re-attaches it.
            RemoveHandler ItemSelectCheckBox.CheckedChanged, AddressOf OnSelectAllCheckedChanged
            ItemSelectCheckBox.Checked = False
            _allItemsSelected = False
            ' Whitespace-only input counts as no keyword, which selects the queries without
            ' @SearchWord.
            If Trim(ItemKeywordBox.Text) = "" Then
                Me._filterExpression = String.Empty
            Else
                Me._filterExpression = Trim(ItemKeywordBox.Text)
            End If
            ItemLoadingImage.Visible = True
            NoItemRecordsImage.Visible = False
            ItemsGrid.Visible = False
            StoreItemsWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The serial number is set at paint time, when it differs, from the row's position. It is display only
    ''' and follows the current sort.
    ''' </summary>
    Private Sub OnRowPrePaintNumberRows(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles ItemsGrid.RowPrePaint
        ' The cell is written only when it differs from the row's position plus one, so rows that
        ' are already numbered are not written again on each paint.
        If e.RowIndex >= 0 AndAlso Not Equals(ItemsGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(ItemsGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then ItemsGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Remembers the clicked column and the row's item Id from hidden column 7. The Id is stored
    ''' even for columns 0 and 4, where no menu appears.
    ''' </summary>
    Private Sub OnCellClickShowMenu(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemsGrid.CellClick
        If e.RowIndex >= 0 Then
            Me._clickedColumnIndex = e.ColumnIndex
            ' Converts the screen mouse position to a point relative to the form, shifted by fixed
            ' offsets of 5 and 23, for showing the menu next to the cursor.
            Dim x As Integer = MousePosition.X - Location.X - 5
            Dim y As Integer = MousePosition.Y - Location.Y - 23
            Dim popupLocation As New Point(x, y)
            If e.ColumnIndex <> 0 And e.ColumnIndex <> 4 Then
                ItemMenuStrip.Show(Me, popupLocation)
            End If
            Me._selectedItemId = ItemsGrid.Rows(e.RowIndex).Cells(7).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Shows the placeholder label only while the search box is empty.
    ''' </summary>
    Private Sub OnSearchTextChanged(sender As Object, e As System.EventArgs) Handles ItemKeywordBox.TextChanged
        If ItemKeywordBox.Text = "" Then
            ItemMaskLabel.Visible = True
        Else
            ItemMaskLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the placeholder sends focus to the search box it covers.
    ''' </summary>
    Private Sub OnSearchBoxFocusRequested(sender As System.Object, e As System.EventArgs) Handles ItemMaskLabel.Click
        ItemKeywordBox.Focus()
    End Sub

    ''' <summary>
    ''' Searching is a plain reload; the keyword is read from the box inside ReloadItems.
    ''' </summary>
    Private Sub OnSearchItemsClick(sender As Object, e As EventArgs) Handles ItemSearchButton.Click
        ReloadItems()
    End Sub

    ''' <summary>
    ''' Reloads when the filter changes, then returns focus to the keyword box so typing can
    ''' continue.
    ''' </summary>
    Private Sub OnItemFilterChanged(sender As Object, e As EventArgs) Handles ItemFilterComboBox2.SelectedIndexChanged
        ReloadItems()
        ItemKeywordBox.Focus()
    End Sub

    Private Sub OnMenuItemClick(sender As Object, e As EventArgs) Handles ParentLookUp.EditValueChanged
        ' Forwards the form, the sender and the event arguments to Execute on a new NumericTypes
        ' instance, along with a fixed number.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    ''' <summary>
    ''' Reloads for the newly chosen category and then focuses the keyword box.
    ''' </summary>
    Private Sub OnCategoryChanged(sender As Object, e As EventArgs)
        ReloadItems()
        ItemKeywordBox.Focus()
    End Sub

    ''' <summary>
    ''' Refused while a sync runs. Otherwise the add form gets the store fields, the category lookup
    ''' table and the credentials before it opens modally.
    ''' </summary>
    Private Sub OnAddStoreItemClick(sender As Object, e As EventArgs) Handles AddItemButton.Click
        If Me._syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim itemForm As New StoreItemForm
        With itemForm
            ._itemReference = StoreId
            ._itemMode = _storeId
            ._categoryTable = _categoryLookupTable
            ._referenceCode = ApiCredentials
        End With
        Dim dr As DialogResult = itemForm.ShowDialog
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' the result has been read.
        itemForm.Dispose()
        If dr = Windows.Forms.DialogResult.OK Then
            ReloadItems()
        End If
        ' Shows the pending-sync label whenever DataChanged is set, even when the dialog was
        ' cancelled.
        If Me.DataChanged Then
            SyncPendingLabel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Deleting needs four things in order: no sync running, the Delete right, a Yes answer (No is
    ''' the default button), and a passcode when an approval code is set. Any refusal exits with
    ''' nothing deleted.
    ''' </summary>
    Private Sub OnDeleteLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ItemDeleteLink.LinkClicked
        If Me._syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not UserRights.IsAllowed("online_store_item", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim caption As String = "Are you sure to delete selected store item(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use."
        Dim response As DialogResult = MessageBox.Show(String.Format(caption, String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If response = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            Dim canDelete As Boolean = True
            ' The passcode prompt appears only when the dashboard has a non-empty approval code.
            ' Cancelling it exits at once.
            If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
                Dim passcodeDialog As New PasscodeForm
                Dim passcodeResult As DialogResult = passcodeDialog.ShowDialog
                If Not passcodeResult = Windows.Forms.DialogResult.OK Then
                    canDelete = False
                    Exit Sub
                End If
            End If
            If canDelete Then
                ' Moving the current cell off the checkbox column ends any edit there, so a tick
                ' the user just made is included when the rows are read below.
                If ItemsGrid.CurrentCell IsNot Nothing Then ItemsGrid.CurrentCell = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(1)
                ItemsGrid.ClearSelection()
                Dim deletedCount As Integer = 0
                Dim itemId As String = String.Empty
                For Each dr As DataGridViewRow In ItemsGrid.Rows
                    ' Only rows ticked in column 0 are deleted. Each one passes its hidden Id and
                    ' column 3's text, and _lastDeleteDone reports whether that single delete
                    ' succeeded.
                    If Convert.ToBoolean(dr.Cells(0).Value) Then
                        itemId = dr.Cells(7).Value.ToString
                        DeleteStoreItem(itemId, dr.Cells(3).Value.ToString, False)
                        If _lastDeleteDone Then deletedCount += 1
                    End If
                Next
                ' Counts only the rows whose delete was committed. When nothing is ticked, nothing
                ' is deleted and the prompt asks for a selection.
                If deletedCount > 0 Then
                    ' Marks data as changed so the pending-sync label stays relevant, then reloads
                    ' so the deleted rows leave the grid.
                    Me.DataChanged = True
                    SyncPendingLabel.Visible = True
                    MessageBox.Show(deletedCount & " store item(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ReloadItems()
                Else
                    MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
    End Sub

End Class
