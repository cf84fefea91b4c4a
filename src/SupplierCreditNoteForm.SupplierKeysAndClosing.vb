' Filters keystrokes in the quantity, price and amount boxes, resolves the supplier typed or
' picked in the vendor combo box, handles the item grid's menu and row formatting, and closes the
' supplier credit note form. Picking or leaving the supplier box leads to LoadSupplier, which
' fills the supplier fields and the same-state flag from SupplierRegister and then calls
' UpdateGstColumns. Typing a purchase price recomputes the line total from quantity, price and
' discount. On closing, _isClosing is set before the lists and tables are disposed, so a later
' Leave event on the supplier box exits early.
Imports System.Data.SqlServerCe
Imports System.Drawing.Drawing2D

Partial Public Class SupplierCreditNoteForm
    Inherits Form

    ''' <summary>
    ''' Setting e.Handled discards the key. With DashboardForm's DecimalQuantityEnabled on, only
    ''' digits, control keys and a single point with up to three decimals get through. With it off,
    ''' the point is refused too, so only whole quantities can be typed.
    ''' </summary>
    Private Sub QuantityKeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
            If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And e.KeyChar <> "." Then
                e.Handled = True
            Else
                ' This check and the next one run independently, and either can set e.Handled.
                ' With no point in the text yet, a point is accepted wherever the caret is.
                If QuantityTextBox.Text.Contains(".") = True And e.KeyChar = "." Then
                    e.Handled = True
                End If
                If QuantityTextBox.Text.Contains(".") = True Then
                    If Char.IsNumber(e.KeyChar) = True Then
                        ' With decimal quantities on, a digit typed after the point is refused once
                        ' three digits follow it. For example, "2.125" has length 5 and the point
                        ' at index 1, and 5 - 1 = 4.
                        If QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".") = 4 AndAlso QuantityTextBox.SelectionLength = 0 AndAlso QuantityTextBox.SelectionStart > QuantityTextBox.Text.IndexOf(".") Then
                            e.Handled = True
                        End If
                    End If
                End If
            End If
        Else
            If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter as quantity, but allows two decimals and has no decimal-quantity
    ''' switch.
    ''' </summary>
    Private Sub PriceKeyPress(sender As Object, e As KeyPressEventArgs) Handles PurchasePriceTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And e.KeyChar <> "." Then
            e.Handled = True
        Else
            If PurchasePriceTextBox.Text.Contains(".") = True And e.KeyChar = "." Then
                e.Handled = True
            End If
            If PurchasePriceTextBox.Text.Contains(".") = True Then
                If Char.IsNumber(e.KeyChar) = True Then
                    If PurchasePriceTextBox.SelectionStart > PurchasePriceTextBox.Text.IndexOf(".") Then
                        ' For "12.34" the length is 5 and the point is at index 2, so 5 - 2 = 3
                        ' and a third decimal is refused. No selection check is made, so any digit
                        ' typed with the caret after the point is refused once two decimals exist.
                        If PurchasePriceTextBox.Text.Length - PurchasePriceTextBox.Text.IndexOf(".") = 3 Then
                            e.Handled = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the price rule of one point and at most two decimals to the total box.
    ''' </summary>
    Private Sub AmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles TotalPriceTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And e.KeyChar <> "." Then
            e.Handled = True
        Else
            If TotalPriceTextBox.Text.Contains(".") = True And e.KeyChar = "." Then
                e.Handled = True
            End If
            If TotalPriceTextBox.Text.Contains(".") = True Then
                If Char.IsNumber(e.KeyChar) = True Then
                    If TotalPriceTextBox.SelectionStart > TotalPriceTextBox.Text.IndexOf(".") Then
                        If TotalPriceTextBox.Text.Length - TotalPriceTextBox.Text.IndexOf(".") = 3 Then
                            e.Handled = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the supplier only when a real list item is chosen (index not -1). Text typed into the
    ''' box is resolved in SupplierLeave instead.
    ''' </summary>
    Private Sub SupplierSelectedIndexChanged(sender As Object, e As EventArgs) Handles VendorComboBox.SelectedIndexChanged
        If VendorComboBox.Text <> "" Then
            If VendorComboBox.SelectedIndex <> -1 Then
                LoadSupplier(VendorComboBox.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Title-cases the typed name and loads it if it exists. Otherwise the user is offered to
    ''' create it, which needs the "Add" right on "purchase_credit_note". Declining or lacking the
    ''' right clears the box and keeps focus there.
    ''' </summary>
    Private Sub SupplierLeave(sender As Object, e As EventArgs) Handles VendorComboBox.Leave
        If _isClosing = True Then Exit Sub
        If Trim(VendorComboBox.Text) = "" Then Exit Sub
        VendorComboBox.Text = AppUtilities.ToTitleCase(Trim(VendorComboBox.Text))
        Dim zx As Boolean = DatabaseChecks.SupplierNameExists(Trim(VendorComboBox.Text))
        If zx = True Then
            LoadSupplier(Trim(VendorComboBox.Text))
        Else
            Dim msg As DialogResult = MessageBox.Show(String.Format("You entered a new supplier name '{0}' which does not exist in database. Do you like to add new supplier?", Trim(VendorComboBox.Text)),
                                                      "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If msg = Windows.Forms.DialogResult.No Then
                VendorComboBox.Text = ""
                VendorComboBox.Focus()
                Exit Sub
            Else
                Dim zx1 As Boolean = UserRights.IsAllowed("purchase_credit_note", "Add")
                If zx1 = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    VendorComboBox.Text = ""
                    VendorComboBox.Focus()
                    Exit Sub
                End If
            End If
            ' The entry type and name are handed to AccountsForm through DashboardForm properties
            ' before it is shown modally.
            My.Forms.DashboardForm.DocumentType = "Supplier"
            My.Forms.DashboardForm.DocumentNumber = Trim(VendorComboBox.Text)
            Dim pzs As New AccountsForm
            pzs.ShowDialog()
            pzs.Dispose()

            ' Existence is checked again because the dialog can close without saving. On success
            ' the name is kept in tmpsplr across LoadSuppliers, written back, and then loaded.
            Dim zw As Boolean = DatabaseChecks.SupplierNameExists(Trim(VendorComboBox.Text))
            If zw = True Then
                Dim tmpsplr As String = Trim(VendorComboBox.Text)
                LoadSuppliers()
                VendorComboBox.Text = tmpsplr
                LoadSupplier(Trim(VendorComboBox.Text))
            Else
                VendorComboBox.Text = ""
                VendorComboBox.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens and closes the shared Connection itself, so it cannot be called while Connection is
    ''' already open. Only the first row with an exact CompanyName match is used. When no row
    ''' matches, every supplier field keeps its previous value.
    ''' </summary>
    Private Sub LoadSupplier(byval1 As String)
        Connection.Open()
        Dim byrefstr As String = "Select Id, TaxState, ContactNo, Address, GSTIN from SupplierRegister where CompanyName = @Name"
        Dim byrefcmd As New SqlCeCommand(byrefstr, Connection)
        byrefcmd.Parameters.AddWithValue("Name", byval1)
        Dim supplierReader As SqlCeDataReader = byrefcmd.ExecuteReader()
        If supplierReader.Read() Then
            ' A null address, GSTIN or tax state clears the stored value. A null contact number
            ' leaves the previously loaded supplier's value in place.
            If supplierReader("Address") IsNot DBNull.Value Then
                SupplierAddress = (supplierReader("Address")).ToString
            Else
                SupplierAddress = String.Empty
            End If
            If supplierReader("GSTIN") IsNot DBNull.Value Then
                SupplierGstin = supplierReader("GSTIN").ToString()
            Else
                SupplierGstin = String.Empty
            End If
            If supplierReader("ContactNo") IsNot DBNull.Value Then
                MobileTextBox.Text = (supplierReader("ContactNo")).ToString()
            End If
            If supplierReader("TaxState") IsNot DBNull.Value Then
                SupplierTaxState = (supplierReader("TaxState")).ToString
                ' IsSameState is true only when the supplier's TaxState equals Defaults.SmtpHost.
                ' UpdateGstColumns runs after the flag is set, so it sees the new value.
                If (supplierReader("TaxState")).ToString = Defaults.SmtpHost Then
                    IsSameState = True
                Else
                    IsSameState = False
                End If
                UpdateGstColumns()
            Else
                ' In this branch UpdateGstColumns is not called and IsSameState keeps the value
                ' from the previously loaded supplier.
                SupplierTaxState = String.Empty
                MessageBox.Show("Unable To Create GST Credit Note!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        supplierReader.Close()
        Connection.Close()
    End Sub

    ''' <summary>
    ''' Clicks on the header row (RowIndex -1) are ignored. The menu is placed at the cursor,
    ''' shifted into form coordinates by the form's location and fixed offsets. The row is stored in
    ''' SelectedRowIndex, which the Delete key handler also sets before invoking the delete item.
    ''' </summary>
    Private Sub ShowItemMenu(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGridView.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim x As Integer = MousePosition.X - Me.Location.X - 5
        Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
        Dim pnt As New Point(x, y)
        ContextMenuStrip1.Show(Me, pnt)
        SelectedRowIndex = ItemsGridView.CurrentCell.RowIndex
    End Sub

    ''' <summary>
    ''' Unlike LoadSupplier, this does not open Connection, so the caller must already have it open.
    ''' The parameter is reused as the result: it returns Nothing for an unknown Id or a null name.
    ''' </summary>
    Public Function GetProductName(byval1 As String) As String
        Dim byrefstr As String = "Select ProductName from ProductMaster where Id = @Id"
        Dim byrefcmd As New SqlCeCommand(byrefstr, Connection)
        byrefcmd.Parameters.AddWithValue("Id", byval1)
        Dim productReader As SqlCeDataReader = byrefcmd.ExecuteReader()
        If productReader.Read() Then
            If productReader("ProductName") IsNot DBNull.Value Then
                byval1 = (productReader("ProductName")).ToString
            Else
                byval1 = Nothing
            End If
        Else
            byval1 = Nothing
        End If
        productReader.Close()
        Return byval1
    End Function

    ''' <summary>
    ''' Rows of _itemsView.DefaultView whose Type is SUBTOTAL or TOTAL get bold text in their first
    ''' two cells. The index is checked against _itemsView.Rows.Count before the view is read.
    ''' </summary>
    Private Sub FormatTotalRows(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ItemGrid.CellFormatting
        If e.RowIndex <> -1 Then
            If e.RowIndex <= _itemsView.Rows.Count - 1 Then
                Dim zrw1 As String = _itemsView.DefaultView.Item(e.RowIndex)("Type").ToString
                If zrw1 = "SUBTOTAL" Then
                    ItemGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                    ItemGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                ElseIf zrw1 = "TOTAL" Then
                    ItemGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                    ItemGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only while the price box has focus, so code that sets the price does not overwrite the
    ''' total. Val yields 0 for empty or non-numeric text. For example, quantity 3, price 10.50 and
    ''' discount 10 give 31.50, a discount of 3.15 and a total of 28.35. A quantity of zero shows a
    ''' zero total.
    ''' </summary>
    Private Sub RecalculateAmount(sender As Object, e As EventArgs) Handles PurchasePriceTextBox.TextChanged
        If PurchasePriceTextBox.Focused = True Then
            Dim dblAmountBeforeDisc, dblDiscountAmount, dblAmountAfterDisc As Decimal
            dblAmountBeforeDisc = 0 : dblDiscountAmount = 0 : dblAmountAfterDisc = 0
            If Val(QuantityTextBox.Text) > 0 Then
                dblAmountBeforeDisc = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)
                If Val(ProductDiscTextBox.Text) > 0 Then
                    dblDiscountAmount = (dblAmountBeforeDisc * Val(ProductDiscTextBox.Text)) / 100
                End If
                dblAmountAfterDisc = dblAmountBeforeDisc - dblDiscountAmount
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(dblAmountAfterDisc, 2))
            Else
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(dblAmountAfterDisc)
            End If
        End If
    End Sub

    Private Sub ReleaseResources()
        ItemsListBox.Dispose()
        ProductNameIndex.Clear()
        ActiveItems.Dispose()
        VendorComboBox.Dispose()
        _itemsTable.Dispose()
        _itemsView.Dispose()
    End Sub

    ''' <summary>
    ''' Reports to the search form only when CreditNoteRef is set and the owner is
    ''' "frmsearchsuppcreditnote". The message depends on _isLoaded and _isAdded: added and updated,
    ''' added only, or updated only. If both flags are false, no message is shown.
    ''' </summary>
    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If CreditNoteRef <> String.Empty Then
            If Owner IsNot Nothing Then
                If Owner.Name = "frmsearchsuppcreditnote" Then
                    If _isLoaded = True And _isAdded = True Then
                        My.Forms.frmsearchsuppcreditnote.showmessage("Credit note '" & _creditNoteNo & "' added and updated successfully!!")
                        My.Forms.frmsearchsuppcreditnote.FocusTxt()
                    End If
                    If _isLoaded = False And _isAdded = True Then
                        My.Forms.frmsearchsuppcreditnote.showmessage("Credit note '" & _creditNoteNo & "' added successfully!!")
                        My.Forms.frmsearchsuppcreditnote.FocusTxt()
                    End If
                    If _isLoaded = True And _isAdded = False Then
                        My.Forms.frmsearchsuppcreditnote.showmessage("Credit note '" & _creditNoteNo & "' updated successfully!!")
                        My.Forms.frmsearchsuppcreditnote.FocusTxt()
                    End If
                End If
            End If
        End If
        ' Set before disposal so that SupplierLeave, if raised while the form closes, returns
        ' before touching the disposed combo box.
        _isClosing = True
        ReleaseResources()
    End Sub

    ''' <summary>
    ''' Escape gives focus back to the search form when it is the owner and closes this form. Ctrl+A
    ''' clicks the add button.
    ''' </summary>
    Private Sub HandleKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Owner IsNot Nothing Then
                If Owner.Name = "frmsearchsuppcreditnote" Then
                    My.Forms.frmsearchsuppcreditnote.Focus()
                End If
            End If
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.A And e.Modifiers = Keys.Control Then
            AddButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter in the unit, quantity, price or discount box adds the item, matched by control
            ' name.
            Select Case Me.ActiveControl.Name
                Case "cmbuom"
                    AddButton.PerformClick()
                    e.Handled = True
                Case "txtqty"
                    AddButton.PerformClick()
                    e.Handled = True
                Case "txtpurchaseprice"
                    AddButton.PerformClick()
                    e.Handled = True
                Case "txtproddisc"
                    AddButton.PerformClick()
                    e.Handled = True
                Case "cmbitemtax"
                    ' When the tax list's closed flag is set, this Enter only clears the flag and
                    ' does not add. The cess box below follows the same rule.
                    If _itemTaxListClosed = True Then
                        _itemTaxListClosed = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If
                Case "cmbcess"
                    If _cessListClosed = True Then
                        _cessListClosed = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Delete follows the same path as the context menu: the current row goes into SelectedRowIndex
    ''' and the delete item is clicked. The key is marked handled even when there is no current
    ''' cell.
    ''' </summary>
    Private Sub HandleDeleteKey(sender As Object, e As KeyEventArgs) Handles ItemsGridView.KeyDown
        If e.KeyCode = Keys.Delete Then
            If ItemsGridView.CurrentCell IsNot Nothing AndAlso ItemsGridView.CurrentCell.RowIndex >= 0 Then
                SelectedRowIndex = ItemsGridView.CurrentCell.RowIndex
                DeleteMenuItem.PerformClick()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Saving goes through SaveSupplierCreditNote with the "Save" mode.
    ''' </summary>
    Private Sub HandleSaveClick(sender As Object, e As EventArgs) Handles SaveButton.Click
        SaveSupplierCreditNote("Save")
    End Sub
End Class
