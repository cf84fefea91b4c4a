' Filters keystrokes, looks up suppliers, handles the item grids and closes the supplier debit
' note form. The quantity, price and total boxes accept only digits, one point and a limited
' number of decimals. Typing a price recomputes the line total from quantity, price and discount.
' Choosing or leaving the supplier box loads that supplier's contact, address, GSTIN and tax state
' through LoadSupplierDetails, and offers AccountsForm first when the name is unknown. Row clicks
' and the Delete key record SelectedRowIndex before the item menu acts on it, and closing sets
' _isClosing, reports the save result to the search form and disposes tables and controls.
Imports System.Data.SqlServerCe

Partial Public Class SupplierDebitNoteForm
    Inherits Form

    Private Sub QuantityBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles QuantityBox.KeyPress
        ' When decimal quantities are enabled, a point and up to three decimals are allowed;
        ' otherwise only whole numbers can be typed.
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True : Exit Sub
            ' A second point is refused. This line does not exit, but the next check cannot match
            ' because a point is not a number.
            If QuantityBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
            ' The decimal limit applies only when the caret is after the point and nothing is
            ' selected, so digits can still go before the point or replace a selection.
            If QuantityBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso QuantityBox.SelectionLength = 0 AndAlso QuantityBox.SelectionStart > QuantityBox.Text.IndexOf(".") Then
                ' The field holds length minus the point's index. For example, "12.345" is 6 minus
                ' 2, which is 4, so three decimals already exist and a further decimal digit is refused.
                Dim decimalLength As Int32 = QuantityBox.Text.Length - QuantityBox.Text.IndexOf(".")
                If decimalLength = 4 Then e.Handled = True : Exit Sub
            End If
        Else
            ' In whole-number mode only digits and control keys such as Backspace get through.
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
        End If
    End Sub

    Private Sub PurchasePriceBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles PurchasePriceBox.KeyPress
        ' The price box keeps the same rules as the quantity box but allows two decimals.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True : Exit Sub
        If PurchasePriceBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
        If PurchasePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso PurchasePriceBox.SelectionStart > PurchasePriceBox.Text.IndexOf(".") Then
            Dim decimalLength As Int32 = PurchasePriceBox.Text.Length - PurchasePriceBox.Text.IndexOf(".")
            ' For example, "5.25" gives 4 minus 1, which is 3, so a third decimal digit is
            ' refused. Unlike the quantity box, a selection does not lift this limit.
            If decimalLength = 3 Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The total box uses the same two-decimal rule as the price box.
    ''' </summary>
    Private Sub HandleAmountKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TotalPriceBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True : Exit Sub
        If TotalPriceBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
        If TotalPriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso TotalPriceBox.SelectionStart > TotalPriceBox.Text.IndexOf(".") Then
            Dim decimalLength As Int32 = TotalPriceBox.Text.Length - TotalPriceBox.Text.IndexOf(".")
            If decimalLength = 3 Then e.Handled = True
        End If
    End Sub

    Private Sub OnSupplierIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VendorComboBox.SelectedIndexChanged
        ' Empty text and an index of -1, such as while a name is still being typed, are skipped.
        ' Typed names are handled when the box loses focus.
        If VendorComboBox.Text = String.Empty Then Exit Sub
        If VendorComboBox.SelectedIndex = -1 Then Exit Sub
        LoadSupplierDetails(VendorComboBox.Text)
    End Sub

    Private Sub OnSupplierNameValidating(ByVal sender As Object, ByVal e As EventArgs) Handles VendorComboBox.Leave
        ' The box can lose focus while the form closes, and _isClosing stops the lookup and
        ' prompts at that point.
        If _isClosing Then Exit Sub
        If Trim(VendorComboBox.Text) = String.Empty Then Exit Sub
        ' The name is put in title case before the existence check, so the check, the new-supplier
        ' form and the reload all use the same text.
        VendorComboBox.Text = AppUtilities.ToTitleCase(Trim(VendorComboBox.Text))
        Dim supplierExists As Boolean = DatabaseChecks.SupplierNameExists(Trim(VendorComboBox.Text))
        If supplierExists Then
            'Supplier Exists
            LoadSupplierDetails(Trim(VendorComboBox.Text))
        Else
            'Supplier does not exist
            Dim message As String = String.Format("You entered a new supplier name '{0}' which does " &
                                   "not exist in database. Do you like to add new supplier?", Trim(VendorComboBox.Text))
            Dim answer As DialogResult = MessageBox.Show(message, "User Confirmation",
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If answer = Windows.Forms.DialogResult.No Then
                VendorComboBox.Text = String.Empty
                VendorComboBox.Focus()
                Exit Sub
            Else
                'check permission before launching add form 
                Dim allowed As Boolean = UserRights.IsAllowed("purchase_debit_note", "Add")
                If allowed = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    VendorComboBox.Text = String.Empty
                    VendorComboBox.Focus()
                    Exit Sub
                End If
                ' DocumentType and DocumentNumber on the dashboard hand the new name to
                ' AccountsForm. It is shown modally, so the lines below run only after it closes.
                My.Forms.DashboardForm.DocumentType = "Supplier"
                My.Forms.DashboardForm.DocumentNumber = Trim(VendorComboBox.Text)
                Dim addForm As New AccountsForm
                addForm.ShowDialog()
                ' The name is checked again because the dialog can close without saving. On
                ' success the name is saved before LoadSuppliers refills the list, then written
                ' back and its details loaded.
                If DatabaseChecks.SupplierNameExists(Trim(VendorComboBox.Text)) Then
                    Dim supplierName As String = Trim(VendorComboBox.Text)
                    LoadSuppliers()
                    VendorComboBox.Text = supplierName
                    LoadSupplierDetails(Trim(VendorComboBox.Text))
                Else
                    VendorComboBox.Text = String.Empty : VendorComboBox.Focus() : Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub LoadSupplierDetails(ByVal supplierName As String)
        ' The shared connection is opened and closed here, so it must be closed on entry.
        ' GetProductName, by contrast, expects it already open.
        _sqlConnection.Open()
        Dim sql As String = "Select Id, TaxState, ContactNo, Address, GSTIN from SupplierRegister where CompanyName = @Name"
        Dim cmd As SqlCeCommand = New SqlCeCommand(sql, _sqlConnection)
        cmd.Parameters.AddWithValue("Name", supplierName)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        ' When no supplier row matches, no field changes and no message is shown.
        If reader.Read Then
            ' A null column leaves the matching field or box as it was rather than clearing it.
            If reader("Address") IsNot DBNull.Value Then _supplierAddress = reader("Address").ToString
            If reader("GSTIN") IsNot DBNull.Value Then
                _gstin = reader("GSTIN").ToString
            End If
            If reader("ContactNo") IsNot DBNull.Value Then MobileTextBox.Text = reader("ContactNo").ToString
            If reader("TaxState") IsNot DBNull.Value Then _taxState = reader("TaxState").ToString
            If reader("TaxState") IsNot DBNull.Value Then
                ' _isSameState is true only when the tax state equals Defaults.SmtpHost, and
                ' ApplyTaxModeToGrid then runs with the new value.
                If reader("TaxState").ToString = Defaults.SmtpHost Then
                    _isSameState = True
                Else
                    _isSameState = False
                End If
                ApplyTaxModeToGrid()
            Else
                MessageBox.Show("Unable To Create GST Debit Note!! No Tax State Available For Supplier", "User Alert",
                           MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        reader.Close() : _sqlConnection.Close()
    End Sub

    Private Sub ItemsGrid2_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles ItemsGrid2.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' The menu point is the mouse position relative to the form's Location, moved by fixed
        ' offsets.
        Dim x As Integer = MousePosition.X - Location.X - 5
        Dim y As Integer = MousePosition.Y - Location.Y - 23
        Dim menuPoint As Point = New Point(x, y)
        ItemContextMenu.Show(Me, menuPoint)
        ' The clicked row is stored in SelectedRowIndex for the context menu's actions to use.
        SelectedRowIndex = ItemsGrid2.CurrentCell.RowIndex
    End Sub

    ''' <summary>
    ''' Runs on the shared connection without opening it, so the caller must open it first. The
    ''' productId parameter is reused as the result, and Nothing is returned when no row matches or
    ''' the name is null.
    ''' </summary>
    Public Function GetProductName(ByVal productId As String) As String
        Dim sql As String = "Select ProductName from ProductMaster where Id = @Id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(sql, _sqlConnection)
        cmd.Parameters.AddWithValue("Id", productId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read Then
            If reader("ProductName") IsNot DBNull.Value Then
                productId = reader("ProductName").ToString
            Else
                productId = Nothing
            End If
        Else
            productId = Nothing
        End If
        reader.Close()
        Return productId
    End Function

    Private Sub FormatTotalRows(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles ItemsGrid.CellFormatting
        If e.RowIndex < 0 Then Exit Sub
        ' Grid rows beyond the tax table's count, such as a new-row placeholder, are skipped.
        If e.RowIndex > _taxTable.Rows.Count - 1 Then Exit Sub
        ' The grid row index is used directly on the table's DefaultView, so grid order must match
        ' that view's order.
        Dim rowType As String = _taxTable.DefaultView.Item(e.RowIndex)("Type").ToString
        If rowType = "SUBTOTAL" Then
            ItemsGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            ItemsGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            Exit Sub
        End If
        If rowType = "TOTAL" Then
            ItemsGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            ItemsGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            Exit Sub
        End If
    End Sub

    Private Sub RecalculateAmount(ByVal sender As Object, ByVal e As EventArgs) Handles PurchasePriceBox.TextChanged
        'Auto Calculate Product's Net Cost
        If Not PurchasePriceBox.Focused Then Exit Sub
        Dim amount As Decimal = 0
        If Val(QuantityBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(amount)
            Exit Sub
        Else
            ' For example, quantity 4, price 25 and discount 10 give 100, less 10, which is 90. A
            ' quantity of zero or less gives 0.
            amount = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
            Dim discount As Decimal = 0
            If Val(ProductDiscountTextBox.Text) > 0 Then discount = (amount * Val(ProductDiscountTextBox.Text)) / 100
            amount -= discount
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
        End If
    End Sub

    Private Sub ReleaseResources()
        ItemsListBox.Dispose()
        _lookupMap.Clear()
        ' These tables and controls are disposed when the form closes and must not be used after
        ' that.
        _cartTable.Dispose()
        VendorComboBox.Dispose()
        _itemsTable.Dispose()
        _taxTable.Dispose()
    End Sub

    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' A non-empty _pendingItemCode together with the search form as owner means a note was
        ' saved. The _isLocked and _isAdded pair picks the message, and no message shows when both
        ' are false.
        If _pendingItemCode <> String.Empty AndAlso Owner IsNot Nothing AndAlso Owner.Name = "frmsearchsuppdebitnote" Then
            'It means that note is saved successfully in database
            If _isLocked = True And _isAdded = True Then My.Forms.SearchDebitNotesForm.ShowStatusMessage("Debit note '" & _debitNoteNo & "' added and updated successfully!!") : My.Forms.SearchDebitNotesForm.FocusSearch()
            If _isLocked = False And _isAdded = True Then My.Forms.SearchDebitNotesForm.ShowStatusMessage("Debit note '" & _debitNoteNo & "' added successfully!!") : My.Forms.SearchDebitNotesForm.FocusSearch()
            If _isLocked = True And _isAdded = False Then My.Forms.SearchDebitNotesForm.ShowStatusMessage("Debit note '" & _debitNoteNo & "' updated successfully!!") : My.Forms.SearchDebitNotesForm.FocusSearch()
        End If
        ' _isClosing is set before disposal so the supplier box's Leave handler does nothing while
        ' the form goes away.
        _isClosing = True : ReleaseResources()
    End Sub

    Private Sub OnFormKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            ' Escape returns focus to the search form when it owns this form, then closes.
            If Owner IsNot Nothing Then If Owner.Name = "frmsearchsuppdebitnote" Then My.Forms.SearchDebitNotesForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Windows.Forms.Keys.A And e.Modifiers = Windows.Forms.Keys.Control Then
            AddItemButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Windows.Forms.Keys.Enter Then
            Dim controlName = Me.ActiveControl.Name
            ' Enter adds the item only when one of these named entry controls has focus.
            If controlName = "cmbuom" OrElse controlName = "txtqty" OrElse controlName = "txtpurchaseprice" OrElse controlName = "txtproddisc" Then
                AddItemButton.PerformClick()
                e.Handled = True
            ElseIf controlName = "cmbitemtax" Then
                ' This swallows one Enter after the item tax list closes instead of adding the
                ' item.
                If _itemTaxListClosed Then _itemTaxListClosed = False : Exit Sub
                AddItemButton.PerformClick()
                e.Handled = True
            ElseIf controlName = "cmbcess" Then
                ' This swallows one Enter after the cess list closes instead of adding the item.
                If _cessListClosed Then _cessListClosed = False : Exit Sub
                AddItemButton.PerformClick()
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub OnGridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ItemsGrid2.KeyDown
        ' Delete sets SelectedRowIndex first, so the delete menu item removes the same row a click
        ' would.
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            If ItemsGrid2.CurrentCell IsNot Nothing AndAlso Not ItemsGrid2.CurrentCell.RowIndex < 0 Then
                SelectedRowIndex = ItemsGrid2.CurrentCell.RowIndex
                DeleteMenuItem.PerformClick()
            End If
            ' Delete is marked handled even when no cell is current, so the grid never processes
            ' it itself.
            e.Handled = True
        End If
    End Sub

    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        ' Saving is passed to SaveSupplierDebitNote with the mode "Save".
        SaveSupplierDebitNote("Save")
    End Sub

End Class
