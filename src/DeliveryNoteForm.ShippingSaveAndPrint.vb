' Shows, hides and resets the shipping charge controls according to the shipping checkbox and the
' type selection, keeps ShippingCharge in step with the amount box, and sends both Save and Print
' through SaveDeliveryNote with a mode string. Clearing the amount box raises its TextChanged
' handler, so ShippingCharge drops to zero whenever shipping is switched off. Each visibility
' change ends with ApplyTaxColumns.
Partial Public Class DeliveryNoteForm
    Inherits System.Windows.Forms.Form

    Private Sub UpdateFieldVisibility(sender As Object, e As EventArgs) Handles ShippingCheckBox.CheckedChanged


        If ShippingCheckBox.Checked Then
            ' A SelectedIndex outside 0 to 2, such as -1 when nothing is selected, changes no
            ' control but still reaches ApplyTaxColumns.
            Select Case TypeComboBox.SelectedIndex
                Case 0
                    ShippingCurrencyLabel.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ' Clearing the box fires CaptureAmount, which sets ShippingCharge to 0 and,
                    ' since the box is checked, runs ApplyTaxColumns before the call below.
                    ShippingAmountTextBox.Text = ""
                    ShippingTaxComboBox.Text = ""


                    ShippingTaxComboBox.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorPictureBox.Visible = False
                    ShippingErrorPictureBox.Visible = False

                    ShippingAmountLabel.Visible = True
                Case 1
                    ShippingCurrencyLabel.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxComboBox.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ' Only this type shows the tax selector and keeps the typed amount.
                    ShippingCurrencyLabel.Text = Defaults.CurrencySymbol
                    ShippingErrorPictureBox.Visible = False
                    ShippingAmountLabel.Visible = True

                Case 2
                    ShippingCurrencyLabel.Visible = True
                    ShippingAmountTextBox.Text = ""
                    ShippingAmountTextBox.Visible = True
                    ShippingTaxComboBox.Text = ""

                    ShippingTaxComboBox.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorPictureBox.Visible = False
                    ShippingErrorPictureBox.Visible = False
                    ShippingAmountLabel.Visible = True

            End Select

            ApplyTaxColumns()

        Else
            ShippingAmountLabel.Visible = False

            ShippingAmountTextBox.Visible = False
            ShippingCurrencyLabel.Visible = False
            ShippingAmountTextBox.Text = ""
            ShippingTaxComboBox.Text = ""
            ShippingErrorPictureBox.Visible = False

            ShippingTaxErrorPictureBox.Visible = False
            TaxPercentLabel.Visible = False
            ShippingTaxComboBox.Visible = False


            ApplyTaxColumns()
        End If

    End Sub

    Private Sub CaptureAmount(sender As Object, e As EventArgs) Handles ShippingAmountTextBox.TextChanged

        ' Val reads the leading number and ignores the rest, with a period as the decimal mark:
        ' "12.5kg" gives 12.5 and "abc" or "" gives 0.
        ShippingCharge = Val(ShippingAmountTextBox.Text)

        If ShippingCheckBox.Checked Then
            ApplyTaxColumns()
        End If
    End Sub

    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' Save and Print share one save path and differ only in this mode string.
        SaveDeliveryNote("Save")


    End Sub

    Private Sub OnPrintClick(sender As Object, e As EventArgs) Handles PrintButton.Click

        SaveDeliveryNote("Print")

    End Sub

End Class
