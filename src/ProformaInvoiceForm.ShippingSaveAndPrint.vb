' Lets the user add a shipping charge to the invoice and keeps the totals in step with it. Ticking
' or unticking the shipping box shows or hides the amount and tax inputs. The layout chosen
' depends on the selected TypeComboBox index, and the totals are then recalculated through
' ApplyGstColumns. Each edit of the amount box is parsed into a shared field, and totals are
' recalculated only while shipping is ticked. Save and Print both go through SaveInvoice.
Partial Public Class ProformaInvoiceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Always mirrors the current amount box text, because CaptureAmount rewrites it on every
    ''' change, including programmatic clears.
    ''' </summary>
    Private _enteredShippingAmount As Decimal

    Private Sub ApplyOptionVisibility(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShippingCheckBox.CheckedChanged
        If ShippingCheckBox.Checked = True Then
            ' An index outside 0 to 2, such as -1 when nothing is selected, matches no case, so
            ' visibility stays unchanged but totals are still recalculated.
            Select Case TypeComboBox.SelectedIndex
                Case 0
                    ShippingCurrencyLabel.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ' This also resets _enteredShippingAmount to 0 through CaptureAmount.
                    ShippingAmountTextBox.Text = ""
                    ShippingTaxComboBox.Text = ""
                    ShippingTaxComboBox.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorIcon.Visible = False
                    ShippingErrorIcon.Visible = False
                    ShippingAmountLabel.Visible = True
                ' Only this case keeps the previously typed amount and tax text, shows the tax
                ' inputs and sets the currency label from Defaults.CurrencySymbol.
                Case 1
                    ShippingCurrencyLabel.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxComboBox.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ShippingCurrencyLabel.Text = Defaults.CurrencySymbol
                    ShippingErrorIcon.Visible = False
                    ShippingAmountLabel.Visible = True
                Case 2
                    ShippingCurrencyLabel.Visible = True
                    ShippingAmountTextBox.Text = ""
                    ShippingAmountTextBox.Visible = True
                    ShippingTaxComboBox.Text = ""
                    ShippingTaxComboBox.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorIcon.Visible = False
                    ShippingErrorIcon.Visible = False
                    ShippingAmountLabel.Visible = True
            End Select
            ApplyGstColumns()
        Else
            ShippingAmountLabel.Visible = False
            ShippingAmountTextBox.Visible = False
            ShippingCurrencyLabel.Visible = False
            ' Clearing fires CaptureAmount, which resets _enteredShippingAmount to 0 but skips
            ' recalculating while unchecked, so the recalculation below runs with 0.
            ShippingAmountTextBox.Text = ""
            ShippingTaxComboBox.Text = ""
            ShippingErrorIcon.Visible = False
            ShippingTaxErrorIcon.Visible = False
            TaxPercentLabel.Visible = False
            ShippingTaxComboBox.Visible = False
            ApplyGstColumns()
        End If
    End Sub

    Private Sub CaptureAmount(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShippingAmountTextBox.TextChanged
        ' Val reads only the leading number, so "12.5kg" gives 12.5 and "" or "abc" gives 0; CDec
        ' then turns that Double into Decimal.
        _enteredShippingAmount = CDec(Val(ShippingAmountTextBox.Text))
        If ShippingCheckBox.Checked = True Then
            ApplyGstColumns()
        End If
    End Sub

    Private Sub OnSaveClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Save and Print differ only in the mode string passed to SaveInvoice.
        SaveInvoice("Save")
    End Sub

    Private Sub OnPrintClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        SaveInvoice("Print")
    End Sub

End Class
