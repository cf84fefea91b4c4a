' Handles the payment and reward-points part of the invoice form: keystroke filters for the
' amount, redeem and date controls, a running balance label, and loyalty points earned and
' redeemed. LoadRewardSettings copies AppSettings columns into shared string fields.
' CalculateRewardPoints, RefreshRedeemableAmount, GetClientBalance and OnRedeemPointsChanged later
' read those fields through Val, so it has to run first for its settings to apply.
' RefreshRedeemableAmount puts a client's available points and their money value in _accountNumber
' and _accountName. Typing in the redeem box turns points into a value kept in _cardType, which
' UpdateBalanceLabel subtracts from the grand total. GetClientBalance repeats the points
' calculation without touching any control.
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class InvoiceForm
    Inherits Form

    ''' <summary>
    ''' Only digits, control keys such as Backspace and the decimal point get through, with at most
    ''' two digits after the point. Setting e.Handled drops the keystroke before it reaches the box.
    ''' </summary>
    Private Sub ValidateAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountPaidBox2.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso (e.KeyChar <> ".") Then
            e.Handled = True
            Exit Sub
        End If
        If (AmountPaidBox2.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If
        If (AmountPaidBox2.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True) Then

            ' Only digits typed to the right of an existing point are limited, so digits can still
            ' be inserted before it.
            If AmountPaidBox2.SelectionStart > AmountPaidBox2.Text.IndexOf(".") Then

                ' Example: in "12.34" the point is at index 2 and the length is 5, so 5 - 2 = 3
                ' and another fractional digit is refused. "12.3" gives 2 and is accepted.
                If AmountPaidBox2.Text.Length - AmountPaidBox2.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub OnAmountTextChanged2(sender As Object, e As EventArgs) Handles AmountPaidBox2.TextChanged
        UpdateBalanceLabel()
    End Sub

    ''' <summary>
    ''' Works out what is still owed. Start from the grand total and subtract both paid amounts, the
    ''' redeemed value in _cardType and BalanceDue. Then subtract CreditNoteTotal and add
    ''' DebitNoteTotal. Example: a total of 1000, 600 paid, 50 redeemed and a 100 credit note give
    ''' 1000 - 650 - 100 = 250. With no notes and 1100 paid, bal is -100 and the label reports
    ''' 100.00 over the invoice amount.
    ''' </summary>
    Private Sub UpdateBalanceLabel()

        Dim bal As Decimal = Val(GrandTotal - CDec(Val(AmountPaidBox.Text) + Val(AmountPaidBox2.Text) + Val(_cardType) + BalanceDue))
        bal = bal - CreditNoteTotal
        bal = bal + DebitNoteTotal

        If bal >= 0 Then
            ' The en-IN culture gives Indian digit grouping, so 123456.5 shows as 1,23,456.50.
            BalanceLabel.Text = "Balance : " & Defaults.CurrencySymbol & " " & (bal.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
            BalanceLabel.Visible = True
        End If

        If bal < 0 Then
            BalanceLabel.Text = "Payment entered is " & Defaults.CurrencySymbol & " " & (Val(bal * -1).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))) & " more than the invoice amount."
            BalanceLabel.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Home, End, Up and Down are marked handled on the invoice date picker. The three handlers
    ''' below apply the same filter to the due date picker and both payment date pickers.
    ''' </summary>
    Private Sub BlockHomeEndArrowKeys(sender As Object, e As KeyEventArgs) Handles InvoiceDatePicker.KeyDown
        If (e.KeyCode = Keys.Home) OrElse (e.KeyCode = Keys.End) OrElse (e.KeyCode = Keys.Down) OrElse (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DueDatePicker_KeyDown(sender As Object, e As KeyEventArgs) Handles DueDatePicker.KeyDown
        If (e.KeyCode = Keys.Home) OrElse (e.KeyCode = Keys.End) OrElse (e.KeyCode = Keys.Down) OrElse (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub

    Private Sub PaymentDatePicker_KeyDown(sender As Object, e As KeyEventArgs) Handles PaymentDatePicker.KeyDown
        If (e.KeyCode = Keys.Home) OrElse (e.KeyCode = Keys.End) OrElse (e.KeyCode = Keys.Down) OrElse (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub

    Private Sub PaymentDatePicker2_KeyDown(sender As Object, e As KeyEventArgs) Handles PaymentDatePicker2.KeyDown
        If (e.KeyCode = Keys.Home) OrElse (e.KeyCode = Keys.End) OrElse (e.KeyCode = Keys.Down) OrElse (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub

    Private Sub RunStartupCheck2()

        Dim MQ As New NumericTypes
        MQ.Execute(New Object() {Me}, 849356)

    End Sub

    ''' <summary>
    ''' Reads the first AppSettings row into form fields. It opens and closes _connection itself, so
    ''' the connection must be closed when this is called, because opening an already open
    ''' connection throws.
    ''' </summary>
    Private Sub LoadRewardSettings()

        _connection.Open()

        Dim cmdstring = "Select RewardGeneratePoint, RewardGenerateAmount, RewardMinInvValue, RewardMaxPointsPerInvoice, RewardPointRoundOff, RewardExpirePeriod, RedeemPointValue, RedeemMaxPointPerInvoice, RedeemMinPointPerInvoice, RewardMinPointBalance from AppSettings"

        Dim dataReader As SqlCeDataReader = New SqlCeCommand(cmdstring, _connection).ExecuteReader()

        ' With no row, or with a null column, the matching field keeps its earlier value. Only the
        ' round-off flag is forced to False on null.
        If dataReader.Read() Then
            ' Field names do not match the columns. RewardGeneratePoint goes to _cancelReason,
            ' RewardGenerateAmount to _cancelRemarks, RewardMinInvValue to _billAddress and
            ' RewardMaxPointsPerInvoice to _billCity. RewardPointRoundOff goes to _isGstinValid,
            ' RewardExpirePeriod to _city and RedeemPointValue to _lastItemCode.
            ' RedeemMaxPointPerInvoice goes to _country, RedeemMinPointPerInvoice to
            ' _paymentReference and RewardMinPointBalance to _bankName.
            If dataReader("RewardGeneratePoint") IsNot DBNull.Value Then
                _cancelReason = dataReader("RewardGeneratePoint").ToString
            End If
            If dataReader("RewardGenerateAmount") IsNot DBNull.Value Then
                _cancelRemarks = dataReader("RewardGenerateAmount").ToString
            End If
            If dataReader("RewardMinInvValue") IsNot DBNull.Value Then
                _billAddress = dataReader("RewardMinInvValue").ToString
            End If
            If dataReader("RewardMaxPointsPerInvoice") IsNot DBNull.Value Then
                _billCity = dataReader("RewardMaxPointsPerInvoice").ToString
            End If
            If dataReader("RewardPointRoundOff") IsNot DBNull.Value Then
                If CBool(dataReader("RewardPointRoundOff")) Then
                    _isGstinValid = True
                Else
                    _isGstinValid = False
                End If
            Else
                _isGstinValid = False
            End If
            If dataReader("RewardExpirePeriod") IsNot DBNull.Value Then
                _city = dataReader("RewardExpirePeriod").ToString
            End If
            If dataReader("RedeemPointValue") IsNot DBNull.Value Then
                _lastItemCode = dataReader("RedeemPointValue").ToString
            End If
            If dataReader("RedeemMaxPointPerInvoice") IsNot DBNull.Value Then
                _country = dataReader("RedeemMaxPointPerInvoice").ToString
            End If
            If dataReader("RedeemMinPointPerInvoice") IsNot DBNull.Value Then
                _paymentReference = dataReader("RedeemMinPointPerInvoice").ToString
            End If
            If dataReader("RewardMinPointBalance") IsNot DBNull.Value Then
                _bankName = dataReader("RewardMinPointBalance").ToString
            End If
        End If
        dataReader.Close()
        _connection.Close()

    End Sub

    ''' <summary>
    ''' points = amount / RewardGenerateAmount * RewardGeneratePoint, capped at
    ''' RewardMaxPointsPerInvoice when that is above zero. Example: 2500 / 100 * 1 = 25, capped to
    ''' 20 by a maximum of 20. Sales below RewardMinInvValue, or a zero RewardGenerateAmount,
    ''' return "0".
    ''' </summary>
    Public Function CalculateRewardPoints(ByVal amount As Decimal) As String

        Dim CalculatedPoints As String = "0"
        ' _billAddress is the minimum invoice value and _cancelRemarks is the amount per reward
        ' step; testing the step for zero guards the division below.
        If amount >= Val(_billAddress) AndAlso Val(_cancelRemarks) <> 0 Then
            Dim points As Decimal = amount / Val(_cancelRemarks)
            points = points * Val(_cancelReason)
            ' _billCity is the per-invoice cap, and a value of zero or below applies no cap.
            If Val(_billCity) > 0 Then
                If points > Val(_billCity) Then
                    points = Val(_billCity)
                End If
            End If
            ' With round-off on, Decimal.ToInt32 drops the fraction toward zero, so 25.9 gives 25.
            ' Otherwise Math.Round keeps two decimals with banker's rounding, so 2.345 gives 2.34.
            ' Either number becomes the returned string by implicit conversion.
            If _isGstinValid = True Then
                CalculatedPoints = Decimal.ToInt32(points)
            Else
                CalculatedPoints = Math.Round((points), 2)
            End If
        End If
        CalculateRewardPoints = CalculatedPoints
    End Function

    ''' <summary>
    ''' Computes the client's redeemable points and their value, stores them in _accountNumber and
    ''' _accountName, and fills the reward tab. Its first three commands run on _connection without
    ''' opening it, so the caller must have it open already, and it is left open.
    ''' </summary>
    Private Sub RefreshRedeemableAmount(ByVal iClientId As String)
        Dim pointsBalance As Decimal = 0
        Dim mainPoints As Decimal = 0
        Dim checkPoints As Decimal = 0
        Dim spentPoints As Decimal = 0

        ' Three sums are read: all points earned, earned points whose ExpiringOn is on or before
        ' today, and all points spent. A null sum, as for a client with no rows, leaves that value
        ' at zero.
        Dim cmdstring = "Select Sum(PointsEarned) as Expr1 from PointsEarned WHERE ClientId = @ClientId"
        Dim cmd As SqlCeCommand = New SqlCeCommand(cmdstring, _connection)
        cmd.Parameters.AddWithValue("@ClientId", iClientId)
        Dim dataReader As SqlCeDataReader = cmd.ExecuteReader()

        If dataReader.Read() Then
            If dataReader("Expr1") IsNot DBNull.Value Then
                mainPoints = Val(dataReader("Expr1"))
            End If
        End If
        dataReader.Close()

        cmdstring = "Select Sum(PointsEarned) as Expr1 from PointsEarned WHERE ClientId = @ClientId and ExpiringOn <= @ExpiryDate"
        Dim cmd_ As SqlCeCommand = New SqlCeCommand(cmdstring, _connection)
        cmd_.Parameters.AddWithValue("@ClientId", iClientId)
        cmd_.Parameters.AddWithValue("@ExpiryDate", Now.Date)
        dataReader = cmd_.ExecuteReader()

        If dataReader.Read() Then
            If dataReader("Expr1") IsNot DBNull.Value Then
                checkPoints = Val(dataReader("Expr1"))
            End If
        End If
        dataReader.Close()

        cmdstring = "Select Sum(PointsUsed) as Expr1 from SpentPoints WHERE ClientId = @ClientId"
        Dim cmd_check As SqlCeCommand = New SqlCeCommand(cmdstring, _connection)
        cmd_check.Parameters.AddWithValue("@ClientId", iClientId)
        dataReader = cmd_check.ExecuteReader()

        If dataReader.Read() Then
            If dataReader("Expr1") IsNot DBNull.Value Then
                spentPoints = Val(dataReader("Expr1"))
            End If
        End If
        dataReader.Close()

        ' When nothing has reached expiry, the balance is earned minus spent. Otherwise the
        ' expired sum only decides that the loop below runs, because some expired points may
        ' already have been spent; the loop recomputes the expired amount.
        If checkPoints <= 0 Then
            pointsBalance = mainPoints - spentPoints
        Else
            If mainPoints > 0 Then
                pointsBalance = mainPoints - spentPoints

                If pointsBalance > 0 Then

                    ' The SALE rows are read newest first by Id, on a separate connection built
                    ' from _connectionString.
                    Dim dt As New DataTable
                    cmdstring = "Select PointsEarned, ExpiringOn from PointsEarned WHERE TranType = 'SALE' and ClientId = @ClientId Order By Id Desc"
                    Using connection As New SqlCeConnection(_connectionString)
                        Using command As New SqlCeCommand(cmdstring, connection)
                            command.Parameters.AddWithValue("@ClientId", iClientId)
                            Using da As New SqlCeDataAdapter(command)
                                dt = New DataTable
                                da.Fill(dt)
                            End Using
                        End Using
                    End Using

                    ' A positive balance with no SALE rows still ends at zero.
                    If dt.Rows.Count <= 0 Then
                        pointsBalance = 0
                    Else


                        ' cp is the unspent balance, treated as sitting in the newest sales.
                        ' Walking back, each sale that expired before now adds its points until cp
                        ' runs out, and the sale larger than the remaining cp adds only that
                        ' remainder. Example: earned 100 and spent 30 gives cp = 70. An unexpired
                        ' newest sale of 50 adds nothing and leaves cp = 20. An older expired sale
                        ' of 40 exceeds 20, so 20 is added and the loop stops, giving 70 - 20 =
                        ' 50.
                        Dim cp As Decimal = mainPoints - spentPoints
                        checkPoints = 0

                        For Each row As DataRow In dt.Rows
                            If Val(row.Item("PointsEarned")) > cp Then

                                If Not row.Item("ExpiringOn") Is DBNull.Value Then
                                    If row.Item("ExpiringOn") < Now Then
                                        checkPoints = checkPoints + cp
                                        Exit For
                                    End If
                                End If
                            Else
                                If Not row.Item("ExpiringOn") Is DBNull.Value Then
                                    If row.Item("ExpiringOn") < Now Then
                                        checkPoints = checkPoints + Val(row.Item("PointsEarned"))
                                    End If
                                End If
                            End If
                            cp = cp - Val(row.Item("PointsEarned"))
                            If cp <= 0 Then
                                Exit For
                            End If
                        Next

                        pointsBalance = mainPoints - spentPoints
                        pointsBalance = pointsBalance - checkPoints

                        If pointsBalance < 0 Then
                            pointsBalance = 0
                        End If
                    End If
                Else
                    pointsBalance = 0
                End If
            Else
                pointsBalance = 0
            End If
        End If

        ' PointsUsed adds to the balance only for the client held in AccountId and is ignored for
        ' any other client.
        If AccountId = iClientId Then
            pointsBalance = pointsBalance + Val(PointsUsed)


        End If

        ' _bankName holds the minimum point balance to keep, so it is withheld and the result
        ' floored at zero. Example: 120 available with a minimum of 20 leaves 100, and 15
        ' available leaves 0.
        pointsBalance = pointsBalance - Val(_bankName)

        If pointsBalance < 0 Then
            pointsBalance = 0
        End If

        _accountNumber = pointsBalance

        ' The point value is the RedeemPointValue setting in _lastItemCode, unless both
        ' _documentNumber and PointValue are non-empty, in which case PointValue is used. Example:
        ' 100 points at 0.5 gives 50.00.
        If _documentNumber = String.Empty Then
            _accountName = pointsBalance * Val(_lastItemCode)
        ElseIf PointValue = String.Empty Then
            _accountName = pointsBalance * Val(_lastItemCode)
        Else
            _accountName = pointsBalance * Val(PointValue)
        End If

        TotalPointsBox.Text = _accountNumber & " (" & Defaults.CurrencySymbol & " " & Val(_accountName).ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & ")"
        RedeemPointsBox.Text = ""
        RedeemValueBox.Text = Defaults.CurrencySymbol & " 0.00"

        ' _paymentReference is the per-invoice redemption minimum and _country the maximum.
        ' Redemption is offered only when the available points strictly exceed the minimum, and
        ' the upper bound is the smaller of the maximum and the available points. Example: with 10
        ' and 50, 80 available reads 10 and 50, 30 reads 10 and 30, and 10 reports none.
        If Val(_paymentReference) < Val(_accountNumber) Then
            If Val(_accountNumber) > Val(_country) Then
                RedeemMessageLabel.Text = "You can redeem points between " & _paymentReference & " and " & _country
            Else
                RedeemMessageLabel.Text = "You can redeem points between " & _paymentReference & " and " & _accountNumber
            End If
            RedeemMessageLabel.ForeColor = Color.Green
        Else
            RedeemMessageLabel.Text = "No points available for redemption!!"
            RedeemMessageLabel.ForeColor = Color.Red
        End If

        ' ResetRedeemIfHidden shows this panel again when the client label is hidden.
        NoPointsPanel.Visible = False
    End Sub

    ''' <summary>
    ''' Turns the typed point count into a value kept in _cardType, choosing the point value the
    ''' same way as RefreshRedeemableAmount, then refreshes the balance. Example: 40 points at 0.25
    ''' stores 10 and shows 10.00.
    ''' </summary>
    Private Sub OnRedeemPointsChanged(sender As Object, e As EventArgs) Handles RedeemPointsBox.TextChanged
        ' A count above the available points is wiped, not capped. Setting the text raises
        ' TextChanged again, so this handler reruns on the empty box before the next lines
        ' execute.
        If Val(RedeemPointsBox.Text) > CDbl(_accountNumber) Then
            RedeemPointsBox.Text = ""
            _cardType = String.Empty
            UpdateBalanceLabel()
        Else
            If Val(RedeemPointsBox.Text) >= 0 Then
                If _documentNumber = String.Empty Then
                    RedeemValueBox.Text = Defaults.CurrencySymbol & " " & (Val(Val(RedeemPointsBox.Text) * Val(_lastItemCode))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    _cardType = Val(RedeemPointsBox.Text) * Val(_lastItemCode)
                ElseIf PointValue = String.Empty Then
                    RedeemValueBox.Text = Defaults.CurrencySymbol & " " & (Val(Val(RedeemPointsBox.Text) * Val(_lastItemCode))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    _cardType = Val(RedeemPointsBox.Text) * Val(_lastItemCode)
                Else
                    RedeemValueBox.Text = Defaults.CurrencySymbol & " " & (Val(Val(RedeemPointsBox.Text) * Val(PointValue))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    _cardType = Val(RedeemPointsBox.Text) * Val(PointValue)
                End If
            Else
                RedeemValueBox.Text = Defaults.CurrencySymbol & " 0.00"
                _cardType = String.Empty
            End If
            UpdateBalanceLabel()
        End If
    End Sub

    ''' <summary>
    ''' Only whole point counts can be typed; digits and control keys pass, while a point or sign is
    ''' dropped.
    ''' </summary>
    Private Sub ValidateRedeemKeyPress(sender As Object, e As KeyPressEventArgs) Handles RedeemPointsBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clearing RedeemPointsBox first matters. Its TextChanged handler runs at once and converts
    ''' _accountNumber with CDbl, which needs the value still set.
    ''' </summary>
    Private Sub ResetRedeemIfHidden(sender As Object, e As EventArgs) Handles ClientInfoLabel.VisibleChanged
        If ClientInfoLabel.Visible = False Then
            NoPointsPanel.Visible = True
            RedeemPointsBox.Text = ""
            _accountNumber = String.Empty
            _accountName = String.Empty
            _cardType = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Entering the reward tab, like the redeem box becoming visible below, puts the cursor in the
    ''' redeem box.
    ''' </summary>
    Private Sub FocusRedeemBox(sender As Object, e As EventArgs) Handles RewardTab.Enter
        RedeemPointsBox.Focus()
    End Sub

    Private Sub FocusRedeemBoxIfVisible(sender As Object, e As EventArgs) Handles RedeemPointsBox.VisibleChanged
        If RedeemPointsBox.Visible = True Then
            RedeemPointsBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns the same redeemable count as RefreshRedeemableAmount: expiry walk, AccountId
    ''' adjustment and minimum-balance deduction included. It assigns no fields or controls. It
    ''' opens and closes _connection itself, so the connection must be closed on entry.
    ''' </summary>
    Public Function GetClientBalance(ByVal iClientId As String) As Decimal

        Dim mainPoints As Decimal = 0
        Dim checkPoints As Decimal = 0
        Dim spentPoints As Decimal = 0

        _connection.Open()

        Dim cmdstring = "Select Sum(PointsEarned) as Expr1 from PointsEarned WHERE ClientId = @ClientId"
        Dim cmd As SqlCeCommand = New SqlCeCommand(cmdstring, _connection)
        cmd.Parameters.AddWithValue("@ClientId", iClientId)
        Dim dataReader As SqlCeDataReader = cmd.ExecuteReader()

        If dataReader.Read() Then
            If dataReader("Expr1") IsNot DBNull.Value Then
                mainPoints = Val(dataReader("Expr1"))
            End If
        End If
        dataReader.Close()

        cmdstring = "Select Sum(PointsEarned) as Expr1 from PointsEarned WHERE ClientId = @ClientId and ExpiringOn <= @ExpiryDate"
        Dim cmd_ As SqlCeCommand = New SqlCeCommand(cmdstring, _connection)
        cmd_.Parameters.AddWithValue("@ClientId", iClientId)
        cmd_.Parameters.AddWithValue("@ExpiryDate", Now.Date)
        dataReader = cmd_.ExecuteReader()

        If dataReader.Read() Then
            If dataReader("Expr1") IsNot DBNull.Value Then
                checkPoints = Val(dataReader("Expr1"))
            End If
        End If
        dataReader.Close()

        cmdstring = "Select Sum(PointsUsed) as Expr1 from SpentPoints WHERE ClientId = @ClientId"
        Dim cmd_check As SqlCeCommand = New SqlCeCommand(cmdstring, _connection)
        cmd_check.Parameters.AddWithValue("@ClientId", iClientId)
        dataReader = cmd_check.ExecuteReader()

        If dataReader.Read() Then
            If dataReader("Expr1") IsNot DBNull.Value Then
                spentPoints = Val(dataReader("Expr1"))
            End If
        End If
        dataReader.Close()

        If checkPoints <= 0 Then
            ' The function name serves as the result variable, so every branch assigns to it.
            GetClientBalance = mainPoints - spentPoints
        Else
            If mainPoints > 0 Then
                GetClientBalance = mainPoints - spentPoints

                If GetClientBalance > 0 Then
                    Dim dt As New DataTable
                    cmdstring = "Select PointsEarned, ExpiringOn from PointsEarned WHERE TranType = 'SALE' and ClientId = @ClientId Order By Id Desc"
                    Using connection As New SqlCeConnection(_connectionString)
                        Using command As New SqlCeCommand(cmdstring, connection)
                            command.Parameters.AddWithValue("@ClientId", iClientId)
                            Using da As New SqlCeDataAdapter(command)
                                dt = New DataTable
                                da.Fill(dt)
                            End Using
                        End Using
                    End Using
                    If dt.Rows.Count <= 0 Then
                        GetClientBalance = 0
                    Else


                        Dim cp As Decimal = mainPoints - spentPoints
                        checkPoints = 0

                        For Each row As DataRow In dt.Rows
                            If Val(row.Item("PointsEarned")) > cp Then

                                If Not row.Item("ExpiringOn") Is DBNull.Value Then
                                    If row.Item("ExpiringOn") < Now Then
                                        checkPoints = checkPoints + cp
                                        Exit For
                                    End If
                                End If
                            Else
                                If Not row.Item("ExpiringOn") Is DBNull.Value Then
                                    If row.Item("ExpiringOn") < Now Then
                                        checkPoints = checkPoints + Val(row.Item("PointsEarned"))
                                    End If
                                End If
                            End If
                            cp = cp - Val(row.Item("PointsEarned"))
                            If cp <= 0 Then
                                Exit For
                            End If
                        Next

                        GetClientBalance = mainPoints - spentPoints
                        GetClientBalance = GetClientBalance - checkPoints

                        If GetClientBalance < 0 Then
                            GetClientBalance = 0
                        End If
                    End If
                Else
                    GetClientBalance = 0
                End If
            Else
                GetClientBalance = 0
            End If
        End If

        ' The AccountId and minimum-balance steps after this need no database, so the connection
        ' is closed first.
        _connection.Close()

        If AccountId = iClientId Then
            GetClientBalance = GetClientBalance + Val(PointsUsed)
        End If

        GetClientBalance = GetClientBalance - Val(_bankName)

        If GetClientBalance < 0 Then
            GetClientBalance = 0
        End If

    End Function

    ''' <summary>
    ''' A right press over the items grid shows RightContextMenu near the pointer. The screen-based
    ''' MousePosition is offset by the form's location and fixed amounts to get form coordinates.
    ''' </summary>
    Private Sub ShowContextMenuOnRightClick(sender As Object, e As MouseEventArgs) Handles ItemsGrid.MouseDown
        Select Case e.Button
            Case MouseButtons.Right

                If _itemsTable.Rows.Count >= 0 Then
                    Dim x As Integer = MousePosition.X - Me.Location.X - 5
                    Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
                    Dim pt As New Point(x, y)
                    RightContextMenu.Show(Me, pt)
                End If

                Exit Select
        End Select
    End Sub


End Class
