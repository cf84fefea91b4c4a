' Restricts typing in the shipping and paid amount boxes to digits, control keys and a single
' decimal point, refusing a digit after the point once three decimals exist. Setting e.Handled
' discards the keystroke.
Partial Public Class IndirectExpenseForm
    Inherits System.Windows.Forms.Form

    Private Sub FilterDecimalFirstKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ShippingAmountBox.KeyPress
        ' Control characters such as backspace pass through; any other non-digit except the dot is
        ' discarded.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
            Return
        End If
        If ShippingAmountBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If

        If ShippingAmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If ShippingAmountBox.SelectionStart > ShippingAmountBox.Text.IndexOf(".") Then
                ' Length minus the dot's index is 4 when three digits follow it: "12.345" gives 6
                ' - 2 = 4, so a further digit typed after the dot is refused.
                If ShippingAmountBox.Text.Length - ShippingAmountBox.Text.IndexOf(".") = 4 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub FilterDecimalSecondKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles PaidAmountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
            Return
        End If
        If PaidAmountBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If

        If PaidAmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If PaidAmountBox.SelectionStart > PaidAmountBox.Text.IndexOf(".") Then
                ' Same three-decimal check as the shipping box.
                If PaidAmountBox.Text.Length - PaidAmountBox.Text.IndexOf(".") = 4 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

End Class
