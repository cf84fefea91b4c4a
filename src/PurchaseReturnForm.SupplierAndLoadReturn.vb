' Handles keystroke filtering for the quantity and money boxes. It reacts to return-type and
' supplier choices by setting the shipping tax controls and the same-state flag, and it loads a
' stored purchase return into the form. LoadReturn reads the header row, then the first payment
' row, then the item lines through a separate connection into GridItemsTable, resolving each
' product name with GetProductName. It then recomputes the supplier's tax state before binding
' ItemsGrid. LoadReturn, LoadSupplierTaxState and GetProductName share sqlconn: the first two open
' and close it themselves, while GetProductName expects it already open. Closing reports the
' outcome to the search form when that form is the owner, then disposes the form's tables and
' lists.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseReturnForm
    Inherits Form

    ''' <summary>
    ''' Takes the header's ReturnId column in LoadReturn, which differs from the row key used to
    ''' query; it appears in the window title and in the closing messages.
    ''' </summary>
    Private ReturnId As String
    ''' <summary>
    ''' Filled from the loaded header's StockTrackerId column when that column is not null.
    ''' </summary>
    Private StockTrackerId As String
    ''' <summary>
    ''' Read at closing together with IsEditing to pick which success message the search form shows.
    ''' </summary>
    Private IsAdded As Boolean
    ''' <summary>
    ''' Set by ReturnTypeChanged to the label matching the selected return type index.
    ''' </summary>
    Friend ReturnTypeName As String
    ''' <summary>
    ''' Recorded before opening PurchaseReturnEditForm or firing the delete menu item, so those
    ''' handlers know which grid row is meant.
    ''' </summary>
    Friend SelectedRowIndex As Integer

    ''' <summary>
    ''' With decimal quantities enabled, allows digits, control keys and a single dot, with at most
    ''' three decimals; otherwise only digits and control keys get through.
    ''' </summary>
    Private Sub FilterQuantityKeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
            If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso CStr(e.KeyChar) <> "." Then
                e.Handled = True
            Else
                ' A second dot is rejected once the text already holds one.
                If QuantityBox.Text.Contains(".") = True And CStr(e.KeyChar) = "." Then
                    e.Handled = True
                End If
                If QuantityBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) = True Then
                    ' Counts the characters from the dot to the end. For example "2.125" gives 5 -
                    ' 1 = 4, so a fourth decimal is blocked; the caret position is not checked, so
                    ' a digit typed before the dot is blocked too.
                    Dim myInt As Integer = (QuantityBox.Text.Length) - (QuantityBox.Text.IndexOf("."))
                    If myInt = 4 Then
                        e.Handled = True
                    End If
                End If
            End If
        Else
            If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys and one dot, with at most two decimals.
    ''' </summary>
    Private Sub FilterPriceKeyPress(sender As Object, e As KeyPressEventArgs) Handles PurchasePriceBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
        Else
            If PurchasePriceBox.Text.Contains(".") = True And CStr(e.KeyChar) = "." Then
                e.Handled = True
            End If
            If PurchasePriceBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) = True Then
                ' The decimal limit applies only when the caret is after the dot, so integer
                ' digits can still be added in front of it.
                If PurchasePriceBox.SelectionStart > PurchasePriceBox.Text.IndexOf(".") Then
                    ' For "12.50" this gives 5 - 2 = 3, so a further digit after the dot is
                    ' blocked.
                    Dim myInt As Integer = (PurchasePriceBox.Text.Length) - (PurchasePriceBox.Text.IndexOf("."))
                    If myInt = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal rule as the purchase price box, applied to the total price box.
    ''' </summary>
    Private Sub FilterTotalPriceKeyPress(sender As Object, e As KeyPressEventArgs) Handles TotalPriceBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
        Else
            If TotalPriceBox.Text.Contains(".") = True And CStr(e.KeyChar) = "." Then
                e.Handled = True
            End If
            If TotalPriceBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) = True Then
                If TotalPriceBox.SelectionStart > TotalPriceBox.Text.IndexOf(".") Then
                    Dim myInt As Integer = (TotalPriceBox.Text.Length) - (TotalPriceBox.Text.IndexOf("."))
                    If myInt = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal rule as the purchase price box, applied to the shipping amount box.
    ''' </summary>
    Private Sub FilterShippingAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles ShippingAmountBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
        Else
            If ShippingAmountBox.Text.Contains(".") = True And CStr(e.KeyChar) = "." Then
                e.Handled = True
            End If
            If ShippingAmountBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) = True Then
                If ShippingAmountBox.SelectionStart > ShippingAmountBox.Text.IndexOf(".") Then
                    Dim myInt As Integer = (ShippingAmountBox.Text.Length) - (ShippingAmountBox.Text.IndexOf("."))
                    If myInt = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 0, 1 and 2 map to Non GST, GST and Bill of Supply; only GST can show the shipping tax
    ''' controls, and the other two clear the shipping tax text.
    ''' </summary>
    Private Sub ReturnTypeChanged(sender As Object, e As EventArgs) Handles PurchaseTypeComboBox.SelectedIndexChanged
        Select Case PurchaseTypeComboBox.SelectedIndex
            Case 0
                ReturnTypeName = "Non GST"
                ShippingTaxCombo.Text = ""
                ShippingTaxCombo.Visible = False
                TaxPercentLabel.Visible = False
                ErrorShippingTaxIcon.Visible = False
            Case 1
                ReturnTypeName = "GST"
                ' When shipping is not ticked, GST leaves the shipping tax controls' visibility as
                ' it was.
                If ShippingCheckBox.Checked = True Then
                    ShippingTaxCombo.Visible = True
                    TaxPercentLabel.Visible = True
                    ErrorShippingTaxIcon.Visible = False
                End If
            Case 2
                ReturnTypeName = "Bill of Supply"
                ShippingTaxCombo.Text = ""
                ShippingTaxCombo.Visible = False
                TaxPercentLabel.Visible = False
                ErrorShippingTaxIcon.Visible = False
        End Select
        ' Runs after every type change so tax columns and totals follow the new type.
        ApplyTaxMode()
    End Sub

    ''' <summary>
    ''' Looks up the tax state only when the combo has text and a real selection; LoadReturn
    ''' detaches this handler while it fills the supplier.
    ''' </summary>
    Private Sub SupplierChanged(sender As Object, e As EventArgs) Handles VendorComboBox.SelectedIndexChanged
        If VendorComboBox.Text <> "" Then
            If VendorComboBox.SelectedIndex <> -1 Then
                ' SelectedValue is passed as the company name, so the combo's value member must
                ' hold that name.
                LoadSupplierTaxState(VendorComboBox.SelectedValue.ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the first matching TaxState for the supplier, sets TaxState and IsSameState, and
    ''' reapplies the tax mode. A null tax state shows a warning and leaves both flags unchanged,
    ''' and a missing supplier row changes nothing.
    ''' </summary>
    Private Sub LoadSupplierTaxState(companyName As String)
        sqlconn.Open()
        Dim query As String = "Select TaxState from SupplierRegister where CompanyName = @Name"
        Dim taxCommand As New SqlCeCommand(query, sqlconn)
        taxCommand.Parameters.AddWithValue("Name", companyName)

        Dim reader As SqlCeDataReader = taxCommand.ExecuteReader
        If reader.Read Then
            If reader("TaxState") IsNot DBNull.Value Then
                TaxState = reader("TaxState").ToString
                If reader("TaxState").ToString = Defaults.SmtpHost Then
                    IsSameState = True
                Else
                    IsSameState = False
                End If
                ApplyTaxMode()
            Else
                MessageBox.Show("Unable To Create GST Purchase Return!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
        reader.Close()
        sqlconn.Close()
    End Sub

    ''' <summary>
    ''' Uppercases the return bill number when the box loses focus.
    ''' </summary>
    Private Sub ToUpperBillNo(sender As Object, e As EventArgs) Handles BillNoBox.LostFocus
        BillNoBox.Text = BillNoBox.Text.ToUpper
    End Sub

    ''' <summary>
    ''' Opens the item editor modally without updating SelectedRowIndex, so the editor sees the last
    ''' recorded row.
    ''' </summary>
    Private Sub OpenItemDialog(sender As Object, e As EventArgs) Handles ModifyMenuItem.Click
        Dim editForm As New PurchaseReturnEditForm
        editForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills the form from the return whose Id is pReturnId. The steps run in order: header,
    ''' payment, item lines, then supplier tax state. sqlconn is closed between the item fill and
    ''' the product-name loop.
    ''' </summary>
    Private Sub LoadReturn(pReturnId As String)
        sqlconn.Open()
        ' The comma join keeps only returns whose SupplierId has a SupplierRegister row; otherwise
        ' no header row is read.
        Dim query As String = "select P.ReturnId, P.ReturnType, P.RBillNo, P.PlaceofSupply, P.PurchaseBillNo, P.SupplierId, S.CompanyName, P.ReturnDate, P.Remarks, P.DiscountAmt, P.ShippingAmt, P.StockTrackerId, P.ShippingCessRate, P.ShippingTaxRate, P.TCS from ProductPurchaseReturns P, SupplierRegister S where S.Id = P.SupplierId and P.Id = @Id"
        Dim returnCommand As New SqlCeCommand(query, sqlconn)
        returnCommand.Parameters.AddWithValue("@Id", pReturnId)
        Dim reader As SqlCeDataReader = returnCommand.ExecuteReader

        ' When no header row is found, every header field and the window title stay unchanged.
        If reader.Read Then
            If reader("TCS") IsNot DBNull.Value Then
                If Defaults.ShowTax = True Then
                    ' Applied only when tax is shown; FindStringExact returns -1 for an unknown
                    ' TCS text, which clears the selection.
                    TcsComboBox.SelectedIndex = TcsComboBox.FindStringExact(CStr(reader("TCS")))
                End If
            End If
            If reader("ReturnId") IsNot DBNull.Value Then
                ReturnId = reader("ReturnId").ToString
            End If
            ' Setting SelectedIndex fires ReturnTypeChanged, which updates ReturnTypeName and the
            ' tax mode. An unrecognised type leaves the index as it was but still locks the combo.
            If reader("ReturnType") IsNot DBNull.Value Then
                If reader("ReturnType").ToString = "Non GST" Then
                    PurchaseTypeComboBox.SelectedIndex = 0
                End If
                If reader("ReturnType").ToString = "GST" Then
                    PurchaseTypeComboBox.SelectedIndex = 1
                End If
                If reader("ReturnType").ToString = "Bill of Supply" Then
                    PurchaseTypeComboBox.SelectedIndex = 2
                End If
                ' A loaded return keeps its type, so the combo is locked.
                PurchaseTypeComboBox.Enabled = False
            End If
            If reader("RBillNo") IsNot DBNull.Value Then
                BillNoBox.Text = reader("RBillNo").ToString
            End If
            If reader("PurchaseBillNo") IsNot DBNull.Value Then
                BillNumberBox.Text = reader("PurchaseBillNo").ToString
            End If
            If reader("PlaceofSupply") IsNot DBNull.Value Then
                StateCombo.Text = reader("PlaceofSupply").ToString
            End If
            If reader("SupplierId") IsNot DBNull.Value Then
                ' Detach SupplierChanged while the supplier text is set. Otherwise it would call
                ' LoadSupplierTaxState, which opens the shared sqlconn while it is already
                ' open, and ADO.NET throws on that.
                RemoveHandler VendorComboBox.SelectedIndexChanged, AddressOf SupplierChanged
                VendorComboBox.SelectedText = reader("CompanyName").ToString
                AddHandler VendorComboBox.SelectedIndexChanged, AddressOf SupplierChanged
            End If
            If reader("ReturnDate") IsNot DBNull.Value Then
                DatePicker.Value = CDate(reader("ReturnDate"))
            End If
            If reader("Remarks") IsNot DBNull.Value Then
                RemarksBox.Text = reader("Remarks").ToString
            End If
            ' A non-null shipping amount ticks the shipping box; the shipping tax rate is read
            ' only inside this branch.
            If reader("ShippingAmt") IsNot DBNull.Value Then
                ShippingCheckBox.Checked = True
                ShippingAmountBox.Text = reader("ShippingAmt").ToString
                If reader("ShippingTaxRate") IsNot DBNull.Value Then
                    ShippingTaxCombo.Text = reader("ShippingTaxRate").ToString
                End If
            End If
            If reader("ShippingCessRate") IsNot DBNull.Value Then
                ShippingCessRate = reader("ShippingCessRate").ToString
            End If
            ' In VB a Nothing string also equals "", so a null-derived or empty cess rate falls
            ' back to Defaults.DefaultDiscount. A null column keeps whatever ShippingCessRate
            ' already held.
            If ShippingCessRate = String.Empty Or ShippingCessRate = "" Then
                ShippingCessRate = Defaults.DefaultDiscount
            End If
            If reader("StockTrackerId") IsNot DBNull.Value Then
                StockTrackerId = reader("StockTrackerId").ToString
            End If

            ' Needs a selected return type: if none was set, SelectedItem is Nothing and this line
            ' throws.
            Me.Text = VendorComboBox.Text & " (Return Id : " & ReturnId & ", Type : " & PurchaseTypeComboBox.SelectedItem.ToString & ") - Purchase Return Bill"
        End If
        reader.Close()

        'LOADING INCOMING PAYMENT MODE DETAILS
        query = "Select * from PaymentRegister WHERE PReturnId = @Id"
        ' Runs on sqlconn, which is still open from the header query; only the first payment row
        ' is used.
        Dim paymentCommand As New SqlCeCommand(query, sqlconn)
        paymentCommand.Parameters.AddWithValue("Id", pReturnId)
        reader = paymentCommand.ExecuteReader
        If reader.Read Then
            If reader("PaymentMode") IsNot DBNull.Value Then
                ' A stored "Card" is shown as "Card Payment"; any other mode is selected as
                ' stored.
                PayModeCombo.SelectedItem = If(reader("PaymentMode").ToString = "Card", "Card Payment", reader("PaymentMode").ToString)
            End If
            If reader("PaymentRef") IsNot DBNull.Value Then
                TransactionIdBox.Text = reader("PaymentRef").ToString
            End If
            If reader("Amount") IsNot DBNull.Value Then
                PaidAmountBox.Text = reader("Amount").ToString
            End If
        End If
        reader.Close()

        ' Skips deleted lines and orders by descending Id, so row number 1 goes to the newest
        ' line.
        query = "SELECT * from PurchaseReturnParticulars where ReturnTranId = @Id and Deleted = 0 Order By Id Desc"
        Dim particulars As New DataTable

        'temp variables
        Dim rowNumber As Integer
        Dim productName As String
        Dim productId As String
        Dim uom As String
        Dim qty As String
        Dim purchasePrice As String
        Dim totalPrice As String
        Dim cgstRate As String
        Dim sgstRate As String
        Dim igstRate As String
        Dim cessRate As String
        Dim discount As String
        Dim description As String
        Dim displayName As String

        ' The item lines are filled through a separate connection, so the shared sqlconn's
        ' state does not matter here.
        Using particularsConnection As New SqlCeConnection(constring)
            Using particularsCommand As New SqlCeCommand(query, particularsConnection)
                particularsCommand.Parameters.AddWithValue("@Id", pReturnId)
                Using adapter As New SqlCeDataAdapter(particularsCommand)
                    adapter.Fill(particulars)
                End Using
            End Using
        End Using

        sqlconn.Close()

        ' Row numbers start at 1 and rise by one per line in query order.
        rowNumber = 1
        cessRate = String.Empty
        discount = String.Empty
        description = String.Empty
        displayName = String.Empty

        ' GetProductName and the supplier query below both run on this shared sqlconn, so it
        ' must stay open until the loop and the reader finish.
        sqlconn.Open()
        For Each dr As DataRow In particulars.Rows
            productName = String.Empty
            uom = String.Empty
            qty = String.Empty
            purchasePrice = String.Empty
            totalPrice = String.Empty
            cgstRate = String.Empty
            sgstRate = String.Empty
            igstRate = String.Empty
            igstRate = String.Empty
            discount = String.Empty
            cessRate = String.Empty
            description = String.Empty
            displayName = String.Empty

            ' GetProductName returns Nothing for a missing product, which flows into productName
            ' and can make displayName Nothing.
            productName = GetProductName(dr.Item("ProductId").ToString)
            productId = dr.Item("ProductId").ToString
            uom = dr.Item("UoM").ToString
            qty = dr.Item("Qty").ToString
            purchasePrice = dr.Item("PurchasePrice").ToString
            totalPrice = dr.Item("TotalPrice").ToString
            cgstRate = dr.Item("CgstRate").ToString
            sgstRate = dr.Item("SgstRate").ToString
            igstRate = dr.Item("IgstRate").ToString
            igstRate = dr.Item("IgstRate").ToString
            discount = dr.Item("Discount").ToString
            cessRate = dr.Item("CessRate").ToString
            description = dr.Item("Description").ToString

            ' The description is shown under the name only when barcodes are shown or the product
            ' has print-description enabled. For example "Pen" with "Blue" becomes "Pen", a new
            ' line, then "Blue".
            If description = "" Then
                displayName = productName
            Else
                If Defaults.ShowBarcode = True Then
                    displayName = productName & Environment.NewLine & description
                Else
                    If AppUtilities.IsPrintDescEnabled(productId) = True Then
                        displayName = productName & Environment.NewLine & description
                    Else
                        displayName = productName
                    End If
                End If
            End If

            ' The argument order must match GridItemsTable's column order. productId and
            ' purchasePrice are converted, so an empty or non-numeric value throws here. The other
            ' values stay as strings.
            GridItemsTable.Rows.Add(rowNumber, CInt(productId), productName, uom, qty, CDec(purchasePrice), totalPrice, cgstRate, sgstRate, igstRate, cessRate, discount, description, displayName)
            rowNumber += 1
        Next

        ' Looks up the supplier by the company name just placed in VendorComboBox and compares it
        ' with the trimmed place of supply, unlike LoadSupplierTaxState.
        query = "Select TaxState from SupplierRegister where CompanyName = @CompanyName"
        Dim taxCommand As New SqlCeCommand(query, sqlconn)
        taxCommand.Parameters.AddWithValue("@CompanyName", VendorComboBox.Text)

        reader = taxCommand.ExecuteReader
        If reader.Read Then
            If reader("TaxState") IsNot DBNull.Value Then
                TaxState = reader("TaxState").ToString
                ' For example a tax state "X" and a place of supply " X " match after Trim, so
                ' IsSameState becomes True.
                If reader("TaxState").ToString = Trim(StateCombo.Text) Then
                    IsSameState = True
                Else
                    IsSameState = False
                End If
                ApplyTaxMode()
            Else
                MessageBox.Show("Unable To Create GST Purchase Return!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
        reader.Close()

        sqlconn.Close()

        ' The grid is bound only after all rows are added. Selection is cleared so no row starts
        ' selected, and the tax mode is applied again because IsSameState may have changed.
        ItemsGrid.DataSource = GridItemsTable
        ItemsGrid.ClearSelection()
        ApplyTaxMode()
    End Sub

    ''' <summary>
    ''' Requires sqlconn to be open. Returns Nothing when the product row is missing or its name
    ''' is null. The parameter is reused to hold the result.
    ''' </summary>
    Public Function GetProductName(pProductId As String) As String
        Dim query As String = "select ProductName from ProductMaster where Id = @Id"
        Dim productCommand As New SqlCeCommand(query, sqlconn)
        productCommand.Parameters.AddWithValue("Id", pProductId)
        Dim reader As SqlCeDataReader = productCommand.ExecuteReader
        If reader.Read Then
            If reader("ProductName") IsNot DBNull.Value Then
                pProductId = reader("ProductName").ToString
            Else
                pProductId = Nothing
            End If
        Else
            pProductId = Nothing
        End If
        ' The reader is closed before returning so the caller can run its next command on the same
        ' connection.
        reader.Close()

        Return pProductId
    End Function

    ''' <summary>
    ''' Bolds the first two cells of SUBTOTAL and TOTAL rows. The type is read from ItemsTable's
    ''' default view at the same index, so grid rows must follow that view's order.
    ''' </summary>
    Private Sub FormatTotalRows(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ProductGrid.CellFormatting
        ' The bounds check skips header cells and any grid row beyond the table.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= ItemsTable.Rows.Count - 1 Then
            Dim dr As String
            dr = ItemsTable.DefaultView(e.RowIndex)("Type").ToString
            If dr = "SUBTOTAL" Then
                ProductGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                ProductGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            End If
            If dr = "TOTAL" Then
                ProductGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                ProductGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
            End If
        End If
    End Sub

    Private Sub CalculateNetAmount(sender As Object, e As EventArgs) Handles PurchasePriceBox.TextChanged
        ' Recomputes only while the user is typing in the price box, so text set in code does not
        ' trigger it.
        If PurchasePriceBox.Focused Then
            Dim TotalPrice As Decimal
            TotalPrice = 0

            ' Val reads the leading number from the text; a zero, negative or non-numeric quantity
            ' shows a total of 0.
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(TotalPrice)
                Exit Sub

            Else
                ' Val returns Double, so the product is computed in Double and then converted to
                ' Decimal. For example quantity 3 at price 10.50 gives 31.5; a 10 percent discount
                ' removes 3.15, leaving 28.35.
                TotalPrice = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)

                Dim DiscountAmount As Decimal
                DiscountAmount = 0

                If Val(ProductDiscountBox.Text) > 0 Then
                    DiscountAmount = (TotalPrice * Val(ProductDiscountBox.Text)) / 100.0
                End If

                TotalPrice = TotalPrice - (DiscountAmount)
                ' Decimal.Round with two digits uses round-half-to-even by default.
                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(TotalPrice, 2))

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on closing; it disposes VendorComboBox and the tables and clears LookupCache, so none
    ''' of them can be used afterwards.
    ''' </summary>
    Private Sub DisposeResources()
        ItemsList.Dispose()
        LookupCache.Clear()
        SerialsTable.Dispose()
        VendorComboBox.Dispose()
        GridItemsTable.Dispose()
        ItemsTable.Dispose()
    End Sub

    Private Sub OnFormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' This reads as (_returnId = String.Empty) = False, i.e. true only for a non-empty id.
        ' In VB, Nothing also compares equal to String.Empty.
        If _returnId = String.Empty = False Then
            ' Messages go to the search form only when it owns this form; when neither editing nor
            ' adding is set, nothing is shown.
            If Me.Owner IsNot Nothing AndAlso Me.Owner.Name = "frmsearchpurchasereturns" Then
                If IsEditing = True And IsAdded = True Then
                    My.Forms.PurchaseReturnSearchForm.ShowMessage("Return bill '" & ReturnId & "' added and updated successfully!!")
                    My.Forms.PurchaseReturnSearchForm.RefreshReturnList()
                End If
                If IsEditing = False And IsAdded = True Then
                    My.Forms.PurchaseReturnSearchForm.ShowMessage("Return bill '" & ReturnId & "' added successfully!!")
                    My.Forms.PurchaseReturnSearchForm.RefreshReturnList()
                End If
                If IsEditing = True And IsAdded = False Then
                    My.Forms.PurchaseReturnSearchForm.ShowMessage("Return bill '" & ReturnId & "' updated successfully!!")
                    My.Forms.PurchaseReturnSearchForm.RefreshReturnList()
                End If
            End If
        End If

        ' IsClosed is set before the resources are disposed.
        IsClosed = True

        DisposeResources()
    End Sub

    ''' <summary>
    ''' Form-level shortcuts: Escape closes, Page Down focuses the grid of the current tab, Ctrl+S
    ''' saves, and Ctrl+A adds. Child controls' keys reach this handler only when the form's
    ''' KeyPreview is on.
    ''' </summary>
    Private Sub OnFormKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Me.Owner IsNot Nothing AndAlso Me.Owner.Name = "frmsearchpurchasereturns" Then
                My.Forms.PurchaseReturnSearchForm.Focus()
            End If
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Next Then
            If MainTabs.SelectedTab.Name = "TabPage1" Then
                ItemsGrid.Focus()
                e.Handled = True
            Else
                ProductGrid.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.S And e.Modifiers = Keys.Control And MainTabs.SelectedTab.Name = "TabPage1" Then
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S And e.Modifiers = Keys.Control And MainTabs.SelectedTab.Name = "TabSerials" Then
            SerialSaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.A And e.Modifiers = Keys.Control And MainTabs.SelectedTab.Name = "TabPage1" Then
            AddButton.PerformClick()
            e.Handled = True

        ElseIf e.KeyCode = Keys.Return Then
            ' Enter in the entry controls triggers Add, matched by control Name strings, so
            ' renaming those controls stops this.
            Dim activeName = Me.ActiveControl.Name
            Select Case activeName
                Case "cmbuom"
                    AddButton.PerformClick()
                    e.Handled = True
                Case "txtqty"
                    AddButton.PerformClick()
                    e.Handled = True
                Case "txtpurchaseprice"
                    AddButton.PerformClick()
                    e.Handled = True
                Case "txtproddisc"
                    AddButton.PerformClick()
                    e.Handled = True
                Case "cmbitemtax"
                    ' The flag swallows one Enter: it is cleared without adding, and the key stays
                    ' unhandled.
                    If SkipItemTaxOnce = True Then
                        SkipItemTaxOnce = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If
                Case "cmbcess"
                    If SkipCessOnce = True Then
                        SkipCessOnce = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the item editor for the current row only if the user has Update rights for
    ''' purchase returns.
    ''' </summary>
    Private Sub OnGridKeyDown(sender As Object, e As KeyEventArgs) Handles ItemsGrid.KeyDown
        If e.KeyCode = Keys.Return Then
            If UserRights.IsAllowed("purchase_return", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            SelectedRowIndex = ItemsGrid.CurrentCell.RowIndex
            Dim editForm As New PurchaseReturnEditForm
            editForm.ShowDialog()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Delete Then
            ' Delete records the row and fires the delete menu item, so the delete logic stays in
            ' that handler; the key is marked handled either way.
            If ItemsGrid.CurrentCell.RowIndex >= 0 Then
                SelectedRowIndex = ItemsGrid.CurrentCell.RowIndex
                DeleteMenuItem.PerformClick()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the item tables and the main header fields and reloads suppliers; the return type and
    ''' the payment fields are not reset.
    ''' </summary>
    Private Sub ClearForm()
        ItemsTable.Clear()
        GridItemsTable.Clear()
        ShippingCheckBox.Checked = False
        BillNoBox.Text = ""
        RemarksBox.Text = ""
        DatePicker.Value = Now
        LoadSuppliers()
    End Sub

    Private Sub OnPrintClick(sender As Object, e As EventArgs) Handles PrintButton.Click
        ' Printing and saving both go through SavePurchaseReturn, which is given the mode as
        ' "Print" or "Save".
        SavePurchaseReturn("Print")
    End Sub

    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles SaveButton.Click
        SavePurchaseReturn("Save")
    End Sub

End Class
