' Lets a square-unit line item take its quantity from an area calculation. Leaving the unit box
' shows the calculator link only for square units. Clicking it records the item text and "Proforma
' Invoice" on DashboardForm, then opens AreaCalculatorForm modally, owned by this form.
' UpdateAreaResult writes length × breadth × quantity into the quantity box and can fill a size
' description.
Partial Public Class ProformaInvoiceForm
    Inherits System.Windows.Forms.Form

    Private Sub UpdateSquareUnitVisibility(sender As Object, e As EventArgs) Handles UomComboBox.Leave
        ' The match is exact and case-sensitive, so "sqm" or a padded value hides the link.
        If UomComboBox.Text = "SQY" OrElse UomComboBox.Text = "SQM" OrElse UomComboBox.Text = "SQF" OrElse UomComboBox.Text = "SQFT" OrElse UomComboBox.Text = "SQ FT" Then
            AreaCalculatorLink.Visible = True
        Else
            AreaCalculatorLink.Visible = False
        End If
    End Sub

    Private Sub AreaCalculatorLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AreaCalculatorLink.LinkClicked
        My.Forms.DashboardForm.DocumentType = Trim(ItemTextBox.Text)
        My.Forms.DashboardForm.DocumentNumber = "Proforma Invoice"
        Dim calculator As New AreaCalculatorForm
        calculator.ShowDialog(Me)
    End Sub

    Friend Sub UpdateAreaResult(ByVal length As String, ByVal breadth As String, ByVal quantity As String, ByVal describe As Boolean)
        ' Only length and breadth are checked for blanks; Val turns a blank or non-numeric
        ' quantity into 0, giving 0, while 2.5, 4 and 3 give 30.
        If Trim(length) <> "" And Trim(breadth) <> "" Then
            QuantityTextBox.Text = AppUtilities.FormatAmount(CDec(Math.Round(Val(length) * Val(breadth) * Val(quantity), 2)))
            If describe Then
                Select Case UomComboBox.Text
                    Case "SQF"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + length + " FT x " + breadth + " FT   Quantity : " + quantity
                    Case "SQY"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + length + " YARD x " + breadth + " YARD   Quantity : " + quantity
                    Case "SQM"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + length + " METRE x " + breadth + " METRE   Quantity : " + quantity
                    ' SQFT and SQ FT show the link but land here, so their description has no unit
                    ' word.
                    Case Else
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + length + " x " + breadth + "   Quantity : " + quantity
                End Select
            Else
                ProductDescriptionTextBox.Text = ""
            End If
            QuantityTextBox.Focus()
        End If
    End Sub

End Class
