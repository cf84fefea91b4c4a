' Collects payment for one bill as up to two tender lines plus an optional reward-point
' redemption, then hands the resulting amounts to the owning billing form to be saved. Load fills
' both payment-mode lists, reads reward settings from AppSettings, and either restores the values
' of a saved invoice or starts fresh. Every change to an amount, a mode or the redeemed points
' goes through totalPaidAmount1, which recomputes the paid total, balance and change due in shared
' fields that SavePayment later reads. An on-screen keypad types into whichever of four boxes last
' had focus, and point balances are derived from summed earned, expired and spent points for the
' client.
Imports System.Data.SqlServerCe

Public Class PaymentForm2
    ''' <summary>
    ''' One connection string feeds the shared sqlconn, which getRewardSettings, ShowRewardPoints
    ''' and GetAvailablePoints each open and close themselves; opening an already open connection
    ''' fails, so these calls must not overlap, and the expiry walk opens a separate connection
    ''' while sqlconn is still open.
    ''' </summary>
    Private DBPath As String = BillingData.GetConnectionString()
    Private sqlconn As New SqlCeConnection(DBPath)
    ''' <summary>
    ''' Friend fields can be set by other code in the project; Load reads _isDarkMode, _billAmount,
    ''' _clientId, _savedInvoiceId and the saved values, so they must be set before the form loads.
    ''' </summary>
    Friend _isDarkMode As Boolean = False
    ''' <summary>
    ''' Bill total that every payment check and the balance or change display is measured against.
    ''' </summary>
    Friend _billAmount As Decimal = 0
    ''' <summary>
    ''' Change due, reset and recomputed by each totalPaidAmount1 call; SavePayment deducts it from
    ''' the first amount before passing that amount on.
    ''' </summary>
    Private extraAmount As Decimal = 0
    ''' <summary>
    ''' Sum of both amounts plus redeemed value, capped at _billAmount by totalPaidAmount1 once
    ''' change is due, so after a recompute it never exceeds the bill.
    ''' </summary>
    Friend _totalPaid As Decimal = 0
    ''' <summary>
    ''' Defaults to "Cash"; replaced with the combo's text whenever a mode is selected.
    ''' </summary>
    Friend _paymentMode1 As String = "Cash"
    Friend _paymentMode2 As String = "Cash"
    Friend _cashAmount1 As Decimal = 0
    Friend _cashAmount2 As Decimal = 0
    Friend _txnId1 As String = String.Empty
    Friend _txnId2 As String = String.Empty
    ''' <summary>
    ''' A non-empty value makes Load restore the saved modes, amounts and redeemed points instead of
    ''' running CustomInit, and lets a stored _redeemPointRate replace the current redeem rate.
    ''' </summary>
    Friend _savedInvoiceId As String = String.Empty
    Friend _clientId As String = String.Empty
    ''' <summary>
    ''' Reward settings are kept as the raw column text and parsed with Val at each use, so a
    ''' setting left empty acts as 0.
    ''' </summary>
    Private rewardGeneratePoint As String = String.Empty
    Private rewardGenerateAmount As String = String.Empty
    Private rewardMinInvValue As String = String.Empty
    Private rewardMaxPointsPerInvoice As String = String.Empty
    Private rewardPointRoundOff As Boolean = False
    Private rewardExpirePeriod As String = String.Empty
    Private redeemPointValue As String = String.Empty
    Private redeemMaxPointPerInvoice As String = String.Empty
    Private redeemMinPointPerInvoice As String = String.Empty
    Private rewardMinPointBalance As String = String.Empty
    ''' <summary>
    ''' Redeemable point count set by ShowRewardPoints; it is the upper limit checked by the redeem
    ''' box handler and by SavePayment.
    ''' </summary>
    Private availableRewardPoints As String = String.Empty
    ''' <summary>
    ''' Currency worth of availableRewardPoints, used only for the TotalPointsBox caption.
    ''' </summary>
    Private rewardActualStr As String = String.Empty
    ''' <summary>
    ''' Despite its name this holds the currency value of the points being redeemed (points times
    ''' rate), not the count; totalPaidAmount1 adds it to the paid total and SavePayment passes it
    ''' to the owner.
    ''' </summary>
    Private redeemedPoints As String = String.Empty
    ''' <summary>
    ''' Points already redeemed on the saved invoice: added back to that client's balance by
    ''' ShowRewardPoints and GetAvailablePoints, and put back into RedeemPointsBox on load.
    ''' </summary>
    Friend _savedRedeemPoints As String = String.Empty
    Friend _savedClientId As String = String.Empty
    ''' <summary>
    ''' Point rate stored with the saved invoice; when set, it prices redemptions for that invoice
    ''' in place of the current redeemPointValue.
    ''' </summary>
    Friend _redeemPointRate As String = String.Empty
    ''' <summary>
    ''' Value already redeemed on the saved invoice, counted into _totalPaid on every recompute.
    ''' </summary>
    Friend _savedRedeemedValue As Decimal = 0
    ' Following string variable is used to store current focus control
    Private activeElement As String = String.Empty

    ''' <summary>
    ''' Reward settings are read before ShowRewardPoints, which depends on the minimum balance and
    ''' redeem rate they supply.
    ''' </summary>
    Private Sub frmpayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Forms.DashboardForm.RewardPointsEnabled Then
            getRewardSettings()
        End If
        ' Both lists must be filled before the restore branch assigns SelectedItem, so that the
        ' saved mode can match an entry.
        PaymentMode()
        If _savedInvoiceId <> String.Empty Then
            If My.Forms.DashboardForm.RewardPointsEnabled AndAlso _savedClientId <> String.Empty Then
                ShowRewardPoints(_savedClientId)
                ' ShowRewardPoints clears RedeemPointsBox, so the saved points are written after
                ' it; that assignment raises the box's TextChanged, which prices them into
                ' redeemedPoints.
                RedeemPointsBox.Text = AppUtilities.FormatAmount(CDec(Val(_savedRedeemPoints)))
            End If
            BillAmountLabel.Text = _billAmount.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            ' Selecting the mode raises SelectedIndexChanged, which clears TranIdBox1, so the
            ' saved transaction id is written afterwards.
            PaymentModeCombo1.SelectedItem = _paymentMode1
            TranIdBox1.Text = _txnId1
            ' Zero amounts leave the box empty rather than showing "0"; writing the box raises
            ' TextChanged, which refreshes _cashAmount1 and the totals.
            If _cashAmount1 > 0 Then
                AmountBox1.Text = CStr(_cashAmount1)
            End If
            PaymentModeCombo2.SelectedItem = _paymentMode2
            TranIdBox2.Text = _txnId2
            If _cashAmount2 > 0 Then
                AmountBox2.Text = CStr(_cashAmount2)
            End If
            ' One final recompute once every restored value is in place.
            totalPaidAmount1()
        Else
            ' New payment: CustomInit sets up the tabs, default modes and bill display; points are
            ' shown for _clientId when one is given.
            CustomInit()
            If My.Forms.DashboardForm.RewardPointsEnabled AndAlso _clientId <> String.Empty Then
                ShowRewardPoints(_clientId)
            End If
        End If
        ' Dark mode only recolours controls; it does not change layout or behaviour.
        If _isDarkMode Then
            Me.BackColor = Color.DarkGray
            CurrencySign1.BackColor = Color.FromArgb(8, 53, 81)
            CurrencySign2.BackColor = Color.FromArgb(8, 53, 81)
            SaveButton.BackColor = Color.FromArgb(8, 53, 81)
            SaveAndPrintButton.BackColor = Color.FromArgb(8, 53, 81)
            Button0.BackColor = Color.FromArgb(8, 53, 81)
            Button1.BackColor = Color.FromArgb(8, 53, 81)
            Button2.BackColor = Color.FromArgb(8, 53, 81)
            Button3.BackColor = Color.FromArgb(8, 53, 81)
            Button4.BackColor = Color.FromArgb(8, 53, 81)
            Button5.BackColor = Color.FromArgb(8, 53, 81)
            Button6.BackColor = Color.FromArgb(8, 53, 81)
            Button7.BackColor = Color.FromArgb(8, 53, 81)
            Button8.BackColor = Color.FromArgb(8, 53, 81)
            Button9.BackColor = Color.FromArgb(8, 53, 81)
            Button2000.BackColor = Color.FromArgb(8, 53, 81)
            Button500.BackColor = Color.FromArgb(8, 53, 81)
            Button200.BackColor = Color.FromArgb(8, 53, 81)
            Button100.BackColor = Color.FromArgb(8, 53, 81)
            DotButton.BackColor = Color.FromArgb(8, 53, 81)
            BackspaceButton.BackColor = Color.FromArgb(8, 53, 81)
            CancelButton.BackColor = Color.Silver
            PaymentTab1.BackColor = Color.DarkGray
            PaymentTab2.BackColor = Color.DarkGray
            RewardTab.BackColor = Color.DarkGray
        End If
    End Sub
    ''' <summary>
    ''' Focusing after the form is shown raises AmountBox1.GotFocus, so the keypad targets the first
    ''' amount from the start.
    ''' </summary>
    Private Sub frmpayment_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        AmountBox1.Focus()
    End Sub

    ''' <summary>
    ''' Sets up a fresh payment. Removing then re-adding RewardTab leaves it present only when
    ''' reward points are enabled, and places it last among the tabs.
    ''' </summary>
    Private Sub CustomInit()
        PaymentTabs.TabPages.Remove(RewardTab)
        If My.Forms.DashboardForm.RewardPointsEnabled Then
            PaymentTabs.TabPages.Add(RewardTab)
            getRewardSettings()
        End If
        ' Index 0 is the first "bank" lookup row, or "Card Payment" when that table is empty; the
        ' assignment raises the mode handlers, which adjust labels and record the mode.
        PaymentModeCombo1.SelectedIndex = 0
        PaymentModeCombo2.SelectedIndex = 0
        CurrencySign2.Text = Defaults.CurrencySymbol
        CurrencySign1.Text = Defaults.CurrencySymbol
        AmountBox1.Focus()
        ' The bill amount is shown with Indian digit grouping, e.g. 123456.5 displays as
        ' 1,23,456.50.
        BillAmountLabel.Text = _billAmount.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        totalPaidAmount1()
    End Sub

    ''' <summary>
    ''' Each list gets the first column of every "bank" lookup row, followed by two fixed modes; the
    ''' mode handlers only change labels for the texts "Cash", "Card Payment" and "Mobile Wallet".
    ''' </summary>
    Private Sub PaymentMode()
        Dim table As DataTable = BillingData.LoadLookupTable("bank")
        For count1 As Int32 = 0 To table.Rows.Count - 1
            PaymentModeCombo1.Items.Add(table.Rows(count1)(0).ToString)
            PaymentModeCombo2.Items.Add(table.Rows(count1)(0).ToString)
        Next
        PaymentModeCombo1.Items.Add("Card Payment")
        PaymentModeCombo1.Items.Add("Mobile Wallet")
        PaymentModeCombo2.Items.Add("Card Payment")
        PaymentModeCombo2.Items.Add("Mobile Wallet")
    End Sub

    ''' <summary>
    ''' Keypad input goes to the box named by activeElement; nothing happens if no box has had
    ''' focus. The length limit is checked before appending, so a trimmed amount of 10 characters
    ''' still accepts "2000" and grows to 14.
    ''' </summary>
    Private Sub CommonTxtAmtClick(ByVal number As String)
        Select Case activeElement
            Case "Amount1"
                If Trim(AmountBox1.Text).Count > 10 Then
                    Return
                End If
                ' Setting Text raises TextChanged, so keypad entry updates the amounts and totals
                ' the same way typing does; focus returns to the box afterwards.
                AmountBox1.Text = AmountBox1.Text + number
                AmountBox1.Focus()
            Case "Txn1"
                If Trim(TranIdBox1.Text).Count > 20 Then
                    Return
                End If
                TranIdBox1.Text = TranIdBox1.Text + number
                TranIdBox1.Focus()
            Case "Amount2"
                If Trim(AmountBox2.Text).Count > 10 Then
                    Return
                End If
                AmountBox2.Text = AmountBox2.Text + number
                AmountBox2.Focus()
            Case "Txn2"
                If Trim(TranIdBox2.Text).Count > 20 Then
                    Return
                End If
                TranIdBox2.Text = TranIdBox2.Text + number
                TranIdBox2.Focus()
            Case Else
        End Select
    End Sub
    Private Sub btnone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CommonTxtAmtClick("1")
    End Sub
    Private Sub btntwo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        CommonTxtAmtClick("2")
    End Sub
    Private Sub btnthree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        CommonTxtAmtClick("3")
    End Sub
    Private Sub btnfour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        CommonTxtAmtClick("4")
    End Sub
    Private Sub btnfive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        CommonTxtAmtClick("5")
    End Sub
    Private Sub btnsix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        CommonTxtAmtClick("6")
    End Sub
    Private Sub btnseven_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        CommonTxtAmtClick("7")
    End Sub
    Private Sub btneight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        CommonTxtAmtClick("8")
    End Sub
    Private Sub btnnine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        CommonTxtAmtClick("9")
    End Sub

    Private Sub btnzero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        CommonTxtAmtClick("0")
    End Sub

    ''' <summary>
    ''' Denomination buttons append their digits rather than adding a value: "1" followed by 500
    ''' gives "1500".
    ''' </summary>
    Private Sub btn2k_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2000.Click
        CommonTxtAmtClick("2000")
    End Sub
    Private Sub btn500_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button500.Click
        CommonTxtAmtClick("500")
    End Sub
    Private Sub btn200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button200.Click
        CommonTxtAmtClick("200")
    End Sub
    Private Sub btn100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button100.Click
        CommonTxtAmtClick("100")
    End Sub

    Private Sub btndot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DotButton.Click
        CommonTxtAmtClick(".")
    End Sub

    ''' <summary>
    ''' Removes the last character of the target box; the trimmed-length check skips empty boxes, so
    ''' Remove is never called with index -1.
    ''' </summary>
    Private Sub btnBackspace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackspaceButton.Click
        Select Case activeElement
            Case "Amount1"
                If Trim(AmountBox1.Text).Count > 0 Then
                    AmountBox1.Text = AmountBox1.Text.Remove(AmountBox1.Text.Length - 1, 1)
                    AmountBox1.Focus()
                End If
            Case "Txn1"
                If Trim(TranIdBox1.Text).Count > 0 Then
                    TranIdBox1.Text = TranIdBox1.Text.Remove(TranIdBox1.Text.Length - 1, 1)
                    TranIdBox1.Focus()
                End If
            Case "Amount2"
                If Trim(AmountBox2.Text).Count > 0 Then
                    AmountBox2.Text = AmountBox2.Text.Remove(AmountBox2.Text.Length - 1, 1)
                    AmountBox2.Focus()
                End If
            Case "Txn2"
                If Trim(TranIdBox2.Text).Count > 0 Then
                    TranIdBox2.Text = TranIdBox2.Text.Remove(TranIdBox2.Text.Length - 1, 1)
                    TranIdBox2.Focus()
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Empties only the box that last had focus; the other fields keep their values.
    ''' </summary>
    Private Sub btnclean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllButton.Click
        Select Case activeElement
            Case "Amount1"
                AmountBox1.Text = ""
                AmountBox1.Focus()
            Case "Txn1"
                TranIdBox1.Text = ""
                TranIdBox1.Focus()
            Case "Amount2"
                AmountBox2.Text = ""
                AmountBox2.Focus()
            Case "Txn2"
                TranIdBox2.Text = ""
                TranIdBox2.Focus()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Closing here calls no owner method, so nothing is handed back.
    ''' </summary>
    Private Sub btnCancel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' These GotFocus handlers are the only writers of activeElement; clicking a keypad button does
    ''' not reset it, so the last text box focused stays the keypad's target.
    ''' </summary>
    Private Sub txtamount1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmountBox1.GotFocus
        activeElement = "Amount1"
    End Sub
    Private Sub txttranid1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TranIdBox1.GotFocus
        activeElement = "Txn1"
    End Sub
    Private Sub txtamount2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmountBox2.GotFocus
        activeElement = "Amount2"
    End Sub
    Private Sub txttranid2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TranIdBox2.GotFocus
        activeElement = "Txn2"
    End Sub

    ''' <summary>
    ''' Cash disables and empties the transaction box and focuses the amount; card and wallet enable
    ''' it and focus it. Any other entry leaves labels unchanged, but the mode is still stored and
    ''' totals refreshed.
    ''' </summary>
    Private Sub cmbpaymode1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentModeCombo1.SelectedIndexChanged
        Select Case PaymentModeCombo1.SelectedItem
            Case "Cash"
                TenderedLabel1.Text = "Tendered"
                TranIdLabel1.Text = "Txn. ID"
                TranIdBox1.Enabled = False
                TranIdBox1.Text = ""
                AmountBox1.Focus()
            Case "Card Payment"
                TenderedLabel1.Text = "Amount"
                TranIdLabel1.Text = "Last 5 Digit"
                TranIdBox1.Enabled = True
                TranIdBox1.Text = ""
                TranIdBox1.Focus()
            Case "Mobile Wallet"
                TenderedLabel1.Text = "Amount"
                TranIdLabel1.Text = "Txn. ID"
                TranIdBox1.Enabled = True
                TranIdBox1.Text = ""
                TranIdBox1.Focus()
            Case Else
        End Select
        _paymentMode1 = CStr(PaymentModeCombo1.SelectedItem)
        totalPaidAmount1()
    End Sub

    ''' <summary>
    ''' Val reads the leading numeric part and gives 0 for empty text, so clearing the box sets the
    ''' amount to 0 without an error.
    ''' </summary>
    Private Sub txtamount1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AmountBox1.TextChanged
        _cashAmount1 = CDec(Val(AmountBox1.Text))
        totalPaidAmount1()
    End Sub

    ''' <summary>
    ''' Derives paid total, balance and change. Example: bill 1000, amounts 600 and 500, nothing
    ''' redeemed: total 1100, balance hidden, extraAmount 100 shown as change, and _totalPaid capped
    ''' to 1000. With amounts 600 and 100 instead, balance shows 300.00 and no change is due.
    ''' </summary>
    Private Sub totalPaidAmount1()
        ' Val(redeemedPoints) is the currency value of the current redemption; _savedRedeemedValue
        ' adds what the saved invoice already redeemed.
        _totalPaid = _cashAmount1 + _cashAmount2 + Val(redeemedPoints) + _savedRedeemedValue
        If Val(_billAmount - _totalPaid) > 0 Then
            BalanceLabel.Text = "Balance : " & Val(_billAmount - _totalPaid).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            BalanceLabel.Visible = True
        Else
            BalanceLabel.Visible = False
        End If
        ' Change labels and extraAmount are reset on every call, so an earlier overpayment does
        ' not linger after an amount is lowered.
        ChangeTextLabel.Visible = False
        ChangeDueLabel.Visible = False
        extraAmount = 0
        If _billAmount < _totalPaid Then
            ChangeTextLabel.Visible = True
            ChangeDueLabel.Visible = True
            extraAmount = CDec(Val(_totalPaid - _billAmount))
            ChangeDueLabel.Text = extraAmount.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            If _billAmount < _totalPaid Then
                _totalPaid = _billAmount
            End If
        End If
        PaidAmountLabel.Text = _totalPaid.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Same as the first amount: parse with Val and recompute.
    ''' </summary>
    Private Sub txtamount2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AmountBox2.TextChanged
        _cashAmount2 = CDec(Val(AmountBox2.Text))
        totalPaidAmount1()
    End Sub

    Private Sub cmbpaymode2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentModeCombo2.SelectedIndexChanged
        Select Case PaymentModeCombo2.SelectedItem
            Case "Cash"
                TenderedLabel2.Text = "Tendered"
                TranIdLabel2.Text = "Txn. ID"
                TranIdBox2.Enabled = False
                TranIdBox2.Text = ""
                AmountBox2.Focus()
            Case "Card Payment"
                TenderedLabel2.Text = "Amount"
                TranIdLabel2.Text = "Last 5 Digit"
                TranIdBox2.Enabled = True
                TranIdBox2.Text = ""
                TranIdBox2.Focus()
            Case "Mobile Wallet"
                TenderedLabel2.Text = "Amount"
                TranIdLabel2.Text = "Txn. ID"
                TranIdBox2.Enabled = True
                TranIdBox2.Text = ""
                TranIdBox2.Focus()
            Case Else
        End Select
        _paymentMode2 = CStr(PaymentModeCombo2.SelectedItem)
        totalPaidAmount1()
    End Sub

    ''' <summary>
    ''' Opens the Windows calculator as a separate process; nothing is read back from it.
    ''' </summary>
    Private Sub btncalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcButton.Click
        Process.Start("calc.exe")
    End Sub
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        SavePayment("Save")
    End Sub
    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAndPrintButton.Click
        SavePayment("Print")
    End Sub
    ''' <summary>
    ''' Recomputes first so extraAmount and _totalPaid reflect the boxes as they are now, then
    ''' validates, adjusts the first amount and hands everything to the owner. Any failed check
    ''' shows a warning and returns with the dialog still open.
    ''' </summary>
    Private Sub SavePayment(ByVal action As String)
        totalPaidAmount1()
        ' Redemption rules are checked only when points are entered, in this order: minimum
        ' invoice value, per-invoice minimum and maximum points, then the client's available
        ' points.
        If My.Forms.DashboardForm.RewardPointsEnabled AndAlso Val(RedeemPointsBox.Text) > 0 Then
            If _billAmount < Val(rewardMinInvValue) Then
                MessageBox.Show("Minimum invoice value for reward points redemption is " & Defaults.CurrencySymbol & " " & Val(rewardMinInvValue).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            If Val(RedeemPointsBox.Text) < Val(redeemMinPointPerInvoice) Then
                MessageBox.Show("Minimum reward points required for redemption is " & redeemMinPointPerInvoice, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            If Val(RedeemPointsBox.Text) > Val(redeemMaxPointPerInvoice) Then
                MessageBox.Show("Maximum reward points which can be redeemed is " & redeemMaxPointPerInvoice, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            If Val(RedeemPointsBox.Text) > Val(availableRewardPoints) Then
                MessageBox.Show("Reward points to be redeemed cannot be greater than available points!!" & redeemMaxPointPerInvoice, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If
        ' The owner form is picked by its Name. Paying less than the bill is refused unless that
        ' owner's HasCustomer or IsNewCustomer flag is set.
        If Not Me.Owner Is Nothing Then
            Select Case Me.Owner.Name
                Case "frmpos"
                    If Not My.Forms.BillingForm2.HasCustomer AndAlso _totalPaid < _billAmount Then
                        MessageBox.Show("Enter Valid Amount!! Must be equal to bill/invoice amount.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
                Case "frmrestro"
                    If Not My.Forms.BillingForm3.IsNewCustomer AndAlso _totalPaid < _billAmount Then
                        MessageBox.Show("Enter Valid Amount!! Must be equal to bill/invoice amount.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If
            End Select
        End If
        ' Transaction ids are captured, trimmed, only at save time; while editing they live only
        ' in the boxes.
        _txnId1 = Trim(TranIdBox1.Text)
        _txnId2 = Trim(TranIdBox2.Text)
        ' Change comes out of the first amount. Example: bill 1000, first 1100, second 0:
        ' extraAmount 100, so 1000 is passed on. First 50 and second 1050 also gives change 100,
        ' but 50 - 100 is not positive, so the save is refused. A zero first amount skips this
        ' deduction.
        If _cashAmount1 <> 0 Then
            If CDec(Val(_cashAmount1 - extraAmount)) <= 0 Then
                MessageBox.Show("Cash amount cannot be in negative after refunding extra amount. You may also check other payment for incorrect values", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            _cashAmount1 = CDec(Val(_cashAmount1 - extraAmount))
        End If
        ' Amounts, modes, ids, redeemed point text and value, expiry period and redeem rate go to
        ' the owner's method together with the action, "Save" or "Print"; the dialog closes
        ' afterwards in every case that reaches here.
        If Not Me.Owner Is Nothing Then
            Select Case Me.Owner.Name
                Case "frmpos"
                    My.Forms.BillingForm2.SaveSaleInvoice(action, My.Forms.BillingForm2.HasCustomer, _cashAmount1, _paymentMode1, _txnId1, _cashAmount2, _paymentMode2, _txnId2, Trim(RedeemPointsBox.Text), rewardExpirePeriod, redeemedPoints, redeemPointValue)
                Case "frmrestro"
                    My.Forms.BillingForm3.CompletePayment(action, My.Forms.BillingForm3.IsNewCustomer, _cashAmount1, _paymentMode1, _txnId1, _cashAmount2, _paymentMode2, _txnId2, Trim(RedeemPointsBox.Text), rewardExpirePeriod, redeemedPoints, redeemPointValue)
            End Select
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Allows digits, control keys such as backspace, one dot, and two digits after it. Example:
    ''' "12.34" has length 5 and its dot at index 2, and 5 - 2 = 3, so a further digit is refused
    ''' when the caret is past the dot; digits before the dot are still allowed.
    ''' </summary>
    Private Sub txtamount1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountBox1.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If AmountBox1.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If AmountBox1.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso AmountBox1.SelectionStart > AmountBox1.Text.IndexOf(".") AndAlso AmountBox1.Text.Length - AmountBox1.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter as the first amount box.
    ''' </summary>
    Private Sub txtamount2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountBox2.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If AmountBox2.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If AmountBox2.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso AmountBox2.SelectionStart > AmountBox2.Text.IndexOf(".") AndAlso AmountBox2.Text.Length - AmountBox2.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Escape closes the dialog without saving, like the cancel button.
    ''' </summary>
    Private Sub frmpayment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Reads the first AppSettings row into the reward fields. A NULL column leaves its field as it
    ''' was, except round-off, which falls back to False. sqlconn must be closed on entry, since it
    ''' is opened here.
    ''' </summary>
    Private Sub getRewardSettings()
        sqlconn.Open()
        Dim sqlstring As String = "Select RewardGeneratePoint, " & _
            "RewardGenerateAmount, " & _
            "RewardMinInvValue, " & _
            "RewardMaxPointsPerInvoice, " & _
            "RewardPointRoundOff, " & _
            "RewardExpirePeriod, " & _
            "RedeemPointValue, " & _
            "RedeemMaxPointPerInvoice, " & _
            "RedeemMinPointPerInvoice, " & _
            "RewardMinPointBalance from AppSettings"
        Dim cmd As New SqlCeCommand(sqlstring, sqlconn)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read Then
            If Not reader("RewardGeneratePoint") Is DBNull.Value Then
                rewardGeneratePoint = reader("RewardGeneratePoint").ToString()
            End If
            If Not reader("RewardGenerateAmount") Is DBNull.Value Then
                rewardGenerateAmount = reader("RewardGenerateAmount").ToString()
            End If
            If Not reader("RewardMinInvValue") Is DBNull.Value Then
                rewardMinInvValue = reader("RewardMinInvValue").ToString()
            End If
            If Not reader("RewardMaxPointsPerInvoice") Is DBNull.Value Then
                rewardMaxPointsPerInvoice = reader("RewardMaxPointsPerInvoice").ToString()
            End If
            If Not reader("RewardPointRoundOff") Is DBNull.Value Then
                If CBool(reader("RewardPointRoundOff")) Then
                    rewardPointRoundOff = True
                Else
                    rewardPointRoundOff = False
                End If
            Else
                rewardPointRoundOff = False
            End If
            If Not reader("RewardExpirePeriod") Is DBNull.Value Then
                rewardExpirePeriod = reader("RewardExpirePeriod").ToString()
            End If
            If Not reader("RedeemPointValue") Is DBNull.Value Then
                redeemPointValue = reader("RedeemPointValue").ToString()
            End If
            If Not reader("RedeemMaxPointPerInvoice") Is DBNull.Value Then
                redeemMaxPointPerInvoice = reader("RedeemMaxPointPerInvoice").ToString()
            End If
            If Not reader("RedeemMinPointPerInvoice") Is DBNull.Value Then
                redeemMinPointPerInvoice = reader("RedeemMinPointPerInvoice").ToString()
            End If
            If Not reader("RewardMinPointBalance") Is DBNull.Value Then
                rewardMinPointBalance = reader("RewardMinPointBalance").ToString()
            End If
        End If
        reader.Close()
        sqlconn.Close()
    End Sub

    ''' <summary>
    ''' Converts an invoice total into earned points using the loaded settings; getRewardSettings
    ''' must have run first, or the generate amount reads as 0 and "0" is returned.
    ''' </summary>
    Public Function CalculateRewardPoints(ByVal invTotal As Decimal) As String
        ' Reward point calculator
        ' Based on RewardGeneratePoint, RewardGenerateAmount, RewardMinInvValue, RewardMaxPointsPerInvoice, RewardPointRoundOff
        Dim extraPoint As String = "0"
        ' Below the minimum invoice value, or with no RewardGenerateAmount, no points are earned
        ' and "0" is returned.
        If CDbl(invTotal) < Val(rewardMinInvValue) OrElse Val(rewardGenerateAmount) = 0 Then
            Return extraPoint
        End If
        ' Example: amount 100, points 1, invoice 2,550 gives 25.5 points.
        Dim invModuloTotal As Decimal = invTotal / Val(rewardGenerateAmount)
        invModuloTotal = invModuloTotal * Val(rewardGeneratePoint)
        ' A cap of 0 or less means unlimited. Example: a cap of 20 turns 25.5 into 20.
        If Val(rewardMaxPointsPerInvoice) > 0 Then
            If invModuloTotal > Val(rewardMaxPointsPerInvoice) Then
                invModuloTotal = Val(rewardMaxPointsPerInvoice)
            End If
        End If
        ' Decimal.ToInt32 truncates, so 25.5 becomes 25; without round-off the value is rounded to
        ' two places, e.g. 25.456 to 25.46.
        If rewardPointRoundOff Then
            extraPoint = CStr(Decimal.ToInt32(invModuloTotal))
        Else
            extraPoint = CStr(Math.Round(invModuloTotal, 2))
        End If
        Return extraPoint
    End Function

    ''' <summary>
    ''' Computes the client's redeemable points and fills the reward tab. Earned, expired-by-today
    ''' and spent totals are summed first; the expired sum only decides whether the newest-first
    ''' walk below is needed.
    ''' </summary>
    Private Sub ShowRewardPoints(ByVal clientId As String)
        ' Calculate total points available for redemption
        Dim rewardCumulativePoint As New Decimal(0)
        Dim rewardEarned As New Decimal(0)
        Dim rewardExpired As New Decimal(0)
        Dim rewardUsed As New Decimal(0)
        sqlconn.Open()
        Dim sqlstring As String = "Select Sum(PointsEarned) as Expr1 " & _
                    "from PointsEarned WHERE ClientId = @ClientId"
        Dim cmd As New SqlCeCommand(sqlstring, sqlconn)
        cmd.Parameters.AddWithValue("@ClientId", clientId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        ' SUM over no rows gives NULL, so a client with no records keeps 0.
        If reader.Read AndAlso Not reader("Expr1") Is DBNull.Value Then
            rewardEarned = Val(reader("Expr1"))
        End If
        reader.Close()
        sqlstring = "Select Sum(PointsEarned) as Expr1 " & _
                    "from PointsEarned WHERE ClientId = @ClientId and ExpiringOn <= @ExpiryDate"
        cmd = New SqlCeCommand(sqlstring, sqlconn)
        cmd.Parameters.AddWithValue("@ClientId", clientId)
        ' Compared with today's date at midnight, so only expiry dates up to the start of today
        ' are counted here.
        cmd.Parameters.AddWithValue("@ExpiryDate", Now.Date)
        reader = cmd.ExecuteReader
        If reader.Read AndAlso Not reader("Expr1") Is DBNull.Value Then
            rewardExpired = Val(reader("Expr1"))
        End If
        reader.Close()
        sqlstring = "Select Sum(PointsUsed) as Expr1 " & _
                        "from SpentPoints WHERE ClientId = @ClientId"
        cmd = New SqlCeCommand(sqlstring, sqlconn)
        cmd.Parameters.AddWithValue("@ClientId", clientId)
        reader = cmd.ExecuteReader
        If reader.Read AndAlso Not reader("Expr1") Is DBNull.Value Then
            rewardUsed = Val(reader("Expr1"))
        End If
        reader.Close()
        ' Nothing expired: the balance is simply earned minus used, clamped at zero further down.
        If rewardExpired <= 0 Then
            rewardCumulativePoint = rewardEarned - rewardUsed
        ElseIf rewardEarned > 0 Then
            rewardCumulativePoint = rewardEarned - rewardUsed
            If rewardCumulativePoint > 0 Then
                Dim dsClientBal As New DataTable()
                ' Expiry walk over SALE rows, newest first, on its own connection while sqlconn
                ' stays open.
                sqlstring = "Select PointsEarned, ExpiringOn " & _
                        "from PointsEarned WHERE TranType = 'SALE' and ClientId = @ClientId Order By Id Desc"
                Using con As New SqlCeConnection(DBPath)
                    Using sqlComm As New SqlCeCommand(sqlstring, con)
                        sqlComm.Parameters.AddWithValue("@ClientId", clientId)
                        Using da As New SqlCeDataAdapter(sqlComm)
                            dsClientBal = New DataTable()
                            da.Fill(dsClientBal)
                        End Using
                    End Using
                End Using
                ' No SALE rows means no balance at all, even if the sums were positive.
                If dsClientBal.Rows.Count <= 0 Then
                    rewardCumulativePoint = 0
                Else
                    ' The remaining balance is treated as made of the newest earnings. Example:
                    ' 120 used of 300 earned leaves 180; rows newest first are 50 (valid), 100
                    ' (expired), 150 (expired). 50 leaves 130; the 100 counts as expired, leaving
                    ' 30; only 30 of the 150 counts as expired, then the walk stops. Expired 130,
                    ' balance 50.
                    Dim tempRewardPoint2 As Decimal = rewardEarned - rewardUsed
                    rewardExpired = 0
                    For Each row As DataRow In dsClientBal.Rows
                        If Val(row("PointsEarned")) > tempRewardPoint2 Then
                            ' Only the still-unspent portion of an older row can expire; this
                            ' comparison uses the current time, not today's date.
                            If Not row("ExpiringOn") Is DBNull.Value AndAlso row("ExpiringOn") < Now Then
                                rewardExpired = rewardExpired + tempRewardPoint2
                                Exit For
                            End If
                        Else
                            If Not row("ExpiringOn") Is DBNull.Value AndAlso row("ExpiringOn") < Now Then
                                rewardExpired = rewardExpired + Val(row("PointsEarned"))
                            End If
                        End If
                        tempRewardPoint2 = tempRewardPoint2 - Val(row("PointsEarned"))
                        If tempRewardPoint2 <= 0 Then Exit For
                    Next
                    rewardCumulativePoint = (rewardEarned - rewardUsed)
                    rewardCumulativePoint = rewardCumulativePoint - rewardExpired
                    If rewardCumulativePoint < 0 Then
                        rewardCumulativePoint = 0
                    End If
                End If
            Else
                rewardCumulativePoint = 0
            End If
        Else
            rewardCumulativePoint = 0
        End If
        sqlconn.Close()

        ' Points redeemed on the saved invoice are added back for the same client, so editing that
        ' invoice does not count them as already spent.
        If _savedClientId = clientId Then
            rewardCumulativePoint = rewardCumulativePoint + Val(_savedRedeemPoints)
        End If
        ' The minimum point balance is held back: 500 points with a minimum of 100 leaves 400
        ' redeemable, and a negative result becomes 0.
        rewardCumulativePoint = rewardCumulativePoint - Val(rewardMinPointBalance)
        If rewardCumulativePoint < 0 Then
            rewardCumulativePoint = 0
        End If
        availableRewardPoints = CStr(rewardCumulativePoint)
        ' New invoices, or saved ones without a stored rate, use the current redeemPointValue;
        ' otherwise the stored rate. Example: 400 points at 0.25 show as 100.00.
        If _savedInvoiceId = String.Empty Then
            rewardActualStr = CStr(CDbl(rewardCumulativePoint) * Val(redeemPointValue))
        ElseIf _redeemPointRate = String.Empty Then
            rewardActualStr = CStr(CDbl(rewardCumulativePoint) * Val(redeemPointValue))
        Else
            rewardActualStr = CStr(CDbl(rewardCumulativePoint) * Val(_redeemPointRate))
        End If
        TotalPointsBox.Text = availableRewardPoints & " (" & Defaults.CurrencySymbol & " " & Val(rewardActualStr).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) & ")"
        ' The redemption is reset each time points are shown; Load writes the saved points back
        ' after this call.
        RedeemPointsBox.Text = ""
        RedeemValueBox.Text = Defaults.CurrencySymbol & " 0.00"
        ' Points are offered only when the available points exceed the per-invoice minimum; the
        ' upper bound shown is the smaller of the maximum and the available points.
        If Val(redeemMinPointPerInvoice) < Val(availableRewardPoints) Then
            If Val(availableRewardPoints) > Val(redeemMaxPointPerInvoice) Then
                RedeemMessageLabel.Text = "You can redeem points between " & redeemMinPointPerInvoice & " and " & redeemMaxPointPerInvoice
            Else
                RedeemMessageLabel.Text = "You can redeem points between " & redeemMinPointPerInvoice & " and " & availableRewardPoints
            End If
            RedeemMessageLabel.ForeColor = Color.Green
        Else
            RedeemMessageLabel.Text = "No points available for redemption!!"
            RedeemMessageLabel.ForeColor = Color.Red
        End If
        NoPointsPanel.Visible = False
    End Sub

    ''' <summary>
    ''' Entering more than the available points empties the box; that assignment re-enters this
    ''' handler with empty text before redeemedPoints is cleared and the totals recomputed.
    ''' </summary>
    Private Sub txtredeempoints_TextChanged(sender As Object, e As EventArgs) Handles RedeemPointsBox.TextChanged
        If Val(RedeemPointsBox.Text) > CDbl(availableRewardPoints) Then
            RedeemPointsBox.Text = ""
            redeemedPoints = String.Empty
            totalPaidAmount1()
        Else
            If Val(RedeemPointsBox.Text) >= 0 Then
                ' The rate choice matches ShowRewardPoints. Example: 40 points at 0.5 show 20.00
                ' and set redeemedPoints to "20", which totalPaidAmount1 counts as paid.
                If _savedInvoiceId = String.Empty Then
                    RedeemValueBox.Text = Defaults.CurrencySymbol & " " & Val(Val(RedeemPointsBox.Text) * Val(redeemPointValue)).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    redeemedPoints = CStr(Val(RedeemPointsBox.Text) * Val(redeemPointValue))
                ElseIf _redeemPointRate = String.Empty Then
                    RedeemValueBox.Text = Defaults.CurrencySymbol & " " & Val(Val(RedeemPointsBox.Text) * Val(redeemPointValue)).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    redeemedPoints = CStr(Val(RedeemPointsBox.Text) * Val(redeemPointValue))
                Else
                    RedeemValueBox.Text = Defaults.CurrencySymbol & " " & Val(Val(RedeemPointsBox.Text) * Val(_redeemPointRate)).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    redeemedPoints = CStr(Val(RedeemPointsBox.Text) * Val(_redeemPointRate))
                End If
            Else
                RedeemValueBox.Text = Defaults.CurrencySymbol & " 0.00"
                redeemedPoints = String.Empty
            End If
            totalPaidAmount1()
        End If
    End Sub

    ''' <summary>
    ''' Digits and control keys only, so typed points are whole numbers and cannot be negative.
    ''' </summary>
    Private Sub txtredeempoints_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RedeemPointsBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Entering the reward tab puts the caret in the points box.
    ''' </summary>
    Private Sub TabReward_Enter(sender As Object, e As EventArgs) Handles RewardTab.Enter
        RedeemPointsBox.Focus()
    End Sub

    Private Sub txtredeempoints_VisibleChanged(sender As Object, e As EventArgs) Handles RedeemPointsBox.VisibleChanged
        If RedeemPointsBox.Visible Then
            RedeemPointsBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns the same redeemable balance as ShowRewardPoints, including the saved-invoice
    ''' add-back and the minimum-balance reserve, without touching any control or field. It opens
    ''' the shared sqlconn, so it must not run while that connection is open, and it needs
    ''' getRewardSettings for the reserve.
    ''' </summary>
    Public Function GetAvailablePoints(ByVal clientID As String) As Decimal
        ' Calculate point balance of the specified client
        Dim clientCumulativeBal As Decimal = 0
        Dim clientCumulativeEarned As Decimal = 0
        Dim clientCumulativeExpired As Decimal = 0
        Dim clientCumulativeUsed As Decimal = 0
        sqlconn.Open()
        Dim sqlstring As String = "Select Sum(PointsEarned) as Expr1 " & _
                            "from PointsEarned WHERE ClientId = @ClientId"
        Dim sqlcmd As New SqlCeCommand(sqlstring, sqlconn)
        sqlcmd.Parameters.AddWithValue("@ClientId", clientID)
        Dim reader As SqlCeDataReader = sqlcmd.ExecuteReader
        If reader.Read AndAlso Not reader("Expr1") Is DBNull.Value Then
            clientCumulativeEarned = Val(reader("Expr1"))
        End If
        reader.Close()
        sqlstring = "Select Sum(PointsEarned) as Expr1 " & _
                "from PointsEarned WHERE ClientId = @ClientId and ExpiringOn <= @ExpiryDate"
        sqlcmd = New SqlCeCommand(sqlstring, sqlconn)
        sqlcmd.Parameters.AddWithValue("@ClientId", clientID)
        sqlcmd.Parameters.AddWithValue("@ExpiryDate", Now.Date)
        reader = sqlcmd.ExecuteReader
        If reader.Read AndAlso Not reader("Expr1") Is DBNull.Value Then
            clientCumulativeExpired = Val(reader("Expr1"))
        End If
        reader.Close()
        sqlstring = "Select Sum(PointsUsed) as Expr1 " & _
                        "from SpentPoints WHERE ClientId = @ClientId"
        sqlcmd = New SqlCeCommand(sqlstring, sqlconn)
        sqlcmd.Parameters.AddWithValue("@ClientId", clientID)
        reader = sqlcmd.ExecuteReader
        If reader.Read AndAlso Not reader("Expr1") Is DBNull.Value Then
            clientCumulativeUsed = Val(reader("Expr1"))
        End If
        reader.Close()
        ' Calculate client current point allowed for redemption
        If clientCumulativeExpired <= 0 Then
            clientCumulativeBal = clientCumulativeEarned - clientCumulativeUsed
        ElseIf clientCumulativeEarned > 0 Then
            clientCumulativeBal = clientCumulativeEarned - clientCumulativeUsed
            If clientCumulativeBal > 0 Then
                Dim dsClientBal As New DataTable()
                sqlstring = "Select PointsEarned, ExpiringOn " & _
                        "from PointsEarned WHERE TranType = 'SALE' and ClientId = @ClientId Order By Id Desc"
                Using con As New SqlCeConnection(DBPath)
                    Using sqlComm As New SqlCeCommand(sqlstring, con)
                        sqlComm.Parameters.AddWithValue("@ClientId", clientID)
                        Using da As New SqlCeDataAdapter(sqlComm)
                            dsClientBal = New DataTable()
                            da.Fill(dsClientBal)
                        End Using
                    End Using
                End Using
                If dsClientBal.Rows.Count <= 0 Then
                    clientCumulativeBal = 0
                Else
                    Dim tempRewardPoint2 As Decimal = clientCumulativeEarned - clientCumulativeUsed
                    clientCumulativeExpired = 0
                    ' Same newest-first walk as in ShowRewardPoints: only the unspent part of an
                    ' older row can count as expired.
                    For Each row As DataRow In dsClientBal.Rows
                        If Val(row("PointsEarned")) > tempRewardPoint2 Then
                            If Not row("ExpiringOn") Is DBNull.Value AndAlso row("ExpiringOn") < Now Then
                                clientCumulativeExpired = clientCumulativeExpired + tempRewardPoint2
                                Exit For
                            End If
                        Else
                            If Not row("ExpiringOn") Is DBNull.Value AndAlso row("ExpiringOn") < Now Then
                                clientCumulativeExpired = clientCumulativeExpired + Val(row("PointsEarned"))
                            End If
                        End If
                        tempRewardPoint2 = tempRewardPoint2 - Val(row("PointsEarned"))
                        If tempRewardPoint2 <= 0 Then Exit For
                    Next
                    clientCumulativeBal = (clientCumulativeEarned - clientCumulativeUsed)
                    clientCumulativeBal = clientCumulativeBal - clientCumulativeExpired
                    If clientCumulativeBal < 0 Then
                        clientCumulativeBal = 0
                    End If
                End If
            Else
                clientCumulativeBal = 0
            End If
        Else
            clientCumulativeBal = 0
        End If
        sqlconn.Close()
        If _savedClientId = clientID Then
            clientCumulativeBal = clientCumulativeBal + Val(_savedRedeemPoints)
        End If
        ' Reserve subtraction and clamp at zero, as in ShowRewardPoints.
        clientCumulativeBal = clientCumulativeBal - Val(rewardMinPointBalance)
        If clientCumulativeBal < 0 Then
            clientCumulativeBal = 0
        End If
        Return clientCumulativeBal
    End Function
End Class
