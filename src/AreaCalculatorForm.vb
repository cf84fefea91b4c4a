''' <summary>
''' Collects a width, height, quantity and a description flag, then passes them as trimmed text to a
''' method on whichever form opened it. On load it takes the routing tag the opener left in
''' DashboardForm.DocumentNumber and clears that field. OkButton_Click picks the receiving form by
''' the tag and then closes the form. The width and height boxes accept only digits with one dot and
''' at most two decimals. In the form's KeyDown handler, Enter submits and Escape closes.
''' </summary>
Public Class AreaCalculatorForm

    ''' <summary>
    ''' Holds the routing tag captured on load. If it is empty or matches no Case, OK just closes
    ''' the form without sending anything.
    ''' </summary>
    Dim stxt As String = String.Empty

    Private Sub AreaCalculatorForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The opener stores its document tag in DashboardForm.DocumentNumber before showing this
        ' form; OkButton_Click routes the values by this tag.
        stxt = My.Forms.DashboardForm.DocumentNumber
        ' Clearing the shared field after reading it keeps a tag set for one opening from carrying
        ' over to a later one.
        My.Forms.DashboardForm.DocumentNumber = String.Empty
        WidthTextBox.Focus()
    End Sub

    Private Sub AreaCalculatorForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter goes through PerformClick, so OkButton_Click stays the only place values are sent.
        ' Exit Sub stops the Escape check from running.
        If e.KeyCode = Keys.Enter Then OkButton.PerformClick() : e.Handled = True : Exit Sub
        If e.KeyCode = Keys.Escape Then Me.Close() : e.Handled = True
    End Sub

    Private Sub HeightTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles HeightTextBox.KeyPress
        ' Only digits, control keys such as Backspace, and the dot get through. Any other key is
        ' suppressed here.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True : Exit Sub
        If HeightTextBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
        ' A digit typed after the dot is rejected once two decimals exist. For "12.34" the length
        ' is 5 and the dot index is 2, and 5 - 2 = 3 blocks the key. For "12.3" the result is 2,
        ' so the key is allowed. Digits typed before the dot are not limited.
        If HeightTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso HeightTextBox.SelectionStart > HeightTextBox.Text.IndexOf(".") Then
            If HeightTextBox.Text.Length - HeightTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same digit, single-dot and two-decimal rules as HeightTextBox_KeyPress.
    ''' </summary>
    Private Sub WidthTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles WidthTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True : Exit Sub
        If WidthTextBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
        If WidthTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso WidthTextBox.SelectionStart > WidthTextBox.Text.IndexOf(".") Then
            If WidthTextBox.Text.Length - WidthTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub CloseLabel_Click(sender As Object, e As EventArgs) Handles CloseLabel.Click
        Me.Close()
    End Sub

    Private Sub QuantityTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        ' Quantity gets only the character filter, so repeated dots and any number of decimals can
        ' still be typed.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' Each case calls a method on the target form's default instance with the trimmed width,
        ' height and quantity text plus the checkbox state. The text is passed unparsed.
        Select Case stxt
            Case "Invoice"
                My.Forms.InvoiceForm2.UpdateAreaAndDimension(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "Invoice Particular Edit"
                My.Forms.InvoiceParticularsEditForm.SupplyQtyFromAreaCalc(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "Invoice Pro"
                My.Forms.InvoiceForm.UpdateDimensionLabel(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "Invoice Pro Particular Edit"
                My.Forms.ItemParticularsForm.CalculateAreaQty(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "One Click Sale"
                My.Forms.SaleInvoiceForm.UpdateDimensionSummary(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "Quotation"
                My.Forms.QuotationForm.UpdateSizeAndTotal(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "Quotation Particular Edit"
                My.Forms.QuotationParticularsEditForm.ApplyAreaCalculation(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "Proforma Invoice"
                My.Forms.ProformaInvoiceForm.UpdateAreaResult(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "Proforma Invoice Particular Edit"
                My.Forms.ProformaParticularForm.ApplyAreaDimensions(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "Delivery Note"
                My.Forms.DeliveryNoteForm.UpdateDimensionsText(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "Delivery Note Particular Edit"
                My.Forms.EditDeliveryChallanParticularsForm.ApplyAreaDimensions(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "Sale Order"
                My.Forms.SaleOrderForm.UpdateDimensionText(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
            Case "Sale Order Particular Edit"
                My.Forms.EditSaleOrderParticularsForm.ApplyDimensionQuantity(Trim(WidthTextBox.Text), Trim(HeightTextBox.Text), Trim(QuantityTextBox.Text), CreateDescriptionCheckBox.Checked)
        End Select
        ' Runs whether or not a case matched.
        Me.Close()
    End Sub

    Private Sub CalcButton_Click(sender As Object, e As EventArgs) Handles CalcButton.Click
        ' Starts the system calculator as a separate process. Nothing is read back from it.
        Process.Start("calc.exe")
    End Sub

End Class
