' Parks the invoice on the form as a held document when the Hold button is clicked. The handler
' reads header values from the form's controls and members and writes one HoldDocuments row inside
' a SQL Server Compact transaction. It then reads back the new row's identity and writes one
' HoldParticulars row per row of ItemsTable, keyed by that identity. The header insert, the
' identity read and all item inserts share one connection and one transaction, so the hold is
' committed as a whole at the end. On a database error the transaction is rolled back, the
' connection closed, the error logged and the user asked to try again; ResetInvoice runs only
' after a successful commit.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    Private Sub HoldInvoiceClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HoldButton.Click
        ' The grid's row count serves as the check for whether there are any items, while the item
        ' rows actually written later come from ItemsTable rather than from the grid cells.
        If ItemsGrid.RowCount <= 0 Then
            CodeTextBox.Focus()
            ' Focus is moved to CodeTextBox before the alert, and the method then leaves without
            ' touching the database.
            MessageBox.Show("Please add atleast one item in invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Button2 (No) is the default button, so pressing Enter at this prompt cancels the hold
        ' rather than saving it.
        If MessageBox.Show("Are you sure to hold the current transaction?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' TypeComboBox needs a selected item here, because ToString is called on SelectedItem
        ' directly.
        Dim invoicetype As String = TypeComboBox.SelectedItem.ToString

        ' Most header values start as empty strings, and in the insert below an empty string is
        ' the signal to send DBNull. Any value that is not filled in before then ends up NULL in
        ' HoldDocuments. The exceptions are ClientName, MobileNo, Address, ClientGSTIN and
        ' ClientState, which are stored as empty strings.
        Dim ClientMobileNo As String = String.Empty
        Dim ClientName As String = String.Empty
        Dim ClientAddress As String = String.Empty
        Dim AccountType As String = String.Empty
        Dim AccountId As String = String.Empty
        Dim ClientState As String = String.Empty
        Dim ClientGSTIN As String = String.Empty

        Dim FinYear As String = String.Empty
        Dim DeliveryTerms As String = String.Empty
        Dim Remarks As String = String.Empty
        Dim SoldBy As String = String.Empty
        Dim Shippingtaxrate As String = String.Empty
        Dim docreference As String = String.Empty
        Dim docreferenceno As String = String.Empty
        Dim DiscountType As String = String.Empty
        Dim discvalue As String = String.Empty
        Dim CNType As String = String.Empty

        ClientMobileNo = Trim(MobileTextBox.Text)
        ClientAddress = Trim(AddressTextBox.Text)
        ' The GSTIN is trimmed and upper-cased, so the stored value has the same case however it
        ' was typed.
        ClientGSTIN = Trim(ClientGstinTextBox.Text).ToUpper

        DeliveryTerms = Trim(DeliveryTermsTextBox.Text)
        Remarks = Trim(RemarksTextBox.Text)

        ' Every hold written by this handler is tagged with the HoldDocType value "INVOICE".
        Dim HoldDocumentType As String = "INVOICE"

        ' The state is kept only when the typed text exactly matches an entry in the combo's list,
        ' since FindStringExact returns -1 for no match. For example, text that matches a list
        ' entry is stored, while a misspelling leaves ClientState as "". The lookup uses the
        ' untrimmed text, but the stored value is trimmed.
        If Trim(StateComboBox.Text) <> "" Then
            If StateComboBox.FindStringExact(StateComboBox.Text) >= 0 Then
                ClientState = Trim(StateComboBox.Text)
            End If
        End If

        ' The reference type and number are captured only when ReferenceCheckBox is ticked, and
        ' the number is upper-cased. When the box is unticked, both stay empty and are written as
        ' NULL.
        If ReferenceCheckBox.Checked = True Then
            docreference = ReferenceComboBox.SelectedItem.ToString
            docreferenceno = Trim(ReferenceTextBox.Text).ToUpper
        Else
            docreference = String.Empty
            docreferenceno = String.Empty
        End If

        ' For a listed client, the name comes from ClientComboBox and the result of
        ' FindClientId(name, mobile) is saved as AccountId with AccountType "CLIENT". Otherwise
        ' the name comes from ClientNameTextBox, and AccountType and AccountId stay empty, which
        ' writes NULL to both columns.
        If ClientRadioButton.Checked = True Then
            ClientName = Trim(ClientComboBox.Text)
            Dim ClientCode As String = CStr(FindClientId(ClientName, ClientMobileNo))
            AccountType = "CLIENT"
            AccountId = ClientCode
        Else
            ClientName = Trim(ClientNameTextBox.Text)
        End If

        ' Index 0 is skipped, so the first entry in SoldByComboBox counts as no selection and
        ' @SoldBy becomes NULL. For any other entry the SelectedValue is saved, not the displayed
        ' text.
        If SoldByComboBox.SelectedIndex > 0 Then
            SoldBy = SoldByComboBox.SelectedValue.ToString
        End If

        ' A shipping tax rate is recorded only when shipping is ticked and ShippingAmount is
        ' positive; `And` evaluates both sides before combining them.
        If ShippingCheckBox.Checked = True And ShippingAmount > 0 Then
            Shippingtaxrate = Trim(ShippingTaxComboBox.Text)
        End If

        ' If both discount boxes are positive, the amount check runs second and wins. For example,
        ' 10 in the percent box and 50 in the amount box gives DiscountType "AMOUNT" and discvalue
        ' "50". Val reads only the leading numeric part, so text such as "abc" gives 0 and no
        ' discount is recorded.
        If ApplyDiscountCheckBox.Checked = True Then
            If Val(DiscountAllTextBox.Text) > 0 Then
                DiscountType = "PERCENTAGE"
                discvalue = CStr(Val(DiscountAllTextBox.Text))
            End If
            If Val(DiscountAllAmountTextBox.Text) > 0 Then
                DiscountType = "AMOUNT"
                discvalue = CStr(Val(DiscountAllAmountTextBox.Text))
            End If
        End If

        Dim varitemcessrate As String = PaymentModeComboBox.SelectedItem.ToString

        Dim SelectedStateName As String = Trim(TransactionIdTextBox.Text)
        Dim SelectedStateGST As String = Trim(InvoiceAmountPaidTextBox.Text)

        Dim tranid As Integer
        Dim qry As String = String.Empty

        ' The connection is opened here and its transaction is attached to every command below;
        ' the error paths and the success path after this point each close the connection again.
        _sqlConnection.Open()
        Dim transaction As SqlCeTransaction = _sqlConnection.BeginTransaction

        ' The column list and the VALUES list each name 37 items, and each item has a parameter of
        ' the same name added below. Adding a column means changing both lists and adding a
        ' matching parameter.
        qry += "INSERT INTO HoldDocuments (HoldDocType, InvoiceType, TranDate, SoldBy, ClientName, MobileNo, Address, ClientGSTIN, ClientState, ShippingAmt, TotalAmount, Remarks, AccountType, AccountId, DeliveryTerms, DocReference, DocReferenceNo, ShippingTaxRate, CessAmt, ShippingCessRate, DiscountType, DiscountVal, DocLinkType, DocLinkId, DueDate, ShippingName, ShippingAddress, ShippingCity, ShippingState, ShippingContactNo, ShippingReferenceNo, ShippingVehicleNo, ShippingMethod, ShippingTransporter, ShippingTransporterGSTIN, ShippingMisc, ShippingPinCode) "
        qry += "VALUES (@HoldDocType, @InvoiceType, @TranDate, @SoldBy, @ClientName, @MobileNo, @Address, @ClientGSTIN, @ClientState, @ShippingAmt, @TotalAmount, @Remarks, @AccountType, @AccountId, @DeliveryTerms, @DocReference, @DocReferenceNo, @ShippingTaxRate, @CessAmt, @ShippingCessRate, @DiscountType, @DiscountVal, @DocLinkType, @DocLinkId, @DueDate, @ShippingName, @ShippingAddress, @ShippingCity, @ShippingState, @ShippingContactNo, @ShippingReferenceNo, @ShippingVehicleNo, @ShippingMethod, @ShippingTransporter, @ShippingTransporterGSTIN, @ShippingMisc, @ShippingPinCode)"

        Using cmd As New SqlCeCommand
            With cmd
                ' Each command gets the open transaction explicitly, so that all inserts and the
                ' identity read belong to the same unit of work.
                .Transaction = transaction
                .Connection = _sqlConnection
                .CommandType = CommandType.Text
                .CommandText = qry

                .Parameters.AddWithValue("@HoldDocType", HoldDocumentType)
                .Parameters.AddWithValue("@InvoiceType", invoicetype)
                ' Only the date part of the picker value is stored, with the time at midnight, and
                ' the parameter is typed as DateTime rather than inferred. DueDate is handled the
                ' same way further down.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                If SoldBy <> String.Empty Then
                    .Parameters.AddWithValue("@SoldBy", SoldBy)
                Else
                    .Parameters.AddWithValue("@SoldBy", DBNull.Value)
                End If
                .Parameters.AddWithValue("@ClientGSTIN", ClientGSTIN)
                .Parameters.AddWithValue("@ClientName", ClientName)
                .Parameters.AddWithValue("@ClientState", ClientState)
                .Parameters.AddWithValue("@MobileNo", ClientMobileNo)
                .Parameters.AddWithValue("@Address", ClientAddress)

                ' AccountType and AccountId are always set together: both are NULL for a walk-in
                ' name, and both are filled for a listed client.
                If AccountType = String.Empty Then
                    .Parameters.AddWithValue("@AccountType", DBNull.Value)
                    .Parameters.AddWithValue("@AccountId", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@AccountType", AccountType)
                    .Parameters.AddWithValue("@AccountId", AccountId)
                End If

                ' A shipping amount of zero or less is stored as NULL, and a positive amount is
                ' stored as it is.
                If ShippingAmount <= 0 Then
                    .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAmt", ShippingAmount)
                End If

                ' Unlike shipping and cess, a total of exactly 0 is kept as 0; only a negative
                ' base price is turned into NULL.
                If _basePrice < 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", _basePrice)
                End If

                If _cessAmount <= 0 Then
                    .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", _cessAmount)
                End If
                ' The shipping cess rate is always passed straight through, with no mapping to
                ' NULL.
                .Parameters.AddWithValue("@ShippingCessRate", _shippingCessRate)

                If Shippingtaxrate <> String.Empty Then
                    .Parameters.AddWithValue("@ShippingTaxRate", Shippingtaxrate)
                Else
                    .Parameters.AddWithValue("@ShippingTaxRate", DBNull.Value)
                End If

                If Remarks <> String.Empty Then
                    .Parameters.AddWithValue("@Remarks", Remarks)
                Else
                    .Parameters.AddWithValue("@Remarks", DBNull.Value)
                End If
                If DeliveryTerms <> String.Empty Then
                    .Parameters.AddWithValue("@DeliveryTerms", DeliveryTerms)
                Else
                    .Parameters.AddWithValue("@DeliveryTerms", DBNull.Value)
                End If

                If docreference = String.Empty Then
                    .Parameters.AddWithValue("@DocReference", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocReference", docreference)
                End If

                If docreferenceno = String.Empty Then
                    .Parameters.AddWithValue("@DocReferenceNo", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocReferenceNo", docreferenceno)
                End If

                If DiscountType = String.Empty Then
                    .Parameters.AddWithValue("@DiscountType", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DiscountType", DiscountType)
                End If

                If discvalue = String.Empty Then
                    .Parameters.AddWithValue("@DiscountVal", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DiscountVal", discvalue)
                End If

                ' DocLinkType, DocLinkId and the shipping detail fields come from form-level
                ' members rather than from locals in this handler. In VB, `= String.Empty` is also
                ' True for Nothing, so both an empty value and an unset member are written as
                ' NULL.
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

                .Parameters.Add("@DueDate", SqlDbType.DateTime).Value = DueDatePicker.Value.Date

                If ShippingName = String.Empty Then
                    .Parameters.AddWithValue("@ShippingName", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingName", ShippingName)
                End If

                If ShippingAddress = String.Empty Then
                    .Parameters.AddWithValue("@ShippingAddress", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAddress", ShippingAddress)
                End If

                If ShippingCity = String.Empty Then
                    .Parameters.AddWithValue("@ShippingCity", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingCity", ShippingCity)
                End If

                If ShippingState = String.Empty Then
                    .Parameters.AddWithValue("@ShippingState", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingState", ShippingState)
                End If

                If ShippingPinCode = String.Empty Then
                    .Parameters.AddWithValue("@ShippingPinCode", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingPinCode", ShippingPinCode)
                End If

                If ShippingContactNo = String.Empty Then
                    .Parameters.AddWithValue("@ShippingContactNo", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingContactNo", ShippingContactNo)
                End If

                If ShippingReferenceNo = String.Empty Then
                    .Parameters.AddWithValue("@ShippingReferenceNo", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingReferenceNo", ShippingReferenceNo)
                End If

                If ShippingVehicleNo = String.Empty Then
                    .Parameters.AddWithValue("@ShippingVehicleNo", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingVehicleNo", ShippingVehicleNo)
                End If

                If ShippingMethod = String.Empty Then
                    .Parameters.AddWithValue("@ShippingMethod", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingMethod", ShippingMethod)
                End If

                If ShippingTransporter = String.Empty Then
                    .Parameters.AddWithValue("@ShippingTransporter", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingTransporter", ShippingTransporter)
                End If
                If ShippingTransporterGstin = String.Empty Then
                    .Parameters.AddWithValue("@ShippingTransporterGSTIN", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingTransporterGSTIN", ShippingTransporterGstin)
                End If

                If ShippingMisc = String.Empty Then
                    .Parameters.AddWithValue("@ShippingMisc", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingMisc", ShippingMisc)
                End If
            End With

            Try
                cmd.ExecuteNonQuery()
                ' @@IDENTITY is read on the same connection and transaction immediately after the
                ' insert, so it returns the id generated for the new HoldDocuments row. That id
                ' becomes HoldTranId for every item row.
                cmd.CommandText = "Select @@IDENTITY"
                tranid = Convert.ToInt32(cmd.ExecuteScalar)
            Catch ex As Exception
                ' If the rollback itself fails, that error is logged, the connection is closed and
                ' the method exits at once.
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    ' Exception Driven Logging
                    'CATCH BLOCK EXCEPTION AND LOG FILE
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Hold Save 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If
                    Exit Sub
                End Try
                ' This point is reached after a successful rollback. The connection is closed, the
                ' user is alerted, and the original exception is logged using the first 250
                ' characters of its text.
                If _sqlConnection.State = ConnectionState.Open Then
                    _sqlConnection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                'LOG FILE
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Hold Save 1")
                ' Leaving here means no item rows are attempted and ResetInvoice is not called, so
                ' the user's entries stay on the form for another attempt.
                Exit Sub
            End Try
        End Using

        ' The per-item locals are declared once outside the loop and overwritten for each row, so
        ' every row's values are reassigned before use.
        Dim ItemSerialNo As String = String.Empty
        Dim ItemId As String = String.Empty
        Dim itemconcern As String = String.Empty
        Dim UoM As String = String.Empty
        Dim Qty As String = String.Empty
        Dim SalePrice As String = String.Empty
        Dim DiscountPercent As String = String.Empty
        Dim TotalPrice As String = String.Empty
        Dim CgstRate As String = String.Empty
        Dim SgstRate As String = String.Empty
        Dim IgstRate As String = String.Empty
        Dim Description As String = String.Empty
        Dim SerialNo As String = String.Empty
        Dim MRP As String = String.Empty
        Dim ExpiryDate As String = String.Empty
        Dim ItemCessRate As String = String.Empty
        Dim UIUoM As String = String.Empty
        Dim UIQty As String = String.Empty

        ' The same qry variable is cleared and reused for the item insert, which runs once per row
        ' with a fresh command.
        qry = String.Empty
        qry += "INSERT INTO HoldParticulars (HoldTranId, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, SerialNo, MRP, ExpiryDate, CessRate, UIUoM, UIQty) "
        qry += "VALUES (@TranId, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @SerialNo, @MRP, @ExpiryDate, @CessRate, @UIUoM, @UIQty)"

        ' Each row of ItemsTable becomes one HoldParticulars row. All rows share the header's
        ' tranid and transaction, so the item rows only persist if the final commit is reached.
        For Each row As DataRow In ItemsTable.Rows
            ItemSerialNo = row("Id").ToString
            ItemId = row("ItemId").ToString
            itemconcern = row("ItemName").ToString
            UoM = row("UoM").ToString
            Qty = row("Qty").ToString
            DiscountPercent = row("DiscountPercent").ToString
            SalePrice = row("SalePrice").ToString
            TotalPrice = row("TotalPrice").ToString
            Description = row("Description").ToString
            SerialNo = row("SerialNo").ToString
            MRP = row("MRP").ToString
            ExpiryDate = row("ExpiryDate").ToString
            UIUoM = row("UIUoM").ToString
            UIQty = row("UIQty").ToString

            ' UIUoM and UIQty fall back to the base UoM and Qty when they are null or empty. For
            ' example, a row with Qty "3", UoM "PCS" and a null UIQty stores UIQty as "3".
            If row("UIUoM") Is DBNull.Value Then
                UIUoM = UoM
            Else
                If row("UIUoM").ToString = "" Then
                    UIUoM = UoM
                End If
            End If
            If row("UIQty") Is DBNull.Value Then
                UIQty = Qty
            Else
                If row("UIQty").ToString = "" Then
                    UIQty = Qty
                End If
            End If

            CgstRate = row("CgstRate").ToString
            SgstRate = row("SgstRate").ToString
            IgstRate = row("IgstRate").ToString

            ItemCessRate = row("CessRate").ToString

            Using cmd2 As New SqlCeCommand
                With cmd2
                    .Transaction = transaction
                    .Connection = _sqlConnection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    .Parameters.AddWithValue("@TranId", tranid)
                    .Parameters.AddWithValue("@ItemSerialNo", ItemSerialNo)
                    .Parameters.AddWithValue("@ItemId", ItemId)
                    .Parameters.AddWithValue("@ItemName", itemconcern)
                    .Parameters.AddWithValue("@Qty", Qty)
                    .Parameters.AddWithValue("@Unit", UoM)
                    .Parameters.AddWithValue("@SalePrice", SalePrice)

                    .Parameters.AddWithValue("@UIQty", UIQty)
                    .Parameters.AddWithValue("@UIUoM", UIUoM)

                    ' MRP is stored as NULL when it is empty or when Val gives 0. For example,
                    ' "0.00" and "abc" both give NULL, while "120" is passed as the string "120".
                    If Val(MRP) = 0 OrElse MRP = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", MRP)
                    End If
                    ' An empty expiry date becomes NULL; otherwise the text is converted with
                    ' CDate, which follows the current culture's date format, and sent as
                    ' DateTime.
                    If ExpiryDate = String.Empty Then
                        .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                    Else
                        .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(ExpiryDate)
                    End If

                    ' The discount, amount, tax rates and cess rate are passed as the row values'
                    ' ToString text, and any conversion to the column types is left to the
                    ' provider.
                    .Parameters.AddWithValue("@Discount", DiscountPercent)
                    .Parameters.AddWithValue("@Amount", TotalPrice)
                    .Parameters.AddWithValue("@CGSTRate", CgstRate)
                    .Parameters.AddWithValue("@SGSTRate", SgstRate)
                    .Parameters.AddWithValue("@IGSTRate", IgstRate)
                    .Parameters.AddWithValue("@CessRate", ItemCessRate)
                    .Parameters.AddWithValue("@Description", Description)
                    .Parameters.AddWithValue("@SerialNo", SerialNo)
                End With
                ' If an item insert fails, the rollback discards the header row and any earlier
                ' item rows from this transaction. If the rollback itself throws, its error is
                ' logged and the code continues to the close, alert and log steps below.
                Try
                    cmd2.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        'CATCH BLOCK EXCEPTION AND LOG FILE
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Hold Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'LOG FILE
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Hold Save 2")
                    ' Leaving here skips the remaining rows and the commit, and ResetInvoice is
                    ' not called.
                    Exit Sub
                End Try
            End Using

        Next

        ' CommitMode.Immediate writes the changes to the database file when Commit returns. The
        ' connection is then closed, and only after that is ResetInvoice called.
        transaction.Commit(CommitMode.Immediate)
        If _sqlConnection.State = ConnectionState.Open Then
            _sqlConnection.Close()
        End If
        ResetInvoice()
    End Sub

End Class
