' Runs the totals panel, keystroke filters, supplier tax-state lookup and loading of a saved bill
' for a purchase entry form. LoadPurchase fills the header controls from ProductPurchases joined
' to SupplierRegister, the payment fields from PaymentRegister, the transport fields from
' ProductPurchaseExtras, and ItemsTable from PurchaseParticulars, then sets _isIntraState and
' calls UpdateTaxColumns. ComputeTotals rebuilds SupplierTable's summary rows from ItemsTable and
' the discount and shipping boxes, then binds it to PurchaseGrid. The shared _connection is opened
' and closed around each group of queries, and GetProductName needs it already open. While
' LoadPurchase sets saved values, it detaches selection and text handlers so those handlers don't
' re-run lookups.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class PurchaseEntryForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the PurchaseId column of the loaded bill, not the row key passed to LoadPurchase; it
    ''' appears in the window title and in the closing status messages.
    ''' </summary>
    Dim _purchaseId As String
    ''' <summary>
    ''' Read together with IsEditing when the form closes to choose which status message
    ''' SearchPurchasesForm shows.
    ''' </summary>
    Friend IsUpdated As Boolean
    'Sum Variables
    Dim _extraCharges As Decimal
    ''' <summary>
    ''' ComputeTotals resets this to zero on every run.
    ''' </summary>
    Dim _miscAmount As Decimal
    ''' <summary>
    ''' Set from SupplierRegister.TaxState by both LoadSupplierTaxState and LoadPurchase, only when
    ''' that column isn't null.
    ''' </summary>
    Dim _supplierTaxState As String
    ''' <summary>
    ''' Set to True in the Closing handler only after the discard prompt has passed, just before
    ''' controls and tables are disposed.
    ''' </summary>
    Dim _isClosing As Boolean
    ''' <summary>
    ''' Read from the Status column only when ShowStatus is true; if Status is null it keeps its
    ''' earlier value and ProcessStatus still receives it.
    ''' </summary>
    Dim _status As String
    ''' <summary>
    ''' Id of the earliest PaymentRegister row for the bill, taken from the query ordered by id
    ''' ascending.
    ''' </summary>
    Dim _paymentId As String
    ''' <summary>
    ''' Sum of all payments for the bill minus the first payment shown in PaidAmountTextBox; for
    ''' payments of 500, 300 and 200 it is 1000 - 500 = 500.
    ''' </summary>
    Dim _previousPayments As Decimal
    Public VehicleNo As String
    ''' <summary>
    ''' Rebuilds SupplierTable from scratch. Shipping and round-off rows are added first, the
    ''' subtotal row is then inserted at index 0, and the discount and total rows are appended, so
    ''' the final order is Sub Total, Shipping, Round Off, Discount, TOTAL.
    ''' </summary>
    Private Sub ComputeTotals()
        AmountPaid = Nothing
        _extraCharges = Nothing
        Balance = Nothing
        _miscAmount = Nothing
        _discountAmount = Nothing
        TaxRate = Nothing
        _roundOff = Nothing
        SupplierTable.Clear()
        SubTotal = Nothing
        For Each particular As DataRow In ItemsTable.Rows
            ' CDec on the text throws when a TotalPrice cell is empty or not numeric, so every
            ' ItemsTable row must carry a parsable total.
            SubTotal += CDec(particular("TotalPrice").ToString)
        Next
        If ShippingCheckBox.Checked Then
            _shippingAmount = Val(ShippingAmountTextBox.Text)
            If _shippingAmount > 0 Then SupplierTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(_shippingAmount, "0.00"))
        End If
        ' AmountPaid, Balance and _extraCharges were just set to Nothing, which is zero for
        ' Decimal, so total starts equal to SubTotal.
        Dim total As Decimal = SubTotal + AmountPaid + Balance + _extraCharges
        ' The percentage discount is applied first, and a positive flat amount on the next line
        ' replaces it. With SubTotal 2000 and 5 percent the discount is 100, but a flat entry of
        ' 150 makes it 150.
        If Val(DiscountAllBox.Text) > 0 Then _discountAmount = SubTotal * Val(DiscountAllBox.Text) / 100
        If Val(DiscountAllAmountBox.Text) > 0 Then _discountAmount = Val(DiscountAllAmountBox.Text)
        total -= _discountAmount
        total += _shippingAmount
        ' Whole-number rounding runs only when the dashboard setting is on; otherwise the grand
        ' total keeps its decimals and no round-off row appears.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            ' Decimal.Round with zero digits rounds halves to even, so 1234.50 becomes 1234 and
            ' 1235.50 becomes 1236.
            Dim rounded As Long = Decimal.Round(total, 0)
            ' For example, 1234.40 rounds to 1234 and adds a "Round Off (-)" row of 0.40, with
            ' _roundOff = -0.40. When total is already whole, neither branch runs, so no row is
            ' added and _roundOff stays at the zero set above.
            If rounded < total Then
                SupplierTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(total - rounded, "0.00"))
                _roundOff = (total - rounded) * -1
            End If
            ' For example, 1234.60 rounds to 1235, which adds a "Round Off (+)" row of 0.40 and
            ' sets _roundOff to +0.40.
            If rounded > total Then
                SupplierTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(rounded - total, "0.00"))
                _roundOff = rounded - total
            End If
            _grandTotal = rounded
        Else
            _grandTotal = total
        End If
        'Placed Sub Total at index 0
        Dim subTotalRow As DataRow
        ' The first column holds a row code such as SUBTOTAL, matching the codes used by the other
        ' Rows.Add calls, and PurchaseGrid_CellFormatting styles rows by that code.
        subTotalRow = SupplierTable.NewRow
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(SubTotal, "0.00")
        SupplierTable.Rows.InsertAt(subTotalRow, 0)
        ' The discount row appears only when the discount is positive, and it comes after any
        ' shipping and round-off rows.
        If _discountAmount > 0 Then SupplierTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(_discountAmount, "0.00"))
        SupplierTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT ", Format(_grandTotal, "0.00"))
        PurchaseGrid.AutoGenerateColumns = False
        ' The en-IN culture sets how the second column's amounts are formatted.
        PurchaseGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        PurchaseGrid.DataSource = SupplierTable
        PurchaseGrid.ClearSelection()
        ' There are always at least the subtotal and total rows, so RowCount - 1 is a valid index,
        ' and scrolling there keeps the TOTAL row in view.
        PurchaseGrid.FirstDisplayedScrollingRowIndex = PurchaseGrid.RowCount - 1
    End Sub
    ''' <summary>
    ''' Stores the amount on every edit, but recalculates the tax columns only while shipping is
    ''' enabled.
    ''' </summary>
    Private Sub ShippingAmountTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShippingAmountTextBox.TextChanged
        _shippingAmount = Val(ShippingAmountTextBox.Text)
        If ShippingCheckBox.Checked Then UpdateTaxColumns()
    End Sub
    ''' <summary>
    ''' Removal runs when confirmations are turned off in the dashboard, or when the user doesn't
    ''' answer No; No is the default button.
    ''' </summary>
    Private Sub RemoveParticularButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteMenuItem.Click
        Dim rowNumber As Integer
        Dim rowIndex As Integer
        If Not My.Forms.DashboardForm.ConfirmActions OrElse MessageBox.Show("Are you sure to remove selected particular?" & Environment.NewLine & Environment.NewLine & "Note : You need to save this document to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            ItemsTable.Rows(SelectedRowIndex).Delete()
            rowNumber = 1
            rowIndex = 0
            For Each particular As DataRow In ItemsTable.Rows
                ' Renumbers Id from 1 in row order so the numbers stay consecutive; removing the
                ' second of four rows leaves 1, 2, 3.
                ItemsTable.Rows(rowIndex)("Id") = rowNumber
                rowNumber += 1
                rowIndex += 1
            Next
            rowIndex = 0
            ItemsGrid.DataSource = ItemsTable
            ItemsGrid.ClearSelection()
            ' Recalculates the tax columns after the item list changes.
            UpdateTaxColumns()
            MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' With decimal quantities on, this accepts digits, control keys and a single dot, and it
    ''' blocks any further digit once three digits follow the dot ("12.345" has length 6 and the dot
    ''' at index 2, giving 4). The caret position isn't checked, so digits before the dot are
    ''' blocked too. With decimal quantities off, only digits and control keys pass.
    ''' </summary>
    Private Sub QuantityBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles QuantityBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
            Else
                If QuantityBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
                If (QuantityBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar)) AndAlso QuantityBox.Text.Length - QuantityBox.Text.IndexOf(".") = 4 Then e.Handled = True
            End If
        ElseIf Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same filter with three decimal places, but extra digits are blocked only when the caret is
    ''' after the dot, so the whole-number part can still grow.
    ''' </summary>
    Private Sub PurchasePriceBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles PurchasePriceBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If PurchasePriceBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
            If (PurchasePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar)) AndAlso PurchasePriceBox.SelectionStart > PurchasePriceBox.Text.IndexOf(".") AndAlso PurchasePriceBox.Text.Length - PurchasePriceBox.Text.IndexOf(".") = 4 Then e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Allows two decimal places: the limit is reached when the text length minus the dot index
    ''' equals 3.
    ''' </summary>
    Private Sub TotalPriceBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TotalPriceBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If TotalPriceBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
            If (TotalPriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar)) AndAlso TotalPriceBox.SelectionStart > TotalPriceBox.Text.IndexOf(".") AndAlso TotalPriceBox.Text.Length - TotalPriceBox.Text.IndexOf(".") = 3 Then e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Allows two decimal places, blocking an extra digit only when the caret is after the dot.
    ''' </summary>
    Private Sub ShippingAmountTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ShippingAmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If ShippingAmountTextBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
            If (ShippingAmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar)) AndAlso ShippingAmountTextBox.SelectionStart > ShippingAmountTextBox.Text.IndexOf(".") AndAlso ShippingAmountTextBox.Text.Length - ShippingAmountTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Index 0 is Non GST, 1 is GST and 2 is Bill of Supply. The two non-GST types clear and hide
    ''' the shipping tax controls, while GST shows them only when shipping is checked. Every change
    ''' then recalculates the tax columns.
    ''' </summary>
    Private Sub PurchaseTypeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PurchaseTypeComboBox.SelectedIndexChanged
        Select Case PurchaseTypeComboBox.SelectedIndex
            Case 0
                Reference = "Non GST"
                ShippingTaxComboBox.Text = ""
                ShippingTaxComboBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorPicture.Visible = False
            Case 1
                Reference = "GST"
                If ShippingCheckBox.Checked Then
                    ShippingTaxComboBox.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxErrorPicture.Visible = False
                End If
            Case 2
                Reference = "Bill of Supply"
                ShippingTaxComboBox.Text = ""
                ShippingTaxComboBox.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorPicture.Visible = False
        End Select
        UpdateTaxColumns()
    End Sub
    ''' <summary>
    ''' Skips the lookup when the text is empty or no list item is selected, which is index -1.
    ''' </summary>
    Private Sub VendorComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VendorComboBox.SelectedIndexChanged
        If VendorComboBox.Text <> "" AndAlso VendorComboBox.SelectedIndex <> -1 Then
            LoadSupplierTaxState(VendorComboBox.Text)
        End If
    End Sub
    ''' <summary>
    ''' Opens the shared _connection, so it must be closed on entry. Only suppliers with Deleted = 0
    ''' are matched. ShowAccountBalance runs before the tax state is checked, and when no supplier
    ''' matches, nothing changes.
    ''' </summary>
    Private Sub LoadSupplierTaxState(ByVal supplierName As String)
        Dim query As String
        _connection.Open()
        query = "Select Id, TaxState from SupplierRegister where CompanyName = @Name and Deleted = 0"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Name", supplierName)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read Then
            ShowAccountBalance(CStr(reader("Id")))
            If reader("TaxState") IsNot DBNull.Value Then
                _supplierTaxState = reader("TaxState").ToString
                If reader("TaxState").ToString = Defaults.SmtpHost Then
                    _isIntraState = True
                Else
                    _isIntraState = False
                End If
                UpdateTaxColumns()
            Else
                ' When the tax state is null, _supplierTaxState and _isIntraState keep their
                ' earlier values and the tax columns aren't recalculated.
                MessageBox.Show("Unable To Create GST Purchase Bill!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        reader.Close()
        _connection.Close()
    End Sub
    ''' <summary>
    ''' Stores bill numbers in upper case once the box loses focus.
    ''' </summary>
    Private Sub BillNoBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles BillNoBox.LostFocus
        BillNoBox.Text = BillNoBox.Text.ToUpper
    End Sub
    ''' <summary>
    ''' Opens the edit form modally with no arguments and does nothing with its result.
    ''' </summary>
    Private Sub EditParticularsButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModifyMenuItem.Click
        Dim editForm As EditPurchaseParticularsForm
        editForm = New EditPurchaseParticularsForm()
        editForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' purchaseKey is the ProductPurchases row Id (P.Id). PaymentRegister and ProductPurchaseExtras
    ''' are matched on the same key through PBillId and PurchaseId. The shared connection stays open
    ''' from the header query through the extras query, is closed and reopened around the
    ''' particulars fill, and is closed at the end.
    ''' </summary>
    Private Sub LoadPurchase(ByVal purchaseKey As String)
        Dim query As String
        _connection.Open()
        ' The join is written as a WHERE match on S.Id = P.SupplierId, so a purchase whose
        ' supplier row is missing returns no row and the header controls stay unchanged.
        query = "Select P.PurchaseId, P.PurchaseType, P.PBillNo, P.PONumber, P.PlaceofSupply, P.SupplierId, S.CompanyName, P.PurchaseDate, P.Remarks, P.DiscountAmt, P.ShippingAmt, P.StockTrackerId, P.CreditPeriod, P.EWayBill, P.ShippingTaxRate, P.PaymentRef, P.PayMode, P.DueDate, P.PaymentId, P.PODate, P.AmtPaid, P.Status, P.ShowStatus, P.ShippingCessRate, P.TCS from ProductPurchases P, SupplierRegister S where S.Id = P.SupplierId and P.Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("@Id", purchaseKey)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read Then
            ' FindStringExact returns -1 when the saved TCS text isn't in the list, and that
            ' clears the selection.
            If reader("TCS") IsNot DBNull.Value AndAlso Defaults.ShowTax Then
                TcsComboBox.SelectedIndex = TcsComboBox.FindStringExact(reader("TCS"))
            End If
            If reader("PurchaseId") IsNot DBNull.Value Then _purchaseId = (reader("PurchaseId")).ToString
            If reader("PurchaseType") IsNot DBNull.Value Then
                If reader("PurchaseType").ToString = "Non GST" Then PurchaseTypeComboBox.SelectedIndex = 0
                If reader("PurchaseType").ToString = "GST" Then PurchaseTypeComboBox.SelectedIndex = 1
                If reader("PurchaseType").ToString = "Bill of Supply" Then PurchaseTypeComboBox.SelectedIndex = 2
                ' The saved bill's type is locked. Setting SelectedIndex above fires
                ' PurchaseTypeComboBox_SelectedIndexChanged when the index actually changes.
                PurchaseTypeComboBox.Enabled = False
            End If
            If reader("PBillNo") IsNot DBNull.Value Then BillNoBox.Text = reader("PBillNo").ToString
            If reader("PONumber") IsNot DBNull.Value Then PurchaseOrderTextBox.Text = reader("PONumber").ToString
            If reader("SupplierId") IsNot DBNull.Value Then
                ' The handler is detached so that setting the supplier name doesn't run
                ' LoadSupplierTaxState; the tax state is read later against the place of supply.
                RemoveHandler VendorComboBox.SelectedIndexChanged, AddressOf VendorComboBox_SelectedIndexChanged
                VendorComboBox.SelectedText = reader("CompanyName").ToString
                AddHandler VendorComboBox.SelectedIndexChanged, AddressOf VendorComboBox_SelectedIndexChanged
            End If
            If reader("PlaceofSupply") IsNot DBNull.Value Then
                ' Detached for the same reason, so restoring the place of supply doesn't trigger
                ' OnStateChanged while the form is half filled.
                RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
                StateComboBox.Text = reader("PlaceofSupply").ToString
                AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
            End If
            If reader("CreditPeriod") IsNot DBNull.Value Then CreditPeriodComboBox.Text = reader("CreditPeriod").ToString
            If reader("PurchaseDate") IsNot DBNull.Value Then DatePicker.Value = CDate(reader("PurchaseDate"))
            If reader("DueDate") IsNot DBNull.Value Then
                DueDatePicker.Value = CDate(reader("DueDate"))
            Else
                ' With no saved due date, the due date is the purchase date plus Val of the credit
                ' period text; a period of "30" puts it 30 days after the purchase date.
                DueDatePicker.Value = DatePicker.Value.AddDays(Val(CreditPeriodComboBox.Text))
            End If
            If reader("PODate") IsNot DBNull.Value Then PoDatePicker.Value = CDate(reader("PODate"))
            If reader("EWayBill") IsNot DBNull.Value Then EwayBillTextBox.Text = reader("EWayBill").ToString
            If reader("Remarks") IsNot DBNull.Value Then RemarksTextBox.Text = reader("Remarks").ToString
            If reader("ShippingAmt") IsNot DBNull.Value Then
                ' The checkbox is checked before the amount is set, so the amount's TextChanged
                ' handler sees shipping enabled and recalculates the tax columns.
                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = reader("ShippingAmt").ToString
                If reader("ShippingTaxRate") IsNot DBNull.Value Then ShippingTaxComboBox.Text = reader("ShippingTaxRate").ToString
            End If
            If reader("DiscountAmt") IsNot DBNull.Value Then
                ' The discount amount box's TextChanged handler is detached while the saved
                ' discount is restored, then reattached.
                RemoveHandler DiscountAllAmountBox.TextChanged, AddressOf DiscountAllAmountBox_TextChanged
                ApplyDiscountCheckBox.Checked = True
                DiscountAllAmountBox.Text = reader("DiscountAmt").ToString
                AddHandler DiscountAllAmountBox.TextChanged, AddressOf DiscountAllAmountBox_TextChanged
            End If
            If reader("StockTrackerId") IsNot DBNull.Value Then _stockTrackerId = reader("StockTrackerId").ToString
            If reader("ShippingCessRate") IsNot DBNull.Value Then _shippingCessRate = reader("ShippingCessRate").ToString
            ' VB string equality treats Nothing as equal to "", so an unset cess rate also falls
            ' back to Defaults.DefaultDiscount.
            If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then _shippingCessRate = Defaults.DefaultDiscount
            If CBool(reader("ShowStatus")) Then
                If reader("Status") IsNot DBNull.Value Then _status = reader("Status").ToString
                ProcessStatus(_status)
            End If
            Me.Text = VendorComboBox.Text & " (Purchase Id : " & _purchaseId & ", Type : " & PurchaseTypeComboBox.SelectedItem.ToString & ") - Purchase Bill"
        End If
        reader.Close()
        query = "Select Top 1 * from PaymentRegister WHERE PBillId = @Id order by id ASC"
        Dim paymentCommand As New SqlCeCommand(query, _connection)
        paymentCommand.Parameters.AddWithValue("Id", purchaseKey)
        reader = paymentCommand.ExecuteReader()
        If reader.Read Then
            ' A stored mode of "Card" is shown as the list item "Card Payment"; any other mode is
            ' selected by its stored text.
            If reader("PaymentMode") IsNot DBNull.Value Then PaymentModeComboBox.SelectedItem = If(reader("PaymentMode").ToString = "Card", "Card Payment", reader("PaymentMode").ToString)
            If reader("PaymentRef") IsNot DBNull.Value Then TransactionIdTextBox.Text = reader("PaymentRef").ToString
            If reader("Amount") IsNot DBNull.Value Then PaidAmountTextBox.Text = reader("Amount").ToString
            If reader("Id") IsNot DBNull.Value Then _paymentId = reader("Id").ToString
        End If
        reader.Close()
        query = "Select Sum(Amount) as Expr1 from PaymentRegister WHERE PBillId = @Id"
        Dim sumCommand As New SqlCeCommand(query, _connection)
        sumCommand.Parameters.AddWithValue("Id", purchaseKey)
        reader = sumCommand.ExecuteReader()
        If reader.Read Then
            If reader("Expr1") IsNot DBNull.Value Then
                ' The first payment, already shown for editing, is subtracted. This leaves only
                ' the other payments, so the edited amount isn't counted twice.
                _previousPayments = CDec(reader("Expr1").ToString)
                _previousPayments -= Val(PaidAmountTextBox.Text)
            End If
        End If
        reader.Close()
        query = "Select * from ProductPurchaseExtras where PurchaseId = @Id"
        Dim extrasCommand As New SqlCeCommand(query, _connection)
        extrasCommand.Parameters.AddWithValue("@Id", purchaseKey)
        reader = extrasCommand.ExecuteReader()
        ' IsPaid becomes True whenever an extras row exists. Columns map to differently named
        ' fields: Shipping to ShippingMethod, Transporter to TransporterName, TransporterGSTIN to
        ' TransporterGstin, and Misc to MiscDetails.
        If reader.Read Then
            IsPaid = True
            If Not reader("DeliveryNoteNo") Is DBNull.Value Then DeliveryNote = reader("DeliveryNoteNo").ToString
            If Not reader("VehicleNo") Is DBNull.Value Then VehicleNo = reader("VehicleNo").ToString
            If Not reader("Shipping") Is DBNull.Value Then ShippingMethod = reader("Shipping").ToString
            If Not reader("Transporter") Is DBNull.Value Then TransporterName = reader("Transporter").ToString
            If Not reader("TransporterGSTIN") Is DBNull.Value Then TransporterGstin = reader("TransporterGSTIN").ToString
            If Not reader("Misc") Is DBNull.Value Then MiscDetails = reader("Misc").ToString
        End If
        reader.Close()
        query = "SELECT * from PurchaseParticulars where PurchaseTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim particulars As DataTable = New DataTable
        ' The adapter uses its own connection built from _connectionString, while the shared
        ' _connection is still open from the earlier queries.
        Using connection As SqlCeConnection = New SqlCeConnection(_connectionString)
            Using particularsCommand As SqlCeCommand = New SqlCeCommand(query, connection)
                particularsCommand.Parameters.AddWithValue("@Id", purchaseKey)
                Using adapter As SqlCeDataAdapter = New SqlCeDataAdapter(particularsCommand)
                    adapter.Fill(particulars)
                End Using
            End Using
        End Using
        ' The shared connection is closed here and reopened below so GetProductName can use it
        ' inside the loop.
        _connection.Close()
        Dim rowNumber As Integer = 1
        Dim discount As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim priceBeforeDiscount As String = String.Empty
        Dim description As String = String.Empty
        Dim displayName As String = String.Empty
        _connection.Open()
        For Each particular As DataRow In particulars.Rows
            Dim productName As String = String.Empty
            Dim productId As String = String.Empty
            Dim uom As String = String.Empty
            Dim quantity As String = String.Empty
            Dim purchasePrice As String = String.Empty
            Dim totalPrice As String = String.Empty
            Dim cgstRate As String = String.Empty
            Dim sgstRate As String = String.Empty
            Dim igstRate As String = String.Empty
            priceBeforeDiscount = String.Empty
            discount = String.Empty
            cessRate = String.Empty
            description = String.Empty
            displayName = String.Empty
            ' GetProductName returns Nothing when the product is missing or its name is null;
            ' displayName then holds only the description, if any.
            productName = GetProductName(particular("ProductId").ToString)
            productId = particular("ProductId").ToString
            uom = particular("UoM").ToString
            quantity = particular("Qty").ToString
            ' DBNull converts to "", so a null PriceBeforeDiscount falls back to PurchasePrice as
            ' well.
            If particular("PriceBeforeDiscount").ToString = "" Then priceBeforeDiscount = particular("PurchasePrice").ToString Else priceBeforeDiscount = particular("PriceBeforeDiscount").ToString
            purchasePrice = particular("PurchasePrice").ToString
            totalPrice = particular("TotalPrice").ToString
            cgstRate = particular("CgstRate").ToString
            sgstRate = particular("SgstRate").ToString
            igstRate = particular("IgstRate").ToString
            igstRate = particular("IgstRate").ToString
            discount = particular("Discount").ToString
            cessRate = particular("CessRate").ToString
            description = particular("Description").ToString
            ' The display name puts the description on a second line under the product name.
            If description = "" Then displayName = productName Else displayName = productName & Environment.NewLine & description

            ' Values must follow the column order of ItemsTable. CInt and CDec throw on an
            ' empty ProductId or PurchasePrice. Id is renumbered from 1 in load order.
            ItemsTable.Rows.Add(rowNumber, CInt(productId), productName, uom, quantity, CDec(purchasePrice), totalPrice, cgstRate, sgstRate, igstRate, cessRate, discount, priceBeforeDiscount, description, displayName)
            rowNumber += 1
        Next

        ' Unlike LoadSupplierTaxState, this lookup has no Deleted filter and doesn't call
        ' ShowAccountBalance.
        query = "Select TaxState from SupplierRegister where CompanyName = @CompanyName"
        Dim stateCommand As New SqlCeCommand(query, _connection)
        stateCommand.Parameters.AddWithValue("@CompanyName", VendorComboBox.Text)
        reader = stateCommand.ExecuteReader()
        If reader.Read Then
            If reader("TaxState") IsNot DBNull.Value Then
                _supplierTaxState = reader("TaxState").ToString
                ' Here intra-state means the supplier's tax state equals the trimmed place of
                ' supply. LoadSupplierTaxState compares against Defaults.SmtpHost instead.
                If reader("TaxState").ToString = Trim(StateComboBox.Text) Then
                    _isIntraState = True
                Else
                    _isIntraState = False
                End If
                UpdateTaxColumns()
            Else
                MessageBox.Show("Unable To Create GST Purchase Bill!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        reader.Close()
        _connection.Close()
        ' The grid is bound after all rows are added, and the tax columns are recalculated even
        ' when the supplier had no tax state.
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()
        UpdateTaxColumns()
        BarcodeButton.Enabled = True
    End Sub
    ''' <summary>
    ''' Uses the shared _connection without opening it, so callers must open it first, as
    ''' LoadPurchase does. The productId parameter is reused as the result and becomes Nothing when
    ''' no row or a null name comes back.
    ''' </summary>
    Public Function GetProductName(ByVal productId As String) As String
        Dim query As String
        query = "Select ProductName from ProductMaster where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", productId)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read Then
            If reader("ProductName") IsNot DBNull.Value Then
                productId = reader("ProductName").ToString
            Else
                productId = Nothing
            End If
        Else
            productId = Nothing
        End If
        reader.Close()
        Return productId
    End Function
    ''' <summary>
    ''' Row type is read through DefaultView so the index follows the grid's view order. Only
    ''' SUBTOTAL and TOTAL rows get bold text, and only in the first two cells; a new Font is
    ''' created on each formatting call.
    ''' </summary>
    Private Sub PurchaseGrid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles PurchaseGrid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= SupplierTable.Rows.Count - 1 Then
            Dim rowType As String
            rowType = SupplierTable.DefaultView(e.RowIndex)("Type").ToString
            If rowType = "SUBTOTAL" Then
                PurchaseGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                PurchaseGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            End If
            If rowType = "TOTAL" Then
                PurchaseGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                PurchaseGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs only while the box has focus, so setting the text from code doesn't recompute the
    ''' total. With quantity 3, price 150 and a 10 percent discount: 450 - 45 = 405.00. A quantity
    ''' of zero or less shows 0.
    ''' </summary>
    Private Sub PurchasePriceBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PurchasePriceBox.TextChanged
        If PurchasePriceBox.Focused Then
            Dim amount As Decimal
            Dim discount As Decimal
            amount = 0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(amount)
            Else
                amount = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                discount = 0
                If Val(ProductDiscountTextBox.Text) > 0 Then discount = amount * Val(ProductDiscountTextBox.Text) / 100
                amount -= discount
                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Disposes the supplier and item list controls and the data tables and clears LookupCache, so
    ''' none of them can be used after the form closes.
    ''' </summary>
    Private Sub ReleaseResources()
        VendorComboBox.Dispose()
        ItemsListBox.Dispose()
        LookupCache.Clear()
        itemsdatatable.Dispose()
        ItemsTable.Dispose()
        SupplierTable.Dispose()
    End Sub
    Private Sub PurchaseEntryForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The prompt appears only when ItemCode is empty and the grid has rows; answering No
        ' cancels the close and keeps the form open.
        If ItemCode = String.Empty And ItemsGrid.RowCount > 0 Then
            Dim msg As DialogResult = MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If msg = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If

        ' Status messages go only to an owner named "frmsearchpurchases". Updated and editing
        ' reports "added and updated", editing alone reports "added", and updated alone reports
        ' "updated"; with neither flag set, nothing is shown or refreshed.
        If Not ItemCode = String.Empty AndAlso Me.Owner IsNot Nothing AndAlso Me.Owner.Name = "frmsearchpurchases" Then
            If IsUpdated And IsEditing Then
                My.Forms.SearchPurchasesForm.ShowStatusMessage("Purchase bill '" & _purchaseId & "' added and updated successfully!!")
                My.Forms.SearchPurchasesForm.RefreshAndFocus()
            End If
            If IsUpdated = False And IsEditing Then
                My.Forms.SearchPurchasesForm.ShowStatusMessage("Purchase bill '" & _purchaseId & "' added successfully!!")
                My.Forms.SearchPurchasesForm.RefreshAndFocus()
            End If
            If IsUpdated And IsEditing = False Then
                My.Forms.SearchPurchasesForm.ShowStatusMessage("Purchase bill '" & _purchaseId & "' updated successfully!!")
                My.Forms.SearchPurchasesForm.RefreshAndFocus()
            End If
        End If
        ' Reached only when the close wasn't cancelled above, so resources are released just once
        ' the form is really leaving.
        _isClosing = True
        ReleaseResources()
    End Sub
End Class
