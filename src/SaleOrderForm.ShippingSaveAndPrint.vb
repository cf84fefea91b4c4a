' Keeps the shipping inputs in step with the shipping check box and the client type, and hands
' both the save and the print buttons to one shared SaveSaleOrder routine, which gets a mode
' string. Visibility changes and amount edits both end in ApplyTaxColumnLayout, so the layout is
' redone after every shipping change. The _amount field holds the last parsed shipping amount.
Partial Public Class SaleOrderForm
    Inherits System.Windows.Forms.Form

    Private Sub ApplyModeVisibility(ByVal sender As Object, ByVal e As EventArgs) Handles ShippingCheckBox.CheckedChanged

        If ShippingCheckBox.Checked Then

            ' If SelectedIndex is -1 or above 2, no case matches and only the layout call below
            ' runs.
            Select Case ClientTypeBox.SelectedIndex

                Case 0
                    ShippingCurrencyLabel.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ShippingAmountTextBox.Text = ""
                    ShippingTaxBox.Text = ""
                    ShippingTaxBox.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorIcon.Visible = False
                    ShippingErrorIcon.Visible = False
                    ShippingAmountLabel.Visible = True

                ' Unlike cases 0 and 2, this case keeps any typed amount and tax, shows the tax
                ' box and resets the currency label text.
                Case 1
                    ShippingCurrencyLabel.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxBox.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ShippingCurrencyLabel.Text = Defaults.CurrencySymbol
                    ShippingErrorIcon.Visible = False
                    ShippingAmountLabel.Visible = True

                Case 2
                    ShippingCurrencyLabel.Visible = True
                    ShippingAmountTextBox.Text = ""
                    ShippingAmountTextBox.Visible = True
                    ShippingTaxBox.Text = ""
                    ShippingTaxBox.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorIcon.Visible = False
                    ShippingErrorIcon.Visible = False
                    ShippingAmountLabel.Visible = True

            End Select

            ApplyTaxColumnLayout()
        Else
            ' Clearing the amount text raises TextChanged, so CaptureAmount resets _amount to 0.
            ShippingAmountLabel.Visible = False
            ShippingAmountTextBox.Visible = False
            ShippingCurrencyLabel.Visible = False
            ShippingAmountTextBox.Text = ""
            ShippingTaxBox.Text = ""
            ShippingErrorIcon.Visible = False
            ShippingTaxErrorIcon.Visible = False
            TaxPercentLabel.Visible = False
            ShippingTaxBox.Visible = False
            ApplyTaxColumnLayout()
        End If

    End Sub

    Private Sub CaptureAmount(ByVal sender As Object, ByVal e As EventArgs) Handles ShippingAmountTextBox.TextChanged
        ' Val reads only a leading number and never throws: "12.5abc" gives 12.5, and "" gives 0.
        _amount = Val(ShippingAmountTextBox.Text)
        ' _amount is kept up to date even while shipping is off.
        If ShippingCheckBox.Checked Then
            ApplyTaxColumnLayout()
        End If
    End Sub

    Private Sub HandleSaveClick(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        SaveSaleOrder("Save")
    End Sub

    Private Sub HandlePrintClick(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButton.Click
        SaveSaleOrder("Print")
    End Sub

End Class
