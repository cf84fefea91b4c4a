' Maps keyboard shortcuts and item-grid actions on the invoice form, mostly by clicking the form's
' own buttons so that their handlers do the real work. Clicks, double-clicks and the Enter and
' Delete keys on the grid store the chosen row in _selectedRowIndex, which RemoveSelectedRow
' reads, so that field must be set before the delete menu item fires. Removing a line renumbers
' the Id column and then refreshes the quantity total and the tax layout. Save and Print run the
' same invoice-number checks and then call SaveInvoice with a mode string.
Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter on any of the listed item-entry fields clicks AddButton, so a line can be added
    ''' without the mouse.
    ''' </summary>
    Private Sub HandleKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            ' Before closing, focus goes back to InvoiceListForm, but only when the owner is the
            ' form named "frmsearchinvoices".
            If Not Me.Owner Is Nothing AndAlso Me.Owner.Name = "frmsearchinvoices" Then
                My.Forms.InvoiceListForm.Focus()
            End If

            Me.Close()
            e.Handled = True

        ElseIf e.KeyCode = Keys.PageDown Then
            ItemsGrid.Focus()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            PrintButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.A And e.Modifiers = Keys.Control Then
            AddButton.PerformClick()
            e.Handled = True

        ElseIf e.KeyCode = Keys.Enter Then
            ' The matching is on literal control names, so a control with a different name gets no
            ' action on Enter.
            Select Case Me.ActiveControl.Name
                Case "cmbuom"
                    AddButton.PerformClick()
                    e.Handled = True

                Case "txtqty"
                    AddButton.PerformClick()
                    e.Handled = True

                Case "txtsaleprice"
                    AddButton.PerformClick()
                    e.Handled = True

                Case "txtproddisc"
                    AddButton.PerformClick()
                    e.Handled = True

                Case "cmbitemtax"
                    ' When the flag is set, one Enter is absorbed: the flag is cleared, nothing is
                    ' added and e stays unhandled, so the next Enter adds the item.
                    If _skipItemTaxEnter = True Then
                        _skipItemTaxEnter = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If

                Case "cmbcess"
                    If _skipCessEnter = True Then
                        _skipCessEnter = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If
                Case "txtserialno"
                    AddButton.PerformClick()
                    e.Handled = True
            End Select
        End If

        ' This is a separate If from the chain above, so F1 and F2 are checked after that chain
        ' has run.
        If e.KeyCode = Keys.F2 Then
            OpenProductEntry()
            e.Handled = True

        ElseIf e.KeyCode = Keys.F1 Then
            ShowProductSearch()
            e.Handled = True
        End If
    End Sub

    Private Sub ModifyMenuItem_Click(sender As Object, e As EventArgs) Handles ModifyMenuItem.Click
        ' The form is shown only if it is hidden, so repeated clicks do not show it again;
        ' Show(Me) makes this form its owner.
        If My.Forms.InvoiceParticularsEditForm.Visible = False Then
            My.Forms.InvoiceParticularsEditForm.Show(Me)
        End If
    End Sub

    Private Sub ShowGridContextMenu(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellClick
        ' A RowIndex of -1 is the header row, which gets no menu.
        If e.RowIndex >= 0 Then
            Dim menuX As Integer
            Dim menuY As Integer
            ' Turns the screen mouse position into form-relative coordinates by subtracting the
            ' form's location and fixed offsets.
            menuX = Control.MousePosition.X - Me.Location.X - 5
            menuY = Control.MousePosition.Y - Me.Location.Y - 23

            Dim menuPoint As New Point(menuX, menuY)
            ItemContextMenu.Show(Me, menuPoint)
            ' The row comes from CurrentCell and is kept for the menu items that act on it.
            _selectedRowIndex = ItemsGrid.CurrentCell.RowIndex
        End If
    End Sub
    Private Sub ItemsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellDoubleClick
        If e.RowIndex >= 0 Then
            _selectedRowIndex = e.RowIndex
            If My.Forms.InvoiceParticularsEditForm.Visible = False Then
                My.Forms.InvoiceParticularsEditForm.Show(Me)
            End If
        End If
    End Sub
    '''''''''delete key press''''''''
    Private Sub HandleGridKeyDown(sender As Object, e As KeyEventArgs) Handles ItemsGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' With no current cell there is no row to edit, so the key is left unhandled.
            If ItemsGrid.CurrentCell Is Nothing Then Exit Sub
            _selectedRowIndex = ItemsGrid.CurrentCell.RowIndex
            If My.Forms.InvoiceParticularsEditForm.Visible = False Then
                My.Forms.InvoiceParticularsEditForm.Show(Me)
            End If
            ' Marking Enter handled keeps the grid from also acting on the key.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Delete Then
            If ItemsGrid.CurrentCell IsNot Nothing AndAlso ItemsGrid.CurrentCell.RowIndex >= 0 Then

                ' The row index must be stored before the click, because RemoveSelectedRow deletes
                ' the row at _selectedRowIndex.
                _selectedRowIndex = ItemsGrid.CurrentCell.RowIndex
                DeleteMenuItem.PerformClick()
            End If
            e.Handled = True
        End If
    End Sub
    ''''''''''''''delete selected particular''''''''''
    Private Sub RemoveSelectedRow(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        Dim indexer As Integer

        ' A confirmation is asked only when ConfirmActions is on, and No is the default button, so
        ' a stray Enter cancels.
        If My.Forms.DashboardForm.ConfirmActions Then

            If MessageBox.Show("Are you sure to remove selected particular?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        Dim rowIndex As Integer
        ' The grid row is mapped back to its bound DataRowView, which means the grid has to be
        ' bound to a DataTable view.
        CType(ItemsGrid.Rows(_selectedRowIndex).DataBoundItem, DataRowView).Row.Delete()
        indexer = 1
        rowIndex = 0
        ' Ids are rewritten by position in ItemsTable.Rows, starting at 1; for example, three rows
        ' get 1, 2 and 3.
        For Each row As DataRow In ItemsTable.Rows
            ItemsTable.Rows(rowIndex).Item("Id") = indexer
            indexer += 1
            rowIndex += 1
        Next
        rowIndex = 0
        ' The table is rebound so the grid shows the new Ids.
        ItemsGrid.DataSource = ItemsTable

        ItemsGrid.ClearSelection()
        UpdateTotalQuantity()

        ApplyTaxLayout()
        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub SaveClick(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' A blank or whitespace-only invoice number stops the save.
        If Trim(InvoiceNoTextBox.Text) = "" Then
            MessageBox.Show("Enter Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The duplicate check runs only when _alternateRedeemRate is empty; the orange background
        ' marks the field that needs changing.
        If _alternateRedeemRate = String.Empty And Trim(InvoiceNoTextBox.Text) <> "" Then
            If InvoiceNumberExists(Trim(InvoiceNoTextBox.Text)) Then
                MessageBox.Show("Invoice Number Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                InvoiceNoTextBox.Focus()
                InvoiceNoTextBox.BackColor = Color.Orange
                Exit Sub
            End If
        End If

        ' The "Save" mode tells SaveInvoice to save without printing.
        SaveInvoice("Save")
    End Sub


    Private Sub PrintClick(sender As Object, e As EventArgs) Handles PrintButton.Click
        If Trim(InvoiceNoTextBox.Text) = "" Then
            MessageBox.Show("Enter Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If _alternateRedeemRate = String.Empty And Trim(InvoiceNoTextBox.Text) <> "" Then
            If InvoiceNumberExists(Trim(InvoiceNoTextBox.Text)) Then
                MessageBox.Show("Invoice Number Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                InvoiceNoTextBox.Focus()
                InvoiceNoTextBox.BackColor = Color.Orange
                Exit Sub
            End If
        End If

        ' This repeats the Save checks, then passes "Print" as the mode.
        SaveInvoice("Print")
    End Sub
    ''' <summary>
    ''' When True, the next Enter on cmbitemtax is absorbed instead of adding the item.
    ''' </summary>
    Private _skipItemTaxEnter As Boolean
End Class
