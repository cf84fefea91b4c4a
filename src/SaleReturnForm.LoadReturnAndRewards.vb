' Loads a saved sale return into the form and manages its item grid, shipping tax, input filtering
' and reward points. LoadSaleReturn fills the header, TCS, payment and item lines from the
' database, then builds ItemsTable rows and ends in RefreshTaxDisplay and LoadParticulars. The
' grid handlers store the picked row in ItemCount, which RemoveSelectedItem and the particulars
' form then act on. _connection is shared: LoadSaleReturn and LoadRewardSettings open and close it
' themselves, while LoadPointsEarned borrows it while it is open. CalculateRewardPoints depends on
' the fields that LoadRewardSettings and LoadPointsEarned fill, so both must run before it.
Imports System.Data.SqlServerCe

Partial Public Class SaleReturnForm
    Inherits Form

    ''' <summary>
    ''' Holds the return number as read from SaleReturns, with no change made to it.
    ''' </summary>
    Private RetNoWithoutPrefix As String
    Private DocTaxMethod As Integer
    Private SerialNoLabel As String
    Private RewardMaxPoints As String
    ''' <summary>
    ''' Chooses how CalculateRewardPoints rounds: true truncates to whole points, false keeps two
    ''' decimals. It is set only by LoadRewardSettings and is false when the setting is null.
    ''' </summary>
    Private RoundOff As Boolean
    ''' <summary>
    ''' Client id taken from the PointsEarned row of the linked invoice. It keeps its earlier value
    ''' when no row is found.
    ''' </summary>
    Private RewardClientId As String
    Private _isRateEdited As Boolean
    ''' <summary>
    ''' Marks that _firstUnitSalePrice holds the price captured on the first switch to unit index 1.
    ''' Nothing in this file resets it.
    ''' </summary>
    Private _firstUnitPriceSaved As Boolean

    ''' <summary>
    ''' Rebinds the grid to ItemsTable and recalculates taxes. It repeats the last steps of
    ''' LoadSaleReturn so that outside changes to ItemsTable show up.
    ''' </summary>
    Friend Sub BindItemsGrid()

        ItemsGridView.DataSource = ItemsTable
        ItemsGridView.ClearSelection()

        RefreshTaxDisplay()

    End Sub

    ''' <summary>
    ''' A single click on a data row opens the context menu at the mouse. The screen position is
    ''' made form-relative by subtracting the form location and fixed offsets. Header clicks
    ''' (RowIndex -1) are ignored.
    ''' </summary>
    Private Sub ShowItemContextMenu(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGridView.CellClick

        If e.RowIndex >= 0 Then

            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim thepoint As New Point(x, y)
            ContextMenu.Show(Me, thepoint)

            ' ItemCount is the row index that RemoveSelectedItem deletes and the particulars form
            ' edits, so it must be set on each click.
            ItemCount = ItemsGridView.CurrentCell.RowIndex

        End If

    End Sub

    ''' <summary>
    ''' A double-click selects the row for editing and opens the particulars form owned by this
    ''' form. It is not opened a second time if it is already visible.
    ''' </summary>
    Private Sub OnItemCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGridView.CellDoubleClick

        If e.RowIndex >= 0 Then

            ItemCount = e.RowIndex

            If My.Forms.SaleReturnParticularsForm.Visible = False Then
                My.Forms.SaleReturnParticularsForm.Show(Me)
            End If

        End If

    End Sub

    Private Sub ShowSidePanel(sender As Object, e As EventArgs) Handles ModifyParticularMenuItem.Click
        If My.Forms.SaleReturnParticularsForm.Visible = False Then
            My.Forms.SaleReturnParticularsForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when the dashboard's ConfirmActions is on; No is the default
    ''' button. It then deletes the row at ItemCount and renumbers the rest. The change reaches the
    ''' database only when the return is saved.
    ''' </summary>
    Private Sub RemoveSelectedItem(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click

        If My.Forms.DashboardForm.ConfirmActions Then

            If MessageBox.Show("Are you sure to remove selected particular?" & Environment.NewLine & Environment.NewLine & "Note : You need to save this sale return to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If

        ItemsTable.Rows(ItemCount).Delete()

        ' Renumbers the Id column 1, 2, 3… in current row order so the displayed sequence has no
        ' gap. For example, removing row 2 of 4 leaves Ids 1, 2, 3.
        Dim Id As Integer = 1
        Dim seq As Integer = 0
        For Each row As DataRow In ItemsTable.Rows
            ItemsTable.Rows(seq)("Id") = Id
            Id = Id + 1
            seq = seq + 1
        Next
        seq = 0

        ItemsGridView.DataSource = ItemsTable
        ItemsGridView.ClearSelection()

        RefreshTaxDisplay()

        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' An empty ReturnId closes the form at once. Otherwise it reads the return header, TCS, reward
    ''' points, payment and lines in that order on _connection, then builds one ItemsTable row per
    ''' line. If no header row is found, the controls stay blank, and the later lookups use whatever
    ''' _invoiceId already held.
    ''' </summary>
    Private Sub LoadSaleReturn(ByVal ReturnId As String)

        If ReturnId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        _connection.Open()

        Dim Sql As String
        Dim dr As SqlCeDataReader
        Dim cmd As SqlCeCommand

        Dim RetType As String = String.Empty
        Dim RetNo As String = String.Empty
        Dim ClientName As String = String.Empty

        Sql = "Select * from SaleReturns where Id = @Id"

        cmd = New SqlCeCommand(Sql, _connection)
        cmd.Parameters.AddWithValue("Id", ReturnId)
        dr = cmd.ExecuteReader

        If dr.Read Then

            ' The invoice handlers are detached while the stored invoice is written into the
            ' combo. This stops OnInvoiceSelected and OnInvoiceNoLeave from acting as if the user
            ' picked it. They are attached again right after.
            RemoveHandler InvoiceNoComboBox.SelectedIndexChanged, AddressOf OnInvoiceSelected
            RemoveHandler InvoiceNoComboBox.Leave, AddressOf OnInvoiceNoLeave

            If Not dr("InvoiceNo") Is DBNull.Value Then
                InvoiceNoComboBox.Text = dr("InvoiceNo").ToString
                Me._invoiceNo = dr("InvoiceNo").ToString
                Me._invoiceId = dr("InvoiceId").ToString
                ' Once a return is tied to an invoice, the invoice can no longer be changed.
                ' FocusNextField relies on this Enabled state.
                InvoiceNoComboBox.Enabled = False
            End If

            AddHandler InvoiceNoComboBox.SelectedIndexChanged, AddressOf OnInvoiceSelected
            AddHandler InvoiceNoComboBox.Leave, AddressOf OnInvoiceNoLeave

            If Not dr("ReturnType") Is DBNull.Value Then
                ' FindStringExact returns -1 when the stored type is not in the list, which leaves
                ' no item selected.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(dr("ReturnType"))
                TypeComboBox.Enabled = False
                RetType = dr("ReturnType").ToString
            End If

            If Not dr("ReturnReason") Is DBNull.Value Then
                ReasonComboBox.SelectedIndex = ReasonComboBox.FindStringExact(dr("ReturnReason"))
            End If

            If Not dr("ReturnNo") Is DBNull.Value Then
                RetNo = dr("ReturnNo").ToString
                RetNoWithoutPrefix = RetNo
            End If

            If Not dr("TranDate") Is DBNull.Value Then
                DatePicker.Value = dr("TranDate")
            End If

            If Not dr("MobileNo") Is DBNull.Value Then
                MobileTextBox.Text = dr("MobileNo").ToString
            End If

            ' A non-null AccountId marks a registered client shown in ClientComboBox. Otherwise
            ' the return is treated as a guest and the name goes into the free-text box.
            If Not dr("AccountId") Is DBNull.Value Then

                ClientRadio.Checked = True

                If Not dr("ClientName") Is DBNull.Value Then
                    ' Detaching OnClientSelected keeps the client details just loaded from being
                    ' overwritten by the selection handler.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientSelected
                    ClientComboBox.Text = dr("ClientName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientSelected
                    ClientName = dr("ClientName").ToString
                End If

            Else

                GuestRadio.Checked = True

                If Not dr("ClientName") Is DBNull.Value Then
                    ClientNameTextBox.Text = dr("ClientName").ToString
                    ClientName = dr("ClientName").ToString
                End If

            End If

            If Not dr("ClientState") Is DBNull.Value Then
                StateComboBox.Text = dr("ClientState").ToString
            End If

            If Not dr("Address") Is DBNull.Value Then
                AddressTextBox.Text = dr("Address").ToString
            End If

            If Not dr("ClientGSTIN") Is DBNull.Value Then
                ClientGstinTextBox.Text = dr("ClientGSTIN").ToString
            End If

            If Not dr("DeliveryTerms") Is DBNull.Value Then
                DeliveryTermsTextBox.Text = dr("DeliveryTerms").ToString
            End If

            If Not dr("Remarks") Is DBNull.Value Then
                RemarksTextBox.Text = dr("Remarks").ToString
            End If

            ' Shipping is switched on only when an amount was stored. The tax rate is then read
            ' only under that amount.
            If Not dr("ShippingAmt") Is DBNull.Value Then
                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = dr("ShippingAmt").ToString
                If Not dr("ShippingTaxRate") Is DBNull.Value Then
                    ShippingTaxComboBox.Text = dr("ShippingTaxRate").ToString
                End If
            End If

            If Not dr("DocTaxMethod") Is DBNull.Value Then
                ' The DocTaxMethod column is stored in invoiceDateAllow, not in the DocTaxMethod
                ' field.
                invoiceDateAllow = CType(dr("DocTaxMethod"), Integer)
            End If

            If Not dr("ShippingCessRate") Is DBNull.Value Then
                _shippingCessRate = dr("ShippingCessRate").ToString
            End If

            ' An empty or null cess rate falls back to Defaults.DefaultDiscount.
            If _shippingCessRate = String.Empty Or _shippingCessRate = "" Then
                _shippingCessRate = Defaults.DefaultDiscount
            End If

            Me.Text = ClientName & " (Sale Return No.: " & RetNo & ", Type : " & RetType & ") - Sale Return Details"

        End If

        dr.Close()

        ' TCS is looked up from the linked invoice only when taxes are shown. A missing invoice
        ' row or a null TCS both leave _tcs empty.
        If Defaults.ShowTax Then

            Sql = "Select TCS from SaleInvoices where Id = @Id"

            cmd = New SqlCeCommand(Sql, _connection)
            cmd.Parameters.AddWithValue("Id", _invoiceId)
            dr = cmd.ExecuteReader

            If dr.Read Then
                If Not dr("TCS") Is DBNull.Value Then
                    _tcs = dr("TCS").ToString
                Else
                    _tcs = String.Empty
                End If
            Else
                _tcs = String.Empty
            End If

            dr.Close()

        End If


        ' Must run before _connection is closed further down, because LoadPointsEarned reads through
        ' _connection without opening it.
        If My.Forms.DashboardForm.RewardPointsEnabled Then
            LoadPointsEarned(_invoiceId)
        End If

        ' Only the first payment row linked to the return is used. _paymentAmount keeps the raw
        ' value, while the text box shows the formatted amount.
        Sql = "Select * from PaymentRegister where ReturnTranId = @Id"

        cmd = New SqlCeCommand(Sql, _connection)
        cmd.Parameters.AddWithValue("Id", ReturnId)
        dr = cmd.ExecuteReader

        If dr.Read Then

            If Not dr("Amount") Is DBNull.Value Then
                InvoiceAmountPaidTextBox.Text = AppUtilities.FormatAmount(CDec(dr("Amount").ToString))
                _paymentAmount = Val(dr("Amount"))
            End If

            ' The mode goes first: choosing it clears the reference.
            If Not dr("PaymentMode") Is DBNull.Value Then
                ' A stored "Card" is shown as the list item "Card Payment"; any other mode is
                ' selected by its own text.
                PaymentModeComboBox.SelectedItem = If(dr("PaymentMode").ToString = "Card", "Card Payment", dr("PaymentMode").ToString)
            End If

            If Not dr("PaymentRef") Is DBNull.Value Then
                TransactionIdTextBox.Text = dr("PaymentRef").ToString
            End If

        End If

        dr.Close()

        ' Lines flagged as deleted are skipped. Ordering by Id keeps the grid in entry order.
        Sql = "SELECT * from SaleReturnParticulars where ReturnTranId = @Id and Deleted = 0 Order By Id ASC"

        Dim NewDT As New DataTable

        ' The lines are filled through their own connection, so _connection is not needed for this
        ' read.
        Using connection As New System.Data.SqlServerCe.SqlCeConnection(_connectionString)
            Using cmd2 As New System.Data.SqlServerCe.SqlCeCommand(Sql, connection)
                cmd2.Parameters.AddWithValue("@Id", ReturnId)
                Using da As New System.Data.SqlServerCe.SqlCeDataAdapter(cmd2)
                    da.Fill(NewDT)
                End Using
            End Using
        End Using

        _connection.Close()

        ' tblCount gives the grid row sequence from 1, while Id carries the line's SaleRecordId.
        Dim tblCount As Integer = 1
        Dim Id As Integer = 1

        Dim ItemId As String = String.Empty
        Dim ItemName As String = String.Empty
        Dim Unit As String = String.Empty
        Dim Qty As String = String.Empty
        Dim Sale As String = String.Empty
        Dim DiscRate As String = String.Empty
        Dim DiscPer As String = String.Empty
        Dim Amount As String = String.Empty
        Dim CGSTRate As String = String.Empty
        Dim SGSTRate As String = String.Empty
        Dim IGSTRate As String = String.Empty
        Dim Description As String = String.Empty
        Dim loadGSTRate As String = String.Empty
        Dim SerialNo As String = String.Empty
        Dim MRP As String = String.Empty
        Dim ExpiryDate As String = String.Empty
        Dim CessRate As String = String.Empty
        Dim UIUoM As String = String.Empty
        Dim UIQty As String = String.Empty

        For Each row As DataRow In NewDT.Rows

            ' Every per-line value is cleared first so nothing carries over from the previous
            ' line.
            ItemId = String.Empty
            ItemName = String.Empty
            Unit = String.Empty
            Qty = String.Empty
            Sale = String.Empty
            DiscPer = String.Empty
            Amount = String.Empty
            CGSTRate = String.Empty
            SGSTRate = String.Empty
            IGSTRate = String.Empty
            Description = String.Empty
            loadGSTRate = String.Empty
            SerialNo = String.Empty
            MRP = String.Empty
            ExpiryDate = String.Empty
            CessRate = String.Empty
            UIUoM = String.Empty
            UIQty = String.Empty

            Id = row("SaleRecordId")

            ItemId = row("ItemId").ToString
            ItemName = row("ItemName").ToString
            Unit = row("Unit").ToString
            Qty = row("Qty").ToString
            Sale = row("SalePrice").ToString
            DiscPer = row("Discount").ToString
            Amount = row("Amount").ToString
            CGSTRate = row("CGSTRate").ToString
            SGSTRate = row("SGSTRate").ToString
            IGSTRate = row("IGSTRate").ToString
            Description = row("Description").ToString
            SerialNo = row("SerialNo").ToString
            MRP = row("MRP").ToString
            CessRate = row("CessRate").ToString
            UIUoM = row("UIUoM").ToString
            UIQty = row("UIQty").ToString

            ' A null or empty display unit or quantity falls back to the stock Unit and Qty.
            If row("UIUoM") Is DBNull.Value Then
                UIUoM = Unit
            ElseIf row("UIUoM").ToString = "" Then
                UIUoM = Unit
            End If

            If row("UIQty") Is DBNull.Value Then
                UIQty = Qty
            ElseIf row("UIQty").ToString = "" Then
                UIQty = Qty
            End If

            If Not row("ExpiryDate") Is DBNull.Value Then
                ExpiryDate = row("ExpiryDate").ToString
            End If

            ' loadGSTRate holds the display text of the line. It starts with the item name, adds
            ' the description (always when ShowBarcode, else per item setting), then the serial,
            ' then the expiry.
            If Description = "" Then
                loadGSTRate = ItemName
            Else

                If Defaults.ShowBarcode Then
                    loadGSTRate = ItemName & Environment.NewLine & Description
                Else
                    If AppUtilities.IsPrintDescEnabled(ItemId) = False Then
                        loadGSTRate = ItemName
                    Else
                        loadGSTRate = ItemName & Environment.NewLine & Description
                    End If

                End If

            End If

            Dim isSerialNoDisp As Boolean = False

            If SerialNo <> "" Then

                If AppUtilities.IsPrintSerialEnabled(ItemId) Then
                    isSerialNoDisp = True
                    loadGSTRate = loadGSTRate & Environment.NewLine & serialCaption & SerialNo
                End If

            End If

            If Defaults.ShowUnitColumn Then

                ' Expiry is shown only when the unit column is on and the item allows printing it.
                ' It goes on the serial's line when a serial was shown, else on a new line. CType
                ' parses the stored text as a date.
                If ExpiryDate <> String.Empty AndAlso AppUtilities.IsPrintExpiryEnabled(ItemId) Then

                    If isSerialNoDisp = True Then
                        loadGSTRate = loadGSTRate & " Expiry Date : " & Format(CType(ExpiryDate, Date), "dd/MMM/yyyy")
                    Else
                        loadGSTRate = loadGSTRate & Environment.NewLine & "Expiry Date : " & Format(CType(ExpiryDate, Date), "dd/MMM/yyyy")
                    End If

                End If

            End If


            ' Discounted rate = Sale − Sale × DiscPer / 100, rounded to 2 places. For example,
            ' Sale 200 and DiscPer 10 give 200 − 20 = 180.00. With no discount the sale price is
            ' used as is.
            If DiscPer = String.Empty Or Val(DiscPer) = 0 Then
                DiscRate = Sale
            Else
                Dim DiscountedAmt As Decimal = ((Val(Sale) * Val(DiscPer)) / 100)
                DiscountedAmt = Val(Sale) - DiscountedAmt
                DiscRate = Decimal.Round(DiscountedAmt, 2)
            End If

            ' The values must stay in ItemsTable's column order. CInt and CDec throw if ItemId or
            ' SalePrice is not numeric.
            ItemsTable.Rows.Add(tblCount, Id, CInt(ItemId), ItemName, Unit, Qty, CDec(Sale), _
                                     Amount, CGSTRate, SGSTRate, IGSTRate, DiscPer, Description, _
                                     loadGSTRate, SerialNo, CDec(DiscRate), Val(MRP), ExpiryDate, _
                                     CessRate, UIUoM, UIQty)

            tblCount = tblCount + 1

        Next

        ItemsGridView.DataSource = ItemsTable
        ItemsGridView.ClearSelection()

        ' Taxes are recalculated only after every line is in ItemsTable, and invoice particulars
        ' are loaded last.
        RefreshTaxDisplay()
        LoadParticulars(_invoiceId)

    End Sub


    ''' <summary>
    ''' Looks up the batch expiry for the chosen product and typed serial within the linked invoice,
    ''' and shows it under the field. It does nothing without an invoice. With the unit column off,
    ''' or no product past index 0, or a blank serial, it only clears _batchExpiry and leaves the
    ''' label as it was.
    ''' </summary>
    Private Sub UpdateExpiryLabel(sender As Object, e As EventArgs) Handles SerialNumberTextBox.TextChanged

        If Me._invoiceId = String.Empty Then
            Exit Sub
        End If

        _batchExpiry = String.Empty

        If Defaults.ShowUnitColumn Then
            If ProductNameComboBox.SelectedIndex > 0 And Trim(SerialNumberTextBox.Text) <> "" Then
                _batchExpiry = BillingData.GetInvoiceSerialExpiry(ProductNameComboBox.SelectedValue.ToString, Trim(SerialNumberTextBox.Text), Me._invoiceId)
                If _batchExpiry <> String.Empty Then
                    ExpiryDateLabel.Visible = True
                    ExpiryDateLabel.Text = "Expiry : " & Format(CType(_batchExpiry, Date), "dd/MMM/yyyy")
                Else
                    ExpiryDateLabel.Visible = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A positive value typed with a leading dot gets a zero in front, so ".5" becomes "0.5". Zero
    ''' or negative values are left alone.
    ''' </summary>
    Private Sub ProductDiscountTextBox_Leave(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.Leave
        If Val(ProductDiscountTextBox.Text) <= 0 Then
            'NOTHING
        Else
            If Trim(ProductDiscountTextBox.Text).StartsWith(".") Then
                ProductDiscountTextBox.Text = "0" & Trim(ProductDiscountTextBox.Text)
            End If
        End If
    End Sub

    Private Sub CessComboBox_Leave(sender As Object, e As EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) <= 0 Then
            'NOTHING
        Else
            If Trim(CessComboBox.Text).StartsWith(".") Then
                CessComboBox.Text = "0" & Trim(CessComboBox.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets through only digits, control keys and a single dot. It blocks a third decimal digit:
    ''' for "12.34" the length minus the dot index is 3, so a digit typed after the dot is refused,
    ''' while digits before the dot are still allowed.
    ''' </summary>
    Private Sub CessComboBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CessComboBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

        ' only allow one decimal point
        If CessComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If CessComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") AndAlso CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Caches the shipping amount before recalculating. Taxes are refreshed only while shipping is
    ''' checked.
    ''' </summary>
    Private Sub ShippingTaxComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ShippingTaxComboBox.SelectedIndexChanged

        _shippingCharge = Val(ShippingAmountTextBox.Text)

        If ShippingCheckBox.Checked Then
            RefreshTaxDisplay()
        End If

    End Sub


    ''' <summary>
    ''' Clamps a typed rate above 100 back to "100" and moves the caret to the end, so typing can go
    ''' on. It then refreshes taxes only when shipping is checked.
    ''' </summary>
    Private Sub OnShippingTaxRateChanged(sender As Object, e As EventArgs) Handles ShippingTaxComboBox.TextChanged
        _shippingCharge = Val(ShippingAmountTextBox.Text)
        If Val(ShippingTaxComboBox.Text) > 100 Then
            ShippingTaxComboBox.Text = "100"
            ShippingTaxComboBox.Select(ShippingTaxComboBox.Text.Length, 0)
        End If
        If ShippingCheckBox.Checked Then
            RefreshTaxDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as the cess box: digits, control keys, one dot and at most two decimals.
    ''' </summary>
    Private Sub ValidateTaxRateKeyPress(sender As Object, e As KeyPressEventArgs) Handles ShippingTaxComboBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

        ' only allow one decimal point
        If ShippingTaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If ShippingTaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ShippingTaxComboBox.SelectionStart > ShippingTaxComboBox.Text.IndexOf(".") AndAlso ShippingTaxComboBox.Text.Length - ShippingTaxComboBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' A cess above 999 is reset to "0" rather than clamped, and the caret moves to the end.
    ''' </summary>
    Private Sub CessComboBox_TextChanged(sender As Object, e As EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    ''' <summary>
    ''' Records that the item tax list has been closed.
    ''' </summary>
    Private Sub ItemTaxComboBox_DropDownClosed(sender As Object, e As EventArgs) Handles ItemTaxComboBox.DropDownClosed
        _itemTaxListClosed = True
    End Sub

    Private Sub CessComboBox_DropDownClosed(sender As Object, e As EventArgs) Handles CessComboBox.DropDownClosed
        _cessListClosed = True
    End Sub

    ''' <summary>
    ''' For a loaded return the invoice combo is disabled, so focus goes to the reason instead.
    ''' </summary>
    Private Sub FocusNextField(sender As Object, e As EventArgs) Handles Me.Shown
        If InvoiceNoComboBox.Enabled Then
            InvoiceNoComboBox.Focus()
        Else
            ReasonComboBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Swallows Home, End, Up and Down so these keys cannot change the date.
    ''' </summary>
    Private Sub BlockNavigationKeys(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown

        If e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Reads the reward and redeem settings from the first AppSettings row into form fields.
    ''' RewardGeneratePoint goes to _itemNameText, RewardGenerateAmount to _productCodeText,
    ''' RedeemPointValue to _cessText and RedeemMinPointPerInvoice to _paymentText. It opens
    ''' _connection itself, so it must not run while LoadSaleReturn holds it open. Null columns keep
    ''' their earlier values, except RoundOff, which becomes false.
    ''' </summary>
    Private Sub LoadRewardSettings()

        _connection.Open()

        Dim Sql As String = "Select RewardGeneratePoint, RewardGenerateAmount, " _
            & "RewardMinInvValue, RewardMaxPointsPerInvoice, RewardPointRoundOff, " _
            & "RewardExpirePeriod, RedeemPointValue, RedeemMaxPointPerInvoice, RedeemMinPointPerInvoice, " _
            & "RewardMinPointBalance from AppSettings"

        Dim cmd As New SqlCeCommand(Sql, _connection)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader

        If dr.Read Then
            If Not dr("RewardGeneratePoint") Is DBNull.Value Then
                _itemNameText = dr("RewardGeneratePoint").ToString
            End If
            If Not dr("RewardGenerateAmount") Is DBNull.Value Then
                _productCodeText = dr("RewardGenerateAmount").ToString
            End If
            If Not dr("RewardMinInvValue") Is DBNull.Value Then
                _rewardMinInvValue = dr("RewardMinInvValue").ToString
            End If
            If Not dr("RewardMaxPointsPerInvoice") Is DBNull.Value Then
                RewardMaxPoints = dr("RewardMaxPointsPerInvoice").ToString
            End If
            If Not dr("RewardPointRoundOff") Is DBNull.Value Then
                If CBool(dr("RewardPointRoundOff")) Then
                    RoundOff = True
                Else
                    RoundOff = False
                End If
            Else
                RoundOff = False
            End If
            If Not dr("RewardExpirePeriod") Is DBNull.Value Then
                _rewardExpirePeriod = dr("RewardExpirePeriod").ToString
            End If
            If Not dr("RedeemPointValue") Is DBNull.Value Then
                _cessText = dr("RedeemPointValue").ToString
            End If
            If Not dr("RedeemMaxPointPerInvoice") Is DBNull.Value Then
                _redeemMaxPointPerInvoice = dr("RedeemMaxPointPerInvoice").ToString
            End If
            If Not dr("RedeemMinPointPerInvoice") Is DBNull.Value Then
                _paymentText = dr("RedeemMinPointPerInvoice").ToString
            End If
            If Not dr("RewardMinPointBalance") Is DBNull.Value Then
                _rewardMinPointBalance = dr("RewardMinPointBalance").ToString
            End If
        End If

        dr.Close()
        _connection.Close()

    End Sub

    ''' <summary>
    ''' Expects _connection to be open already. Only the first matching row is read; if no row is
    ''' found, the earlier values of the earned points and client id stay unchanged.
    ''' </summary>
    Private Sub LoadPointsEarned(ByVal InvoiceId As String)

        Dim Sql As String = "Select PointsEarned, ClientId from PointsEarned where DocTranId= @Id"

        Dim cmd As New SqlCeCommand(Sql, _connection)
        cmd.Parameters.AddWithValue("Id", InvoiceId)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader

        If dr.Read Then
            If Not dr("PointsEarned") Is DBNull.Value Then
                _balanceText = dr("PointsEarned").ToString
            End If
            If Not dr("ClientId") Is DBNull.Value Then
                RewardClientId = dr("ClientId").ToString
            End If
        End If

        dr.Close()

    End Sub

    ''' <summary>
    ''' Returns the reward points to reverse for a return amount, as a negative string. It returns
    ''' "0" when the amount is at or below the minimum invoice value, or when the generate amount is
    ''' 0, which also avoids dividing by zero.
    ''' </summary>
    Public Function CalculateRewardPoints(ByVal _TranAmt As Decimal) As String

        Dim retPoint As String = "0"

        If _TranAmt <= Val(_rewardMinInvValue) OrElse Val(_productCodeText) = 0 Then
            Return 0
        Else

            ' Points = amount / _productCodeText × _itemNameText. For example, 550 / 100 × 2 = 11.
            Dim Points As Decimal = _TranAmt / Val(_productCodeText)
            Points = Points * Val(_itemNameText)

            ' The reversal is capped at the points earned on the invoice (_balanceText). With 11
            ' computed and 8 earned, 8 is used.
            If Points > Val(_balanceText) Then
                Points = Val(_balanceText)
            End If

            ' The sign is flipped because the points come back off the client. Decimal.ToInt32
            ' truncates toward zero, so 2.75 gives "-2" with RoundOff and "-2.75" without.
            If RoundOff Then
                retPoint = CType(Decimal.ToInt32(Points * -1), String)
            Else
                retPoint = CType(Math.Round(Points * -1, 2), String)
            End If

        End If

        Return retPoint

    End Function

    ''' <summary>
    ''' Runs only when Defaults.ShowLogo is set. Switching to unit index 1 captures the current sale
    ''' price once, and switching back to index 0 restores it. Index 0 does nothing until a price
    ''' has been captured, and other indices do nothing.
    ''' </summary>
    Private Sub UomComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles UomComboBox.SelectedIndexChanged

        If Defaults.ShowLogo Then

            Select Case UomComboBox.SelectedIndex
                Case 0
                    If _firstUnitPriceSaved = True Then
                        SalePriceTextBox.Text = _firstUnitSalePrice
                    Else
                        Exit Sub
                    End If
                Case 1
                    GoTo SnapBackSelectionCustom
            End Select

            Exit Sub
SnapBackSelectionCustom:

            If _firstUnitPriceSaved = False Then
                _firstUnitSalePrice = Val(Trim(SalePriceTextBox.Text))
                _firstUnitPriceSaved = True
            End If

        End If

    End Sub


    ''' <summary>
    ''' Same key filter for MRP: digits, control keys, one dot and at most two decimals.
    ''' </summary>
    Private Sub MrpTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

        ' only allow one decimal point
        If MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If MrpTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso MrpTextBox.SelectionStart > MrpTextBox.Text.IndexOf(".") AndAlso MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Opens the GST calculator modally, so this form is blocked until it closes.
    ''' </summary>
    Private Sub CalcButton_Click(sender As Object, e As EventArgs) Handles CalcButton.Click

        Dim obj As New GstCalculatorForm
        obj.ShowDialog(Me)

    End Sub

End Class
