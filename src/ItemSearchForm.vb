' Lists the item master (products and services) from a SQL Server Compact database and acts on the
' listed rows. RefreshItems copies the keyword and filter into fields and starts LoadItemsWorker.
' DoWork chooses a query and fills the shared table dt, and RunWorkerCompleted binds that table to
' ItemGrid and recomputes the summary counts. Every row action reads fixed cells: cell 0 is the
' check box, cell 2 the type, cell 5 the name and cell 19 the item id. Bulk delete, enable,
' disable and add-to-store loop over the checked rows, write to the database, then reload through
' RefreshItems. The Excel export builds its own table from a separate query, fills a copied
' template with OfficeOpenXml and saves it.
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.IO
Imports OfficeOpenXml

''' <summary>
''' The grid's check boxes, the selected id and type, and the worker's inputs are all form-level
''' fields. Handlers read them in the order the user triggers events, so a field set by one click
''' stays in place until another event overwrites it.
''' </summary>
Public Class ItemSearchForm
    'Declare object for database connection
    Private conString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Form-level connection. Only AddToStoreLink_LinkClicked opens it and runs a transaction on
    ''' it. The loader, the delete, the status changes and the price edit each open their own
    ''' connection in a Using block, and their error paths only close this one if it happens to be
    ''' open.
    ''' </summary>
    Private ConnectionSqlCe As New SqlCeConnection(conString)

    'Declare datatable
    Private dt As DataTable

    'Declare public variable for passing value to main
    Public _selectedItemId As String = String.Empty
    ''' <summary>
    ''' Public string initialised empty. Nothing in this form reads or writes it afterwards.
    ''' </summary>
    Public SetPVS As String = String.Empty

    ''' <summary>
    ''' Taken from cell 2 of the clicked row. The opening code compares it with exactly "Service"
    ''' and "Product", so any other text opens no editor.
    ''' </summary>
    Private SelectedItemType As String = String.Empty

    'Declare variable for cancel on form closing
    Private IsExeCancel As Boolean = False

    'Declare variable for bulk delete count
    Private DeletedCount As Integer = 0

    'Declare variable for search
    Private SearchWord As String = String.Empty
    ''' <summary>
    ''' Starts as "All", which matches no Case in either query builder and so falls to Case Else,
    ''' the unfiltered list of non-deleted items. RefreshItems overwrites it from the combo box
    ''' before every load.
    ''' </summary>
    Private FilterItem As String = "All"

    'Declare variable for setting single check for all checkbox
    Private CheckStat As Boolean = False

    ''' <summary>
    ''' Set to True only in ItemSearchForm_Shown, for the restricted mode. While it is True the
    ''' Excel button returns without doing anything.
    ''' </summary>
    Private RestrictQuickSale As Boolean = False

    ''' <summary>
    ''' The column of the last clicked cell. ColumnPrice_KeyPress filters keystrokes only while this
    ''' holds 9, so it must be set before an edit starts, which CellClick does.
    ''' </summary>
    Private IsFilteredColumnIndex As Integer = 0

    ''' <summary>
    ''' The view right is checked before any control is prepared. When it is refused the form closes
    ''' and no query runs.
    ''' </summary>
    Private Sub ItemSearchForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Uses the icon embedded in the running executable, so the window matches the application.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)

        If UserRights.IsAllowed("item_master", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Close goes through FormClosing and Closing. Exit Sub then skips the remaining setup,
            ' so the filter combo is never set and no load starts.
            Me.Close()
            Exit Sub
        End If

        'Default
        MessagePanel.Visible = False

        ' Only the button caption changes here. The flag belongs to the dashboard form.
        If My.Forms.DashboardForm.UseZplBarcode = True Then
            BarcodeButton.Text = "Barcode (ZPL)"
        End If

        ' The grid formatting has to be in place before the combo assignment below triggers the
        ' first load.
        gridsize()

        ' When this assignment changes the index, FilterComboBox_SelectedIndexChanged runs, and
        ' through RefreshItems that is where the first load starts.
        FilterComboBox.SelectedIndex = 0
    End Sub


#Region "EVENTS"

    'Setting grid
    Private Sub gridsize()
        ' Columns 8 to 11 format numbers with the en-IN culture, which groups digits as lakhs:
        ' 1234567 with format N0 shows as 12,34,567.
        ItemGrid.Columns(8).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ItemGrid.Columns(9).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ItemGrid.Columns(10).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ItemGrid.Columns(11).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ' A fixed row height is applied to the rows the binding creates later.
        ItemGrid.RowTemplate.Height = 35
    End Sub

    ''' <summary>
    ''' Each filter change reloads at once, using the keyword currently in the text box. Focus then
    ''' returns to the box for typing.
    ''' </summary>
    Private Sub FilterComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FilterComboBox.SelectedIndexChanged
        Call RefreshItems()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. It reads only SearchWord and FilterItem, never the controls, which
    ''' is why RefreshItems copies them first. Any exception escapes to RunWorkerCompleted as
    ''' e.Error.
    ''' </summary>
    Private Sub LoadItemsWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadItemsWorker.DoWork

        Dim sqlscript As String = String.Empty

        ' An empty keyword selects the queries without a LIKE clause. Each query returns the same
        ' eighteen columns, so the grid layout does not depend on the filter.
        If SearchWord = String.Empty Then

            ' "Enabled" and "Disabled" test Status, "Product" and "Service" test Type, and the two
            ' publication filters test OnlineStoreItems. Every branch excludes soft-deleted items
            ' and lists the newest Id first.
            Select Case FilterItem
                Case "Enabled"
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and P.Status = 1 Order By P.Id Desc"
                Case "Disabled"
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and P.Status = 0 Order By P.Id Desc"
                Case "Product"
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and P.Type = 'Product' Order By P.Id Desc"
                Case "Service"
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and P.Type = 'Service' Order By P.Id Desc"
                Case "Published"
                    ' Inner join with the store table where the store row is not deleted. An item
                    ' that has two live store rows comes back once for each row.
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN OnlineStoreItems O ON O.ItemId = P.Id INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where O.Deleted = 0 and P.Deleted = 0 Order By P.Id Desc"
                Case "Unpublished"
                    ' NOT IN against the live store rows keeps only items with no live store
                    ' entry. Items whose store rows are all marked deleted count as unpublished.
                    sqlscript = "SELECT DISTINCT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Id NOT IN (SELECT O.ItemId FROM OnlineStoreItems O WHERE O.Deleted = 0) and P.Deleted = 0 Order By P.Id Desc"
                Case Else
                    ' Case Else serves "All" and any filter text not listed above.
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 Order By P.Id Desc"
            End Select

        Else

            Select Case FilterItem
                Case "Enabled"
                    ' The keyword is matched against group, brand, name, code, description, HSN
                    ' and rack. Brand comes from a left join, so an item with no brand can still
                    ' match on its other fields, but GroupMaster is inner-joined, so items without
                    ' a matching group never appear.
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and P.Status = 1 and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord or P.ProductCode like @SearchWord or P.Description like @SearchWord or P.HSN like @SearchWord or P.LocationRack like @SearchWord) Order By P.Id Desc"
                Case "Disabled"
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and P.Status = 0 and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord or P.ProductCode like @SearchWord or P.Description like @SearchWord or P.HSN like @SearchWord or P.LocationRack like @SearchWord) Order By P.Id Desc"
                Case "Product"
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and P.Type = 'Product' and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord or P.ProductCode like @SearchWord or P.Description like @SearchWord or P.HSN like @SearchWord or P.LocationRack like @SearchWord) Order By P.Id Desc"
                Case "Service"
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and P.Type = 'Service' and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord or P.ProductCode like @SearchWord or P.Description like @SearchWord or P.HSN like @SearchWord or P.LocationRack like @SearchWord) Order By P.Id Desc"
                Case "Published"
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN OnlineStoreItems O ON O.ItemId = P.Id INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where O.Deleted = 0 and P.Deleted = 0 and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord or P.ProductCode like @SearchWord or P.Description like @SearchWord or P.HSN like @SearchWord or P.LocationRack like @SearchWord) Order By P.Id Desc"
                Case "Unpublished"
                    sqlscript = "SELECT DISTINCT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Id NOT IN (SELECT O.ItemId FROM OnlineStoreItems O WHERE O.Deleted = 0) and P.Deleted = 0 and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord or P.ProductCode like @SearchWord or P.Description like @SearchWord or P.HSN like @SearchWord or P.LocationRack like @SearchWord) Order By P.Id Desc"
                Case Else
                    sqlscript = "SELECT G.GroupName, B.BrandName, P.ProductName, P.PrintName, P.UoM, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.CGSTRate, P.SGSTRate, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Id, P.Type, P.Status from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord or P.ProductCode like @SearchWord or P.Description like @SearchWord or P.HSN like @SearchWord or P.LocationRack like @SearchWord) Order By P.Id Desc"
            End Select

        End If

        Using con As New SqlCeConnection(conString)

            Using cmd As New SqlCeCommand(sqlscript, con)

                ' The parameter is always added, even to queries without a LIKE. The keyword is
                ' wrapped for a contains-match, so "soap" becomes "%soap%". Any % or _ typed by
                ' the user keeps its LIKE wildcard meaning.
                cmd.Parameters.AddWithValue("@SearchWord", "%" & SearchWord & "%")

                Using cmdSql As New SqlCeDataAdapter(cmd)
                    ' A new table is built on every run and replaces the field. The completion
                    ' handler binds whichever table the last finished run left in dt.
                    dt = New DataTable
                    ' BeginLoadData suspends notifications and index upkeep while Fill adds the
                    ' rows. EndLoadData turns them back on once the rows are in.
                    dt.BeginLoadData()
                    cmdSql.Fill(dt)
                    dt.EndLoadData()
                End Using

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, whether it succeeded or not. It either finishes a
    ''' deferred close, reports an error, or binds and summarises the result.
    ''' </summary>
    Private Sub LoadItemsWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadItemsWorker.RunWorkerCompleted
        ' IsExeCancel is set by FormClosing when a close was put off. DoWork never checks for
        ' cancellation, so the query always runs to the end, and this branch then finishes the
        ' close.
        If IsExeCancel = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            ' The flag is cleared so that a later load on the same instance does not close the
            ' form.
            IsExeCancel = False
            Return
        End If

        ' On failure the grid stays hidden, as RefreshItems left it. The check-box handler that
        ' RefreshItems removed is attached again so the select-all box keeps working.
        If e.Error IsNot Nothing Then
            LoadingImage.Visible = False
            AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Reached only on success, so dt holds the new result here.
        LoadingImage.Visible = False
        'Set UI after completed
        ItemGrid.DataSource = dt

        ' After binding, column 19 (the Id column that binding adds after the layout's columns) is
        ' hidden, and everywhere a row's cell 19 is read as the item id and cell 2 as its type.
        ' These indices must stay in step with the column set the binding produces.
        ItemGrid.ClearSelection()

        'HIDE 19 COLUMN IN GRID
        ItemGrid.Columns(19).Visible = False

        ' An empty result hides the grid and every bulk link, so none of them can run against a
        ' grid with no rows. A non-empty result shows them all again.
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ItemGrid.Visible = False
            SelectCheckBox.Visible = False
            SelectLink.Visible = False
            EnableLink.Visible = False
            DisableLink.Visible = False
            DeleteLink.Visible = False
            AddToStoreLink.Visible = False
        Else
            ItemGrid.Visible = True
            NoRecordsImage.Visible = False
            SelectCheckBox.Visible = True
            SelectLink.Visible = True
            EnableLink.Visible = True
            DisableLink.Visible = True
            DeleteLink.Visible = True
            AddToStoreLink.Visible = True
        End If

        ' Attached only after binding. The Checked = False set in RefreshItems therefore could not
        ' call SetCheckBox against a grid that was being reloaded.
        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged

        'Get count
        ItemsCountLabel.Text = "Total Item(s) : " & dt.Rows.Count.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))

        'Get count for item enabled
        Dim totalenabled As Integer = CInt(IIf(
        IsDBNull(dt.Compute("Count(Id)", "Status=1")),
        "0", dt.Compute("Count(Id)", "Status=1")
        ))

        ' IIf evaluates both branches, so each Compute runs twice, and a DBNull result becomes 0
        ' through CInt("0"). With 10 rows, 7 of them Status 1, this label reads "Enabled : 7".
        EnabledLabel.Text = "Enabled : " & totalenabled.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))

        'Get count for item disabled
        Dim totaldisabled As Integer = CInt(IIf(
        IsDBNull(dt.Compute("Count(Id)", "Status=0")),
        "0", dt.Compute("Count(Id)", "Status=0")
        ))

        ' Same pattern as the enabled count, counting rows whose Status is 0.
        DisabledLabel.Text = "Disabled : " & totaldisabled.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))

        'Get count for item product
        Dim totalproduct As Integer = CInt(IIf(
        IsDBNull(dt.Compute("Count(Id)", "Type = 'Product'")),
        "0", dt.Compute("Count(Id)", "Type = 'Product'")
        ))

        ' Compares Type with the literal 'Product', so it is case and spelling sensitive in the
        ' same way as the type tests that open the editors.
        ProductLabel.Text = "Product(s) : " & totalproduct.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))

        'Get count for item service
        Dim totalservice As Integer = CInt(IIf(
        IsDBNull(dt.Compute("Count(Id)", "Type = 'Service'")),
        "0", dt.Compute("Count(Id)", "Type = 'Service'")
        ))

        ' The four counts come from the rows already loaded, so they describe the filtered and
        ' searched result, not the whole table.
        ServiceLabel.Text = "Service(s) : " & totalservice.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))

        ' Focus goes back to the keyword box, ready for the next search.
        KeywordTextBox.Focus()

    End Sub


    ''' <summary>
    ''' Public entry point for reloading. Only one load can run at a time: while the worker is busy
    ''' the request is dropped with a message and not queued.
    ''' </summary>
    Public Sub RefreshItems()
        If LoadItemsWorker.IsBusy <> True Then
            '  Start the asynchronous operation.
            SearchWord = Trim(KeywordTextBox.Text)
            FilterItem = CStr(FilterComboBox.SelectedItem)
            'Disable checkbox
            RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
            SelectCheckBox.Checked = False
            ' CheckStat is reset along with the box, so the next select-all action marks every row
            ' rather than clearing them.
            CheckStat = False
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ' The grid stays hidden until RunWorkerCompleted decides whether there are rows to
            ' show.
            ItemGrid.Visible = False
            ' Returns at once. The result arrives later in LoadItemsWorker_RunWorkerCompleted.
            LoadItemsWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Writes a 1-based serial number into cell 1 as each row is about to paint, so the numbers
    ''' follow display order after sorting. The row at index 4 shows 5.
    ''' </summary>
    Private Sub ItemGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ItemGrid.RowPrePaint
        'Show serial no for each record in gridview.
        If e.RowIndex >= 0 AndAlso Not Equals(ItemGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            ' The value is written only when it differs, because an assignment on every paint
            ' would trigger painting again.
            If Not Equals(ItemGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then ItemGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Header clicks have RowIndex -1 and do nothing. A click on a data row records the column, may
    ''' open the context menu and records the row's id and type.
    ''' </summary>
    Private Sub ItemGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemGrid.CellClick

        If e.RowIndex >= 0 Then

            InfoPanel.Visible = False ' Fixed for showing info after contextmenu is open

            IsFilteredColumnIndex = e.ColumnIndex

            ' Converts the mouse's screen position into a point relative to the form, which is
            ' where the context menu is placed.
            Dim xPos As Integer = MousePosition.X - Me.Location.X - 5
            Dim yPos As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim PopupLocation As New Point(xPos, yPos)

            ' Column 0 is the selection check box and column 9 the in-grid price cell, so clicks
            ' there are left for editing instead of opening the menu.
            If (e.ColumnIndex <> 0) And (e.ColumnIndex <> 9) Then
                ContextMenu.Show(Me, PopupLocation)
            End If

            ' Set after the menu is shown, but the menu items act only when the user picks one
            ' later, so they see this row's id and type.
            _selectedItemId = ItemGrid.Rows(e.RowIndex).Cells(19).Value.ToString()
            SelectedItemType = ItemGrid.Rows(e.RowIndex).Cells(2).Value.ToString()

        End If

    End Sub

    ''' <summary>
    ''' Needs the Add right. The editor is opened through the default My.Forms instance, so a form
    ''' that is already visible is not opened a second time.
    ''' </summary>
    Private Sub AddProductButton_Click(sender As Object, e As EventArgs) Handles AddProductButton.Click
        If UserRights.IsAllowed("item_master", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        If My.Forms.ProductEntryForm.Visible = False Then
            My.Forms.DashboardForm.CallerForm = "Item Search"
            ' Cleared before the editor opens, so the public field holds no earlier selection
            ' while a new item is entered.
            _selectedItemId = String.Empty
            My.Forms.ProductEntryForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the product button, opening the service editor under the same Add right.
    ''' </summary>
    Private Sub AddServiceButton_Click(sender As Object, e As EventArgs) Handles AddServiceButton.Click
        If UserRights.IsAllowed("item_master", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        If My.Forms.ServiceMasterForm.Visible = False Then
            My.Forms.DashboardForm.CallerForm = "Item Search"
            _selectedItemId = String.Empty
            My.Forms.ServiceMasterForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Hands the id from the last CellClick, or from the last hover, to the dashboard, then opens
    ''' the editor that matches the stored type.
    ''' </summary>
    Private Sub DetailsMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        My.Forms.DashboardForm.CallerForm = "Item Search"
        My.Forms.DashboardForm.SelectedId = _selectedItemId
        If SelectedItemType = "Service" Then
            If My.Forms.ServiceMasterForm.Visible = False Then
                My.Forms.ServiceMasterForm.Show(Me)
            End If
        ElseIf SelectedItemType = "Product" Then
            If My.Forms.ProductEntryForm.Visible = False Then
                My.Forms.ProductEntryForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Soft-deletes one item by setting its Deleted flag. CheckListGroupDeletion is True for a
    ''' single delete (Delete key or menu), which adds a confirmation, a passcode and a reload.
    ''' False is the bulk loop, which asked once already. Each success adds one to DeletedCount for
    ''' the bulk total.
    ''' </summary>
    Private Sub DeleteItem(ByVal SetId As String, ByVal SetItemName As String, CheckListGroupDeletion As Boolean)
        'Check if item is in use, restrict deletion
        If AppUtilities.IsProductInUse(SetId) = True Then
            MessageBox.Show("Oops!! You cannot delete item '" & SetItemName & "' which is in use and linked with sale/purchase transactions!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'Check for permission
            If UserRights.IsAllowed("item_master", "Delete") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If CheckListGroupDeletion = True Then
                ' The default button is No, so pressing Enter at the prompt cancels the delete.
                If MessageBox.Show(String.Format("Are you sure to delete item '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", SetItemName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    'Execution cancel
                    Exit Sub
                End If
            End If

            'Check Edition
            If CheckListGroupDeletion AndAlso My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
                ' Only a single delete asks here. A bulk delete asked once in
                ' DeleteLink_LinkClicked.
                Dim frmpass As New PasscodeForm
                ' Runs only for a single delete and only when the dashboard holds a non-empty
                ' approval code. Any result other than OK cancels.
                If frmpass.ShowDialog() <> DialogResult.OK Then
                    'Execution cancel
                    Exit Sub
                End If
            End If

            Dim sqlscript As String = String.Empty
            ' The row is kept and only flagged, which is why every list query filters on Deleted =
            ' 0.
            sqlscript &= "UPDATE ProductMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

            Using Con As New SqlCeConnection(conString)
                Con.Open()

                ' One connection and one transaction per item, so in a bulk delete each item is
                ' committed on its own.
                Dim SqlceTransaction As SqlCeTransaction = Con.BeginTransaction()

                Using CMD As New SqlCeCommand()
                    With CMD
                        .Transaction = SqlceTransaction
                        .Connection = Con
                        .CommandType = CommandType.Text
                        .CommandText = sqlscript
                        .Parameters.AddWithValue("@Id", SetId)
                        .Parameters.AddWithValue("@Deleted", True)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                        Try
                            CMD.ExecuteNonQuery()
                            ' CommitMode.Immediate flushes the change to the database file when
                            ' the commit returns.
                            SqlceTransaction.Commit(CommitMode.Immediate)
                            Con.Close()

                            'Bulk routine
                            DeletedCount += 1

                            ' Only the single-delete path shows success and reloads. The bulk
                            ' caller reports one total and reloads once at the end.
                            If CheckListGroupDeletion = True Then
                                'Notice message
                                MessageBox.Show(String.Format("Item '{0}' Deleted Successfully!!", SetItemName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                RefreshItems()
                            End If

                            'Logging
                            DatabaseLogging.LogEvent(String.Format("Item '{0}' deleted successfully", SetItemName), "User", "Item Search Delete")
                        Catch ex As Exception
                            ' If the rollback itself fails, that failure is logged and the user is
                            ' told, and the original error is not logged.
                            Try
                                SqlceTransaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Item Search Delete RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            ' Con is closed when its Using block ends. This step only touches the
                            ' form-level connection.
                            If ConnectionSqlCe.State = ConnectionState.Open Then
                                ConnectionSqlCe.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            'Logging
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Item Search Delete")
                            Exit Sub
                        End Try

                    End With
                End Using
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form through the normal closing events, so a running load still puts the
    ''' close off. PageDown moves focus into the grid.
    ''' </summary>
    Private Sub ItemSearchForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
        If e.KeyCode = Keys.PageDown Then
            ItemGrid.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub ReloadAndFocus()
        RefreshItems()
        KeywordTextBox.Focus()
    End Sub

    Private Sub ItemSearchForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If LoadItemsWorker.IsBusy = True Or SearchWorker.IsBusy = True Then Exit Sub
        'Destroy reference of data table
        dt = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Enter opens the editor for the current row, just as a double-click does. Delete runs a
    ''' single delete with its confirmation.
    ''' </summary>
    Private Sub ItemGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemGrid.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If ItemGrid.CurrentCell.RowIndex >= 0 Then
                _selectedItemId = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(19).Value.ToString()
                SelectedItemType = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
                My.Forms.DashboardForm.CallerForm = "Item Search"
                My.Forms.DashboardForm.SelectedId = _selectedItemId
                If SelectedItemType = "Service" Then
                    If My.Forms.ServiceMasterForm.Visible = False Then
                        My.Forms.ServiceMasterForm.Show(Me)
                    End If
                    Exit Sub
                ElseIf SelectedItemType = "Product" Then
                    If My.Forms.ProductEntryForm.Visible = False Then
                        My.Forms.ProductEntryForm.Show(Me)
                    End If
                End If
                ' Marks Enter as handled on the product path, so the grid does not also move down
                ' a row.
                e.Handled = True
            End If
        End If

        If (e.KeyCode = Keys.Delete) Then
            If ItemGrid.CurrentCell.RowIndex >= 0 Then
                _selectedItemId = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(19).Value.ToString()
                ' The name from cell 5 is used only in the confirmation and result messages. The
                ' delete itself goes by the id from cell 19.
                DeleteItem(_selectedItemId, ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(5).Value.ToString(), True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicks on the check-box column and the price column are ignored, so ticking a row or
    ''' editing a price does not open an editor.
    ''' </summary>
    Private Sub ItemGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemGrid.CellDoubleClick
        If ItemGrid.CurrentCell.RowIndex >= 0 And (e.ColumnIndex <> 9) And (e.ColumnIndex <> 0) Then
            'Open Add form
            _selectedItemId = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(19).Value.ToString()
            SelectedItemType = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
            My.Forms.DashboardForm.CallerForm = "Item Search"
            My.Forms.DashboardForm.SelectedId = _selectedItemId
            If SelectedItemType = "Service" Then
                If My.Forms.ServiceMasterForm.Visible = False Then
                    My.Forms.ServiceMasterForm.Show(Me)
                End If
            ElseIf SelectedItemType = "Product" Then
                If My.Forms.ProductEntryForm.Visible = False Then
                    My.Forms.ProductEntryForm.Show(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the row holding the current cell, which the CellClick that opened the menu has
    ''' already moved to the clicked row.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If ItemGrid.CurrentCell.RowIndex >= 0 Then
            _selectedItemId = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(19).Value.ToString()
            DeleteItem(_selectedItemId, ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(5).Value.ToString(), True)
        End If
    End Sub

    ''' <summary>
    ''' In admin mode without the export role, the grid is limited to single-cell selection with
    ''' copying turned off, and the Excel export is blocked through RestrictQuickSale.
    ''' </summary>
    Private Sub ItemSearchForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'Restrict control if lite edition
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                'Disable Grid Selection
                ItemGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                'Disable Multiple Selection
                ItemGrid.MultiSelect = False
                'Disable Grid copy
                ItemGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                RestrictQuickSale = True
                ToolTipHelper.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
            End If
        End If
        ' Focus is set in Shown, since controls set in Load can lose focus when the form first
        ' appears.
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the keyword box runs the same search as the button.
    ''' </summary>
    Private Sub KeywordTextBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles KeywordTextBox.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While a worker is busy the close is cancelled and the form disabled until the work ends.
    ''' LoadItemsWorker_RunWorkerCompleted then sees IsExeCancel and closes the form again.
    ''' </summary>
    Private Sub ItemSearchForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If LoadItemsWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
            IsExeCancel = True
            If LoadItemsWorker.IsBusy = True Then
                ' Request cancellation and keep the form open until the worker completes.
                LoadItemsWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf SearchWorker.IsBusy = True Then
                ' Request cancellation and keep the form open until the worker completes.
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Public, so other forms can post a green notice here. MessageTimer hides it on its next Tick.
    ''' </summary>
    Public Sub ShowMessage(ByVal message As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = message
        MessageTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Switches the timer off as it hides the panel, so each message produces one Tick.
    ''' </summary>
    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the barcode form as a single default instance owned by this form.
    ''' </summary>
    Private Sub BarcodeButton_Click(sender As Object, e As EventArgs) Handles BarcodeButton.Click
        If My.Forms.BarcodeForm.Visible = False Then
            My.Forms.BarcodeForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Hides the stock popup that CellMouseEnter shows once the pointer leaves the grid.
    ''' </summary>
    Private Sub ItemGrid_MouseLeave(sender As Object, e As EventArgs) Handles ItemGrid.MouseLeave
        InfoPanel.Visible = False
    End Sub

    ''' <summary>
    ''' Exports items for the current filter and keyword to a copy of ItemTemplate.xlsx. It queries
    ''' the raw rows, turns each row into text columns with names looked up and Y/N flags, writes
    ''' the sheet from A2, saves it where the user chooses and opens it.
    ''' </summary>
    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click

        ' In the restricted mode set in Shown the button does nothing and shows no message.
        If RestrictQuickSale = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export item master data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        'Set cursor as hourglass
        Me.Cursor = Cursors.WaitCursor

        ' Filled with the raw rows. Each row is then converted into newdt2, which is what reaches
        ' the sheet.
        Dim newdt As New DataTable

        Dim sSQL As String = String.Empty

        'Case change
        If SearchWord = String.Empty Then

            ' There is no Published or Unpublished case here, so those filters fall to Case Else
            ' and export every non-deleted item.
            Select Case FilterItem
                Case "Enabled"
                    ' Without a keyword the queries read ProductMaster alone, so an item whose
                    ' group is missing from GroupMaster is still exported, unlike in the grid.
                    sSQL = "SELECT * from ProductMaster where Deleted = 0 and Status = 1 Order By Id Desc"
                Case "Disabled"
                    sSQL = "SELECT * from ProductMaster where Deleted = 0 and Status = 0 Order By Id Desc"
                Case "Product"
                    sSQL = "SELECT * from ProductMaster where Deleted = 0 and Type = 'Product' Order By Id Desc"
                Case "Service"
                    sSQL = "SELECT * from ProductMaster where Deleted = 0 and Type = 'Service' Order By Id Desc"
                Case Else
                    sSQL = "SELECT * from ProductMaster where Deleted = 0 ORDER BY ID DESC"
            End Select

        Else

            Select Case FilterItem
                Case "Enabled"
                    ' With a keyword, only group, brand and name are searched, fewer fields than
                    ' the grid uses. The columns named here must include every column the row loop
                    ' reads by name.
                    sSQL = "SELECT P.Id, P.Type, P.GroupName, P.Brand, P.ProductCode, P.ProductName, P.PrintName, P.UoM, P.OpeningStock, P.OpStockValue, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Description, P.ProductType, P.CessRate, P.PrintDesc, P.QuickSale, P.SerialTracking, P.PrintSerial, P.InternalProduct, P.PrintExpiry, P.SalePrice2, P.SalePrice3 from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and P.Status = 1 and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord) ORDER BY P.ID DESC"
                Case "Disabled"
                    sSQL = "SELECT P.Id, P.Type, P.GroupName, P.Brand, P.ProductCode, P.ProductName, P.PrintName, P.UoM, P.OpeningStock, P.OpStockValue, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Description, P.ProductType, P.CessRate, P.PrintDesc, P.QuickSale, P.SerialTracking, P.PrintSerial, P.InternalProduct, P.PrintExpiry, P.SalePrice2, P.SalePrice3 from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and P.Status = 0 and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord) ORDER BY P.ID DESC"
                Case "Product"
                    sSQL = "SELECT P.Id, P.Type, P.GroupName, P.Brand, P.ProductCode, P.ProductName, P.PrintName, P.UoM, P.OpeningStock, P.OpStockValue, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Description, P.ProductType, P.CessRate, P.PrintDesc, P.QuickSale, P.SerialTracking, P.PrintSerial, P.InternalProduct, P.PrintExpiry, P.SalePrice2, P.SalePrice3 from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Type = 'Product' and P.Deleted = 0 and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord) ORDER BY P.ID DESC"
                Case "Service"
                    sSQL = "SELECT P.Id, P.Type, P.GroupName, P.Brand, P.ProductCode, P.ProductName, P.PrintName, P.UoM, P.OpeningStock, P.OpStockValue, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Description, P.ProductType, P.CessRate, P.PrintDesc, P.QuickSale, P.SerialTracking, P.PrintSerial, P.InternalProduct, P.PrintExpiry, P.SalePrice2, P.SalePrice3 from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Type = 'Service' and P.Deleted = 0 and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord) ORDER BY P.ID DESC"
                Case Else
                    sSQL = "SELECT P.Id, P.Type, P.GroupName, P.Brand, P.ProductCode, P.ProductName, P.PrintName, P.UoM, P.OpeningStock, P.OpStockValue, P.PurchasePrice, P.SalePrice, P.MinSalePrice, P.MRP, P.HSN, P.IGSTRate, P.SaleDiscount, P.ReorderingLevel, P.Description, P.ProductType, P.CessRate, P.PrintDesc, P.QuickSale, P.SerialTracking, P.PrintSerial, P.InternalProduct, P.PrintExpiry, P.SalePrice2, P.SalePrice3 from ProductMaster P INNER JOIN GroupMaster G ON P.GroupName = G.Id LEFT OUTER JOIN BrandMaster B ON B.Id = P.Brand where P.Deleted = 0 and (G.GroupName like @SearchWord or B.BrandName like @SearchWord or P.ProductName like @SearchWord) ORDER BY P.ID DESC"
            End Select

        End If

        Try
            Using con As New SqlCeConnection(conString)

                Using cmd As New SqlCeCommand(sSQL, con)

                    ' The parameter is wrapped in % exactly as in the grid loader.
                    cmd.Parameters.AddWithValue("@SearchWord", "%" & SearchWord & "%")

                    Using sdp As New SqlCeDataAdapter(cmd)
                        sdp.Fill(newdt)

                    End Using

                End Using

            End Using
        Catch ex As Exception
            ' Only this query is guarded. A failure shows an error and no file is created.
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' An empty result from the query above is reported with this no-items message.
        If newdt.Rows.Count <= 0 Then
            Me.Cursor = Cursors.Default
            MessageBox.Show("Oops!! It seems that you do not have added any item!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ''''''''''''''''''''''''''''' GET BARCODE
        Dim BarcodeList As New DataTable
        ' All saved product barcodes are loaded once and matched to each item in memory inside the
        ' row loop.
        sSQL = "Select * FROM BarcodeAutoSaved WHERE AccountType = 'PRODUCT MASTER'"

        Using ConSql As New SqlCeConnection(conString)

            Using cmd As New SqlCeCommand(sSQL, ConSql)

                Using rd As New SqlCeDataAdapter(cmd)
                    rd.Fill(BarcodeList)
                End Using

            End Using

        End Using
        ''''''''''''''''''''''''''''''''''''''''''''''

        Dim ItemType As String = String.Empty 'ROW1
        ' Every holder below is assigned in both branches of its test on each pass of the row
        ' loop, and BarcodeId is reset per row, so no value carries over from one item to the
        ' next.
        Dim ItemCategory As String = String.Empty
        Dim ItemBrand As String = String.Empty
        Dim ItemCode As String = String.Empty
        Dim ItemName As String = String.Empty  'ROW5
        Dim PrintName As String = String.Empty
        Dim ItemUnit As String = String.Empty
        Dim OpeningStock As String = String.Empty
        Dim OpeningValue As String = String.Empty
        Dim PurchasePrice As String = String.Empty 'ROW10
        Dim SalePrice As String = String.Empty
        Dim MinSSalePrice As String = String.Empty
        Dim MRP As String = String.Empty
        Dim ItemHSN As String = String.Empty
        Dim ItemGST As String = String.Empty 'ROW15
        Dim SaleDiscount As String = String.Empty
        Dim ReorderLevel As String = String.Empty
        Dim ItemDescription As String = String.Empty
        Dim PrintDescription As String = String.Empty
        Dim DefaultQuickSale As String = String.Empty 'ROW20
        Dim EnableTracking As String = String.Empty
        Dim PrintSerial As String = String.Empty
        Dim NotForSaleItem As String = String.Empty

        Dim ProductType As String = String.Empty 'ROW25
        Dim Cess As String = String.Empty
        Dim PrintExpiry As String = String.Empty
        Dim SalePrice2 As String = String.Empty
        Dim SalePrice3 As String = String.Empty

        Dim BarcodeId As String = String.Empty

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' BIND THE TABLE
        Dim newdt2 As New DataTable
        ' LoadFromDataTable writes these by position from column A without headers, so this order
        ' must match the template's header row. Type lands in A, and the twenty-ninth column,
        ' SerialNo, lands in AC.
        newdt2.Columns.Add("Type", GetType(String))
        newdt2.Columns.Add("Group", GetType(String))
        newdt2.Columns.Add("Brand", GetType(String))
        newdt2.Columns.Add("ItemCode", GetType(String))
        newdt2.Columns.Add("ItemName", GetType(String))
        newdt2.Columns.Add("PrintName", GetType(String))
        newdt2.Columns.Add("Unit", GetType(String))
        newdt2.Columns.Add("OpeningStock", GetType(String))
        newdt2.Columns.Add("OpeningStockValue", GetType(String))
        newdt2.Columns.Add("PurchasePrice", GetType(String))
        newdt2.Columns.Add("SalePrice", GetType(String))
        newdt2.Columns.Add("MinSalePrice", GetType(String))
        newdt2.Columns.Add("MRP", GetType(String))
        newdt2.Columns.Add("HSN", GetType(String))
        newdt2.Columns.Add("GSTRate", GetType(String))
        newdt2.Columns.Add("SaleDiscount", GetType(String))
        newdt2.Columns.Add("ReorderLevel", GetType(String))
        newdt2.Columns.Add("Description", GetType(String))
        newdt2.Columns.Add("PrintDescription", GetType(String))
        newdt2.Columns.Add("OneClickSale", GetType(String))
        newdt2.Columns.Add("EnableTracking", GetType(String))
        newdt2.Columns.Add("PrintSerial", GetType(String))
        newdt2.Columns.Add("NotForSale", GetType(String))
        newdt2.Columns.Add("ProductType", GetType(String))
        newdt2.Columns.Add("CessRate", GetType(String))
        newdt2.Columns.Add("PrintExpiry", GetType(String))
        newdt2.Columns.Add("SalePrice2", GetType(String))
        newdt2.Columns.Add("SalePrice3", GetType(String))
        newdt2.Columns.Add("SerialNo", GetType(String))

        ' Type, GroupName, ProductName and PrintName are required. A null in any of them stops the
        ' whole export with no file written. Other fields fall back to an empty string or a fixed
        ' default.
        For Each row As DataRow In newdt.Rows
            If row.Item("Type") IsNot DBNull.Value Then
                ItemType = CType(row("Type"), String)
            Else
                Me.Cursor = Cursors.Default
                MessageBox.Show("Oops!! Invalid Data Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If row.Item("GroupName") IsNot DBNull.Value Then
                ' The stored group id is turned into its name with one lookup per exported row.
                ItemCategory = BillingData.GetGroupNameById(CType(row("GroupName"), String))
            Else
                Me.Cursor = Cursors.Default
                MessageBox.Show("Oops!! Invalid Data Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' A null or empty brand id exports as an empty cell without a lookup. Any other id is
            ' turned into the brand name.
            If row.Item("Brand") IsNot DBNull.Value Then
                If row.Item("Brand").ToString <> "" Then
                    ItemBrand = BillingData.GetBrandNameById(row.Item("Brand").ToString)
                Else
                    ItemBrand = ""
                End If
            Else
                ItemBrand = ""
            End If
            If row.Item("ProductCode") IsNot DBNull.Value Then
                ItemCode = row.Item("ProductCode").ToString()
            Else
                ItemCode = ""
            End If
            If row.Item("ProductName") IsNot DBNull.Value Then
                ItemName = row.Item("ProductName").ToString
            Else
                Me.Cursor = Cursors.Default
                MessageBox.Show("Oops!! Invalid Data Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If row.Item("PrintName") IsNot DBNull.Value Then
                PrintName = row.Item("PrintName").ToString
            Else
                Me.Cursor = Cursors.Default
                MessageBox.Show("Oops!! Invalid Data Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If row.Item("UoM") IsNot DBNull.Value Then
                ItemUnit = row.Item("UoM").ToString
            Else
                ItemUnit = ""
            End If
            If row.Item("OpeningStock") IsNot DBNull.Value Then
                OpeningStock = row.Item("OpeningStock").ToString
            Else
                OpeningStock = ""
            End If
            If row.Item("OpStockValue") IsNot DBNull.Value Then
                OpeningValue = row.Item("OpStockValue").ToString
            Else
                OpeningValue = ""
            End If
            If row.Item("PurchasePrice") IsNot DBNull.Value Then
                PurchasePrice = row.Item("PurchasePrice").ToString
            Else
                PurchasePrice = ""
            End If
            If row.Item("SalePrice") IsNot DBNull.Value Then
                SalePrice = row.Item("SalePrice").ToString
            Else
                SalePrice = ""
            End If
            If row.Item("MinSalePrice") IsNot DBNull.Value Then
                MinSSalePrice = row.Item("MinSalePrice").ToString
            Else
                MinSSalePrice = ""
            End If
            If row.Item("MRP") IsNot DBNull.Value Then
                MRP = row.Item("MRP").ToString
            Else
                MRP = ""
            End If
            If row.Item("HSN") IsNot DBNull.Value Then
                ItemHSN = row.Item("HSN").ToString
            Else
                ItemHSN = ""
            End If

            ' The sheet has one GST column, filled from IGSTRate. A missing rate exports as "0",
            ' not as blank.
            If row.Item("IGSTRate") IsNot DBNull.Value Then
                ItemGST = row.Item("IGSTRate").ToString
            Else
                ItemGST = "0"
            End If

            If row.Item("SaleDiscount") IsNot DBNull.Value Then
                SaleDiscount = row.Item("SaleDiscount").ToString
            Else
                SaleDiscount = ""
            End If
            If row.Item("ReorderingLevel") IsNot DBNull.Value Then
                ReorderLevel = row.Item("ReorderingLevel").ToString
            Else
                ReorderLevel = ""
            End If
            If row.Item("Description") IsNot DBNull.Value Then
                ItemDescription = row.Item("Description").ToString
            Else
                ItemDescription = ""
            End If
            ' A missing product type exports as "General".
            If row.Item("ProductType") IsNot DBNull.Value Then
                ProductType = row.Item("ProductType").ToString
            Else
                ProductType = "General"
            End If
            If row.Item("CessRate") IsNot DBNull.Value Then
                Cess = row.Item("CessRate").ToString
            Else
                Cess = ""
            End If
            ' Boolean flags export as "Y" or "N", and null counts as "N". A stored True becomes
            ' "Y".
            If row.Item("PrintDesc") IsNot DBNull.Value Then
                If CBool(row("PrintDesc")) = True Then
                    PrintDescription = "Y"
                Else
                    PrintDescription = "N"
                End If
            Else
                PrintDescription = "N"
            End If
            If row.Item("QuickSale") IsNot DBNull.Value Then
                If CBool(row("QuickSale")) = True Then
                    DefaultQuickSale = "Y"
                Else
                    DefaultQuickSale = "N"
                End If
            Else
                DefaultQuickSale = "N"
            End If
            If row.Item("SerialTracking") IsNot DBNull.Value Then
                If CBool(row("SerialTracking")) = True Then
                    EnableTracking = "Y"
                Else
                    EnableTracking = "N"
                End If
            Else
                EnableTracking = "N"
            End If
            If row.Item("PrintSerial") IsNot DBNull.Value Then
                If CBool(row("PrintSerial")) = True Then
                    PrintSerial = "Y"
                Else
                    PrintSerial = "N"
                End If
            Else
                PrintSerial = "N"
            End If
            ' InternalProduct fills the sheet's NotForSale column.
            If row.Item("InternalProduct") IsNot DBNull.Value Then
                If CBool(row("InternalProduct")) = True Then
                    NotForSaleItem = "Y"
                Else
                    NotForSaleItem = "N"
                End If
            Else
                NotForSaleItem = "N"
            End If
            If row.Item("PrintExpiry") IsNot DBNull.Value Then
                If CBool(row("PrintExpiry")) = True Then
                    PrintExpiry = "Y"
                Else
                    PrintExpiry = "N"
                End If
            Else
                PrintExpiry = "N"
            End If
            If row.Item("SalePrice2") IsNot DBNull.Value Then
                SalePrice2 = row.Item("SalePrice2").ToString
            Else
                SalePrice2 = ""
            End If
            If row.Item("SalePrice3") IsNot DBNull.Value Then
                SalePrice3 = row.Item("SalePrice3").ToString
            Else
                SalePrice3 = ""
            End If

            ' Reset per item, so an item with no saved barcode exports an empty cell.
            BarcodeId = String.Empty

            'Get barcode data
            For Each row2 As DataRow In BarcodeList.Rows
                ' A linear scan with no early exit. If two saved rows match the same product, the
                ' one later in the table is exported.
                If row("Id").ToString = row2("ProductId").ToString Then
                    BarcodeId = row2("BarcodeId").ToString
                End If
            Next

            ' The argument order must match the column order added above.
            newdt2.Rows.Add(ItemType, ItemCategory, ItemBrand, ItemCode, ItemName, PrintName, ItemUnit, OpeningStock, OpeningValue, PurchasePrice, SalePrice, MinSSalePrice, MRP, ItemHSN, ItemGST, SaleDiscount, ReorderLevel, ItemDescription, PrintDescription, DefaultQuickSale, EnableTracking, PrintSerial, NotForSaleItem, ProductType, Cess, PrintExpiry, SalePrice2, SalePrice3, BarcodeId)
        Next

        ' The template is read from the application folder and is never modified. Only the
        ' temporary copy is written to.
        Dim templatePath As String = My.Application.Info.DirectoryPath & "\ItemTemplate.xlsx"

        ' The temporary folder is deleted and recreated for each export. That guarantees
        ' File.Copy, which does not overwrite, finds no earlier copy at the target.
        Dim TempPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia\ExportData")

        Try
            'Create directory
            If Directory.Exists(TempPath) = False Then
                Directory.CreateDirectory(TempPath)
            Else
                'Delete directory
                Directory.Delete(TempPath, True)
                'Create directory
                Directory.CreateDirectory(TempPath)
            End If

            ' The copy keeps the template's file name inside the fresh folder.
            TempPath &= "\ItemTemplate.xlsx"

            ' A missing template stops the export with a message, after the temporary folder has
            ' been recreated.
            If File.Exists(templatePath) = True Then
                Try
                    File.Copy(templatePath, TempPath)
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Unable to create temporary file!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            Else
                Me.Cursor = Cursors.Default
                MessageBox.Show("Source master file not available!! Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Unable to create temporary file!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' Errors from opening the package, filling the sheet, the dialog or the write all land in
        ' the generic message below.
        Try

            'Open the copied template file
            Dim existingFile As New FileInfo(TempPath)

            'open and read the existing file
            Dim XL As New ExcelPackage(existingFile)


            'get the first worksheet in the workbook
            Dim newworksheet As ExcelWorksheet = XL.Workbook.Worksheets.First

            'Bind data from datatable to worksheet, starting below the header row
            newworksheet.Cells("A2").LoadFromDataTable(newdt2, False)

            'file path to save excel
            Dim SFD As New SaveFileDialog
            ' Only the base name is set. The first filter adds the .xlsx extension.
            SFD.FileName = "Product_Master_Data"
            SFD.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            SFD.FilterIndex = 1


            ' If the user cancels the dialog, nothing is saved, the cursor is reset and the
            ' package is disposed.
            If (SFD.ShowDialog = DialogResult.OK) Then

                'create excel file
                Dim fs As FileStream = File.Create(SFD.FileName)
                ' File.Create makes or empties the target and is closed at once. WriteAllBytes
                ' then writes the whole workbook into it.
                fs.Close()

                'write data in the file
                File.WriteAllBytes(SFD.FileName, XL.GetAsByteArray())

                'close the file to avoid memory leaks
                fs.Dispose()

                'open excel file
                Me.Cursor = Cursors.Default
                ' Opens the saved workbook with whatever program the system associates with the
                ' file.
                Process.Start(SFD.FileName)

            End If

            'Set cursor as default arrow
            Me.Cursor = Cursors.Default

            'Dispose
            newworksheet.Dispose()
            ' The package holds the temporary copy open and is disposed on the success and cancel
            ' paths.
            XL.Dispose()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' The message text comes from InvoicePrinter2's shared generic error string.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


        'Set cursor as default arrow
        Me.Cursor = Cursors.Default

    End Sub

#End Region

    ''' <summary>
    ''' The mask label lies over the keyword box as a placeholder, so a click on it passes focus to
    ''' the box.
    ''' </summary>
    Private Sub SearchMaskLabel_Click(sender As Object, e As EventArgs) Handles SearchMaskLabel.Click
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' The placeholder shows only while the box is completely empty. A single space hides it,
    ''' although RefreshItems trims that space away before searching.
    ''' </summary>
    Private Sub KeywordTextBox_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        If KeywordTextBox.Text = "" Then
            SearchMaskLabel.Visible = True
        Else
            SearchMaskLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same entry point as Enter in the keyword box and the filter change.
    ''' </summary>
    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        RefreshItems()
    End Sub

    ''' <summary>
    ''' Bulk soft delete: one right check, one confirmation and one passcode up front. DeleteItem
    ''' then runs for each checked row with CheckListGroupDeletion False, which skips the per-item
    ''' prompts.
    ''' </summary>
    Private Sub DeleteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        'Check for permission
        If UserRights.IsAllowed("item_master", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        ' Any answer other than No goes ahead, and the default button is No. The String.Format
        ' text has no placeholder, so its extra argument is not used.
        If MessageBox.Show(String.Format("Are you sure to delete selected item(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

            'Check Edition
            If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
                Dim frmpass As New PasscodeForm
                If frmpass.ShowDialog() <> DialogResult.OK Then
                    'Execution cancel
                    Exit Sub
                End If
            End If

            ' Moving the current cell ends any pending edit, so a check box ticked just before
            ' clicking is committed before cell 0 is read.
            ItemGrid.CurrentCell = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(1)
            ItemGrid.ClearSelection()

            'Set cursor as hourglass
            Me.Cursor = Cursors.WaitCursor

            ' DeletedCount counts rows actually deleted, while TotalCount counts checked rows.
            ' With 5 checked and 2 in use, TotalCount is 5 and the message reports 3 deleted.
            DeletedCount = 0
            Dim TotalCount As Integer = 0
            Dim UniqueId1 As String = String.Empty

            For Each row As DataGridViewRow In ItemGrid.Rows
                If Convert.ToBoolean(row.Cells(0).Value) = True Then
                    UniqueId1 = row.Cells(19).Value.ToString()
                    DeleteItem(UniqueId1, row.Cells(5).Value.ToString(), False)
                    TotalCount += 1
                End If
            Next

            'Set cursor as default arrow
            Me.Cursor = Cursors.Default


            ' With nothing checked this message appears only after the confirmation and the
            ' passcode.
            If TotalCount <= 0 Then
                MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            'Result
            If DeletedCount >= 0 Then
                ' The grid is reloaded once after the loop, whatever the count.
                MessageBox.Show(DeletedCount & " item(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                RefreshItems()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets Status to True for every checked row, under the Update right. A failure stops the loop
    ''' and reports how many rows were already enabled.
    ''' </summary>
    Private Sub EnableLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles EnableLink.LinkClicked
        'Check for permission
        If UserRights.IsAllowed("item_master", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to enable selected item(s)?" & System.Environment.NewLine & System.Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

            ' As in the bulk delete, this commits a just-ticked check box before cell 0 is read.
            ItemGrid.CurrentCell = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(1)
            ItemGrid.ClearSelection()

            Dim TotalCount As Integer = 0
            Dim UniqueId1 As String = String.Empty

            Me.Cursor = Cursors.WaitCursor

            ' The same statement serves enable and disable. Only the value bound to @Status
            ' differs.
            Dim SqlScript As String = "UPDATE ProductMaster SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

            For Each row As DataGridViewRow In ItemGrid.Rows

                ' Each checked row gets its own connection and transaction. A failure part way
                ' leaves the rows before it changed, reports their count and reloads the grid.
                If Convert.ToBoolean(row.Cells(0).Value) = True Then
                    UniqueId1 = row.Cells(19).Value.ToString()

                    Using Con As New SqlCeConnection(conString)
                        Con.Open()

                        Dim SqlceTransaction As SqlCeTransaction = Con.BeginTransaction()

                        Using CMD As New SqlCeCommand()
                            With CMD
                                .Transaction = SqlceTransaction
                                .Connection = Con
                                .CommandType = CommandType.Text
                                .CommandText = SqlScript
                                .Parameters.AddWithValue("@Id", UniqueId1)
                                ' True is the Status value that the Enabled filter and the enabled
                                ' count treat as enabled.
                                .Parameters.AddWithValue("@Status", True)
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                                Try
                                    CMD.ExecuteNonQuery()
                                    SqlceTransaction.Commit(CommitMode.Immediate)
                                    Con.Close()
                                    ' Counted only after the commit, so the count reported on
                                    ' failure matches the rows already saved.
                                    TotalCount += 1
                                Catch ex As Exception

                                    Try
                                        SqlceTransaction.Rollback()
                                    Catch ex2 As Exception
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Item Search Enable RB")
                                        Me.Cursor = Cursors.Default
                                        MessageBox.Show("Something Wrong Happened!! " & TotalCount & " item(s) enabled. Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        ' If the third of four checked rows fails, the message
                                        ' reports 2 enabled and the grid reloads to show them.
                                        If TotalCount > 0 Then RefreshItems()
                                        Exit Sub
                                    End Try

                                    If ConnectionSqlCe.State = ConnectionState.Open Then
                                        ConnectionSqlCe.Close()
                                    End If

                                    'Logging
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Item Search Enable")
                                    Me.Cursor = Cursors.Default
                                    MessageBox.Show("Something Wrong Happened!! " & TotalCount & " item(s) enabled. Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    If TotalCount > 0 Then RefreshItems()
                                    Exit Sub
                                End Try

                            End With
                        End Using

                    End Using

                End If
            Next

            Me.Cursor = Cursors.Default

            ' A count of zero means no row was checked, because any failure exits earlier.
            If TotalCount > 0 Then
                MessageBox.Show(TotalCount & " item(s) enabled successfully!!")
                'Reload grid
                RefreshItems()
            Else
                MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets Status to False for the checked rows. It has the same right, confirmation, per-row
    ''' transaction and reporting as EnableLink_LinkClicked.
    ''' </summary>
    Private Sub DisableLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DisableLink.LinkClicked
        'Check for permission
        If UserRights.IsAllowed("item_master", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to disable selected item(s)?" & System.Environment.NewLine & System.Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

            ItemGrid.CurrentCell = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(1)
            ItemGrid.ClearSelection()

            Me.Cursor = Cursors.WaitCursor

            Dim TotalCount As Integer = 0
            Dim UniqueId1 As String = String.Empty

            Dim SqlScript As String = "UPDATE ProductMaster SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

            For Each row As DataGridViewRow In ItemGrid.Rows

                ' Each checked row is written in its own connection and transaction, so rows
                ' before a failure stay disabled.
                If Convert.ToBoolean(row.Cells(0).Value) = True Then
                    UniqueId1 = row.Cells(19).Value.ToString()

                    Using Con As New SqlCeConnection(conString)
                        Con.Open()

                        Dim SqlceTransaction As SqlCeTransaction = Con.BeginTransaction()

                        Using CMD As New SqlCeCommand()
                            With CMD
                                .Transaction = SqlceTransaction
                                .Connection = Con
                                .CommandType = CommandType.Text
                                .CommandText = SqlScript
                                .Parameters.AddWithValue("@Id", UniqueId1)
                                ' False is the Status value counted as disabled and shown by the
                                ' Disabled filter.
                                .Parameters.AddWithValue("@Status", False)
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                                Try
                                    CMD.ExecuteNonQuery()
                                    SqlceTransaction.Commit(CommitMode.Immediate)
                                    Con.Close()
                                    ' Counted only after the commit, so the count reported on
                                    ' failure matches the rows already saved.
                                    TotalCount += 1
                                Catch ex As Exception
                                    Try
                                        SqlceTransaction.Rollback()
                                    Catch ex2 As Exception
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Item Search Disable RB")
                                        Me.Cursor = Cursors.Default
                                        MessageBox.Show("Something Wrong Happened!! " & TotalCount & " item(s) disabled. Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        If TotalCount > 0 Then RefreshItems()
                                        Exit Sub
                                    End Try

                                    If ConnectionSqlCe.State = ConnectionState.Open Then
                                        ConnectionSqlCe.Close()
                                    End If

                                    'Logging
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Item Search Disable")
                                    Me.Cursor = Cursors.Default
                                    MessageBox.Show("Something Wrong Happened!! " & TotalCount & " item(s) disabled. Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    If TotalCount > 0 Then RefreshItems()
                                    Exit Sub
                                End Try

                            End With
                        End Using

                    End Using

                End If
            Next

            'Set cursor as default arrow
            Me.Cursor = Cursors.Default

            If TotalCount > 0 Then
                MessageBox.Show(TotalCount & " item(s) disabled successfully!!")
                'Reload grid
                RefreshItems()
            Else
                MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Toggles the check on every row. The select-all handler is detached around the call, so the
    ''' Checked change made inside SetCheckBox does not run SetCheckBox a second time and undo the
    ''' toggle.
    ''' </summary>
    Private Sub SelectLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectLink.LinkClicked
        ItemGrid.CurrentCell = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(1)
        ItemGrid.ClearSelection()
        RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
        SetCheckBox()
        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' CheckStat, not the box's own state, decides the direction. When it is False every row is
    ''' checked, otherwise every row is cleared, and the box and CheckStat are then brought into
    ''' line.
    ''' </summary>
    Private Sub SetCheckBox()
        Dim i As Integer

        If CheckStat = False Then
            For i = 0 To ItemGrid.RowCount - 1
                ' The check-box column is addressed here by its name, SelectAll. Elsewhere it is
                ' read by index as cell 0.
                ItemGrid.Rows(i).Cells("SelectAll").Value = True
            Next
            CheckStat = True
            SelectCheckBox.Checked = True
        Else
            For i = 0 To ItemGrid.RowCount - 1
                ItemGrid.Rows(i).Cells("SelectAll").Value = False
            Next
            SelectCheckBox.Checked = False
            CheckStat = False
        End If
    End Sub

    ''' <summary>
    ''' A user tick first sets Checked to True. SetCheckBox then assigns True again, which raises no
    ''' further event, so one pass toggles every row.
    ''' </summary>
    Private Sub SelectCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectCheckBox.CheckedChanged
        ' Moving the current cell commits any check box edit still in progress before the rows are
        ' rewritten.
        ItemGrid.CurrentCell = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(1)
        ItemGrid.ClearSelection()
        SetCheckBox()
    End Sub

    ''' <summary>
    ''' The grid reuses the same editing TextBox across edits. Removing the handler before adding it
    ''' keeps exactly one subscription. Check-box cells have no editing control, so this event does
    ''' not fire for them.
    ''' </summary>
    Private Sub ItemGrid_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles ItemGrid.EditingControlShowing
        Dim tb As TextBox = CType(e.Control, TextBox)
        RemoveHandler tb.KeyPress, AddressOf ColumnPrice_KeyPress
        AddHandler tb.KeyPress, AddressOf ColumnPrice_KeyPress
    End Sub

    ''' <summary>
    ''' Applied to every text edit, but it filters keystrokes only when the last clicked column is
    ''' 9. Other columns accept any key.
    ''' </summary>
    Private Sub ColumnPrice_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim tb As TextBox = CType(sender, TextBox)

        ' Only column 9 is filtered. It accepts digits, control keys such as Backspace, and a
        ' single decimal point. The last test stops a third decimal digit once the caret is after
        ' the point. In "12.50" the point is at index 2 and 5 - 2 = 3, so a further digit after it
        ' is rejected, while digits before the point are still allowed.
        If IsFilteredColumnIndex = 9 Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso (e.KeyChar <> ".") Then
                e.Handled = True
                Exit Sub
            End If
            ' A second point is refused even when the existing point is selected to be typed over.
            If tb.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If tb.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso tb.SelectionStart > tb.Text.IndexOf(".") AndAlso (tb.Text.Length - tb.Text.IndexOf(".")) = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves an edited cell to SalePrice once editing ends. The value captured in CellBeginEdit is
    ''' kept in Tag. Any column other than 0 that reaches the save is written as SalePrice, so only
    ''' the price column is expected to be editable.
    ''' </summary>
    Private Sub ItemGrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles ItemGrid.CellEndEdit
        If e.ColumnIndex = 0 Then
            Exit Sub
        End If

        'Check if value was nothing
        If ItemGrid.CurrentCell.Value Is DBNull.Value Then
            ItemGrid.CurrentCell.Value = ItemGrid.CurrentCell.Tag
            Exit Sub
        ElseIf ItemGrid.CurrentCell.Value = Nothing And Not (ItemGrid.CurrentCell.Value = 0) Then
            ItemGrid.CurrentCell.Value = ItemGrid.CurrentCell.Tag
            Exit Sub
        Else

            ' An unchanged value is not saved. If a price is opened as 150 and left as 150, no
            ' update runs.
            If ItemGrid.CurrentCell.Tag = ItemGrid.CurrentCell.Value Then
                Exit Sub
            Else

                ' Tag is cleared before the write so it does not hold a stale pre-edit value.
                ItemGrid.CurrentCell.Tag = Nothing

                ' The text is passed through as typed. The key filter only allows digits, one
                ' point and two decimals.
                Dim price As String = CStr(ItemGrid.CurrentCell.Value)

                Dim sqlscript As String = "Update ProductMaster set SalePrice = @SalePrice, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"

                Using con As New SqlCeConnection(conString)
                    con.Open()

                    Dim SqlceTransaction As SqlCeTransaction = con.BeginTransaction()

                    Using cmd As New SqlCeCommand()
                        With cmd
                            .Transaction = SqlceTransaction
                            .Connection = con
                            .CommandType = CommandType.Text
                            .CommandText = sqlscript
                            ' The id comes from cell 19 of the edited row.
                            .Parameters.AddWithValue("@Id", ItemGrid.Rows(e.RowIndex).Cells(19).Value.ToString)

                            ' An empty string is stored as "0".
                            If price = "" Then
                                .Parameters.AddWithValue("@SalePrice", "0")
                            Else
                                .Parameters.AddWithValue("@SalePrice", price)
                            End If

                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                            ' A successful save shows no message and does not reload. The edited
                            ' cell already shows the new value.
                            SqlceTransaction.Commit(CommitMode.Immediate)
                            con.Close()
                        Catch ex As Exception

                            Try
                                SqlceTransaction.Rollback()
                            Catch ex2 As Exception

                                'Logging
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Item Search Price RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If ConnectionSqlCe.State = ConnectionState.Open Then
                                ConnectionSqlCe.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            'Logging
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Item Search Price")
                            Exit Sub
                        End Try

                    End Using

                End Using

            End If

        End If

    End Sub

    ''' <summary>
    ''' Stores the current value in the cell's Tag, which CellEndEdit uses to restore or compare.
    ''' </summary>
    Private Sub ItemGrid_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles ItemGrid.CellBeginEdit
        ItemGrid.CurrentCell.Tag = ItemGrid.CurrentCell.Value
    End Sub

    ''' <summary>
    ''' When the dashboard's hover option is on, pointing at a cell shows that item's stock. This
    ''' also overwrites _selectedItemId, which the context menu's Details item reads.
    ''' </summary>
    Private Sub ItemGrid_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles ItemGrid.CellMouseEnter
        If My.Forms.DashboardForm.ShowRecordInfoMouseHover = True Then
            If e.RowIndex >= 0 Then
                Dim xPos As Integer = MousePosition.X - Me.Location.X - 5
                Dim yPos As Integer = MousePosition.Y - Me.Location.Y - 23
                Dim PopupLocation As New Point(xPos, yPos)

                ' The check-box and price columns show no popup. Any popup already open is hidden.
                If (e.ColumnIndex <> 0) And (e.ColumnIndex <> 9) Then
                    _selectedItemId = ItemGrid.Rows(e.RowIndex).Cells(19).Value.ToString()
                    InfoPanel.Location = New Point(xPos, yPos)

                    ' Runs a stock lookup every time the pointer enters a new cell of the row.
                    Dim totalstock As Decimal = BillingData.GetItemStockBalance(_selectedItemId)


                    ' The value equals its Int32 conversion only when it is a whole number. A
                    ' stock of 1500 shows as 1,500, and 12.5 shows as 12.50.
                    If totalstock = Convert.ToInt32(totalstock) Then
                        TotalLabel.Text = "Available Stock : " & totalstock.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        TotalLabel.Text = "Available Stock : " & totalstock.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If


                    InfoPanel.Visible = True
                Else
                    InfoPanel.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the checked items to OnlineStoreItems in one transaction on the form-level connection.
    ''' Items that already have a live store row are skipped. The loop stops once the store item
    ''' count reaches its limit.
    ''' </summary>
    Private Sub AddToStoreLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AddToStoreLink.LinkClicked

        'Check for permission
        If UserRights.IsAllowed("online_store_item", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        ' Refused up front under the Published filter, where every listed item already has a live
        ' store row.
        If FilterComboBox.SelectedItem = "Published" Then
            MessageBox.Show("Selected items are already published.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The default button is No. Any other answer carries on.
        If MessageBox.Show(String.Format("Are you sure to add selected item(s) to online store?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

            ' Moving the current cell commits a just-ticked check box before cell 0 is read.
            ItemGrid.CurrentCell = ItemGrid.Rows(ItemGrid.CurrentCell.RowIndex).Cells(1)
            ItemGrid.ClearSelection()

            Me.Cursor = Cursors.WaitCursor

            Dim successitems As Integer = 0
            Dim UniqueId1 As String = String.Empty

            Dim sSQLGet, sSQLCheck As String
            sSQLGet = "Select * from ProductMaster where Id = @Id"
            sSQLCheck = "Select Id from OnlineStoreItems where ItemId = @Id and Deleted = 0"

            Dim sSQLNew As String
            sSQLNew = "INSERT INTO OnlineStoreItems (ItemId, ItemName, StoreItemName, Unit, SalePrice, MRP, ShowDiscountIn, HotDeal, OutofStock, AskPrice, Enabled, Sync, Category, ItemCode, ImageUpdated, Description, ImageAvailable, CreatedBy, CreatedOn, Brand) "
            sSQLNew &= "VALUES (@ItemId, @ItemName, @StoreItemName, @Unit, @SalePrice, @MRP, @ShowDiscountIn, @HotDeal, @OutofStock, @AskPrice, @Enabled, @Sync, @Category, @ItemCode, @ImageUpdated, @Description, @ImageAvailable, @CreatedBy, @CreatedOn, @Brand)"

            Dim ItemExist As Boolean = False

            ' The shared connection is closed if it was left open and then reopened, so the
            ' transaction starts on a fresh connection.
            If ConnectionSqlCe.State = ConnectionState.Open Then
                ConnectionSqlCe.Close()
            End If
            Call ConnectionSqlCe.Open()

            Dim Sqltransaction As SqlCeTransaction
            ' A single transaction covers every insert from this click. Nothing is saved until the
            ' commit after the loop.
            Sqltransaction = ConnectionSqlCe.BeginTransaction

            Dim reader As SqlCeDataReader

            For Each row As DataGridViewRow In ItemGrid.Rows

                ' Checked against the limit before each grid row, ticked or not. When the limit is
                ' reached the loop ends and the inserts made so far are still committed.
                If AppUtilities.GetOnlineStoreItemCount(0) >= AppUtilities.GetOnlineStoreItemLimit(0) Then
                    Exit For
                End If

                ' Reset per row, so a skip decided for one item never carries to the next.
                ItemExist = False

                If Convert.ToBoolean(row.Cells(0).Value) = True Then

                    UniqueId1 = row.Cells(19).Value.ToString()

                    'CHECK ITEM EXIST OR NOT
                    Using CMD2 As New SqlCeCommand()

                        CMD2.Transaction = Sqltransaction
                        CMD2.Connection = ConnectionSqlCe
                        CMD2.CommandText = sSQLCheck
                        CMD2.Parameters.AddWithValue("@Id", UniqueId1)
                        ' Looks for a live store row for this item. The reader is closed before
                        ' the product lookup reuses the same variable.
                        reader = CMD2.ExecuteReader()

                        ' An item already in the store is skipped and not counted.
                        If reader.Read Then
                            ItemExist = True
                        End If
                        reader.Close()
                    End Using

                    If ItemExist = False Then
                        'Add to online store
                        'Get item details by id
                        Using CMD As New SqlCeCommand()

                            CMD.Transaction = Sqltransaction
                            CMD.Connection = ConnectionSqlCe
                            CMD.CommandText = sSQLGet
                            CMD.Parameters.AddWithValue("@Id", UniqueId1)
                            ' A product id with no ProductMaster row is skipped silently.
                            reader = CMD.ExecuteReader()

                            If reader.Read Then
                                Using CMDInsert As New SqlCeCommand()

                                    With CMDInsert
                                        .Transaction = Sqltransaction
                                        .Connection = ConnectionSqlCe
                                        .CommandType = CommandType.Text
                                        .CommandText = sSQLNew
                                        .Parameters.AddWithValue(("@ItemId"), UniqueId1)
                                        ' Both names start as the product name.
                                        .Parameters.AddWithValue(("@ItemName"), (reader("ProductName")).ToString)
                                        .Parameters.AddWithValue(("@StoreItemName"), (reader("ProductName")).ToString)
                                        If reader("Brand") IsNot DBNull.Value Then
                                            ' Brand and category are stored as looked-up names,
                                            ' not as the ids that ProductMaster holds.
                                            .Parameters.AddWithValue("@Brand", BillingData.GetBrandNameById(reader("Brand").ToString))
                                        Else
                                            .Parameters.AddWithValue("@Brand", System.DBNull.Value)
                                        End If

                                        If reader("UoM") IsNot DBNull.Value Then
                                            .Parameters.AddWithValue("@Unit", (reader("UoM")).ToString)
                                        Else
                                            .Parameters.AddWithValue("@Unit", DBNull.Value)
                                        End If

                                        If reader("SalePrice") IsNot DBNull.Value Then
                                            ' Amounts go through AppUtilities.FormatAmount before
                                            ' they are stored, and a null amount stays null.
                                            .Parameters.AddWithValue("@SalePrice", AppUtilities.FormatAmount(CDec(reader("SalePrice").ToString)))
                                        Else
                                            .Parameters.AddWithValue("@SalePrice", System.DBNull.Value)
                                        End If

                                        If reader("MRP") IsNot DBNull.Value Then
                                            .Parameters.AddWithValue("@MRP", AppUtilities.FormatAmount(CDec(reader("MRP").ToString)))
                                        Else
                                            .Parameters.AddWithValue("@MRP", System.DBNull.Value)
                                        End If

                                        If reader("GroupName") IsNot DBNull.Value Then
                                            .Parameters.AddWithValue("@Category", BillingData.GetGroupNameById(reader("GroupName").ToString))
                                        Else
                                            .Parameters.AddWithValue("@Category", System.DBNull.Value)
                                        End If

                                        If reader("ProductCode") IsNot DBNull.Value Then
                                            .Parameters.AddWithValue("@ItemCode", reader("ProductCode").ToString)
                                        Else
                                            .Parameters.AddWithValue("@ItemCode", System.DBNull.Value)
                                        End If

                                        If reader("Description") IsNot DBNull.Value Then
                                            .Parameters.AddWithValue("@Description", reader("Description").ToString)
                                        Else
                                            .Parameters.AddWithValue("@Description", System.DBNull.Value)
                                        End If

                                        ' Fixed settings for every new store row: enabled and
                                        ' marked for sync, with the other flags off.
                                        .Parameters.AddWithValue("@ShowDiscountIn", 2)
                                        .Parameters.AddWithValue("@HotDeal", False)
                                        .Parameters.AddWithValue("@OutofStock", False)
                                        .Parameters.AddWithValue("@AskPrice", False)
                                        .Parameters.AddWithValue("@ImageAvailable", False)
                                        .Parameters.AddWithValue("@ImageUpdated", False)
                                        ' Marked for sync, which matches the closing message
                                        ' asking the user to sync the online store.
                                        .Parameters.AddWithValue("@Sync", True)
                                        .Parameters.AddWithValue("@Enabled", True)

                                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                    End With

                                    Try
                                        CMDInsert.ExecuteNonQuery()
                                        ' Counts inserts made in the open transaction. They are
                                        ' not yet saved.
                                        successitems += 1
                                    Catch ex As Exception
                                        Try
                                            ' A rollback undoes every insert from this click, not
                                            ' just the one that failed. If three items were
                                            ' inserted and the fourth fails, none of them remain
                                            ' and no count is shown.
                                            Sqltransaction.Rollback()
                                        Catch ex2 As Exception
                                            'Error found
                                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Search OOA Item RB")
                                            ConnectionSqlCe.Close()
                                            Me.Cursor = Cursors.Default
                                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Sub
                                        End Try

                                        If ConnectionSqlCe.State = ConnectionState.Open Then
                                            ConnectionSqlCe.Close()
                                        End If

                                        'Error found
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Search OOA Item")
                                        Me.Cursor = Cursors.Default
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub

                                    End Try

                                End Using

                            End If

                            ' Closed whether or not the product row was found, so the next row's
                            ' check can run its reader.
                            reader.Close()

                        End Using
                    End If

                End If
            Next

            ' Every insert from the loop is saved here in one step and flushed to the file at
            ' once.
            Sqltransaction.Commit(CommitMode.Immediate)

            If ConnectionSqlCe.State = ConnectionState.Open Then
                ConnectionSqlCe.Close()
            End If

            Me.Cursor = Cursors.Default

            ' Zero covers three cases: nothing ticked, every ticked item already in the store, or
            ' the limit reached before the first insert. The message lists all three.
            If successitems > 0 Then
                MessageBox.Show(successitems & " item(s) added successfully to online store!!" & System.Environment.NewLine & System.Environment.NewLine & "You need to sync online store after adding items.")
                'Reload grid
                RefreshItems()
            Else
                MessageBox.Show("Oops!! Unable to execute this command." & System.Environment.NewLine & System.Environment.NewLine & "Possible Reasons: " & System.Environment.NewLine & "1. No item(s) is selected for publishing." & System.Environment.NewLine & "2. Selected item(s) are already published." & System.Environment.NewLine & "3. Online store product listing limit exceeded.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
    End Sub

End Class
