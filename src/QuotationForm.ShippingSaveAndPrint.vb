' Shows or hides the shipping amount and shipping tax controls when the shipping checkbox toggles,
' and keeps the shared shippingAmount field in step with the typed amount. Both handlers finish by
' calling ApplyTaxModeColumns so the tax columns follow each change. Save and Print both go
' through SaveQuotation and differ only in the string they pass.
Partial Public Class QuotationForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleOptionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkShipping.CheckedChanged
        ' CmbType's index picks the layout. Indices 0 and 2 clear and hide the tax combo. Index 1
        ' shows it, sets the currency label from Defaults, and keeps any amount already typed. Any
        ' other index, including -1, changes no control but still reaches ApplyTaxModeColumns.
        If ChkShipping.Checked = True Then
            Select Case CmbType.SelectedIndex
                Case 0
                    LblShippingCurr.Visible = True
                    TxtShippingAmt.Visible = True
                    TxtShippingAmt.Text = ""
                    ShippingTaxCombo.Text = ""
                    ShippingTaxCombo.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorIcon.Visible = False
                    ErrorShipping.Visible = False
                    ShippingAmountLabel.Visible = True

                Case 1
                    LblShippingCurr.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxCombo.Visible = True
                    TxtShippingAmt.Visible = True
                    LblShippingCurr.Text = Defaults.CurrencySymbol
                    ErrorShipping.Visible = False
                    ShippingAmountLabel.Visible = True

                Case 2
                    LblShippingCurr.Visible = True
                    TxtShippingAmt.Text = ""
                    TxtShippingAmt.Visible = True
                    ShippingTaxCombo.Text = ""
                    ShippingTaxCombo.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorIcon.Visible = False
                    ErrorShipping.Visible = False
                    ShippingAmountLabel.Visible = True
            End Select
            ApplyTaxModeColumns()
            Exit Sub
        End If

        ' If the amount box held text, clearing it below fires HandleAmountChanged, which resets
        ' shippingAmount to 0 but skips ApplyTaxModeColumns because the box is unchecked, so the
        ' columns are refreshed here.
        ShippingAmountLabel.Visible = False
        TxtShippingAmt.Visible = False
        LblShippingCurr.Visible = False
        TxtShippingAmt.Text = ""
        ShippingTaxCombo.Text = ""
        ErrorShipping.Visible = False
        ShippingTaxErrorIcon.Visible = False
        TaxPercentLabel.Visible = False
        ShippingTaxCombo.Visible = False

        ApplyTaxModeColumns()
    End Sub

    Private Sub HandleAmountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtShippingAmt.TextChanged
        ' Val takes the leading number and gives 0 for empty or non-numeric text, so "12.5abc"
        ' yields 12.5 and "" yields 0.
        shippingAmount = Val(TxtShippingAmt.Text)
        If ChkShipping.Checked = True Then
            ApplyTaxModeColumns()
        End If
    End Sub

    Private Sub HandleSaveClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        SaveQuotation("Save")
    End Sub

    Private Sub HandlePrintClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        SaveQuotation("Print")
    End Sub
End Class
