' Loads waiters, product groups and products into the billing screen's grids, and turns a click on
' a product into a line in the cart table _orderItems. A group click or a search (Enter key or
' button) goes through LoadProducts, which refills OrderItemsTable with discounted prices and
' binds it to ItemsGrid. A product click opens QuantityDialog and passes the chosen row to
' AddItemToCart, which fetches tax data, either merges the item into a matching cart line or adds
' a new one, and finishes in RecalculateTotals. For Dine-in orders each cart change is also
' written to TableHoldRegister inside a transaction on the shared _connection, and every failure
' undoes the in-memory change so the cart and the hold table stay matched.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm3
    Inherits Form

    ''' <summary>
    ''' Position in OrderItemsTable, not in the grid, of the product last clicked.
    ''' OnProductCellClick sets it and reads it straight away.
    ''' </summary>
    Friend SelectedItemRow As Integer

    ''' <summary>
    ''' Fills ServedByComboBox with non-deleted Waiter or Server employees, newest ID first, each
    ''' shown as "name (id)". It opens and closes the shared _connection itself, so the connection
    ''' must be closed on entry.
    ''' </summary>
    Private Sub LoadEmployees()
        Dim da As New SqlCeDataAdapter
        Dim cmd As SqlCeCommand
        Dim ds As New DataSet()
        Dim query As String = Nothing

        query = "SELECT EmpId, EmpName + ' (' + EmpId + ')' as EmpName FROM EmployeeRegister where (Designation = 'Waiter' OR Designation = 'Server') and Deleted = 0 ORDER BY ID DESC"
        _connection.Open()

        cmd = New SqlCeCommand(query, _connection)
        da.SelectCommand = cmd
        da.Fill(ds)
        da.Dispose()
        cmd.Dispose()
        _connection.Close()

        ' A placeholder row with EmpId "0" and the text "Select" goes at position 0, so index 0
        ' means that no waiter is chosen yet.
        Dim newDR As DataRow = ds.Tables(0).NewRow()
        newDR("EmpId") = "0"
        newDR("EmpName") = "Select"

        ds.Tables(0).Rows.InsertAt(newDR, 0)

        ServedByComboBox.DataSource = ds.Tables(0)
        ServedByComboBox.ValueMember = "EmpId"
        ServedByComboBox.DisplayMember = "EmpName"
        ServedByComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Binds CategoryGrid to the non-deleted groups in alphabetical order. Column 0 shows the group
    ''' name and column 1 holds the Id that OnGroupCellClick reads.
    ''' </summary>
    Private Sub LoadGroups()
        Dim dt As New DataTable
        Using sqlCon As New SqlCeConnection(_connectionString)
            Using sqlCmd As New SqlCeCommand("SELECT GroupName, Id from GroupMaster WHERE Deleted = 0 Order By GroupName ASC ", sqlCon)
                Using adapter As New SqlCeDataAdapter(sqlCmd)
                    _gridSource = New DataTable
                    adapter.Fill(_gridSource)
                End Using
            End Using
        End Using
        ' Each group row is 75 pixels tall.
        CategoryGrid.RowTemplate.Height = 75
        CategoryGrid.DataSource = _gridSource

        ' Index 1 is the Id column only because the SELECT lists GroupName before Id. Swapping
        ' that order would hide the name instead.
        CategoryGrid.Columns(1).Visible = False
    End Sub

    Private Sub OnGroupCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellClick
        ' Clicks are ignored while any of these five forms is open, and on the header row, where
        ' RowIndex is -1.
        If My.Forms.TableStatusForm.Visible = False AndAlso My.Forms.KotHistoryForm.Visible = False AndAlso My.Forms.ReservationSearchForm.Visible = False AndAlso My.Forms.ClosureReportForm.Visible = False AndAlso My.Forms.SaleHistoryForm.Visible = False AndAlso e.RowIndex >= 0 Then
            Dim startPoint As Integer = CInt(MousePosition.X - Me.Location.X - 5)
            Dim endPoint As Integer = CInt(MousePosition.Y - Me.Location.Y - 23)
            Dim locationOnForm As Point = New Point(startPoint, endPoint)

            ' The hidden group Id is passed as cid, and GROUP mode compares it with
            ' ProductMaster.GroupName. The clicked row index is kept in _companyAddress as text.
            _companyName = CategoryGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            _companyAddress = e.RowIndex.ToString
            LoadProducts(_companyName, "GROUP")
        End If

    End Sub


    Private Sub OnGroupBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles CategoryGrid.DataBindingComplete
        ' Clears the grid's selection after each data bind, so no group row shows as selected at
        ' first.
        CategoryGrid.ClearSelection()
    End Sub

    Private Sub OnGroupCellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseEnter
        CategoryGrid.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' When the pointer leaves a data cell, the row is painted white text on blue, darker in dark
    ''' mode, and the hand cursor from OnGroupCellEnter is reset. Header cells only reset the
    ''' cursor.
    ''' </summary>
    Private Sub OnGroupRowFormat(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseLeave
        If e.RowIndex < 0 Then
            CategoryGrid.Cursor = Cursors.Default
            Exit Sub
        End If
        CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White

        If _darkMode = True Then
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
        Else
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
        End If

        CategoryGrid.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Refills OrderItemsTable with active, sellable, non-deleted products chosen by filterMode,
    ''' then rewrites each row's SalePrice as the final price after the price list and discount. An
    ''' empty cid, or an unknown mode, loads every such product.
    ''' </summary>
    Private Sub LoadProducts(ByVal cid As String, ByVal filterMode As String)
        Dim query As String = String.Empty

        ' Clear removes the old rows but keeps the table's columns, so ItemsGrid never shows a
        ' stale mix of results.
        OrderItemsTable.Clear()
        Dim salePrice As Decimal = 0
        Dim discountPrice As Decimal = 0
        Dim mrp As String

        If cid = String.Empty Then
            query = "SELECT ProductName, SalePrice, MRP, Id from ProductMaster where Deleted = 0 and InternalProduct = 0 and Status = 1 Order By Id ASC"
        Else
            Select Case filterMode
                Case "GROUP"
                    query = "SELECT ProductName, SalePrice, MRP, SaleDiscount, Id from ProductMaster where Deleted = 0 and InternalProduct = 0 and GroupName = @GroupId and Status = 1 Order By Id ASC"

                Case "ITEM CODE"
                    query = "SELECT ProductName, SalePrice, MRP, SaleDiscount, Id from ProductMaster where Deleted = 0 and InternalProduct = 0 and ProductCode = @ProductCode and Status = 1 Order By Id ASC"

                Case "ITEM NAME"
                    query = "SELECT ProductName, SalePrice, MRP, SaleDiscount, Id from ProductMaster where Deleted = 0 and InternalProduct = 0 and ProductName like @ProductName and Status = 1 Order By Id ASC"

                Case Else
                    query = "SELECT ProductName, SalePrice, MRP, SaleDiscount, Id from ProductMaster where Deleted = 0 and InternalProduct = 0 and Status = 1 Order By Id ASC"

            End Select
        End If

        Using SqlCon As New SqlCeConnection(_connectionString)
            Using sqlCmd As New SqlCeCommand(query, SqlCon)
                With sqlCmd
                    ' All three parameters are added whatever the query. The name search wraps the
                    ' trimmed text in % so that LIKE matches anywhere in the name; for example
                    ' "tea" becomes "%tea%".
                    .Parameters.AddWithValue("GroupId", cid)
                    .Parameters.AddWithValue("ProductCode", cid)
                    .Parameters.AddWithValue("ProductName", "%" & Trim(cid) & "%")
                End With
                Using adapter As SqlCeDataAdapter = New SqlCeDataAdapter(sqlCmd)
                    adapter.Fill(OrderItemsTable)
                End Using
            End Using
        End Using

        salePrice = Nothing

        mrp = String.Empty

        discountPrice = 0
        Dim i As Integer = 0

        ' i moves in step with r, so Rows(i) is the same row as r and the computed price goes back
        ' into that row.
        For Each r As DataRow In OrderItemsTable.Rows

            ' The per-row values are reset so a price or MRP from the previous product never
            ' carries over.
            discountPrice = 0
            salePrice = 0
            mrp = String.Empty

            salePrice = Val(r("SalePrice"))
            If r("MRP") IsNot DBNull.Value Then
                mrp = r("MRP").ToString
            End If

            ' When the product price list is on, element 2 of the returned array, if non-empty,
            ' replaces the sale price and element 0 replaces the MRP. An empty element 0 clears
            ' the MRP.
            If My.Forms.DashboardForm.UseProductPriceList Then
                Dim prices() As String = BillingData.GetProductPrices(r("Id"))
                If prices(2) <> String.Empty Then
                    If prices(0) <> String.Empty Then
                        mrp = prices(0)
                    Else
                        mrp = String.Empty
                    End If
                    salePrice = CDec(prices(2))
                End If
            End If

            ' SaleDiscount is a percentage of the sale price, rounded to two places before it is
            ' subtracted. For example, a price of 200 with SaleDiscount 10 gives a discount of
            ' 20.00 and a final price of 180.00.
            If r("SaleDiscount") IsNot DBNull.Value AndAlso r("SaleDiscount").ToString() <> "" Then
                discountPrice = Val(r("SaleDiscount"))
                If discountPrice > 0 Then
                    discountPrice = (salePrice * discountPrice) / 100
                    discountPrice = Math.Round(discountPrice, 2)
                End If
            End If
            salePrice = salePrice - discountPrice


            ' The price is stored as text with two decimals, and AddItemToCart receives it in that
            ' form.
            OrderItemsTable.Rows(i)("SalePrice") = Format(salePrice, "0.00")
            ' An empty mrp leaves the row's MRP as loaded, so a price list that clears the MRP
            ' does not blank the column.
            If mrp <> String.Empty Then
                OrderItemsTable.Rows(i)("MRP") = mrp
            End If
            i = i + 1
        Next
        i = 0

        ItemsGrid.DataSource = OrderItemsTable
        ItemsGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Hides ItemsGrid when the search or group returned no products, and clears the selection so
    ''' no product looks picked.
    ''' </summary>
    Private Sub OnProductBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles ItemsGrid.DataBindingComplete
        ItemsGrid.ClearSelection()
        If ItemsGrid.Rows.Count > 0 Then
            ItemsGrid.Visible = True

        Else
            ItemsGrid.Visible = False
        End If
    End Sub

    Private Sub OnSearchKeyDown(sender As Object, e As KeyEventArgs) Handles ItemSearchBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            RunSearch()
        End If
    End Sub

    Private Sub OnSearchButtonClick(sender As System.Object, e As System.EventArgs) Handles SearchButton.Click
        RunSearch()
    End Sub

    ''' <summary>
    ''' Blank search text does nothing. Otherwise the search runs by whichever radio button is
    ''' checked; if neither is checked, nothing loads but the box is still cleared.
    ''' </summary>
    Private Sub RunSearch()
        If Trim(ItemSearchBox.Text) <> "" Then
            If NameRadioButton.Checked Then
                LoadProducts(Trim(ItemSearchBox.Text), "ITEM NAME")
            End If

            If CodeRadioButton.Checked Then
                LoadProducts(Trim(ItemSearchBox.Text), "ITEM CODE")
            End If
            ItemSearchBox.Text = ""
        End If
    End Sub

    Private Sub OnClockTick(sender As System.Object, e As System.EventArgs) Handles TimerTime.Tick
        ' Shows the date, for example "05 March 2024", then a wide gap, then the long time.
        TimeLabel.Text = Format(Now, "dd MMMM yyyy") & "          " & Now.ToLongTimeString
    End Sub

    ''' <summary>
    ''' These two handlers keep the radio buttons exclusive by hand and mark the checked one in red.
    ''' </summary>
    Private Sub OnCodeSearchChecked(sender As System.Object, e As System.EventArgs) Handles CodeRadioButton.CheckedChanged
        If CodeRadioButton.Checked Then
            CodeRadioButton.ForeColor = Color.Red
            NameRadioButton.Checked = False
        Else
            CodeRadioButton.ForeColor = Color.Black
        End If
    End Sub

    Private Sub OnNameSearchChecked(sender As System.Object, e As System.EventArgs) Handles NameRadioButton.CheckedChanged
        If NameRadioButton.Checked Then
            NameRadioButton.ForeColor = Color.Red
            CodeRadioButton.Checked = False
        Else
            NameRadioButton.ForeColor = Color.Black
        End If
    End Sub

    Private Sub OnProductCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellClick
        If My.Forms.TableStatusForm.Visible = False AndAlso My.Forms.KotHistoryForm.Visible = False AndAlso My.Forms.ReservationSearchForm.Visible = False AndAlso My.Forms.ClosureReportForm.Visible = False AndAlso My.Forms.SaleHistoryForm.Visible = False AndAlso e.RowIndex >= 0 Then

            ' The grid row is mapped back to its bound OrderItemsTable row, so sorting the grid
            ' does not change which product is picked.
            SelectedItemRow = OrderItemsTable.Rows.IndexOf(CType(ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).DataBoundItem, DataRowView).Row)

            ' A Dine-in order needs a table, and index 0 of TableComboBox counts as no table
            ' chosen.
            If _orderType = "Dine-in" Then
                If TableComboBox.SelectedIndex = 0 Then
                    MessageBox.Show("You need to select table number first before adding items!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

            Dim qtyDialog As New QuantityDialog

            ' Only OK adds the item. The quantity comes from the dialog's _selectedQuantity and
            ' the price is the already discounted SalePrice text.
            If qtyDialog.ShowDialog() = DialogResult.OK Then

                ' The MRP text is passed only when the row has a non-null Id; otherwise an empty
                ' MRP is sent.
                If OrderItemsTable.Rows(SelectedItemRow)("Id") IsNot DBNull.Value Then
                    AddItemToCart(OrderItemsTable.Rows(SelectedItemRow)("Id"), String.Empty, qtyDialog._selectedQuantity, OrderItemsTable.Rows(SelectedItemRow)("SalePrice"), OrderItemsTable.Rows(SelectedItemRow)("MRP").ToString)
                Else
                    AddItemToCart(OrderItemsTable.Rows(SelectedItemRow)("Id"), String.Empty, qtyDialog._selectedQuantity, OrderItemsTable.Rows(SelectedItemRow)("SalePrice"), String.Empty)
                End If

                ItemsGrid.ClearSelection()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds qty of itemId to _orderItems at salePrice, with every amount passed as text. The steps
    ''' are: check rights, read the product's name, tax rates and UoM, remove tax from the price
    ''' when prices include tax, then merge into a line with the same item and adjusted price or
    ''' append a new line. Dine-in orders mirror the change into TableHoldRegister. The method
    ''' always ends by rebinding ParticularsGrid and calling RecalculateTotals, unless it exits
    ''' early.
    ''' </summary>
    Private Sub AddItemToCart(ByVal itemId As String, ByVal remarks As String, ByVal qty As String, ByVal salePrice As String, ByVal mrp As String)
        If Not UserRights.IsAllowed("invoice", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim itemName As String = String.Empty
        Dim uom As String = String.Empty
        Dim netPrice As String = String.Empty
        Dim discountAmt As String = String.Empty
        Dim totalPrice As String = String.Empty
        Dim discountVal As String = String.Empty
        Dim discountType As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim originalPrice As String = String.Empty

        ' Uses the shared _connection and closes it again before any cart work. If no product row
        ' is found, the name, rates and UoM stay empty.
        _connection.Open()
        Dim query As String = "Select ProductName, CGSTRate, SGSTRate, IGSTRate, UoM from ProductMaster where Id = @Id"
        Dim cmd As New SqlCeCommand(query, _connection)
        cmd.Parameters.AddWithValue("Id", itemId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        If reader.Read() Then
            If reader("ProductName") IsNot DBNull.Value Then
                itemName = reader("ProductName").ToString
            End If
            If reader("CGSTRate") IsNot DBNull.Value Then
                cgstRate = reader("CGSTRate").ToString
            End If
            If reader("SGSTRate") IsNot DBNull.Value Then
                sgstRate = reader("SGSTRate").ToString
            End If
            If reader("IGSTRate") IsNot DBNull.Value Then
                igstRate = reader("IGSTRate").ToString
            End If
            If reader("UoM") IsNot DBNull.Value Then
                uom = reader("UoM").ToString
            End If
        End If
        reader.Close()
        _connection.Close()

        ' originalPrice keeps the price as passed in, with tax included when prices include tax,
        ' and it is stored in the cart's last column.
        originalPrice = salePrice
        Dim serial As Integer
        Dim rowIndex As Integer
        ' For GST bills whose sale prices include tax, IGST is taken out of the price. For
        ' example, 118 with IGST 18 gives a rate of 1.18 and a price of 100.00. With no IGST rate
        ' the price is only reformatted.
        If salePrice <> String.Empty AndAlso ServedBy <> "Non GST" AndAlso ServedBy <> "Bill of Supply" AndAlso Not My.Forms.DashboardForm.SalePriceExcludesTax Then
            If igstRate <> "" Then
                Dim rate As Decimal = CDec(igstRate) / 100
                rate = rate + 1
                rate = CDec(Val(salePrice)) / rate
                salePrice = AppUtilities.FormatAmount(CDec(Format(rate, "0.00")))
            Else
                salePrice = AppUtilities.FormatAmount(CDec(Val(salePrice)))
            End If
        End If

        netPrice = salePrice
        ' The line total is price times quantity, padded to two decimals. For example, 100 × 1.5
        ' gives "150" and becomes "150.00", while 12.5 becomes "12.50".
        totalPrice = CStr(CDec(Val(salePrice) * Val(qty)))
        If totalPrice.Contains(".") AndAlso totalPrice.Length = totalPrice.IndexOf(".") + 2 Then
            totalPrice &= "0"
        End If
        If Not totalPrice.Contains(".") Then
            totalPrice &= ".00"
        End If

        ' Both branches give count + 1, so serials run 1, 2, 3 in the order lines are added.
        If _orderItems.Rows.Count <= 0 Then
            serial = 1
        Else
            serial = _orderItems.Rows.Count + 1
        End If

        rowIndex = 0
        ' A line with the same ItemId and the same tax-adjusted SalePrice is merged into. When
        ' none matches, FirstOrDefault gives Nothing, IndexOf returns -1, and a new line is added.
        rowIndex = _orderItems.Rows.IndexOf(_orderItems.Select(String.Format("ItemId = {0} and SalePrice = {1}", itemId, salePrice)).FirstOrDefault())

        If rowIndex < 0 Then
            ' The argument order must match _orderItems' column order. AcceptChanges makes the row
            ' Unchanged, so a later Remove deletes it outright.
            Dim newRow As DataRow = _orderItems.Rows.Add(serial, CInt(itemId), itemName, uom, qty, CDec(salePrice), totalPrice, cgstRate, sgstRate, igstRate, discountAmt, discountVal, discountType, remarks, CDec(netPrice), CDec(Val(mrp)), CDec(originalPrice))
            _orderItems.AcceptChanges()

            ' For Dine-in, the new line is written to TableHoldRegister, and the table gets a
            ' RestroTableStatus row if it has none yet, all in one transaction. Each failure rolls
            ' back, closes the connection, removes newRow from the cart, shows an error, logs it
            ' and exits, so the cart never holds a line the table lacks.
            If _orderType = "Dine-in" Then
                _connection.Open()
                Dim trans As SqlCeTransaction = _connection.BeginTransaction()
                Dim sql As String = String.Empty
                sql &= "INSERT INTO TableHoldRegister (BillType, TableId, Serial, ItemId, ItemName, Qty, UoM, SalePrice, TotalPrice, CgstRate, SgstRate, IgstRate, DiscountAmt, DiscountVal, DiscountType, EmpId, ClientId) "
                sql &= "VALUES (@BillType, @TableId, @Serial, @ItemId, @ItemName, @Qty, @UoM, @SalePrice, @TotalPrice, @CgstRate, @SgstRate, @IgstRate, @DiscountAmt, @DiscountVal, @DiscountType, @EmpId, @ClientId)"
                Dim tableExists As Boolean

                Using insertCmd As New SqlCeCommand()
                    insertCmd.Transaction = trans
                    insertCmd.Connection = _connection
                    insertCmd.CommandType = CommandType.Text
                    insertCmd.CommandText = sql
                    With insertCmd
                        .Parameters.AddWithValue("@BillType", TypeComboBox.SelectedItem.ToString)
                        .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue.ToString)
                        .Parameters.AddWithValue("@Serial", serial)
                        .Parameters.AddWithValue("@ItemId", itemId)
                        .Parameters.AddWithValue("@ItemName", itemName)
                        .Parameters.AddWithValue("@Qty", qty)
                        .Parameters.AddWithValue("@UoM", uom)
                        .Parameters.AddWithValue("@SalePrice", Val(salePrice))
                        .Parameters.AddWithValue("@TotalPrice", Val(totalPrice))
                        .Parameters.AddWithValue("@DiscountAmt", String.Empty)
                        .Parameters.AddWithValue("@DiscountType", String.Empty)
                        .Parameters.AddWithValue("@DiscountVal", String.Empty)
                        .Parameters.AddWithValue("@CGSTRate", cgstRate)
                        .Parameters.AddWithValue("@SGSTRate", sgstRate)
                        .Parameters.AddWithValue("@IGSTRate", igstRate)
                        .Parameters.AddWithValue("@EmpId", _employeeId)
                        .Parameters.AddWithValue("@ClientId", _clientId)
                    End With
                    Try
                        insertCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Table Hold 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        _orderItems.Rows.Remove(newRow)
                        _orderItems.AcceptChanges()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Hold 1")
                        Exit Sub
                    End Try
                End Using

                ' This read runs inside the same transaction, so it is on the same connection as
                ' the insert above.
                tableExists = False
                Try
                    Using selectCmd As New SqlCeCommand()
                        selectCmd.Transaction = trans
                        selectCmd.Connection = _connection
                        selectCmd.CommandType = CommandType.Text
                        selectCmd.CommandText = "Select Id from RestroTableStatus where TableId = @Id"
                        selectCmd.Parameters.AddWithValue("@Id", TableComboBox.SelectedValue.ToString)
                        Using statusReader As SqlCeDataReader = selectCmd.ExecuteReader()
                            If statusReader.Read() Then
                                tableExists = True
                            End If
                        End Using
                    End Using
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Table Hold 2 RB")
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    _orderItems.Rows.Remove(newRow)
                    _orderItems.AcceptChanges()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Hold 2")
                    Exit Sub
                End Try

                sql = String.Empty
                ' Only the first item put on a free table records its start time. Later items find
                ' the existing row and skip this insert.
                If Not tableExists Then
                    sql &= "INSERT INTO RestroTableStatus (TableId, StartTime) "
                    sql &= "VALUES (@TableId, @StartTime)"
                    Using statusCmd As New SqlCeCommand()
                        statusCmd.Transaction = trans
                        statusCmd.Connection = _connection
                        statusCmd.CommandType = CommandType.Text
                        statusCmd.CommandText = sql
                        With statusCmd
                            .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue.ToString)
                            .Parameters.Add("@StartTime", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            statusCmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                trans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Table Hold 2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            _orderItems.Rows.Remove(newRow)
                            _orderItems.AcceptChanges()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Hold 2")
                            Exit Sub
                        End Try
                    End Using
                End If

                ' Immediate mode writes the committed changes to the database file at commit time
                ' instead of deferring the flush.
                trans.Commit(CommitMode.Immediate)
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
            End If
        Else
            ' Merge branch: the new amount is added to the line's existing total, then padded to
            ' two decimals as above.
            totalPrice = CStr(Val(totalPrice) + Val(_orderItems.Rows(rowIndex)("TotalPrice")))
            If totalPrice.Contains(".") AndAlso totalPrice.Length = totalPrice.IndexOf(".") + 2 Then
                totalPrice &= "0"
            End If
            If Not totalPrice.Contains(".") Then
                totalPrice &= ".00"
            End If

            ' The summed quantity is padded to three decimals when it has a fraction. For example,
            ' "1.5" becomes "1.500" and "1.25" becomes "1.250", while whole numbers such as "3"
            ' stay as they are.
            qty = CStr(Val(qty) + Val(_orderItems.Rows(rowIndex)("Qty")))
            If qty.Contains(".") Then
                If qty.Length = qty.IndexOf(".") + 3 Then
                    qty &= "0"
                End If
                If qty.Length = qty.IndexOf(".") + 2 Then
                    qty &= "00"
                End If
            End If

            ' The old values are saved so that a failed database update can put the cart line back
            ' as it was.
            Dim oldQty As Object = _orderItems.Rows(rowIndex)("Qty")
            Dim oldTotal As Object = _orderItems.Rows(rowIndex)("TotalPrice")
            _orderItems.Rows(rowIndex)("Qty") = qty
            _orderItems.Rows(rowIndex)("TotalPrice") = totalPrice

            ' The hold row is found by the cart position plus one, which matches the serial given
            ' as count + 1 when the line was first added.
            If _orderType = "Dine-in" Then
                _connection.Open()
                Dim trans As SqlCeTransaction = _connection.BeginTransaction()
                Dim sql As String = String.Empty
                sql &= "UPDATE TableHoldRegister SET BillType = @BillType, Qty = @Qty, TotalPrice = @TotalPrice, EmpId = @EmpId, ClientId = @ClientId "
                sql &= "WHERE TableId = @TableId and Serial = @Serial"
                Using updateCmd As New SqlCeCommand()
                    updateCmd.Transaction = trans
                    updateCmd.Connection = _connection
                    updateCmd.CommandType = CommandType.Text
                    updateCmd.CommandText = sql
                    With updateCmd
                        .Parameters.AddWithValue("@BillType", TypeComboBox.SelectedItem.ToString)
                        .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue.ToString)
                        .Parameters.AddWithValue("@Serial", rowIndex + 1)
                        .Parameters.AddWithValue("@Qty", qty)
                        .Parameters.AddWithValue("@TotalPrice", Val(totalPrice))
                        .Parameters.AddWithValue("@EmpId", _employeeId)
                        .Parameters.AddWithValue("@ClientId", _clientId)
                    End With
                    Try
                        updateCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Table Hold 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        _orderItems.Rows(rowIndex)("Qty") = oldQty
                        _orderItems.Rows(rowIndex)("TotalPrice") = oldTotal
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Hold 1")
                        Exit Sub
                    End Try
                End Using

                trans.Commit(CommitMode.Immediate)
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
            End If
        End If

        ' Makes sure the shared connection is closed on every path that reaches the UI refresh.
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If

        ParticularsGrid.DataSource = _orderItems
        ' Scrolls to the last cart line, recomputes totals, returns focus to the search box and
        ' plays a sound to confirm the add.
        ParticularsGrid.FirstDisplayedScrollingRowIndex = ParticularsGrid.RowCount - 1
        RecalculateTotals()
        ItemSearchBox.Focus()
        System.Media.SystemSounds.Asterisk.Play()
    End Sub

    ''' <summary>
    ''' Recomputes each line's TotalPrice as SalePrice × Qty, then picks a summary routine by bill
    ''' type. Non GST and Bill of Supply use RecalculateSummary; GST uses RecalculateTotals2 at
    ''' order stage 0 or 1 and RecalculateSummary otherwise. Any other ServedBy value only gets the
    ''' line totals.
    ''' </summary>
    Private Sub RecalculateTotals()
        Dim i As Integer = 0
        For Each r As DataRow In _orderItems.Rows
            ' i moves in step with r, so each row gets its own product. This numeric value
            ' replaces the padded text totals set in AddItemToCart.
            _orderItems.Rows(i)("TotalPrice") = Val(r("SalePrice").ToString) * Val(r("Qty").ToString)
            i = i + 1
        Next
        ' Marks the recomputed totals as unchanged, keeping every cart row Unchanged as
        ' AddItemToCart does after each add.
        _orderItems.AcceptChanges()

        If ServedBy = "Non GST" OrElse ServedBy = "Bill of Supply" Then
            RecalculateSummary()
        End If

        If ServedBy = "GST" Then
            If _orderStage = 1 OrElse _orderStage = 0 Then
                RecalculateTotals2()
            Else
                RecalculateSummary()
            End If
        End If
    End Sub

End Class
