' Fills one indirect-expense entry row from the IndirectExpenseItems table and switches the form
' between GST and non-GST layouts. LookupProduct title-cases the typed item name, and when the
' item exists LoadExpenseItem reads its unit, HSN, price, tax and cess into the entry fields and
' computes a line total. ApplyGstMode turns the tax and cess inputs and grid columns 6 and 7 on or
' off, recalculates totals, then recomputes the balance. RefreshItemsGrid rebinds ItemsTable
' before applying the mode.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms

Partial Public Class IndirectExpenseForm
    Inherits System.Windows.Forms.Form

    Private Sub LookupProduct()
        ' Nothing happens once _isClosed is set or when the item box is empty.
        If _isClosed = False Then
            If Not ItemBox.Text = "" Then
                ' The title-cased text is written back to the box first, so the existence check
                ' and the load both use the normalised name.
                ItemBox.Text = AppUtilities.ToTitleCase(Trim(ItemBox.Text))
                If DatabaseChecks.IndirectExpenseItemExists(Trim(ItemBox.Text)) Then
                    LoadExpenseItem(Trim(ItemBox.Text))
                End If
            End If
        End If
    End Sub
    Private Sub LoadExpenseItem(ByVal itemName As String)
        ' Opens the shared form connection and closes it only at the end of this method.
        _connection.Open()

        Dim query As String = "Select UoM, PurchasePrice, CessRate, IGSTRate, HSN from IndirectExpenseItems where ProductName = @Name"
        Dim command As SqlCeCommand = New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Name", itemName)
        Dim reader As SqlCeDataReader = command.ExecuteReader

        Dim amount As Decimal
        Dim discount As Decimal

        If reader.Read Then

            If Not reader("UoM") Is DBNull.Value Then
                UnitOfMeasureCombo.Text = reader("UoM").ToString
            Else
                UnitOfMeasureCombo.Text = ""
            End If


            If Not reader("HSN") Is DBNull.Value Then
                HsnTextBox.Text = reader("HSN").ToString
            End If

            If Not reader("PurchasePrice") Is DBNull.Value Then
                PurchasePriceBox.Text = AppUtilities.FormatAmount(CDec(reader("PurchasePrice")))
            End If

            ' A blank quantity becomes 1, so a freshly picked item shows a non-zero total right
            ' away.
            If Trim(QuantityTextBox.Text) = "" Then
                QuantityTextBox.Text = "1"
            End If


            If Not reader("IGSTRate") Is DBNull.Value Then

                ' The stored IGST rate is copied only in GST mode. A null rate in GST mode shows
                ' "0" instead.
                If TypeCombo.SelectedItem.ToString = "GST" Then
                    ItemTaxCombo.Text = AppUtilities.FormatAmount(CDec(reader("IGSTRate")))
                End If
            Else
                If TypeCombo.SelectedItem.ToString = "GST" Then ItemTaxCombo.Text = "0"
            End If

            amount = 0
            ' A quantity of zero or less, including non-numeric text, gives a total of 0.
            If Val(QuantityTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(amount)
            Else
                amount = Val(QuantityTextBox.Text) * Val(PurchasePriceBox.Text)

                discount = 0

                ' The discount box holds a percent and is applied only when positive. For example,
                ' quantity 2 at price 150 with 10 gives 300 − 30 = 270.
                If Val(ProductDiscountBox.Text) > 0 Then
                    discount = amount * Val(ProductDiscountBox.Text) / 100
                End If

                amount = amount - discount

                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))

                TotalPriceTextBox.Text = AppUtilities.FormatAmount(amount)
            End If

            ' Cess is filled only when the dashboard enables GST cess, the form is in GST mode and
            ' the item has a stored cess rate.
            If My.Forms.DashboardForm.GstCessEnabled AndAlso TypeCombo.SelectedItem.ToString = "GST" AndAlso Not reader("CessRate") Is DBNull.Value Then
                CessCombo.Text = Val(reader("CessRate"))
            End If

            If Defaults.ShowLogo Then QuantityTextBox.Focus()
        Else

            ' When no row matches, the row's detail fields are blanked, but the item name and
            ' description are kept.
            HsnTextBox.Text = ""
            QuantityTextBox.Text = ""
            UnitOfMeasureCombo.Text = ""
            PurchasePriceBox.Text = ""
            CessCombo.Text = ""
            ItemTaxCombo.Text = ""
            ProductDiscountBox.Text = ""

        End If

        reader.Close()
        _connection.Close()
    End Sub
    Private Sub AllowOnlyDecimalKeys(sender As Object, e As KeyPressEventArgs) Handles ItemTaxCombo.KeyPress
        ' Only digits, control keys such as Backspace, and "." get through.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        ' A second decimal point is rejected.
        If ItemTaxCombo.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Caps the tax at two decimals. With "12.34" the length minus the dot index is 3, so a
        ' digit typed after the dot is refused, while digits before the dot are still accepted.
        If ItemTaxCombo.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ItemTaxCombo.SelectionStart > ItemTaxCombo.Text.IndexOf(".") AndAlso ItemTaxCombo.Text.Length - ItemTaxCombo.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub
    Private Sub HidePlaceholder(sender As Object, e As EventArgs) Handles ProductDescriptionBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub
    Private Sub UpdatePlaceholderVisibility(sender As Object, e As EventArgs) Handles ProductDescriptionBox.LostFocus
        ' The placeholder comes back only if the description is blank after trimming.
        If Trim(ProductDescriptionBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub
    Private Sub HidePlaceholderAndFocus(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescriptionBox.Focus()
    End Sub
    Private Sub UpdatePlaceholderOnTextChange(sender As Object, e As EventArgs) Handles ProductDescriptionBox.TextChanged
        If ProductDescriptionBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        End If
    End Sub
    Private Sub MarkItemTaxListClosed(sender As Object, e As EventArgs) Handles ItemTaxCombo.DropDownClosed
        _itemTaxListClosed = True
    End Sub
    Private Sub MarkCessListClosed(sender As Object, e As EventArgs) Handles CessCombo.DropDownClosed
        _cessListClosed = True
    End Sub
    Private Sub ApplyGstMode()
        ' "Non GST" and "Bill of Supply" both hide the tax and cess columns. Column 1 widens from
        ' 212 to 362 to fill the space.
        If TypeCombo.SelectedItem.ToString = "Non GST" OrElse TypeCombo.SelectedItem.ToString = "Bill of Supply" Then
            CessCombo.Enabled = False
            CessCombo.TabStop = False
            CessCombo.Text = ""
            ItemTaxCombo.Enabled = False
            ItemTaxCombo.TabStop = False
            ItemTaxCombo.Text = ""

            ExpenseGrid.Columns(6).Visible = False
            ExpenseGrid.Columns(7).Visible = False

            ExpenseGrid.Columns(1).Width = 362

            RecalculateTotalsSimple()
        End If
        If TypeCombo.SelectedItem.ToString = "GST" Then
            If My.Forms.DashboardForm.GstCessEnabled Then
                CessCombo.Enabled = True
            End If

            If My.Forms.DashboardForm.ItemTaxEditable Then
                ItemTaxCombo.Enabled = True
            End If

            ' In GST mode, the item tax is refilled from element 2 of the rates array that
            ' BillingData returns for the current item.
            If Trim(ItemBox.Text) <> "" Then
                Dim rates() As String = BillingData.GetProductTaxRatesByName(Trim(ItemBox.Text))
                ItemTaxCombo.Text = rates(2)
            End If

            ExpenseGrid.Columns(6).Visible = True
            ExpenseGrid.Columns(7).Visible = True

            ExpenseGrid.Columns(1).Width = 212

            RecalculateTaxes()
        End If

        ' The balance is recomputed for every type, including types matched by neither branch,
        ' using _grandTotal as the totals routines leave it.
        BalanceBox.Text = CStr(_grandTotal - Val(PaidAmountBox.Text))
    End Sub
    Private Sub ClearItemFields()
        ItemBox.Text = ""
        HsnTextBox.Text = ""
        ItemTaxCombo.Text = ""
        ProductDescriptionBox.Text = ""
        UnitOfMeasureCombo.Text = ""
        QuantityTextBox.Text = ""
        PurchasePriceBox.Text = ""
        TotalPriceTextBox.Text = ""
        ProductDiscountBox.Text = ""
        CessCombo.Text = ""
    End Sub
    Public Sub RefreshItemsGrid()
        ' After rebinding, the selection is cleared and the GST mode is reapplied, so column
        ' visibility and widths match the current type.
        ExpenseGrid.DataSource = ItemsTable

        ExpenseGrid.ClearSelection()

        ApplyGstMode()
    End Sub
End Class
