' Switches the invoice screen between taxed and untaxed layouts, then rebuilds each item row's
' derived amounts from its stored prices. ApplyTaxModeLayout uses the invoice type and _rowIndex
' to choose which tax inputs are enabled, which grid columns show and which summary routine runs.
' For a cash bill it may also prefill the amount paid. It ends with UpdateBalanceLabel and
' RecalculateRows, so row fields such as NetPrice, TaxAmt and AmtAfterTax are rewritten after the
' summary routine has run.
Imports System.Drawing.Printing
Imports BarcodeLib
Imports DevExpress.XtraEditors
Imports Microsoft.PointOfService

Partial Public Class InvoiceForm
    Inherits Form

    Private Sub ApplyTaxModeLayout()

        ' Untaxed types hide tax columns 9, 10, 11 and 14, relabel column 13 as the total and
        ' widen column 1 into the freed space. The cess and item tax boxes are emptied and skipped
        ' by Tab.
        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
            CessBox.Enabled = False
            CessBox.TabStop = False
            CessBox.Text = ""
            ItemTaxBox.Enabled = False
            ItemTaxBox.TabStop = False
            ItemTaxBox.Text = ""
            ItemsGridView.Columns(9).Visible = False
            ItemsGridView.Columns(10).Visible = False
            ItemsGridView.Columns(11).Visible = False
            ItemsGridView.Columns(14).Visible = False
            ItemsGridView.Columns(13).HeaderText = "Total Amt."
            ItemsGridView.Columns(13).DefaultCellStyle.Padding = New Padding(0, 0, 20, 0)
            ItemsGridView.Columns(1).Width = 642
            CalculateUntaxedSummary()
        End If
        If TypeComboBox.SelectedItem.ToString = "GST" Then
            ' GST takes the taxed layout only when _rowIndex is 0 or 1. Cess and item-tax entry
            ' are enabled only when the matching DashboardForm flags are set.
            If _rowIndex = 1 OrElse _rowIndex = 0 Then
                If My.Forms.DashboardForm.GstCessEnabled = True Then
                    CessBox.Enabled = True
                End If
                If My.Forms.DashboardForm.ItemTaxEditable = True Then
                    ItemTaxBox.Enabled = True
                End If
                If Trim(ItemTextBox.Text) <> "" Then
                    ' Element 2 of the returned rates is shown as the tax for the item currently
                    ' typed.
                    Dim taxRates() As String = BillingData.GetProductTaxRatesByName(Trim(ItemTextBox.Text))
                    ItemTaxBox.Text = taxRates(2)
                End If
                ItemsGridView.Columns(9).Visible = True
                ItemsGridView.Columns(10).Visible = True
                ItemsGridView.Columns(11).Visible = True
                ItemsGridView.Columns(14).Visible = True
                ItemsGridView.Columns(13).HeaderText = "Amt. Bef. Tax"
                ItemsGridView.Columns(13).DefaultCellStyle.Padding = New Padding(0, 0, 0, 0)
                ItemsGridView.Columns(1).Width = 321
                CalculateGstSummary()
            Else
                CessBox.Enabled = False
                CessBox.TabStop = False
                CessBox.Text = ""
                ItemTaxBox.Enabled = False
                ItemTaxBox.TabStop = False
                ItemTaxBox.Text = ""
                ' Any other _rowIndex under GST hides columns 7 and 8 instead and sums the bill as
                ' untaxed.
                ItemsGridView.Columns(7).Visible = False
                ItemsGridView.Columns(8).Visible = False
                ItemsGridView.Columns(1).Width = 388
                CalculateUntaxedSummary()
            End If
        End If
        If BillToComboBox.SelectedItem = "Cash A/c" Then
            ' The amount paid follows the grand total on a new document or an unchanged one, so a
            ' saved bill that has been edited keeps the typed amount.
            If (_documentNumber = String.Empty) Then
                AmountPaidBox.Text = GrandTotal.ToString
            ElseIf IsDirty = False Then
                AmountPaidBox.Text = GrandTotal.ToString
            End If
        End If
        UpdateBalanceLabel()
        RecalculateRows()
    End Sub

    Private Sub RecalculateRows()
        Dim i As Integer = 0
        Dim finalSalePrice As Decimal = 0
        Dim netPrice As Decimal = 0
        Dim taxValue As Decimal = 0
        Dim amount As Decimal = 0

        ' i advances alongside the For Each, so each write goes to the row being read.
        For Each row As DataRow In _itemsTable.Rows
            finalSalePrice = row("FinalSalePrice")
            taxValue = Val(row("IGSTRate"))
            If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                netPrice = finalSalePrice
                _itemsTable.Rows(i)("TaxAmt") = 0
            End If
            If TypeComboBox.SelectedItem.ToString = "GST" Then
                If _rowIndex = 1 OrElse _rowIndex = 0 Then
                    ' Example: FinalSalePrice 100, IGSTRate 18 and UIQty 2 give tax 18 per unit,
                    ' NetPrice 118, TaxAmt 36 and AmtAfterTax 236.
                    taxValue = finalSalePrice * taxValue / 100
                    netPrice = finalSalePrice + taxValue
                    _itemsTable.Rows(i)("TaxAmt") = Math.Round(taxValue * Val(row("UIQty")), 2)
                Else
                    netPrice = finalSalePrice
                    _itemsTable.Rows(i)("TaxAmt") = 0
                End If
            End If
            _itemsTable.Rows(i)("NetPrice") = Math.Round(netPrice, 2)
            ' A null DiscountPercent leaves DiscountinAmt as it was, while an empty one clears it
            ' to DBNull.
            If row("DiscountPercent") Is DBNull.Value = False Then
                If row("DiscountPercent").ToString = "" = False Then
                    ' The discount is based on SalePrice, not FinalSalePrice. It is written only
                    ' when not negative, so a zero percent clears the earlier DiscountinAmt to 0.
                    amount = Val(row("SalePrice")) * Val(row("DiscountPercent")) / 100
                    If amount >= 0 Then
                        amount = amount * Val(row("UIQty"))
                        _itemsTable.Rows(i)("DiscountinAmt") = Math.Round(amount, 2)
                    End If
                Else
                    _itemsTable.Rows(i)("DiscountinAmt") = DBNull.Value
                End If
            End If
            amount = netPrice * Val(row("UIQty"))
            _itemsTable.Rows(i)("AmtAfterTax") = Math.Round(amount, 2)

            ' A missing or blank HSN is looked up by ItemId; an existing code is kept.
            If row("HSN") Is DBNull.Value Then
                _itemsTable.Rows(i)("HSN") = AppUtilities.GetProductHsn(row("ItemId").ToString)
            ElseIf row("HSN").ToString = "" Then
                _itemsTable.Rows(i)("HSN") = AppUtilities.GetProductHsn(row("ItemId").ToString)
            End If
            i = i + 1
        Next
        i = 0
    End Sub
End Class
