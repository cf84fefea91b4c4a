' Manages the invoice form's item grid and its Save, Save New and Print buttons. Clicking,
' double-clicking, pressing Enter or pressing Delete on the grid records the row position in
' _selectedRowIndex. Handlers called after that read this position, so it must be set first.
' Deletion removes the bound row, renumbers the Id column, rebinds the grid and recalculates
' totals and layout. Each button runs the same invoice-number checks and then calls SaveInvoice
' with its own mode string.
Partial Public Class InvoiceForm
    Inherits System.Windows.Forms.Form

    Private Sub ShowGridContextMenu(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles ItemsGridView.CellClick
        If e.RowIndex >= 0 Then
            ' MousePosition is in screen coordinates, so subtracting the form's Location and fixed
            ' offsets gives a point relative to the form, which is what Show(Me, p) expects.
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23

            Dim p As New Point(x, y)
            GridContextMenu.Show(Me, p)
            ' _selectedRowIndex is later used as a position in _itemsTable, so grid row order must match
            ' table row order.
            _selectedRowIndex = ItemsGridView.CurrentCell.RowIndex
        End If
    End Sub
    Private Sub ItemsGridView_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGridView.CellDoubleClick
        If e.RowIndex >= 0 Then
            _selectedRowIndex = e.RowIndex
            ' The Visible check stops a second Show while the particulars form is already open.
            If My.Forms.ItemParticularsForm.Visible = False Then
                ' The schemes flag is set only for "Customer A/c"; any other selection leaves its
                ' current value unchanged.
                If BillToComboBox.SelectedItem = "Customer A/c" Then My.Forms.ItemParticularsForm._schemesEnabled = True
                My.Forms.ItemParticularsForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnGridKeyDown(sender As Object, e As KeyEventArgs) Handles ItemsGridView.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ItemsGridView.CurrentCell Is Nothing Then Exit Sub
            _selectedRowIndex = ItemsGridView.CurrentCell.RowIndex
            If My.Forms.ItemParticularsForm.Visible = False Then
                If BillToComboBox.SelectedItem = "Customer A/c" Then My.Forms.ItemParticularsForm._schemesEnabled = True
                My.Forms.ItemParticularsForm.Show(Me)
            End If

            ' Marking the key handled stops the grid's default Enter behaviour, which would move
            ' to the next row.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Delete Then
            ' Going through PerformClick means the confirmation, renumbering and totals in
            ' DeleteSelectedRow run exactly as they do from the menu.
            If ItemsGridView.CurrentCell.RowIndex >= 0 Then
                _selectedRowIndex = ItemsGridView.CurrentCell.RowIndex
                DeleteMenuItem.PerformClick()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub DeleteSelectedRow(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If My.Forms.DashboardForm.ConfirmActions Then
            If MessageBox.Show("Are you sure to remove selected particular?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If
        ' The grid position maps to its DataRow through the bound DataRowView, so the row removed
        ' is the one the user picked, even if the grid was sorted.
        Dim selectedRow As DataRow = CType(ItemsGridView.Rows(_selectedRowIndex).DataBoundItem, DataRowView).Row
        ' ItemId is read before Delete because the current values of a deleted row can no longer
        ' be read.
        Dim selecteditemId As String = selectedRow.Item("ItemId")
        selectedRow.Delete()
        ' Delete only marks the row; AcceptChanges drops it from Rows, so the renumbering below
        ' indexes only live rows and the Rows(_selectedRowIndex) position is reused by the next line.
        _itemsTable.AcceptChanges()
        ' Totals are refreshed using the product name looked up from the removed item's id.
        RefreshItemTotals(BillingData.GetProductNameById(selecteditemId))

        Dim sRlNo As Integer = 1
        Dim iCounter As Integer = 0
        ' The remaining rows get Id values 1 to n in table order. For example, Ids 1, 2, 3 become
        ' 1, 2 after the middle row is deleted.
        For Each row As DataRow In _itemsTable.Rows
            _itemsTable.Rows(iCounter)("Id") = sRlNo
            sRlNo += 1
            iCounter += 1
        Next
        iCounter = 0
        ' Rebinding makes the grid show the renumbered table.
        ItemsGridView.DataSource = _itemsTable
        ItemsGridView.ClearSelection()
        UpdateTotalQty()
        ApplyTaxModeLayout()
        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles SaveButton.Click
        If Trim(InvoiceNumberTextBox.Text) = "" Then
            MessageBox.Show("Enter Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub
        ElseIf _documentNumber = String.Empty AndAlso Trim(InvoiceNumberTextBox.Text) <> "" AndAlso InvoiceNoExists(Trim(InvoiceNumberTextBox.Text)) Then
            MessageBox.Show("Invoice Number Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            InvoiceNumberTextBox.Focus()
            InvoiceNumberTextBox.BackColor = System.Drawing.Color.Orange
            Exit Sub

        End If
        ' "Save" tells SaveInvoice which action to take after saving.
        SaveInvoice("Save")
    End Sub

    Private Sub OnSaveNewClick(sender As Object, e As EventArgs) Handles SaveNewButton.Click
        If Trim(InvoiceNumberTextBox.Text) = "" Then
            MessageBox.Show("Enter Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub
        ElseIf _documentNumber = String.Empty AndAlso Trim(InvoiceNumberTextBox.Text) <> "" AndAlso InvoiceNoExists(Trim(InvoiceNumberTextBox.Text)) Then
            MessageBox.Show("Invoice Number Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            InvoiceNumberTextBox.Focus()
            InvoiceNumberTextBox.BackColor = System.Drawing.Color.Orange
            Exit Sub

        End If
        ' Same checks as Save, passing "Save New" to SaveInvoice.
        SaveInvoice("Save New")


    End Sub

    Private Sub OnPrintClick(sender As Object, e As EventArgs) Handles PrintButton.Click
        If Trim(InvoiceNumberTextBox.Text) = "" Then
            MessageBox.Show("Enter Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub
        ElseIf _documentNumber = String.Empty AndAlso Trim(InvoiceNumberTextBox.Text) <> "" AndAlso InvoiceNoExists(Trim(InvoiceNumberTextBox.Text)) Then
            MessageBox.Show("Invoice Number Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            InvoiceNumberTextBox.Focus()
            InvoiceNumberTextBox.BackColor = System.Drawing.Color.Orange
            Exit Sub

        End If
        ' Same checks as Save, passing "Print" to SaveInvoice.
        SaveInvoice("Print")

    End Sub

End Class
