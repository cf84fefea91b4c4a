' Handles the sale order form's field-level behaviour: key filters for the numeric boxes, the
' description placeholder caption, keyboard shortcuts, row picking in the particulars grid, and
' triggers that recalculate charges. Grid clicks, double-clicks and the Enter and Delete keys
' store the chosen row in SelectedRowIndex before the particulars editor opens or
' RemoveSelectedParticular deletes that row. Data for the reminder and sale price dialogs is
' handed over by setting DashboardForm.DocumentType and DocumentNumber before ShowDialog; the
' discount dialog gets only DocumentNumber. Edits to the discount-all and shipping tax fields, and
' row deletion, all end in ApplyTaxColumnLayout. The Closing handler reports the outcome to the
' search form and then disposes the form's tables.
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class SaleOrderForm
    Inherits Form

#Region "Variables"

    ''' <summary>
    ''' Row of ItemsTable that the next edit or delete acts on. The context menu, double-click and
    ''' grid Enter/Delete handlers set it before acting, and RemoveSelectedParticular deletes the
    ''' row at this index. It is Friend, so other classes in the assembly can read it too.
    ''' </summary>
    Friend SelectedRowIndex As Integer
    ''' <summary>
    ''' Gross amount the discount-all handler checks. While it is zero or negative, typing a
    ''' discount percent neither caps the value nor recalculates.
    ''' </summary>
    Private _grossTotal As Decimal

#End Region

#Region "Form Show / Load Methods"

    ''' <summary>
    ''' Shows a coloured badge for the three known statuses. The match is case-sensitive, so "open"
    ''' or an empty string falls through every case.
    ''' </summary>
    Private Sub SetStatusLabel(ByVal status As String)

        ' Hidden first so that any status other than OPEN, OVERDUE or CLOSED leaves the badge
        ' invisible, not showing the previous status.
        DocumentStatusLabel.Visible = False

        Select Case status

            Case "OPEN"
                DocumentStatusLabel.Visible = True
                DocumentStatusLabel.Text = "OPEN"
                DocumentStatusLabel.BackColor = Color.Green
                DocumentStatusLabel.ForeColor = Color.White

            Case "OVERDUE"
                DocumentStatusLabel.Visible = True
                DocumentStatusLabel.Text = "OVERDUE"
                DocumentStatusLabel.BackColor = Color.Orange
                DocumentStatusLabel.ForeColor = Color.White

            Case "CLOSED"
                DocumentStatusLabel.Visible = True
                DocumentStatusLabel.Text = "CLOSED"
                DocumentStatusLabel.BackColor = Color.Red
                DocumentStatusLabel.ForeColor = Color.White

        End Select

    End Sub

#End Region

#Region "Text Box Key Press"
    ''' <summary>
    ''' DescriptionLabel works as a placeholder over the description box: it hides on focus,
    ''' reappears on leave when the box is blank, and clicking it moves focus into the box.
    ''' </summary>
    Private Sub HideAlert(ByVal sender As Object, ByVal e As EventArgs) Handles ProductDescriptionTextBox.GotFocus

        '''''''''''''''''''''''''''''description label visibility
        DescriptionLabel.Visible = False

    End Sub

    ''' <summary>
    ''' Trim means text made only of spaces still counts as blank, so the placeholder comes back.
    ''' </summary>
    Private Sub UpdateAlertVisibility(ByVal sender As Object, ByVal e As EventArgs) Handles ProductDescriptionTextBox.LostFocus

        '''''''''''''''''''''''''''''if control text is empty then description label visibility = true
        If Trim(ProductDescriptionTextBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If

    End Sub

    Private Sub HideAlertAndFocusNext(ByVal sender As Object, ByVal e As EventArgs) Handles DescriptionLabel.Click

        '''''''''''''''''''''''''''''description label visibility
        DescriptionLabel.Visible = False

        '''''''''''''''''''''''''''''set focus
        ProductDescriptionTextBox.Focus()

    End Sub

    ''' <summary>
    ''' Unlike the leave handler, this checks the untrimmed length, so even a typed space hides the
    ''' caption.
    ''' </summary>
    Private Sub HideAlertIfFilled(ByVal sender As Object, ByVal e As EventArgs) Handles ProductDescriptionTextBox.TextChanged

        '''''''''''''''''''''''''''''description label visibility
        If ProductDescriptionTextBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Filters typed characters for quantity. With decimal quantities on, digits, control keys and
    ''' one dot are allowed, with at most three digits after the dot. Otherwise only digits and
    ''' control keys pass.
    ''' </summary>
    Private Sub HandleDecimalKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress

        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
            ''''''''''''''''''''''''''''''''Quantity control
            If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
                e.Handled = True
            Else
                ' A second dot is refused, e.g. typing "." into "2.5" is blocked.
                If QuantityTextBox.Text.Contains(".") And e.KeyChar = "." Then
                    e.Handled = True
                End If
                If QuantityTextBox.Text.Contains(".") Then
                    If Char.IsNumber(e.KeyChar) Then
                        ' Length minus the dot's index equals 4 once three decimals exist, e.g.
                        ' "1.234" gives 5 - 1 = 4. Any further digit is then refused wherever the
                        ' caret is, because the caret position is not checked here.
                        If QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".") = 4 Then
                            e.Handled = True
                        End If
                    End If
                End If
            End If
        Else
            ' Char.IsNumber also accepts non-ASCII numeric characters, not only 0-9.
            If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Digits and control keys such as Backspace pass; every other character is swallowed by
    ''' setting Handled.
    ''' </summary>
    Private Sub HandleDigitKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MobileTextBox.KeyPress

        '''''''''''''''''''''''''''''mobile number: digits only
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Limits sale price to digits, one dot and two decimals. The decimal limit applies only when
    ''' the caret sits after the dot, so digits can still be added to the whole part.
    ''' </summary>
    Private Sub HandleAmountKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress

        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If SalePriceTextBox.Text.Contains(".") Then
                If Char.IsNumber(e.KeyChar) Then
                    ' Example: in "12.34" the dot is at index 2 and 5 - 2 = 3, so a digit typed
                    ' after the dot is refused. With the caret before the dot, "123.34" is still
                    ' allowed.
                    If (SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") AndAlso SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".") = 3) Then
                        e.Handled = True
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same two-decimal rule as the sale price box, applied to the shipping amount.
    ''' </summary>
    Private Sub ShippingAmountTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ShippingAmountTextBox.KeyPress

        '''''''''''''''''''''''''''''decimal input control
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If ShippingAmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If ShippingAmountTextBox.Text.Contains(".") Then
                If Char.IsNumber(e.KeyChar) Then
                    If (ShippingAmountTextBox.SelectionStart > ShippingAmountTextBox.Text.IndexOf(".") AndAlso ShippingAmountTextBox.Text.Length - ShippingAmountTextBox.Text.IndexOf(".") = 3) Then
                        e.Handled = True
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' On leave, the GSTIN is upper-cased before it is passed to the helper, so the lookup always
    ''' sees upper-case text.
    ''' </summary>
    Private Sub UpperCaseAndLookupRate(ByVal sender As Object, ByVal e As EventArgs) Handles ClientGstinTextBox.Leave

        ClientGstinTextBox.Text = ClientGstinTextBox.Text.ToUpper
        ' StateBox takes whatever the helper returns for the trimmed GSTIN, with the current state
        ' text given as the second argument.
        StateBox.Text = AppUtilities.GetStateNameOrDefault(Trim(ClientGstinTextBox.Text), StateBox.Text)

    End Sub

    Private Sub FormatCodeText(ByVal sender As Object, ByVal e As EventArgs) Handles ClientTextBox.Leave

        ' The client name is trimmed, then title-cased by the shared helper when focus leaves the
        ' box.
        ClientTextBox.Text = AppUtilities.ToTitleCase(Trim(ClientTextBox.Text))

    End Sub

    ''' <summary>
    ''' Shows or hides the reference type, reference number and their captions together. Both
    ''' branches clear the reference text, so toggling never keeps an old number.
    ''' </summary>
    Private Sub ToggleParticularOptions(ByVal sender As Object, ByVal e As EventArgs) Handles ReferenceCheckBox.CheckedChanged

        If ReferenceCheckBox.Checked Then
            ReferenceComboBox.Visible = True
            ' Selecting index 0 needs the combo to hold at least one item when the box is checked.
            ReferenceComboBox.SelectedIndex = 0

            ReferenceTextBox.Visible = True
            ReferenceTextBox.Text = ""

            ReferenceTypeLabel.Visible = True
            DocumentNoLabel.Visible = True
        Else
            ReferenceComboBox.Visible = False

            ReferenceTextBox.Visible = False
            ReferenceTextBox.Text = ""

            ' The error icon is hidden only on uncheck, so a stale reference error does not stay
            ' on screen once the fields are gone.
            DocumentRefErrorIcon.Visible = False

            ReferenceTypeLabel.Visible = False
            DocumentNoLabel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Passes the document type and this order's number to the reminder dialog through the
    ''' dashboard's shared properties. These must be set before ShowDialog, and the dialog is
    ''' disposed once it closes.
    ''' </summary>
    Private Sub ReminderButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReminderButton.Click

        My.Forms.DashboardForm.DocumentType = "SALE ORDER"
        My.Forms.DashboardForm.DocumentNumber = _docNumber

        Dim reminder As ReminderForm
        reminder = New ReminderForm
        reminder.ShowDialog()
        reminder.Dispose()

    End Sub

#End Region

#Region "Button Click Events"

    ''' <summary>
    ''' Runs on close and never sets e.Cancel, so closing always goes ahead. When the owner is the
    ''' search form, it shows an "added" message for a new order (_isAdded set, _isLoaded not) or an
    ''' "updated" message for a loaded order. It then resets the search form.
    ''' </summary>
    Private Sub ConfirmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If Not Me.Owner Is Nothing Then
            If Me.Owner.Name = "frmsearchsaleorder" Then
                ' The two conditions exclude each other; when both flags are equal, no message is
                ' shown.
                If _isLoaded = False And _isAdded = True Then
                    My.Forms.SaleOrderSearchForm.ShowSuccessMessage("Sale Order No. '" & _clientMobile & "' added successfully!!")
                    My.Forms.SaleOrderSearchForm.ResetAndFocusSearch()
                End If
                If _isLoaded = True And _isAdded = False Then
                    My.Forms.SaleOrderSearchForm.ShowSuccessMessage("Sale Order No. '" & _clientMobile & "' updated successfully!!")
                    My.Forms.SaleOrderSearchForm.ResetAndFocusSearch()
                End If
            End If
        End If

        ' The flag is set before the tables are disposed below.
        _isClosing = True

        '''''''''''''''''''''''''''''release resources
        ReleaseResources()

    End Sub

    ''' <summary>
    ''' Disposes the client control and the item and lookup tables, and clears the active item list.
    ''' Nothing in the form should use these objects after this runs from the Closing handler.
    ''' </summary>
    Private Sub ReleaseResources()

        '''''''''''''''''''''''''''''dispose controls and tables
        ClientBox.Dispose()
        _activeItems.Clear()
        ItemsTable.Dispose()
        _lookupTable.Dispose()

    End Sub

    ''' <summary>
    ''' Form-level shortcuts. Keys typed in child controls reach this handler only when the form's
    ''' KeyPreview is on. Escape returns focus to the search form owner and closes; PageDown jumps
    ''' to the grid; Ctrl+S, Ctrl+P and Ctrl+A click Save, Print and Add.
    ''' </summary>
    Private Sub HandleShortcutKeys(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            If Not Me.Owner Is Nothing Then
                If Me.Owner.Name = "frmsearchsaleorder" Then
                    My.Forms.SaleOrderSearchForm.Focus()
                End If
            End If

            Me.Close()
            e.Handled = True

        ElseIf e.KeyCode = Keys.PageDown Then
            ItemsGrid.Focus()
            e.Handled = True

        ElseIf e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            ' Comparing Modifiers with Keys.Control matches only when Ctrl is the sole modifier,
            ' so Ctrl+Shift+S does not save.
            SaveButton.PerformClick()
            e.Handled = True

        ElseIf e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            PrintButton.PerformClick()
            e.Handled = True

        ElseIf e.KeyCode = Keys.A And e.Modifiers = Keys.Control Then
            AddButton.PerformClick()
            e.Handled = True

        ElseIf e.KeyCode = Keys.Enter Then

            ' Enter adds the current line only when focus is in one of the line-entry controls,
            ' matched by their design-time names. Enter in any other control is left alone.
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

                    ' When _itemTaxListClosed is set, this Enter only clears the flag and does not add the
                    ' line; the next Enter adds it.
                    If _itemTaxListClosed Then
                        ' e.Handled stays False on this path, so the Enter key keeps its normal
                        ' processing.
                        _itemTaxListClosed = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If

                Case "cmbcess"

                    ' Same one-shot rule as above, using _cessListClosed.
                    If _cessListClosed Then
                        _cessListClosed = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If
            End Select

        End If

        ' A separate If from the chain above, so F2 (add product) and F1 (reference lookup) are
        ' checked on every key press regardless of the earlier branches.
        If e.KeyCode = Keys.F2 Then

            AddProduct()
            e.Handled = True

        ElseIf e.KeyCode = Keys.F1 Then

            OpenReferenceLookup()
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Opens the shared particulars editor without blocking, owned by this form. The visibility
    ''' check avoids calling Show again while it is already open.
    ''' </summary>
    Private Sub ShowItemPanel(ByVal sender As Object, ByVal e As EventArgs) Handles ModifyMenuItem.Click

        '''''''''''''''''''''''''''''show editor if it is not already visible
        If My.Forms.EditSaleOrderParticularsForm.Visible = False Then
            My.Forms.EditSaleOrderParticularsForm.Show(Me)
        End If

    End Sub

    ''' <summary>
    ''' A click on a data row (not the header, where RowIndex is -1) pops the row menu near the
    ''' mouse. It also records the clicked row for Modify and Delete.
    ''' </summary>
    Private Sub ShowRowContextMenu(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles ItemsGrid.CellClick

        If e.RowIndex >= 0 Then
            ' Converts the screen mouse position to a point relative to the form's outer location,
            ' shifted by fixed offsets.
            Dim menuX As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim menuY As Integer = Control.MousePosition.Y - Me.Location.Y - 23

            Dim menuLocation As Point = New Point(menuX, menuY)

            ItemContextMenu.Show(Me, menuLocation)

            ' CurrentCell has already moved to the clicked cell by the time CellClick is raised,
            ' so this is the clicked row.
            SelectedRowIndex = ItemsGrid.CurrentCell.RowIndex
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking a data row records it and opens the editor, the same path as the Modify menu
    ''' item.
    ''' </summary>
    Private Sub SelectRowForItemPanel(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles ItemsGrid.CellDoubleClick

        If e.RowIndex >= 0 Then

            SelectedRowIndex = e.RowIndex

            '''''''''''''''''''''''''''''show editor if it is not already visible
            If My.Forms.EditSaleOrderParticularsForm.Visible = False Then
                My.Forms.EditSaleOrderParticularsForm.Show(Me)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes the row at SelectedRowIndex, renumbers Id, rebinds the grid and recalculates. When
    ''' confirmations are on, answering No exits before anything changes; No is the default button.
    ''' </summary>
    Private Sub RemoveSelectedParticular(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteMenuItem.Click

        If My.Forms.DashboardForm.ConfirmActions = True Then

            If MessageBox.Show("Are you sure to remove selected particular?" & Environment.NewLine & Environment.NewLine & "Note : You need to save this document to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If

        '''''''''''''''''''''''''''''delete selected row
        ItemsTable.Rows(SelectedRowIndex).Delete()

        ''''''''''''''''''''''''''''''''update id values
        Dim newId As Integer = 1
        Dim row As DataRow

        Dim rowIndex As Integer = 0

        ' Rows still in the table get Id values 1, 2, 3... in table order. Example: deleting the
        ' second of three new rows leaves Ids 1 and 2.
        For Each row In ItemsTable.Rows
            ItemsTable.Rows(rowIndex)("Id") = newId

            newId += 1
            rowIndex += 1
        Next

        '''''''''''''''''''''''''''''''''''''bind updated datatable with grid
        rowIndex = 0
        ' Reassigns the same table as DataSource, so the grid redraws with the renumbered Ids;
        ' ClearSelection then drops the highlight left on the old position.
        ItemsGrid.DataSource = ItemsTable

        ItemsGrid.ClearSelection()

        '''''''''''''''''''''''''''''calculate charges
        ApplyTaxColumnLayout()

        ' Reached only after the delete and recalculation, so the message confirms the grid
        ' already shows the change.
        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Same two-decimal rule as the sale price box, applied to the per-item discount.
    ''' </summary>
    Private Sub ProductDiscountTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ProductDiscountTextBox.KeyPress

        '''''''''''''''''''''''''''''decimal input control
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If ProductDiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If ProductDiscountTextBox.Text.Contains(".") Then
                If Char.IsNumber(e.KeyChar) Then
                    If (ProductDiscountTextBox.SelectionStart > ProductDiscountTextBox.Text.IndexOf(".") AndAlso ProductDiscountTextBox.Text.Length - ProductDiscountTextBox.Text.IndexOf(".") = 3) Then
                        e.Handled = True
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Non-blank reference numbers are trimmed and upper-cased; blank or all-space text is left
    ''' untouched.
    ''' </summary>
    Private Sub UpperCaseOnLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ReferenceTextBox.Leave

        If Trim(ReferenceTextBox.Text) <> "" Then
            ReferenceTextBox.Text = Trim(ReferenceTextBox.Text).ToUpper
        End If

    End Sub

    ''' <summary>
    ''' Fills PriceInfoLabel with stock and minimum price for a product, or minimum charge for a
    ''' service. It reads the item's Type from ProductMaster through the form's open connection. The
    ''' itemId parameter is reused to build the label text after the query.
    ''' </summary>
    Private Sub LoadItemDetails(ByVal itemId As String, ByVal itemName As String, ByVal itemCode As String, ByVal itemGroup As String, ByVal minSalePrice As String, ByVal unitName As String, ByVal unitFactor As String)

        '''''''''''''''''''''''''''''''hide control
        PriceInfoLabel.Visible = False
        ' _clientState is cleared on each item lookup.
        _clientState = String.Empty

        Dim stockBalance As String = String.Empty
        Dim minPrice As String = minSalePrice
        Dim itemType As String = String.Empty

        '''''''''''''''''''''''''''''set query
        Dim query As String = "Select Type from ProductMaster where Id = @Id"

        '''''''''''''''''''''''''''''''prepare command
        Dim command As New SqlCeCommand(query, _connection)

        '''''''''''''''''''''''''''set parameters
        command.Parameters.AddWithValue("Id", itemId)

        '''''''''''''''''''''''''fetch data
        Dim reader As SqlCeDataReader
        ' Type is read only when a row is found and the value is not DBNull. With no match,
        ' itemType stays empty and the label stays hidden.
        reader = command.ExecuteReader

        '''''''''''''''''''''''''if found matching data
        If reader.Read Then
            If reader("Type") IsNot DBNull.Value Then
                itemType = reader("Type").ToString
            End If
        End If
        reader.Close()
        command.Dispose()

        ' Any non-empty type other than "Product" is handled as a service.
        If itemType <> String.Empty Then

            If itemType = "Product" Then

                '''''''''''''''''''''''''get particular's stock balance
                stockBalance = CStr(BillingData.GetItemStockBalance(itemId))

                '''''''''''''''''''''''''reset variable
                itemId = String.Empty

                ' Stock is shown in the chosen unit: the balance is multiplied by the unit factor.
                ' Example: balance 10 with factor 12 gives 120.
                If stockBalance <> String.Empty Then

                    Dim stockValue As Decimal

                    '''''''''''''''''''''''''calculate stock value
                    stockValue = Val(Val(stockBalance) * Val(unitFactor))

                    ' Whole values print without decimals, others with two. Example: 120 shows "In
                    ' Stock : 120", 2.5 shows "2.50". The en-IN culture groups digits
                    ' Indian-style, so 1234567 shows as "12,34,567".
                    If stockValue = Convert.ToInt32(stockValue) Then
                        itemId = "In Stock : " & stockValue.ToString("N0", CultureInfo.GetCultureInfo("en-IN")) & " " & unitName
                    Else
                        itemId = "In Stock : " & stockValue.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " " & unitName
                    End If
                End If

                ' The minimum price is appended after five spaces when stock text exists;
                ' otherwise it starts the text on its own. CDec needs minPrice to be numeric.
                If minPrice <> String.Empty Then
                    If itemId = String.Empty Then
                        itemId = "Min. Sale Price : " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        itemId = itemId & "     Min. Sale Price : " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If

            Else
                ' Services show no stock, only the minimum charge when one is given.
                itemId = String.Empty

                If minPrice <> String.Empty Then
                    itemId = "Min. Service Charge : " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If

            ' The label is shown only when there is text, so a product with no stock balance and
            ' no minimum price leaves it hidden.
            If itemId <> String.Empty Then
                PriceInfoLabel.Text = itemId
                PriceInfoLabel.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter opens the editor for the current row, but only for users with Update rights on sale
    ''' orders. Delete routes through the Delete menu item so the same confirm, renumber and
    ''' recalculate path runs.
    ''' </summary>
    Private Sub HandleParticularKeys(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ItemsGrid.KeyDown

        If e.KeyCode = Keys.Enter Then

            '''''''''''''''''''''''''''check access of user
            If UserRights.IsAllowed("sale_order", "Update") = False Then

                '''''''''''''''''''''''''''alert if user has not access
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                ' On denial e.Handled is not set, so the grid still processes Enter normally.
                Exit Sub
            End If

            ' Without a current cell there is no row to edit, so the key is consumed and nothing
            ' opens.
            If ItemsGrid.CurrentCell Is Nothing Then
                e.Handled = True
                Exit Sub
            End If

            '''''''''''''''''''''''''''''get current row index
            SelectedRowIndex = ItemsGrid.CurrentCell.RowIndex

            '''''''''''''''''''''''''''''show editor if it is not already visible
            If My.Forms.EditSaleOrderParticularsForm.Visible = False Then
                My.Forms.EditSaleOrderParticularsForm.Show(Me)
            End If

            e.Handled = True

        ElseIf e.KeyCode = Keys.Delete Then

            If ItemsGrid.CurrentCell IsNot Nothing AndAlso ItemsGrid.CurrentCell.RowIndex >= 0 Then

                '''''''''''''''''''''''''''''get current row index
                SelectedRowIndex = ItemsGrid.CurrentCell.RowIndex
                ' PerformClick raises the menu item's Click, which runs RemoveSelectedParticular
                ' with the index set just above.
                DeleteMenuItem.PerformClick()

            End If

            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Opens the sale price dialog only when an item is entered and the client type combo is on
    ''' index 1. Focus moves to the sale price box first.
    ''' </summary>
    Private Sub OpenSaleDetailDialog(ByVal sender As Object, ByVal e As EventArgs) Handles SalePriceCalcButton.Click

        If Trim(ItemTextBox.Text) <> "" And ClientTypeBox.SelectedIndex = 1 Then

            SalePriceTextBox.Focus()

            '''''''''''''''''''''''''''''open sale price dialog if sale price is valid
            If Val(SalePriceTextBox.Text) >= 0 Then

                ' The item name goes into DocumentType and the source form name into
                ' DocumentNumber; both are set before ShowDialog.
                My.Forms.DashboardForm.DocumentType = Trim(ItemTextBox.Text)
                My.Forms.DashboardForm.DocumentNumber = "Sale Order"

                Dim salePriceDialog As SalePriceForm
                salePriceDialog = New SalePriceForm
                salePriceDialog.ShowDialog(Me)
                salePriceDialog.Dispose()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes a sale price into the price box. A tax-inclusive price is reduced to its pre-tax
    ''' amount, rounded to two decimals; otherwise the price is used as it is. Nothing happens when
    ''' no item is entered or the price is blank.
    ''' </summary>
    Friend Sub ApplyDiscountToPrice(ByVal price As String, ByVal taxPercent As String, ByVal taxInclusive As Boolean)

        Dim result As Decimal

        If ItemTextBox.Text <> "" AndAlso Trim(price) <> "" Then

            If taxInclusive Then

                If taxPercent <> "" Then
                    result = CDec(taxPercent) / 100
                    result = result + 1
                    ' Price divided by (1 + tax/100). Example: price 118 with 18% tax gives 118 /
                    ' 1.18 = 100, shown as "100.00" before the amount formatter is applied.
                    result = CDec(Val(price)) / result
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(result, "0.00")))
                Else
                    ' Val reads only the leading numeric part, e.g. "12abc" becomes 12.
                    SalePriceTextBox.Text = CStr(CDec(Val(price)))
                End If

            Else
                SalePriceTextBox.Text = CStr(CDec(Val(price)))
            End If

        End If

    End Sub

    ''' <summary>
    ''' The discount dialog opens only for an entered item with a sale price above zero; it gets
    ''' "Sale Order" through DocumentNumber.
    ''' </summary>
    Private Sub OpenDiscountDialog(ByVal sender As Object, ByVal e As EventArgs) Handles DiscountCalcButton.Click

        If Trim(ItemTextBox.Text) <> "" And Trim(SalePriceTextBox.Text) <> "" Then

            ProductDiscountTextBox.Focus()

            If Val(SalePriceTextBox.Text) > 0 Then

                My.Forms.DashboardForm.DocumentNumber = "Sale Order"

                Dim discountDialog As DiscountCalculatorForm
                discountDialog = New DiscountCalculatorForm
                discountDialog.ShowDialog(Me)
                discountDialog.Dispose()

            End If
        End If

    End Sub

    ''' <summary>
    ''' On Tab in the code box, looks up the item by code or by barcode, depending on the checked
    ''' radio button. Lookup exceptions are swallowed, so a bad code never stops Tab from moving
    ''' focus.
    ''' </summary>
    Private Sub HandleTabNavigation(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles CodeTextBox.PreviewKeyDown

        If e.KeyCode = Keys.Tab Then

            If CodeRadioButton.Checked Then
                Try
                    LoadProductByCode(Trim(CodeTextBox.Text))
                Catch ex As Exception

                End Try
            End If

            If TaggingRadioButton.Checked Then
                Try
                    LookupBarcode()
                Catch ex As Exception

                End Try
            End If

        End If

    End Sub

    Private Sub OpenPriceLevelDialog(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles PriceSelectLink.LinkClicked

        Dim categoryDialog As New SetPriceCategoryForm()
        If categoryDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The category is taken only when the dialog returns OK; Cancel keeps the previous
            ' level.
            _priceCategory = categoryDialog._selectedCategory
            RefreshPriceLevelLabel()
        End If

    End Sub

    ''' <summary>
    ''' Sets the price link caption from _priceCategory, 0 to 2. A custom level name from the
    ''' dashboard wins; a blank name falls back to the built-in caption.
    ''' </summary>
    Private Sub RefreshPriceLevelLabel()

        Select Case _priceCategory

            Case 0
                'General
                If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
                    PriceSelectLink.Text = "General"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel1Name
                End If
            Case 1
                'Sale Price 2
                If My.Forms.DashboardForm.PriceLevel2Name = String.Empty Then
                    PriceSelectLink.Text = "Sale Price 2"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel2Name
                End If
            Case 2
                'Sale Price 3
                If My.Forms.DashboardForm.PriceLevel3Name = String.Empty Then
                    PriceSelectLink.Text = "Sale Price 3"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel3Name
                End If
            ' Any value outside 0 to 2 shows the General caption.
            Case Else
                'General
                If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
                    PriceSelectLink.Text = "General"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel1Name
                End If
        End Select

    End Sub

    ''' <summary>
    ''' On leave, a discount typed as ".5" becomes "0.5". Text whose value is 0, such as "." or
    ''' ".0", is left as typed because Val gives 0.
    ''' </summary>
    Private Sub PrefixLeadingZeroAmount(ByVal sender As Object, ByVal e As EventArgs) Handles ProductDiscountTextBox.Leave

        If Val(ProductDiscountTextBox.Text) > 0 Then
            If Trim(ProductDiscountTextBox.Text).StartsWith(".") Then
                ProductDiscountTextBox.Text = "0" & Trim(ProductDiscountTextBox.Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same leading-zero rule for the cess rate.
    ''' </summary>
    Private Sub PrefixLeadingZeroRate(ByVal sender As Object, ByVal e As EventArgs) Handles CessBox.Leave

        If Val(CessBox.Text) > 0 Then
            If Trim(CessBox.Text).StartsWith(".") Then
                CessBox.Text = "0" & Trim(CessBox.Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same two-decimal rule for cess, applied to typed characters.
    ''' </summary>
    Private Sub CessBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CessBox.KeyPress

        '''''''''''''''''''''''''''''decimal input control
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If CessBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If CessBox.Text.Contains(".") Then
                If Char.IsNumber(e.KeyChar) Then
                    If (CessBox.SelectionStart > CessBox.Text.IndexOf(".") AndAlso CessBox.Text.Length - CessBox.Text.IndexOf(".") = 3) Then
                        e.Handled = True
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the discount percent and discount amount fields from both holding values. While the
    ''' user is typing a percent, the amount box is cleared.
    ''' </summary>
    Private Sub ApplyDiscountPercentChange(ByVal sender As Object, ByVal e As EventArgs) Handles DiscountAllTextBox.TextChanged

        '''''''''''''''''''''''''''''clear discount amount text
        If DiscountAllTextBox.Focused Then
            DiscountAllAmountTextBox.Text = ""
        End If

        If _grossTotal > 0 Then

            ' Values over 100 are capped and the caret moved to the end. Setting Text raises
            ' TextChanged again, but "100" is not over 100, so the second pass does not change it
            ' again.
            If Val(DiscountAllTextBox.Text) > 100 Then
                DiscountAllTextBox.Text = "100"
                DiscountAllTextBox.Select(DiscountAllTextBox.Text.Length, 0)
            End If

            ' ".5" becomes "0.5" before recalculating. The nested TextChanged this raises finds no
            ' leading dot and recalculates on its own.
            If Trim(DiscountAllTextBox.Text).StartsWith(".") Then
                DiscountAllTextBox.Text = "0" & Trim(DiscountAllTextBox.Text)
            End If

            '''''''''''''''''''''''''''''calculate charges
            ApplyTaxColumnLayout()

        End If

    End Sub

    ''' <summary>
    ''' Same two-decimal rule, applied to the discount percent typed for the whole order.
    ''' </summary>
    Private Sub HandleDiscountKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DiscountAllTextBox.KeyPress


        '''''''''''''''''''''''''''''decimal input control
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If DiscountAllTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If DiscountAllTextBox.Text.Contains(".") Then
                If Char.IsNumber(e.KeyChar) Then
                    If (DiscountAllTextBox.SelectionStart > DiscountAllTextBox.Text.IndexOf(".") AndAlso DiscountAllTextBox.Text.Length - DiscountAllTextBox.Text.IndexOf(".") = 3) Then
                        e.Handled = True
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows or hides every discount-all control together. On show, focus goes to the percent box.
    ''' </summary>
    Private Sub ToggleDiscountFields(ByVal sender As Object, ByVal e As EventArgs) Handles ApplyDiscountCheckBox.CheckedChanged

        If ApplyDiscountCheckBox.Checked Then
            DiscountAllTextBox.Visible = True
            DiscountPercentSignLabel.Visible = True
            DiscountOrLabel.Visible = True
            DiscountAllAmountTextBox.Visible = True
            DiscountAllSignLabel.Visible = True
            DiscountPercentLabel.Visible = True
            DiscountAmountLabel.Visible = True
            DiscountAllTextBox.Focus()
        Else
            DiscountAllTextBox.Visible = False
            DiscountPercentSignLabel.Visible = False
            ' Clearing the text raises TextChanged, so the percent handler runs and recalculates
            ' charges when _grossTotal is positive.
            DiscountAllTextBox.Text = ""
            DiscountOrLabel.Visible = False
            DiscountAllAmountTextBox.Visible = False
            DiscountAllSignLabel.Visible = False
            DiscountAllAmountTextBox.Text = ""
            DiscountPercentLabel.Visible = False
            DiscountAmountLabel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Stores the shipping amount in _amount on every tax change, but recalculates only while
    ''' shipping is checked.
    ''' </summary>
    Private Sub ShippingTaxBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShippingTaxBox.SelectedIndexChanged

        _amount = Val(ShippingAmountTextBox.Text)

        If ShippingCheckBox.Checked Then
            ApplyTaxColumnLayout()
        End If

    End Sub

    Private Sub ShippingTaxBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShippingTaxBox.TextChanged

        _amount = Val(ShippingAmountTextBox.Text)

        ' Caps the shipping tax at 100; the nested TextChanged from this assignment passes
        ' unchanged.
        If Val(ShippingTaxBox.Text) > 100 Then
            ShippingTaxBox.Text = "100"
            ShippingTaxBox.Select(ShippingTaxBox.Text.Length, 0)
        End If

        If ShippingCheckBox.Checked Then
            ApplyTaxColumnLayout()
        End If

    End Sub

    ''' <summary>
    ''' Same two-decimal rule for the shipping tax percent.
    ''' </summary>
    Private Sub ShippingTaxBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ShippingTaxBox.KeyPress

        '''''''''''''''''''''''''''''decimal input control
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If ShippingTaxBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If ShippingTaxBox.Text.Contains(".") Then
                If Char.IsNumber(e.KeyChar) Then
                    If (ShippingTaxBox.SelectionStart > ShippingTaxBox.Text.IndexOf(".") AndAlso ShippingTaxBox.Text.Length - ShippingTaxBox.Text.IndexOf(".") = 3) Then
                        e.Handled = True
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Picking a cess value over 100 from the list is capped at 100.
    ''' </summary>
    Private Sub CapTaxPercent(ByVal sender As Object, ByVal e As EventArgs) Handles CessBox.SelectedIndexChanged

        If Val(CessBox.Text) > 100 Then
            CessBox.Text = "100"
            CessBox.Select(CessBox.Text.Length, 0)
        End If

    End Sub

    ''' <summary>
    ''' Clicking the tagging caption moves focus to the code box.
    ''' </summary>
    Private Sub TaggingTextLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TaggingTextLabel.Click

        CodeTextBox.Focus()

    End Sub

#End Region

#Region "Active Item List and Auto Complete Functions"

    ''' <summary>
    ''' Loads active items and caches each product name with a lower-cased copy for case-insensitive
    ''' matching. _hasActiveItems is set only when rows exist and is not cleared here.
    ''' </summary>
    Private Sub LoadProductNames()

        '''''''''''''''''''''''''''''Fill values
        _activeItems = BillingData.LoadLookupTable("activeitem")

        If _activeItems.Rows.Count > 0 Then
            _hasActiveItems = True
        End If

        Dim row As DataRow

        For Each row In _activeItems.Rows
            '''''''''''''''''''''''''''''add product
            _itemCache.Add(row("ProductName").ToString, row("ProductName").ToString.ToLower)
        Next

    End Sub

    ''' <summary>
    ''' Filters the cached names on each keystroke and shows matches in ItemList. _isEditing and
    ''' _eventsSuspended are reset on every change.
    ''' </summary>
    Private Sub ShowProductSuggestions(ByVal sender As Object, ByVal e As EventArgs) Handles ItemTextBox.TextChanged

        _isEditing = False
        _eventsSuspended = False

        ' Text made only of spaces counts as empty and hides the list.
        If Trim(ItemTextBox.Text).Count > 0 Then

            ItemList.Items.Clear()

            If _hasActiveItems Then

                Dim searchText As String = Trim(ItemTextBox.Text).ToLower


                ItemList.BeginUpdate()
                For Each item As KeyValuePair(Of String, String) In _itemCache
                    ' Substring match on lower-case text, so "pen" matches "Ball Pen" as well as
                    ' "Pencil".
                    If item.Value.Contains(searchText) Then
                        ItemList.Items.Add(item.Key)
                    End If
                Next
                ItemList.EndUpdate()

                If ItemList.Items.Count > 0 Then

                    ' Height is 20 per match below ten, e.g. 3 matches give 60; ten or more are
                    ' held at 145.
                    If ItemList.Items.Count < 10 Then
                        ItemList.Height = 20 * ItemList.Items.Count
                    Else
                        ItemList.Height = 145
                    End If

                    ItemList.Visible = True
                    ' Set whenever the list is shown.
                    _ignoreNextLeave = True

                Else
                    ItemList.Visible = False
                End If

            End If

        Else
            HideProductSuggestions()
        End If

    End Sub

    ''' <summary>
    ''' Hides and empties the list, so the next search starts from no items.
    ''' </summary>
    Private Sub HideProductSuggestions()

        ItemList.Visible = False
        ItemList.Items.Clear()

    End Sub

#End Region

#Region "Supporting Functions"

    ''' <summary>
    ''' Turns a discount amount into a percent of the sale price, written with two decimals.
    ''' Example: 25 off 200 gives 12.50.
    ''' </summary>
    Friend Sub CalculateDiscountPercent(ByVal discount As String)

        Dim percent As Decimal

        '''''''''''''''''''''''''''discount value is not empty & sale price is greater than zero & discount is less than sale price
        If Trim(discount) <> "" And Trim(SalePriceTextBox.Text) <> "" AndAlso Val(SalePriceTextBox.Text) > 0 Then
            ' A discount equal to or above the price leaves the percent box unchanged.
            If Val(discount) < Val(SalePriceTextBox.Text) Then
                percent = 0

                percent = Val(discount) / Val(SalePriceTextBox.Text) * 100

                ProductDiscountTextBox.Text = Format(percent, "0.00")
            End If
        End If

    End Sub

#End Region

End Class
