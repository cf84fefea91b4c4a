' Adds a product to the open bill, or merges it into a matching bill line, and keeps a dine-in
' table's held order in step with the in-memory bill. AddItemToBill first checks the user's
' rights. It then reads the product's details and image from _productTable, converts a
' tax-inclusive price to a net price, and either appends a new BillItems row or adds the quantity
' and total to an existing row with the same item and price. For dine-in orders, the same change
' is written to TableHoldRegister inside a transaction on _connection, and the table is marked
' occupied the first time. RecalculateTotals then recomputes every line total and passes the bill
' to a tax or no-tax calculation, chosen by bill type and payment mode.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm
    Inherits Form

    Private Sub AddItemToBill(ByVal itemId$, ByVal itemCode$, ByVal quantity$, ByVal salePrice$)
        ' The rights check comes before any lookup or change, so a denied user leaves both the
        ' bill and the database untouched.
        If UserRights.IsAllowed("invoice", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Nothing happens, not even a message, unless a product with this Id exists in
        ' _productTable.
        If _productTable.Select("Id='" & itemId & "'", "").Length > 0 Then
            ' Every detail starts empty, so a DBNull column in the product row leaves an empty
            ' string that later Val calls treat as zero.
            Dim mrp As String = String.Empty, productName As String = String.Empty, uom As String = String.Empty, unitPrice As String = String.Empty, discountAmount As String = String.Empty, totalPrice As String = String.Empty, discountValue As String = String.Empty, discountType As String = String.Empty, cgstRate As String = String.Empty, sgstRate As String = String.Empty, igstRate As String = String.Empty, enteredPrice As String = String.Empty
            ' This default icon stays in place when the product has no stored image.
            Dim itemImage As Image = ImageResources.IconBiometricGreen26
            ' The loop scans every row rather than stopping at the first match, so if Ids were
            ' ever duplicated, the last matching row's values would win.
            For Each productRow As DataRow In _productTable.Rows
                If productRow("Id").ToString = itemId Then
                    If productRow("ProductName") IsNot DBNull.Value Then productName = productRow("ProductName").ToString
                    If productRow("CGSTRate") IsNot DBNull.Value Then cgstRate = productRow("CGSTRate").ToString
                    If productRow("SGSTRate") IsNot DBNull.Value Then sgstRate = productRow("SGSTRate").ToString
                    If productRow("IGSTRate") IsNot DBNull.Value Then igstRate = productRow("IGSTRate").ToString
                    If productRow("UoM") IsNot DBNull.Value Then uom = productRow("UoM").ToString
                    If productRow("MRP") IsNot DBNull.Value Then mrp = productRow("MRP").ToString
                    If productRow("ItemImage") IsNot DBNull.Value Then
                        Dim imgArray As Byte() = productRow("ItemImage")
                        If imgArray IsNot Nothing Then
                            Using ms As New IO.MemoryStream(imgArray, 0, imgArray.Length)
                                ms.Write(imgArray, 0, imgArray.Length)
                                ' The image is copied into a new Bitmap so that it no longer
                                ' depends on the stream, which is disposed when the Using block
                                ' ends.
                                Using returnImage = System.Drawing.Image.FromStream(ms, True)
                                    itemImage = New Bitmap(returnImage)
                                End Using
                            End Using
                        End If
                    End If
                End If
            Next

            ' The price exactly as passed in is kept here before any tax is stripped, and it is
            ' stored separately on the bill row.
            enteredPrice = salePrice

            ' Tax is taken out only for a GST-type bill when the dashboard setting says sale
            ' prices include tax. For example, 118 at an IGST rate of 18 becomes 118 / 1.18 =
            ' 100.00.
            If salePrice <> String.Empty AndAlso BillType <> "Non GST" AndAlso BillType <> "Bill of Supply" AndAlso My.Forms.DashboardForm.SalePriceExcludesTax = False Then
                If igstRate <> "" Then
                    Dim gstPart As Decimal = CDec(igstRate) / 100
                    gstPart = gstPart + 1
                    gstPart = CDec(Val(salePrice)) / gstPart
                    salePrice = (AppUtilities.FormatAmount(Format(gstPart, "0.00")))
                Else
                    ' With no IGST rate on the product, the price is only formatted and no tax is
                    ' removed.
                    salePrice = (AppUtilities.FormatAmount(Val(salePrice)))
                End If
            End If
            unitPrice = salePrice
            ' The total becomes a string from the decimal product. For example, 2.5 × 3 gives
            ' "7.5", which the next check pads to "7.50".
            totalPrice = CDec(Val(salePrice) * Val(quantity))
            If totalPrice.Contains(".") Then
                If totalPrice.Length = totalPrice.IndexOf(".") + 2 Then
                    totalPrice += "0"
                End If
            End If

            ' Whole-number totals get two decimals appended, so "200" becomes "200.00".
            If Not totalPrice.Contains(".") Then
                totalPrice += ".00"
            End If

            Dim serial As Integer
            ' Serial is always the row count plus one. It is also the key that ties the row to its
            ' TableHoldRegister record.
            If BillItems.Rows.Count <= 0 Then
                serial = 1
            Else
                serial = BillItems.Rows.Count + 1
            End If

            Dim existingIndex As Integer = 0
            ' The match needs both the same ItemId and the same net SalePrice, so the same item at
            ' a different price becomes a separate line. The invariant culture keeps "." as the
            ' decimal point in the filter expression. When no row matches, FirstOrDefault gives
            ' Nothing and IndexOf returns -1.
            existingIndex = BillItems.Rows.IndexOf(BillItems.Select(String.Format("ItemId = {0} and SalePrice = {1}", itemId, Val(salePrice).ToString(System.Globalization.CultureInfo.InvariantCulture))).FirstOrDefault)
            If existingIndex < 0 Then
                ' These values are positional and must follow the BillItems column order. The
                ' discount fields start empty, and the unit price and entered price are stored
                ' alongside the net sale price.
                BillItems.Rows.Add(serial, CInt(itemId), productName, uom,
                    quantity, CDec(Val(salePrice)), totalPrice,
                        cgstRate,
                        sgstRate, igstRate,
                        discountAmount, discountValue,
                        discountType, itemCode, CDec(Val(unitPrice)), CDec(Val(mrp)), CDec(Val(enteredPrice)), String.Empty,
                        itemImage, DefaultImage1, DefaultImage2, DefaultImage3)
                BillItems.AcceptChanges()

                ' Only dine-in orders are mirrored to the database, so that a table's held order
                ' can be restored later.
                If (OrderType = "Dine-in") Then
                    _connection.Open()
                    ' One transaction covers the register insert and the table-status insert, so
                    ' both are committed together or both are rolled back.
                    Dim transaction As SqlCeTransaction = _connection.BeginTransaction()

                    Dim query4 As String = String.Empty
                    query4 += "INSERT INTO TableHoldRegister (BillType, TableId, Serial, ItemId, ItemName, Qty, UoM, SalePrice, TotalPrice, CgstRate, SgstRate, IgstRate, DiscountAmt, DiscountVal, DiscountType, EmpId, ClientId) "
                    query4 += "VALUES (@BillType, @TableId, @Serial, @ItemId, @ItemName, @Qty, @UoM, @SalePrice, @TotalPrice, @CgstRate, @SgstRate, @IgstRate, @DiscountAmt, @DiscountVal, @DiscountType, @EmpId, @ClientId)"
                    Using cmd2 As New SqlCeCommand
                        cmd2.Transaction = transaction
                        cmd2.Connection = _connection
                        cmd2.CommandType = CommandType.Text
                        cmd2.CommandText = query4
                        With cmd2
                            .Parameters.AddWithValue("@BillType", BillType)
                            ' This needs a selected table in TableComboBox. Its value is the key
                            ' shared with RestroTableStatus.
                            .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue.ToString)
                            .Parameters.AddWithValue("@Serial", serial)
                            .Parameters.AddWithValue("@ItemId", itemId)
                            .Parameters.AddWithValue("@ItemName", productName)
                            .Parameters.AddWithValue("@Qty", quantity)
                            .Parameters.AddWithValue("@UoM", uom)
                            .Parameters.AddWithValue("@SalePrice", Val(salePrice))
                            .Parameters.AddWithValue("@TotalPrice", Val(totalPrice))
                            .Parameters.AddWithValue("@DiscountAmt", String.Empty)
                            .Parameters.AddWithValue("@DiscountType", String.Empty)
                            .Parameters.AddWithValue("@DiscountVal", String.Empty)
                            .Parameters.AddWithValue("@CGSTRate", cgstRate)
                            .Parameters.AddWithValue("@SGSTRate", sgstRate)
                            .Parameters.AddWithValue("@IGSTRate", igstRate)
                            .Parameters.AddWithValue("@EmpId", CustomerPhone)
                            .Parameters.AddWithValue("@ClientId", ClientId)
                        End With
                        ' If the insert fails, the transaction is rolled back, the connection is
                        ' closed, the user is told, the first 250 characters of the error are
                        ' logged, and the method returns before the table-status step.
                        Try
                            cmd2.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Table Hold 1 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Hold 1")
                            Exit Sub
                        End Try
                    End Using

                    ' This shows whether the table already has a status row, meaning an item was
                    ' held on it before.
                    Dim isAlready As Boolean = False
                    Try
                        Using cmd As New SqlCeCommand()
                            cmd.Transaction = transaction
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = "Select Id from RestroTableStatus where TableId = @Id"
                            cmd.Parameters.AddWithValue("@Id", TableComboBox.SelectedValue.ToString)
                            Using cdr = cmd.ExecuteReader()
                                If cdr.Read() Then
                                    isAlready = True
                                End If
                            End Using
                        End Using
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Table Hold 2 RB")
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Hold 2")
                        Exit Sub
                    End Try

                    query4 = String.Empty
                    ' Only the first item held on a table inserts a status row, so StartTime
                    ' records when the table was first used and is not reset by later items.
                    If (isAlready = False) Then
                        query4 += "INSERT INTO RestroTableStatus (TableId, StartTime) "
                        query4 += "VALUES (@TableId, @StartTime)"
                        Using cmd2 As New SqlCeCommand
                            cmd2.Transaction = transaction
                            cmd2.Connection = _connection
                            cmd2.CommandType = CommandType.Text
                            cmd2.CommandText = query4
                            With cmd2
                                .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue.ToString)
                                .Parameters.Add("@StartTime", SqlDbType.DateTime).Value = Now
                            End With
                            Try
                                cmd2.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Table Hold 2 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                                If _connection.State = ConnectionState.Open Then _connection.Close()
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Hold 2")
                                Exit Sub
                            End Try
                        End Using
                    End If
                    ' The immediate commit mode makes SQL Server Compact flush the changes to the
                    ' database file before returning.
                    transaction.Commit(CommitMode.Immediate)
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                End If
            Else
                ' Merging adds the new line total to the stored one. For example, an existing
                ' 200.00 plus a new 100 gives 300, which is padded to "300.00".
                totalPrice = (Val(totalPrice) + Val(BillItems.Rows(existingIndex).Item("TotalPrice")))
                If totalPrice.Contains(".") Then
                    If totalPrice.Length = totalPrice.IndexOf(".") + 2 Then
                        totalPrice += "0"
                    End If
                End If

                If Not totalPrice.Contains(".") Then
                    totalPrice += ".00"
                End If

                ' The merged quantity is padded to three decimals when it has any. For example,
                ' 1.5 + 1 gives "2.5", which becomes "2.500", and 1.25 becomes "1.250". A whole
                ' number such as 3 stays as it is.
                quantity = (Val(quantity) + Val(BillItems.Rows(existingIndex).Item("Qty")))
                If quantity.Contains(".") Then
                    If quantity.Length = quantity.IndexOf(".") + 3 Then
                        quantity += "0"
                    End If

                    ' After a two-decimal quantity gets its extra zero, this check no longer
                    ' matches, so only a one-decimal quantity receives "00".
                    If quantity.Length = quantity.IndexOf(".") + 2 Then
                        quantity += "00"
                    End If
                End If
                BillItems.Rows(existingIndex).Item("Qty") = (quantity)
                BillItems.Rows(existingIndex).Item("TotalPrice") = (totalPrice)

                If (OrderType = "Dine-in") Then
                    _connection.Open()
                    Dim transaction As SqlCeTransaction = _connection.BeginTransaction()

                    Dim query4 As String = String.Empty
                    ' Only the quantity, the total and the bill and customer fields are updated.
                    ' The prices and tax rates stay as they were first inserted.
                    query4 += "UPDATE TableHoldRegister SET BillType = @BillType, Qty = @Qty, TotalPrice = @TotalPrice, EmpId = @EmpId, ClientId = @ClientId "
                    query4 += "WHERE TableId = @TableId and Serial = @Serial"
                    Using cmd2 As New SqlCeCommand
                        cmd2.Transaction = transaction
                        cmd2.Connection = _connection
                        cmd2.CommandType = CommandType.Text
                        cmd2.CommandText = query4
                        With cmd2
                            .Parameters.AddWithValue("@BillType", BillType)
                            .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue.ToString)
                            ' The held record is found by assuming its Serial equals its row
                            ' position plus one, which matches how serials are assigned when rows
                            ' are added.
                            .Parameters.AddWithValue("@Serial", existingIndex + 1)
                            .Parameters.AddWithValue("@Qty", quantity)
                            .Parameters.AddWithValue("@TotalPrice", Val(totalPrice))
                            .Parameters.AddWithValue("@EmpId", CustomerPhone)
                            .Parameters.AddWithValue("@ClientId", ClientId)
                        End With
                        Try
                            cmd2.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Table Hold 1 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Hold 1")
                            Exit Sub
                        End Try
                    End Using
                    transaction.Commit(CommitMode.Immediate)
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                End If
            End If

            ' This closes the connection even if the dine-in branches did not, so the method never
            ' returns with it open.
            If _connection.State = ConnectionState.Open Then _connection.Close()

            ' The grid is rebound to BillItems so that new rows and merged rows both appear.
            CartGrid.DataSource = BillItems

            ' This scrolls the tile view to the end, using row count × (tile width + gap). For
            ' example, 5 rows of 200-pixel tiles with a 10-pixel gap gives 1050.
            CartTileView.Position = BillItems.Rows.Count * (CartTileView.OptionsTiles.ItemSize.Width + CartTileView.OptionsTiles.IndentBetweenItems)
            RecalculateTotals()
            ItemSearchBox.Focus()
            System.Media.SystemSounds.Asterisk.Play()
        End If
    End Sub


    ''' <summary>
    ''' Recomputes each line total from price and quantity, then hands the bill to the matching
    ''' total calculation based on BillType and PaymentMode.
    ''' </summary>
    Private Sub RecalculateTotals()
        Dim rowIndex As Integer = 0
        ' rowIndex counts alongside the For Each, so Rows(rowIndex) is always the current billRow.
        For Each billRow As DataRow In BillItems.Rows
            ' This overwrites the padded total string with a plain numeric product. For example,
            ' 100 × 2.5 stores 250.
            BillItems.Rows(rowIndex).Item("TotalPrice") = Val(billRow("SalePrice").ToString) * Val(billRow("Qty").ToString)
            rowIndex += 1
        Next
        BillItems.AcceptChanges()
        ' Non-GST bills and bills of supply always use the no-tax calculation.
        If BillType = "Non GST" OrElse BillType = "Bill of Supply" Then
            RecalculateWithoutTax()
        End If
        If BillType = "GST" Then
            ' GST bills use RecalculateTotals2 only for payment modes 0 and 1. Any other mode uses
            ' the no-tax calculation, and any other BillType calls neither.
            If PaymentMode = 1 OrElse PaymentMode = 0 Then
                RecalculateTotals2()
            Else
                RecalculateWithoutTax()
            End If
        End If
    End Sub


End Class
