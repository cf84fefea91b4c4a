' Saves the invoice being edited as a held document so it can be resumed later. The header fields
' are gathered from the form's controls and form-level members, then inserted as one HoldDocuments
' row. The new row's identity is read back and used as HoldTranId for one HoldParticulars row per
' row of _itemsTable. The header and all item inserts share one SqlCe transaction on _connection,
' so a failure at any step rolls everything back, closes the connection and leaves the form
' untouched. Only after the commit is the form cleared with ResetInvoiceForm.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm
    Inherits Form

    ''' <summary>
    ''' Runs only after two guards pass: the grid has at least one row, and the user confirms.
    ''' Neither guard touches the database.
    ''' </summary>
    Private Sub HoldButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HoldButton.Click

        ' When the grid is empty, focus goes back to the item code box so the user can start
        ' adding items straight away.
        If ItemsGridView.RowCount <= 0 Then
            CodeTextBox.Focus()
            MessageBox.Show("Please add atleast one item in invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Button2 (No) is the default, so pressing Enter on the prompt cancels the hold instead of
        ' saving it.
        If MessageBox.Show("Are you sure to hold the current transaction?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        'first save all the basic info of the transaction
        Dim Invtype As String = TypeComboBox.SelectedItem.ToString
        ' Most optional values start as String.Empty. Further down, an empty value is written as
        ' DBNull rather than as an empty string.
        Dim clientname As String = String.Empty, clientId As String = String.Empty
        Dim mobileno As String = Trim(MobileTextBox.Text), clientaddr As String = Trim(AddressTextBox.Text)
        Dim state As String = String.Empty, clientGSTIN As String = Trim(ClientGstinTextBox.Text).ToUpper, SoldBy As String = String.Empty
        Dim Remarks As String = Trim(RemarksBox.Text)
        Dim AccountType As String = String.Empty, AccountId As String = String.Empty, deliveryterms As String = Trim(DeliveryTermsBox.Text)
        Dim docref As String = String.Empty, docrefno As String = String.Empty, shippingTaxRate As String = String.Empty, discounttype As String = String.Empty, discountvalue As String = String.Empty
        Dim grossweight As String = String.Empty, ewaybill As String = String.Empty, TransportName As String = String.Empty, DocTyp As String = "INVOICE"

        'client state
        If Trim(StateComboBox.Text) <> "" Then
            ' The state is kept only if the typed text exactly matches an entry in the combo list.
            ' Otherwise it stays empty, and because ClientState is passed without a DBNull check
            ' it is stored as an empty string.
            If StateComboBox.FindStringExact(StateComboBox.Text) >= 0 Then
                state = Trim(StateComboBox.Text)
            End If
        End If

        ' The reference type is read only when a reference number was typed, so ReferenceCombo
        ' must have a selection in that case. The number is upper-cased before saving.
        If Trim(ReferenceBox.Text) <> "" Then
            docref = ReferenceCombo.SelectedItem.ToString
            docrefno = Trim(ReferenceBox.Text).ToUpper
        Else
            docref = String.Empty
            docrefno = String.Empty
        End If
        ' For a customer account, the name comes from ClientCombo and the id from FindClientId
        ' using both name and mobile number. For any other bill-to choice, the free-text ClientBox
        ' name is used, AccountType stays empty, and both account columns are saved as NULL.
        If BillToComboBox.SelectedItem = "Customer A/c" Then
            clientname = Trim(ClientCombo.Text)
            Dim foundId As String = FindClientId(clientname, mobileno)
            AccountType = "CLIENT"
            AccountId = foundId
        Else
            clientname = Trim(ClientBox.Text)
        End If


        'master salesman
        If SoldByComboBox.SelectedIndex > 0 Then
            ' Index 0 is treated as "no salesman". For any other choice the bound SelectedValue is
            ' stored, not the display text.
            SoldBy = SoldByComboBox.SelectedValue.ToString
        End If

        ' The shipping tax rate is recorded only when a positive shipping amount is charged.
        ' Otherwise it stays empty and is saved as NULL.
        If ShippingAmount > 0 Then
            shippingTaxRate = Trim(ShippingTaxBox.Text)
        End If

        ' The amount box is checked second, so it wins when both boxes hold values. For example, 5
        ' in the percent box and 20 in the amount box gives AMOUNT with value 20. Val reads only a
        ' leading number, so non-numeric text counts as 0 and means no discount.
        If Val(AllDiscountBox.Text) > 0 Then
            discounttype = "PERCENTAGE"
            discountvalue = Val(AllDiscountBox.Text)
        End If
        If Val(AllDiscountAmountBox.Text) > 0 Then
            discounttype = "AMOUNT"
            discountvalue = Val(AllDiscountAmountBox.Text)
        End If

        grossweight = PaymentModeBox.SelectedItem.ToString
        ewaybill = Trim(TransactionIdBox.Text)
        TransportName = Trim(AmountPaidBox.Text)

        ' Stays 0 until the identity of the new header row is read back after the insert.
        Dim invoiceid As Integer = 0
        Dim stmt As String
        stmt = String.Empty
        ' From here on every exit path closes the connection.
        _connection.Open()
        Dim tr As SqlCeTransaction
        tr = _connection.BeginTransaction

        ' Each @name placeholder must match a parameter added below. The parameters are matched by
        ' name, so the order of the Add calls does not matter.
        stmt = stmt + "INSERT INTO HoldDocuments (HoldDocType, InvoiceType, TranDate, SoldBy, ClientName, MobileNo, Address, ClientGSTIN, ClientState, ShippingAmt, TotalAmount, Remarks, AccountType, AccountId, DeliveryTerms, DocReference, DocReferenceNo, ShippingTaxRate, CessAmt, ShippingCessRate, DiscountType, DiscountVal, DocLinkType, DocLinkId, DueDate, ShippingName, ShippingAddress, ShippingCity, ShippingState, ShippingContactNo, ShippingReferenceNo, ShippingVehicleNo, ShippingMethod, ShippingTransporter, ShippingTransporterGSTIN, ShippingMisc, ShippingPinCode, TCS, POOrderNo, PODate, EWayBillNo) "
        stmt = stmt + "VALUES (@HoldDocType, @InvoiceType, @TranDate, @SoldBy, @ClientName, @MobileNo, @Address, @ClientGSTIN, @ClientState, @ShippingAmt, @TotalAmount, @Remarks, @AccountType, @AccountId, @DeliveryTerms, @DocReference, @DocReferenceNo, @ShippingTaxRate, @CessAmt, @ShippingCessRate, @DiscountType, @DiscountVal, @DocLinkType, @DocLinkId, @DueDate, @ShippingName, @ShippingAddress, @ShippingCity, @ShippingState, @ShippingContactNo, @ShippingReferenceNo, @ShippingVehicleNo, @ShippingMethod, @ShippingTransporter, @ShippingTransporterGSTIN, @ShippingMisc, @ShippingPinCode, @TCS, @POOrderNo, @PODate, @EWayBillNo)"

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = tr
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = stmt
                .Parameters.AddWithValue("@HoldDocType", DocTyp)
                .Parameters.AddWithValue("@InvoiceType", Invtype)
                ' Both dates are cut to midnight with .Date. PODate is stored even when no PO
                ' number is given.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = InvoiceDatePicker.Value.Date
                .Parameters.Add("@PODate", SqlDbType.DateTime).Value = PoDatePicker.Value.Date

                ' Blank optional text is saved as DBNull instead of an empty string. The same
                ' pattern repeats for most of the columns below.
                If Trim(PoOrderTextBox.Text) <> "" Then
                    .Parameters.AddWithValue("@POOrderNo", Trim(PoOrderTextBox.Text))
                Else
                    .Parameters.AddWithValue("@POOrderNo", DBNull.Value)
                End If

                If Trim(EwayBillNoTextBox.Text) <> "" Then
                    .Parameters.AddWithValue("@EWayBillNo", Trim(EwayBillNoTextBox.Text))
                Else
                    .Parameters.AddWithValue("@EWayBillNo", DBNull.Value)
                End If

                ' TCS is stored only when tax display is on and TcsAmount is positive. The value
                ' saved is the TCS combo's bound SelectedValue.
                If Defaults.ShowTax = True Then
                    If TcsAmount > 0 Then
                        .Parameters.AddWithValue("@TCS", TcsCombo.SelectedValue)
                    Else
                        .Parameters.AddWithValue("@TCS", DBNull.Value)
                    End If
                Else
                    .Parameters.AddWithValue("@TCS", DBNull.Value)
                End If


                If SoldBy <> String.Empty Then
                    .Parameters.AddWithValue("@SoldBy", SoldBy)
                Else
                    .Parameters.AddWithValue("@SoldBy", DBNull.Value)
                End If
                ' These five are passed without a blank check, so empty inputs are stored as empty
                ' strings, not NULL.
                .Parameters.AddWithValue("@ClientGSTIN", clientGSTIN)
                .Parameters.AddWithValue("@ClientName", clientname)
                .Parameters.AddWithValue("@ClientState", state)
                .Parameters.AddWithValue("@MobileNo", mobileno)
                .Parameters.AddWithValue("@Address", clientaddr)
                If AccountType = String.Empty Then
                    .Parameters.AddWithValue("@AccountType", DBNull.Value)
                    .Parameters.AddWithValue("@AccountId", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@AccountType", AccountType)
                    .Parameters.AddWithValue("@AccountId", AccountId)
                End If
                ' A zero or negative shipping amount is saved as NULL.
                If ShippingAmount <= 0 Then
                    .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAmt", ShippingAmount)
                End If

                ' Only a negative total becomes NULL; a total of exactly 0 is stored as 0.
                ' Shipping and cess differ: there, zero is also NULL.
                If GrandTotal < 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", GrandTotal)
                End If

                If CessAmount <= 0 Then
                    .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", CessAmount)
                End If

                ' Passed as-is with no NULL substitution, unlike the shipping tax rate next to it.
                .Parameters.AddWithValue("@ShippingCessRate", ShippingCessRate)
                If shippingTaxRate <> String.Empty Then
                    .Parameters.AddWithValue("@ShippingTaxRate", shippingTaxRate)
                Else
                    .Parameters.AddWithValue("@ShippingTaxRate", DBNull.Value)
                End If

                If Remarks <> String.Empty Then
                    .Parameters.AddWithValue("@Remarks", Remarks)
                Else
                    .Parameters.AddWithValue("@Remarks", DBNull.Value)
                End If
                If deliveryterms <> String.Empty Then
                    .Parameters.AddWithValue("@DeliveryTerms", deliveryterms)
                Else
                    .Parameters.AddWithValue("@DeliveryTerms", DBNull.Value)
                End If


                If docref = String.Empty Then
                    .Parameters.AddWithValue("@DocReference", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocReference", docref)
                End If
                If docrefno = String.Empty Then
                    .Parameters.AddWithValue("@DocReferenceNo", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocReferenceNo", docrefno)
                End If
                If discounttype = String.Empty Then
                    .Parameters.AddWithValue("@DiscountType", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DiscountType", discounttype)
                End If
                ' discountvalue is only ever set together with discounttype, so the two columns
                ' are either both NULL or both filled.
                If discountvalue = String.Empty Then
                    .Parameters.AddWithValue("@DiscountVal", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DiscountVal", discountvalue)
                End If

                ' DocLinkType and DocLinkId are read from form-level members, not from controls on
                ' the form.
                If DocLinkType = String.Empty Then
                    .Parameters.AddWithValue("@DocLinkType", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocLinkType", DocLinkType)
                End If
                If DocLinkId = String.Empty Then
                    .Parameters.AddWithValue("@DocLinkId", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocLinkId", DocLinkId)
                End If

                ' The due date is always stored, truncated to midnight like the other dates.
                .Parameters.Add("@DueDate", SqlDbType.DateTime).Value = DueDatePicker.Value.Date

                If ShipClientName = String.Empty Then
                    .Parameters.AddWithValue("@ShippingName", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingName", ShipClientName)
                End If

                ' _reportHeader fills the ShippingAddress column, and _reportFooter below fills
                ' ShippingCity.
                If _reportHeader = String.Empty Then
                    .Parameters.AddWithValue("@ShippingAddress", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAddress", _reportHeader)
                End If

                If _reportFooter = String.Empty Then
                    .Parameters.AddWithValue("@ShippingCity", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingCity", _reportFooter)
                End If

                If ShipState = String.Empty Then
                    .Parameters.AddWithValue("@ShippingState", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingState", ShipState)
                End If

                If ShipPin = String.Empty Then
                    .Parameters.AddWithValue("@ShippingPinCode", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingPinCode", ShipPin)
                End If

                If ShipContactNo = String.Empty Then
                    .Parameters.AddWithValue("@ShippingContactNo", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingContactNo", ShipContactNo)
                End If

                If DeliveryNoteNo = String.Empty Then
                    .Parameters.AddWithValue("@ShippingReferenceNo", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingReferenceNo", DeliveryNoteNo)
                End If

                If ShippingVehicleNo = String.Empty Then
                    .Parameters.AddWithValue("@ShippingVehicleNo", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingVehicleNo", ShippingVehicleNo)
                End If

                If Shipping = String.Empty Then
                    .Parameters.AddWithValue("@ShippingMethod", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingMethod", Shipping)
                End If

                If ShippingTransporter = String.Empty Then
                    .Parameters.AddWithValue("@ShippingTransporter", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingTransporter", ShippingTransporter)
                End If

                If ShippingTransporterGSTIN = String.Empty Then
                    .Parameters.AddWithValue("@ShippingTransporterGSTIN", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingTransporterGSTIN", ShippingTransporterGSTIN)
                End If

                If Misc = String.Empty Then
                    .Parameters.AddWithValue("@ShippingMisc", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingMisc", Misc)
                End If

            End With

            ' The identity is fetched in a second execution on the same command, connection and
            ' transaction, because SQL Server Compact runs one statement per command. It yields
            ' the id of the header row just inserted.
            Try
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Select @@IDENTITY"
                ' This id becomes HoldTranId for every item row inserted below.
                invoiceid = Convert.ToInt32(cmd.ExecuteScalar())
            Catch ex As Exception
                ' On failure, a rollback is attempted. If the rollback itself throws, its first
                ' 250 characters are logged and the handler exits there.
                Try
                    tr.Rollback()
                Catch ex2 As Exception
                    ' If the rollback itself fails, the event is logged, the connection is closed
                    ' and the handler exits at once.
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Hold Save 1 RB")
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                ' After a successful rollback, the connection is closed, the user is alerted, the
                ' original error is logged, and the form keeps all its data so the hold can be
                ' retried.
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Hold Save 1")
                Exit Sub
            End Try
        End Using

        ' These are reused across loop iterations. Each one is reassigned from the current row
        ' before it is used, so no value carries over from a previous item.
        Dim itemserialno As String = String.Empty, itemid As String = String.Empty, itemname As String = String.Empty, unit As String = String.Empty, qty As String = String.Empty, saleprice As String = String.Empty
        Dim discount As String = String.Empty, TotalPrice As String = String.Empty, itemCGSTAmt As String = String.Empty, itemSGSTAmt As String = String.Empty, itemIGSTAmt As String = String.Empty
        Dim remarks2 As String = String.Empty, serialno As String = String.Empty, mrp As String = String.Empty, expirydate As String = String.Empty, itemcessper As String = String.Empty, uiuom As String = String.Empty, uiqty As String = String.Empty

        stmt = String.Empty
        ' HoldTranId ties each item row to the header row through invoiceid.
        stmt = stmt + "INSERT INTO HoldParticulars (HoldTranId, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, SerialNo, MRP, ExpiryDate, CessRate, UIUoM, UIQty) "
        stmt = stmt + "VALUES (@TranId, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @SerialNo, @MRP, @ExpiryDate, @CessRate, @UIUoM, @UIQty)"

        ' One item row is inserted for each row of _itemsTable, in table order.
        For Each dr As DataRow In _itemsTable.Rows
            itemserialno = dr.Item("Id").ToString
            itemid = dr.Item("ItemId").ToString
            itemname = dr.Item("ItemName").ToString
            unit = dr.Item("UoM").ToString
            qty = dr.Item("Qty").ToString
            discount = dr.Item("DiscountPercent").ToString
            saleprice = dr.Item("SalePrice").ToString
            TotalPrice = dr.Item("TotalPrice").ToString
            remarks2 = dr.Item("Description").ToString
            serialno = dr.Item("SerialNo").ToString
            mrp = dr.Item("MRP").ToString
            expirydate = dr.Item("ExpiryDate").ToString
            uiuom = dr.Item("UIUoM").ToString
            uiqty = dr.Item("UIQty").ToString

            ' The UI unit and quantity fall back to the base unit and quantity when null or blank.
            ' For example, with UoM BOX, Qty 2 and a null UIUoM, the row is saved with UIUoM BOX
            ' and UIQty 2.
            If dr.Item("UIUoM") Is DBNull.Value Then
                uiuom = unit
            ElseIf dr.Item("UIUoM").ToString = "" Then
                uiuom = unit
            End If

            If dr.Item("UIQty") Is DBNull.Value Then
                uiqty = qty
            ElseIf dr.Item("UIQty").ToString = "" Then
                uiqty = qty
            End If

            ' Despite the Amt in the names, these variables hold the per-item tax rates from the
            ' row, and they are saved into the rate columns.
            itemCGSTAmt = dr.Item("CgstRate").ToString
            itemSGSTAmt = dr.Item("SgstRate").ToString
            itemIGSTAmt = dr.Item("IgstRate").ToString

            itemcessper = dr.Item("CessRate").ToString

            'for non gst invoices handle gst here
            If itemCGSTAmt = "" And CurrentVoucherId = "Non GST" Then
                Dim gstrates() As String = BillingData.GetProductTaxRatesByName(dr.Item("ItemName").ToString)
                itemIGSTAmt = Val(gstrates(2))
                itemSGSTAmt = Val(gstrates(1))
                itemCGSTAmt = Val(gstrates(0))
            End If

            ' A new command is built for each row but enlisted in the same transaction tr, so all
            ' rows commit or roll back together.
            Using cmd2 As New SqlCeCommand
                With cmd2
                    .Transaction = tr
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = stmt
                    .Parameters.AddWithValue("@TranId", invoiceid)
                    .Parameters.AddWithValue("@ItemSerialNo", itemserialno)
                    .Parameters.AddWithValue("@ItemId", itemid)
                    .Parameters.AddWithValue("@ItemName", itemname)
                    .Parameters.AddWithValue("@Qty", qty)
                    .Parameters.AddWithValue("@Unit", unit)
                    .Parameters.AddWithValue("@SalePrice", saleprice)
                    .Parameters.AddWithValue("@UIQty", uiqty)
                    .Parameters.AddWithValue("@UIUoM", uiuom)
                    ' Val of a blank string is 0, so a blank MRP and a zero MRP both end up as
                    ' NULL.
                    If Val(mrp) = 0 OrElse mrp = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", mrp)
                    End If
                    ' A blank expiry date is saved as NULL. Otherwise the text is converted with
                    ' CDate, which parses using the current culture's date format.
                    If expirydate = String.Empty Then
                        .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                    Else
                        .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(expirydate)
                    End If

                    .Parameters.AddWithValue("@Discount", discount)
                    .Parameters.AddWithValue("@Amount", TotalPrice)
                    .Parameters.AddWithValue("@CGSTRate", itemCGSTAmt)
                    .Parameters.AddWithValue("@SGSTRate", itemSGSTAmt)
                    .Parameters.AddWithValue("@IGSTRate", itemIGSTAmt)
                    .Parameters.AddWithValue("@CessRate", itemcessper)
                    .Parameters.AddWithValue("@Description", remarks2)
                    .Parameters.AddWithValue("@SerialNo", serialno)
                End With

                ' If one row fails, the header and every row inserted before it are rolled back,
                ' the connection is closed, and the handler exits without clearing the form.
                Try
                    cmd2.ExecuteNonQuery()

                Catch ex As Exception
                    Try
                        tr.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Hold Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Hold Save 2")
                    Exit Sub
                End Try
            End Using
        Next

        ' Reached only after every row has been inserted. CommitMode.Immediate writes the changes
        ' to the database file at commit time instead of deferring the flush.
        tr.Commit(CommitMode.Immediate)

        ' The connection is closed before the form is reset, so the next transaction starts with a
        ' closed connection, as the Open call above expects.
        If _connection.State = ConnectionState.Open Then _connection.Close()

        'clear all fields
        ResetInvoiceForm()
    End Sub
End Class
