' Keyboard shortcuts and button handlers for the purchase entry form. The form-level KeyDown turns
' Escape, Page Down, Ctrl+S, Ctrl+A and Enter into focus changes or PerformClick calls on the
' save, serial-save and add buttons, so key presses follow the same path as clicks. The items
' grid's KeyDown stores the current row in SelectedRowIndex before opening the edit dialog or
' firing the delete menu item. Print and Save both call SavePurchaseBill with a different mode
' string.
Partial Public Class PurchaseEntryForm
    Inherits Form


    Private Sub SearchFormKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        'on form esc click 
        If e.KeyCode = Keys.Escape Then
            'Return after edit product so focus add
            If Not Me.Owner Is Nothing Then
                ' Focus goes back to the search purchases form only when it owns this form, and
                ' this happens before the close.
                If Me.Owner.Name = "frmsearchpurchases" Then
                    My.Forms.SearchPurchasesForm.Focus()

                End If
            End If

            ' Escape always closes the form, and Return skips every later key check.
            Me.Close()
            e.Handled = True
            Return
        End If


        'on page esc click 
        If e.KeyCode = Keys.Next Then
            ' Keys.Next is Page Down; TabPage1 sends focus to the items grid, and any other tab
            ' sends it to the purchase grid.
            If TabControl.SelectedTab.Name = "TabPage1" Then
                ItemsGrid.Focus()
                e.Handled = True
                Return
            Else
                PurchaseGrid.Focus()
                e.Handled = True
                Return
            End If


        End If

        'save form 
        'if purchase page
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control And TabControl.SelectedTab.Name = "TabPage1" Then
            ' Modifiers must equal Control alone, so Ctrl+Shift+S does not match; on tabs other
            ' than TabPage1 and TabSerials, Ctrl+S does nothing.
            SaveButton.PerformClick()
            e.Handled = True
            Return
        End If

        'save form 
        'if serials page
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control And TabControl.SelectedTab.Name = "TabSerials" Then
            SerialSaveButton.PerformClick()
            e.Handled = True
            Return
        End If
        'Add form 
        'if purchase page
        If e.KeyCode = Keys.A And e.Modifiers = Keys.Control And TabControl.SelectedTab.Name = "TabPage1" Then
            AddButton.PerformClick()
            e.Handled = True
            Return
        End If


        'on product info entry and enter key
        If e.KeyCode = Keys.Enter Then
            ' Enter in any of the entry controls adds the line; other controls fall through with
            ' Handled left false.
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
                    'In find the tax ctrl automatically call
                    If ItemTaxListClosed Then
                        ' While the flag is true, this Enter only clears it and adds nothing; the
                        ' next Enter adds the item.
                        ItemTaxListClosed = False
                        Return
                    End If
                    AddButton.PerformClick()
                    e.Handled = True
                Case "cmbcess"
                    'In find the tax ctrl automatically call
                    If CessListClosed Then
                        ' Same one-time skip as the item tax list, using its own flag.
                        CessListClosed = False
                        Return
                    End If
                    AddButton.PerformClick()
                    e.Handled = True

            End Select
        End If
    End Sub

    Private Sub GridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ItemsGrid.KeyDown

        'on update form grid enter click 
        If e.KeyCode = Keys.Enter Then
            ' When access is denied, the message is shown and Handled stays false.
            If UserRights.IsAllowed("purchase_bill", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' The row index is stored before the modal dialog opens.
                SelectedRowIndex = ItemsGrid.CurrentCell.RowIndex
                Dim frm As New EditPurchaseParticularsForm
                frm.ShowDialog()
                e.Handled = True
            End If

        End If

        If e.KeyCode = Keys.Delete Then
            'on delete form grid enter click
            If ItemsGrid.CurrentCell.RowIndex >= 0 Then
                ' Handled is set even when no valid row exists.
                SelectedRowIndex = ItemsGrid.CurrentCell.RowIndex
                DeleteMenuItem.PerformClick()
            End If
            e.Handled = True
            Return
        End If

    End Sub

    Private Sub ResetSearchFields()
        SupplierTable.Clear()
        ItemsTable.Clear()
        ShippingCheckBox.Checked = False
        BillNoBox.Text = ""
        RemarksTextBox.Text = ""
        DatePicker.Value = Now
        DueDatePicker.Value = Now
        PoDatePicker.Value = Now
        ' Suppliers are reloaded last, after SupplierTable has been cleared.
        LoadSuppliers()

    End Sub

    Private Sub PrintClick(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButton.Click
        ' Print differs from Save only in the mode string it passes.
        SavePurchaseBill("Print")
    End Sub

    Private Sub SaveClick(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        SavePurchaseBill("Save")
    End Sub

End Class
