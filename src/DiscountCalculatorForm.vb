' A small dialog that takes an amount and hands it to whichever document form opened it, which
' then works out a discount from it. On load it takes a one-shot tag from
' DashboardForm.DocumentNumber, and OK uses that tag to pick which form's method gets the trimmed
' amount. The opener must set the tag before the dialog loads. AmountBox accepts only digits, one
' decimal point and at most two decimal places.
Imports System.Windows.Forms

Public Class DiscountCalculatorForm
    Dim form As String = String.Empty

    Private Sub DiscountCalculatorForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The tag is cleared right after it is read so that a later dialog cannot pick up a stale
        ' value.
        form = DashboardForm.DocumentNumber
        DashboardForm.DocumentNumber = String.Empty
        CurrencyLabel.Text = Defaults.CurrencySymbol
    End Sub

    Private Sub DiscountCalculatorForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            OkButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            CancelButton.PerformClick()
            e.Handled = True
        End If

    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' The tag must match a case exactly. Any other value, including an empty one, sends
        ' nothing, but the dialog still closes.
        Select Case form
            Case "Invoice"
                InvoiceForm2.UpdateDiscountPercent(Trim(AmountBox.Text))
            Case "Invoice Particular Edit"
                InvoiceParticularsEditForm.SupplyDiscountFromCalc(Trim(AmountBox.Text))

            Case "One Click Sale"
                SaleInvoiceForm.ComputeDiscountPercent(Trim(AmountBox.Text))

            Case "Quotation"
                QuotationForm.UpdateDiscountPercent(Trim(AmountBox.Text))

            Case "Quotation Particular Edit"
                QuotationParticularsEditForm.ApplyDiscountFromSalePrice(Trim(AmountBox.Text))

            Case "Proforma Invoice"
                ProformaInvoiceForm.UpdateDiscountPercent(Trim(AmountBox.Text))

            Case "Proforma Invoice Particular Edit"
                ProformaParticularForm.UpdateDiscountFromSalePrice(Trim(AmountBox.Text))

            Case "Delivery Note"
                DeliveryNoteForm.UpdateDiscountPercent(Trim(AmountBox.Text))

            Case "Delivery Note Particular Edit"
                EditDeliveryChallanParticularsForm.ApplyDiscountFromAmount(Trim(AmountBox.Text))

            Case "Sale Return"
                SaleReturnForm.UpdateDiscountPercent(Trim(AmountBox.Text))

            Case "Sale Return Particular Edit"
                SaleReturnParticularsForm.ComputeDiscountFromAmount(Trim(AmountBox.Text))

            Case "Sale Order"
                SaleOrderForm.CalculateDiscountPercent(Trim(AmountBox.Text))

            Case "Sale Order Particular Edit"
                EditSaleOrderParticularsForm.UpdateDiscountFromSalePrice(Trim(AmountBox.Text))
        End Select
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub AmountBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            ' Chr(Keys.Delete) is character code 46, which is '.', so the decimal point is the one
            ' printable non-digit that gets past this check.
            If e.KeyChar <> Chr(Keys.Delete) And e.KeyChar <> Chr(Keys.Delete) Then
                e.Handled = True
            End If
            ' This blocks a second decimal point.
            If AmountBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

        End If
        If AmountBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) Then
            Dim position, length As Integer
            position = AmountBox.Text.IndexOf(".")
            ' The length counts the point and everything after it. For "12.50", the point is at
            ' position 2 and 5 - 2 = 3, so a third decimal digit typed after the point is
            ' rejected.
            length = AmountBox.Text.Length - position
            If AmountBox.SelectionStart > AmountBox.Text.IndexOf(".") Then If length = 3 Then e.Handled = True
        End If
    End Sub

    Private Sub CloseLabel_Click(sender As Object, e As EventArgs) Handles CloseLabel.Click
        Close()
    End Sub


End Class
