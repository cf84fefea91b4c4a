' Handles the payment and reward-points side of the invoice form: key filters for the amount,
' payment-type and date inputs, the second payment's mode-dependent transaction-ID box, and a
' running balance label. LoadRewardSettings copies reward settings from AppSettings into form
' fields, which CalculatePointsEarned, ShowRedeemablePoints and GetAvailablePoints then read, so
' it must run before them. The two points methods derive a client's usable points from earned,
' expired and spent totals. The redeem box turns chosen points into money kept in
' _currencySymbol2, and RefreshBalance subtracts that, both payments, the advance and credit notes
' from _basePrice.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Added to the balance in RefreshBalance after credit notes are taken off, so a positive value
    ''' raises the amount still due.
    ''' </summary>
    Dim _pointsAdjustment As Decimal

    ''' <summary>
    ''' Works as a pair with PaymentTypeKeyDown. While the first payment type is selected, Tab moves
    ''' focus straight to CodeTextBox. Setting IsInputKey makes the Tab reach KeyDown instead of
    ''' being used for dialog navigation.
    ''' </summary>
    Private Sub PaymentTypePreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        If TypeComboBox.SelectedIndex = 0 Then
            If e.KeyCode = System.Windows.Forms.Keys.Tab Then
                CodeTextBox.Focus()
                e.IsInputKey = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' For the same selection, marks the Tab as handled so that the focus move made in the preview
    ''' handler is the key's only effect.
    ''' </summary>
    Private Sub PaymentTypeKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If TypeComboBox.SelectedIndex = 0 Then
            If e.KeyCode = System.Windows.Forms.Keys.Tab Then
                e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Each mode relabels the second transaction-ID box, sets its length limit and clears it, so
    ''' text typed for one mode never carries into another. Cash disables the box and leaves
    ''' MaxLength as the previous mode set it. Any item not matched by these exact strings gets the
    ''' generic 20-character ID.
    ''' </summary>
    Private Sub PaymentModeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondPaymentModeBox.SelectedIndexChanged
        Select Case SecondPaymentModeBox.SelectedItem
            Case "Cash"
                SecondTranIdLabel.Text = "Txn. ID"
                SecondTranIdBox.Enabled = False
                SecondTranIdBox.Text = ""
            Case "Cheque"
                SecondTranIdLabel.Text = "Cheq. No."
                SecondTranIdBox.Enabled = True
                SecondTranIdBox.MaxLength = 10
                SecondTranIdBox.Text = ""
            Case "Card Payment"
                SecondTranIdLabel.Text = "Last 5 Digit"
                SecondTranIdBox.MaxLength = 5
                SecondTranIdBox.Enabled = True
                SecondTranIdBox.Text = ""
            Case "Mobile Wallet"
                SecondTranIdLabel.Text = "Txn. ID"
                SecondTranIdBox.MaxLength = 20
                SecondTranIdBox.Enabled = True
                SecondTranIdBox.Text = ""
            Case "Demand Draft"
                SecondTranIdLabel.Text = "D.D. No."
                SecondTranIdBox.MaxLength = 20
                SecondTranIdBox.Enabled = True
                SecondTranIdBox.Text = ""
            Case "Bank Transfer"
                SecondTranIdLabel.Text = "Txn. ID"
                SecondTranIdBox.MaxLength = 20
                SecondTranIdBox.Enabled = True
                SecondTranIdBox.Text = ""
            Case Else
                SecondTranIdLabel.Text = "Txn. ID"
                SecondTranIdBox.Enabled = True
                SecondTranIdBox.MaxLength = 20
                SecondTranIdBox.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Filters keystrokes for the second amount: digits, control keys such as Backspace and a
    ''' decimal point pass, and anything else is dropped.
    ''' </summary>
    Private Sub AmountKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SecondAmountPaidBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Rejects a second decimal point.
        If SecondAmountPaidBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Limits the amount to two decimals. With "12.34" the point is at index 2 and 5 - 2 = 3,
        ' so a digit typed after the point is dropped, while digits before the point are still
        ' accepted.
        If SecondAmountPaidBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If SecondAmountPaidBox.SelectionStart > SecondAmountPaidBox.Text.IndexOf(".") AndAlso (SecondAmountPaidBox.Text.Length - SecondAmountPaidBox.Text.IndexOf(".") = 3) Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every edit of the second amount recomputes the balance at once.
    ''' </summary>
    Private Sub AmountChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondAmountPaidBox.TextChanged
        RefreshBalance()
    End Sub
    ''' <summary>
    ''' Balance is _basePrice minus (first payment + second payment + redeemed value in
    ''' _currencySymbol2 + _advancePaid), minus _creditNotesTotal, plus _pointsAdjustment. Example:
    ''' 1000 - (600 + 200 + 50 + 0) - 100 + 0 = 50 shows "Balance : ... 50.00". Paying 1000 in the
    ''' first box instead gives -150, shown as 150.00 more than the invoice amount.
    ''' </summary>
    Private Sub RefreshBalance()
        Dim bal As Decimal
        bal = Val(_basePrice - CDec(Val(InvoiceAmountPaidTextBox.Text) + Val(SecondAmountPaidBox.Text) + Val(_currencySymbol2) + _advancePaid))
        bal = bal - _creditNotesTotal
        bal = bal + _pointsAdjustment
        If bal >= 0 Then
            ' en-IN formatting uses Indian digit grouping, so 123456.5 prints as 1,23,456.50.
            BalanceLabel.Text = "Balance : " & Defaults.CurrencySymbol & " " & bal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
            BalanceLabel.Visible = True
        End If
        ' A negative balance is shown as a positive overpayment by flipping its sign.
        If bal < 0 Then
            BalanceLabel.Text = "Payment entered is " & Defaults.CurrencySymbol & " " & Val(bal * -1).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " more than the invoice amount."
            BalanceLabel.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Swallows Home, End, Up and Down so these keys cannot change the invoice date through the
    ''' picker. The three handlers below apply the same rule to the other date pickers.
    ''' </summary>
    Private Sub DatePicker_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DatePicker.KeyDown
        If (e.KeyCode = Keys.Home) OrElse (e.KeyCode = Keys.End) OrElse (e.KeyCode = Keys.Down) OrElse (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub
    Private Sub DueDatePicker_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DueDatePicker.KeyDown
        If (e.KeyCode = Keys.Home) OrElse (e.KeyCode = Keys.End) OrElse (e.KeyCode = Keys.Down) OrElse (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub
    Private Sub PayDatePicker_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PayDatePicker.KeyDown
        If (e.KeyCode = Keys.Home) OrElse (e.KeyCode = Keys.End) OrElse (e.KeyCode = Keys.Down) OrElse (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub
    Private Sub SecondPayDatePicker_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SecondPayDatePicker.KeyDown
        If (e.KeyCode = Keys.Home) OrElse (e.KeyCode = Keys.End) OrElse (e.KeyCode = Keys.Down) OrElse (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ShowLinkedWindow()
        Dim Obj As New NumericTypes
        Obj.Execute(New Object() {Me}, 2185112)
    End Sub
    ''' <summary>
    ''' Reads the first AppSettings row into form fields. A NULL column leaves its field unchanged,
    ''' so earlier values survive, except RewardPointRoundOff, which falls back to False. The method
    ''' opens and closes _sqlConnection itself, so it must not be called while that connection is
    ''' already open.
    ''' </summary>
    Private Sub LoadRewardSettings()
        _sqlConnection.Open()
        Dim readvalue As String = "Select RewardGeneratePoint, RewardGenerateAmount, RewardMinInvValue, RewardMaxPointsPerInvoice, RewardPointRoundOff, RewardExpirePeriod, RedeemPointValue, RedeemMaxPointPerInvoice, RedeemMinPointPerInvoice, RewardMinPointBalance from AppSettings"
        Dim cmd As New SqlCeCommand(readvalue, _sqlConnection)
        Dim dtr As SqlCeDataReader = cmd.ExecuteReader
        If dtr.Read Then
            If dtr("RewardGeneratePoint") IsNot DBNull.Value Then
                _periodStart = dtr("RewardGeneratePoint").ToString
            End If
            If dtr("RewardGenerateAmount") IsNot DBNull.Value Then
                _periodEnd = dtr("RewardGenerateAmount").ToString
            End If
            If dtr("RewardMinInvValue") IsNot DBNull.Value Then
                _dataSourceName = dtr("RewardMinInvValue").ToString
            End If
            If dtr("RewardMaxPointsPerInvoice") IsNot DBNull.Value Then
                _bankName = dtr("RewardMaxPointsPerInvoice").ToString
            End If
            If dtr("RewardPointRoundOff") IsNot DBNull.Value Then
                ' The column value is converted to a Boolean at run time. True switches
                ' CalculatePointsEarned to whole-number points.
                If dtr("RewardPointRoundOff") Then
                    _isReversed = True
                Else
                    _isReversed = False
                End If
            Else
                _isReversed = False
            End If
            If dtr("RewardExpirePeriod") IsNot DBNull.Value Then
                _expenseName = dtr("RewardExpirePeriod").ToString
            End If
            If dtr("RedeemPointValue") IsNot DBNull.Value Then
                _expenseCode = dtr("RedeemPointValue").ToString
            End If
            If dtr("RedeemMaxPointPerInvoice") IsNot DBNull.Value Then
                _creditNote = dtr("RedeemMaxPointPerInvoice").ToString
            End If
            If dtr("RedeemMinPointPerInvoice") IsNot DBNull.Value Then
                _debitNote = dtr("RedeemMinPointPerInvoice").ToString
            End If
            If dtr("RewardMinPointBalance") IsNot DBNull.Value Then
                _currencySymbol = dtr("RewardMinPointBalance").ToString
            End If
        End If
        dtr.Close()
        _sqlConnection.Close()
    End Sub
    ''' <summary>
    ''' Returns points as text, or "0" when the invoice is below the minimum in _dataSourceName or
    ''' _periodEnd is zero; that zero check also prevents a division by zero. Points = invamt /
    ''' _periodEnd * _periodStart, capped by _bankName when that value is positive. Example: 1 point
    ''' per 100 with a cap of 20 on a 2550 invoice gives 25.5, which is capped to 20.
    ''' </summary>
    Public Function CalculatePointsEarned(ByVal invamt As Decimal) As String
        CalculatePointsEarned = "0"
        If invamt >= Val(_dataSourceName) AndAlso Val(_periodEnd) <> 0 Then
            Dim x As Decimal
            x = invamt / Val(_periodEnd)
            x = x * Val(_periodStart)
            If Val(_bankName) > 0 Then
                If x > Val(_bankName) Then
                    x = Val(_bankName)
                End If
            End If
            ' With _isReversed set, Decimal.ToInt32 truncates toward zero, so 25.9 becomes 25.
            ' Otherwise Math.Round keeps two decimals with banker's rounding, so 2.345 becomes
            ' 2.34.
            If _isReversed = True Then
                CalculatePointsEarned = Decimal.ToInt32(x)
            Else
                CalculatePointsEarned = Math.Round(x, 2)
            End If
        End If
    End Function
    ''' <summary>
    ''' Performs the same point calculation as GetAvailablePoints, then fills the points and
    ''' redeem-message controls. Its queries run on _sqlConnection as the caller left it, and the
    ''' method neither opens nor closes that connection.
    ''' </summary>
    Private Sub ShowRedeemablePoints(ByVal ClientId As String)
        Dim available As Decimal = 0.0
        Dim tot As Decimal = 0.0
        Dim av As Decimal = 0.0
        Dim sp As Decimal = 0.0

        ' tot is every point the client ever earned, whatever the transaction type.
        Dim readvalue As String = "Select Sum(PointsEarned) as Expr1 from PointsEarned WHERE ClientId = @ClientId"
        Dim cmd As New SqlCeCommand(readvalue, _sqlConnection)
        cmd.Parameters.AddWithValue("@ClientId", ClientId)
        Dim dtr As SqlCeDataReader = cmd.ExecuteReader
        If dtr.Read Then
            If dtr("Expr1") IsNot DBNull.Value Then
                tot = Val(dtr("Expr1"))
            End If
        End If
        dtr.Close()

        ' av is the points whose expiry date is today or earlier. It only decides whether the
        ' expiry walk below runs.
        readvalue = "Select Sum(PointsEarned) as Expr1 from PointsEarned WHERE ClientId = @ClientId and ExpiringOn <= @ExpiryDate"
        Dim cmd3 As New SqlCeCommand(readvalue, _sqlConnection)
        cmd3.Parameters.AddWithValue("@ClientId", ClientId)
        cmd3.Parameters.AddWithValue("@ExpiryDate", Now.Date)
        dtr = cmd3.ExecuteReader
        If dtr.Read Then
            If dtr("Expr1") IsNot DBNull.Value Then
                av = Val(dtr("Expr1"))
            End If
        End If
        dtr.Close()

        ' sp is every point the client has spent.
        readvalue = "Select Sum(PointsUsed) as Expr1 from SpentPoints WHERE ClientId = @ClientId"
        Dim cmd2 As New SqlCeCommand(readvalue, _sqlConnection)
        cmd2.Parameters.AddWithValue("@ClientId", ClientId)
        dtr = cmd2.ExecuteReader
        If dtr.Read Then
            If dtr("Expr1") IsNot DBNull.Value Then
                sp = Val(dtr("Expr1"))
            End If
        End If
        dtr.Close()
        ' With nothing expired, the balance is simply earned minus spent, even if negative; the
        ' floor at zero is applied further down.
        If av <= 0 Then
            available = tot - sp
        Else
            If tot > 0 Then
                available = tot - sp
                If available > 0 Then
                    Dim exptable As New DataTable
                    ' Reads SALE rows newest first on a separate connection built from
                    ' _connectionString.
                    readvalue = "Select PointsEarned, ExpiringOn from PointsEarned WHERE TranType = 'SALE' and ClientId = @ClientId Order By Id Desc"
                    Using cn As New SqlCeConnection(_connectionString)
                        Using cm As New SqlCeCommand(readvalue, cn)
                            cm.Parameters.AddWithValue("@ClientId", ClientId)
                            Using da As New SqlCeDataAdapter(cm)
                                exptable = New DataTable
                                da.Fill(exptable)
                            End Using
                        End Using
                    End Using
                    If exptable.Rows.Count <= 0 Then
                        available = 0
                    Else
                        ' Treats the unspent balance sp2 as held by the newest rows. A row that
                        ' fits inside the remaining balance adds its full points to av2 when
                        ' expired. The first row larger than what is left holds only the
                        ' remainder, adds that remainder when expired, and ends the walk. Example:
                        ' earned 300 and spent 150 give sp2 = 150. A newest row of 100, unexpired,
                        ' leaves 50. The next row of 200, expired, adds 50, so available = 150 -
                        ' 50 = 100.
                        Dim sp2, av2 As Decimal
                        sp2 = tot - sp
                        av2 = 0
                        For Each hh As DataRow In exptable.Rows
                            If Val(hh("PointsEarned")) > sp2 Then
                                If Not DirectCast(hh("ExpiringOn"), Object) Is DBNull.Value Then
                                    If (hh("ExpiringOn") < Now) Then
                                        av2 = av2 + sp2
                                        Exit For
                                    End If
                                End If
                            Else
                                If Not DirectCast(hh("ExpiringOn"), Object) Is DBNull.Value Then
                                    If (hh("ExpiringOn") < Now) Then
                                        av2 = av2 + Val(hh("PointsEarned"))
                                    End If
                                End If
                            End If
                            sp2 = sp2 - Val(hh("PointsEarned"))
                            If sp2 <= 0 Then
                                Exit For
                            End If
                        Next
                        available = tot - sp
                        available = available - av2
                        If available < 0 Then
                            available = 0
                        End If
                    End If
                Else
                    available = 0
                End If
            Else
                available = 0
            End If
        End If

        ' For the client matching _accountId, _creditAdjustment points are added back. The amount
        ' in _currencySymbol, loaded from RewardMinPointBalance, is then held back, and the result
        ' never drops below zero.
        If _accountId = ClientId Then
            available = available + Val(_creditAdjustment)
        End If
        available = available - Val(_currencySymbol)
        If available < 0 Then
            available = 0
        End If
        _availablePoints = available
        ' The money value uses the _paperSize rate only when neither _alternateRedeemRate nor
        ' _paperSize is String.Empty. Otherwise it uses the RedeemPointValue rate kept in
        ' _expenseCode.
        If _alternateRedeemRate = String.Empty Then
            _currencyCode = available * Val(_expenseCode)
        Else
            If _paperSize = String.Empty Then
                _currencyCode = available * Val(_expenseCode)
            Else
                _currencyCode = available * Val(_paperSize)
            End If
        End If
        TotalPointsBox.Text = _availablePoints & " (" & Defaults.CurrencySymbol & " " & Val(_currencyCode).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & ")"
        ' Showing a fresh total clears any earlier redemption entry and its value.
        RedeemPointsBox.Text = ""
        RedeemValueBox.Text = Defaults.CurrencySymbol & " 0.00"
        ' Redemption is offered only when available points are strictly above the minimum in
        ' _debitNote. The upper bound shown is the smaller of the per-invoice maximum in
        ' _creditNote and the available points. Example: a minimum of 10, a maximum of 100 and 60
        ' available give "between 10 and 60", while exactly 10 available shows the red message.
        If Val(_debitNote) < Val(_availablePoints) Then
            If Val(_availablePoints) > Val(_creditNote) Then
                RedeemMessageLabel.Text = "You can redeem points between " & _debitNote & " and " & _creditNote
            Else
                RedeemMessageLabel.Text = "You can redeem points between " & _debitNote & " and " & _availablePoints
            End If
            RedeemMessageLabel.ForeColor = Color.Green
        Else
            RedeemMessageLabel.Text = "No points available for redemption!!"
            RedeemMessageLabel.ForeColor = Color.Red
        End If
        NoPointsPanel.Visible = False
    End Sub
    ''' <summary>
    ''' An entry above the available points clears the box, which raises this handler again. The
    ''' redeemed amount is then dropped before the balance is refreshed.
    ''' </summary>
    Private Sub RedeemPointsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedeemPointsBox.TextChanged
        If Val(RedeemPointsBox.Text) > _availablePoints Then
            RedeemPointsBox.Text = ""
            _currencySymbol2 = String.Empty
            RefreshBalance()
        Else
            If Val(RedeemPointsBox.Text) < 0 Then
                RedeemValueBox.Text = Defaults.CurrencySymbol & " 0.00"
                _currencySymbol2 = String.Empty
            Else
                ' Uses the same rate choice as ShowRedeemablePoints. The money value goes both to
                ' the display box and to _currencySymbol2, which RefreshBalance subtracts from the
                ' balance. Example: 40 points at a rate of 0.5 shows 20.00.
                If _alternateRedeemRate = String.Empty Then
                    RedeemValueBox.Text = Defaults.CurrencySymbol & " " & Val(Val(RedeemPointsBox.Text) * Val(_expenseCode)).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    _currencySymbol2 = Val(RedeemPointsBox.Text) * Val(_expenseCode)
                Else
                    If _paperSize = String.Empty Then
                        RedeemValueBox.Text = Defaults.CurrencySymbol & " " & Val(Val(RedeemPointsBox.Text) * Val(_expenseCode)).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                        _currencySymbol2 = Val(RedeemPointsBox.Text) * Val(_expenseCode)
                    Else
                        RedeemValueBox.Text = Defaults.CurrencySymbol & " " & Val(Val(RedeemPointsBox.Text) * Val(_paperSize)).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                        _currencySymbol2 = Val(RedeemPointsBox.Text) * Val(_paperSize)
                    End If
                End If
            End If
            RefreshBalance()
        End If
    End Sub
    ''' <summary>
    ''' Accepts only digits and control keys, so typed points are whole numbers and cannot be
    ''' negative.
    ''' </summary>
    Private Sub PointsKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RedeemPointsBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Hiding the client info shows NoPointsPanel and clears all redemption state. Clearing the box
    ''' fires RedeemPointsChanged first, which refreshes the balance while _availablePoints still
    ''' holds its old value.
    ''' </summary>
    Private Sub ClientInfoLabel_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientInfoLabel.VisibleChanged
        If ClientInfoLabel.Visible = False Then
            NoPointsPanel.Visible = True
            RedeemPointsBox.Text = ""
            _availablePoints = String.Empty
            _currencyCode = String.Empty
            _currencySymbol2 = String.Empty
        End If
    End Sub
    ''' <summary>
    ''' Entering the reward tab puts the cursor in the points box.
    ''' </summary>
    Private Sub FocusPointsBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles RewardTab.Enter
        RedeemPointsBox.Focus()
    End Sub
    ''' <summary>
    ''' Focuses the points box whenever it becomes visible, so points can be typed straight away.
    ''' </summary>
    Private Sub FocusPointsIfVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles RedeemPointsBox.VisibleChanged
        If RedeemPointsBox.Visible = True Then
            RedeemPointsBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Computes the same usable balance as ShowRedeemablePoints without touching any controls. It
    ''' opens and closes _sqlConnection itself, so that connection must be closed when this is
    ''' called. The result is floored at 0 rather than returned negative.
    ''' </summary>
    Public Function GetAvailablePoints(ByVal ClientId As String) As Decimal
        GetAvailablePoints = 0
        Dim tot As Decimal = 0.0
        Dim av As Decimal = 0.0
        Dim sp As Decimal = 0.0

        _sqlConnection.Open()
        Dim readvalue As String = "Select Sum(PointsEarned) as Expr1 from PointsEarned WHERE ClientId = @ClientId"
        Dim cmd As New SqlCeCommand(readvalue, _sqlConnection)
        cmd.Parameters.AddWithValue("@ClientId", ClientId)
        Dim dtr As SqlCeDataReader = cmd.ExecuteReader
        If dtr.Read Then
            If dtr("Expr1") IsNot DBNull.Value Then
                tot = Val(dtr("Expr1"))
            End If
        End If
        dtr.Close()

        readvalue = "Select Sum(PointsEarned) as Expr1 from PointsEarned WHERE ClientId = @ClientId and ExpiringOn <= @ExpiryDate"
        Dim cmd3 As New SqlCeCommand(readvalue, _sqlConnection)
        cmd3.Parameters.AddWithValue("@ClientId", ClientId)
        cmd3.Parameters.AddWithValue("@ExpiryDate", Now.Date)
        dtr = cmd3.ExecuteReader
        If dtr.Read Then
            If dtr("Expr1") IsNot DBNull.Value Then
                av = Val(dtr("Expr1"))
            End If
        End If
        dtr.Close()

        readvalue = "Select Sum(PointsUsed) as Expr1 from SpentPoints WHERE ClientId = @ClientId"
        Dim cmd2 As New SqlCeCommand(readvalue, _sqlConnection)
        cmd2.Parameters.AddWithValue("@ClientId", ClientId)
        dtr = cmd2.ExecuteReader
        If dtr.Read Then
            If dtr("Expr1") IsNot DBNull.Value Then
                sp = Val(dtr("Expr1"))
            End If
        End If
        dtr.Close()

        If av <= 0 Then
            GetAvailablePoints = tot - sp
        Else
            If tot > 0 Then
                GetAvailablePoints = tot - sp
                If GetAvailablePoints > 0 Then
                    Dim exptable As New DataTable
                    readvalue = "Select PointsEarned, ExpiringOn from PointsEarned WHERE TranType = 'SALE' and ClientId = @ClientId Order By Id Desc"
                    Using cn As New SqlCeConnection(_connectionString)
                        Using cm As New SqlCeCommand(readvalue, cn)
                            cm.Parameters.AddWithValue("@ClientId", ClientId)
                            Using da As New SqlCeDataAdapter(cm)
                                exptable = New DataTable
                                da.Fill(exptable)
                            End Using
                        End Using
                    End Using
                    If exptable.Rows.Count <= 0 Then
                        GetAvailablePoints = 0
                    Else
                        Dim sp2, av2 As Decimal
                        sp2 = tot - sp
                        av2 = 0
                        For Each hh As DataRow In exptable.Rows
                            If Val(hh("PointsEarned")) > sp2 Then
                                If Not DirectCast(hh("ExpiringOn"), Object) Is DBNull.Value Then
                                    If (hh("ExpiringOn") < Now) Then
                                        av2 = av2 + sp2
                                        Exit For
                                    End If
                                End If
                            Else
                                If Not DirectCast(hh("ExpiringOn"), Object) Is DBNull.Value Then
                                    If (hh("ExpiringOn") < Now) Then
                                        av2 = av2 + Val(hh("PointsEarned"))
                                    End If
                                End If
                            End If
                            sp2 = sp2 - Val(hh("PointsEarned"))
                            If sp2 <= 0 Then
                                Exit For
                            End If
                        Next
                        GetAvailablePoints = tot - sp
                        GetAvailablePoints = GetAvailablePoints - av2
                        If GetAvailablePoints < 0 Then
                            GetAvailablePoints = 0
                        End If
                    End If
                Else
                    GetAvailablePoints = 0
                End If
            Else
                GetAvailablePoints = 0
            End If
        End If
        ' The shared connection is closed before the _accountId and minimum-balance adjustments,
        ' which need no database access.
        _sqlConnection.Close()

        If _accountId = ClientId Then
            GetAvailablePoints = GetAvailablePoints + Val(_creditAdjustment)
        End If
        GetAvailablePoints = GetAvailablePoints - Val(_currencySymbol)
        If GetAvailablePoints < 0 Then
            GetAvailablePoints = 0
        End If
    End Function

    ''' <summary>
    ''' On a right click, converts the cursor's screen position to a point relative to the form by
    ''' subtracting the form's location and fixed offsets of 5 and 23 pixels, then shows
    ''' RightClickMenu at that point.
    ''' </summary>
    Private Sub ShowContextMenuOnRightClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ItemsGrid.MouseDown
        Dim cc As MouseButtons = e.Button
        If cc = Windows.Forms.MouseButtons.Right Then
            If ItemsTable.Rows.Count >= 0 Then
                Dim X As Integer = MousePosition.X - Me.Location.X - 5
                Dim Y As Integer = MousePosition.Y - Me.Location.Y - 23
                Dim C As New Point(X, Y)
                RightClickMenu.Show(Me, C)
            End If
        End If
    End Sub

End Class
