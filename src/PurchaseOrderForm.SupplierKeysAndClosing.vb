' Handles the supplier, item-entry and closing behaviour of the purchase order form. Key handlers
' limit the amount boxes to two-decimal numbers, and the supplier combo loads a known supplier's
' details from SupplierRegister or offers to create a new one through AccountsForm. Grid clicks
' and keys set SelectedRowIndex before opening an edit dialog or triggering the delete menu item,
' so those dialogs work on that row. On closing, the form reports the add or update outcome to the
' search form, sets _isClosing and then disposes its data objects.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseOrderForm
    Inherits Form

    ''' <summary>
    ''' Together with _orderNumber, this decides whether a success message is sent to the search
    ''' form on closing; an empty id means no message.
    ''' </summary>
    Private _orderId As String
    Private _orderNumber As String
    ''' <summary>
    ''' _isAdded and _isUpdated are combined in OnFormClosing to pick which of three success
    ''' messages is shown.
    ''' </summary>
    Private _isAdded As Boolean
    Private _isUpdated As Boolean
    Private _gstin As String
    ''' <summary>
    ''' Set in OnFormClosing before controls are disposed, so OnSupplierLeave skips its database
    ''' checks and dialogs while the form is shutting down.
    ''' </summary>
    Private _isClosing As Boolean
    ''' <summary>
    ''' Acts as a one-shot gate in OnFormKeyDown: when set, the next Enter on the cess combo only
    ''' clears it instead of adding the item.
    ''' </summary>
    Private _isCessValid As Boolean

    Private Sub OnAmountKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TotalPriceTextBox2.KeyPress
        ' Only digits, control keys such as Backspace, and the decimal point get through; anything
        ' else is swallowed.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        ' A second decimal point is rejected; the check does not return, so the later steps still
        ' run but cannot undo Handled.
        If TotalPriceTextBox2.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If TotalPriceTextBox2.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If TotalPriceTextBox2.SelectionStart > TotalPriceTextBox2.Text.IndexOf(".") Then
                ' Text length minus the index of the point equals 3 when two digits already follow
                ' it, e.g. "12.34" gives 5 - 2 = 3, so a further digit typed after the point is
                ' blocked.
                If TotalPriceTextBox2.Text.Length - TotalPriceTextBox2.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub OnSecondAmountKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ShippingAmountTextBox2.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If ShippingAmountTextBox2.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Same two-decimal rule as OnAmountKeyPress, applied to the shipping amount box.
        If ShippingAmountTextBox2.Text.Contains("."c) AndAlso Char.IsNumber(e.KeyChar) Then
            If ShippingAmountTextBox2.SelectionStart > ShippingAmountTextBox2.Text.IndexOf(".") Then
                If ShippingAmountTextBox2.Text.Length - ShippingAmountTextBox2.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub OnSupplierSelected(ByVal sender As Object, ByVal e As EventArgs) Handles VendorCombo.SelectedIndexChanged
        ' SelectedIndex is -1 while the user types a name that is not picked from the list, so
        ' typed text is dealt with in OnSupplierLeave instead.
        If VendorCombo.Text <> "" AndAlso VendorCombo.SelectedIndex <> -1 Then
            LoadSupplier(VendorCombo.Text)
        End If
    End Sub

    Private Sub OnSupplierLeave(ByVal sender As Object, ByVal e As EventArgs) Handles VendorCombo.Leave
        If _isClosing = True Then
            Return
        End If
        ' The name is title-cased before the existence check, so the lookup and any new supplier
        ' both use the cased form.
        If Trim(VendorCombo.Text) <> "" Then
            VendorCombo.Text = AppUtilities.ToTitleCase(Trim(VendorCombo.Text))
            Dim exists As Boolean = DatabaseChecks.SupplierNameExists(Trim(VendorCombo.Text))
            If exists Then
                LoadSupplier(Trim(VendorCombo.Text))
                Return
            End If
            If MessageBox.Show(String.Format("You entered a new supplier name '{0}' which does not exist in database. Do you like to add new supplier?", Trim(VendorCombo.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                VendorCombo.Text = ""
                VendorCombo.Focus()
                Return
            End If
            ' Creating a supplier from here requires the purchase_order Add right; without it the
            ' typed name is cleared.
            Dim allowed As Boolean = UserRights.IsAllowed("purchase_order", "Add")
            If Not allowed Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                VendorCombo.Text = ""
                VendorCombo.Focus()
                Return
            End If
            ' The dashboard's DocumentType and DocumentNumber are set before AccountsForm opens,
            ' passing it the new supplier's name.
            My.Forms.DashboardForm.DocumentType = "Supplier"
            My.Forms.DashboardForm.DocumentNumber = Trim(VendorCombo.Text)
            Dim accountsDialog As New AccountsForm
            accountsDialog.ShowDialog()
            ' The database is checked again after the dialog closes, because the user may have
            ' cancelled without saving the supplier.
            exists = DatabaseChecks.SupplierNameExists(Trim(VendorCombo.Text))
            If exists Then
                ' The name is kept in a local across LoadSupplierList and written back, so the
                ' combo shows it when LoadSupplier runs.
                Dim supplierName As String = Trim(VendorCombo.Text)
                LoadSupplierList()
                VendorCombo.Text = supplierName
                LoadSupplier(Trim(VendorCombo.Text))
            Else
                VendorCombo.Text = ""
                VendorCombo.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens and closes _connection itself, so the connection must be closed on entry. Only the
    ''' first matching row is read, and a null column leaves the previous value in place (e.g.
    ''' _address keeps the last supplier's address).
    ''' </summary>
    Private Sub LoadSupplier(ByVal supplierName As String)
        _connection.Open()
        Dim query As String = "Select Id, TaxState, ContactNo, Address, GSTIN from SupplierRegister where CompanyName = @Name"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Name", supplierName)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read() Then
            If reader("Address") IsNot DBNull.Value Then
                _address = reader("Address").ToString()
            End If
            If reader("GSTIN") IsNot DBNull.Value Then
                _gstin = reader("GSTIN").ToString()
            End If
            If reader("ContactNo") IsNot DBNull.Value Then
                MobileTextBox2.Text = reader("ContactNo").ToString()
            End If
            If reader("TaxState") IsNot DBNull.Value Then
                _previousState = reader("TaxState").ToString()
                ' _isSameTaxState is true when the supplier's TaxState equals Defaults.SmtpHost;
                ' ApplyTaxTypeLayout runs only when a tax state exists.
                If reader("TaxState").ToString() = Defaults.SmtpHost Then
                    _isSameTaxState = True
                Else
                    _isSameTaxState = False
                End If
                ApplyTaxTypeLayout()
            Else
                MessageBox.Show("Unable To Create GST Purchase Order!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        reader.Close()
        _connection.Close()
    End Sub

    Private Sub OnGridCellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles ItemsGrid2.CellClick
        If e.RowIndex >= 0 Then
            ' Converts the screen mouse position to a point relative to the form, using the form's
            ' location and fixed offsets, so the context menu opens near the click.
            Dim menuX As Integer = MousePosition.X - Me.Location.X - 5
            Dim menuY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim menuPoint As New Point(menuX, menuY)
            RowContextMenu.Show(Me, menuPoint)
            ' SelectedRowIndex is what the modify and delete menu items act on afterwards.
            SelectedRowIndex = ItemsGrid2.CurrentCell.RowIndex
        End If
    End Sub

    Private Sub OnGridCellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles ItemsGrid2.CellDoubleClick
        If Not UserRights.IsAllowed("purchase_order", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Header clicks have RowIndex -1 and open nothing.
        If e.RowIndex >= 0 Then
            SelectedRowIndex = e.RowIndex
            Dim editForm As New PurchaseParticularEditForm
            editForm.ShowDialog()
        End If
    End Sub

    Private Sub OnModifyItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles ModifyMenuItem.Click
        ' Relies on SelectedRowIndex having been set by an earlier cell click.
        Dim editForm As New PurchaseParticularEditForm
        editForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses _connection without opening or closing it, so the caller must have it open. The
    ''' parameter is reused as the result, giving the name, or Nothing when the product is missing
    ''' or its name is null.
    ''' </summary>
    Public Function GetProductName(ByVal productId As String) As String
        Dim query As String = "Select ProductName from ProductMaster where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", productId)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read() Then
            If reader("ProductName") IsNot DBNull.Value Then
                productId = reader("ProductName").ToString()
            Else
                productId = Nothing
            End If
        Else
            productId = Nothing
        End If
        reader.Close()
        Return productId
    End Function

    Private Sub FormatTotalRows(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles ItemsGrid3.CellFormatting
        ' Skips headers and any row index beyond the table, such as the grid's new row.
        If e.RowIndex < 0 OrElse e.RowIndex > TaxSummaryTable.Rows.Count - 1 Then
            Return
        End If
        ' Reads through DefaultView so the row type matches the row order the grid shows; SUBTOTAL
        ' and TOTAL rows get their first two cells in bold.
        Dim rowType As String = TaxSummaryTable.DefaultView(e.RowIndex)("Type").ToString()
        If rowType = "SUBTOTAL" Then
            ItemsGrid3.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            ItemsGrid3.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
        End If
        If rowType = "TOTAL" Then
            ItemsGrid3.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            ItemsGrid3.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
        End If
    End Sub

    Private Sub RecalculateAmount2(ByVal sender As Object, ByVal e As EventArgs) Handles PurchasePriceTextBox2.TextChanged
        ' Recalculates only while the user is typing in the price box, so setting the price from
        ' code does not overwrite the total.
        If Not PurchasePriceTextBox2.Focused Then
            Return
        End If
        Dim amount As New Decimal()
        If Val(QuantityTextBox2.Text) <= 0 Then
            TotalPriceTextBox2.Text = AppUtilities.FormatAmount(amount)
        Else
            ' Val returns 0 for non-numeric text. Example: quantity 4, price 25, discount 10 gives
            ' 100 - 10 = 90.00.
            amount = CDec(Val(QuantityTextBox2.Text) * Val(PurchasePriceTextBox2.Text))
            Dim discount As New Decimal
            If Val(ProductDiscountBox.Text) > 0 Then
                discount = (amount * Val(ProductDiscountBox.Text)) / 100
            End If
            amount = amount - discount
            TotalPriceTextBox2.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
        End If
    End Sub

    ''' <summary>
    ''' Disposes the form's lists and tables; called once from OnFormClosing.
    ''' </summary>
    Private Sub ReleaseResources()
        ItemsList.Dispose()
        _productNames.Clear()
        _lowStockTable.Dispose()
        VendorCombo.Dispose()
        ItemsTable.Dispose()
        TaxSummaryTable.Dispose()
    End Sub

    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Messages go only to the search form, and only when it owns this form and an order id
        ' exists; if neither flag is set, nothing is reported.
        If _orderId <> String.Empty AndAlso Me.Owner IsNot Nothing AndAlso Me.Owner.Name = "frmsearchpurchaseorders" Then
            If _isUpdated And _isAdded Then
                My.Forms.PurchaseOrderSearchForm.ShowMessage("Purchase order '" + _orderNumber + "' added and updated successfully!!")
                My.Forms.PurchaseOrderSearchForm.RefreshOrders()
            End If
            If Not _isUpdated And _isAdded Then
                My.Forms.PurchaseOrderSearchForm.ShowMessage("Purchase order '" + _orderNumber + "' added successfully!!")
                My.Forms.PurchaseOrderSearchForm.RefreshOrders()
            End If
            If _isUpdated And Not _isAdded Then
                My.Forms.PurchaseOrderSearchForm.ShowMessage("Purchase order '" + _orderNumber + "' updated successfully!!")
                My.Forms.PurchaseOrderSearchForm.RefreshOrders()
            End If
        End If
        ' Must come before ReleaseResources disposes VendorCombo, which can raise its Leave event.
        _isClosing = True
        ReleaseResources()
    End Sub

    Private Sub OnFormKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Me.Owner IsNot Nothing Then
                If Me.Owner.Name = "frmsearchpurchaseorders" Then
                    My.Forms.PurchaseOrderSearchForm.Focus()
                End If
            End If
            Me.Close()
            e.Handled = True
        Else
            ' Modifiers must be exactly Control, so Ctrl+Shift+A does not add.
            If e.KeyCode = Keys.A And e.Modifiers = Keys.Control Then
                AddButton2.PerformClick()
                e.Handled = True
            End If
            If e.KeyCode = Keys.Enter Then
                ' Enter adds the item only from the named entry controls; elsewhere it is left to
                ' the control.
                Select Case ActiveControl.Name
                    Case "cmbuom"
                        AddButton2.PerformClick()
                        e.Handled = True
                    Case "txtqty"
                        AddButton2.PerformClick()
                        e.Handled = True
                    Case "txtpurchaseprice"
                        AddButton2.PerformClick()
                        e.Handled = True
                    Case "txtproddisc"
                        AddButton2.PerformClick()
                        e.Handled = True
                    Case "cmbitemtax"
                        ' When _itemTaxListClosed is set, this Enter is taken as closing the tax
                        ' drop-down, so only the flag is cleared and the next Enter adds.
                        If _itemTaxListClosed Then
                            _itemTaxListClosed = False
                        Else
                            AddButton2.PerformClick()
                            e.Handled = True
                        End If
                    Case "cmbcess"
                        If _isCessValid Then
                            _isCessValid = False
                        Else
                            AddButton2.PerformClick()
                            e.Handled = True
                        End If
                End Select
            End If
        End If
    End Sub

    Private Sub OnGridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ItemsGrid2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not UserRights.IsAllowed("purchase_order", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            If ItemsGrid2.CurrentCell Is Nothing Then Return
            SelectedRowIndex = ItemsGrid2.CurrentCell.RowIndex
            ' Enter opens EditPurchaseParticularsForm for the current row, while a double-click
            ' opens PurchaseParticularEditForm.
            Dim editForm As New EditPurchaseParticularsForm
            editForm.ShowDialog()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Delete Then
            If ItemsGrid2.CurrentCell IsNot Nothing AndAlso ItemsGrid2.CurrentCell.RowIndex >= 0 Then
                SelectedRowIndex = ItemsGrid2.CurrentCell.RowIndex
                ' Delete goes through the delete menu item so it runs the same handler with
                ' SelectedRowIndex already set; the key is marked handled even when no cell is
                ' current.
                DeleteMenuItem2.PerformClick()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton2.Click
        ' Save and Print share SavePurchaseOrder, which receives the action name as its mode.
        SavePurchaseOrder("Save")
    End Sub

    Private Sub OnPrintClick(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButton2.Click
        SavePurchaseOrder("Print")
    End Sub
End Class
