' Runs the dine-in and take-away side of the billing form. Choosing a table loads that table's
' rows from TableHoldRegister into the BillItems cart. Removing a cart line deletes the matching
' held rows and renumbers the cart, and picking a served-by entry rewrites the table's hold
' header. Switching order type resets the cart, bill type and both selectors, with their handlers
' detached so no reload or header update fires. The KOT action rebuilds KotItems from held
' quantities minus already-printed quantities. The order-type, KOT and clear-table actions do
' nothing while any of five other forms is visible.
Imports DevExpress.XtraEditors
Imports System.Drawing.Image
Imports System.Math
Imports System.Data.SqlServerCe
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Columns
Imports System.IO
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTreeList
Imports System.Drawing.Drawing2D

Partial Public Class BillingForm
    Inherits Form

    ''' <summary>
    ''' Removes the cart row at rowIndex after confirmation. When CurrentKey is empty, it first
    ''' deletes TableHoldRegister rows for the selected table and that row's ItemId inside a
    ''' transaction. The delete matches on ItemId, so every held row for that item at the table
    ''' goes, not just one line.
    ''' </summary>
    Private Sub DeleteItem(rowIndex As Integer)
        ' With YesNo buttons, anything other than No means the user chose Yes.
        If MessageBox.Show("Are you sure to remove selected particular?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.No Then
            ' A non-empty CurrentKey skips the database step, and only the in-memory cart is
            ' edited.
            If CurrentKey = String.Empty Then
                _connection.Open()
                Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
                Dim sql As String = String.Empty
                sql += "Delete from TableHoldRegister WHERE TableId = @TableId And ItemId = @ItemId"
                Using command As New SqlCeCommand
                    command.Transaction = transaction
                    command.Connection = _connection
                    command.CommandType = CommandType.Text
                    command.CommandText = sql
                    With command
                        .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue)
                        .Parameters.AddWithValue("@ItemId", BillItems.Rows(rowIndex)("ItemId"))
                        Try
                            ' On a failed delete the method rolls back, closes the connection,
                            ' reports, logs and exits before touching the cart, so the cart row is
                            ' kept.
                            command.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch rollbackEx As Exception
                                ' The logged text is the first 250 characters of the exception's
                                ' text.
                                DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "Table Part Del 0 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Part Del 0")
                            Exit Sub
                        End Try
                    End With
                End Using
                ' Commit is reached only after the delete succeeded; CommitMode.Immediate flushes
                ' the change to the database file at commit.
                transaction.Commit(CommitMode.Immediate)
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
            End If
            ' Delete followed by AcceptChanges physically removes the row, so the loop below walks
            ' only the remaining rows.
            BillItems.Rows(rowIndex).Delete()
            BillItems.AcceptChanges()
            Dim serial As Integer = 1
            Dim index As Integer = 0
            ' Renumbers Id from 1 in the current row order; removing the middle of rows 1, 2, 3
            ' leaves Ids 1, 2. The loop addresses rows by index rather than through the row
            ' variable.
            For Each row As DataRow In BillItems.Rows
                BillItems.Rows(index)("Id") = serial
                serial = serial + 1
                index = index + 1
            Next
            index = 0
            BillItems.AcceptChanges()
            RecalculateTotals()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 counts as no selection and clears CustomerPhone. Any other entry's value is stored
    ''' in CustomerPhone and, when a table above index 0 is chosen, written to that table's hold
    ''' rows by UpdateBillHeader. LoadTable and the order-type switches detach this handler while
    ''' they set the combo box, so their changes write nothing.
    ''' </summary>
    Private Sub EmployeeChanged(sender As Object, e As EventArgs) Handles ServedByComboBox.SelectedIndexChanged
        If ServedByComboBox.SelectedIndex > 0 Then
            CustomerPhone = ServedByComboBox.SelectedValue
            If TableComboBox.SelectedIndex > 0 Then
                UpdateBillHeader()
            End If
        Else
            CustomerPhone = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Writes BillType, ClientId and CustomerPhone (as EmpId) onto every TableHoldRegister row of
    ''' the selected table in one transaction. LoadTable later reads them back from the first held
    ''' row. On failure it rolls back, closes the connection, shows an error, logs and exits without
    ''' committing.
    ''' </summary>
    Private Sub UpdateBillHeader()
        _connection.Open()
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
        Dim sql As String = "UPDATE TableHoldRegister Set BillType = @BillType, ClientId = @ClientId, EmpId = @EmpId WHERE TableId = @TableId"
        Using cmd As New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            With cmd
                .Parameters.AddWithValue("@BillType", BillType)
                ' The table id is passed as text here, while DeleteItem passes SelectedValue as
                ' is.
                .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue.ToString())
                .Parameters.AddWithValue("@EmpId", CustomerPhone)
                .Parameters.AddWithValue("@ClientId", ClientId)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch rollbackEx As Exception
                        DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "Table Hold 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Hold 1")
                    Exit Sub
                End Try
            End With
        End Using
        ' Commit happens only when the update ran without an exception.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' A real table (index above 0) resets coupon code, GSTIN, reference and discount, then loads
    ''' the table's held items. Index 0 resets the same fields and empties the cart. CustomerAddress
    ''' is not reset here, unlike in the order-type switches.
    ''' </summary>
    Private Sub TableChanged(sender As Object, e As EventArgs) Handles TableComboBox.SelectedIndexChanged
        If TableComboBox.SelectedIndex > 0 Then
            CouponCode = ""
            Gstin = ""
            Reference = ""
            Discount = 0
            LoadTable(TableComboBox.SelectedValue.ToString, False, False)
        Else
            Reference = ""
            CouponCode = ""
            Gstin = ""
            Discount = 0
            BillItems.Clear()
            RecalculateTotals()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds BillItems from the table's held rows in Id order. switchToDineIn clicks the dine-in
    ''' button first, which clears the cart and selections when the order type differs. selectTable
    ''' sets the combo box with TableChanged detached so setting it does not call back into this
    ''' method. Bill type and served-by are taken from the first held row only.
    ''' </summary>
    Friend Sub LoadTable(tableId As String, selectTable As Boolean, switchToDineIn As Boolean)
        If switchToDineIn = True Then
            DineInButton.PerformClick()
        End If
        ' OrderType is forced to Dine-in even if the button click was refused or blocked by an
        ' open form.
        OrderType = "Dine-in"
        If selectTable = True Then
            RemoveHandler TableComboBox.SelectedIndexChanged, AddressOf TableChanged
            TableComboBox.SelectedValue = tableId
            AddHandler TableComboBox.SelectedIndexChanged, AddressOf TableChanged
        End If
        _connection.Open()
        Dim sql As String = String.Empty
        sql = "Select * from TableHoldRegister where TableId = @TableId Order By Id ASC"
        Dim holdTable As New DataTable
        ' The query runs on its own connection built from _connectionString, not on _connection.
        Using cn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(sql, cn)
                cmd.Parameters.AddWithValue("@TableId", tableId)
                Using sda As New SqlCeDataAdapter(cmd)
                    sda.Fill(holdTable)
                End Using
            End Using
        End Using
        _connection.Close()
        ' An empty hold result leaves an empty cart, and the bill type and labels are left as they
        ' were.
        BillItems.Clear()
        Dim rowNumber As Integer = 1
        For Each holdRow As DataRow In holdTable.Rows
            If rowNumber = 1 Then
                ' Both capitalisations of Bill of Supply map to one value, and anything else,
                ' including a null column (empty text), becomes Non GST. GST shows the tax labels
                ' and moves the discount labels to y 85; the other types hide tax and put discount
                ' at y 50.
                Select Case holdRow("BillType").ToString
                    Case "GST"
                        BillType = "GST"
                        TaxLabel.Visible = True
                        TaxAmountLabel.Visible = True
                        DiscountLabel.Location = New Point(15, 85)
                        DiscountAmountLabel.Location = New Point(247, 85)
                    Case "Bill Of Supply", "Bill of Supply"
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
                ' A null EmpId leaves the selector as it was, and an empty one resets it to index
                ' 0. Otherwise the stored value is selected, and CustomerPhone keeps that value
                ' even when it is missing from the list.
                If holdRow("EmpId") IsNot DBNull.Value Then
                    RemoveHandler ServedByComboBox.SelectedIndexChanged, AddressOf EmployeeChanged
                    If holdRow("EmpId").ToString = "" Then
                        ServedByComboBox.SelectedIndex = 0
                        CustomerPhone = String.Empty
                    Else
                        ServedByComboBox.SelectedValue = holdRow("EmpId").ToString
                        ' A value not in the list leaves no selection, so index 0 is restored.
                        If ServedByComboBox.SelectedIndex < 0 Then
                            ServedByComboBox.SelectedIndex = 0
                        End If
                        CustomerPhone = holdRow("EmpId").ToString
                    End If
                    AddHandler ServedByComboBox.SelectedIndexChanged, AddressOf EmployeeChanged
                End If
            End If
            Dim itemImage As Image
            ' This default icon stays when no product matches the item or the product has no
            ' image.
            itemImage = ImageResources.IconBiometricGreen26
            ' Products are matched by comparing Id and ItemId as text; if several products match,
            ' the last one's image is used.
            For Each productRow As DataRow In _productTable.Rows
                If productRow("Id").ToString = holdRow("ItemId").ToString Then
                    If productRow("ItemImage") IsNot DBNull.Value Then
                        Dim imageBytes As Byte() = CType(productRow("ItemImage"), Byte())
                        If imageBytes IsNot Nothing Then
                            Using ms As New MemoryStream(imageBytes, 0, imageBytes.Length)
                                ms.Write(imageBytes, 0, imageBytes.Length)
                                ' The decoded image is copied into a new Bitmap so it stays usable
                                ' after the memory stream is disposed.
                                itemImage = New Bitmap(Image.FromStream(ms, True))
                            End Using
                        End If
                    End If
                End If
            Next
            ' Values are added by column position, so their order must follow the BillItems
            ' columns. SalePrice is supplied twice, and the blank and Nothing entries fill columns
            ' that are not loaded from the hold row.
            BillItems.Rows.Add(holdRow("Serial"), CInt(holdRow("ItemId")), holdRow("ItemName").ToString, holdRow("UoM").ToString, holdRow("Qty").ToString, CDec(holdRow("SalePrice")), Val(holdRow("TotalPrice")), holdRow("CgstRate").ToString, holdRow("SgstRate").ToString, holdRow("IgstRate").ToString, holdRow("DiscountVal").ToString, String.Empty, String.Empty, String.Empty, holdRow("SalePrice"), holdRow("MRP"), Nothing, String.Empty, itemImage, DefaultImage1, DefaultImage2, DefaultImage3)
            rowNumber = rowNumber + 1
        Next
        CartGrid.DataSource = BillItems
        ' The tile view position is the row count times tile width plus gap; for example, 4 rows
        ' with width 100 and gap 10 give 440.
        CartTileView.Position = BillItems.Rows.Count * (CartTileView.OptionsTiles.ItemSize.Width + CartTileView.OptionsTiles.IndentBetweenItems)
        RecalculateTotals()
    End Sub

    ''' <summary>
    ''' Hands four values to AddCustomerForm and copies them back only when the dialog returns OK.
    ''' The pairing is fixed: Reference with _clientExtra, CustomerAddress with _selectedClientId,
    ''' CouponCode with _clientGstin, and Gstin with _clientState. Outgoing and returning
    ''' assignments must keep the same pairs.
    ''' </summary>
    Private Sub EditBillDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomerButton.Click
        Dim customerForm As New AddCustomerForm
        customerForm._clientExtra = Reference
        customerForm._selectedClientId = CustomerAddress
        customerForm._clientGstin = CouponCode
        customerForm._clientState = Gstin
        If customerForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Reference = customerForm._clientExtra
            CustomerAddress = customerForm._selectedClientId
            CouponCode = customerForm._clientGstin
            Gstin = customerForm._clientState
        End If
    End Sub

    ''' <summary>
    ''' Acts only when none of the five listed forms is visible and the order type is not already
    ''' Dine-in. A confirmation is asked only when the dashboard's ConfirmActions is set. It shows
    ''' the table panel and KOT button, swaps button colours and icons, empties the cart, and takes
    ''' the bill type from the dashboard default. It then resets both selectors with their handlers
    ''' detached and blanks the customer fields and discount.
    ''' </summary>
    Private Sub SwitchToDineIn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DineInButton.Click
        If My.Forms.TableStatusForm.Visible = False AndAlso My.Forms.KotHistoryForm.Visible = False AndAlso My.Forms.ReservationSearchForm.Visible = False AndAlso My.Forms.ItemSearchForm.Visible = False AndAlso My.Forms.SaleHistoryForm.Visible = False Then
            If OrderType <> "Dine-in" Then
                If My.Forms.DashboardForm.ConfirmActions Then
                    If MessageBox.Show("Are you sure to switch to dine-in billing?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
                OrderType = "Dine-in"
                TablePanel.Visible = True
                KotButton.Visible = True
                ' The bill button is narrowed to 250 at x 249 so it shares the row with the
                ' now-visible KOT button.
                GenerateBillButton.Width = 250
                GenerateBillButton.Location = New Point(249, 0)
                TakeAwayButton.ForeColor = Color.Black
                TakeAwayButton.BackColor = Color.Gainsboro
                TakeAwayButton.Image = ImageResources.IconTakeawayBlack18
                DineInButton.ForeColor = Color.White
                DineInButton.BackColor = Color.FromArgb(0, 100, 200)
                DineInButton.Image = ImageResources.IconDineInWhite18
                ' Clearing then accepting leaves no pending deletions in the cart table.
                BillItems.Rows.Clear()
                BillItems.AcceptChanges()
                ' Only the exact text "Bill of Supply" maps to that type here; any unknown default
                ' becomes Non GST.
                Select Case My.Forms.DashboardForm.DefaultInvoiceType
                    Case "GST"
                        BillType = "GST"
                    Case "Bill of Supply"
                        BillType = "Bill of Supply"
                    Case Else
                        BillType = "Non GST"
                End Select
                ' Detaching the handlers keeps the reset to index 0 from running TableChanged or
                ' EmployeeChanged.
                RemoveHandler TableComboBox.SelectedIndexChanged, AddressOf TableChanged
                TableComboBox.SelectedIndex = 0
                AddHandler TableComboBox.SelectedIndexChanged, AddressOf TableChanged
                RemoveHandler ServedByComboBox.SelectedIndexChanged, AddressOf EmployeeChanged
                ServedByComboBox.SelectedIndex = 0
                CustomerPhone = String.Empty
                AddHandler ServedByComboBox.SelectedIndexChanged, AddressOf EmployeeChanged
                Reference = ""
                CouponCode = ""
                CustomerAddress = ""
                Gstin = ""
                Discount = 0
                CartGrid.DataSource = BillItems
                RecalculateTotals()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the dine-in switch for Take Away. It hides the table panel and KOT button and widens
    ''' the bill button to 499 at x 0. It applies the same reset of cart, bill type, selectors,
    ''' customer fields and discount.
    ''' </summary>
    Private Sub SwitchToTakeAway(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TakeAwayButton.Click
        If My.Forms.TableStatusForm.Visible = False AndAlso My.Forms.KotHistoryForm.Visible = False AndAlso My.Forms.ReservationSearchForm.Visible = False AndAlso My.Forms.ItemSearchForm.Visible = False AndAlso My.Forms.SaleHistoryForm.Visible = False Then
            If OrderType <> "Take Away" Then
                If My.Forms.DashboardForm.ConfirmActions Then
                    If MessageBox.Show("Are you sure to switch to take away billing?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
                OrderType = "Take Away"
                TablePanel.Visible = False
                KotButton.Visible = False
                GenerateBillButton.Location = New Point(0, 0)
                GenerateBillButton.Width = 499
                DineInButton.ForeColor = Color.Black
                DineInButton.BackColor = Color.Gainsboro
                DineInButton.Image = ImageResources.IconDineInBlack18
                TakeAwayButton.ForeColor = Color.White
                TakeAwayButton.BackColor = Color.FromArgb(0, 100, 200)
                TakeAwayButton.Image = ImageResources.IconTakeawayWhite18
                BillItems.Rows.Clear()
                BillItems.AcceptChanges()
                Select Case My.Forms.DashboardForm.DefaultInvoiceType
                    Case "GST"
                        BillType = "GST"
                    Case "Bill of Supply"
                        BillType = "Bill of Supply"
                    Case Else
                        BillType = "Non GST"
                End Select
                RemoveHandler TableComboBox.SelectedIndexChanged, AddressOf TableChanged
                TableComboBox.SelectedIndex = 0
                AddHandler TableComboBox.SelectedIndexChanged, AddressOf TableChanged
                RemoveHandler ServedByComboBox.SelectedIndexChanged, AddressOf EmployeeChanged
                ServedByComboBox.SelectedIndex = 0
                CustomerPhone = String.Empty
                AddHandler ServedByComboBox.SelectedIndexChanged, AddressOf EmployeeChanged
                Reference = ""
                CouponCode = ""
                CustomerAddress = ""
                Gstin = ""
                Discount = 0
                CartGrid.DataSource = BillItems
                RecalculateTotals()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs a table above index 0 and a non-empty cart. It sums the table's held quantities per
    ''' ItemId, subtracts the quantities already recorded in HoldTableKotPrint (never below 0), and
    ''' zeroes items whose product lacks KoTPrint = True. Zero rows are then dropped. For example,
    ''' held rows of 2 and 3 for one item with 4 already printed give a KOT line of 1.
    ''' </summary>
    Private Sub PrintKot(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KotButton.Click
        If My.Forms.TableStatusForm.Visible = False AndAlso My.Forms.KotHistoryForm.Visible = False AndAlso My.Forms.ReservationSearchForm.Visible = False AndAlso My.Forms.ItemSearchForm.Visible = False AndAlso My.Forms.SaleHistoryForm.Visible = False Then
            If TableComboBox.SelectedIndex = 0 Then
                MessageBox.Show("You need to select table number first for generating KoT!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' This check reads the on-screen cart, while the KOT lines below come from the
            ' database rows.
            If BillItems.Rows.Count <= 0 Then
                MessageBox.Show("No items available for this table!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            KotItems.Rows.Clear()
            KotItems.AcceptChanges()
            Dim printedTable As New DataTable
            Dim holdTable As New DataTable
            _connection.Open()
            Dim sql As String = String.Empty
            sql = "SELECT * from TableHoldRegister where TableId = @TableId Order By Id ASC"
            ' Both reads use fresh connections from _connectionString; _connection is only opened
            ' and closed around them.
            Using cn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue)
                    Using sda As New SqlCeDataAdapter(cmd)
                        sda.Fill(holdTable)
                    End Using
                End Using
            End Using
            sql = "SELECT * from HoldTableKotPrint where TableId = @TableId Order By Id ASC"
            Using cn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(sql, cn)
                    cmd.Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue)
                    Using dsa As New SqlCeDataAdapter(cmd)
                        dsa.Fill(printedTable)
                    End Using
                End Using
            End Using
            _connection.Close()
            Dim index As Integer = 0
            For Each holdRow As DataRow In holdTable.Rows
                index = 0
                ' A failed Select yields Nothing from FirstOrDefault, and IndexOf then returns -1.
                ' The filter compares ItemId as quoted text.
                index = KotItems.Rows.IndexOf(KotItems.Select(String.Format("ItemId = '{0}'", holdRow("ItemId"))).FirstOrDefault)
                If index < 0 Then
                    ' A new item takes its kitchen from a product row with a non-null KitchenId,
                    ' otherwise kitchen "1".
                    Dim kitchenRows() As DataRow = _productTable.Select("NOT KitchenId IS NULL and Id=" & holdRow("ItemId").ToString, "ID Desc")
                    If kitchenRows.Length > 0 Then
                        KotItems.Rows.Add(holdRow("ItemId").ToString, holdRow("ItemName").ToString, holdRow("Qty").ToString, kitchenRows(0)("KitchenId").ToString)
                    Else
                        KotItems.Rows.Add(holdRow("ItemId").ToString, holdRow("ItemName").ToString, holdRow("Qty").ToString, "1")
                    End If
                Else
                    ' A repeated item adds to the existing line through Val; quantities 2 then 3
                    ' give 5.
                    KotItems.Rows(index)("Quantity") = Val(holdRow("Qty")) + Val(KotItems.Rows(index)("Quantity"))
                End If
            Next
            For Each printedRow As DataRow In printedTable.Rows
                index = 0
                index = KotItems.Rows.IndexOf(KotItems.Select(String.Format("ItemId = '{0}'", printedRow("ItemId"))).FirstOrDefault)
                If index >= 0 Then
                    ' Each printed row for the item subtracts in turn and clamps at 0; 5 minus 4
                    ' gives 1, while 5 minus 6 gives 0.
                    If Val(Val(KotItems.Rows(index)("Quantity")) - Val(printedRow("KoTPrintQty"))) >= 0 Then
                        KotItems.Rows(index)("Quantity") = Val(KotItems.Rows(index)("Quantity")) - Val(printedRow("KoTPrintQty"))
                    Else
                        KotItems.Rows(index)("Quantity") = "0"
                    End If
                End If
            Next
            Dim rowIndex As Integer = 0
            For Each dr As DataRow In KotItems.Rows
                index = 0
                ' rowIndex follows the position of dr. Items with no product row, or whose product
                ' does not have KoTPrint True, are zeroed for removal.
                index = _productTable.Rows.IndexOf(_productTable.Select(String.Format("Id = {0} and KoTPrint = True", dr("ItemId"))).FirstOrDefault)
                If index < 0 Then
                    KotItems.Rows(rowIndex)("Quantity") = "0"
                End If
                rowIndex += 1
            Next
            ' Rows left at quantity 0 are removed here, so only items still owed to the kitchen
            ' remain.
            AppUtilities.DeleteFilteredRows(KotItems, "Quantity = '0'")
            KotItems.AcceptChanges()
            If KotItems.Rows.Count <= 0 Then
                MessageBox.Show("No items available for KoT generation!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The dialog receives the KotItems table itself, the already-printed rows, the table
            ' id, the table name from the selected bound row, and CustomerPhone as the served-by
            ' value.
            Dim kotForm As New KotPrintForm
            kotForm.sServedBy = CustomerPhone
            kotForm._tableId = TableComboBox.SelectedValue
            kotForm._tableNo = CType(TableComboBox.SelectedItem, DataRowView)("TableName")
            kotForm._itemsTable = KotItems
            kotForm._holdTable = printedTable
            kotForm._kotType = "Dine-in"
            kotForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Clears the selected table through ClearTable, passing its id, its TableName from the bound
    ''' DataRowView, and True. The same five open forms block it.
    ''' </summary>
    Private Sub ClearSelectedTable(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearTableMenuItem.Click
        If My.Forms.TableStatusForm.Visible = False AndAlso My.Forms.KotHistoryForm.Visible = False AndAlso My.Forms.ReservationSearchForm.Visible = False AndAlso My.Forms.ItemSearchForm.Visible = False AndAlso My.Forms.SaleHistoryForm.Visible = False Then
            ' With no table chosen there is no table to clear.
            If TableComboBox.SelectedIndex = 0 Then
                Exit Sub
            End If
            ClearTable(TableComboBox.SelectedValue, CType(TableComboBox.SelectedItem, DataRowView)("TableName"), True)
        End If
    End Sub
End Class
