' Handles product lookup on the billing form and switches the bill between non-GST and GST
' pricing. RunSearch reads the search box and the checked radio button, then hands off to
' LookupByBarcode for a 12-character tag starting with "0", to SearchBySerial for any other tag
' text, or to SearchProducts for name and code searches. Each search path refills the shared
' ProductsTable, can replace prices from the price list when UseProductPriceList is on, subtracts
' the percentage SaleDiscount, writes SalePrice back as "0.00" text and binds the table to
' ItemsGrid. When exactly one row matches, the barcode and serial paths add it to the bill with
' AddInvoiceItem. The two mode buttons recompute SalePrice and TotalPrice on each ParticularsTable
' row from OrgSalePrice and then call RefreshTaxTotals, but only while _invoiceTranId is empty.
Imports System.Text.RegularExpressions
Imports System.Management
Imports System.Drawing.Printing
Imports System.Data.SqlServerCe
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class BillingForm2
    Inherits System.Windows.Forms.Form

#Region " Variables "
    Dim _editingBillNo As String
    Friend InvoiceItems As DataTable
    ''' <summary>
    ''' Row index into ProductsTable; the barcode and serial lookups set it to 0 when a single match
    ''' is added to the bill straight away.
    ''' </summary>
    Friend SelectedProductIndex As Integer
    Friend BillMode As String
    Dim _darkTheme As Boolean

#End Region

#Region " Product Search and Bill Mode "

    ''' <summary>
    ''' Puts a category row back to its normal colours when the mouse leaves it: white text, with
    ''' the (8, 53, 81) background when NgtMdF is True and (0, 100, 200) otherwise, the same pair
    ''' the mode buttons use. Header cells (RowIndex -1) are skipped.
    ''' </summary>
    Private Sub OnGroupCellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseLeave
        If e.RowIndex < 0 Then Exit Sub
        CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
        If NgtMdF = True Then
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
        Else
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
        End If
        CategoryGrid.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Fills ProductsTable for a name or code search, or with every active non-internal product
    ''' when the text is empty, then shows the net price in the grid; unlike the tag paths it never
    ''' adds an item to the bill itself.
    ''' </summary>
    Private Sub SearchProducts(ByVal searchText As String, ByVal searchBy As String)
        ProductsTable.Clear()
        Dim query As String = String.Empty

        If searchText = String.Empty Then
            query = "SELECT ProductName, SalePrice, MRP, Id from ProductMaster where Status = 1 and InternalProduct = 0 Order By Id ASC"
        Else
            Select Case searchBy
                Case "GROUP"
                    query = "SELECT ProductName, SalePrice, MRP, SaleDiscount, Id from ProductMaster where Deleted = 0 and GroupName = @GroupId and Status = 1 and InternalProduct = 0 Order By Id ASC"
                Case "ITEM CODE"
                    query = "SELECT ProductName, SalePrice, MRP, SaleDiscount, Id from ProductMaster where Deleted = 0 and ProductCode = @ProductCode and Status = 1 and InternalProduct = 0 Order By Id ASC"
                Case "ITEM NAME"
                    query = "SELECT ProductName, SalePrice, MRP, SaleDiscount, Id from ProductMaster where Deleted = 0 and ProductName like @ProductName and Status = 1 and InternalProduct = 0 Order By Id ASC"
                Case Else
                    query = "SELECT ProductName, SalePrice, MRP, SaleDiscount, Id from ProductMaster where Deleted = 0 and Status = 1 and InternalProduct = 0 Order By Id ASC"


            End Select
        End If
        Using con As New SqlCeConnection(ConnectionString)
            Using cmd As New SqlCeCommand(query, con)
                With cmd
                    ' All three parameters are added whichever query was chosen, and each query
                    ' refers to at most one of them.
                    .Parameters.AddWithValue("GroupId", searchText)
                    .Parameters.AddWithValue("ProductCode", searchText)
                    ' The name is wrapped in % on both sides for a substring LIKE, so "milk"
                    ' matches "Toned Milk 1L".
                    .Parameters.AddWithValue("ProductName", "%" & Trim(searchText) & "%")
                End With


                Using adapter As New SqlCeDataAdapter(cmd)
                    adapter.Fill(ProductsTable)

                End Using
            End Using
        End Using
        Dim price As Decimal = Decimal.Zero
        Dim mrp As String = String.Empty
        Dim discount As Decimal = Decimal.Zero

        ' rowIndex runs alongside the For Each so each computed value is written back to the same
        ' row; only cell values change, no rows are added or removed.
        Dim rowIndex As Integer = 0
        For Each row As DataRow In ProductsTable.Rows
            discount = Decimal.Zero
            price = Decimal.Zero

            mrp = String.Empty
            price = Val(row.Item("SalePrice"))
            If row.Item("MRP") IsNot DBNull.Value Then
                mrp = row.Item("MRP").ToString
            End If
            ' As used here, element 2 of the price list array is the sale price and element 0 is
            ' the MRP; the list only takes over when it has a sale price.
            If My.Forms.DashboardForm.UseProductPriceList = True Then
                Dim prices As String() = BillingData.GetProductPrices(row.Item("Id"))
                If prices(2) <> String.Empty Then
                    If prices(0) <> String.Empty Then
                        mrp = prices(0)
                    Else : mrp = String.Empty
                    End If
                    price = prices(2)
                End If
            End If
            ' SaleDiscount is a percentage of the price and becomes an amount rounded to 2 places,
            ' e.g. price 200 with discount 5 gives 10.00 and a shown SalePrice of "190.00"; a
            ' null, blank or zero discount leaves the price unchanged.
            If row.Item("SaleDiscount") IsNot DBNull.Value Then
                If row.Item("SaleDiscount").ToString <> "" Then
                    discount = Val(row.Item("SaleDiscount"))
                    If discount > 0 Then
                        discount = (price * discount) / 100
                        discount = Math.Round(discount, 2)
                    End If
                End If
            End If
            price = price - discount
            ProductsTable.Rows(rowIndex)("SalePrice") = Format(price, "0.00")
            If mrp <> String.Empty Then
                ProductsTable.Rows(rowIndex)("MRP") = mrp
            End If

            rowIndex = rowIndex + 1
        Next
        rowIndex = 0

        ItemsGrid.DataSource = ProductsTable
        ItemsGrid.Refresh()
    End Sub
    ''' <summary>
    ''' Decodes a fixed-layout tag into an item code and a quantity, using the positions RunSearch
    ''' has just set: item code from characters 1 to 5 and weight from characters 7 to 11. RunSearch
    ''' only calls it with exactly 12 characters, so both Substring calls stay in range.
    ''' </summary>
    Private Sub LookupByBarcode(ByVal barcode As String)
        ProductsTable.Clear()
        If barcode <> "" Then
            Dim itemCode As String = String.Empty
            Dim weight As String = String.Empty

            itemCode = barcode.Substring(Val(My.Forms.DashboardForm.ItemCodeStart), Val(My.Forms.DashboardForm.ItemCodeStop) - Val(My.Forms.DashboardForm.ItemCodeStart))
            ' Val drops leading zeros before the code is compared with ProductCode, e.g. "00042"
            ' becomes "42".
            itemCode = Val(itemCode)

            weight = barcode.Substring(Val(My.Forms.DashboardForm.WeightStart), Val(My.Forms.DashboardForm.WeightStop) - Val(My.Forms.DashboardForm.WeightStart))
            ' The weight digits are read in thousandths, e.g. "012345001500" gives item code
            ' "12345" and weight "01500", which is 1.5; character 6 is in neither field.
            weight = Val(weight) / 1000
            Dim query As String = String.Empty
            query = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate from ProductMaster where Type = 'Product' and ProductCode = @ItemCode and Status = 1"
            Using con As New SqlCeConnection(ConnectionString)
                Using cmd As New SqlCeCommand(query, con)
                    cmd.Parameters.AddWithValue("@ItemCode", itemCode)

                    Using adapter As New SqlCeDataAdapter(cmd)
                        adapter.Fill(ProductsTable)

                    End Using
                End Using
            End Using
            Dim price As String = String.Empty
            Dim mrp As String = String.Empty
            Dim netPrice As Decimal = Decimal.Zero
            Dim discount As Decimal = Decimal.Zero

            Dim rowIndex As Integer = 0
            _connection.Open()
            For Each row As DataRow In ProductsTable.Rows
                price = String.Empty
                mrp = String.Empty
                ' Unlike SearchProducts, this path writes the price-list MRP even when it is
                ' blank, replacing the product's MRP with an empty value.
                If My.Forms.DashboardForm.UseProductPriceList = True Then
                    Dim prices As String() = BillingData.GetProductPrices(row.Item("Id"))
                    If prices(2) <> String.Empty Then
                        If prices(0) <> String.Empty Then
                            mrp = prices(0)
                        End If
                        price = prices(2)
                        ProductsTable.Rows(rowIndex)("SalePrice") = price
                        ProductsTable.Rows(rowIndex)("MRP") = mrp
                    End If
                End If
                rowIndex = rowIndex + 1
                price = String.Empty
                mrp = String.Empty
            Next
            _connection.Close()

            netPrice = Decimal.Zero
            discount = Decimal.Zero

            rowIndex = 0
            ' Second pass applies the percentage SaleDiscount to whichever price the first pass
            ' left, with the same rounding as SearchProducts.
            For Each row As DataRow In ProductsTable.Rows
                discount = Decimal.Zero
                netPrice = Decimal.Zero

                netPrice = Val(row.Item("SalePrice"))
                If row.Item("SaleDiscount") IsNot DBNull.Value Then
                    If row.Item("SaleDiscount").ToString <> "" Then
                        discount = Val(row.Item("SaleDiscount"))
                        If discount > 0 Then
                            discount = (netPrice * discount) / 100
                            discount = Math.Round(discount, 2)
                        End If
                    End If
                End If
                netPrice = netPrice - discount
                ProductsTable.Rows(rowIndex)("SalePrice") = Format(netPrice, "0.00")
                rowIndex = rowIndex + 1
            Next
            rowIndex = 0

            ItemsGrid.DataSource = ProductsTable
            ItemsGrid.Refresh()
            ' No match shows a warning and leaves; one match is added to the bill at once, with
            ' the decoded weight as its quantity; several matches only clear the search box.
            If ProductsTable.Rows.Count < 1 Then
                MessageBox.Show("Oops!! Product details not available for this tag.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                If ProductsTable.Rows.Count = 1 Then
                    SelectedProductIndex = 0
                    If ProductsTable.Rows(SelectedProductIndex)("MRP") IsNot DBNull.Value Then
                        ' mrp was reset to empty at the end of the price loop, so a null MRP
                        ' reaches AddInvoiceItem as an empty string.
                        mrp = ProductsTable.Rows(SelectedProductIndex)("MRP")
                    End If
                    AddInvoiceItem(ProductsTable.Rows(SelectedProductIndex)("Id"), String.Empty, weight, ProductsTable.Rows(SelectedProductIndex)("SalePrice"), mrp, True)
                    ProductsTable.Clear()
                    ItemsGrid.ClearSelection()
                    ItemSearchBox.Text = ""
                Else
                    ItemSearchBox.Text = ""
                End If
            End If

            ' Runs after both the single and the multiple match branches, so the bound grid ends
            ' up empty either way.
            ProductsTable.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Looks the text up as a prefix in two places and appends both results to ProductsTable: stock
    ''' serials from purchase or stock-adjustment-credit entries, then products whose auto-saved
    ''' barcode starts with it. Rows from the second query have no SerialNo or SerialId, so those
    ''' cells hold DBNull.
    ''' </summary>
    Private Sub SearchBySerial(ByVal searchText As String)
        ProductsTable.Clear()
        ' The guard tests the search box rather than searchText; RunSearch passes the trimmed box
        ' text, so the two agree on that path.
        If Trim(ItemSearchBox.Text) <> "" Then
            Dim query As String = "SELECT P.ProductName, P.Saleprice, P.MRP, S.SerialNo, P.Id, P.SaleDiscount, S.Id as SerialId from StockSerials As S, ProductMaster AS P where S.Deleted = 0 and S.ProductId = P.Id and S.SerialNo like @SearchWord and (S.AccountType = 'PURCHASE' or S.AccountType = 'STOCK ADJUSTMENT CREDIT') Order By S.Id Desc"
            Using con As New SqlCeConnection(ConnectionString)
                Using cmd As New SqlCeCommand(query, con)
                    cmd.Parameters.AddWithValue("@SearchWord", searchText & "%")
                    Using adapter As New SqlCeDataAdapter(cmd)
                        adapter.Fill(ProductsTable)
                    End Using
                End Using
            End Using
            query = "SELECT DISTINCT P.ProductName, P.Saleprice, P.MRP, P.Id, P.SaleDiscount from ProductMaster AS P, BarcodeAutoSaved AS B where B.ProductId = P.Id and P.Deleted = 0 and B.BarcodeId like @SearchWord Order By P.Id Desc"
            Using con As New SqlCeConnection(ConnectionString)
                Using cmd As New SqlCeCommand(query, con)
                    cmd.Parameters.AddWithValue("@SearchWord", searchText & "%")
                    Using adapter As New SqlCeDataAdapter(cmd)
                        adapter.Fill(ProductsTable)
                    End Using
                End Using
            End Using
            Dim netPrice As Decimal
            Dim discount As Decimal = Decimal.Zero
            Dim reader As SqlCeDataReader
            Dim rowIndex As Integer = 0
            Dim salePrice As String = String.Empty
            Dim mrp As String = String.Empty

            ' The shared _connection stays open for the whole loop so each serial's price query
            ' reuses it, and the Finally closes it even when a query throws.
            _connection.Open()
            Try
            For Each row As DataRow In ProductsTable.Rows
                salePrice = String.Empty
                mrp = String.Empty
                ' A serial row takes its own SalePrice and MRP from StockSerials, which win over
                ' the price list; the price list is only consulted when the serial has no sale
                ' price or the row came from the barcode query.
                If row.Item("SerialId") IsNot DBNull.Value Then
                    query = "Select SalePrice, MRP from StockSerials WHERE Id = @Id"
                    Using serialCmd As New SqlCeCommand(query, _connection)
                    serialCmd.Parameters.AddWithValue("Id", row.Item("SerialId"))
                    reader = serialCmd.ExecuteReader
                    If reader.Read Then
                        If reader.Item("SalePrice") IsNot DBNull.Value Then
                            salePrice = reader.Item("SalePrice").ToString
                        End If
                        If reader.Item("MRP") IsNot DBNull.Value Then
                            mrp = reader.Item("MRP").ToString
                        End If
                    End If
                    ' The reader is closed before the next row, since another ExecuteReader is
                    ' issued on the same connection.
                    reader.Close()
                    End Using
                End If
                If salePrice <> String.Empty Then
                    ProductsTable.Rows(rowIndex)("SalePrice") = salePrice
                    ProductsTable.Rows(rowIndex)("MRP") = mrp

                Else
                    If My.Forms.DashboardForm.UseProductPriceList = True Then
                        Dim prices As String() = BillingData.GetProductPrices(row.Item("Id"))
                        If prices(2) <> String.Empty Then
                            If prices(0) <> String.Empty Then
                                mrp = prices(0)
                            End If
                            salePrice = prices(2)
                            ProductsTable.Rows(rowIndex)("SalePrice") = salePrice
                            ProductsTable.Rows(rowIndex)("MRP") = mrp
                        End If
                    End If
                End If
                rowIndex = rowIndex + 1
                salePrice = String.Empty
                mrp = String.Empty
            Next
            Finally
                _connection.Close()
            End Try

            netPrice = Decimal.Zero
            discount = Decimal.Zero

            rowIndex = 0
            ' Same percentage discount pass as the barcode path, so the serial price or the
            ' price-list price is reduced by SaleDiscount before it is shown.
            For Each row As DataRow In ProductsTable.Rows
                discount = Decimal.Zero
                netPrice = Decimal.Zero

                netPrice = Val(row.Item("SalePrice"))
                If row.Item("SaleDiscount") IsNot DBNull.Value Then
                    If row.Item("SaleDiscount").ToString <> "" Then
                        discount = Val(row.Item("SaleDiscount"))
                        If discount > 0 Then
                            discount = (netPrice * discount) / 100
                            discount = Math.Round(discount, 2)
                        End If
                    End If
                End If
                netPrice = netPrice - discount
                ProductsTable.Rows(rowIndex)("SalePrice") = Format(netPrice, "0.00")
                rowIndex = rowIndex + 1
            Next
            rowIndex = 0

            ItemsGrid.DataSource = ProductsTable
            ItemsGrid.Refresh()
            If ProductsTable.Rows.Count < 1 Then
                MessageBox.Show("Oops!! Product details not available for this tag.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                If ProductsTable.Rows.Count = 1 Then
                    SelectedProductIndex = 0
                    ' A barcode-query row has DBNull for SerialNo, which turns into "" here, so it
                    ' is added without a serial; both branches add a quantity of "1" and pass
                    ' False as the last argument, where the barcode path passes True.
                    If ProductsTable.Rows(SelectedProductIndex)("SerialNo").ToString <> "" Then
                        If ProductsTable.Rows(SelectedProductIndex)("MRP") IsNot DBNull.Value Then
                            mrp = ProductsTable.Rows(SelectedProductIndex)("MRP")
                        End If
                        AddInvoiceItem(ProductsTable.Rows(SelectedProductIndex)("Id"), ProductsTable.Rows(SelectedProductIndex)("SerialNo").ToString, "1", ProductsTable.Rows(SelectedProductIndex)("SalePrice"), mrp, False)
                        ProductsTable.Clear()
                        ItemsGrid.ClearSelection()
                        ItemSearchBox.Text = ""
                    Else
                        If ProductsTable.Rows(SelectedProductIndex)("MRP") IsNot DBNull.Value Then
                            mrp = ProductsTable.Rows(SelectedProductIndex)("MRP")
                        End If

                        AddInvoiceItem(ProductsTable.Rows(SelectedProductIndex)("Id"), String.Empty, "1", ProductsTable.Rows(SelectedProductIndex)("SalePrice"), mrp, False)
                        ProductsTable.Clear()
                        ItemsGrid.ClearSelection()
                        ItemSearchBox.Text = ""
                    End If
                Else
                    ItemSearchBox.Text = ""
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Fires after each rebind of ItemsGrid: it clears the selection so no row starts selected, and
    ''' hides the grid when the search returned no rows.
    ''' </summary>
    Private Sub OnResultsBound(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles ItemsGrid.DataBindingComplete
        ItemsGrid.ClearSelection()
        If ItemsGrid.Rows.Count > 0 Then
            ItemsGrid.Visible = True
        Else
            ItemsGrid.Visible = False
        End If
    End Sub
    Private Sub OnSearchKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ItemSearchBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            RunSearch()
        End If
    End Sub
    Private Sub OnSearchClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        RunSearch()
    End Sub
    ''' <summary>
    ''' Sends the trimmed search text to one of the three lookups; empty or blank text does nothing.
    ''' For a tag search in admin mode, the "barcode.scan" role check must pass first.
    ''' </summary>
    Private Sub RunSearch()
        If Trim(ItemSearchBox.Text) <> "" Then
            If TagRadioButton.Checked = True Then
                If AccessControl.IsAdminMode = True Then
                    If AccessControl.IsRoleValid("barcode.scan") = False Then
                        MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
                ' The tag layout on DashboardForm is overwritten with fixed values before every
                ' tag search, so LookupByBarcode always decodes a 12-character tag starting with
                ' "0".
                My.Forms.DashboardForm.BarcodeDigits = "12" 'Barcode Digits
                My.Forms.DashboardForm.BarcodeStartChar = "0" 'Start Character
                My.Forms.DashboardForm.ItemCodeStart = "1" 'Item Code Start
                My.Forms.DashboardForm.ItemCodeStop = "6" 'Item Code Stop
                My.Forms.DashboardForm.WeightStart = "7" 'Weight Start
                My.Forms.DashboardForm.WeightStop = "12" 'Weight Stop
                ' e.g. "012345001500" (12 characters, starts with "0") goes to the barcode
                ' decoder, while "SN4471" goes to the serial and auto-barcode search.
                If Val(My.Forms.DashboardForm.BarcodeDigits) = Trim(ItemSearchBox.Text).Length And Trim(ItemSearchBox.Text).StartsWith(My.Forms.DashboardForm.BarcodeStartChar) Then
                    LookupByBarcode(Trim(ItemSearchBox.Text))
                Else
                    SearchBySerial(Trim(ItemSearchBox.Text))
                End If
            ElseIf NameRadioButton.Checked = True Then
                ' Name and code searches clear the box straight away; the tag paths clear it
                ' themselves, and only when something matched.
                SearchProducts(Trim(ItemSearchBox.Text), "ITEM NAME")
                ItemSearchBox.Text = ""
            ElseIf CodeRadioButton.Checked = True Then
                SearchProducts(Trim(ItemSearchBox.Text), "ITEM CODE")
                ItemSearchBox.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the current date as day, full month name and year, then a wide gap and the long time,
    ''' on each timer tick.
    ''' </summary>
    Private Sub UpdateClock(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClockTimer.Tick
        TimeLabel.Text = Format(Now, "dd MMMM yyyy") & "          " & Now.ToLongTimeString
    End Sub
    ''' <summary>
    ''' The three search-mode radio buttons keep themselves exclusive by hand: checking one unchecks
    ''' the other two, and each unchecked one fires its own handler and turns its text back to
    ''' black, leaving only the active mode in red.
    ''' </summary>
    Private Sub OnBarcodeCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TagRadioButton.CheckedChanged
        If TagRadioButton.Checked = True Then
            TagRadioButton.ForeColor = Color.Red
            NameRadioButton.Checked = False
            CodeRadioButton.Checked = False
        Else
            TagRadioButton.ForeColor = Color.Black
        End If
    End Sub
    Private Sub OnItemCodeCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodeRadioButton.CheckedChanged
        If CodeRadioButton.Checked = True Then
            CodeRadioButton.ForeColor = Color.Red
            TagRadioButton.Checked = False
            NameRadioButton.Checked = False
        Else
            CodeRadioButton.ForeColor = Color.Black
        End If
    End Sub
    Private Sub OnItemNameCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameRadioButton.CheckedChanged
        If NameRadioButton.Checked = True Then
            NameRadioButton.ForeColor = Color.Red
            TagRadioButton.Checked = False
            CodeRadioButton.Checked = False
        Else
            NameRadioButton.ForeColor = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' Changes the button styling and hides the CGST and SGST labels every time; the prices are
    ''' only recomputed when _invoiceTranId is empty.
    ''' </summary>
    Private Sub SetNonGstMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles NonGstButton.Click
        InvoiceKind = "Non GST"
        GenerateButton.Text = "Generate Bill"
        GstButton.ForeColor = Color.Black
        GstButton.BackColor = Color.Gainsboro
        GstButton.Image = ImageResources.IconPosInvoice18Black
        NonGstButton.ForeColor = Color.White
        If NgtMdF = True Then
            NonGstButton.BackColor = Color.FromArgb(8, 53, 81)
        Else
            NonGstButton.BackColor = Color.FromArgb(0, 100, 200)
        End If
        NonGstButton.Image = ImageResources.IconPosBill18White
        CgstLabel.Visible = False
        CgstAmountLabel.Visible = False
        SgstLabel.Visible = False
        SgstAmountLabel.Visible = False
        ' The discount and round-off labels move left into the space the hidden CGST and SGST
        ' labels leave.
        DiscountLabel.Location = New Point(12, 13)
        DiscountAmountLabel.Location = New Point(78, 11)
        RoundOffLabel.Location = New Point(12, 37)
        RoundOffAmountLabel.Location = New Point(78, 35)
        Dim rowIndex As Integer = 0
        Dim price As String = String.Empty
        Dim total As String = String.Empty
        Dim qty As String = String.Empty
        If _invoiceTranId = String.Empty Then
            ' Each row goes back to its undiscounted OrgSalePrice with no tax backed out, and its
            ' total is that price times Qty.
            For Each row As DataRow In ParticularsTable.Rows
                price = String.Empty
                qty = row.Item("Qty").ToString
                price = row.Item("OrgSalePrice").ToString
                ' The Double product goes through CDec and then to text, so it can have no
                ' decimals or a single one; the block below pads it to two, e.g. 12.5 x 2 gives
                ' "25" and then "25.00", and 3.75 x 2 gives "7.5" and then "7.50".
                total = CDec(Val(price) * Val(qty))
                '################################# Adding Trailing Zeroes ###########################
                If total.Contains(".") = True Then
                    ' Only a single digit after the point is padded, e.g. "7.5" has length 3 and
                    ' the point at index 1, and 1 + 2 = 3; values with more decimals are left as
                    ' they are.
                    If total.Length = total.IndexOf(".") + 2 Then
                        total = total + "0"
                    End If
                Else
                    total = total + ".00"
                End If
                ParticularsTable.Rows(rowIndex)("SalePrice") = price
                ParticularsTable.Rows(rowIndex)("TotalPrice") = total
                rowIndex = rowIndex + 1
            Next
            rowIndex = 0
            RefreshTaxTotals()

        End If

    End Sub
    ''' <summary>
    ''' Does nothing at all, not even the styling, when _invoiceTranId is set. Otherwise BillType 2
    ''' turns the bill into a Bill of Supply with the CGST and SGST labels hidden, and BillType 0 or
    ''' 1 gives a GST invoice with them shown.
    ''' </summary>
    Private Sub SetGstMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles GstButton.Click
        If _invoiceTranId = String.Empty Then
            If BillType = 2 Then
                InvoiceKind = "Bill of Supply"
            Else : InvoiceKind = "GST"
            End If
            GenerateButton.Text = "Generate Tax Invoice"
            NonGstButton.ForeColor = Color.Black
            NonGstButton.BackColor = Color.Gainsboro
            NonGstButton.Image = ImageResources.IconPosBill18Black
            GstButton.ForeColor = Color.White
            If NgtMdF = True Then
                GstButton.BackColor = Color.FromArgb(8, 53, 81)
            Else
                GstButton.BackColor = Color.FromArgb(0, 100, 200)
            End If
            GstButton.Image = ImageResources.IconPostInvoice18White

            If BillType = 1 Or BillType = 0 Then
                CgstLabel.Visible = True
                CgstAmountLabel.Visible = True
                SgstLabel.Visible = True
                SgstAmountLabel.Visible = True
                DiscountLabel.Location = New Point(141, 13)
                DiscountAmountLabel.Location = New Point(205, 11)
                RoundOffLabel.Location = New Point(141, 37)
                RoundOffAmountLabel.Location = New Point(205, 35)
            Else
                CgstLabel.Visible = False
                CgstAmountLabel.Visible = False
                SgstLabel.Visible = False
                SgstAmountLabel.Visible = False
                DiscountLabel.Location = New Point(12, 13)
                DiscountAmountLabel.Location = New Point(78, 11)
                RoundOffLabel.Location = New Point(12, 37)
                RoundOffAmountLabel.Location = New Point(78, 35)
            End If
            Dim rowIndex As Integer = 0
            Dim price As String = String.Empty
            Dim total As String = String.Empty
            Dim qty As String = String.Empty
            Dim taxRate As String = String.Empty
            Dim itemType As String = String.Empty
            Dim productType As String = String.Empty
            For Each row As DataRow In ParticularsTable.Rows
                qty = row.Item("Qty").ToString
                price = row.Item("OrgSalePrice").ToString
                taxRate = row.Item("IgstRate").ToString
                ' The item type is looked up by the row's ItemName and the product type by its
                ' ItemId; only a "Product" whose type is Apparel or Footwear can get the threshold
                ' tax rate below.
                itemType = BillingData.GetProductTypeByName(row.Item("ItemName"))
                productType = BillingData.GetProductType(row.Item("ItemId").ToString)
                ' Prices are only changed when sale prices include tax; otherwise the row keeps
                ' the raw OrgSalePrice text and the total is worked out from that.
                If My.Forms.DashboardForm.SalePriceExcludesTax = False Then
                    If itemType = "Product" Then
                        If productType = "Apparel" Then
                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                ' A price at or below the configured limit replaces the row's
                                ' IgstRate with the category rate, e.g. with a limit of 1000 a
                                ' price of 999 takes ApparelTaxRate, while 1001 keeps IgstRate; an
                                ' empty limit turns the override off.
                                If Convert.ToDouble(CDec(Val(price))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                    taxRate = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            End If
                        ElseIf productType = "Footwear" Then
                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                If Convert.ToDouble(CDec(Val(price))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                    taxRate = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                    End If
                    If InvoiceKind <> "Bill of Supply" Then
                        If taxRate <> "" Then
                            If BillType = 1 Or BillType = 0 Then
                                ' The tax is taken out of the inclusive price as price / (1 + rate
                                ' / 100), rounded to 2 places, e.g. 118 at 18 becomes 118 / 1.18 =
                                ' 100.00; a blank rate, BillType 2 or a Bill of Supply only
                                ' reformats the price.
                                Dim taxFactor As Decimal = CDec(taxRate) / 100
                                taxFactor = taxFactor + 1
                                taxFactor = CDec(Val(price)) / taxFactor
                                price = AppUtilities.FormatAmount(CDec(Format(taxFactor, "0.00")))
                            Else
                                price = AppUtilities.FormatAmount(CDec(Val(price)))
                            End If
                        Else
                            price = AppUtilities.FormatAmount(CDec(Val(price)))
                        End If
                    Else
                        price = AppUtilities.FormatAmount(CDec(Val(price)))
                    End If
                End If

                ' The total uses the tax-exclusive price from above, times Qty, padded to two
                ' decimals as in the non-GST handler.
                total = CDec(Val(price) * Val(qty))
                '################################# Adding Trailing Zeroes ###########################
                If total.Contains(".") = True Then
                    If total.Length = total.IndexOf(".") + 2 Then
                        total = total + "0"
                    End If
                Else
                    total = total + ".00"
                End If
                ParticularsTable.Rows(rowIndex)("SalePrice") = price
                ParticularsTable.Rows(rowIndex)("TotalPrice") = total
                rowIndex = rowIndex + 1
            Next
            rowIndex = 0
            ' Runs after every row has been rewritten, so the tax totals are worked out from the
            ' new SalePrice and TotalPrice values.
            RefreshTaxTotals()
        End If
    End Sub
#End Region

End Class
