' Sets up the billing screen when it loads, then lets the user browse products by group or by
' search and add them to the bill. OnFormLoad defines the columns of the shared in-memory tables,
' sets the order type and invoice layout, and prices the product table. It then fills the group
' tiles and the table and waiter lists, and reads the print flags. _productTable is the single
' source for group counts, group browsing and search, so it must be filled and priced before
' LoadGroups runs. Clicking a group tile or running a search refills _itemsTable, which OrderGrid
' shows; clicking an item tile asks for a quantity and passes the item to AddItemToBill.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Views.Tile.ViewInfo
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors

Partial Public Class BillingForm
    Inherits Form

    Friend WithEvents LogoPictureBox As PictureBox
    Friend WithEvents BannerPictureBox As PictureBox
    Friend WithEvents TableContextMenu As ContextMenuStrip
    Friend WithEvents ClearTableMenuItem As ToolStripMenuItem
    Friend WithEvents SwapTableMenuItem As ToolStripMenuItem
    Friend WithEvents AdditionalDiscountMenuItem As ToolStripMenuItem
    Friend WithEvents SwitchToGstMenuItem As ToolStripMenuItem
    Friend WithEvents SwitchToNonGstMenuItem As ToolStripMenuItem
    Friend WithEvents BackgroundPrintWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ConvertToBillOfSupplyMenuItem As ToolStripMenuItem

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ButtonIconOne.BackgroundImage = CType(ImageResources.ResourceManager.GetObject(AppInfo.LogoResourceName), Image)
        ButtonIconOne.Location = New Point(5, 3)
        ' Column setup must come first because later steps and bill handling write rows by column
        ' name; each Init routine adds columns and so must run only once, since adding a
        ' same-named column again throws DuplicateNameException.
        InitProductColumns()
        InitCartColumns()
        InitTaxColumns()
        InitKitchenColumns()
        ApplyOrderTypeLayout()
        ' ApplyProductPricing runs before LoadGroups because the per-group item counts are
        ' computed from _productTable.
        ApplyProductPricing()
        LoadGroups()
        LoadTableList()
        LoadWaiterList()
        ItemSearchBox.Focus()
        LoadPrintSettings()

        Dim topItems As New DataTable
        Dim query As String = String.Empty
        query = "SELECT top 100 Id, ProductName, SalePrice, ItemImage, MRP, SaleDiscount from ProductMaster"
        Using conOpen = New SqlCeConnection(_connectionString)
            Using Cmd = New SqlCeCommand(query, conOpen)
                Using da = New SqlCeDataAdapter(Cmd)
                    topItems = New DataTable
                    da.Fill(topItems)
                End Using
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Loads the product and kitchen lookup tables and rewrites each product's SalePrice as its net
    ''' selling price. With the price list option on, a non-empty price from GetProductPrices
    ''' replaces the stored price, and its MRP field replaces or clears MRP. SaleDiscount is then
    ''' read as a percentage of that price. For example, price 200 with discount 10 gives an offer
    ''' of 20.00 and a stored SalePrice of "180.00".
    ''' </summary>
    Private Sub ApplyProductPricing()
        _productTable = BillingData.LoadLookupTable("newrestroproducts")
        _kitchenTable = BillingData.LoadLookupTable("restrokitchen")
        Dim tempcost As Decimal
        tempcost = 0
        Dim MRP As String = String.Empty
        Dim offer As Decimal
        offer = 0
        Dim i As Integer = 0
        ' The counter i runs alongside the For Each, so Rows(i) is the same row as v; the per-row
        ' variables are reset at the top of every pass so no value carries over.
        For Each v As DataRow In _productTable.Rows
            offer = 0
            tempcost = 0
            MRP = String.Empty
            tempcost = Val(v("SalePrice"))

            If v("MRP") IsNot DBNull.Value Then
                MRP = v("MRP").ToString
            End If

            If My.Forms.DashboardForm.UseProductPriceList = True Then
                Dim ProdDet() As String = BillingData.GetProductPrices(v("Id"))
                ' Index 2 holds the list price and index 0 the list MRP. An empty list price
                ' leaves the table's own price and MRP unchanged.
                If ProdDet(2) <> String.Empty Then
                    If ProdDet(0) <> String.Empty Then
                        MRP = ProdDet(0)
                    Else
                        MRP = String.Empty
                    End If
                    tempcost = ProdDet(2)
                End If
            End If

            If v("SaleDiscount") IsNot DBNull.Value Then
                If v("SaleDiscount").ToString <> "" Then
                    offer = Val(v("SaleDiscount"))
                    ' A zero or negative discount, or a non-positive price, means no offer, so the
                    ' price is never reduced below what the discount rule allows.
                    If offer > 0 And tempcost > 0 Then
                        offer = (tempcost * offer) / 100
                        offer = Math.Round(offer, 2)
                    Else
                        offer = 0
                    End If
                End If
            End If

            'item price after deducting offer
            tempcost = tempcost - offer
            _productTable.Rows(i).Item("SalePrice") = Format(tempcost, "0.00")

            ' An empty MRP leaves the stored MRP cell untouched rather than overwriting it with an
            ' empty string.
            If MRP <> String.Empty Then
                _productTable.Rows(i).Item("MRP") = MRP
            End If

            i = i + 1
        Next
    End Sub

    ''' <summary>
    ''' Defines the display columns of _itemsTable. LoadItems replaces this table with a projection
    ''' of the matching products whenever there are results.
    ''' </summary>
    Private Sub InitProductColumns()
        _itemsTable.Columns.Add("Id", GetType(Integer))
        _itemsTable.Columns.Add("ProductName", GetType(String))
        _itemsTable.Columns.Add("SerialNo", GetType(String))
        _itemsTable.Columns.Add("SalePrice", GetType(String))
        _itemsTable.Columns.Add("MRP", GetType(String))
        _itemsTable.Columns.Add("Discount", GetType(String))
        _itemsTable.Columns.Add("ItemImage", GetType(Image))
    End Sub

    ''' <summary>
    ''' Defines the bill lines table. Prices used in arithmetic (SalePrice, FinalSalePrice,
    ''' OrgSalePrice) are Decimal, while quantity, total and tax rates are kept as strings. The
    ''' image columns hold the row and button pictures shown in the cart grid.
    ''' </summary>
    Private Sub InitCartColumns()
        BillItems.Columns.Add("Id", GetType(Integer))
        BillItems.Columns.Add("ItemId", GetType(Integer))
        BillItems.Columns.Add("ItemName", GetType(String))
        BillItems.Columns.Add("UoM", GetType(String))
        BillItems.Columns.Add("Qty", GetType(String))
        BillItems.Columns.Add("SalePrice", GetType(Decimal))
        BillItems.Columns.Add("TotalPrice", GetType(String))
        BillItems.Columns.Add("CgstRate", GetType(String))
        BillItems.Columns.Add("SgstRate", GetType(String))
        BillItems.Columns.Add("IgstRate", GetType(String))
        BillItems.Columns.Add("DiscountPercent", GetType(String))
        BillItems.Columns.Add("Description", GetType(String))
        BillItems.Columns.Add("ItemNameDescription", GetType(String))
        BillItems.Columns.Add("SerialNo", GetType(String))
        BillItems.Columns.Add("FinalSalePrice", GetType(Decimal))
        BillItems.Columns.Add("MRP", GetType(String))
        BillItems.Columns.Add("OrgSalePrice", GetType(Decimal))
        BillItems.Columns.Add("KitchenId", GetType(String))
        BillItems.Columns.Add("ItemImage", GetType(Image))
        BillItems.Columns.Add("RemoveImage", GetType(Image))
        BillItems.Columns.Add("PlusImage", GetType(Image))
        BillItems.Columns.Add("MinusImage", GetType(Image))
    End Sub

    ''' <summary>
    ''' Defines the tax summary rows: a type, a GST percent, a display text and a Decimal amount.
    ''' </summary>
    Private Sub InitTaxColumns()
        _taxSummaryTable.Columns.Add("Type", GetType(String))
        _taxSummaryTable.Columns.Add("GstPercent", GetType(String))
        _taxSummaryTable.Columns.Add("Text", GetType(String))
        _taxSummaryTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Defines the rows sent to the kitchen ticket and the item-to-kitchen map, which keys a row Id
    ''' to its KitchenId.
    ''' </summary>
    Private Sub InitKitchenColumns()
        KotItems.Columns.Add("ItemId", GetType(String))
        KotItems.Columns.Add("ItemName", GetType(String))
        KotItems.Columns.Add("Quantity", GetType(String))
        KotItems.Columns.Add("KitchenId", GetType(String))
        _kitchenMapTable.Columns.Add("Id", GetType(Integer))
        _kitchenMapTable.Columns.Add("KitchenId", GetType(Integer))
    End Sub

    ''' <summary>
    ''' Lays out the order-type buttons and total labels from the dashboard defaults and sets
    ''' OrderType and BillType. OnItemTileClick and the billing code read these values later.
    ''' </summary>
    Private Sub ApplyOrderTypeLayout()
        DineInButton.Visible = True
        TakeAwayButton.Visible = True
        ' With both buttons shown, they sit side by side and share the 499-pixel strip; when only
        ' one type is allowed, that button is widened to 499 to fill the strip.
        DineInButton.Width = 250
        TakeAwayButton.Location = New Point(248, 0)
        TakeAwayButton.Width = 251

        If My.Forms.DashboardForm.DefaultOrderType = "Dine-in" Then
            TakeAwayButton.ForeColor = Color.Black
            TakeAwayButton.BackColor = Color.Gainsboro
            TakeAwayButton.Image = ImageResources.IconTakeawayBlack18
            DineInButton.ForeColor = Color.White
            DineInButton.BackColor = Color.FromArgb(0, 100, 200)
            DineInButton.Image = ImageResources.IconDineInWhite18
            OrderType = "Dine-in"
        Else
            DineInButton.ForeColor = Color.Black
            DineInButton.BackColor = Color.Gainsboro
            DineInButton.Image = ImageResources.IconDineInBlack18
            TakeAwayButton.ForeColor = Color.White
            TakeAwayButton.BackColor = Color.FromArgb(0, 100, 200)
            TakeAwayButton.Image = ImageResources.IconTakeawayWhite18
            OrderType = "Take Away"
        End If

        If My.Forms.DashboardForm.AllowBothOrderTypes = False Then
            If My.Forms.DashboardForm.DefaultOrderType = "Dine-in" Then
                TakeAwayButton.Visible = False
                DineInButton.Width = 499
            Else
                ' Take-away-only mode also hides the kitchen ticket button and moves the bill
                ' button to the left edge at full width.
                DineInButton.Visible = False
                TakeAwayButton.Location = New Point(0, 0)
                TakeAwayButton.Width = 499
                KotButton.Visible = False
                GenerateBillButton.Location = New Point(0, 0)
                GenerateBillButton.Width = 499
            End If
        End If

        ' Only "GST" shows the tax labels. "Bill of Supply" and any other value hide them and move
        ' the discount row up from y 85 to y 50 to close the gap. Any unrecognised value is
        ' treated as "Non GST".
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                BillType = "GST"
                TaxLabel.Visible = True
                TaxAmountLabel.Visible = True
                DiscountLabel.Location = New Point(15, 85)
                DiscountAmountLabel.Location = New Point(247, 85)
            Case "Bill of Supply"
                BillType = "Bill of Supply"
                TaxLabel.Visible = False
                TaxAmountLabel.Visible = False
                DiscountLabel.Location = New Point(15, 50)
                DiscountAmountLabel.Location = New Point(247, 50)
            Case Else
                BillType = "Non GST"
                TaxLabel.Visible = False
                TaxAmountLabel.Visible = False
                DiscountLabel.Location = New Point(15, 50)
                DiscountAmountLabel.Location = New Point(247, 50)
        End Select
    End Sub

    ''' <summary>
    ''' Reads only the first PoSSettings row and turns three columns into flags by casting each
    ''' value to Boolean. A null column, or no row at all, falls back to _isAutoRefresh True,
    ''' _isSaving False and _isTaxIncluded False. The shared _connection is opened here and closed
    ''' at the end, so it must be closed on entry.
    ''' </summary>
    Private Sub LoadPrintSettings()
        _connection.Open()
        Dim str As String
        str = "Select PrintDocType, PrintOperatorName, PrintTime from PoSSettings"
        Dim com As SqlCeCommand = New SqlCeCommand(str, _connection)
        Dim read As SqlCeDataReader = com.ExecuteReader
        Dim reader As SqlCeDataReader
        reader = read
        If reader.Read() = True Then
            If reader("PrintDocType") IsNot DBNull.Value Then
                If reader("PrintDocType") Then
                    _isAutoRefresh = True
                Else
                    _isAutoRefresh = False
                End If
            Else
                _isAutoRefresh = True
            End If
            If reader("PrintOperatorName") IsNot DBNull.Value Then
                If reader("PrintOperatorName") Then
                    _isSaving = True
                Else
                    _isSaving = False
                End If
            Else
                _isSaving = False
            End If
            If reader("PrintTime") IsNot DBNull.Value Then
                If reader("PrintTime") Then
                    _isTaxIncluded = True
                Else
                    _isTaxIncluded = False
                End If
            Else
                _isTaxIncluded = False
            End If
        Else
            _isAutoRefresh = True
            _isSaving = False
            _isTaxIncluded = False
        End If

        reader.Close()
        _connection.Close()
    End Sub

    ''' <summary>
    ''' Fills TableComboBox with the tables that are not deleted, ordered by Id. A "Select"
    ''' placeholder with Id 0 is inserted at index 0 and selected. OnItemTileClick treats index 0 as
    ''' "no table chosen".
    ''' </summary>
    Private Sub LoadTableList()
        Dim sda As New SqlCeDataAdapter
        Dim sqlComm As SqlCeCommand
        Dim ResDs As New DataSet
        Dim ResQuery As String = Nothing
        ResQuery = "SELECT Id, TableName FROM TableMaster WHERE Deleted = 0 ORDER BY Id ASC"
        _connection.Open()
        sqlComm = New SqlCeCommand(ResQuery, _connection)
        sda.SelectCommand = sqlComm
        sda.Fill(ResDs)
        sda.Dispose()
        sqlComm.Dispose()
        _connection.Close()
        Dim TableZ As DataRow = ResDs.Tables(0).NewRow
        TableZ.Item("Id") = "0"
        TableZ.Item("TableName") = "Select"
        ResDs.Tables(0).Rows.InsertAt(TableZ, 0)
        TableComboBox.DataSource = ResDs.Tables(0)
        TableComboBox.ValueMember = "Id"
        TableComboBox.DisplayMember = "TableName"
        TableComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills ServedByComboBox with waiters and servers that are not deleted, newest first. Names
    ''' are displayed as "Name (EmpId)". A "Select" placeholder with EmpId "0" is kept at index 0
    ''' and selected.
    ''' </summary>
    Private Sub LoadWaiterList()
        Dim sda As New SqlCeDataAdapter
        Dim com As SqlCeCommand
        Dim EmpDS As New DataSet
        Dim ResQuery As String = Nothing

        ResQuery = "SELECT EmpId, EmpName + ' (' + EmpId + ')' as EmpName FROM EmployeeRegister where (Designation = 'Waiter' OR Designation = 'Server') and Deleted = 0 ORDER BY ID DESC"
        _connection.Open()
        com = New SqlCeCommand(ResQuery, _connection)
        sda.SelectCommand = com
        sda.Fill(EmpDS)
        sda.Dispose()
        com.Dispose()
        _connection.Close()

        Dim TableZ As DataRow = EmpDS.Tables(0).NewRow
        TableZ.Item("EmpId") = "0"
        TableZ.Item("EmpName") = "Select"
        EmpDS.Tables(0).Rows.InsertAt(TableZ, 0)

        ServedByComboBox.DataSource = EmpDS.Tables(0)
        ServedByComboBox.ValueMember = "EmpId"
        ServedByComboBox.DisplayMember = "EmpName"

        ServedByComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Loads the groups that are not deleted, sorted by name, into _groupTable and adds a
    ''' TotalItems label for each group. Product rows store the group Id in their GroupName column,
    ''' so the count filter matches on the Id. For example, a group with Id 4 and three products
    ''' gets "3 items".
    ''' </summary>
    Private Sub LoadGroups()
        Dim dt As New DataTable
        Dim counter As Integer
        Using conOpen = New SqlCeConnection(_connectionString)
            Using Cmd = New SqlCeCommand("SELECT GroupName, Id from GroupMaster WHERE Deleted = 0 Order By GroupName ASC ", conOpen)
                Using da = New SqlCeDataAdapter(Cmd)
                    _groupTable = New DataTable
                    da.Fill(_groupTable)
                End Using
            End Using
        End Using

        _groupTable.Columns.Add("TotalItems", GetType(String))

        counter = 0
        For Each item As DataRow In _groupTable.Rows
            ' Compute is called once for the null test and again for the value, because IIf
            ' evaluates both branches. A null count becomes 0.
            Dim count As Decimal = (IIf(IsDBNull(_productTable.Compute("Count(Id)", "GroupName = '" + item("Id").ToString + "'")), "0", _productTable.Compute("Count(Id)", "GroupName = '" + item("Id").ToString + "'")))
            _groupTable.Rows(counter)("TotalItems") = count & " items"
            counter = counter + 1
        Next

        ItemsGrid.DataSource = _groupTable
    End Sub

    ''' <summary>
    ''' Ignores clicks while any of the listed history, status or report forms is open. Otherwise it
    ''' finds the tile under the mouse, loads that group's products and shows the group name with
    ''' its item count.
    ''' </summary>
    Private Sub OnGroupTileClick(sender As Object, e As TileViewItemClickEventArgs) Handles ItemsTileView.ItemClick
        If My.Forms.TableStatusForm.Visible = False AndAlso My.Forms.KotHistoryForm.Visible = False AndAlso My.Forms.ReservationSearchForm.Visible = False AndAlso My.Forms.ClosureReportForm.Visible = False AndAlso My.Forms.SaleHistoryForm.Visible = False Then

            Dim tileView As TileView = TryCast(sender, TileView)
            Dim pt As Point = tileView.GridControl.PointToClient(MousePosition)
            Dim info As TileViewHitInfo = tileView.CalcHitInfo(pt)
            ' A click between tiles gives no ItemInfo, and nothing is loaded.
            If info.ItemInfo Is Nothing Then
                Return
            End If
            ' _companyGstin here receives the clicked group's Id, which is then used as the
            ' GroupName filter.
            _companyGstin = ItemsTileView.GetRowCellValue(info.RowHandle, "Id")

            LoadItems(_companyGstin, "GROUP")

            SearchCountLabel.Text = ItemsTileView.GetRowCellValue(info.RowHandle, "GroupName") & " (" & ItemsTileView.GetRowCellValue(info.RowHandle, "TotalItems") & ")"

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds _itemsTable from _productTable, either for one group (matched on GroupName) or for
    ''' a text search on ProductName or ProductCode, in Id order. The table is cleared first, so
    ''' when nothing matches the grid shows an empty list. Otherwise the matches are projected to
    ''' the six displayed columns.
    ''' </summary>
    Private Sub LoadItems(ByVal ItemsGroup As String, ByVal UserAction As String)
        _itemsTable.Clear()

        Dim ProductTable As New DataTable

        Select Case UserAction

            Case "GROUP"
                Dim Res() As DataRow = _productTable.Select("GroupName='" & ItemsGroup & "'", "Id ASC")

                If Res.Length > 0 Then
                    ProductTable = Res.CopyToDataTable
                End If
                Res = Nothing

            Case "SEARCH"
                ' Single quotes are doubled so the filter string literal stays closed, and then
                ' LIKE wildcards are bracketed. For example, "50%" becomes "50[%]" and matches a
                ' literal percent sign.
                Dim SearchText As String = EscapeLikeValue(ItemsGroup.Replace("'", "''"))
                Dim Res() As DataRow = _productTable.Select("ProductName like '%" & SearchText & "%' OR ProductCode like '%" & SearchText & "%'", "Id ASC")

                If Res.Length > 0 Then
                    ProductTable = Res.CopyToDataTable
                    SearchCountLabel.Text = "Search Results (" & Res.Length & " items)"
                Else
                    SearchCountLabel.Text = "Search Results (0 items)"
                End If
                Res = Nothing

        End Select

        If ProductTable.Rows.Count > 0 Then
            Dim view As New DataView(ProductTable)
            ' ToTable builds a new table, so _itemsTable is replaced rather than refilled, and its
            ' columns are exactly the six listed here.
            _itemsTable = view.ToTable(False, "Id", "ProductName", "SalePrice", "MRP", "SaleDiscount", "ItemImage")
        End If

        ProductTable = Nothing

        OrderGrid.DataSource = _itemsTable

    End Sub

    ''' <summary>
    ''' Wraps each DataColumn expression wildcard or bracket character in square brackets so it is
    ''' matched literally. All other characters pass through unchanged.
    ''' </summary>
    Private Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder(value.Length)
        For Each c As Char In value
            Select Case c
                Case "*"c, "%"c, "["c, "]"c
                    sb.Append("[").Append(c).Append("]")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Sub OnSearchKeyDown(sender As Object, e As KeyEventArgs) Handles ItemSearchBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            RunSearch()
        End If
    End Sub

    Private Sub OnSearchClick(sender As Object, e As EventArgs) Handles SearchButton.Click
        RunSearch()
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only text is ignored. After a search the box is emptied, ready for the
    ''' next entry.
    ''' </summary>
    Private Sub RunSearch()
        If Trim(ItemSearchBox.Text) <> "" Then
            LoadItems(Trim(ItemSearchBox.Text), "SEARCH")
            ItemSearchBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Adds the clicked product to the bill. It blocks while the same forms as the group click are
    ''' open, and for dine-in orders it requires a real table, not the index 0 placeholder.
    ''' </summary>
    Private Sub OnItemTileClick(sender As Object, e As TileViewItemClickEventArgs) Handles OrderTileView.ItemClick

        If My.Forms.TableStatusForm.Visible = False AndAlso My.Forms.KotHistoryForm.Visible = False AndAlso My.Forms.ReservationSearchForm.Visible = False AndAlso My.Forms.ClosureReportForm.Visible = False AndAlso My.Forms.SaleHistoryForm.Visible = False Then

            Dim tileView As TileView = TryCast(sender, TileView)
            Dim pt As Point = tileView.GridControl.PointToClient(MousePosition)
            Dim info As TileViewHitInfo = tileView.CalcHitInfo(pt)
            If info.ItemInfo Is Nothing Then
                Return
            End If

            If OrderType = "Dine-in" AndAlso TableComboBox.SelectedIndex = 0 Then
                MessageBox.Show("You need to select table number first before adding items!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim ResId As String = String.Empty

            ' The item is added only when the quantity dialog returns OK, using its
            ' _selectedQuantity and the tile's SalePrice, which ApplyProductPricing has already
            ' reduced by the sale discount. The dialog is disposed on every path that reaches this
            ' point.
            Dim dmod As New QuantityDialog
            Dim dd As DialogResult = dmod.ShowDialog
            If dd = Windows.Forms.DialogResult.OK Then
                ResId = OrderTileView.GetRowCellValue(info.RowHandle, "Id")
                Try
                    ' Any error while adding is shown in a message box with the full exception
                    ' text, so the form stays open and the bill keeps working.
                    AddItemToBill(ResId, String.Empty, dmod._selectedQuantity, OrderTileView.GetRowCellValue(info.RowHandle, "SalePrice"))
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                End Try
            End If
            dmod.Dispose()

        End If

    End Sub

End Class
