' Handles the proforma invoice form's field-level input and keyboard shortcuts: key filters
' restrict numeric boxes, Leave handlers normalise text, and grid and key handlers route the user
' to adding, editing or removing item rows. The selected grid row is passed to the edit and delete
' paths through TransactionCount, which the cell-click, double-click and grid-key handlers set
' before the particular form or the delete menu item runs. Dialogs such as the reminder,
' sale-price and discount calculators get their inputs through DocumentType and DocumentNumber on
' the dashboard form, so those values must be set before the dialog opens. LoadQuotation copies a
' saved quotation's header into the form's controls and its item rows into dtCloneTable, then
' binds that table to the grid.
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class ProformaInvoiceForm
    Inherits System.Windows.Forms.Form

#Region "User Defined Variables"
    ''' <summary>
    ''' Document number quoted in the success message that OnFormClosing sends to the search form.
    ''' </summary>
    Dim docno As String
    ''' <summary>
    ''' Read with break when the form closes: createclicked True and break False produces the
    ''' "added" message.
    ''' </summary>
    Dim createclicked As Boolean
    ''' <summary>
    ''' Read with createclicked when the form closes: break True and createclicked False produces
    ''' the "updated" message, and any other combination sends no message.
    ''' </summary>
    Dim break As Boolean
    ''' <summary>
    ''' Set to True as the form closes, just before ReleaseResources runs.
    ''' </summary>
    Dim resetform As Boolean
    ''' <summary>
    ''' Cleared each time ShowStockInfo runs.
    ''' </summary>
    Dim stockmessage As String
    ''' <summary>
    ''' One-shot flag: when True, the next Enter in the tax combo is swallowed instead of adding the
    ''' item, and the flag is then reset.
    ''' </summary>
    Dim suppressTaxerror As Boolean
    ''' <summary>
    ''' One-shot flag for the cess combo, with the same one-Enter behaviour as suppressTaxerror.
    ''' </summary>
    Dim suppresslisterror As Boolean

#End Region
    ''' <summary>
    ''' The description label acts as a placeholder hint: it is shown again only when the box is
    ''' left empty or holds only spaces.
    ''' </summary>
    Private Sub UpdateHintVisibility(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.LostFocus
        Dim txtstr = Trim(ProductDescriptionTextBox.Text)
        If txtstr.Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Clicking the hint hides it and moves focus into the box it covers, so the user can type
    ''' straight away.
    ''' </summary>
    Private Sub OnHintClicked(sender As Object, e As EventArgs) Handles DescriptionLabel.Click

        DescriptionLabel.Visible = False
        ProductDescriptionTextBox.Focus()
    End Sub
    ''' <summary>
    ''' Hides the hint as soon as any character is typed; the hint is not re-shown here, only on
    ''' LostFocus.
    ''' </summary>
    Private Sub HideHintIfFilled(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.TextChanged

        If ProductDescriptionTextBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Quantity filter: digits and control keys always pass, and a single decimal point is allowed
    ''' only when the dashboard enables decimal quantities.
    ''' </summary>
    Private Sub OnQuantityKeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
                e.Handled = True
                Return
            Else
                ' A second point is rejected when the text already has one; no Return is needed
                ' because the digit check below never matches a point.
                If QuantityTextBox.Text.Contains(".") And e.KeyChar = "." Then
                    e.Handled = True
                End If
                ' Text length minus the point's index equals 4 when three decimals already exist:
                ' "1.234" gives 5 - 1 = 4, so further digits are blocked wherever the caret is.
                If QuantityTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".") = 4 Then
                    e.Handled = True
                    Return
                End If
            End If
        Else
            ' Without decimal quantities only whole numbers can be typed.
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Mobile number accepts digits and control keys such as Backspace only.
    ''' </summary>
    Private Sub OnNumericKeyPress(sender As Object, e As KeyPressEventArgs) Handles MobileTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sale price filter: digits, one decimal point and at most two decimals.
    ''' </summary>
    Private Sub OnRateKeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Return
        End If
        If SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' For "12.34", 5 - 2 = 3 means two decimals are present; a digit is blocked only when the
        ' caret sits after the point, so digits can still be inserted before it.
        If SalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") AndAlso SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
            Return
        End If
    End Sub
    ''' <summary>
    ''' Same two-decimal rule as the sale price, applied to the shipping amount.
    ''' </summary>
    Private Sub OnShippingKeyPress(sender As Object, e As KeyPressEventArgs) Handles ShippingAmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Return
        End If
        If ShippingAmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ShippingAmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ShippingAmountTextBox.SelectionStart > ShippingAmountTextBox.Text.IndexOf(".") AndAlso ShippingAmountTextBox.Text.Length - ShippingAmountTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' Upper-cases the GSTIN, then passes the trimmed GSTIN and the current state text to
    ''' AppUtilities.GetStateNameOrDefault and shows its result as the state.
    ''' </summary>
    Private Sub OnGstinChanged(sender As Object, e As EventArgs) Handles ClientGstinTextBox.Leave
        ClientGstinTextBox.Text = ClientGstinTextBox.Text.ToUpper()
        StateComboBox.Text = AppUtilities.GetStateNameOrDefault(Trim(ClientGstinTextBox.Text), StateComboBox.Text)
    End Sub

    ''' <summary>
    ''' Trims the client name and title-cases it when the field is left.
    ''' </summary>
    Private Sub OnClientNameLeave(sender As Object, e As EventArgs) Handles ClientTextBox.Leave
        ClientTextBox.Text = AppUtilities.ToTitleCase(Trim(ClientTextBox.Text))
    End Sub

    ''' <summary>
    ''' Checking shows the reference controls, selects the first reference type and empties the
    ''' number box; unchecking hides them along with the error icon. Both branches clear
    ''' ReferenceTextBox, so any code that checks the box must fill the number afterwards.
    ''' </summary>
    Private Sub OnDocReferenceCheckedChanged(sender As Object, e As EventArgs) Handles DocRefCheckBox.CheckedChanged
        If DocRefCheckBox.Checked = True Then
            ReferenceTypeLabel.Visible = True
            DocumentNoLabel.Visible = True
            DocRefComboBox.Visible = True
            DocRefComboBox.SelectedIndex = 0
            ReferenceTextBox.Visible = True
            ReferenceTextBox.Text = ""
        Else
            ReferenceTypeLabel.Visible = False
            DocumentNoLabel.Visible = False
            DocRefComboBox.Visible = False
            ReferenceTextBox.Visible = False
            ReferenceTextBox.Text = ""
            ErrorDocRefIcon.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The reminder dialog reads the document type and number from the dashboard form, so both are
    ''' set before it opens modally.
    ''' </summary>
    Private Sub ReminderButton_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        My.Forms.DashboardForm.DocumentType = "PROFORMA INVOICE"
        My.Forms.DashboardForm.DocumentNumber = _documentNo
        Dim reminderDialog As New ReminderForm
        reminderDialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' When the form was opened from the proforma search form, the createclicked and break flags
    ''' decide whether an "added" or "updated" message is sent there. Resources are released on
    ''' every close.
    ''' </summary>
    Private Sub OnFormClosing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not Owner Is Nothing Then
            If Not Owner.Name Is Nothing AndAlso Owner.Name = "frmsearchperformainvoice" Then
                If break = False And createclicked = True Then
                    My.Forms.ProformaInvoiceSearchForm.ShowMessage("Proforma Invoice No. '" + docno + "' added successfully!!")
                    My.Forms.ProformaInvoiceSearchForm.FocusSearch()
                End If
                If break = True And createclicked = False Then
                    My.Forms.ProformaInvoiceSearchForm.ShowMessage("Proforma Invoice No. '" + docno + "' updated successfully!!")
                    My.Forms.ProformaInvoiceSearchForm.FocusSearch()
                End If
            End If
        End If
        resetform = True
        Call ReleaseResources()
    End Sub

    ''' <summary>
    ''' Disposes the client combo and the item and tax tables and clears the currency table; it runs
    ''' only from the closing handler, so nothing may use these objects afterwards.
    ''' </summary>
    Private Sub ReleaseResources()
        ClientComboBox.Dispose()
        dtcurrencyradiotext.Clear()
        dtCloneTable.Dispose()
        TaxTable.Dispose()
    End Sub
#Region "Clicks"
    ''' <summary>
    ''' Form-wide shortcuts: Esc closes, PageDown jumps to the grid, Ctrl+S saves, Ctrl+P prints,
    ''' Ctrl+A adds, F1 opens the item picker and F2 opens the new-product dialog. Each one marks
    ''' the key handled and returns so that no later check runs.
    ''' </summary>
    Private Sub OnFormKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            'Closing your secondary form doesn't cause your main form to focus unless you explicitly tell it to
            If Not Owner Is Nothing Then
                If Not Owner.Name Is Nothing AndAlso Owner.Name = "frmsearchperformainvoice" Then
                    My.Forms.ProformaInvoiceSearchForm.Focus()
                End If
            End If
            Me.Close()
            e.Handled = True
            Return
        End If
        ' PageDown moves focus from the entry fields to the item grid.
        If e.KeyCode = Keys.PageDown Then
            ItemsGrid.Focus()
            e.Handled = True
            Return
        End If
        'Checking which modifiers were used
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
            Return
        End If
        If e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            PrintButton.PerformClick()
            e.Handled = True
            Return
        End If
        If e.KeyCode = Keys.A And e.Modifiers = Keys.Control Then
            AddButton.PerformClick()
            e.Handled = True
            Return
        End If
        ' Enter in any of the item entry controls, matched by control name, acts as the Add button
        ' so an item can be entered from the keyboard.
        If e.KeyCode = Keys.Enter Then
            Select Case Me.ActiveControl.Name
                Case "cmbuom"
                    AddButton.PerformClick()
                    e.Handled = True
                    Return
                Case "txtqty"
                    AddButton.PerformClick()
                    e.Handled = True
                    Return
                Case "txtsaleprice"
                    AddButton.PerformClick()
                    e.Handled = True
                    Return
                Case "txtproddisc"
                    AddButton.PerformClick()
                    e.Handled = True
                    Return

                ' When the suppress flag is set, Exit Select leaves the key unhandled and no item
                ' is added; the flag is cleared so the following Enter adds normally.
                Case "cmbitemtax"
                    If suppressTaxerror = True Then
                        suppressTaxerror = False
                        Exit Select
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                        Return
                    End If

                ' Same one-shot suppression for the cess combo, using suppresslisterror.
                Case "cmbcess"
                    If suppresslisterror = True Then
                        suppresslisterror = False
                        Exit Select
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                        Return
                    End If


            End Select
        End If
        If e.KeyCode = Keys.F2 Then
            OpenNewProductDialog()
            e.Handled = True
            Return
        End If
        If e.KeyCode = Keys.F1 Then
            OpenItemPicker()
            e.Handled = True
            Return
        End If
    End Sub
    ''' <summary>
    ''' Opens the particular editor modelessly with this form as owner, only when it isn't already
    ''' showing; the row it edits comes from TransactionCount.
    ''' </summary>
    Private Sub OnShowPanelClick(sender As Object, e As EventArgs) Handles ModifyItemMenuItem.Click
        If My.Forms.ProformaParticularForm.Visible = False Then
            Call My.Forms.ProformaParticularForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' A click on any data row (not the header, where RowIndex is -1) pops up the item context menu
    ''' near the mouse. Screen coordinates are shifted by the form's location and a fixed offset:
    ''' with the mouse at (400, 300) and the form at (100, 50), the menu opens at (295, 227).
    ''' </summary>
    Private Sub OnCellContextMenu(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim X As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim Y As Integer = Control.MousePosition.Y - Me.Location.Y - 23
            Dim cp As Point = New Point(X, Y)
            ItemContextMenu.Show(Me, cp)
            ' Records the clicked row so the Modify and Delete menu items act on it.
            TransactionCount = ItemsGrid.CurrentCell.RowIndex
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a data row selects it for editing and opens the particular editor if it
    ''' isn't already visible.
    ''' </summary>
    Private Sub OnCellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellDoubleClick
        If e.RowIndex >= 0 Then
            TransactionCount = e.RowIndex
            If My.Forms.ProformaParticularForm.Visible = False Then
                Call My.Forms.ProformaParticularForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the row at TransactionCount from dtCloneTable. Confirmation is asked only when the
    ''' dashboard's ConfirmActions setting is on, and the default button is No.
    ''' </summary>
    Private Sub OnRemoveParticularClick(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If My.Forms.DashboardForm.ConfirmActions = True Then
            Dim promptValue As DialogResult = MessageBox.Show("Are you sure to remove selected particular?" + Environment.NewLine + Environment.NewLine + "Note : You need to save this document to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If promptValue = DialogResult.No Then
                Exit Sub
            End If

        End If

        ' The change stays in memory; as the prompt says, the document must be saved to persist
        ' it.
        dtCloneTable.Rows(TransactionCount).Delete()
        ' Renumbers the Id column by position, starting at 1, so row numbers stay in sequence
        ' after a removal.
        Dim initialincrementTR = 1, incrementVariableTR = 0
        For Each row As DataRow In dtCloneTable.Rows
            dtCloneTable.Rows(incrementVariableTR)("Id") = initialincrementTR
            initialincrementTR += 1
            incrementVariableTR += 1
        Next
        incrementVariableTR = 0
        ' Rebinds the grid and reapplies the GST column layout so the display matches the
        ' renumbered table.
        ItemsGrid.DataSource = dtCloneTable
        ItemsGrid.ClearSelection()
        ApplyGstColumns()
        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region
    ''' <summary>
    ''' Product discount filter with the same one-point, two-decimal rule as the sale price.
    ''' </summary>
    Private Sub OnDiscountKeyPress(sender As Object, e As KeyPressEventArgs) Handles ProductDiscountTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Return
        End If
        If ProductDiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ProductDiscountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ProductDiscountTextBox.SelectionStart > ProductDiscountTextBox.Text.IndexOf(".") AndAlso ProductDiscountTextBox.Text.Length - ProductDiscountTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' Trims and upper-cases the reference number on leave; blank text is left untouched.
    ''' </summary>
    Private Sub OnDocReferenceNoLeave(sender As Object, e As EventArgs) Handles ReferenceTextBox.Leave
        If Trim(ReferenceTextBox.Text) <> "" Then
            ReferenceTextBox.Text = Trim(ReferenceTextBox.Text).ToUpper()
        End If

    End Sub

    ''' <summary>
    ''' Shows stock and minimum-price hints for the chosen item in PriceInfoLabel. The aid parameter
    ''' enters as the product Id and is then reused to build the message text. It runs a reader on
    ''' sqlcon without opening it, so the caller must already have the connection open.
    ''' </summary>
    Private Sub ShowStockInfo(ByVal aid As String, ByVal aname As String, ByVal atype As String, ByVal adescription As String, ByVal aremdisc As String, ByVal aunit As String, ByVal aqty As String)
        PriceInfoLabel.Visible = False
        stockmessage = String.Empty
        Dim productparameters As String = String.Empty
        Dim itemremdisc As String = aremdisc
        Dim producttype As String = String.Empty
        Dim itemtypestring = "Select Type from ProductMaster where Id = @Id"

        Dim itemtype As New SqlCeCommand(itemtypestring, sqlcon)
        itemtype.Parameters.AddWithValue("Id", aid)
        Dim itemtyperead As SqlCeDataReader = itemtype.ExecuteReader()
        ' A missing product row or a null Type leaves producttype empty, and the label then stays
        ' hidden.
        If itemtyperead.Read Then
            If Not itemtyperead("Type") Is System.DBNull.Value Then
                producttype = itemtyperead("Type").ToString
            End If
        End If
        itemtyperead.Close()
        itemtype.Dispose()

        If producttype <> String.Empty Then
            ' Only items of type "Product" get a stock line; every other type gets the
            ' service-charge wording instead.
            If producttype = "Product" Then
                productparameters = BillingData.GetItemStockBalance(aid)
                'Call checking available qty in warehouse
                aid = String.Empty
                If productparameters <> String.Empty Then
                    ' Val turns empty or non-numeric strings into 0, so a missing balance or
                    ' quantity yields 0. For example, a balance of "12.5" and an aqty of "2" give
                    ' 25.
                    Dim avlqty As Decimal = Val(Val(productparameters) * Val(aqty))
                    ' Whole quantities are shown without decimals and others with two, both using
                    ' Indian digit grouping: 150000 becomes "1,50,000" and 12.5 becomes "12.50".
                    If avlqty = Convert.ToInt32(avlqty) Then
                        aid = "In Stock : " + avlqty.ToString("N0", CultureInfo.GetCultureInfo("en-IN")) + " " + aunit
                    Else
                        aid = "In Stock : " + avlqty.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) + " " + aunit
                    End If
                    'End Call checking available qty in warehouse

                End If
                ' The minimum sale price is appended after five spaces when a stock line exists,
                ' or shown alone otherwise; CDec requires aremdisc to be numeric whenever it is
                ' not empty.
                If itemremdisc <> String.Empty Then
                    If aid = String.Empty Then
                        aid = "Min. Sale Price : " + Defaults.CurrencySymbol + " " + CDec(itemremdisc).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        aid = aid + "     " + "Min. Sale Price : " + Defaults.CurrencySymbol + " " + CDec(itemremdisc).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If
            Else
                aid = String.Empty
                If itemremdisc <> String.Empty Then
                    aid = "Min. Service Charge : " + Defaults.CurrencySymbol + " " + CDec(itemremdisc).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If

            If aid <> String.Empty Then
                PriceInfoLabel.Text = aid
                PriceInfoLabel.Visible = True

            End If
        End If
    End Sub
    ''' <summary>
    ''' Grid keys: Enter opens the current row in the particular editor, but only for users with the
    ''' Update right on proforma invoices; Delete routes through the delete menu item so the same
    ''' confirmation and renumbering apply.
    ''' </summary>
    Private Sub OnParticularsKeyDown(sender As Object, e As KeyEventArgs) Handles ItemsGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not UserRights.IsAllowed("proforma_invoice", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' With no current cell there is no row to edit, so nothing happens.
            If ItemsGrid.CurrentCell Is Nothing Then Exit Sub
            TransactionCount = ItemsGrid.CurrentCell.RowIndex
            If My.Forms.ProformaParticularForm.Visible = False Then
                Call My.Forms.ProformaParticularForm.Show(Me)
            End If
            e.Handled = True
            Return
        End If
        If e.KeyCode = Keys.Delete Then
            If ItemsGrid.CurrentCell.RowIndex >= 0 Then
                TransactionCount = ItemsGrid.CurrentCell.RowIndex
                DeleteMenuItem.PerformClick()
            End If
            e.Handled = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' The sale-price calculator opens only when an item is entered and TypeComboBox is at index 1.
    ''' The item name travels in DocumentType and the caller's name in DocumentNumber on the
    ''' dashboard form.
    ''' </summary>
    Private Sub SalePriceCalcButton_Click(sender As Object, e As EventArgs) Handles SalePriceCalcButton.Click
        If Trim(ItemTextBox.Text) <> "" And TypeComboBox.SelectedIndex = 1 Then
            SalePriceTextBox.Focus()
            ' Val of an empty box is 0, so this test passes for blank or non-numeric text.
            If Val(SalePriceTextBox.Text) >= 0 Then
                My.Forms.DashboardForm.DocumentType = Trim(ItemTextBox.Text)
                My.Forms.DashboardForm.DocumentNumber = "Proforma Invoice"
                Dim salePriceDialog As New SalePriceForm
                salePriceDialog.ShowDialog(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the sale price from an amount supplied by the calculator. When IsF is True and a tax
    ''' rate is given, the amount is treated as tax-inclusive and divided by (1 + rate/100);
    ''' otherwise it is used as it is.
    ''' </summary>
    Friend Sub SetRateFromAmount(ByVal orderamt As String, ByVal ordertaxrate As String, ByVal IsF As Boolean)
        If ItemTextBox.Text <> "" Then
            If Not Trim(orderamt) = "" Then
                If IsF = True Then
                    If Not ordertaxrate = "" Then
                        ' With a rate of "18" and an amount of "118": 18 / 100 + 1 = 1.18, and 118
                        ' / 1.18 = 100.00.
                        Dim orderbaseamt As Decimal = CDec(ordertaxrate) / 100
                        orderbaseamt = orderbaseamt + 1
                        orderbaseamt = CDec(Val(orderamt)) / orderbaseamt

                        ' The base amount is rounded to two decimals with Format before being
                        ' passed to AppUtilities.FormatAmount.
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(orderbaseamt, "0.00")))
                        Exit Sub
                    End If
                    SalePriceTextBox.Text = CDec(Val(orderamt))
                    Exit Sub
                End If
                SalePriceTextBox.Text = CDec(Val(orderamt))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The discount calculator needs an item and a positive sale price; the calling form's name is
    ''' passed in DocumentNumber on the dashboard form.
    ''' </summary>
    Private Sub DiscountCalcButton_Click(sender As Object, e As EventArgs) Handles DiscountCalcButton.Click
        If Trim(ItemTextBox.Text) <> "" And Trim(SalePriceTextBox.Text) <> "" Then
            ProductDiscountTextBox.Focus()
            If Val(SalePriceTextBox.Text) > 0 Then
                My.Forms.DashboardForm.DocumentNumber = "Proforma Invoice"
                Dim discform As New DiscountCalculatorForm
                discform.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts a discount amount into a percentage of the sale price; the result is written only
    ''' when the price is positive and the discount is smaller than it.
    ''' </summary>
    Friend Sub UpdateDiscountPercent(ByVal discamount As String)
        If Trim(discamount) <> "" And Trim(SalePriceTextBox.Text) <> "" AndAlso Val(SalePriceTextBox.Text) > 0 AndAlso Val(discamount) < Val(SalePriceTextBox.Text) Then
            Dim discperc As Decimal = 0
            ' A discount of 25 on a price of 200 gives 25 / 200 * 100 = 12.50, formatted to two
            ' decimals.
            discperc = Val(discamount) / Val(SalePriceTextBox.Text) * 100
            ProductDiscountTextBox.Text = Format(discperc, "0.00")
        End If
    End Sub

    ''' <summary>
    ''' Tab in the code box triggers a lookup before focus moves: by exact code when the code option
    ''' is selected, by text search when tagging is selected. Errors from either lookup are caught
    ''' and dropped so the Tab still proceeds.
    ''' </summary>
    Private Sub OnPreviewTabKey(sender As Object, e As PreviewKeyDownEventArgs) Handles CodeTextBox.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            If CodeRadioButton.Checked = True Then
                Try
                    Call LoadProductByCode(Trim(CodeTextBox.Text))
                Catch ex As Exception

                End Try
            End If
            If TaggingRadioButton.Checked = True Then
                Try
                    Call SearchProductByText()
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the form from the saved quotation whose Id is given: header fields come from
    ''' QuotationRegister and item rows from QuotationParticulars. An empty Id shows an error and
    ''' closes the form.
    ''' </summary>
    Private Sub LoadQuotation(ByVal searchstring As String)
        If searchstring = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        Dim quotationstring As String = String.Empty

        ' sqlcon is opened here for the header reader and closed only after the particulars are
        ' loaded, so it must be closed on entry.
        sqlcon.Open()
        Dim clientdetailsstring As String = "Select * from QuotationRegister where Id = @Id"
        Dim clientdetailcommand As New SqlCeCommand(clientdetailsstring, sqlcon)
        clientdetailcommand.Parameters.AddWithValue("Id", searchstring)
        Dim clientdetailreader = clientdetailcommand.ExecuteReader()
        If clientdetailreader.Read Then
            If Not clientdetailreader("QuotationType") Is System.DBNull.Value Then
                ' The type is matched exactly and then locked, so the loaded items cannot be put
                ' under a different type.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(clientdetailreader("QuotationType"))
                TypeComboBox.Enabled = False
            End If
            If Not clientdetailreader("MobileNo") Is System.DBNull.Value Then
                MobileTextBox.Text = clientdetailreader("MobileNo").ToString
            End If
            ' A non-null AccountId marks a registered client chosen from the combo; otherwise the
            ' name goes into the free-text client box.
            If Not clientdetailreader("AccountId") Is System.DBNull.Value Then
                ClientRadioButton.Checked = True
                If Not clientdetailreader("ClientName") Is System.DBNull.Value Then
                    ' The selection handler is detached while the name is set in code so it does
                    ' not react to this assignment, then attached again.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientSelectionChanged
                    ClientComboBox.Text = clientdetailreader("ClientName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientSelectionChanged
                End If
            Else
                If Not clientdetailreader("ClientName") Is System.DBNull.Value Then
                    ClientTextBox.Text = clientdetailreader("ClientName").ToString
                End If
            End If
            If Not clientdetailreader("State") Is System.DBNull.Value Then
                StateComboBox.Text = clientdetailreader("State").ToString
            End If
            If Not clientdetailreader("Address") Is System.DBNull.Value Then
                AddressTextBox.Text = clientdetailreader("Address").ToString
            End If
            If Not clientdetailreader("ClientGSTIN") Is System.DBNull.Value Then
                ClientGstinTextBox.Text = clientdetailreader("ClientGSTIN").ToString
            End If

            If Not clientdetailreader("DeliveryTerms") Is System.DBNull.Value Then
                DeliveryTermsTextBox.Text = clientdetailreader("DeliveryTerms").ToString
            End If
            If Not clientdetailreader("Remarks") Is System.DBNull.Value Then
                RemarksTextBox.Text = clientdetailreader("Remarks").ToString
            End If
            If Not clientdetailreader("ShippingAmt") Is System.DBNull.Value Then
                ' The shipping checkbox is checked before the amount is filled; the tax rate is
                ' read only when an amount exists.
                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = clientdetailreader("ShippingAmt").ToString
                If Not clientdetailreader("ShippingTaxRate") Is System.DBNull.Value Then
                    ShippingTaxComboBox.Text = clientdetailreader("ShippingTaxRate").ToString
                End If
            End If
            If Not clientdetailreader("DiscountAmt") Is System.DBNull.Value Then
                ' The discount TextChanged handler is detached while the stored amount is set, so
                ' loading does not trigger it.
                RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf ClearDiscountOnFocus
                DiscountAllAmountTextBox.Text = clientdetailreader("DiscountAmt").ToString
                AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf ClearDiscountOnFocus
            End If
            If Not clientdetailreader("DocReference") Is System.DBNull.Value Then
                ' Checking the box runs OnDocReferenceCheckedChanged, which clears
                ' ReferenceTextBox, so the stored number must be written after this line.
                DocRefCheckBox.Checked = True
                If Not clientdetailreader("DocReferenceNo") Is System.DBNull.Value Then
                    ReferenceTextBox.Text = clientdetailreader("DocReferenceNo").ToString
                End If
            End If
            If Not clientdetailreader("DocTaxMethod") Is System.DBNull.Value Then
                _docTaxMethod = CInt(clientdetailreader("DocTaxMethod"))
            End If
            If Not clientdetailreader("ShippingCessRate") Is System.DBNull.Value Then
                _shippingCessRate = clientdetailreader("ShippingCessRate").ToString
            End If
            ' A null or empty cess rate falls back to Defaults.DefaultDiscount.
            If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then
                _shippingCessRate = Defaults.DefaultDiscount
            End If
        End If
        clientdetailreader.Close()

        quotationstring = "SELECT * from QuotationParticulars where QuotTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim quotationdatatable As New DataTable
        ' Particulars are read through a separate connection built from consString and closed by
        ' its Using block; only rows with Deleted = 0 are read, in Id order.
        Using dbConnection As SqlCeConnection = New SqlCeConnection(consString)
            Using dbCommand As SqlCeCommand = New SqlCeCommand(quotationstring, dbConnection)
                dbCommand.Parameters.AddWithValue("@Id", searchstring)
                Using sdAdapter As SqlCeDataAdapter = New SqlCeDataAdapter(dbCommand)
                    sdAdapter.Fill(quotationdatatable)
                End Using
            End Using
        End Using
        sqlcon.Close()
        Dim incrementvariable As Integer = 1
        Dim itemid As String = String.Empty
        Dim itemname As String = String.Empty
        Dim itemunit As String = String.Empty
        Dim itemqty As String = String.Empty
        Dim itemsaleprice As String = String.Empty
        Dim itemdiscount As String = String.Empty
        Dim itemamt As String = String.Empty
        Dim itemcgstrate As String = String.Empty
        Dim itemsgstrate As String = String.Empty
        Dim itemigstrate As String = String.Empty
        Dim itemdesc As String = String.Empty
        Dim itemdisplayname As String = String.Empty
        Dim itemmrp As String = String.Empty
        Dim itemcessrate As String = String.Empty
        Dim itemuiuom As String = String.Empty
        Dim itemuiqty As String = String.Empty
        ' Every loop variable is reset at the top of each pass so nothing carries over from the
        ' previous row.
        For Each particularrow As DataRow In quotationdatatable.Rows
            itemid = String.Empty
            itemname = String.Empty
            itemunit = String.Empty
            itemqty = String.Empty
            itemsaleprice = String.Empty
            itemdiscount = String.Empty
            itemamt = String.Empty
            itemcgstrate = String.Empty
            itemsgstrate = String.Empty
            itemigstrate = String.Empty
            itemdesc = String.Empty
            itemdisplayname = String.Empty
            itemmrp = String.Empty
            itemcessrate = String.Empty
            itemuiuom = String.Empty
            itemuiqty = String.Empty
            itemid = particularrow("ItemId").ToString
            itemname = particularrow("ItemName").ToString
            itemunit = particularrow("Unit").ToString
            itemqty = particularrow("Qty").ToString
            itemsaleprice = particularrow("SalePrice").ToString
            itemdiscount = particularrow("Discount").ToString
            itemamt = particularrow("Amount").ToString
            itemcgstrate = particularrow("CGSTRate").ToString
            itemsgstrate = particularrow("SGSTRate").ToString
            itemigstrate = particularrow("IGSTRate").ToString
            itemdesc = particularrow("Description").ToString
            itemmrp = particularrow("MRP").ToString
            itemcessrate = particularrow("CessRate").ToString
            itemuiuom = particularrow("UIUoM").ToString
            itemuiqty = particularrow("UIQty").ToString

            ' When the UI unit or UI quantity is null or empty, the stored Unit and Qty are used
            ' in its place.
            If particularrow("UIUoM") Is System.DBNull.Value Then
                itemuiuom = itemunit
            ElseIf particularrow("UIUoM").ToString = "" Then
                itemuiuom = itemunit
            End If

            If particularrow("UIQty") Is System.DBNull.Value Then
                itemuiqty = itemqty
            ElseIf particularrow("UIQty").ToString = "" Then
                itemuiqty = itemqty
            End If

            ' The description goes on a second line of the display name when ShowBarcode is on or
            ' the product allows printing its description; an empty description always gives the
            ' bare name.
            If itemdesc = "" Then
                itemdisplayname = itemname
            ElseIf Defaults.ShowBarcode = True Then
                itemdisplayname = itemname + Environment.NewLine + itemdesc
            Else
                If AppUtilities.IsPrintDescEnabled(itemid) = False Then
                    itemdisplayname = itemname
                Else
                    itemdisplayname = itemname + Environment.NewLine + itemdesc
                End If
            End If

            ' The argument order must match dtCloneTable's column order. CInt and CDec raise an
            ' error when ItemId or SalePrice is not numeric, while Val turns a bad MRP into 0.
            dtCloneTable.Rows.Add(incrementvariable, CInt(itemid), itemname, itemunit, itemqty, CDec(itemsaleprice), itemamt, itemcgstrate, itemsgstrate, itemigstrate, itemdiscount, itemdesc, itemdisplayname, CDec(Val(itemmrp)), itemcessrate, itemuiuom, itemuiqty)
            incrementvariable += 1
        Next


        Me.ItemsGrid.DataSource = dtCloneTable
        Me.ItemsGrid.ClearSelection()
        ApplyGstColumns()
    End Sub

    ''' <summary>
    ''' The price category is changed only when the dialog returns OK; the link text is then
    ''' refreshed.
    ''' </summary>
    Private Sub OnPriceLevelLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles PriceSelectLink.LinkClicked


        Dim formc As New SetPriceCategoryForm
        If formc.ShowDialog() = DialogResult.OK Then
            PriceCategory = formc._selectedCategory
            UpdatePriceLevelLabel()
        End If

    End Sub
    ''' <summary>
    ''' Categories 0, 1 and 2 show price level names 1 to 3, with built-in labels when a name is
    ''' empty; any other value is labelled like category 0.
    ''' </summary>
    Private Sub UpdatePriceLevelLabel()
        Select Case PriceCategory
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
    ''' A leading point gets a zero in front ("0.5" for ".5"); zero, blank or negative values are
    ''' left as they are.
    ''' </summary>
    Private Sub OnDiscountLeave(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.Leave
        If Val(ProductDiscountTextBox.Text) <= 0 Then

        Else
            If Trim(ProductDiscountTextBox.Text).StartsWith(".") Then
                ProductDiscountTextBox.Text = "0" + Trim(ProductDiscountTextBox.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same leading-zero rule to the cess combo's text.
    ''' </summary>
    Private Sub OnCessLeave(sender As Object, e As EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) <= 0 Then
        Else
            If Trim(CessComboBox.Text).StartsWith(".") Then
                CessComboBox.Text = "0" + Trim(CessComboBox.Text)
            End If
        End If
    End Sub
End Class
