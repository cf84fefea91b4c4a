' Lets the user change the rate and quantity of one order line held in BillingForm3._orderItems,
' at row index BillingForm3.OrderCount, using an on-screen keypad or the keyboard. LoadData copies
' that row into the text boxes on load. Keypad buttons go through AddDigit to whichever box
' CurrentTextBox names, and that value follows the focus. Update validates the input, pads amounts
' to two decimals and writes them back into the same row. For Dine-in orders it also updates
' TableHoldRegister for _tableId inside a transaction, then closes the form.
Imports System.Data.SqlServerCe

Partial Public Class EditRestroItemForm
    Dim conFile As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' The connection is created with the form but opened only in the Dine-in branch of the update,
    ''' and it is closed on every exit from that branch.
    ''' </summary>
    Dim CN As New SqlCeConnection(conFile)
    ''' <summary>
    ''' Holds "Rate" or "Quantity", and the keypad handlers compare against exactly these strings,
    ''' so any other value makes every keypad button do nothing.
    ''' </summary>
    Dim CurrentTextBox As String = String.Empty
    ''' <summary>
    ''' ItemId and ItemName are filled by LoadData and used to look up tax data and match the
    ''' TableHoldRegister row; ItemQty is overwritten with the typed quantity on update.
    ''' </summary>
    Dim ItemId As String = String.Empty
    Dim ItemName As String = String.Empty
    Dim ItemQty As String = String.Empty
    ''' <summary>
    ''' The caller sets these before showing the form: the theme flag is read on Load, the other two
    ''' only when Update is clicked.
    ''' </summary>
    Friend _isDarkTheme As Boolean = False
    Friend _tableId As String = String.Empty
    Friend _orderType As String = String.Empty
    Private Sub frmeditrestroitem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        CurrencyLabel.Text = Defaults.CurrencySymbol

        'Focus on rate textbox
        CurrentTextBox = "Rate"
        ' CurrentTextBox is set before LoadData so keypad presses go to the rate even before the
        ' Shown handler moves focus there.
        LoadData()

        If _isDarkTheme = True Then
            Me.BackColor = Color.DarkGray
            CurrencyLabel.BackColor = Color.FromArgb(8, 53, 81)
            UpdateButton.BackColor = Color.FromArgb(8, 53, 81)
            Digit2Button.BackColor = Color.FromArgb(8, 53, 81)
            Digit1Button.BackColor = Color.FromArgb(8, 53, 81)
            Digit3Button.BackColor = Color.FromArgb(8, 53, 81)
            Digit4Button.BackColor = Color.FromArgb(8, 53, 81)
            Digit5Button.BackColor = Color.FromArgb(8, 53, 81)
            Digit6Button.BackColor = Color.FromArgb(8, 53, 81)
            Digit7Button.BackColor = Color.FromArgb(8, 53, 81)
            Digit8Button.BackColor = Color.FromArgb(8, 53, 81)
            Digit9Button.BackColor = Color.FromArgb(8, 53, 81)
            Digit0Button.BackColor = Color.FromArgb(8, 53, 81)
            DotButton.BackColor = Color.FromArgb(8, 53, 81)
            BackspaceButton.BackColor = Color.FromArgb(8, 53, 81)

            ' In the dark theme the other buttons turn dark blue, while Cancel alone gets silver.
            CancelButton.BackColor = Color.Silver

        End If
    End Sub
    Private Sub frmeditrestroitem_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set in Shown rather than Load because a control cannot take focus before the
        ' form is visible; the GotFocus handler then sets CurrentTextBox to "Rate" again.
        RateTextBox.Focus()
    End Sub
    Private Sub LoadData()
        ' OrderCount must be a valid row index into _orderItems, or each of these lookups throws.
        ItemId = BillingForm3._orderItems.Rows(BillingForm3.OrderCount).Item("ItemId").ToString
        ItemName = BillingForm3._orderItems.Rows(BillingForm3.OrderCount).Item("ItemName").ToString
        ItemQty = BillingForm3._orderItems.Rows(BillingForm3.OrderCount).Item("Qty").ToString
        QuantityTextBox.Text = BillingForm3._orderItems.Rows(BillingForm3.OrderCount).Item("Qty").ToString

        Me.Text = BillingForm3._orderItems.Rows(BillingForm3.OrderCount).Item("ItemName").ToString
        ' Val reads only the leading numeric part, so a non-numeric SalePrice shows as zero, for
        ' example "abc" gives 0.
        RateTextBox.Text = AppUtilities.FormatAmount(CDec(Val(BillingForm3._orderItems.Rows(BillingForm3.OrderCount).Item("SalePrice").ToString)))
    End Sub

    Private Sub txtrate_GotFocus(sender As Object, e As EventArgs) Handles RateTextBox.GotFocus
        CurrentTextBox = "Rate"
    End Sub

    Private Sub txtQty_GotFocus(sender As Object, e As EventArgs) Handles QuantityTextBox.GotFocus
        CurrentTextBox = "Quantity"
    End Sub

    ''' <summary>
    ''' The length test runs before the append, so a box of 10 characters still accepts one more,
    ''' giving at most 11.
    ''' </summary>
    Private Sub AddDigit(ByVal Digit As String)

        Select Case CurrentTextBox

            Case "Rate"

                'Validate the length
                If Len(Trim(RateTextBox.Text)) <= 10 Then

                    'Then enter the value
                    RateTextBox.Text = RateTextBox.Text & Digit
                    RateTextBox.Focus()

                End If

            Case "Quantity"

                ' Quantity gets digits but never a dot, because the dot, backspace and clear
                ' buttons act only on the rate.
                If Len(Trim(QuantityTextBox.Text)) <= 10 Then
                    QuantityTextBox.Text = QuantityTextBox.Text & Digit
                    QuantityTextBox.Focus()
                End If

        End Select
    End Sub
    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles Digit1Button.Click

        AddDigit("1")

    End Sub

    Private Sub btn2_Click(sender As Object, e As EventArgs) Handles Digit2Button.Click
        AddDigit("2")
    End Sub

    Private Sub btn3_Click(sender As Object, e As EventArgs) Handles Digit3Button.Click
        AddDigit("3")
    End Sub

    Private Sub btn4_Click(sender As Object, e As EventArgs) Handles Digit4Button.Click
        AddDigit("4")
    End Sub

    Private Sub btn5_Click(sender As Object, e As EventArgs) Handles Digit5Button.Click
        AddDigit("5")
    End Sub

    Private Sub btn6_Click(sender As Object, e As EventArgs) Handles Digit6Button.Click
        AddDigit("6")
    End Sub

    Private Sub btn7_Click(sender As Object, e As EventArgs) Handles Digit7Button.Click
        AddDigit("7")
    End Sub

    Private Sub btn8_Click(sender As Object, e As EventArgs) Handles Digit8Button.Click
        AddDigit("8")

    End Sub

    Private Sub btn9_Click(sender As Object, e As EventArgs) Handles Digit9Button.Click
        AddDigit("9")
    End Sub

    Private Sub btn0_Click(sender As Object, e As EventArgs) Handles Digit0Button.Click
        AddDigit("0")
    End Sub

    Private Sub btndot_Click(sender As Object, e As EventArgs) Handles DotButton.Click

        Select Case CurrentTextBox

            Case "Rate"

                ' Only one decimal point is allowed, and the keypad does not cap decimal places
                ' the way typing does.
                If Len(Trim(RateTextBox.Text)) <= 10 AndAlso Not RateTextBox.Text.Contains(".") Then

                    RateTextBox.Text = RateTextBox.Text & "."

                    RateTextBox.Focus()

                End If

        End Select

    End Sub

    Private Sub btnclear_Click(sender As Object, e As EventArgs) Handles BackspaceButton.Click

        Select Case CurrentTextBox

            Case "Rate"
                ' With Quantity active, backspace does nothing, so the quantity can only be
                ' shortened from the keyboard.
                If Len(Trim(RateTextBox.Text)) > 0 Then

                    RateTextBox.Text = RateTextBox.Text.Remove(RateTextBox.Text.Length - 1, 1)
                    RateTextBox.Focus()
                End If

        End Select

    End Sub

    Private Sub btnempty_Click(sender As Object, e As EventArgs) Handles ClearButton.Click

        Select Case CurrentTextBox

            Case "Rate"

                ' Like backspace, clear acts only when the rate box is current.
                RateTextBox.Text = ""
                RateTextBox.Focus()

        End Select
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

#Region "Update"
    Private Sub btnupdate_Click(sender As Object, e As EventArgs) Handles UpdateButton.Click

        'Validate the Values
        ItemQty = Trim(QuantityTextBox.Text)
        Dim SalePrice As String = Trim(RateTextBox.Text)
        Dim TotalPrice As String = String.Empty

        ' A zero rate passes but a negative or empty one fails, and the quantity must be above
        ' zero; Val returns 0 for non-numeric text, so "abc" fails as a quantity.
        If SalePrice = "" OrElse Val(SalePrice) < 0 OrElse ItemQty = "" OrElse Val(ItemQty) <= 0 Then

            ' Each icon is set on its own, so both errors can show at once, and a field that is
            ' now valid has its icon hidden.
            If SalePrice = "" OrElse Val(SalePrice) < 0 Then
                SalePriceErrorIcon.Visible = True
            Else
                SalePriceErrorIcon.Visible = False
            End If

            If ItemQty = "" OrElse Val(ItemQty) <= 0 Then
                QuantityErrorIcon.Visible = True
            Else
                QuantityErrorIcon.Visible = False
            End If
            Exit Sub
        Else

            SalePriceErrorIcon.Visible = False

            QuantityErrorIcon.Visible = False

        End If

        'update item details

        Dim ItemClass As String
        Dim TaxGroupId As String = String.Empty
        Dim TaxGroupName As String = String.Empty
        Dim TaxGroupPer As String = String.Empty

        ItemClass = BillingData.GetProductTypeByName(ItemName)
        BillingData.GetProductType(ItemId)
        ' Elements 0 to 2 are read, so the returned array needs at least three entries or this
        ' throws.
        Dim _ReturnTaxGrp As String() = BillingData.GetProductTaxRatesByName(ItemName)
        TaxGroupId = _ReturnTaxGrp(0)
        TaxGroupName = _ReturnTaxGrp(1)
        TaxGroupPer = _ReturnTaxGrp(2)

        Dim OrgSalePrice As String = String.Empty
        ' OrgSalePrice keeps the trimmed text as typed, before the padding below.
        OrgSalePrice = SalePrice

        '' Calculate Total
        TotalPrice = CStr(CDec(Val(SalePrice) * Val(ItemQty)))

        ' Pads the total to two decimals: rate 12.5 and quantity 3 give "37.5", whose length 4
        ' equals the dot index 2 plus 2, so it becomes "37.50"; 36 becomes "36.00".
        If TotalPrice.Contains(".") AndAlso TotalPrice.Length = TotalPrice.IndexOf(".") + 2 Then
            TotalPrice &= "0"
        End If
        If Not TotalPrice.Contains(".") Then
            TotalPrice &= ".00"
        End If

        ' The same padding applies to the rate: "12" becomes "12.00" and "12.5" becomes "12.50",
        ' while "12." keeps its trailing dot.
        If SalePrice.Contains(".") AndAlso SalePrice.Length = SalePrice.IndexOf(".") + 2 Then
            SalePrice &= "0"
        End If
        If Not SalePrice.Contains(".") Then
            SalePrice &= ".00"
        End If

        ' These row writes come before the database step, so they remain even if the Dine-in
        ' update below fails.
        BillingForm3._orderItems.Rows(BillingForm3.OrderCount).Item("SalePrice") = SalePrice
        BillingForm3._orderItems.Rows(BillingForm3.OrderCount).Item("OrgSalePrice") = OrgSalePrice
        BillingForm3._orderItems.Rows(BillingForm3.OrderCount).Item("TotalPrice") = TotalPrice
        BillingForm3._orderItems.Rows(BillingForm3.OrderCount).Item("Qty") = ItemQty
        ' Only the exact string "Dine-in" reaches the database; other order types change only the
        ' in-memory row.
        If _orderType = "Dine-in" Then
            CN.Open()
            Dim tra1 As SqlCeTransaction = CN.BeginTransaction()
            Dim CS As String = String.Empty
            ' Matches on table and item alone, so every held row for that item on that table
            ' receives the same values.
            CS = "UPDATE TableHoldRegister SET Qty = @Qty, SalePrice = @SalePrice, TotalPrice = @TotalPrice WHERE TableId = @TableId and ItemId = @ItemId"
            Using CMD As SqlCeCommand = New SqlCeCommand()
                With CMD
                    .Transaction = tra1
                    .Connection = CN
                    .CommandType = CommandType.Text
                    .CommandText = CS
                    .Parameters.AddWithValue("@Qty", ItemQty)
                    ' Val, Format "0.00" and CDec normalise the text before FormatAmount, so
                    ' "12.5" is stored formatted from 12.50.
                    .Parameters.AddWithValue("@SalePrice", AppUtilities.FormatAmount(CDec(Format(Val(SalePrice), "0.00"))))
                    .Parameters.AddWithValue("@TotalPrice", AppUtilities.FormatAmount(CDec(Format(Val(TotalPrice), "0.00"))))
                    .Parameters.AddWithValue("@TableId", _tableId)
                    .Parameters.AddWithValue("@ItemId", ItemId)
                    Try
                        ' On failure the transaction is rolled back, the connection closed, the
                        ' first 250 characters of the exception logged and an error shown. Exit
                        ' Sub leaves the form open so the user can try again.
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tra1.Rollback()
                        Catch ex1 As Exception
                            If CN.State = ConnectionState.Open Then CN.Close()
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Restro Edit 0 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If CN.State = ConnectionState.Open Then CN.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Restro Edit")
                        Exit Sub
                    End Try
                End With
            End Using
            ' Commit is reached only when ExecuteNonQuery succeeded, because every failure path
            ' above exits first.
            tra1.Commit(CommitMode.Immediate)
            If CN.State = ConnectionState.Open Then CN.Close()
        End If

        ' Closing happens after a successful database update and also for non-Dine-in orders.
        Me.Close()

    End Sub

    Private Sub RateTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles RateTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the rate box runs the same validation and update as clicking the button.
            UpdateButton.PerformClick()
        End If
    End Sub

#End Region

#Region "KeyEnter and Esc"
    Private Sub frmedititem_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without saving, so neither the row nor the database changes.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Qty"
    Private Sub txtqty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        ' Only digits and control characters such as backspace get through, so a quantity cannot
        ' be typed with a dot or minus sign.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Rate"
    Private Sub txtRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RateTextBox.KeyPress
        ' Typing allows digits, control keys and a dot; the checks below limit the dot and the
        ' decimal places.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        Else
            ' A second dot is rejected once the text already has one.
            If RateTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If RateTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                ' st counts from the dot to the end of the text, not from the caret, so "12.55"
                ' gives st 3 and still takes a digit, while "12.555" gives 4 and blocks more. This
                ' allows at most three decimals.
                Dim st = RateTextBox.Text.Length - RateTextBox.Text.IndexOf(".")
                If st = 4 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

#End Region

End Class
