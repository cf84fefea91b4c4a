' Shows a discount picker in which the user chooses a preset percentage or amount from buttons, or
' types a custom value. The choice is returned to the caller through the Friend fields
' _selectedValue (the number as text) and _selectedType ("Percent" or "Amount"), with DialogResult
' set to OK to signal a choice. The caller must assign mamt before the form loads, because the
' load handler uses it to hide amount buttons and the custom-amount handler uses it as the upper
' bound. Escape closes the form without setting OK.
Imports System.Windows.Forms

Public Class DiscountDialog

    ''' <summary>
    ''' Invoice amount that limits amount discounts: every preset at or above it is hidden, and a
    ''' custom amount must be strictly below it.
    ''' </summary>
    Friend mamt As Decimal = 0
    ''' <summary>
    ''' Left empty until a choice is made; the custom handlers copy the textbox text here before any
    ''' validation.
    ''' </summary>
    Friend _selectedValue As String = String.Empty
    Friend _selectedType As String = String.Empty
    Friend _isEnabled As Boolean = True


    Private Sub frmapplydiscount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs on load, so mamt must already be set by this point.
        CurrencySign.Text = Defaults.CurrencySymbol
        allfunc()
    End Sub

    ''' <summary>
    ''' Hides each amount button whose value is not below mamt; for example, mamt = 150 hides 200,
    ''' 500 and 1000 and keeps 5 through 100. mamt = 100 also hides the 100 button, so a preset
    ''' equal to the invoice can never be picked.
    ''' </summary>
    Private Sub allfunc()
        If mamt <= 5 Then Amount5.Visible = False
        If mamt <= 10 Then Amount10.Visible = False
        If mamt <= 20 Then Amount20.Visible = False
        If mamt <= 50 Then Amount50.Visible = False
        If mamt <= 100 Then Amount100.Visible = False
        If mamt <= 200 Then Amount200.Visible = False
        If mamt <= 500 Then Amount500.Visible = False
        If mamt <= 1000 Then Amount1000.Visible = False
    End Sub

    ''' <summary>
    ''' Each percent preset records its fixed value as text, then sets OK before closing so the
    ''' caller sees a choice.
    ''' </summary>
    Private Sub btn5_Click(sender As Object, e As EventArgs) Handles Percent5.Click
        _selectedValue = "5"
        _selectedType = "Percent"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn10_Click(sender As Object, e As EventArgs) Handles Percent10.Click
        _selectedValue = "10"
        _selectedType = "Percent"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn15_Click(sender As Object, e As EventArgs) Handles Percent15.Click
        _selectedValue = "15"
        _selectedType = "Percent"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn20_Click(sender As Object, e As EventArgs) Handles Percent20.Click
        _selectedValue = "20"
        _selectedType = "Percent"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn25_Click(sender As Object, e As EventArgs) Handles Percent25.Click
        _selectedValue = "25"
        _selectedType = "Percent"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn30_Click(sender As Object, e As EventArgs) Handles Percent30.Click
        _selectedValue = "30"
        _selectedType = "Percent"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn40_Click(sender As Object, e As EventArgs) Handles Percent40.Click
        _selectedValue = "40"
        _selectedType = "Percent"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn60_Click(sender As Object, e As EventArgs) Handles Percent60.Click
        _selectedValue = "60"
        _selectedType = "Percent"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys such as Backspace, and at most one dot, limiting the fraction
    ''' to two places. The dot check does not exit, but a dot cannot reach the last test because
    ''' that test requires a digit.
    ''' </summary>
    Private Sub txtcustom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CustomPercent.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If (CustomPercent.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If
        ' This blocks a third decimal only when the caret is after the dot. For example, "12.5"
        ' has its dot at index 2 and length 4, giving 2, so a digit is allowed; "12.50" gives 5 −
        ' 2 = 3, so a digit is blocked. Digits typed before the dot still go in.
        If CustomPercent.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True AndAlso CustomPercent.SelectionStart > CustomPercent.Text.IndexOf(".") AndAlso CustomPercent.Text.Length - CustomPercent.Text.IndexOf(".") = 3 Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub btnapply_Click(sender As Object, e As EventArgs) Handles ApplyPercent.Click
        ' The text is taken as typed, with no parse or range check here.
        _selectedValue = Trim(CustomPercent.Text)
        _selectedType = "Percent"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmapplydiscount_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Closing without setting DialogResult leaves it short of OK, so the caller can treat this
        ' as a cancel.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter as the custom-percent box: digits, one dot, and at most two decimals.
    ''' </summary>
    Private Sub txtcustomamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CustomAmount.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If (CustomAmount.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If
        If CustomAmount.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True AndAlso CustomAmount.SelectionStart > CustomAmount.Text.IndexOf(".") AndAlso CustomAmount.Text.Length - CustomAmount.Text.IndexOf(".") = 3 Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' These handlers can be reached only when allfunc left the button visible, meaning its value
    ''' is below mamt.
    ''' </summary>
    Private Sub btnamt5_Click(sender As Object, e As EventArgs) Handles Amount5.Click
        _selectedValue = "5"
        _selectedType = "Amount"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnamt10_Click(sender As Object, e As EventArgs) Handles Amount10.Click
        _selectedValue = "10"
        _selectedType = "Amount"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnamt20_Click(sender As Object, e As EventArgs) Handles Amount20.Click
        _selectedValue = "20"
        _selectedType = "Amount"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnamt50_Click(sender As Object, e As EventArgs) Handles Amount50.Click
        _selectedValue = "50"
        _selectedType = "Amount"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnamt100_Click(sender As Object, e As EventArgs) Handles Amount100.Click
        _selectedValue = "100"
        _selectedType = "Amount"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnamt200_Click(sender As Object, e As EventArgs) Handles Amount200.Click
        _selectedValue = "200"
        _selectedType = "Amount"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnamt500_Click(sender As Object, e As EventArgs) Handles Amount500.Click
        _selectedValue = "500"
        _selectedType = "Amount"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnamt1000_Click(sender As Object, e As EventArgs) Handles Amount1000.Click
        _selectedValue = "1000"
        _selectedType = "Amount"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnapplydiscountamt_Click(sender As Object, e As EventArgs) Handles ApplyAmount.Click
        _selectedValue = Trim(CustomAmount.Text)

        Dim customAmt As Double
        ' Text that does not parse, including an empty box, returns silently and leaves the dialog
        ' open.
        If Not Double.TryParse(_selectedValue, customAmt) Then Exit Sub
        ' The amount must be strictly less than mamt; with mamt = 150, entering 150 shows the
        ' alert and 149.99 passes.
        If customAmt >= Convert.ToDouble(mamt) Then
            MessageBox.Show("Oops!! Discount amount should be less than invoice amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The type and OK are set only after both checks pass.
        _selectedType = "Amount"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
