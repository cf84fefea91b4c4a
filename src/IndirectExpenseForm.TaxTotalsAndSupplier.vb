' Builds the bill summary for an indirect expense and loads the chosen supplier's details.
' RecalculateTaxes walks ItemsTable and the shipping controls and writes the results into the
' shared _taxSummary table. It groups CGST and SGST (intra-state) or IGST (inter-state) amounts by
' rate, then appends cess, shipping, round-off, a leading subtotal and a final total, and binds
' the table to ItemsGrid. RecalculateTotalsSimple builds the same layout with no tax rows. The
' supplier handlers call LoadSupplier, which sets _isIntraState from the supplier's tax state; the
' next recalculation reads that flag to choose the tax split.
Imports System.Data.SqlServerCe
Imports System.Globalization
Partial Public Class IndirectExpenseForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rows hold Type, GSTPercent, a display label and Amount, in that column order; Amount is
    ''' written as a "0.00" string and read back as Decimal when a rate is added to again.
    ''' </summary>
    Dim _taxSummary As New DataTable
    ''' <summary>
    ''' Rebuilds every total from scratch on each call: _cgstTotal collects CGST, _paidTotal SGST,
    ''' _balanceTotal IGST and _cessTotal2 cess. _cessTotal ends up holding the signed round-off.
    ''' Item lines are summed first and shipping tax is added last. Because the totals are reset at
    ''' the start, calling it twice gives the same result.
    ''' </summary>
    Private Sub RecalculateTaxes()
        _cgstTotal = 0
        _balanceTotal = 0
        _paidTotal = 0
        _cessTotal2 = 0
        _cessTotal = 0
        ' Clears the rows left by the previous call so amounts for a rate are not added twice.
        _taxSummary.Clear()
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim rowIndex As Integer = 0
        ' Set to False when a summary row already exists for the current rate and reset to True
        ' after each row, so it always starts True for the next line.
        Dim isNewRate As Boolean = True
        _itemTotal = 0
        For Each r As DataRow In ItemsTable.Rows
            ' TotalPrice is taken as the taxable base for the line and is also summed into the
            ' subtotal, before tax.
            _itemTotal = _itemTotal + CDec(r("TotalPrice").ToString)
            ' _isIntraState comes from LoadSupplier: True splits tax into CGST and SGST, False
            ' charges IGST.
            If _isIntraState Then
                cgstRate = r("CGSTRate").ToString
                sgstRate = r("SGSTRate").ToString
                cessRate = r("CessRate").ToString
                If Val(cessRate) > 0 Then
                    ' Cess is not grouped by rate; every line's cess goes into the single
                    ' _cessTotal2, which later becomes one CESS row. For example, 1000 at 1% cess
                    ' adds 10.
                    Dim cessAmount As Decimal = ((CDec(r("TotalPrice").ToString) * CDec(cessRate)) / 100)
                    _cessTotal2 = _cessTotal2 + cessAmount
                End If
                ' With an empty summary there is nothing to match, so the Else branch below adds
                ' new CGST and SGST rows directly.
                If _taxSummary.Rows.Count > 0 Then
                    For Each r1 As DataRow In _taxSummary.Rows
                        ' A match on either the CGST rate or the SGST rate sends this line down
                        ' the update path below.
                        If cgstRate = r1("GSTPercent").ToString() And r1("Type").ToString() = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = r1("GSTPercent").ToString And r1("Type").ToString() = "SGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each r1 As DataRow In _taxSummary.Rows
                            If cgstRate = r1("GSTPercent").ToString And r1("Type").ToString() = "CGST" Then
                                rowIndex = _taxSummary.Rows.IndexOf(r1)
                                ' Reads the running amount for the rate back from its formatted
                                ' string so the new tax can be added to it.
                                Dim existingAmount As Decimal = _taxSummary.Rows(rowIndex).Item("Amount")
                                Dim cgstAmount As Decimal = ((CDec(r("TotalPrice").ToString) * CDec(cgstRate)) / 100)
                                _cgstTotal = _cgstTotal + cgstAmount
                                ' Only the new line's tax goes into _cgstTotal; the combined
                                ' figure goes only into the summary row. For example, rows of 1000
                                ' and 500 at 9% give a CGST row of 135.00.
                                cgstAmount = cgstAmount + existingAmount
                                _taxSummary.Rows(rowIndex).Item("Amount") = Format(cgstAmount, "0.00")
                            End If
                            If sgstRate = r1("GSTPercent").ToString And r1("Type").ToString() = "SGST" Then
                                rowIndex = _taxSummary.Rows.IndexOf(r1)
                                Dim existingAmount As Decimal = _taxSummary.Rows(rowIndex).Item("Amount")
                                Dim sgstAmount As Decimal = ((CDec(r("TotalPrice").ToString) * CDec(sgstRate)) / 100)
                                _paidTotal = _paidTotal + sgstAmount
                                sgstAmount = sgstAmount + existingAmount
                                _taxSummary.Rows(rowIndex).Item("Amount") = Format(sgstAmount, "0.00")
                            End If
                        Next
                    Else
                        ' First line at this rate: 1000 at 9% adds a "CGST" row of 90.00 labelled
                        ' "Add CGST (9%)", and SGST the same way.
                        Dim cgstAmount As Decimal = ((CDec(r("TotalPrice").ToString) * CDec(cgstRate)) / 100)
                        _taxSummary.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                        _cgstTotal = _cgstTotal + cgstAmount
                        Dim sgstAmount As Decimal = ((CDec(r("TotalPrice").ToString) * CDec(sgstRate)) / 100)
                        _taxSummary.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                        _paidTotal = _paidTotal + sgstAmount
                    End If
                    ' Reset so the next item line starts with no match assumed.
                    isNewRate = True
                Else
                    ' First line overall, so the CGST and SGST rows are added without any search.
                    Dim cgstAmount As Decimal = ((CDec(r("TotalPrice").ToString) * CDec(cgstRate)) / 100)
                    _taxSummary.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                    _cgstTotal = _cgstTotal + cgstAmount
                    Dim sgstAmount As Decimal = ((CDec(r("TotalPrice").ToString) * CDec(sgstRate)) / 100)
                    _taxSummary.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                    _paidTotal = _paidTotal + sgstAmount
                End If
            Else
                cessRate = r("CessRate").ToString
                If Val(cessRate) > 0 Then
                    Dim cessAmount As Decimal = ((CDec(r("TotalPrice").ToString) * CDec(cessRate)) / 100)
                    _cessTotal2 = _cessTotal2 + cessAmount
                End If
                ' Inter-state path: the same find-or-add grouping as above, keyed on "IGST" rows
                ' only.
                igstRate = r("IGSTRate").ToString
                If _taxSummary.Rows.Count > 0 Then
                    For Each r1 As DataRow In _taxSummary.Rows
                        If igstRate = r1("GSTPercent").ToString And r1("Type").ToString() = "IGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each r1 As DataRow In _taxSummary.Rows
                            If igstRate = r1("GSTPercent").ToString And r1("Type").ToString() = "IGST" Then
                                rowIndex = _taxSummary.Rows.IndexOf(r1)
                                Dim existingAmount As Decimal = _taxSummary.Rows(rowIndex).Item("Amount")
                                Dim igstAmount As Decimal = ((CDec(r("TotalPrice").ToString) * CDec(igstRate)) / 100)
                                _balanceTotal = _balanceTotal + igstAmount
                                igstAmount = igstAmount + existingAmount
                                _taxSummary.Rows(rowIndex).Item("Amount") = Format(igstAmount, "0.00")
                            End If
                        Next
                    Else
                        ' New IGST rate: for example, 1000 at 18% adds an IGST row of 180.00.
                        Dim igstAmount As Decimal = ((CDec(r("TotalPrice").ToString) * CDec(igstRate)) / 100)
                        _taxSummary.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                        _balanceTotal = _balanceTotal + igstAmount
                    End If
                    isNewRate = True
                Else
                    Dim igstAmount As Decimal = ((CDec(r("TotalPrice").ToString) * CDec(igstRate)) / 100)
                    _taxSummary.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                    _balanceTotal = _balanceTotal + igstAmount
                End If
            End If
        Next
        ' Shipping is charged only when ShippingCheck is ticked; otherwise _shippingAmount keeps
        ' whatever value it last had.
        If ShippingCheck.Checked = True Then
            _shippingAmount = Val(ShippingAmountBox.Text)
            ' A zero or non-numeric tax selection gives Val 0, so the shipping amount is added
            ' with no tax.
            If Val(ShippingTaxCombo.Text) > 0 Then
                If _isIntraState = True Then
                    ' The combined shipping rate is split in half for each side. For example, 18
                    ' becomes CGST 9 and SGST 9, so shipping of 200 adds 18 to each; the halves
                    ' are then stored as strings for matching.
                    cgstRate = Math.Round(Val(ShippingTaxCombo.Text) / 2, 2)
                    sgstRate = Math.Round(Val(ShippingTaxCombo.Text) / 2, 2)
                    ' Shipping cess uses _defaultCessRate instead of a per-line rate.
                    cessRate = _defaultCessRate
                    If Val(cessRate) > 0 Then
                        Dim cessAmount As Decimal = ((_shippingAmount * CDec(cessRate)) / 100)
                        _cessTotal2 = _cessTotal2 + cessAmount
                    End If
                    ' Shipping tax joins an existing rate row when the halved rate matches an item
                    ' rate, so 18% shipping merges into the 9% rows.
                    If _taxSummary.Rows.Count > 0 Then
                        For Each r1 As DataRow In _taxSummary.Rows
                            If cgstRate = r1("GSTPercent").ToString() And r1("Type").ToString() = "CGST" Then
                                isNewRate = False
                            End If
                            If sgstRate = r1("GSTPercent").ToString() And r1("Type").ToString() = "SGST" Then
                                isNewRate = False
                            End If
                        Next
                        If isNewRate = False Then
                            For Each r1 As DataRow In _taxSummary.Rows
                                If cgstRate = r1("GSTPercent").ToString() And r1("Type").ToString() = "CGST" Then
                                    rowIndex = _taxSummary.Rows.IndexOf(r1)
                                    Dim existingAmount As Decimal = _taxSummary.Rows(rowIndex).Item("Amount")
                                    Dim cgstAmount As Decimal = ((_shippingAmount * CDec(cgstRate)) / 100)
                                    _cgstTotal = _cgstTotal + cgstAmount
                                    cgstAmount = cgstAmount + existingAmount
                                    _taxSummary.Rows(rowIndex).Item("Amount") = Format(cgstAmount, "0.00")
                                End If
                                If sgstRate = r1("GSTPercent").ToString() And r1("Type").ToString() = "SGST" Then
                                    rowIndex = _taxSummary.Rows.IndexOf(r1)
                                    Dim existingAmount As Decimal = _taxSummary.Rows(rowIndex).Item("Amount")
                                    Dim sgstAmount As Decimal = ((_shippingAmount * CDec(sgstRate)) / 100)
                                    _paidTotal = _paidTotal + sgstAmount
                                    sgstAmount = sgstAmount + existingAmount
                                    _taxSummary.Rows(rowIndex).Item("Amount") = Format(sgstAmount, "0.00")
                                End If
                            Next
                        Else
                            Dim cgstAmount As Decimal = ((_shippingAmount * CDec(cgstRate)) / 100)
                            _taxSummary.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                            _cgstTotal = _cgstTotal + cgstAmount
                            Dim sgstAmount As Decimal = ((_shippingAmount * CDec(sgstRate)) / 100)
                            _taxSummary.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                            _paidTotal = _paidTotal + sgstAmount
                        End If
                        isNewRate = True
                    Else
                        Dim cgstAmount As Decimal = ((_shippingAmount * CDec(cgstRate)) / 100)
                        _taxSummary.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                        _cgstTotal = _cgstTotal + cgstAmount
                        Dim sgstAmount As Decimal = ((_shippingAmount * CDec(sgstRate)) / 100)
                        _taxSummary.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                        _paidTotal = _paidTotal + sgstAmount
                    End If
                Else
                    ' Inter-state shipping takes the whole selected rate as IGST.
                    igstRate = Val(ShippingTaxCombo.Text)
                    cessRate = _defaultCessRate
                    If Val(cessRate) > 0 Then
                        Dim cessAmount As Decimal = ((_shippingAmount * CDec(cessRate)) / 100)
                        _cessTotal2 = _cessTotal2 + cessAmount
                    End If
                    If _taxSummary.Rows.Count > 0 Then
                        For Each r1 As DataRow In _taxSummary.Rows
                            If igstRate = r1("GSTPercent").ToString And r1("Type").ToString() = "IGST" Then
                                isNewRate = False
                            End If
                        Next
                        If isNewRate = False Then
                            For Each r1 As DataRow In _taxSummary.Rows
                                If igstRate = r1("GSTPercent").ToString And r1("Type").ToString() = "IGST" Then
                                    rowIndex = _taxSummary.Rows.IndexOf(r1)
                                    Dim existingAmount As Decimal = _taxSummary.Rows(rowIndex).Item("Amount")
                                    Dim igstAmount As Decimal = ((_shippingAmount * CDec(igstRate)) / 100)
                                    _balanceTotal = _balanceTotal + igstAmount
                                    igstAmount = igstAmount + existingAmount
                                    _taxSummary.Rows(rowIndex).Item("Amount") = Format(igstAmount, "0.00")
                                End If
                            Next
                        Else
                            Dim igstAmount As Decimal = ((_shippingAmount * CDec(igstRate)) / 100)
                            _taxSummary.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                            _balanceTotal = _balanceTotal + igstAmount
                        End If
                        isNewRate = True
                    Else
                        Dim igstAmount As Decimal = ((_shippingAmount * CDec(igstRate)) / 100)
                        _taxSummary.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                        _balanceTotal = _balanceTotal + igstAmount
                    End If
                End If
            End If
        End If
        ' Orders the rate rows by GSTPercent. ToTable then copies them into a new table, so only
        ' the tax rows are sorted and the CESS, SHIPPING, ROUND OFF and TOTAL rows added
        ' afterwards stay at the bottom in the order they are added.
        _taxSummary.DefaultView.Sort = "GSTPercent ASC"
        _taxSummary = _taxSummary.DefaultView.ToTable()
        If _cessTotal2 > 0 Then _taxSummary.Rows.Add("CESS", "", "Add Cess", Format(_cessTotal2, "0.00"))
        ' The shipping row shows the untaxed shipping charge; its tax is already inside the CGST,
        ' SGST or IGST rows.
        If ShippingCheck.Checked = True Then If _shippingAmount > 0 Then _taxSummary.Rows.Add("SHIPPING", "", "Shipping (+)", Format(_shippingAmount, "0.00"))
        ' Each tax total is rounded to two places before summing, so the total matches the
        ' displayed rows and not the unrounded sums.
        Dim total As Decimal = _itemTotal + Math.Round(_cgstTotal, 2) + Math.Round(_paidTotal, 2) + Math.Round(_balanceTotal, 2) + Math.Round(_cessTotal2, 2)
        ' The advance is deducted and shipping is added after tax. For example, items 1000, tax
        ' 180, advance 100 and shipping 50 give 1130.
        total = total - _advanceAmount + _shippingAmount
        total = Math.Round(total, 2)
        ' The dashboard setting decides whether the grand total is rounded to a whole number, with
        ' the difference shown as a ROUND OFF row.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            ' Assigning the Decimal to a Long rounds to the nearest whole number, so 1234.40
            ' becomes 1234 and 1234.56 becomes 1235.
            Dim roundedTotal As Long = total
            ' Rounded down: for 1234.40 a "Round Off (-)" row of 0.40 is added and _cessTotal
            ' becomes -0.40.
            If roundedTotal < total Then
                _taxSummary.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(total - roundedTotal, "0.00"))
                _cessTotal = (total - roundedTotal) * (-1)
            End If
            ' Rounded up: for 1234.56 a "Round Off (+)" row of 0.44 is added and _cessTotal
            ' becomes 0.44. A total that is already whole adds no row and leaves _cessTotal at 0.
            If roundedTotal > total Then
                _taxSummary.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedTotal - total, "0.00"))
                _cessTotal = roundedTotal - total
            End If
            _grandTotal = roundedTotal
        Else
            _grandTotal = total
        End If
        ' The subtotal row is inserted at index 0 after the sort, so it stays first while TOTAL is
        ' appended last.
        Dim subTotalRow As DataRow = _taxSummary.NewRow
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(_itemTotal, "0.00")
        _taxSummary.Rows.InsertAt(subTotalRow, 0)
        _taxSummary.Rows.Add("TOTAL", "", "TOTAL AMOUNT ", Format(_grandTotal, "0.00"))
        Me.ItemsGrid.AutoGenerateColumns = False
        ' Sets the Indian culture on grid column 1 so values in that column format with en-IN
        ' rules.
        Me.ItemsGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.ItemsGrid.DataSource = _taxSummary
        Me.ItemsGrid.ClearSelection()
        ' Scrolls the grid to its last row so the TOTAL row is in view.
        Me.ItemsGrid.FirstDisplayedScrollingRowIndex = Me.ItemsGrid.RowCount - 1
    End Sub
    ''' <summary>
    ''' Same summary layout as RecalculateTaxes but with no tax or cess rows: the tax totals stay 0,
    ''' so the total is items minus advance plus shipping.
    ''' </summary>
    Private Sub RecalculateTotalsSimple()
        _cgstTotal = 0
        _balanceTotal = 0
        _paidTotal = 0
        _cessTotal2 = 0
        _cessTotal = 0
        _taxSummary.Clear()
        _itemTotal = 0
        For Each r As DataRow In ItemsTable.Rows
            _itemTotal = _itemTotal + CDec(r("TotalPrice").ToString)
        Next
        If ShippingCheck.Checked = True Then
            _shippingAmount = Val(ShippingAmountBox.Text)
            ' No shipping tax is computed here; only the charge itself is shown.
            If _shippingAmount > 0 Then _taxSummary.Rows.Add("SHIPPING", "", "Shipping (+)", Format(_shippingAmount, "0.00"))
        End If
        ' Unlike RecalculateTaxes, this total is not rounded to two places before the round-off
        ' check.
        Dim total As Decimal = _itemTotal + _cgstTotal + _paidTotal + _balanceTotal
        total = total - _advanceAmount + _shippingAmount
        ' Round-off rules and the _cessTotal sign are the same as in RecalculateTaxes.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            Dim roundedTotal As Long = total
            If roundedTotal < total Then
                _taxSummary.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(total - roundedTotal, "0.00"))
                _cessTotal = (total - roundedTotal) * (-1)
            End If
            If roundedTotal > total Then
                _taxSummary.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedTotal - total, "0.00"))
                _cessTotal = roundedTotal - total
            End If
            _grandTotal = roundedTotal
        Else
            _grandTotal = total
        End If
        Dim subTotalRow As DataRow = _taxSummary.NewRow
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(_itemTotal, "0.00")
        _taxSummary.Rows.InsertAt(subTotalRow, 0)
        _taxSummary.Rows.Add("TOTAL", "", "TOTAL AMOUNT ", Format(_grandTotal, "0.00"))
        Me.ItemsGrid.AutoGenerateColumns = False
        Me.ItemsGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.ItemsGrid.DataSource = _taxSummary
        Me.ItemsGrid.ClearSelection()
        Me.ItemsGrid.FirstDisplayedScrollingRowIndex = Me.ItemsGrid.RowCount - 1
    End Sub
    ''' <summary>
    ''' Loads the supplier only when an entry is actually picked from the list; typed text with no
    ''' selection is handled by OnSupplierLeave.
    ''' </summary>
    Private Sub OnSupplierSelected(sender As Object, e As EventArgs) Handles VendorCombo.SelectedIndexChanged
        If VendorCombo.Text <> "" Then
            If VendorCombo.SelectedIndex <> -1 Then LoadSupplier(VendorCombo.Text)
        End If
    End Sub
    Private Sub OnSupplierLeave(sender As Object, e As EventArgs) Handles VendorCombo.Leave
        ' Skips the checks once the form is being closed, so no prompts or dialogs appear while it
        ' shuts.
        If _isClosed Then Exit Sub
        If Trim(VendorCombo.Text) <> "" Then
            ' Trims and title-cases the name first, so the existence check and the stored name use
            ' the same form.
            VendorCombo.Text = AppUtilities.ToTitleCase(Trim(VendorCombo.Text))
            If DatabaseChecks.SupplierNameExists(Trim(VendorCombo.Text)) Then
                LoadSupplier(Trim(VendorCombo.Text))
            Else
                ' Unknown name: answering No clears the box and returns focus, so the expense
                ' cannot keep a supplier that does not exist.
                If MessageBox.Show(String.Format("You entered a new supplier name '{0}' which does not exist in database. Do you like to add new supplier?", Trim(VendorCombo.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    VendorCombo.Text = ""
                    VendorCombo.Focus()
                    Exit Sub
                End If
                ' Adding a supplier requires the "Add" right on "indirect_expense"; without it the
                ' name is cleared as above.
                If UserRights.IsAllowed("indirect_expense", "Add") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    VendorCombo.Text = ""
                    VendorCombo.Focus()
                    Exit Sub
                End If
                ' Passes the document type and the typed name through the dashboard's DocumentType
                ' and DocumentNumber before AccountsForm is shown modally.
                My.Forms.DashboardForm.DocumentType = "Supplier"
                My.Forms.DashboardForm.DocumentNumber = Trim(VendorCombo.Text)
                Dim accounts As New AccountsForm
                accounts.ShowDialog()
                ' Checks again after the dialog closes, because the supplier may or may not have
                ' been saved there.
                If DatabaseChecks.SupplierNameExists(Trim(VendorCombo.Text)) Then
                    ' Keeps the name in a local so it can be written back after LoadSuppliers
                    ' refreshes the list.
                    Dim supplierName As String = Trim(VendorCombo.Text)
                    LoadSuppliers()
                    VendorCombo.Text = supplierName
                    LoadSupplier(Trim(VendorCombo.Text))
                Else
                    VendorCombo.Text = ""
                    VendorCombo.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads one supplier row by company name from the shared _connection and copies its address,
    ''' GSTIN, contact number and tax state into the form. The connection must be closed on entry
    ''' because it is opened here.
    ''' </summary>
    Private Sub LoadSupplier(ByVal supplierName As String)
        _connection.Open()
        Dim cmdtext As String = "Select Id, TaxState, ContactNo, Address, GSTIN from SupplierRegister where CompanyName = @Name"
        Dim cmd As New SqlCeCommand(cmdtext, _connection)
        ' The name is passed as a parameter, not joined into the SQL text.
        cmd.Parameters.AddWithValue("Name", supplierName)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        ' Only the first matching row is used; if no row matches, nothing on the form changes.
        If dr.Read() Then
            ' Each field is copied only when it is not DBNull, so a missing value keeps the
            ' previous one.
            If (dr("Address") IsNot DBNull.Value) Then _supplierAddress = dr("Address").ToString
            If (dr("GSTIN") IsNot DBNull.Value) Then _supplierGstin = dr("GSTIN").ToString
            If (dr("ContactNo") IsNot DBNull.Value) Then MobileBox.Text = dr("ContactNo").ToString
            If (dr("TaxState") IsNot DBNull.Value) Then
                _clientState = dr("TaxState").ToString
                ' A TaxState equal to Defaults.SmtpHost marks the supplier as intra-state; any
                ' other value marks it inter-state.
                If dr("TaxState").ToString = Defaults.SmtpHost Then
                    _isIntraState = True
                Else
                    _isIntraState = False
                End If
                ' Called only after _isIntraState is set, so the form shows the GST mode that
                ' matches this supplier.
                ApplyGstMode()
            Else
                ' With no tax state, the flag and GST mode keep their previous values and the user
                ' is warned.
                MessageBox.Show("Unable To Create GST Indirect Expense!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        ' The reader is closed before the connection so the next LoadSupplier call can open it
        ' again.
        dr.Close()
        _connection.Close()
    End Sub
End Class
