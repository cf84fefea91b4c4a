' Fills an invoice form from a saved delivery note. It reads the note's header row by id and
' copies each non-null field into the form's controls. It then loads the note's item rows into the
' form's items table and binds that table to the grid. The header is read through the form's
' shared _connection, which is opened at the start and closed only after the items are fetched
' through a separate connection built from _connectionString. Once the grid is bound, an invoice
' number is generated and the tax layout is applied; the small handlers below open related
' dialogs.
Imports System.Data.SqlServerCe
Partial Public Class InvoiceForm
    Inherits System.Windows.Forms.Form

    Private Sub LoadDeliveryNote(ByVal id As String)
        ' An empty id shows an error and closes the form before any database work, so _connection
        ' is never opened in that case.
        If id = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        _connection.Open()
        Dim CGSTAcId As String = String.Empty
        Dim SGSTAcId As String = String.Empty
        Dim IGSTAcId As String = String.Empty
        Dim sql As String = "Select * from DeliveryNoteRegister where Id = @Id"
        Dim cmd As New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("Id", id)
        Dim dr As SqlCeDataReader
        dr = cmd.ExecuteReader()
        ' If no header row matches, the controls are left unchanged, but the item rows for the
        ' same id are still loaded below.
        If dr.Read() Then
            If dr.Item("NoteType") IsNot DBNull.Value Then
                ' FindStringExact returns -1 when no entry matches, which leaves nothing selected.
                ' The combo is then disabled so the note type stays fixed.
                Me.TypeComboBox.SelectedIndex = Me.TypeComboBox.FindStringExact(dr.Item("NoteType"))
                Me.TypeComboBox.Enabled = False
            End If
            If dr.Item("MobileNo") IsNot DBNull.Value Then
                Me.MobileTextBox.Text = dr.Item("MobileNo").ToString
            End If
            ' A non-null AccountId makes this a customer-account bill, and the name goes into
            ' ClientCombo. Otherwise the bill is set to "Cash A/c" and the name goes into the
            ' free-text ClientBox.
            If dr.Item("AccountId") IsNot DBNull.Value Then
                Me.BillToComboBox.SelectedItem = "Customer A/c"
                If dr.Item("ClientName") IsNot DBNull.Value Then
                    ' The handler is detached while Text is set so OnClientChanged does not run
                    ' for this programmatic change. The balance is then shown for the stored
                    ' AccountId.
                    RemoveHandler Me.ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    Me.ClientCombo.Text = dr.Item("ClientName").ToString
                    AddHandler Me.ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    Dim clname As String = dr.Item("ClientName").ToString
                    ShowAccountBalance(dr.Item("AccountId").ToString)

                End If
            Else
                Me.BillToComboBox.SelectedItem = "Cash A/c"
                If dr.Item("ClientName") IsNot DBNull.Value Then
                    Me.ClientBox.Text = dr.Item("ClientName").ToString
                    Dim clname As String = dr.Item("ClientName").ToString
                End If
            End If

            If dr.Item("State") IsNot DBNull.Value Then
                Me.StateComboBox.Text = dr.Item("State").ToString
            End If

            If dr.Item("Address") IsNot DBNull.Value Then
                Me.AddressTextBox.Text = dr.Item("Address").ToString
            End If

            If dr.Item("ClientGSTIN") IsNot DBNull.Value Then
                Me.ClientGstinTextBox.Text = dr.Item("ClientGSTIN").ToString
            End If

            If dr.Item("DeliveryTerms") IsNot DBNull.Value Then
                Me.DeliveryTermsBox.Text = dr.Item("DeliveryTerms").ToString
            End If

            If dr.Item("Remarks") IsNot DBNull.Value Then
                Me.RemarksBox.Text = dr.Item("Remarks").ToString
            End If

            If dr.Item("ShippingAmt") IsNot DBNull.Value Then
                Me.ShippingAmountBox.Text = dr.Item("ShippingAmt").ToString
                ' The shipping tax rate is copied only when a shipping amount is present.
                If dr.Item("ShippingTaxRate") IsNot DBNull.Value Then
                    Me.ShippingTaxBox.Text = dr.Item("ShippingTaxRate").ToString
                End If
            End If

            If dr.Item("DiscountAmt") IsNot DBNull.Value Then
                ' OnDiscountAmountChanged2 is detached so that loading the stored discount does
                ' not fire it.
                RemoveHandler Me.AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
                Me.AllDiscountAmountBox.Text = dr.Item("DiscountAmt").ToString
                AddHandler Me.AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
            End If

            If dr.Item("TotalAmount") IsNot DBNull.Value Then
                Me.TotalAmount = dr.Item("TotalAmount")
            End If

            ' The reference is shown only when both columns are non-null. The selector is forced
            ' to "Reference No." and only DocReferenceNo is displayed.
            If dr.Item("DocReference") IsNot DBNull.Value AndAlso dr.Item("DocReferenceNo") IsNot DBNull.Value Then
                Me.ReferenceCombo.SelectedItem = "Reference No."
                Me.ReferenceBox.Text = dr.Item("DocReferenceNo").ToString
            End If

        End If
        dr.Close()
        ' Rows marked Deleted are skipped, and ordering by Id keeps serial numbers in entry order.
        sql = "SELECT * from DeliveryNoteParticulars where NoteTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim Deliveryitemslist As New DataTable
        ' The Using blocks dispose this second connection. The adapter opens and closes it itself
        ' during Fill.
        Using sqlconn As New SqlCeConnection(Me._connectionString)
            Using itemCmd As New SqlCeCommand(sql, sqlconn)
                itemCmd.Parameters.AddWithValue("@Id", id)
                Using da As New SqlCeDataAdapter(itemCmd)
                    da.Fill(Deliveryitemslist)
                End Using
            End Using
        End Using
        Me._connection.Close()
        Dim SNo As Integer = 1
        Dim itemid As String = String.Empty
        Dim itemname As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim SalePrice As String = String.Empty
        Dim amount As String = String.Empty
        Dim discount As String = String.Empty
        Dim DescInvLedg As String = String.Empty
        Dim cgstrate As String = String.Empty
        Dim sgstrate As String = String.Empty
        Dim igstrate As String = String.Empty
        Dim description As String = String.Empty
        Dim Mrp As String = String.Empty
        Dim RateAfterDis As String = String.Empty
        Dim CessRate As String = String.Empty
        Dim UIUnit As String = String.Empty
        Dim UIQty As String = String.Empty
        ' Every working variable is reset per row so no value carries over from the previous item.
        For Each row As DataRow In Deliveryitemslist.Rows
            itemid = String.Empty
            itemname = String.Empty
            unit = String.Empty
            qty = String.Empty
            SalePrice = String.Empty
            amount = String.Empty
            discount = String.Empty
            cgstrate = String.Empty
            sgstrate = String.Empty
            igstrate = String.Empty
            description = String.Empty
            DescInvLedg = String.Empty
            Mrp = String.Empty
            CessRate = String.Empty
            UIUnit = String.Empty
            UIQty = String.Empty
            itemid = row("ItemId").ToString
            itemname = row("ItemName").ToString
            unit = row("Unit").ToString
            qty = row("Qty").ToString
            SalePrice = row("SalePrice").ToString
            discount = row("Discount").ToString
            amount = row("Amount").ToString
            cgstrate = row("CGSTRate").ToString
            sgstrate = row("SGSTRate").ToString
            igstrate = row("IGSTRate").ToString
            description = row("Description").ToString
            Mrp = row("MRP").ToString
            CessRate = row("CessRate").ToString()
            UIUnit = row("UIUoM").ToString()
            UIQty = row("UIQty").ToString()
            ' A null or empty UIUoM falls back to Unit, and a null or empty UIQty falls back to
            ' Qty.
            If row("UIUoM") Is DBNull.Value Then
                UIUnit = unit
            ElseIf row("UIUoM").ToString = "" Then
                UIUnit = unit
            End If

            If row("UIQty") Is DBNull.Value Then
                UIQty = qty
            ElseIf row("UIQty").ToString = "" Then
                UIQty = qty
            End If
            ' Without a description, only the item name is shown. With one, ShowBarcode forces
            ' name plus description. Otherwise the item's own print-description setting decides.
            If description = "" Then
                DescInvLedg = itemname
            Else
                If Defaults.ShowBarcode = True Then
                    DescInvLedg = itemname & Environment.NewLine & description
                Else
                    If AppUtilities.IsPrintDescEnabled(itemid) = False Then
                        DescInvLedg = itemname
                    Else
                        DescInvLedg = itemname & Environment.NewLine & description
                    End If
                End If

            End If

            ' The discount is a percentage of the sale price. For example, a price of 250 with a
            ' discount of 10 gives 250 * 10 / 100 = 25, and 250 - 25 = 225.00. An empty or zero
            ' discount keeps the price as it is.
            If discount = String.Empty OrElse Val(discount) = 0 Then
                RateAfterDis = SalePrice
            Else
                Dim RateAfterDiscount As Decimal
                RateAfterDiscount = Val(SalePrice) * Val(discount) / 100
                RateAfterDiscount = Val(SalePrice) - RateAfterDiscount
                RateAfterDis = Decimal.Round(RateAfterDiscount, 2)
            End If
            ' Values must follow the column order of _itemsTable. CInt and CDec throw on empty or
            ' non-numeric text, while Mrp goes through Val, so an empty MRP becomes 0.
            Me._itemsTable.Rows.Add(SNo, CInt(itemid), itemname, unit, qty, CDec(SalePrice), amount, cgstrate, sgstrate, igstrate, discount, description, DescInvLedg,
                             String.Empty, CDec(RateAfterDis), Val(Mrp), String.Empty, CessRate, 0, UIUnit, UIQty)

            SNo = SNo + 1
        Next
        ' The table is bound only after all rows are added, and the default selection is cleared.
        Me.ItemsGridView.DataSource = Me._itemsTable
        Me.ItemsGridView.ClearSelection()
        ' The invoice number is generated for CurrentVoucherId only after the data is loaded,
        ' followed by the tax-mode layout.
        GenerateInvoiceNumber(Me.CurrentVoucherId)
        ApplyTaxModeLayout()
    End Sub

    ''' <summary>
    ''' Any cell click clears the grid's selection, so no row stays highlighted.
    ''' </summary>
    Private Sub ClearGridSelection(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellClick
        Me.ItemsGridView.ClearSelection()
    End Sub

    Private Sub ReminderButton_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        ' The document type and number are placed on the default DashboardForm instance before
        ' ReminderForm opens modally.
        My.Forms.DashboardForm.DocumentType = "INVOICE"
        My.Forms.DashboardForm.DocumentNumber = _documentNumber
        Dim reminderDialog As New ReminderForm
        reminderDialog.ShowDialog()
    End Sub

    Private Sub OpenDetailsClick(sender As Object, e As EventArgs) Handles PaymentHistoryButton.Click
        ' The dialog gets InvoiceNumber as its title prefix and _documentNumber as the transaction
        ' id it works on.
        Dim vieWInvForm As New InvoicePaymentHistoryForm
        vieWInvForm._titlePrefix = InvoiceNumber
        vieWInvForm._invoiceTranId = _documentNumber
        vieWInvForm.ShowDialog()
    End Sub

    Private Sub CalcButton_Click(sender As Object, e As EventArgs) Handles CalcButton.Click
        Dim tridCN As New GstCalculatorForm
        ' The calculator opens modally with this form as its owner.
        tridCN.ShowDialog(Me)
    End Sub
End Class
