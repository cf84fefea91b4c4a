' Handles keystroke filtering, keyboard shortcuts, grid row actions and product name lookup for
' the delivery note entry form. Numeric boxes accept only digits and one decimal point with at
' most two decimals. Leave and TextChanged handlers tidy or cap values and call ApplyTaxColumns to
' recompute totals. Grid clicks and keys store the chosen row in _rowCount, which the edit form
' and the remove action then use. Product search matches the lowercase values in _itemCodeMap into
' a suggestion list, and _isListNavigating lets focus move into that list without it being hidden.
' The Friend methods UpdateRate and UpdateDiscountPercent let other forms push a rate or a
' discount amount into the entry fields.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class DeliveryNoteForm
    Inherits Form

    ''' <summary>
    ''' Used only in the closing status message sent to the search form.
    ''' </summary>
    Dim sdocid As String
    ''' <summary>
    ''' Read with bmod_v when closing: new without modified reports "added", modified without new
    ''' reports "updated", and both or neither report nothing.
    ''' </summary>
    Dim bnew_v As Boolean
    Dim bmod_v As Boolean
    ''' <summary>
    ''' Reset to False each time the item search text changes.
    ''' </summary>
    Dim _isSelecting As Boolean
    Dim _priceInfoText As String
    ''' <summary>
    ''' Set whenever the suggestion list is filled or focused from the search box, so the search
    ''' box's Leave handler keeps the list open when focus goes into it.
    ''' </summary>
    Dim _isListNavigating As Boolean

    ''' <summary>
    ''' Three checks run in order: reject anything but digits, control keys and '.'; reject a second
    ''' '.'; reject a digit typed after the point once two decimals exist. For "12.34", IndexOf(".")
    ''' is 2 and Length is 5, so 5 - 2 = 3 blocks a digit with the caret past the point, while a
    ''' digit before the point ("112.34") is still allowed.
    ''' </summary>
    Private Sub HandleRateKeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If SalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") AndAlso SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal keystroke filter as the sale price box, applied to the shipping amount.
    ''' </summary>
    Private Sub HandleShippingAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles ShippingAmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If ShippingAmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ShippingAmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ShippingAmountTextBox.SelectionStart > ShippingAmountTextBox.Text.IndexOf(".") AndAlso ShippingAmountTextBox.Text.Length - ShippingAmountTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The GSTIN is upper-cased first so the state lookup gets the normalised code. The current
    ''' state text goes in as the second argument, and whatever comes back replaces the combo text.
    ''' </summary>
    Private Sub OnGstinLeave(sender As Object, e As EventArgs) Handles ClientGstinTextBox.Leave
        ClientGstinTextBox.Text = ClientGstinTextBox.Text.ToUpper()
        StateComboBox.Text = AppUtilities.GetStateNameOrDefault(Trim(ClientGstinTextBox.Text), StateComboBox.Text)
    End Sub

    Private Sub OnClientNameLeave(sender As Object, e As EventArgs) Handles ClientTextBox.Leave
        ClientTextBox.Text = AppUtilities.ToTitleCase(Trim(ClientTextBox.Text))
    End Sub

    ''' <summary>
    ''' Checking shows the reference fields and resets them to the first reference type with an
    ''' empty number, so the combo must hold at least one item. Unchecking hides them, clears the
    ''' number and also hides the error picture that validation may have shown.
    ''' </summary>
    Private Sub OnReferenceCheckedChanged(sender As Object, e As EventArgs) Handles ReferenceCheckBox.CheckedChanged
        If ReferenceCheckBox.Checked Then
            ReferenceTypeLabel.Visible = True
            DocumentNoLabel.Visible = True
            ReferenceComboBox.Visible = True
            ReferenceComboBox.SelectedIndex = 0
            ReferenceTextBox.Visible = True
            ReferenceTextBox.Text = ""
        Else
            ReferenceTypeLabel.Visible = False
            DocumentNoLabel.Visible = False
            ReferenceComboBox.Visible = False
            ReferenceTextBox.Visible = False
            ReferenceTextBox.Text = ""
            ErrorDocRefPicture.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Document type and number are placed on the shared DashboardForm before the modal dialog
    ''' opens, so they are set while it runs.
    ''' </summary>
    Private Sub ReminderButton_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        My.Forms.DashboardForm.DocumentType = "DELIVERY NOTE"
        My.Forms.DashboardForm.DocumentNumber = _documentNo
        Dim reminder As New ReminderForm()
        reminder.ShowDialog()
    End Sub

    ''' <summary>
    ''' Status messages go to the search form only when it owns this form. Resources are released on
    ''' every close, whatever the owner.
    ''' </summary>
    Private Sub OnFormClosing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If Owner IsNot Nothing AndAlso Owner.Name = "frmsearchdeliverychallan" Then
            If Not bmod_v And bnew_v Then
                My.Forms.DeliveryNoteSearchForm.ShowStatusMessage("Delivery Note No. '" & sdocid & "' added successfully!!")
                My.Forms.DeliveryNoteSearchForm.FocusSearch()
            End If
            If bmod_v And Not bnew_v Then
                My.Forms.DeliveryNoteSearchForm.ShowStatusMessage("Delivery Note No. '" & sdocid & "' updated successfully!!")
                My.Forms.DeliveryNoteSearchForm.FocusSearch()
            End If
        End If
        _isClosing = True
        ReleaseResources()
    End Sub

    ''' <summary>
    ''' After this runs, the combo and the two tables are disposed and the active item list is
    ''' empty, so nothing should use them once the form starts closing.
    ''' </summary>
    Private Sub ReleaseResources()
        ClientComboBox.Dispose()
        _activeItems.Clear()
        _itemsTable.Dispose()
        TaxTable.Dispose()
    End Sub

    ''' <summary>
    ''' The form only sees keys typed in child controls when its KeyPreview is on. Shortcut checks
    ''' compare Modifiers with Keys.Control exactly, so Ctrl+Shift+S does not save. Enter is routed
    ''' by the focused control's Name property. These strings must match the designer names of the
    ''' entry controls, not the field names used in code.
    ''' </summary>
    Private Sub OnFormKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Owner IsNot Nothing AndAlso Owner.Name = "frmsearchdeliverychallan" Then
                My.Forms.DeliveryNoteSearchForm.Focus()
            End If
            Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            FirstGrid.Focus()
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
                    ' While _itemTaxListClosed is set, one Enter only clears it and is not marked
                    ' handled. The next Enter adds the line.
                    If _itemTaxListClosed Then
                        _itemTaxListClosed = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If
                ' Same one-Enter skip as the tax combo, driven by _cessListClosed.
                Case "cmbcess"
                    If _cessListClosed Then
                        _cessListClosed = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If
            End Select
        ElseIf e.KeyCode = Keys.F2 Then
            OpenProductDialog()
            e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            OpenProductSelector()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The guard keeps the single default instance from being shown a second time while it is
    ''' already open.
    ''' </summary>
    Private Sub OnOpenItemsClick(sender As Object, e As EventArgs) Handles ModifyMenuItem.Click
        If Not My.Forms.EditDeliveryChallanParticularsForm.Visible Then
            My.Forms.EditDeliveryChallanParticularsForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Header clicks have RowIndex -1 and are ignored. The screen mouse position is turned into a
    ''' form position by subtracting the form's location and fixed offsets, e.g. mouse (400, 300)
    ''' with form at (100, 50) gives (295, 227). The current row is saved in _rowCount for the
    ''' menu's edit and remove actions.
    ''' </summary>
    Private Sub OnGridCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles FirstGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim x As Integer = MousePosition.X - Location.X - 5
            Dim y As Integer = MousePosition.Y - Location.Y - 23
            Dim pt As New Point(x, y)
            ContextMenu.Show(Me, pt)
            _rowCount = FirstGrid.CurrentCell.RowIndex
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking skips the context menu and opens the editor straight away on the clicked
    ''' row.
    ''' </summary>
    Private Sub OnGridCellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles FirstGrid.CellDoubleClick
        If e.RowIndex >= 0 Then
            _rowCount = e.RowIndex
            If Not My.Forms.EditDeliveryChallanParticularsForm.Visible Then
                My.Forms.EditDeliveryChallanParticularsForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When DashboardForm.ConfirmActions is off, the row is removed with no prompt. Otherwise only
    ''' a Yes answer goes on. The change stays in the in-memory table until the document is saved.
    ''' </summary>
    Private Sub OnRemoveParticularClick(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        Dim id, rowIndex As Integer
        If Not My.Forms.DashboardForm.ConfirmActions OrElse MessageBox.Show("Are you sure to remove selected particular?" & Environment.NewLine & Environment.NewLine & "Note : You need to save this document to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            _itemsTable.Rows(_rowCount).Delete()
            id = 1
            rowIndex = 0
            For Each row As DataRow In _itemsTable.Rows
                _itemsTable.Rows(rowIndex)("Id") = id
                id += 1
                rowIndex += 1
            Next
            rowIndex = 0
            ' Rebinding refreshes the grid. ApplyTaxColumns then recomputes the tax columns and
            ' totals without the removed line.
            FirstGrid.DataSource = _itemsTable
            FirstGrid.ClearSelection()
            ApplyTaxColumns()
            MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal keystroke filter as the sale price box, applied to the per-item discount.
    ''' </summary>
    Private Sub HandleDiscountKeyPress(sender As Object, e As KeyPressEventArgs) Handles ProductDiscountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If ProductDiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ProductDiscountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ProductDiscountTextBox.SelectionStart > ProductDiscountTextBox.Text.IndexOf(".") AndAlso ProductDiscountTextBox.Text.Length - ProductDiscountTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only text is left unchanged. Anything else is trimmed and upper-cased.
    ''' </summary>
    Private Sub OnNoteLeave(sender As Object, e As EventArgs) Handles ReferenceTextBox.Leave
        If Trim(ReferenceTextBox.Text) <> "" Then
            ReferenceTextBox.Text = Trim(ReferenceTextBox.Text).ToUpper()
        End If
    End Sub

    ''' <summary>
    ''' The label is hidden and cleared first, so a product with no matching row or a null Type
    ''' shows nothing. Only productId, minimumPrice, unitName and conversionFactor are read.
    ''' minimumPrice must be empty or text that CDec can parse.
    ''' </summary>
    Private Sub ShowProductStockInfo(productId As String, productName As String, batchNo As String, itemCode As String, minimumPrice As String, unitName As String, conversionFactor As String)
        PriceInfoLabel.Visible = False
        _priceInfoText = String.Empty
        Dim query As String
        Dim reader As SqlCeDataReader
        Dim stockBalance As String = String.Empty
        Dim minPrice As String = minimumPrice
        Dim productType As String = String.Empty
        query = "Select Type from ProductMaster where Id = @Id"
        Dim cmd As New SqlCeCommand(query, _connection)
        cmd.Parameters.AddWithValue("Id", productId)
        ' The reader is closed and the command disposed before the stock lookup runs.
        reader = cmd.ExecuteReader()
        If reader.Read() AndAlso reader("Type") IsNot DBNull.Value Then
            productType = reader("Type").ToString()
        End If
        reader.Close()
        cmd.Dispose()
        If productType <> String.Empty Then
            ' productId is reused to build the label text. For "Product" types, stock is balance ×
            ' conversionFactor, e.g. 12 × 0.5 = 6 shows "In Stock : 6", and 5 × 0.25 = 1.25 shows
            ' two decimals. Val turns non-numeric text into 0. The en-IN culture groups digits the
            ' Indian way, e.g. 123456 becomes "1,23,456".
            If productType = "Product" Then
                stockBalance = CStr(BillingData.GetItemStockBalance(productId))
                productId = String.Empty
                If stockBalance <> String.Empty Then
                    Dim stockQty As Decimal = CDec(Val(Val(stockBalance) * Val(conversionFactor)))
                    If stockQty = Convert.ToInt32(stockQty) Then
                        productId = "In Stock : " & stockQty.ToString("N0", CultureInfo.GetCultureInfo("en-IN")) & " " & unitName
                    Else
                        productId = "In Stock : " & stockQty.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " " & unitName
                    End If
                End If
                If minPrice <> String.Empty Then
                    If productId = String.Empty Then
                        productId = "Min. Sale Price : " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        productId = productId & "     Min. Sale Price : " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If
            Else
                productId = String.Empty
                If minPrice <> String.Empty Then
                    productId = "Min. Service Charge : " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If
            If productId <> String.Empty Then
                PriceInfoLabel.Text = productId
                PriceInfoLabel.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the editor for the current row, but only for users holding the "Delete" right on
    ''' "delivery_note". Delete goes through DeleteMenuItem, so it gets the same confirmation and
    ''' renumbering as the context menu.
    ''' </summary>
    Private Sub OnGridKeyDown(sender As Object, e As KeyEventArgs) Handles FirstGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not UserRights.IsAllowed("delivery_note", "Delete") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            If FirstGrid.CurrentCell Is Nothing Then Return
            _rowCount = FirstGrid.CurrentCell.RowIndex
            If Not My.Forms.EditDeliveryChallanParticularsForm.Visible Then
                My.Forms.EditDeliveryChallanParticularsForm.Show(Me)
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.Delete Then
            If FirstGrid.CurrentCell IsNot Nothing AndAlso FirstGrid.CurrentCell.RowIndex >= 0 Then
                _rowCount = FirstGrid.CurrentCell.RowIndex
                DeleteMenuItem.PerformClick()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens only when an item name is entered and the type combo is at index 1. The
    ''' sale price box gets focus first.
    ''' </summary>
    Private Sub OnSalePriceCalculatorClick(sender As Object, e As EventArgs) Handles SalePriceCalPicture.Click
        If Trim(ItemTextBox.Text) <> "" And TypeComboBox.SelectedIndex = 1 Then
            SalePriceTextBox.Focus()
            If Val(SalePriceTextBox.Text) >= 0 Then
                ' Values are handed to the dialog through shared DashboardForm. This overwrites
                ' whatever document type and number were stored before.
                My.Forms.DashboardForm.DocumentType = Trim(ItemTextBox.Text)
                My.Forms.DashboardForm.DocumentNumber = "Delivery Note"
                Dim priceForm As New SalePriceForm()
                priceForm.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' For tax-inclusive rates, the price before tax is rate / (1 + tax/100), rounded to two
    ''' decimals. For example, rate 118 at 18% gives 118 / 1.18 = 100.00. taxPercent must parse with
    ''' CDec. Non-inclusive rates, or an empty tax, are copied through Val, so "abc" becomes "0".
    ''' With no item name or a blank rate, nothing changes.
    ''' </summary>
    Friend Sub UpdateRate(rate As String, taxPercent As String, inclusiveOfTax As Boolean)
        If ItemTextBox.Text <> "" AndAlso Trim(rate) <> "" Then
            If inclusiveOfTax Then
                If taxPercent <> "" Then
                    Dim divisor As Decimal = CDec(taxPercent) / 100
                    divisor = divisor + 1
                    divisor = CDec(Val(rate)) / divisor
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                Else
                    SalePriceTextBox.Text = CStr(CDec(Val(rate)))
                End If
            Else
                SalePriceTextBox.Text = CStr(CDec(Val(rate)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs an item and a sale price above zero. Only DocumentNumber is set on DashboardForm here,
    ''' and DocumentType keeps its earlier value.
    ''' </summary>
    Private Sub OnDiscountCalculatorClick(sender As Object, e As EventArgs) Handles DiscountCalPicture.Click
        If Trim(ItemTextBox.Text) <> "" And Trim(SalePriceTextBox.Text) <> "" Then
            ProductDiscountTextBox.Focus()
            If Val(SalePriceTextBox.Text) > 0 Then
                My.Forms.DashboardForm.DocumentNumber = "Delivery Note"
                Dim calculator As New DiscountCalculatorForm()
                calculator.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns a discount amount into a percentage of the sale price, e.g. 25 on a price of 200 gives
    ''' "12.50". An amount equal to or above the price, or a zero price, leaves the discount box
    ''' unchanged, so the percentage stays below 100.
    ''' </summary>
    Friend Sub UpdateDiscountPercent(amount As String)
        If Trim(amount) <> "" And Trim(SalePriceTextBox.Text) <> "" AndAlso Val(SalePriceTextBox.Text) > 0 AndAlso Val(amount) < Val(SalePriceTextBox.Text) Then
            Dim percent As Decimal = 0
            percent = CDec(Val(amount) / Val(SalePriceTextBox.Text) * 100)
            ProductDiscountTextBox.Text = Format(percent, "0.00")
        End If
    End Sub

    ''' <summary>
    ''' Tab in the code box runs a product lookup before focus moves on: by code when CodeRadio is
    ''' checked, and by serial or barcode when TaggingRadio is checked. Exceptions from either
    ''' lookup are swallowed, so a failed lookup still lets Tab move focus.
    ''' </summary>
    Private Sub OnPreviewTabKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles CodeTextBox.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            If CodeRadio.Checked Then
                Try
                    LoadProductByCode(Trim(CodeTextBox.Text))
                Catch ex As Exception
                End Try
            End If
            If TaggingRadio.Checked Then
                Try
                    SearchSerialOrBarcode()
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' _selectedCategory is read only when the dialog returns OK. Cancelling keeps the current
    ''' price level.
    ''' </summary>
    Private Sub OnPriceLevelLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles PriceSelectLink.LinkClicked
        Dim categoryForm As New SetPriceCategoryForm()
        If categoryForm.ShowDialog() = DialogResult.OK Then
            _priceLevel = categoryForm._selectedCategory
            UpdatePriceLevelLabel()
        End If
    End Sub

    ''' <summary>
    ''' Levels 0–2 show the configured name from DashboardForm, or a fixed caption when that name is
    ''' empty. Any other value is labelled like level 0, e.g. 5 shows the level-1 name or "General".
    ''' </summary>
    Private Sub UpdatePriceLevelLabel()
        Select Case _priceLevel
            Case 0
                If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
                    PriceSelectLink.Text = "General"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel1Name
                End If
            Case 1
                If My.Forms.DashboardForm.PriceLevel2Name = String.Empty Then
                    PriceSelectLink.Text = "Sale Price 2"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel2Name
                End If
            Case 2
                If My.Forms.DashboardForm.PriceLevel3Name = String.Empty Then
                    PriceSelectLink.Text = "Sale Price 3"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel3Name
                End If
            Case Else
                If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
                    PriceSelectLink.Text = "General"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel1Name
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Adds a leading zero to a bare fraction, e.g. ".5" becomes "0.5". ".0" has Val 0 and is left
    ''' as typed.
    ''' </summary>
    Private Sub OnDiscountLeave(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.Leave
        If Val(ProductDiscountTextBox.Text) > 0 AndAlso Trim(ProductDiscountTextBox.Text).StartsWith(".") Then
            ProductDiscountTextBox.Text = "0" & Trim(ProductDiscountTextBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same leading-zero fix as the discount box, for the cess text.
    ''' </summary>
    Private Sub OnCessLeave(sender As Object, e As EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) > 0 AndAlso Trim(CessComboBox.Text).StartsWith(".") Then
            CessComboBox.Text = "0" & Trim(CessComboBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal keystroke filter as the sale price box, applied to the cess combo.
    ''' </summary>
    Private Sub HandleCessKeyPress(sender As Object, e As KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If CessComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If CessComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") AndAlso CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Typing a percentage clears the amount box, since only one of the two is used. The value is
    ''' only changed when ItemsTotal is above zero. Setting Text inside this handler fires it again,
    ''' and that second pass finds the value at most 100, so it stops. Select moves the caret to the
    ''' end, because assigning Text resets it.
    ''' </summary>
    Private Sub OnPercentChanged(sender As Object, e As EventArgs) Handles DiscountAllTextBox.TextChanged
        If DiscountAllTextBox.Focused Then
            DiscountAllAmountTextBox.Text = ""
        End If
        If ItemsTotal > 0 Then
            If Val(DiscountAllTextBox.Text) > 100 Then
                DiscountAllTextBox.Text = "100"
                DiscountAllTextBox.Select(DiscountAllTextBox.Text.Length, 0)
            End If
            If Trim(DiscountAllTextBox.Text).StartsWith(".") Then
                DiscountAllTextBox.Text = "0" & Trim(DiscountAllTextBox.Text)
            End If
            ApplyTaxColumns()
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal keystroke filter as the sale price box, applied to the discount-all
    ''' percentage.
    ''' </summary>
    Private Sub HandlePercentKeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountAllTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If DiscountAllTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If DiscountAllTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso DiscountAllTextBox.SelectionStart > DiscountAllTextBox.Text.IndexOf(".") AndAlso DiscountAllTextBox.Text.Length - DiscountAllTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Unchecking clears both discount boxes. Clearing the percentage raises its TextChanged, which
    ''' recomputes totals with no discount when ItemsTotal is above zero.
    ''' </summary>
    Private Sub OnPercentCheckedChanged(sender As Object, e As EventArgs) Handles ApplyDiscountCheckBox.CheckedChanged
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
    ''' ShippingCharge is refreshed from the amount text (Val gives 0 for blank) on every change.
    ''' Totals are recomputed only while shipping is enabled.
    ''' </summary>
    Private Sub OnShippingTaxChanged(sender As Object, e As EventArgs) Handles ShippingTaxComboBox.SelectedIndexChanged
        ShippingCharge = CDec(Val(ShippingAmountTextBox.Text))
        If ShippingCheckBox.Checked Then
            ApplyTaxColumns()
        End If
    End Sub

    ''' <summary>
    ''' Typed tax rates above 100 are capped at "100". The re-raised TextChanged then passes through
    ''' without a second change.
    ''' </summary>
    Private Sub OnShippingTaxTextChanged(sender As Object, e As EventArgs) Handles ShippingTaxComboBox.TextChanged
        ShippingCharge = CDec(Val(ShippingAmountTextBox.Text))
        If Val(ShippingTaxComboBox.Text) > 100 Then
            ShippingTaxComboBox.Text = "100"
            ShippingTaxComboBox.Select(ShippingTaxComboBox.Text.Length, 0)
        End If
        If ShippingCheckBox.Checked Then
            ApplyTaxColumns()
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal keystroke filter as the sale price box, applied to the shipping tax rate.
    ''' </summary>
    Private Sub HandleShippingTaxKeyPress(sender As Object, e As KeyPressEventArgs) Handles ShippingTaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If ShippingTaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ShippingTaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ShippingTaxComboBox.SelectionStart > ShippingTaxComboBox.Text.IndexOf(".") AndAlso ShippingTaxComboBox.Text.Length - ShippingTaxComboBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Values over 999 reset to "0" instead of being capped, e.g. typing "1000" leaves "0".
    ''' </summary>
    Private Sub OnCessTextChanged(sender As Object, e As EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    ''' <summary>
    ''' _hasActiveItems is only ever set True here. Each product name becomes a map key, with its
    ''' lowercase form as the value used for matching.
    ''' </summary>
    Private Sub LoadActiveItems()
        _activeItems = BillingData.LoadLookupTable("activeitem")
        If _activeItems.Rows.Count > 0 Then
            _hasActiveItems = True
        End If
        For Each row As DataRow In _activeItems.Rows
            _itemCodeMap.Add(row("ProductName").ToString(), row("ProductName").ToString().ToLower())
        Next
    End Sub

    ''' <summary>
    ''' Matching is a case-insensitive substring test against the lowercase values. List height is
    ''' 20 per match below 10 matches, e.g. 4 matches give 80, and 145 from 10 matches up. Blank
    ''' text hides and empties the list.
    ''' </summary>
    Private Sub OnProductSearchTextChanged(sender As Object, e As EventArgs) Handles ItemTextBox.TextChanged
        _isEditing = False
        _isSelecting = False
        Dim searchText As String
        If Trim(ItemTextBox.Text).Count() > 0 Then
            ItemsListBox.Items.Clear()
            If _hasActiveItems Then
                searchText = Trim(ItemTextBox.Text).ToLower()
                ItemsListBox.BeginUpdate()
                For Each pair As KeyValuePair(Of String, String) In _itemCodeMap
                    If pair.Value.Contains(searchText) Then
                        ItemsListBox.Items.Add(pair.Key)
                    End If
                Next
                ItemsListBox.EndUpdate()
                If ItemsListBox.Items.Count > 0 Then
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.Visible = True
                    _isListNavigating = True
                Else
                    ItemsListBox.Visible = False
                End If
            End If
        Else
            HideSuggestions()
        End If
    End Sub

    Private Sub HideSuggestions()
        ItemsListBox.Visible = False
        ItemsListBox.Items.Clear()
    End Sub

    ''' <summary>
    ''' Down or PageDown selects the first entry and Up or PageUp the last. If the list is hidden,
    ''' it is first filled with every product. _isListNavigating is set before focus moves so the
    ''' search box's Leave handler keeps the list visible.
    ''' </summary>
    Private Sub OnSearchKeyDown(sender As Object, e As KeyEventArgs) Handles ItemTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            UnitComboBox.Focus()
            HideSuggestions()
            e.Handled = True
            Return
        End If
        If e.KeyCode = Keys.PageDown OrElse e.KeyCode = Keys.Down Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = 0
                _isListNavigating = True
                ItemsListBox.Focus()
                e.Handled = True
                Return
            End If
            If _itemCodeMap.Count > 0 Then
                ItemsListBox.Visible = True
            End If
            ItemsListBox.BeginUpdate()
            For Each pair As KeyValuePair(Of String, String) In _itemCodeMap
                ItemsListBox.Items.Add(pair.Key)
            Next
            ItemsListBox.EndUpdate()
            If ItemsListBox.Items.Count > 0 Then
                If ItemsListBox.Items.Count < 10 Then
                    ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                Else
                    ItemsListBox.Height = 145
                End If
                ItemsListBox.SelectedIndex = 0
                _isListNavigating = True
                ItemsListBox.Focus()
            End If
            e.Handled = True
        End If
        If e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.Up Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                _isListNavigating = True
                ItemsListBox.Focus()
                e.Handled = True
                Return
            End If
            If _itemCodeMap.Count > 0 Then
                ItemsListBox.Visible = True
            End If
            ItemsListBox.BeginUpdate()
            For Each pair As KeyValuePair(Of String, String) In _itemCodeMap
                ItemsListBox.Items.Add(pair.Key)
            Next
            ItemsListBox.EndUpdate()
            If ItemsListBox.Items.Count > 0 Then
                If ItemsListBox.Items.Count < 10 Then
                    ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                Else
                    ItemsListBox.Height = 145
                End If
                ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                _isListNavigating = True
                ItemsListBox.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Copying the chosen name into the search box raises its TextChanged, which refills and shows
    ''' the list. HideSuggestions runs last so the list ends up hidden.
    ''' </summary>
    Private Sub OnSuggestionKeyDown(sender As Object, e As KeyEventArgs) Handles ItemsListBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemTextBox.Text = CStr(ItemsListBox.SelectedItem)
            UnitComboBox.Focus()
            CommitSearchText()
            HideSuggestions()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            HideSuggestions()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Needs a selected entry, so a click on empty list space does nothing.
    ''' </summary>
    Private Sub OnSuggestionMouseDown(sender As Object, e As MouseEventArgs) Handles ItemsListBox.MouseClick
        If ItemsListBox.Items.Count > 0 And ItemsListBox.SelectedIndex > -1 Then
            ItemTextBox.Text = CStr(ItemsListBox.SelectedItem)
            CommitSearchText()
            UnitComboBox.Focus()
            HideSuggestions()
        End If
    End Sub

    ''' <summary>
    ''' Focus moving into the suggestion list during navigation keeps it open. Any other Leave hides
    ''' it. The flag is cleared either way, so only the one move into the list is exempt.
    ''' </summary>
    Private Sub OnProductSearchLeave(sender As Object, e As EventArgs) Handles ItemTextBox.Leave
        If _isListNavigating AndAlso ActiveControl Is ItemsListBox Then
            _isListNavigating = False
        Else
            _isListNavigating = False
            HideSuggestions()
        End If
    End Sub

    ''' <summary>
    ''' IsInputKey makes Tab reach the list as a normal key instead of being used for dialog focus
    ''' navigation. The handler itself moves focus to the unit combo after taking the selected name.
    ''' </summary>
    Private Sub OnSuggestionPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemsListBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemTextBox.Text = CStr(ItemsListBox.SelectedItem)
            CommitSearchText()
            UnitComboBox.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If
    End Sub
End Class
