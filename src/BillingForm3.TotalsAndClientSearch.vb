' Works out bill totals from the order items into a summary table of tax, round-off, discount and
' total rows, and finds or registers clients in a SQL Server CE ClientRegister table as the name
' and mobile fields change. RecalculateTotals2 groups tax by rate before the shared tail, while
' RecalculateSummary skips tax; both then subtract the discount, add _cgstAmount, optionally round
' to a whole amount and update the labels and MRP savings. Picking a client name runs
' SearchClients, which either opens SelectCustomerForm or calls LoadClientByName, and the Leave
' handlers check or look up clients by mobile number. Each handler opens and closes the shared
' _connection itself, except LoadClientByName, which runs on the connection its caller left open.
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class BillingForm3
    Inherits Form

    ''' <summary>
    ''' Rebuilds every total from scratch on each call, so it can be re-run after any change to
    ''' _orderItems. Each item adds its tax to exactly one summary row per tax type and rate,
    ''' creating that row the first time the rate is seen.
    ''' </summary>
    Private Sub RecalculateTotals2()
        _cgstTotal = 0
        _igstTotal = 0
        _sgstTotal = 0
        _roundOffAmount = 0
        _discountAmount = 0
        _taxTable.Clear()
        Dim cgstRate As String
        Dim sgstRate As String
        Dim igstRate As String
        Dim rowIndex As Integer = 0
        ' isNewRate is set back to True after each item that scanned a non-empty table, so each
        ' item's lookup starts fresh.
        Dim isNewRate As Boolean = True
        _subTotal = 0
        Dim taxAmount As Decimal
        ' TotalPrice is parsed with CDec on its text, so an empty or non-numeric value throws
        ' here.
        For Each itemRow As DataRow In _orderItems.Rows
            _subTotal += CDec(itemRow("TotalPrice").ToString())

            ' _isFirstLoad True taxes the item as CGST plus SGST; False taxes it as IGST alone.
            If _isFirstLoad = True Then
                cgstRate = itemRow("CGSTRate").ToString()
                sgstRate = itemRow("SGSTRate").ToString()
                If _taxTable.Rows.Count > 0 Then
                    ' Either a CGST row or an SGST row at the item's rate is enough to clear
                    ' isNewRate.
                    For Each taxRow As DataRow In _taxTable.Rows()
                        If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                            isNewRate = False
                        End If
                    Next

                    ' Adds this item's tax onto the matching rows. Amount holds two-decimal text
                    ' that is read back as Decimal, e.g. TotalPrice 1000 at 4.5% gives 45, and an
                    ' existing "45.00" becomes "90.00".
                    If isNewRate = False Then
                        For Each taxRow As DataRow In _taxTable.Rows()
                            If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                rowIndex = _taxTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = _taxTable.Rows(rowIndex)("Amount")
                                Dim cgstValue As Decimal
                                cgstValue = CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate) / 100
                                ' The running totals keep full precision; only the stored row
                                ' amount is cut to two decimals.
                                _cgstTotal += cgstValue
                                cgstValue += existingAmount
                                _taxTable.Rows(rowIndex)("Amount") = Format$(cgstValue, "0.00")
                            End If

                            If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                rowIndex = _taxTable.Rows.IndexOf(taxRow)
                                Dim existingSgstAmount As Decimal = _taxTable.Rows(rowIndex)("Amount")
                                Dim sgstValue As Decimal
                                sgstValue = CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate) / 100
                                _sgstTotal += sgstValue
                                sgstValue += existingSgstAmount
                                _taxTable.Rows(rowIndex)("Amount") = Format$(sgstValue, "0.00")
                            End If
                        Next
                    Else
                        ' No row exists yet for this rate, so a CGST row and an SGST row are
                        ' added; the columns are type, rate, description and amount.
                        taxAmount = CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate) / 100
                        _taxTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format$(taxAmount, "0.00"))
                        _cgstTotal += taxAmount
                        Dim sgstTaxAmount As Decimal
                        sgstTaxAmount = CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate) / 100
                        _taxTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format$(sgstTaxAmount, "0.00"))
                        _sgstTotal += sgstTaxAmount
                    End If
                    isNewRate = True
                Else
                    ' The table is empty, so the first item always creates both of its rows.
                    Dim cgstValue As Decimal
                    cgstValue = CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate) / 100
                    _taxTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format$(cgstValue, "0.00"))
                    _cgstTotal += cgstValue
                    Dim sgstValue As Decimal
                    sgstValue = CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate) / 100
                    _taxTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format$(sgstValue, "0.00"))
                    _sgstTotal += sgstValue
                End If
            Else
                ' Mirrors the CGST/SGST path with a single IGST row per rate.
                igstRate = itemRow("IGSTRate").ToString()
                If _taxTable.Rows.Count > 0 Then
                    For Each taxRow As DataRow In _taxTable.Rows()
                        If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                            isNewRate = False
                        End If
                    Next

                    If isNewRate = False Then
                        For Each taxRow As DataRow In _taxTable.Rows()
                            If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                rowIndex = _taxTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = _taxTable.Rows(rowIndex)("Amount")
                                Dim igstValue As Decimal
                                igstValue = CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate) / 100
                                _igstTotal += igstValue
                                igstValue += existingAmount
                                _taxTable.Rows(rowIndex)("Amount") = Format$(igstValue, "0.00")
                            End If
                        Next
                    Else
                        Dim igstAmount As Decimal
                        igstAmount = CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate) / 100
                        _taxTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format$(igstAmount, "0.00"))
                        _igstTotal += igstAmount
                    End If
                    isNewRate = True
                Else
                    Dim igstAmount As Decimal
                    igstAmount = CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate) / 100
                    _taxTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format$(igstAmount, "0.00"))
                    _igstTotal += igstAmount
                End If
            End If
        Next

        ' Sorting yields a new table; _taxTable now refers to that sorted copy, and the rows added
        ' below go into it.
        _taxTable.DefaultView.Sort = "GSTPercent ASC"
        _taxTable = _taxTable.DefaultView.ToTable()
        Dim billTotal As Decimal
        ' Each tax total is rounded to two decimals before summing, e.g. subtotal 1000 with CGST
        ' 45.004 and SGST 45.004 gives 1090.00.
        billTotal = _subTotal + Math.Round(_cgstTotal, 2) + Math.Round(_sgstTotal, 2) + Math.Round(_igstTotal, 2)
        ' Val reads the leading number in the text, so blank, non-numeric or non-positive input
        ' leaves the flat discount at zero.
        If Val(DiscountAllTextBox.Text) > 0 Then
            _discountAmount = Val(DiscountAllTextBox.Text)
        End If
        billTotal -= _discountAmount
        ' _cgstAmount is a separate field from _cgstTotal; its value comes from outside this
        ' method and is added after the discount.
        billTotal += _cgstAmount
        billTotal = Math.Round(billTotal, 2)
        ' With rounding off on the dashboard, the bill is the two-decimal total and no ROUND OFF
        ' row is added.
        If Not My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            BillAmount = billTotal
            GoTo ShowSummary
        End If
        Dim roundedTotal As Int64
        ' Math.Round on a Decimal rounds halves to even, so 1090.50 becomes 1090 and 1091.50
        ' becomes 1092.
        roundedTotal = Convert.ToInt64(Math.Round(billTotal, 0))
        If roundedTotal = billTotal Then
            BillAmount = billTotal
            GoTo ShowSummary
        End If
        ' Example: 1090.40 rounds to 1090, adding "Round Off (-)" of 0.40 and setting
        ' _roundOffAmount to -0.40; 1090.60 rounds to 1091 with "Round Off (+)" of 0.40.
        If roundedTotal < billTotal Then
            _taxTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format$(billTotal - roundedTotal, "0.00"))
            _roundOffAmount = (billTotal - roundedTotal) * -1
        End If
        If roundedTotal > billTotal Then
            _taxTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format$(roundedTotal - billTotal, "0.00"))
            _roundOffAmount = roundedTotal - billTotal
        End If
        BillAmount = roundedTotal
' Both paths meet here. The subtotal goes in at index 0, so the final order is SUBTOTAL, the
' sorted tax rows, ROUND OFF, DISCOUNT, TOTAL.
ShowSummary:
        Dim subTotalRow As DataRow
        subTotalRow = _taxTable.NewRow()
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format$(_subTotal, "0.00")
        _taxTable.Rows.InsertAt(subTotalRow, 0)

        If _discountAmount > 0 Then
            _taxTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format$(_discountAmount, "0.00"))
        End If

        _taxTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format$(BillAmount, "0.00"))
        ' The en-IN N2 format uses Indian digit grouping, e.g. 123456.5 shows as "1,23,456.50".
        TotalAmountLabel.Text = BillAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        CgstAmountLabel.Text = _cgstTotal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        SgstAmountLabel.Text = _sgstTotal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        RoundOffAmountLabel.Text = _roundOffAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Dim qty As String
        Dim mrp As String
        Dim salePrice As String
        Dim saving As Decimal
        Dim totalSaving As Decimal
        Dim taxOnSale As Decimal
        qty = String.Empty
        mrp = String.Empty
        salePrice = String.Empty
        saving = 0
        totalSaving = 0
        taxOnSale = 0
        ' Savings are counted only when the dashboard setting is on, and only for items with a
        ' non-null, non-empty MRP.
        If My.Forms.DashboardForm.ShowMrpSavings = True Then
            For Each itemRow As DataRow In _orderItems.Rows
                If Not itemRow("MRP") Is DBNull.Value Then
                    If itemRow("MRP").ToString() <> "" Then
                        mrp = itemRow("MRP").ToString()
                        salePrice = itemRow("SalePrice").ToString()

                        taxOnSale = 0
                        ' Only the IGST rate is added to the sale price before comparing with MRP,
                        ' e.g. SalePrice 100 at 18% gives taxOnSale 18.
                        If itemRow("IGSTRate").ToString <> "" Then
                            taxOnSale = Val(itemRow("IGSTRate").ToString)
                        End If
                        If taxOnSale > 0 Then
                            taxOnSale = Val(salePrice) * taxOnSale / 100
                            ' salePrice is a String, so the addition is numeric and the result is
                            ' stored back as text: "100" becomes "118".
                            salePrice += Math.Round(taxOnSale, 2)
                        End If
                        If Val(mrp) > 0 Then
                            qty = itemRow("Qty").ToString
                            saving = Val(mrp) - Val(salePrice)
                            ' Only a positive per-unit saving counts, scaled by Qty: MRP 130,
                            ' price 118 and Qty 2 add 24.
                            If saving > 0 Then
                                saving = saving * Val(qty)
                                totalSaving += saving
                            End If
                        End If
                    End If
                End If
            Next
        End If
        ' The flat discount is counted as saving too, and a negative sum is shown as zero.
        totalSaving = totalSaving + _discountAmount
        If totalSaving < 0 Then
            totalSaving = 0
        End If
        DiscountAmountLabel.Text = totalSaving.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Same tail as RecalculateTotals2 but with no tax rows: the tax totals stay zero, so the bill
    ''' is subtotal minus discount plus _cgstAmount. The CGST and SGST labels are not updated here.
    ''' </summary>
    Private Sub RecalculateSummary()
        _cgstTotal = 0
        _igstTotal = 0
        _sgstTotal = 0
        _roundOffAmount = 0
        _discountAmount = 0
        _taxTable.Clear()
        _subTotal = 0
        For Each itemRow As DataRow In _orderItems.Rows
            _subTotal += CDec(itemRow("TotalPrice").ToString())
        Next
        Dim billTotal As Decimal
        ' All three tax totals were just reset to zero, so this equals _subTotal.
        billTotal = _subTotal + _cgstTotal + _sgstTotal + _igstTotal
        If Val(DiscountAllTextBox.Text) > 0 Then
            _discountAmount = Val(DiscountAllTextBox.Text)
        End If
        billTotal -= _discountAmount
        billTotal += _cgstAmount
        billTotal = Math.Round(billTotal, 2)
        If Not My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            BillAmount = billTotal
            GoTo ShowSummary
        End If
        Dim roundedTotal As Int64
        roundedTotal = Convert.ToInt64(Math.Round(billTotal, 0))
        If roundedTotal = billTotal Then
            BillAmount = billTotal
            GoTo ShowSummary
        End If
        If roundedTotal < billTotal Then
            _taxTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format$(billTotal - roundedTotal, "0.00"))
            _roundOffAmount = (billTotal - roundedTotal) * -1
        End If
        If roundedTotal > billTotal Then
            _taxTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format$(roundedTotal - billTotal, "0.00"))
            _roundOffAmount = roundedTotal - billTotal
        End If
        BillAmount = roundedTotal
' The summary holds only SUBTOTAL, an optional ROUND OFF, an optional DISCOUNT and TOTAL.
ShowSummary:
        Dim subTotalRow As DataRow
        subTotalRow = _taxTable.NewRow()
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format$(_subTotal, "0.00")
        _taxTable.Rows.InsertAt(subTotalRow, 0)

        If _discountAmount > 0 Then
            _taxTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format$(_discountAmount, "0.00"))
        End If

        _taxTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format$(BillAmount, "0.00"))
        TotalAmountLabel.Text = BillAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        RoundOffAmountLabel.Text = _roundOffAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Dim qty As String
        Dim salePrice As String
        Dim mrp As String
        Dim saving As Decimal
        Dim totalSaving As Decimal
        qty = String.Empty
        salePrice = String.Empty
        mrp = String.Empty
        saving = 0
        totalSaving = 0
        If My.Forms.DashboardForm.ShowMrpSavings = True Then
            For Each itemRow As DataRow In _orderItems.Rows
                If Not itemRow("MRP") Is DBNull.Value Then
                    If itemRow("MRP").ToString() <> "" Then
                        mrp = itemRow("MRP").ToString()
                        salePrice = itemRow("SalePrice").ToString()

                        ' Unlike RecalculateTotals2, no tax is added to the sale price and
                        ' negative savings are not skipped, so an item priced above MRP lowers the
                        ' total; the clamp below only stops the sum going under zero.
                        If Val(mrp) > 0 Then
                            qty = itemRow("Qty").ToString
                            saving = Val(mrp) - Val(salePrice)
                            saving = saving * Val(qty)
                            totalSaving += saving
                        End If
                    End If
                End If
            Next
        End If
        totalSaving = totalSaving + _discountAmount
        If totalSaving < 0 Then
            totalSaving = 0
        End If
        DiscountAmountLabel.Text = totalSaving.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Ignores an empty box and a SelectedIndex of -1, which is the case for typed text that is not
    ''' a list item.
    ''' </summary>
    Private Sub OnClientNameSelected(ByVal sender As Object, ByVal e As EventArgs) Handles ClientComboBox.SelectedIndexChanged
        If ClientComboBox.Text = "" Then
            Exit Sub
        End If
        If ClientComboBox.SelectedIndex < 0 Then
            Exit Sub
        End If
        SearchClients()
    End Sub

    Private Sub SearchClients()
        Dim query As String
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader
        ' A blank or whitespace-only name returns before the connection is opened.
        If Trim(ClientComboBox.Text) = "" Then
            Exit Sub
        End If
        _connection.Open()
        ' The "%" appended to the parameter makes this a prefix match on FullName; any LIKE
        ' wildcards in the typed text also take effect.
        query = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
        cmd = New SqlCeCommand(query, _connection)
        cmd.Parameters.AddWithValue("@SearchWord", Trim(ClientComboBox.Text) + "%")
        reader = cmd.ExecuteReader()
        If reader.Read = True Then
            If Not reader("Expr1") Is DBNull.Value Then
                ' Several matches: the typed text is stored in ClientMobile, IsDineIn is set, and
                ' SelectCustomerForm is shown, owned by this form, for the user to pick from. The
                ' reader and connection are closed before leaving.
                If CInt(reader("Expr1").ToString) > 1 Then
                    ClientMobile = Trim(ClientComboBox.Text)
                    IsDineIn = True
                    My.Forms.SelectCustomerForm.Show(Me)
                    reader.Close()
                    _connection.Close()
                    Exit Sub
                ElseIf CInt(reader("Expr1").ToString) = 1 Then
                    LoadClientByName(Trim(ClientComboBox.Text))
                End If
            End If
        Else
            reader.Close()
            _connection.Close()
            Exit Sub
        End If
        reader.Close()
        _connection.Close()
    End Sub

    ''' <summary>
    ''' Uses _connection without opening or closing it, so the caller must have it open and close it
    ''' afterwards. Only the first matching row is read; with no match, every field stays as it was.
    ''' </summary>
    Friend Sub LoadClientByName(ByVal clientName As String)
        If clientName = "" Then
            Exit Sub
        End If
        Dim query As String
        query = "Select ClientId, FullName, Address, GSTIN, MobileNo, State from ClientRegister where FullName = @Name and Deleted = 0"
        Dim cmd As SqlCeCommand
        cmd = New SqlCeCommand(query, _connection)
        cmd.Parameters.AddWithValue("Name", clientName)
        Dim reader As SqlCeDataReader
        reader = cmd.ExecuteReader()
        If reader.Read() Then
            ' Sets the client id from the row, then fills the name, mobile and address, blanking
            ' the mobile or address where the column is null.
            _clientId = (reader("ClientId")).ToString()
            If Not reader("FullName") Is DBNull.Value Then
                ClientComboBox.Text = (reader("FullName")).ToString()
            End If
            If Not reader("MobileNo") Is DBNull.Value Then
                MobileTextBox.Text = (reader("MobileNo")).ToString()
            Else
                MobileTextBox.Text = ""
            End If
            If Not reader("Address") Is DBNull.Value Then
                AddressBox.Text = (reader("Address")).ToString()
            Else
                AddressBox.Text = ""
            End If
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Opens and closes _connection itself, so it must be called while the connection is closed.
    ''' The match is by ClientId only, and the address box is left unchanged.
    ''' </summary>
    Friend Sub LoadClientById(ByVal clientId As String)
        If clientId = "" Then
            Exit Sub
        End If
        _connection.Open()
        Dim query As String
        query = "select FullName, Address, GSTIN, MobileNo, State from ClientRegister where ClientId = @Id"
        Dim cmd As SqlCeCommand
        cmd = New SqlCeCommand(query, _connection)
        cmd.Parameters.AddWithValue("Id", clientId)
        Dim reader As SqlCeDataReader
        reader = cmd.ExecuteReader()
        If reader.Read() Then
            _clientId = clientId
            If Not reader("FullName") Is DBNull.Value Then
                ' The handler is detached while the name is set so the change cannot run
                ' SearchClients, which would try to open the already-open _connection.
                RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientNameSelected
                ClientComboBox.Text = (reader("FullName")).ToString()
                AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientNameSelected
            End If
            If Not reader("MobileNo") Is DBNull.Value Then
                MobileTextBox.Text = (reader("MobileNo")).ToString()
            Else
                MobileTextBox.Text = ""
            End If
        End If
        reader.Close()
        _connection.Close()
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the name box and needs both a name and a mobile number. The name is
    ''' title-cased first, so the lookup and any saved record use that form.
    ''' </summary>
    Private Sub ValidateNewClient(ByVal sender As Object, ByVal e As EventArgs) Handles ClientComboBox.Leave
        Dim query As String
        If Trim(MobileTextBox.Text) = "" Or Trim(ClientComboBox.Text) = "" Then
            Exit Sub
        End If
        ClientComboBox.Text = AppUtilities.ToTitleCase(Trim(ClientComboBox.Text))
        _connection.Open()
        query = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
        Dim cmd As SqlCeCommand
        cmd = New SqlCeCommand(query, _connection)
        cmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
        cmd.Parameters.AddWithValue("FullName", Trim(ClientComboBox.Text))
        Dim reader As SqlCeDataReader
        reader = cmd.ExecuteReader()
        Dim mobileCmd As SqlCeCommand
        ' No client has this exact name and mobile pair. A mobile number already held by any other
        ' non-deleted client blocks the save.
        If reader.Read = False Then
            reader.Close()
            query = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            mobileCmd = New SqlCeCommand(query, _connection)
            mobileCmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            reader = mobileCmd.ExecuteReader()
            If reader.Read = True Then
                reader.Close()
                ' The connection is closed before the modal warning, and focus goes back to the
                ' name box.
                _connection.Close()
                ClientComboBox.Focus()
                MessageBox.Show("Contact number already associated with other customer account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            reader.Close()
            _connection.Close()
            ' SaveCustomer is called with the connection closed.
            SaveCustomer("NAME")
        Else
            ' The exact pair already exists, so nothing is saved.
            reader.Close()
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the mobile box. The first non-deleted client with this number fills
    ''' the name, id and address; with no match, the fields and _clientId stay unchanged.
    ''' </summary>
    Private Sub LookupClientByMobile(ByVal sender As Object, ByVal e As EventArgs) Handles MobileTextBox.Leave
        If Trim(MobileTextBox.Text) = "" Then
            Exit Sub
        End If
        Dim query As String
        _connection.Open()
        query = "Select ClientId, FullName, State, GSTIN, Address from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
        Dim cmd As SqlCeCommand
        cmd = New SqlCeCommand(query, _connection)
        cmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
        Dim reader As SqlCeDataReader
        reader = cmd.ExecuteReader()
        If reader.Read Then

            If Not reader("FullName") Is DBNull.Value Then
                RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientNameSelected
                ClientComboBox.Text = (reader("FullName")).ToString()
                AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientNameSelected
            End If
            _clientId = (reader("ClientId")).ToString()
            If Not reader("Address") Is DBNull.Value Then
                AddressBox.Text = (reader("Address")).ToString()
            Else
                AddressBox.Text = ""
            End If
        End If
        reader.Close()
        _connection.Close()
    End Sub

End Class
