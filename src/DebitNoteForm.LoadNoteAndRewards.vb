' Loads a saved debit note from a SQL Server Compact database into this form and keeps its item
' table, input fields and reward figures in step. LoadDebitNote reads the note header on the
' shared _connection, then optionally the invoice's TCS and earned points, then the item rows on a
' separate connection. It turns each item row into a row of _invoiceItems, binds that table to
' ItemsGrid, and calls UpdateTaxControls and LoadSaleItems. Row deletion and RefreshParticulars
' repeat the same bind-and-recalculate steps. LoadRewardSettings must run before
' CalculateRewardPoints, because the calculation reads only the fields that the settings loader
' fills.
Imports System.Data.SqlServerCe

Partial Public Class DebitNoteForm
    Inherits Form

    ''' <summary>
    ''' Rebinds the grid to _invoiceItems and recomputes the tax controls after the table has
    ''' changed, in the same way as the end of LoadDebitNote and DeleteSelectedParticular.
    ''' </summary>
    Friend Sub RefreshParticulars()
        ItemsGrid.DataSource = _invoiceItems
        ItemsGrid.ClearSelection()
        UpdateTaxControls()
    End Sub

    ''' <summary>
    ''' Clicks on a data row (not the header, which has index -1) open the row menu near the mouse
    ''' and record which row DeleteSelectedParticular will remove.
    ''' </summary>
    Private Sub OnParticularCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellClick
        If e.RowIndex >= 0 Then
            ' The form location and small fixed offsets convert the screen mouse position into a
            ' point relative to the form for RowContextMenu.Show.
            Dim x = MousePosition.X - Me.Location.X - 5
            Dim y = MousePosition.Y - Me.Location.Y - 23
            Dim pp As New Point(x, y)
            RowContextMenu.Show(Me, pp)
            _itemCount = ItemsGrid.CurrentCell.RowIndex
        End If
    End Sub

    Private Sub DeleteSelectedParticular(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' The question appears only when the dashboard asks for confirmations, and No is the
        ' default button. Otherwise the row is removed without asking.
        If My.Forms.DashboardForm.ConfirmActions Then
            If MessageBox.Show("Are you sure to remove selected particular?" & Environment.NewLine & Environment.NewLine & "Note : You need to save this document to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' _itemCount comes from the last cell click, so the deleted row is the one the menu was
        ' opened on. After the delete, the loop rewrites Id as 1, 2, 3… in the current row order
        ' so the numbering has no gaps.
        _invoiceItems.Rows(_itemCount).Delete()
        Dim cid As Integer = 1
        Dim rowid As Integer = 0
        For Each drow As DataRow In _invoiceItems.Rows
            _invoiceItems.Rows(rowid).Item("Id") = cid
            cid += 1
            rowid += 1
        Next
        rowid = 0
        ItemsGrid.DataSource = _invoiceItems
        ItemsGrid.ClearSelection()
        UpdateTaxControls()
        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Fills the whole form from one DebitNotes row and its particulars. All database reads happen
    ''' inside Try, so the shared connection is closed even if a query fails. The grid is built only
    ''' after that.
    ''' </summary>
    Private Sub LoadDebitNote(ByVal debitNoteID As String)
        ' An empty id cannot match a note, so the form closes instead of showing blank data.
        If debitNoteID = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        Dim cmd As SqlCeCommand
        ' _connection is opened once here and reused by the header query, the TCS query and
        ' LoadPointsEarned. The Finally block closes it.
        _connection.Open()
        Dim sql As String
        Dim dreader As SqlCeDataReader = Nothing
        Dim prefillType As String = String.Empty
        Dim prefillNumber As String = String.Empty
        Dim prefillClient As String = String.Empty
        Dim dt_particular As New DataTable
        Try
        sql = "Select * from DebitNotes where Id = @Id"
        cmd = New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("Id", debitNoteID)
        dreader = cmd.ExecuteReader

        If dreader.Read Then

            ' The invoice handlers are detached while the combo text is set in code, so loading a
            ' note does not run the selection and validation logic meant for user input.
            RemoveHandler InvoiceNoCombo.SelectedIndexChanged, AddressOf OnInvoiceSelected
            RemoveHandler InvoiceNoCombo.Leave, AddressOf ValidateInvoiceNo

            If dreader.Item("InvoiceNo") IsNot DBNull.Value Then
                InvoiceNoCombo.Text = dreader.Item("InvoiceNo").ToString
                _invoiceNumber = dreader.Item("InvoiceNo").ToString
                ' InvoiceId is read only when InvoiceNo is present. A note without an invoice
                ' leaves _invoiceId as it was and keeps the combo editable.
                _invoiceId = dreader.Item("InvoiceId").ToString
                InvoiceNoCombo.Enabled = False
            End If

            AddHandler InvoiceNoCombo.SelectedIndexChanged, AddressOf OnInvoiceSelected
            AddHandler InvoiceNoCombo.Leave, AddressOf ValidateInvoiceNo

            If dreader.Item("NoteType") IsNot DBNull.Value Then
                ' FindStringExact returns -1 when the stored text is not in the list, which leaves
                ' the combo with no selection.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(dreader.Item("NoteType"))
                TypeComboBox.Enabled = False
                prefillType = dreader.Item("NoteType").ToString
            End If

            If dreader.Item("NoteReason") IsNot DBNull.Value Then
                ReasonCombo.SelectedIndex = ReasonCombo.FindStringExact(dreader.Item("NoteReason"))
            End If

            If dreader.Item("NoteNo") IsNot DBNull.Value Then
                prefillNumber = dreader.Item("NoteNo").ToString
                ' The note number is also stored in _clientGstinValue.
                _clientGstinValue = prefillNumber
            End If

            If dreader.Item("TranDate") IsNot DBNull.Value Then
                DateTimePicker.Value = dreader.Item("TranDate")
            End If

            If dreader.Item("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = dreader.Item("MobileNo").ToString
            End If

            ' A non-null AccountId means the note belongs to a saved client, so the name goes into
            ' ClientCombo. Otherwise the guest option is chosen and the name goes into the
            ' free-text box.
            If dreader.Item("AccountId") IsNot DBNull.Value Then
                ClientRadio.Checked = True
                If dreader.Item("ClientName") IsNot DBNull.Value Then
                    ' OnClientSelected is detached so that setting the name does not trigger the
                    ' client-selection logic.
                    RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientSelected
                    ClientCombo.Text = dreader.Item("ClientName").ToString
                    AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientSelected
                    prefillClient = dreader.Item("ClientName").ToString
                End If
            Else
                GuestRadio.Checked = True
                If dreader.Item("ClientName") IsNot DBNull.Value Then
                    ClientTextBox.Text = dreader.Item("ClientName").ToString
                    prefillClient = dreader.Item("ClientName").ToString
                End If
            End If

            If dreader.Item("ClientState") IsNot DBNull.Value Then
                StateCombo.Text = dreader.Item("ClientState").ToString
            End If

            If dreader.Item("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = dreader.Item("Address").ToString
            End If

            If dreader.Item("ClientGSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = dreader.Item("ClientGSTIN").ToString
            End If

            If dreader.Item("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = dreader.Item("Remarks").ToString
            End If

            If dreader.Item("DocTaxMethod") IsNot DBNull.Value Then
                _gstMode = dreader.Item("DocTaxMethod")
            End If


            ' When _companyName is empty, it takes Defaults.DefaultDiscount.
            If _companyName = String.Empty OrElse _companyName = "" Then
                _companyName = Defaults.DefaultDiscount
            End If

            ' The title is built from the values read above. Null columns leave their part empty,
            ' for example "Acme (Debit Note No.: , Type : )".
            Text = prefillClient & " (Debit Note No.: " & prefillNumber & ", Type : " & prefillType & ") - Debit Note Details"

        End If

        ' The header reader must be closed before another command runs a reader on the same
        ' connection.
        dreader.Close()
        ' TCS is fetched from the linked sale invoice only when tax display is on. A missing
        ' invoice row or a null TCS both give an empty _tcsAmount.
        If Defaults.ShowTax Then
            sql = "Select TCS from SaleInvoices where Id = @Id"
            cmd = New SqlCeCommand(sql, _connection)
            cmd.Parameters.AddWithValue("Id", _invoiceId)
            dreader = cmd.ExecuteReader
            If dreader.Read Then
                If dreader.Item("TCS") IsNot DBNull.Value Then
                    _tcsAmount = dreader.Item("TCS").ToString
                Else
                    _tcsAmount = String.Empty
                End If
            Else
                _tcsAmount = String.Empty
            End If
            dreader.Close()
        End If
        ' Points are read while _connection is still open, because LoadPointsEarned neither opens
        ' nor closes it.
        If My.Forms.DashboardForm.RewardPointsEnabled Then
            LoadPointsEarned(_invoiceId)
        End If
        ' Particulars are read through a new connection built from _connectionString into a
        ' DataTable. Rows flagged Deleted are skipped and rows are ordered by Id, which fixes the
        ' grid order.
        sql = "SELECT * from DebitNoteParticulars where NoteTranId = @Id and Deleted = 0 Order By Id ASC"
        Using cn2 = New SqlCeConnection(_connectionString)
            Using cmd2 = New SqlCeCommand(sql, cn2)
                cmd2.Parameters.AddWithValue("@Id", debitNoteID)
                Using da2 = New SqlCeDataAdapter(cmd2)
                    da2.Fill(dt_particular)
                End Using
            End Using
        End Using
        Finally
            ' The reader may still be open if an exception happened between ExecuteReader and
            ' Close.
            If dreader IsNot Nothing AndAlso Not dreader.IsClosed Then
                dreader.Close()
            End If
            _connection.Close()
        End Try
        ' slno numbers the grid rows 1..n in load order, while note_sno carries each row's
        ' SaleRecordId.
        Dim slno As Integer = 1
        Dim note_sno As Integer = 1
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim Unit As String = String.Empty
        Dim Qty As String = String.Empty
        Dim details As String = String.Empty
        Dim Description As String = String.Empty
        Dim Price As String = String.Empty
        Dim Amount As String = String.Empty
        Dim cgst As String = String.Empty
        Dim sgst As String = String.Empty
        Dim igst As String = String.Empty
        Dim disc As String = String.Empty
        Dim serial_no As String = String.Empty
        Dim mrp As String = String.Empty
        Dim taxp As String = String.Empty
        Dim nett_price As String = String.Empty
        Dim discAmt As Decimal
        Dim cessrate As String = String.Empty
        Dim UQ As String = String.Empty
        Dim UU As String = String.Empty
        For Each drow As DataRow In dt_particular.Rows
            ' Every per-row value is reset so that nothing carries over from the previous
            ' particular.
            itemId = String.Empty
            itemName = String.Empty
            Unit = String.Empty
            Qty = String.Empty
            Price = String.Empty
            details = String.Empty
            Description = String.Empty
            Amount = String.Empty
            cgst = String.Empty
            sgst = String.Empty
            igst = String.Empty
            disc = String.Empty
            serial_no = String.Empty
            mrp = String.Empty
            taxp = String.Empty
            cessrate = String.Empty
            UU = String.Empty
            UQ = String.Empty
            note_sno = drow.Item("SaleRecordId")
            itemId = drow.Item("ItemId").ToString
            itemName = drow.Item("ItemName").ToString
            Unit = drow.Item("Unit").ToString
            Qty = drow.Item("Qty").ToString
            Price = drow.Item("SalePrice").ToString
            disc = drow.Item("Discount").ToString
            Amount = drow.Item("Amount").ToString
            cgst = drow.Item("CGSTRate").ToString
            sgst = drow.Item("SGSTRate").ToString
            igst = drow.Item("IGSTRate").ToString
            Description = drow.Item("Description").ToString
            serial_no = drow.Item("SerialNo").ToString
            mrp = drow.Item("MRP").ToString
            cessrate = drow.Item("CessRate").ToString

            UU = drow.Item("UIUoM").ToString
            UQ = drow.Item("UIQty").ToString

            ' When the UI unit or UI quantity is null or empty, the base Unit and Qty are used
            ' instead, so both grid columns always have a value.
            If drow.Item("UIUoM") Is DBNull.Value Then
                UU = Unit
            Else
                If drow.Item("UIUoM").ToString = "" Then
                    UU = Unit
                End If
            End If

            If drow.Item("UIQty") Is DBNull.Value Then
                UQ = Qty
            Else
                If drow.Item("UIQty").ToString = "" Then
                    UQ = Qty
                End If
            End If

            ' The grid text is the item name alone, or the name with the description on a second
            ' line. The description is added when it is present and either barcode display is on
            ' or the item allows description printing.
            If Description = "" Then
                details = itemName
            Else
                If Defaults.ShowBarcode Then
                    details = itemName & Environment.NewLine & Description
                Else
                    If AppUtilities.IsPrintDescEnabled(itemId) Then
                        details = itemName & Environment.NewLine & Description
                    Else
                        details = itemName
                    End If
                End If
            End If

            ' The net price applies the percentage discount to the sale price and rounds it to two
            ' decimals. For example, price 200 with discount 10 gives 200 − 20 = 180.00. An empty
            ' or zero discount keeps the price unchanged. Val reads non-numeric text as 0.
            If disc <> String.Empty Then
                If Val(disc) <> 0 Then
                    discAmt = ((Val(Price) * Val(disc)) / 100)
                    discAmt = Val(Price) - discAmt
                    nett_price = Decimal.Round(discAmt, 2)
                Else
                    nett_price = Price
                End If
            Else
                nett_price = Price
            End If
            ' Values are added by position, so their order must match the column order of
            ' _invoiceItems. CInt and CDec throw if ItemId or SalePrice is empty or not numeric.
            ' taxp is always empty here.
            _invoiceItems.Rows.Add(slno, note_sno, CInt(itemId), itemName, Unit, Qty, CDec(Price), Amount, cgst, sgst, igst, disc, Description, details, serial_no, CDec(nett_price), Val(mrp), taxp, cessrate, UU, UQ)

            slno += 1
        Next

        ItemsGrid.DataSource = _invoiceItems
        ItemsGrid.ClearSelection()

        UpdateTaxControls()

        ' The sale items of the linked invoice are loaded only after the note's own rows are in
        ' the grid.
        LoadSaleItems(_invoiceId)

    End Sub
    ''' <summary>
    ''' Text such as ".5" becomes "0.5" when focus leaves. Zero or empty text is left untouched.
    ''' </summary>
    Private Sub PrependLeadingZeroToAmount(ByVal sender As Object, ByVal e As EventArgs) Handles ProductDiscountTextBox.Leave
        If Val(ProductDiscountTextBox.Text) > 0 Then
            If Trim(ProductDiscountTextBox.Text).StartsWith(".") Then
                ProductDiscountTextBox.Text = "0" & Trim(ProductDiscountTextBox.Text)
            End If
        End If
    End Sub
    Private Sub PrependLeadingZeroToCess(ByVal sender As Object, ByVal e As EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) > 0 Then
            If Trim(CessComboBox.Text).StartsWith(".") Then
                CessComboBox.Text = "0" & Trim(CessComboBox.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Allows only digits, control keys and a single decimal point, with at most two digits after
    ''' the point.
    ''' </summary>
    Private Sub RestrictCessKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CessComboBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        ' only allow one decimal point
        If CessComboBox.Text.Contains(".") And (e.KeyChar = ".") Then
            e.Handled = True
        End If
        ' The third decimal digit is blocked only when the caret is after the point. For "12.34",
        ' the length 5 minus the point index 2 is 3, so another digit typed after the point is
        ' rejected, while digits before the point are still allowed.
        If CessComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") Then
                If CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    Private Sub ResetCessIfTooLarge(ByVal sender As Object, ByVal e As EventArgs) Handles CessComboBox.TextChanged
        ' Values above 999 reset to "0", and the caret moves to the end so typing continues after
        ' it.
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub
    ''' <summary>
    ''' Only sets the flag when the tax list closes. Nothing in this file clears it.
    ''' </summary>
    Private Sub MarkItemTaxListClosed(ByVal sender As Object, ByVal e As EventArgs) Handles ItemTaxComboBox.DropDownClosed
        _itemTaxListClosed = True
    End Sub

    Private Sub MarkCessListClosed(ByVal sender As Object, ByVal e As EventArgs) Handles CessComboBox.DropDownClosed
        _cessListClosed = True
    End Sub

    ''' <summary>
    ''' When a loaded note has already fixed the invoice number, its combo is disabled, so focus
    ''' goes to the reason instead.
    ''' </summary>
    Private Sub FocusNextField(sender As Object, e As EventArgs) Handles Me.Shown
        If InvoiceNoCombo.Enabled Then
            InvoiceNoCombo.Focus()
        Else
            ReasonCombo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Swallows Home, End, Up and Down so these keys do not change the picked date.
    ''' </summary>
    Private Sub BlockNavigationKeys(sender As Object, e As KeyEventArgs) Handles DateTimePicker.KeyDown
        If e.KeyCode = Keys.Home OrElse
                e.KeyCode = Keys.[End] OrElse
                e.KeyCode = Keys.Down OrElse
                e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Copies the first AppSettings row into form fields: RewardGeneratePoint into _invoiceFormat,
    ''' RewardGenerateAmount into _paymentTerms, RewardMinInvValue into _bankDetails, and the
    ''' round-off flag into _isPrinted. It opens _connection itself, so it must be called while that
    ''' connection is closed. Null columns keep the field's previous value, except the round-off
    ''' flag, which becomes False.
    ''' </summary>
    Private Sub LoadRewardSettings()
        _connection.Open()
        Dim sql As String
        Dim cmd As SqlCeCommand
        Dim dreader As SqlCeDataReader
        sql = "Select RewardGeneratePoint, RewardGenerateAmount, RewardMinInvValue, RewardMaxPointsPerInvoice, RewardPointRoundOff, RewardExpirePeriod, RedeemPointValue, RedeemMaxPointPerInvoice, RedeemMinPointPerInvoice, RewardMinPointBalance from AppSettings"
        cmd = New SqlCeCommand(sql, _connection)
        dreader = cmd.ExecuteReader
        If dreader.Read Then
            If dreader.Item("RewardGeneratePoint") IsNot DBNull.Value Then
                _invoiceFormat = dreader.Item("RewardGeneratePoint").ToString
            End If
            If dreader.Item("RewardGenerateAmount") IsNot DBNull.Value Then
                _paymentTerms = dreader.Item("RewardGenerateAmount").ToString
            End If
            If dreader.Item("RewardMinInvValue") IsNot DBNull.Value Then
                _bankDetails = dreader.Item("RewardMinInvValue").ToString
            End If
            If dreader.Item("RewardMaxPointsPerInvoice") IsNot DBNull.Value Then
                _footerText = dreader.Item("RewardMaxPointsPerInvoice").ToString
            End If

            If dreader.Item("RewardPointRoundOff") IsNot DBNull.Value Then
                If dreader.Item("RewardPointRoundOff") Then
                    _isPrinted = True
                Else
                    _isPrinted = False
                End If
            Else
                _isPrinted = False
            End If

            If dreader.Item("RewardExpirePeriod") IsNot DBNull.Value Then
                _rewardExpirePeriod = dreader.Item("RewardExpirePeriod").ToString
            End If
            If dreader.Item("RedeemPointValue") IsNot DBNull.Value Then
                _filterText = dreader.Item("RedeemPointValue").ToString
            End If
            If dreader.Item("RedeemMaxPointPerInvoice") IsNot DBNull.Value Then
                _redeemMaxPointPerInvoice = dreader.Item("RedeemMaxPointPerInvoice").ToString
            End If
            If dreader.Item("RedeemMinPointPerInvoice") IsNot DBNull.Value Then
                _itemTaxName = dreader.Item("RedeemMinPointPerInvoice").ToString
            End If
            If dreader.Item("RewardMinPointBalance") IsNot DBNull.Value Then
                _cessName = dreader.Item("RewardMinPointBalance").ToString
            End If
        End If
        dreader.Close()
        _connection.Close()
    End Sub
    ''' <summary>
    ''' Reads the points earned on one invoice from the first matching row, storing the points in
    ''' _clientIdentifier and the client in _earnedClientId. The caller must already have
    ''' _connection open.
    ''' </summary>
    Private Sub LoadPointsEarned(ByVal invID As String)
        Dim sql As String
        Dim cmd As SqlCeCommand
        Dim dreader As SqlCeDataReader
        sql = "Select PointsEarned, ClientId from PointsEarned where DocTranId= @Id"
        cmd = New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("Id", invID)
        dreader = cmd.ExecuteReader
        If dreader.Read Then
            If dreader.Item("PointsEarned") IsNot DBNull.Value Then
                _clientIdentifier = dreader.Item("PointsEarned").ToString
            End If
            If dreader.Item("ClientId") IsNot DBNull.Value Then
                _earnedClientId = dreader.Item("ClientId").ToString
            End If
        End If
        dreader.Close()
    End Sub

    ''' <summary>
    ''' Returns "0" unless the amount is strictly above the minimum invoice value and the
    ''' amount-per-point setting is non-zero. Otherwise points = amount / _paymentTerms ×
    ''' _invoiceFormat. For example, 1250 / 100 × 1 = 12.5, which gives "12" when the round-off flag
    ''' is set (Decimal.ToInt32 truncates) and "12.5" when it is not. Math.Round on a Decimal rounds
    ''' halves to even.
    ''' </summary>
    Public Function CalculateRewardPoints(ByVal invoice_point_amt As Decimal) As String
        Dim pt As String = "0"
        If invoice_point_amt > Val(_bankDetails) AndAlso Val(_paymentTerms) <> 0 Then
            Dim p As Decimal
            p = invoice_point_amt / Val(_paymentTerms)
            p = p * Val(_invoiceFormat)
            If _isPrinted Then
                pt = Decimal.ToInt32(p)
            Else
                pt = Math.Round(p, 2)
            End If
        End If
        Return pt
    End Function

    ''' <summary>
    ''' Works only when Defaults.ShowLogo is on. The first switch to the second unit saves the
    ''' current sale price and sets _suppressUnitChange. Switching back to the first unit then
    ''' restores that saved price. The flag is never cleared here, so later switches to the second
    ''' unit do not save the price again.
    ''' </summary>
    Private Sub OnUnitChanged(sender As Object, e As EventArgs) Handles UomComboBox.SelectedIndexChanged
        If Defaults.ShowLogo Then
            Select Case UomComboBox.SelectedIndex
                Case 0
                    If _suppressUnitChange Then
                        SalePriceTextBox.Text = _roundOffAmount
                    End If
                Case 1
                    If Not _suppressUnitChange Then
                        _roundOffAmount = Val(Trim(SalePriceTextBox.Text))
                        _suppressUnitChange = True
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Uses the same key filter as the cess box: digits, one point and at most two decimals when
    ''' typing after the point.
    ''' </summary>
    Private Sub RestrictAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        ' only allow one decimal point
        If MrpTextBox.Text.Contains(".") And (e.KeyChar = ".") Then
            e.Handled = True
        End If
        If MrpTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If MrpTextBox.SelectionStart > MrpTextBox.Text.IndexOf(".") Then
                If MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the search form owns this form, it shows a message chosen by the edit and client flags.
    ''' If both flags are False, no message is shown. Controls are disposed on every close, whoever
    ''' the owner is.
    ''' </summary>
    Private Sub NotifySearchFormOnClose(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmsearchdebitnote" Then
                If _isEditMode And _isClientMode Then
                    My.Forms.SearchDebitNoteForm.ShowMessage("Debit note '" & _productNameValue & "' added and updated successfully!!")
                    My.Forms.SearchDebitNoteForm.FocusSearchBox()
                End If
                If Not _isEditMode And _isClientMode Then
                    My.Forms.SearchDebitNoteForm.ShowMessage("Debit note '" & _productNameValue & "' added successfully!!")
                    My.Forms.SearchDebitNoteForm.FocusSearchBox()
                End If
                If _isEditMode And Not _isClientMode Then
                    My.Forms.SearchDebitNoteForm.ShowMessage("Debit note '" & _productNameValue & "' updated successfully!!")
                    My.Forms.SearchDebitNoteForm.FocusSearchBox()
                End If
            End If
        End If
        _isClosing = True
        DisposeControls()
    End Sub
    ''' <summary>
    ''' Opens the GST calculator as a modal dialog, and Using disposes it after it closes.
    ''' </summary>
    Private Sub CalculateButton_Click(sender As Object, e As EventArgs) Handles CalculateButton.Click
        Using cn As New GstCalculatorForm
            cn.ShowDialog(Me)
        End Using
    End Sub
End Class
