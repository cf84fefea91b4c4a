' Rebuilds the debit note's summary grid from the item rows in _invoiceItems, and fills the client
' fields from the ClientRegister table of a SQL Server Compact database. UpdateTaxControls uses
' the invoice type and _gstMode to decide whether the tax columns show and which summary builder
' runs. BuildTaxSummary totals tax per rate into _taxTable, while BuildSummaryWithoutTax only sums
' prices. Both then apply discount, additional charges and optional round-off, put a subtotal row
' first and a total row last, and bind _taxTable to SummaryGrid, where FormatTotalRows bolds those
' two rows. The client lookups share _connection: each opens and closes it around its reader,
' except LoadClientByName, which needs the connection already open, as it is when LookupClientName
' calls it.
Imports System.Data.SqlServerCe

Partial Public Class DebitNoteForm
    Inherits Form

    ''' <summary>
    ''' Added to the bill after the discount is subtracted, in both summary builders.
    ''' </summary>
    Private _additionalCharges As Decimal

    ''' <summary>
    ''' Shared so that FormatTotalRows reuses one font instead of creating a new one on every
    ''' formatting event.
    ''' </summary>
    Private Shared ReadOnly SummaryBoldFont As New Font("Segoe UI", 10, FontStyle.Bold)

#Region "Sales Calculation"

    ''' <summary>
    ''' SelectedItem must not be Nothing, because ToString is called on it directly. "Non GST" and
    ''' "Bill of Supply" hide grid columns 6 and 7 and widen column 1 from 305 to 455, so the 150
    ''' freed pixels go to it. "GST" with _gstMode 0 or 1 reverses this. "GST" with any other mode
    ''' builds the untaxed summary but leaves the columns as they were. Any other type string
    ''' changes nothing.
    ''' </summary>
    Private Sub UpdateTaxControls()
        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
            ItemTaxComboBox.Text = ""

            ItemsGrid.Columns(6).Visible = False
            ItemsGrid.Columns(7).Visible = False

            ItemsGrid.Columns(1).Width = 455
            BuildSummaryWithoutTax()
        End If

        If TypeComboBox.SelectedItem.ToString = "GST" Then
            If _gstMode = 1 OrElse _gstMode = 0 Then
                If DashboardForm.GstCessEnabled Then
                    CessComboBox.Enabled = True
                End If
                If DashboardForm.ItemTaxEditable Then
                    ItemTaxComboBox.Enabled = True
                End If

                ' Index 0 is skipped, so the first list entry never fills the tax box. Element 2
                ' of the looked-up rate array becomes the item tax text.
                If ProductComboBox.SelectedIndex > 0 Then
                    Dim str1 As String = DirectCast(ProductComboBox.SelectedItem, DataRowView).Row.Field(Of String)("ItemName")
                    If str1 <> "" Then
                        Dim values1() As String = BillingData.GetProductTaxRatesByName(str1)
                        ItemTaxComboBox.Text = values1(2)
                    End If
                End If

                ItemsGrid.Columns(6).Visible = True
                ItemsGrid.Columns(7).Visible = True

                ItemsGrid.Columns(1).Width = 305
                BuildTaxSummary()
            Else
                BuildSummaryWithoutTax()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each _taxTable row holds Type, GSTPercent, label and Amount, in that order. Rates are
    ''' matched as strings, so "18" and "18.00" would make separate rows. Example, intra-state: an
    ''' item of 1000 at 9/9 adds CGST 90.00 and SGST 90.00. A second item of 500 at 9/9 finds both
    ''' rows and raises each to 135.00. _cgstTotal collects the CGST amounts, _purchasePrice the
    ''' SGST amounts and _igstTotal the IGST amounts.
    ''' </summary>
    Private Sub BuildTaxSummary()

        _cgstTotal = 0
        _igstTotal = 0
        _purchasePrice = 0
        _cessTotal = 0
        _cessAmount = 0
        _cessRate = 0
        _taxTable.Clear()

        Dim strCGSTRate As String = String.Empty
        Dim strSGSTRate As String = String.Empty
        Dim strIGSTRate As String = String.Empty
        Dim strCessRate As String = String.Empty
        Dim intRow As Integer = 0
        ' Inverted sense: it is set to False when a row of the same type and rate already exists,
        ' and reset to True after each item.
        Dim isRatePresent As Boolean = True
        _grossAmount = 0

        For Each row As DataRow In _invoiceItems.Rows
            _grossAmount += CDec(row("TotalPrice").ToString())

            If _isIntraState Then
                strCGSTRate = row("CGSTRate").ToString()
                strSGSTRate = row("SGSTRate").ToString()
                strCessRate = row("CessRate").ToString()
                ' Val turns an empty or non-numeric cess rate into 0, so such rows skip the CDec
                ' conversion and add no cess.
                If Val(strCessRate) > 0 Then

                    Dim amtCess As Decimal = (CDec(row("TotalPrice").ToString()) * CDec(strCessRate)) / 100
                    _cessTotal += amtCess
                End If

                ' When the table is still empty, the first item goes straight to the Else branch
                ' and creates the first CGST/SGST pair.
                If _taxTable.Rows.Count > 0 Then
                    For Each rowbill As DataRow In _taxTable.Rows
                        If strCGSTRate = rowbill("GSTPercent").ToString And rowbill("Type").ToString = "CGST" Then
                            isRatePresent = False
                        End If

                        If strSGSTRate = rowbill("GSTPercent").ToString And rowbill("Type").ToString = "SGST" Then
                            isRatePresent = False
                        End If
                    Next

                    If isRatePresent = False Then
                        For Each rowbill As DataRow In _taxTable.Rows
                            If strCGSTRate = rowbill("GSTPercent").ToString And rowbill("Type").ToString = "CGST" Then
                                intRow = _taxTable.Rows.IndexOf(rowbill)
                                Dim cgstAmount As Decimal = CDec(_taxTable.Rows(intRow)("Amount"))

                                Dim Amount As Decimal = (CDec(row("TotalPrice").ToString()) * CDec(strCGSTRate)) / 100
                                _cgstTotal += Amount
                                Amount += cgstAmount
                                ' Amount cells are stored as "0.00" strings and read back with
                                ' CDec. Each per-rate cell is therefore rounded at every step,
                                ' while _cgstTotal and _purchasePrice keep the unrounded sums.
                                _taxTable.Rows(intRow)("Amount") = Format(Amount, "0.00")
                            End If

                            If strSGSTRate = rowbill("GSTPercent").ToString And rowbill("Type").ToString = "SGST" Then
                                intRow = _taxTable.Rows.IndexOf(rowbill)
                                Dim sgstAmount As Decimal = CDec(_taxTable.Rows(intRow)("Amount"))

                                Dim Amount As Decimal = (CDec(row("TotalPrice").ToString()) * CDec(strSGSTRate)) / 100
                                _purchasePrice += Amount
                                Amount += sgstAmount
                                _taxTable.Rows(intRow)("Amount") = Format(Amount, "0.00")
                            End If
                        Next
                    Else
                        Dim CGSTAmt As Decimal = (CDec(row("TotalPrice").ToString()) * CDec(strCGSTRate)) / 100
                        _taxTable.Rows.Add("CGST", strCGSTRate, "Add CGST (" & strCGSTRate & "%)", Format(CGSTAmt, "0.00"))
                        _cgstTotal += CGSTAmt

                        Dim SGSTAmt As Decimal = (CDec(row("TotalPrice").ToString()) * CDec(strSGSTRate)) / 100
                        _taxTable.Rows.Add("SGST", strSGSTRate, "Add SGST (" & strSGSTRate & "%)", Format(SGSTAmt, "0.00"))
                        _purchasePrice += SGSTAmt
                    End If

                    isRatePresent = True
                Else
                    Dim CGSTAmt As Decimal = (CDec(row("TotalPrice").ToString()) * CDec(strCGSTRate)) / 100
                    _taxTable.Rows.Add("CGST", strCGSTRate, "Add CGST (" & strCGSTRate & "%)", Format(CGSTAmt, "0.00"))
                    _cgstTotal += CGSTAmt

                    Dim SGSTAmt As Decimal = (CDec(row("TotalPrice").ToString()) * CDec(strSGSTRate)) / 100
                    _taxTable.Rows.Add("SGST", strSGSTRate, "Add SGST (" & strSGSTRate & "%)", Format(SGSTAmt, "0.00"))
                    _purchasePrice += SGSTAmt
                End If
            Else
                ' The inter-state path follows the same pattern with a single IGST row per rate.
                strIGSTRate = row("IGSTRate").ToString()
                strCessRate = row("CessRate").ToString()
                If Val(strCessRate) > 0 Then

                    Dim amtCess As Decimal = (CDec(row("TotalPrice").ToString()) * CDec(strCessRate)) / 100
                    _cessTotal += amtCess
                End If

                If _taxTable.Rows.Count > 0 Then
                    For Each rowbill As DataRow In _taxTable.Rows
                        If strIGSTRate = rowbill("GSTPercent").ToString And rowbill("Type").ToString = "IGST" Then
                            isRatePresent = False
                        End If
                    Next

                    If isRatePresent = False Then
                        For Each rowbill As DataRow In _taxTable.Rows
                            If strIGSTRate = rowbill("GSTPercent").ToString And rowbill("Type").ToString = "IGST" Then
                                intRow = _taxTable.Rows.IndexOf(rowbill)
                                Dim igstAmount As Decimal = CDec(_taxTable.Rows(intRow)("Amount"))

                                Dim Amount As Decimal = (CDec(row("TotalPrice").ToString()) * CDec(strIGSTRate)) / 100
                                _igstTotal += Amount
                                Amount += igstAmount
                                _taxTable.Rows(intRow)("Amount") = Format(Amount, "0.00")
                            End If
                        Next
                    Else
                        Dim IGSTAmt As Decimal = (CDec(row("TotalPrice").ToString()) * CDec(strIGSTRate)) / 100
                        _taxTable.Rows.Add("IGST", strIGSTRate, "Add IGST (" & strIGSTRate & "%)", Format(IGSTAmt, "0.00"))
                        _igstTotal += IGSTAmt
                    End If

                    isRatePresent = True
                Else
                    Dim IGSTAmt As Decimal = (CDec(row("TotalPrice").ToString()) * CDec(strIGSTRate)) / 100
                    _taxTable.Rows.Add("IGST", strIGSTRate, "Add IGST (" & strIGSTRate & "%)", Format(IGSTAmt, "0.00"))
                    _igstTotal += IGSTAmt
                End If
            End If

        Next
        ' ToTable replaces _taxTable with a copy sorted by GSTPercent. Rows added after this point
        ' (cess, TCS, round-off, total) stay below the sorted rate rows.
        _taxTable.DefaultView.Sort = "GSTPercent ASC"
        _taxTable = _taxTable.DefaultView.ToTable

        If _cessTotal > 0 Then
            ' All cess is combined into one row with no rate, whatever the per-item cess rates
            ' were.
            _taxTable.Rows.Add("CESS", "", "Add Cess", Format(_cessTotal, "0.00"))
        End If

        ' _tcsAmount is both the key passed to GetTcsRate and the row label. The TCS base is the
        ' gross amount plus each tax total rounded to 2 places. Example: gross 1000 with CGST 90
        ' and SGST 90 gives 1180; at 1% that is 11.8, which the N0 format shows as 12. That
        ' whole-number value is kept in _cessRate and added to the bill.
        If Defaults.ShowTax AndAlso _tcsAmount <> String.Empty Then

            Dim tcsPercentageRate As Decimal = CDec(Val(BillingData.GetTcsRate(_tcsAmount)))
            Dim tcsAmount As Decimal = 0D
            If tcsPercentageRate > 0 Then
                tcsAmount = CDec(Val(_grossAmount + Math.Round(_cgstTotal, 2) + Math.Round(_purchasePrice, 2) + Math.Round(_igstTotal, 2) + Math.Round(_cessTotal, 2)) * CDbl(tcsPercentageRate) / 100)
            Else
                tcsAmount = 0D
            End If
            _cessRate = CDec(Format(tcsAmount, "N0"))
            _taxTable.Rows.Add("TCS", "", _tcsAmount & " (+)", Format(tcsAmount, "N0"))
        End If

        'total amount
        Dim billAmount As Decimal = (_grossAmount + Math.Round(_cgstTotal, 2) + Math.Round(_purchasePrice, 2) + Math.Round(_igstTotal, 2) + Math.Round(_cessTotal, 2) + Math.Round(_cessRate, 2))

        ' billAmount is gross plus the rounded tax and TCS totals, minus _discount, plus
        ' _additionalCharges, rounded to 2 places. Example: 1180 + 12 - 50 + 0 = 1142.00.
        billAmount = billAmount - _discount
        billAmount = billAmount + _additionalCharges
        billAmount = Math.Round(billAmount, 2)

        ' Math.Round on Decimal rounds halves to even, so 1142.50 becomes 1142. Example: 1191.60
        ' rounds to 1192, which adds a "Round Off (+)" row of 0.40 and sets _cessAmount to 0.40.
        ' 1191.40 rounds to 1191, which adds "(-)" 0.40 and sets _cessAmount to -0.40. _cessAmount
        ' therefore carries the signed round-off, and stays 0 when no rounding is needed.
        If DashboardForm.RoundOffTotalBillAmount Then
            Dim roundBillAMount As Int64 = Convert.ToInt64(Math.Round(billAmount, 0))
            If CDec(roundBillAMount) = billAmount Then
                _grandTotal = billAmount
            Else
                If CDec(roundBillAMount) < billAmount Then
                    _taxTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(billAmount - roundBillAMount, "0.00"))
                    _cessAmount = ((billAmount - roundBillAMount) * -1)
                End If
                If CDec(roundBillAMount) > billAmount Then
                    _taxTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundBillAMount - billAmount, "0.00"))
                    _cessAmount = (roundBillAMount - billAmount)
                End If
                _grandTotal = CDec(roundBillAMount)
            End If
        Else
            _grandTotal = billAmount
        End If

        ' The subtotal row is filled by column position and inserted at index 0, so it sits above
        ' the sorted rate rows.
        Dim subTotalRow As DataRow = _taxTable.NewRow()
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(_grossAmount, "0.00")
        _taxTable.Rows.InsertAt(subTotalRow, 0)
        _taxTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(_grandTotal, "0.00"))

        ' With AutoGenerateColumns off, the grid keeps its designed columns. Column 1 is formatted
        ' with the en-IN culture.
        SummaryGrid.AutoGenerateColumns = False
        SummaryGrid.Columns(1).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
        SummaryGrid.DataSource = _taxTable

        SummaryGrid.ClearSelection()

        ' The table always has at least the subtotal and total rows, so RowCount - 1 is never
        ' negative. Scrolling there keeps the total in view.
        SummaryGrid.FirstDisplayedScrollingRowIndex = SummaryGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Used when no tax applies. The tax totals are zeroed first, so the subtotal is just gross
    ''' minus _discount plus _additionalCharges. It uses the same round-off and subtotal/total row
    ''' layout as BuildTaxSummary, but _cessRate is not reset or added here.
    ''' </summary>
    Private Sub BuildSummaryWithoutTax()

        _cgstTotal = 0
        _igstTotal = 0
        _purchasePrice = 0
        _cessTotal = 0
        _cessAmount = 0
        _taxTable.Clear()

        _grossAmount = 0

        For Each row As DataRow In _invoiceItems.Rows
            _grossAmount += CDec(row("TotalPrice").ToString())
        Next

        Dim subTotal As Decimal = _grossAmount + _cgstTotal + _purchasePrice + _igstTotal
        subTotal = subTotal - _discount
        subTotal = subTotal + _additionalCharges
        subTotal = Math.Round(subTotal, 2)

        If DashboardForm.RoundOffTotalBillAmount Then
            Dim roundBillAMount As Int64 = Convert.ToInt64(Math.Round(subTotal, 0))
            If CDec(roundBillAMount) = subTotal Then
                _grandTotal = subTotal
            Else
                If CDec(roundBillAMount) < subTotal Then
                    _taxTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(subTotal - roundBillAMount, "0.00"))
                    _cessAmount = ((subTotal - roundBillAMount) * -1)

                End If
                If CDec(roundBillAMount) > subTotal Then
                    _taxTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundBillAMount - subTotal, "0.00"))
                    _cessAmount = (roundBillAMount - subTotal)
                End If
                _grandTotal = CDec(roundBillAMount)
            End If
        Else
            _grandTotal = subTotal
        End If

        Dim subTotalRow As DataRow = _taxTable.NewRow()
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(_grossAmount, "0.00")
        _taxTable.Rows.InsertAt(subTotalRow, 0)
        _taxTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(_grandTotal, "0.00"))

        SummaryGrid.AutoGenerateColumns = False
        SummaryGrid.Columns(1).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
        SummaryGrid.DataSource = _taxTable

        SummaryGrid.ClearSelection()
        SummaryGrid.FirstDisplayedScrollingRowIndex = SummaryGrid.RowCount - 1
    End Sub

#End Region

#Region "Grid Cell Format Event"

    ''' <summary>
    ''' Grid row indexes are mapped through DefaultView, which follows the grid's bound order. The
    ''' bounds check skips indexes outside the table. Only columns 0 and 1 of the SUBTOTAL and TOTAL
    ''' rows are bolded.
    ''' </summary>
    Private Sub FormatTotalRows(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles SummaryGrid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= _taxTable.Rows.Count - 1 Then
            Dim rowType As String = _taxTable.DefaultView(e.RowIndex)("Type").ToString
            If rowType = "SUBTOTAL" Then
                If e.ColumnIndex = 0 OrElse e.ColumnIndex = 1 Then e.CellStyle.Font = SummaryBoldFont
            End If

            If rowType = "TOTAL" Then
                If e.ColumnIndex = 0 OrElse e.ColumnIndex = 1 Then e.CellStyle.Font = SummaryBoldFont
            End If

        End If
    End Sub

#End Region

#Region "Add Client"

    ''' <summary>
    ''' Runs when the mobile box loses focus, and only for client entries. Only the first
    ''' non-deleted client with the trimmed number is read. A null State leaves StateCombo
    ''' unchanged, whereas a null GSTIN or address clears its box. ShowClientBalance is called while
    ''' the reader and connection are still open.
    ''' </summary>
    Private Sub LoadClientByPhone(sender As Object, e As EventArgs) Handles MobileTextBox.Leave
        If ClientRadio.Checked = True Then
            _connection.Open()

            Dim str As String = "Select ClientId, FullName, State, GSTIN, Address from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim cmd As New SqlCeCommand(str, _connection)
            cmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Dim reader = cmd.ExecuteReader
            If reader.Read Then
                If reader("FullName") IsNot DBNull.Value Then
                    ' The handler is detached so that setting the text here does not run
                    ' OnClientSelected while the reader still holds the connection.
                    RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientSelected
                    ClientCombo.Text = reader("FullName").ToString
                    AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientSelected
                End If
                If reader("State") IsNot DBNull.Value Then
                    StateCombo.Text = reader("State").ToString
                End If
                If reader("GSTIN") IsNot DBNull.Value Then
                    ClientGstinTextBox.Text = reader("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If reader("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = reader("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If
                ShowClientBalance(reader("ClientId").ToString)
            End If
            reader.Close()

            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs when the name box loses focus, once both mobile and name are filled. The name is
    ''' title-cased before the lookup. If the name and mobile pair already exists, nothing more
    ''' happens. If the mobile belongs to a different name, focus returns to the name box and a
    ''' warning is shown. Otherwise CreateCustomer("NAME") runs. The connection is closed before the
    ''' message box or CreateCustomer in each branch.
    ''' </summary>
    Private Sub CheckClientNameAvailable(sender As Object, e As EventArgs) Handles ClientCombo.Leave
        If ClientRadio.Checked = True And Trim(MobileTextBox.Text) <> "" And Trim(ClientCombo.Text) <> "" Then

            ClientCombo.Text = AppUtilities.ToTitleCase(Trim(ClientCombo.Text))
            _connection.Open()
            Dim str1 As String = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
            Dim cmd1 As New SqlCeCommand(str1, _connection)
            cmd1.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            cmd1.Parameters.AddWithValue("FullName", Trim(ClientCombo.Text))
            Dim reader = cmd1.ExecuteReader
            If reader.Read Then
                reader.Close()
                _connection.Close()
            Else
                reader.Close()
                str1 = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
                Dim cmd2 As New SqlCeCommand(str1, _connection)
                cmd2.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
                reader = cmd2.ExecuteReader
                If reader.Read Then
                    reader.Close()
                    _connection.Close()
                    ClientCombo.Focus()
                    MessageBox.Show("Contact number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    reader.Close()
                    _connection.Close()
                    CreateCustomer("NAME")
                End If
            End If
        End If

    End Sub

#End Region

#Region "Client Search Result"

    ''' <summary>
    ''' Clears the form, then counts non-deleted clients whose name starts with the typed text,
    ''' using a trailing % in LIKE. More than one match stores the text in _pendingClientName, sets
    ''' _isSaved and shows SelectCustomerForm owned by this form. Exactly one match calls
    ''' LoadClientByName while this reader and the connection are still open. A count of 0 leaves
    ''' the fields cleared.
    ''' </summary>
    Private Sub LookupClientName()
        'Load Client on Name
        If Trim(ClientCombo.Text) <> "" Then
            ClearFormFields()
            _connection.Open()
            Dim str As String = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
            Dim cmd As New SqlCeCommand(str, _connection)
            cmd.Parameters.AddWithValue("@SearchWord", Trim(ClientCombo.Text) & "%")
            Dim reader As SqlCeDataReader = cmd.ExecuteReader

            If reader.Read Then
                If reader("Expr1") IsNot DBNull.Value Then
                    If CInt(reader("Expr1").ToString) > 1 Then
                        _pendingClientName = Trim(ClientCombo.Text)
                        _isSaved = True
                        SelectCustomerForm.Show(Me)
                        reader.Close()
                        _connection.Close()
                        Return
                    ElseIf CInt(reader("Expr1").ToString) = 1 Then
                        LoadClientByName(Trim(ClientCombo.Text))
                    End If
                End If
            Else
                reader.Close()
                _connection.Close()
                Return
            End If
            reader.Close()
            _connection.Close()
        End If

    End Sub

    ''' <summary>
    ''' Friend, so it can be called from elsewhere in the assembly. The client is looked up by
    ''' ClientId without the Deleted filter. OnClientSelected is detached while the name is set, as
    ''' in LoadClientByPhone. Null address, GSTIN and mobile clear their boxes, while a null State
    ''' leaves StateCombo unchanged.
    ''' </summary>
    Friend Sub LoadClientById(ByVal strClientId As String)
        If strClientId <> "" Then
            _connection.Open()

            Dim str As String = "select FullName, Address, GSTIN, MobileNo, State from ClientRegister where ClientId = @Id"
            Dim cmd As New SqlCeCommand(str, _connection)
            cmd.Parameters.AddWithValue("Id", strClientId)
            Dim reader = cmd.ExecuteReader
            If reader.Read Then
                If reader("FullName") IsNot DBNull.Value Then
                    RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientSelected
                    ClientCombo.Text = reader("FullName").ToString
                    AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientSelected
                End If
                If reader("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = reader("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If

                If reader("GSTIN") IsNot DBNull.Value Then
                    ClientGstinTextBox.Text = reader("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If

                If reader("MobileNo") IsNot DBNull.Value Then
                    MobileTextBox.Text = reader("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If

                If reader("State") IsNot DBNull.Value Then
                    StateCombo.Text = reader("State").ToString
                End If

                ShowClientBalance(strClientId)
            End If

            reader.Close()
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Neither opens nor closes _connection, so the caller must already have it open. The name must
    ''' match exactly and the client must not be deleted. Unlike the other two loaders, it leaves
    ''' OnClientSelected attached while setting ClientCombo.Text.
    ''' </summary>
    Friend Sub LoadClientByName(ByVal stFullName As String)
        If stFullName <> "" Then

            Dim str As String = "Select ClientId, FullName, Address, GSTIN, MobileNo, State from ClientRegister where FullName = @Name and Deleted = 0"
            Dim cmd As New SqlCeCommand(str, _connection)
            cmd.Parameters.AddWithValue("Name", stFullName)
            Dim reader = cmd.ExecuteReader
            If reader.Read Then
                If reader("FullName") IsNot DBNull.Value Then
                    ClientCombo.Text = reader("FullName").ToString
                End If
                If reader("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = reader("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If

                If reader("GSTIN") IsNot DBNull.Value Then
                    ClientGstinTextBox.Text = reader("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If

                If reader("MobileNo") IsNot DBNull.Value Then
                    MobileTextBox.Text = reader("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If

                If reader("State") IsNot DBNull.Value Then
                    StateCombo.Text = reader("State").ToString
                End If

                ShowClientBalance(reader("ClientId").ToString)
            End If

            reader.Close()
        End If
    End Sub

#End Region

End Class
