''' <summary>
''' Recalculates GST on every edit: the four input handlers all call calculate, which reads the
''' amount, the add/remove mode and either the custom rate or the selected preset rate, then fills
''' the result labels in the currency set by Defaults.CurrencySymbol. The load handler fills the
''' labels with zeros and picks the first entry of each combo box before any calculation can run.
''' The KeyPress handlers limit both text boxes to digits, one dot and two decimal places. Escape
''' returns focus to the dashboard and closes the form.
''' </summary>
Public Class GstCalculatorForm

    Private Sub GstCalculatorForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        CurrencyLabel.Text = Defaults.CurrencySymbol
        AmountValueLabel.Text = Defaults.CurrencySymbol + " 0"
        GstAmountValueLabel.Text = Defaults.CurrencySymbol + " 0"
        NetAmountValueLabel.Text = Defaults.CurrencySymbol + " 0"
        ' Setting SelectedIndex raises SelectedIndexChanged, so the handlers are detached first.
        ' Otherwise calculate would run when TypeComboBox is set, before RateComboBox has a
        ' selection, and would read its empty SelectedItem.
        RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf TypeComboBox_SelectedIndexChanged
        RemoveHandler RateComboBox.SelectedIndexChanged, AddressOf RateComboBox_SelectedIndexChanged
        TypeComboBox.SelectedIndex = 0
        RateComboBox.SelectedIndex = 0
        AddHandler TypeComboBox.SelectedIndexChanged, AddressOf TypeComboBox_SelectedIndexChanged
        AddHandler RateComboBox.SelectedIndexChanged, AddressOf RateComboBox_SelectedIndexChanged
    End Sub

    Private Sub AmountTextBox_TextChanged(sender As Object, e As EventArgs) Handles AmountTextBox.TextChanged
        calculate()
    End Sub
    Private Sub CustomRateTextBox_TextChanged(sender As Object, e As EventArgs) Handles CustomRateTextBox.TextChanged
        calculate()
    End Sub

    Private Sub TypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        calculate()
    End Sub
    Private Sub RateComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RateComboBox.SelectedIndexChanged
        calculate()
    End Sub

    Private Sub calculate()
        ' An empty or zero amount gives 0 for Val, so all money labels reset to zero. The rate
        ' label still shows whichever rate is in effect.
        If Val(Trim(AmountTextBox.Text)) <= 0 Then
            AmountValueLabel.Text = Defaults.CurrencySymbol + " 0"
            GstAmountValueLabel.Text = Defaults.CurrencySymbol + " 0"
            NetAmountValueLabel.Text = Defaults.CurrencySymbol + " 0"
            If Trim(CustomRateTextBox.Text) <> "" Then
                If Val(Trim(CustomRateTextBox.Text)) <= 0 Then
                    GstValueLabel.Text = "0" + " " + "%"
                Else
                    GstValueLabel.Text = CStr(Val(Trim(CustomRateTextBox.Text))) + " " + "%"
                End If
            Else
                GstValueLabel.Text = RateComboBox.SelectedItem.ToString
            End If
            Exit Sub
        End If
        ' A custom rate that is entered but not positive, such as "0" or ".", still shows the
        ' amount. GST and net are shown as zero and the rate as "0 %".
        If Val(Trim(CustomRateTextBox.Text)) <= 0 And Trim(CustomRateTextBox.Text) <> "" Then
            AmountValueLabel.Text = Defaults.CurrencySymbol + " " + Format(CDec(Val(Trim(AmountTextBox.Text))), "0.00")
            GstAmountValueLabel.Text = Defaults.CurrencySymbol + " 0"
            NetAmountValueLabel.Text = Defaults.CurrencySymbol + " 0"
            GstValueLabel.Text = "0" + " " + "%"
            Exit Sub
        End If
        Dim amt As Decimal = Val(Trim(AmountTextBox.Text))
        Dim amttype As String = TypeComboBox.SelectedItem.ToString
        ' The rate is kept as text because a preset entry may already carry a "%" sign. Val later
        ' reads only its leading number, so "18 %" becomes 18.
        Dim rate As String = String.Empty
        If Trim(CustomRateTextBox.Text) <> "" Then
            rate = Val(Trim(CustomRateTextBox.Text))
        Else
            rate = RateComboBox.SelectedItem.ToString
        End If
        AmountValueLabel.Text = Defaults.CurrencySymbol + " " + Format(amt, "0.00")
        ' Custom rates pass through Val and carry no "%", so the sign is added here. Preset text
        ' is shown as it stands.
        If rate.Contains("%") Then
            GstValueLabel.Text = rate
        Else
            GstValueLabel.Text = rate + " " + "%"
        End If
        If amttype = "Add GST" Then
            ' Adding GST: an amount of 100 at 18 gives GST 18 and a net of 118.
            Dim gstvalue As Decimal = amt * Val(rate) / 100
            GstAmountValueLabel.Text = Defaults.CurrencySymbol + " " + Format(gstvalue, "0.00")
            Dim netamt As Decimal = gstvalue + amt
            NetAmountValueLabel.Text = Defaults.CurrencySymbol + " " + Format(netamt, "0.00")
        End If
        If amttype = "Remove GST" Then
            ' Removing GST treats the amount as already including tax. An amount of 118 at 18
            ' gives 100/118 × 118 = 100 before tax, so GST is 18 and net is 100.
            Dim gstvalue As Decimal = 100 + Val(rate)
            gstvalue = 100 / gstvalue
            gstvalue = amt * gstvalue
            gstvalue = amt - gstvalue
            GstAmountValueLabel.Text = Defaults.CurrencySymbol + " " + Format(gstvalue, "0.00")
            Dim netamt As Decimal = amt - gstvalue
            NetAmountValueLabel.Text = Defaults.CurrencySymbol + " " + Format(netamt, "0.00")
        End If
    End Sub


    Private Sub AmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Only digits, control keys such as Backspace, and "." get through. A second dot is
        ' dropped on the next line.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
        ' This blocks a third decimal digit. For "12.34" the length 5 minus the dot index 2 is 3,
        ' so a digit typed after the dot is refused.
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") AndAlso AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub CustomRateTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CustomRateTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If CustomRateTextBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
        If CustomRateTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso CustomRateTextBox.SelectionStart > CustomRateTextBox.Text.IndexOf(".") AndAlso CustomRateTextBox.Text.Length - CustomRateTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub GstCalculatorForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' The dashboard is focused before this form closes, so control goes back to it.
            My.Forms.DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
