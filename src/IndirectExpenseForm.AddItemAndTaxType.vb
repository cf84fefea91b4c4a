' Part of the indirect expense entry form: it handles grid clicks, the tax type selector, adding a
' line item, and the Save and Print buttons. AddItemClick checks rights and required fields, then
' calls SaveItemToDatabase to insert or update the item in the IndirectExpenseItems master table.
' Only after that save does it look up the item id by name and add or merge a row in the in-memory
' ItemsTable shown in ExpenseGrid. SelectedTaxType and the GST split rates are shared form state
' that ApplyGstMode is re-run against after each change.
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports BarcodeLib

Partial Public Class IndirectExpenseForm
    Inherits System.Windows.Forms.Form

    Private Sub ExpenseGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ExpenseGrid.CellClick
        ' Header clicks give a negative row index and open no menu.
        If e.RowIndex >= 0 Then
            ' Turns the screen mouse position into a point relative to the form, so the context
            ' menu opens near the clicked cell.
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim menuLocation As New Point(x, y)
            GridContextMenu.Show(Me, menuLocation)
            ' Remembers which row the menu acts on, because the menu's handlers run after the
            ' click has finished.
            SelectedRowIndex = ExpenseGrid.CurrentCell.RowIndex
        End If
    End Sub

    Private Sub TaxTypeChanged(sender As Object, e As EventArgs) Handles TypeCombo.SelectedIndexChanged
        ' The combo order fixes the mode: 0 is Non GST, 1 is GST and 2 is Bill of Supply.
        Select Case TypeCombo.SelectedIndex
            Case 0
                SelectedTaxType = "Non GST"
                ' Outside GST mode, the shipping tax is cleared as well as hidden, so no stale
                ' rate carries over.
                ShippingTaxCombo.Text = ""
                ShippingTaxCombo.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon.Visible = False
            Case 1
                SelectedTaxType = "GST"
                ' In GST mode, the shipping tax controls appear only when shipping is ticked.
                If ShippingCheck.Checked Then
                    ShippingTaxCombo.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxErrorIcon.Visible = False
                End If
            Case 2
                SelectedTaxType = "Bill of Supply"
                ShippingTaxCombo.Text = ""
                ShippingTaxCombo.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon.Visible = False
        End Select
        ' Runs after SelectedTaxType is set, so the form layout follows the new mode.
        ApplyGstMode()
    End Sub

    Private Sub AddItemClick(sender As Object, e As EventArgs) Handles AddButton.Click
        ' Either Add or Update permission is enough to add a line.
        If Not (UserRights.IsAllowed("indirect_expense", "Add") Or UserRights.IsAllowed("indirect_expense", "Update")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim itemName As String = Trim(ItemBox.Text)
        Dim unit As String = Trim(UnitOfMeasureCombo.Text)
        Dim quantity As String = Trim(QuantityTextBox.Text)
        ' Val makes the price numeric text, so input such as "12.5abc" becomes "12.5" and blank
        ' input becomes "0".
        Dim purchasePrice As String = Val(Trim(PurchasePriceBox.Text)).ToString
        Dim totalPrice As String = Trim(TotalPriceTextBox.Text)
        Dim discount As String = Trim(ProductDiscountBox.Text)
        Dim cess As String = Trim(CessCombo.Text)
        Dim description As String = Trim(ProductDescriptionBox.Text)
        Dim itemText As String = String.Empty
        Dim hsn As String = Trim(HsnTextBox.Text)

        ' Zero quantity or zero total counts as missing, as well as blank text.
        If (itemName = "" OrElse unit = "" OrElse quantity = "" OrElse purchasePrice = "" OrElse
            totalPrice = "" OrElse Val(totalPrice) = 0.0 OrElse Val(quantity) = 0.0) Then
            If unit = "" Then
                UnitErrorIcon.Visible = True
            Else
                UnitErrorIcon.Visible = False
            End If
            If itemName = "" Then
                ProductErrorIcon.Visible = True
            Else
                ProductErrorIcon.Visible = False
            End If
            If quantity = "" OrElse Val(quantity) = 0.0 Then
                QuantityErrorIcon.Visible = True
            Else
                QuantityErrorIcon.Visible = False
            End If
            If purchasePrice = "" Then
                PurchasePriceErrorIcon.Visible = True
            Else
                PurchasePriceErrorIcon.Visible = False
            End If
            If totalPrice = "" OrElse Val(totalPrice) = 0.0 Then
                AmountErrorIcon.Visible = True
            Else
                AmountErrorIcon.Visible = False
            End If

            ' When ConfirmActions is off, the error icons are the only feedback and the sub ends
            ' without a message.
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            UnitErrorIcon.Visible = False
            ProductErrorIcon.Visible = False
            QuantityErrorIcon.Visible = False
            PurchasePriceErrorIcon.Visible = False
            AmountErrorIcon.Visible = False
            ' The grid text is the name alone, or the name and description on two lines when
            ' barcodes are shown.
            If Trim(ProductDescriptionBox.Text) = "" Then
                itemText = itemName
            Else
                If Defaults.ShowBarcode Then
                    itemText = itemName & Environment.NewLine & description
                End If
            End If
            Dim num As Integer
            ' Line numbers run 1, 2, 3 in the order rows are added.
            If ItemsTable.Rows.Count <= 0 Then
                num = 1
            Else
                num = ItemsTable.Rows.Count + 1
            End If
            Dim halfigstrate As String = String.Empty
            Dim halfcgstrate As String = String.Empty
            Dim ingsttotQty As String = String.Empty
            ' The entered rate is the full IGST, and CGST and SGST each take half of it. For
            ' example, 18 gives 9 and 9, and 5 gives 2.5 and 2.5.
            If ItemTaxCombo.Text <> "" Then
                ingsttotQty = Trim(ItemTaxCombo.Text)
                halfigstrate = Math.Round(Val(ingsttotQty) / 2, 2)
                halfcgstrate = halfigstrate
            End If

            ' Quotes are doubled so the description can sit inside the quoted DataTable filter
            ' below.
            description = description.Replace("'", "''")
            ' The item goes into the master table first, because the id lookup on the next line
            ' finds it by name. Note the argument order: IGST gets the full rate and CGST and SGST
            ' get the halves.
            SaveItemToDatabase(itemName, hsn, unit, purchasePrice, ingsttotQty, halfigstrate, halfcgstrate, cess)

            Dim itmId As String = BillingData.GetIndirectExpenseItemId(Trim(ItemBox.Text))
            ' The database stored NULL for a blank rate, but the grid row gets zeros.
            If ingsttotQty = "" Then
                ingsttotQty = 0
                halfcgstrate = 0
                halfigstrate = 0
            End If

            Dim index As Integer = 0
            'check if row is already present in ItemsTable
            index = ItemsTable.Rows.IndexOf(ItemsTable.Select(String.Format("ItemId = {0} and PurchasePrice = {1} and Description = '{2}'", itmId, purchasePrice, description)).FirstOrDefault)
            If index < 0 Then
                'If row is not present
                description = description.Replace("''", "'")
                ItemsTable.Rows.Add(num, itmId, itemName, unit, quantity, purchasePrice, totalPrice, halfigstrate, halfcgstrate, ingsttotQty, cess, discount, description, itemText, hsn)
            Else
                'If row is already present
                If My.Forms.DashboardForm.DecimalQuantityEnabled Then
                    ' Merging adds quantity and total to the existing row. For example, Qty 2 and
                    ' total 200 plus an entry of 3 and 300 gives 5 and 500.
                    ItemsTable.Rows(index).Item("Qty") = CDec(quantity) + CDec(ItemsTable.Rows(index).Item("Qty"))
                Else
                    ' With decimal quantities off, both values go through CInt, so a fractional
                    ' quantity is rounded.
                    ItemsTable.Rows(index).Item("Qty") = CInt(quantity) + CInt(ItemsTable.Rows(index).Item("Qty"))
                End If
                ItemsTable.Rows(index).Item("TotalPrice") = CDec(totalPrice) + CDec(ItemsTable.Rows(index).Item("TotalPrice"))

            End If

            ' Rebinding refreshes the grid from ItemsTable, and clearing the selection stops the
            ' first row showing as highlighted.
            ExpenseGrid.DataSource = ItemsTable
            ExpenseGrid.ClearSelection()

            ' The entry fields are emptied so the next item starts blank. ApplyGstMode is then run
            ' again for the current tax mode.
            ClearItemFields()
            ApplyGstMode()
        End If

    End Sub

    ''' <summary>
    ''' Upserts one item keyed on ProductName. It reads for an existing row, then runs INSERT or
    ''' UPDATE inside the same transaction on the shared _connection. It opens the connection itself
    ''' and closes it on both success and failure, so the connection must be closed when it is
    ''' called.
    ''' </summary>
    Private Sub SaveItemToDatabase(productName As String, hsn As String, unit As String, purchasePrice As String, igstRate As String, cgstRate As String, sgstRate As String, cessRate As String)
        Dim exists As Boolean = False
        Dim query As String = String.Empty

        _connection.Open()
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = "Select ProductName from IndirectExpenseItems where ProductName = @ProductName"
                .Parameters.AddWithValue("ProductName", productName)
                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    ' One matching row is enough to switch to UPDATE.
                    If reader.Read Then
                        exists = True
                    End If
                End Using
            End With
        End Using

        query = String.Empty
        If Not exists Then
            query &= "INSERT INTO IndirectExpenseItems (ProductName, HSN, UoM, PurchasePrice, IGSTRate, CGSTRate, SGSTRate, CessRate, CreatedBy, CreatedOn) "
            query &= "VALUES (@ProductName, @HSN, @UoM, @PurchasePrice, @IGSTRate, @CGSTRate, @SGSTRate, @CessRate, @CreatedBy, @CreatedOn)"
        Else
            ' An update leaves CreatedBy and CreatedOn unchanged, so those parameters are used
            ' only by the INSERT.
            query &= "Update IndirectExpenseItems SET HSN = @HSN, UoM = @UoM, PurchasePrice = @PurchasePrice, IGSTRate = @IGSTRate, CGSTRate = @CGSTRate, SGSTRate = @SGSTRate, CessRate = @CessRate WHERE ProductName = @ProductName"
        End If

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = query
                .Parameters.AddWithValue("ProductName", productName)
                .Parameters.AddWithValue("HSN", hsn)
                .Parameters.AddWithValue("UoM", unit)
                .Parameters.AddWithValue("PurchasePrice", purchasePrice)
                ' A blank rate is stored as NULL rather than as an empty string.
                If igstRate = String.Empty Then
                    .Parameters.AddWithValue("IGSTRate", DBNull.Value)
                Else
                    .Parameters.AddWithValue("IGSTRate", igstRate)
                End If
                If sgstRate = String.Empty Then
                    .Parameters.AddWithValue("SGSTRate", DBNull.Value)
                Else
                    .Parameters.AddWithValue("SGSTRate", sgstRate)
                End If
                If cgstRate = String.Empty Then
                    .Parameters.AddWithValue("CGSTRate", DBNull.Value)
                Else
                    .Parameters.AddWithValue("CGSTRate", cgstRate)
                End If
                If cessRate = String.Empty Then
                    .Parameters.AddWithValue("CessRate", DBNull.Value)
                Else
                    .Parameters.AddWithValue("CessRate", cessRate)
                End If
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ' On failure, the save is rolled back and logged, and the user is told to
                    ' retry. AddItemClick is not told of the failure and goes on to look up the
                    ' item id.
                    transaction.Rollback()
                Catch exRollback As Exception
                    DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "InExpIt Save 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "InExpIt Save 1")
                Exit Sub
            End Try
        End Using
        ' CommitMode.Immediate makes SQL Server Compact flush the commit to disk at once, not
        ' lazily.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()
    End Sub

    Private Sub SaveClick(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Save and Print share one routine, and the mode string tells it which action to take
        ' after saving.
        SaveIndirectExpense("Save")
    End Sub

    Private Sub PrintClick(sender As Object, e As EventArgs) Handles PrintButton.Click
        SaveIndirectExpense("Print")
    End Sub
End Class
