' Saves a new sale invoice from the form's entry boxes and its ItemsTable into a SQL Server
' Compact database, then sends an optional SMS and starts printing or preview. Before it touches
' the database, the method checks rights, asks for confirmation, validates the mobile number and
' checks stock, and writes the entry-box values and tax rates into the ItemsTable rows. Next it
' opens a single SqlCeTransaction on the shared _connection. Inside it, the method bumps the stock
' tracker id, claims the next invoice and receipt numbers, inserts header, line, subtotal,
' item-register and payment rows, and marks the invoice PAID. No change is committed unless
' control reaches the Commit call, and the SMS, logging, dashboard refresh and printing run only
' after that commit.
Imports System.Data.SqlServerCe

Partial Public Class SaleInvoiceForm
    Inherits Form

    ''' <summary>
    ''' The action argument decides the ending after a successful save: "Save" closes the form
    ''' without printing, and any other value goes on to the print or preview branch. _connection is
    ''' opened partway through with no state check, so the connection has to be closed when this
    ''' method is called. Otherwise Open throws before the transaction starts.
    ''' </summary>
    Private Sub SaveInvoice(ByVal action As String)

        ' invoiceInfo carries the document number, customer name and mobile number. These values
        ' feed the header insert, the payment insert, the receipt remarks, the item-register
        ' description and the SMS job sent after commit.
        Dim invoiceInfo As New DocumentCustomer

        ' When admin mode is on and the manager check passes, the limit message is shown and the
        ' save stops before any rights check, prompt or database work.
        If AccessControl.IsAdminMode = True Then

            If AccessControl.IsManager() = True Then
                MessageBox.Show("Oops!! It seems that you have exceeded invoice limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        End If

        ' The rights check runs before the confirmation prompt, so a user without "invoice"/"Add"
        ' rights is stopped without being asked to confirm.
        If UserRights.IsAllowed("invoice", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The prompt appears only when the dashboard's ConfirmActions setting is on. Answering No
        ' leaves the form and the database untouched.
        If My.Forms.DashboardForm.ConfirmActions = True Then
            Dim dr1 As DialogResult = MessageBox.Show("Are you sure to save new invoice?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dr1 = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The format check runs only when the box is non-empty and Val of its text is at least
        ' 6000000000. Val returns 0 for text that does not start with a number, so "abc" or
        ' "12345" skips the check. The same condition gates the SMS after commit.
        If Trim(MobileBox.Text) <> "" And Val(Trim(MobileBox.Text)) >= 6000000000 Then
            If AppUtilities.IsValidMobileNumber(Trim(MobileBox.Text)) = False Then
                ' The error icon is shown on failure and hidden on success, so an icon left from
                ' an earlier failed attempt is cleared once the number passes.
                MobileErrorIcon2.Visible = True
                MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                MobileErrorIcon2.Visible = False
            End If
        End If

        ' particularItemName is the display text built below (name plus optional description and
        ' serial). particularItemNameOrg keeps the bare trimmed label text, which is used for the
        ' type and tax-rate lookups.
        Dim particularItemName As String = String.Empty
        Dim particularItemNameOrg As String = Trim(ItemLabel.Text)
        Dim particularUoM As String = Trim(UomCombo.Text)
        Dim particularQty As String = Trim(QtyBox.Text)
        Dim particularPrice As String = Trim(SalePriceBox.Text)
        Dim particularFinalPrice As String = String.Empty
        Dim discountPercent As String = Trim(DiscountBox.Text)
        Dim particularDescription As String = Trim(DescriptionBox.Text)
        Dim particularSerialNo As String = Trim(SerialNoBox.Text)

        BillingData.IsSerialTracked(_pendingCode)
        ' The category is looked up by the pending item code, while the type is looked up by the
        ' item's label text. The type gates the stock check and the tax override, and the category
        ' picks the Apparel or Footwear rule.
        Dim itemCategory As String = BillingData.GetProductType(_pendingCode)
        Dim itemIdType As String = BillingData.GetProductTypeByName(particularItemNameOrg)


        'Check whether stock is negative
        If My.Forms.DashboardForm.NegativeStockSaleAllowed = False Then

            ' Items whose type is "Service" skip the stock check entirely, because they carry no
            ' stock balance to go negative.
            If itemIdType <> "Service" Then

                Dim presentStock As Double = Convert.ToDouble(BillingData.GetItemStockBalance(_pendingCode))

                ' Only a result below zero blocks the sale. With stock 3, a quantity of "5" gives
                ' -2 and is refused, while a quantity of "3" gives 0 and is allowed. Val of a
                ' blank quantity is 0, so a blank quantity always passes.
                If (presentStock - Val(particularQty)) < 0 Then              'Negative Stock
                    MessageBox.Show("Negative stock sale not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    QtyBox.Focus()
                    Exit Sub
                End If

            End If

        End If

        ' Three cases decide the display name. With no description, the bare name is used. With
        ' ShowBarcode on, the description is always added on a new line. Otherwise the item's
        ' print-description flag decides. For example, "Shirt" with description "Blue, L" becomes
        ' "Shirt", a newline, then "Blue, L" when either setting allows it.
        If Trim(DescriptionBox.Text) = "" Then
            particularItemName = particularItemNameOrg
        Else
            If Defaults.ShowBarcode = True Then
                particularItemName = particularItemNameOrg & Environment.NewLine & Trim(DescriptionBox.Text)
            Else
                If AppUtilities.IsPrintDescEnabled(_pendingCode) = False Then
                    particularItemName = particularItemNameOrg
                Else
                    particularItemName = particularItemNameOrg & Environment.NewLine & Trim(DescriptionBox.Text)
                End If
            End If
        End If

        ' The serial number is appended after any description, with serialtext, only for
        ' items whose print-serial flag is set.
        If Trim(SerialNoBox.Text) <> "" Then
            If AppUtilities.IsPrintSerialEnabled(_pendingCode) = True Then
                particularItemName = particularItemName & Environment.NewLine & serialtext & particularSerialNo
            End If
        End If


        Dim cgstRate As String
        Dim sgstRate As String
        Dim igstRate As String

        ' The returned array is read by position, with index 0 as CGST, 1 as SGST and 2 as IGST.
        ' It must have at least three elements, or the indexing throws before any database work.
        Dim itemTaxRate As String() = BillingData.GetProductTaxRatesByName(ItemLabel.Text)
        cgstRate = itemTaxRate(0)
        sgstRate = itemTaxRate(1)
        igstRate = itemTaxRate(2)

        ' The override applies only to "Product" items in the Apparel or Footwear category, and
        ' only when the matching price limit is set. It compares the undiscounted unit sale price
        ' with that limit, so a price equal to the limit still gets the configured rate. For
        ' example, with limit "1000" and rate "5", a price of 999 or 1000 gets IGST 5 and
        ' CGST/SGST 2.5 each, while a price of 1001 keeps the product's own rates.
        If itemIdType = "Product" Then
            If itemCategory = "Apparel" Then
                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                    If (Val(particularPrice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit)) Then          'Less than or equal
                        igstRate = My.Forms.DashboardForm.ApparelTaxRate
                        ' The configured rate is halved for CGST and the same value is copied to
                        ' SGST, so the two halves always add back to the IGST rate. Math.Round
                        ' uses round-half-to-even by default, so a rate of 0.25 gives 0.125, which
                        ' rounds to 0.12.
                        cgstRate = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                        sgstRate = cgstRate
                    End If
                End If
            ElseIf itemCategory = "Footwear" Then
                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                    If (Val(particularPrice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit)) Then          'Less than or equal
                        ' Footwear follows the same rule as Apparel, but uses its own price limit
                        ' and rate, so the two categories can have different thresholds and rates.
                        igstRate = My.Forms.DashboardForm.FootwearTaxRate
                        cgstRate = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                        sgstRate = cgstRate
                    End If
                End If
            End If
        End If

        ' itemCount walks in step with the For Each, so Rows(itemCount) and rw refer to the same
        ' row on each pass.
        Dim itemCount As Integer = 0

        ' Every row in ItemsTable receives the values and tax rates from the entry boxes. The
        ' amounts saved later come from the row's own TotalPrice column.
        For Each rw As DataRow In ItemsTable.Rows
            ItemsTable.Rows(itemCount).Item("Description") = particularDescription
            ItemsTable.Rows(itemCount).Item("ItemNameDescription") = particularItemName
            ItemsTable.Rows(itemCount).Item("SerialNo") = particularSerialNo
            ItemsTable.Rows(itemCount).Item("DiscountPercent") = discountPercent
            ItemsTable.Rows(itemCount).Item("SalePrice") = particularPrice
            ItemsTable.Rows(itemCount).Item("Qty") = particularQty
            ItemsTable.Rows(itemCount).Item("UoM") = particularUoM
            ItemsTable.Rows(itemCount).Item("Igstrate") = igstRate
            ItemsTable.Rows(itemCount).Item("Cgstrate") = cgstRate
            ItemsTable.Rows(itemCount).Item("Sgstrate") = sgstRate
            ' expiryDate is not declared in this method, so every row receives whatever value the
            ' form holds at save time. Later, an empty string in this column leads to a NULL
            ' expiry in the line insert.
            ItemsTable.Rows(itemCount).Item("ExpiryDate") = expiryDate

            ' An empty or zero discount copies the sale price text unchanged. Otherwise the final
            ' price is price × (1 − discount/100), rounded to 2 decimals with Decimal.Round, which
            ' rounds half to even. For example, price 200 with discount 10 gives 180, and price
            ' 99.99 with discount 15 gives 84.9915, which becomes 84.99.
            If discountPercent = String.Empty OrElse Val(discountPercent) = 0 Then
                particularFinalPrice = particularPrice
            Else
                Dim discountAmt As Decimal = Val(particularPrice) * Val(discountPercent) / 100
                Dim afterDiscountAmt As Decimal = Val(particularPrice) - discountAmt
                Dim roundedFinalPrice As Decimal = Decimal.Round(afterDiscountAmt, 2)
                particularFinalPrice = roundedFinalPrice.ToString
            End If

            ItemsTable.Rows(itemCount).Item("FinalSalePrice") = particularFinalPrice

            itemCount = itemCount + 1
        Next

        itemCount = 0
        Dim tranStockId As String = String.Empty

        ' SelectedItem must not be Nothing, or ToString throws before the transaction starts. Only
        ' "GST" and "Bill of Supply" are matched exactly, and any other text uses the plain
        ' invoice series.
        Dim invType As String = TypeCombo.SelectedItem.ToString
        Dim invSeq As String = String.Empty
        Dim invTranId As Integer
        invoiceInfo.DocumentNo = String.Empty
        invoiceInfo.CustomerName = Trim(ClientBox.Text)
        invoiceInfo.MobileNo = Trim(MobileBox.Text)

        Dim clientState As String = Defaults.SmtpHost

        ' CInt rounds, so the equality holds only for whole totals. A total of 1500.0 is passed as
        ' Integer 1500, while 1500.5 fails the test and is passed unchanged. A total beyond the
        ' Integer range makes CInt throw an OverflowException.
        If _totalbillamount = CInt(_totalbillamount) Then
            AppUtilities.ConvertAmountToWords(CInt(_totalbillamount))
        Else
            AppUtilities.ConvertAmountToWords(_totalbillamount)
        End If

        Dim sqlQuery As String = String.Empty

        'Open connection
        _connection.Open()

        ' Every command below sets Transaction to sqlTran, so the tracker bump, both number claims
        ' and all inserts succeed or are rolled back together.
        Dim sqlTran As SqlCeTransaction = _connection.BeginTransaction()

        Using sqlComm1 As New SqlCeCommand
            sqlComm1.Transaction = sqlTran
            sqlComm1.Connection = _connection
            sqlComm1.CommandType = CommandType.Text
            ' Only the first Trackers row is read. A missing row or a NULL StockTrackId both start
            ' the count at "1"; otherwise the stored value plus one is used, so 41 becomes "42".
            sqlComm1.CommandText = "Select StockTrackId from Trackers"

            Using dr As SqlCeDataReader = sqlComm1.ExecuteReader()
                If dr.Read Then
                    If dr("StockTrackId") IsNot DBNull.Value Then
                        tranStockId = CInt(dr("StockTrackId")) + 1
                    Else
                        tranStockId = "1"
                    End If
                Else
                    tranStockId = "1"
                End If
            End Using

        End Using

        sqlQuery = String.Empty

        ' The update has no WHERE clause, so it sets StockTrackId on every Trackers row. When the
        ' table has no row, it changes nothing, and the next save again starts from "1".
        sqlQuery = sqlQuery & "Update Trackers SET StockTrackId = @StockTrackId"

        Using sqlComm As New SqlCeCommand
            sqlComm.Transaction = sqlTran
            sqlComm.Connection = _connection
            sqlComm.CommandType = CommandType.Text
            sqlComm.CommandText = sqlQuery

            sqlComm.Parameters.AddWithValue("@StockTrackId", tranStockId)


            ' Each write below fails the same way: the transaction is rolled back, the connection
            ' is closed if it is open, a message is shown, and the first 250 characters of the
            ' exception are logged with a step tag. If the rollback itself throws, the "RB" tag is
            ' logged and the method exits at once, skipping the close.
            Try
                sqlComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTran.Rollback()
                Catch ex2 As Exception
                    Call DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 0 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 0")
                Exit Sub
            End Try

        End Using

        ' These defaults apply when the reset columns are NULL: no monthly reset, and the current
        ' time as the reset date.
        Dim resetInvSeq As Boolean = False
        Dim resetInvSeqDate As Date = Now

        Using SqlComm2 As New SqlCeCommand
            With SqlComm2
                .Transaction = sqlTran
                .Connection = _connection
                .CommandType = CommandType.Text

                ' Each invoice type has its own counter, format, reset flag and reset date in
                ' AppSettings. The plain series reads no reset-date column, so Now is passed in
                ' its place further down.
                If invType = "GST" Then
                    'Get details from Invoice Settings
                    .CommandText = "Select TaxInvoiceSeq, TaxInvoiceNoFormat, ResetTaxInvoiceSeqMonthly, TaxInvIDResetDate from AppSettings"
                ElseIf invType = "Bill of Supply" Then
                    .CommandText = "Select BillSeq, BillIDFormat, ResetBillSeqMonthly, BillIDResetDate from AppSettings"
                Else
                    .CommandText = "Select InvoiceSeq, InvoiceNoFormat, ResetInvoiceSeqMonthly from AppSettings"
                End If

            End With
            Using dr As SqlCeDataReader = SqlComm2.ExecuteReader()
                ' Only the first AppSettings row is used. A table with no rows falls through to
                ' the rollback at the outer Else.
                If dr.Read Then
                    If invType = "GST" Then

                        ' A NULL reset flag leaves resetInvSeq at False. Only a non-null value
                        ' that CBool reads as True turns monthly reset on.
                        If dr("ResetTaxInvoiceSeqMonthly") IsNot DBNull.Value Then
                            If CBool(dr("ResetTaxInvoiceSeqMonthly")) Then
                                resetInvSeq = True
                            Else
                                resetInvSeq = False
                            End If
                        End If

                        If dr("TaxInvIDResetDate") IsNot DBNull.Value Then
                            resetInvSeqDate = dr("TaxInvIDResetDate")
                        End If

                        ' Numbering goes ahead only if both the sequence and the format column are
                        ' non-null. If either is null the save is rolled back as incorrect settings.
                        If dr("TaxInvoiceSeq") IsNot DBNull.Value AndAlso dr("TaxInvoiceNoFormat") IsNot DBNull.Value Then
                            ' Both calls get the same stored counter and reset inputs.
                            ' ExpandTemplate produces the number text saved on the invoice, and
                            ' IncrementCounter produces the value written back to TaxInvoiceSeq,
                            ' so the two stay consistent about whether the series restarts.
                            invoiceInfo.DocumentNo = TemplateFormatter.ExpandTemplate(dr("TaxInvoiceSeq"), dr("TaxInvoiceNoFormat"), resetInvSeq, resetInvSeqDate)
                            invSeq = TemplateFormatter.IncrementCounter(dr("TaxInvoiceSeq"), resetInvSeq, resetInvSeqDate)
                        Else
                            ' The reader is closed before the rollback, so no open reader is left
                            ' on the transaction when it ends.
                            dr.Close()
                            Try
                                sqlTran.Rollback()
                            Catch ex As Exception
                                Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 1 RB")
                                MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Call DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 1")
                            Exit Sub
                        End If


                    ElseIf invType = "Bill of Supply" Then

                        ' Bill of Supply uses the same flag, reset-date and null-check logic as
                        ' the GST series, but with its own columns and its own log tags.
                        If dr("ResetBillSeqMonthly") IsNot DBNull.Value Then
                            If CBool(dr("ResetBillSeqMonthly")) Then
                                resetInvSeq = True
                            Else
                                resetInvSeq = False
                            End If
                        End If

                        If dr("BillIDResetDate") IsNot DBNull.Value Then
                            resetInvSeqDate = dr("BillIDResetDate")
                        End If

                        If dr("BillSeq") IsNot DBNull.Value AndAlso dr("BillIDFormat") IsNot DBNull.Value Then
                            invoiceInfo.DocumentNo = TemplateFormatter.ExpandTemplate(dr("BillSeq"), dr("BillIDFormat"), resetInvSeq, resetInvSeqDate)
                            invSeq = TemplateFormatter.IncrementCounter(dr("BillSeq"), resetInvSeq, resetInvSeqDate)
                        Else
                            dr.Close()
                            Try
                                sqlTran.Rollback()
                            Catch ex As Exception
                                Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 1.1 RB")
                                MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Call DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 1.1")
                            Exit Sub
                        End If


                    Else

                        ' The plain invoice series has no stored reset date. Both template calls
                        ' below get Now, so any monthly reset is judged against the current time
                        ' only.
                        If dr("ResetInvoiceSeqMonthly") IsNot DBNull.Value Then
                            If CBool(dr("ResetInvoiceSeqMonthly")) Then
                                resetInvSeq = True
                            Else
                                resetInvSeq = False
                            End If
                        End If

                        If dr("InvoiceSeq") IsNot DBNull.Value AndAlso dr("InvoiceNoFormat") IsNot DBNull.Value Then
                            invoiceInfo.DocumentNo = TemplateFormatter.ExpandTemplate(dr("InvoiceSeq"), dr("InvoiceNoFormat"), resetInvSeq, Now)
                            invSeq = TemplateFormatter.IncrementCounter(dr("InvoiceSeq"), resetInvSeq, Now)
                        Else
                            dr.Close()
                            Try
                                sqlTran.Rollback()
                            Catch ex As Exception
                                Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 2 RB")
                                MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Call DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 2")
                            Exit Sub
                        End If

                    End If

                Else
                    ' An empty AppSettings table is treated like missing numbering columns: the
                    ' save rolls back and reports incorrect settings.
                    dr.Close()
                    Try
                        sqlTran.Rollback()
                    Catch ex As Exception
                        Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 3 RB")
                        MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Call DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 3")
                    Exit Sub
                End If
            End Using
        End Using


        sqlQuery = String.Empty
        If invType = "GST" Then
            ' The reset date moves forward only when monthly reset is on and the new stored
            ' counter is "1". That is taken as the sign that the sequence has just restarted. The
            ' next reset date is the day after the last day of the current month, so
            ' any day in a month gives the first day of the following month.
            If resetInvSeq = True And invSeq = "1" Then
                sqlQuery = "UPDATE AppSettings SET TaxInvoiceSeq = @Seq, TaxInvIDResetDate = @TaxInvIDResetDate"
            Else
                sqlQuery = "UPDATE AppSettings SET TaxInvoiceSeq = @Seq"
            End If
        ElseIf invType = "Bill of Supply" Then
            ' Bill of Supply moves its own reset date under the same rule as the GST series:
            ' monthly reset must be on and the new counter must be "1".
            If resetInvSeq = True And invSeq = "1" Then
                sqlQuery = "UPDATE AppSettings SET BillSeq = @Seq, BillIDResetDate = @BillIDResetDate"
            Else
                sqlQuery = "UPDATE AppSettings SET BillSeq = @Seq"
            End If
        Else
            ' The plain series only ever writes its counter, because it has no reset-date column
            ' to move forward.
            sqlQuery = "UPDATE AppSettings SET InvoiceSeq = @Seq"
        End If

        Using sqlComm3 As New SqlCeCommand
            With sqlComm3
                .Transaction = sqlTran
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sqlQuery

                ' invSeq is the IncrementCounter result from the read above. Writing it inside the
                ' same transaction means a failure anywhere later also undoes the number claim.
                .Parameters.AddWithValue("@Seq", invSeq)
                .Parameters.AddWithValue("@TaxInvIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                .Parameters.AddWithValue("@BillIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)

                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTran.Rollback()
                    Catch ex2 As Exception
                        Call DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 4")
                    Exit Sub
                End Try
            End With

        End Using

        'Insert SaleInvoices
        sqlQuery = String.Empty
        ' The header insert lists 28 columns. Several of them (address, GSTIN, seller, account,
        ' remarks, delivery and reference fields) are always given DBNull for this counter sale.
        sqlQuery = sqlQuery & "INSERT INTO SaleInvoices (InvoiceType, InvoiceNo, TranDate, SoldBy, ClientName, MobileNo, "
        sqlQuery = sqlQuery & "Address, ClientGSTIN, ClientState, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, RoundOff, "
        sqlQuery = sqlQuery & "ShippingAmt, TotalAmount, Remarks, StockTrackerId, AccountType, AccountId, DeliveryTerms, "
        sqlQuery = sqlQuery & "DocReference, DocReferenceNo, DocTaxMethod, ShowStatus, CessAmt, CreatedBy, CreatedOn) "

        sqlQuery = sqlQuery & "VALUES (@InvoiceType, @InvoiceNo, @TranDate, @SoldBy, @ClientName, @MobileNo, @Address, "
        sqlQuery = sqlQuery & "@ClientGSTIN, @ClientState, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @RoundOff, @ShippingAmt, "
        sqlQuery = sqlQuery & "@TotalAmount, @Remarks, @StockTrackerId, @AccountType, @AccountId, @DeliveryTerms, @DocReference, "
        sqlQuery = sqlQuery & "@DocReferenceNo, @DocTaxMethod, @ShowStatus, @CessAmt, @CreatedBy, @CreatedOn)"

        Using sqlComm4 As New SqlCeCommand
            With sqlComm4
                .Transaction = sqlTran
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sqlQuery

                .Parameters.AddWithValue("@InvoiceType", invType)
                .Parameters.AddWithValue("@InvoiceNo", invoiceInfo.DocumentNo)
                ' TranDate stores only the date part (midnight), while CreatedOn stores the full
                ' timestamp of the save.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                .Parameters.AddWithValue("@ClientGSTIN", DBNull.Value)
                .Parameters.AddWithValue("@ClientName", invoiceInfo.CustomerName)
                .Parameters.AddWithValue("@ClientState", clientState)
                .Parameters.AddWithValue("@MobileNo", invoiceInfo.MobileNo)
                .Parameters.AddWithValue("@Address", DBNull.Value)
                .Parameters.AddWithValue("@SoldBy", DBNull.Value)
                .Parameters.AddWithValue("@AccountType", DBNull.Value)
                .Parameters.AddWithValue("@AccountId", DBNull.Value)
                ' Each amount has its own NULL rule. A negative subtotal or total is stored as
                ' NULL but zero is kept. CGST, SGST, the IGST column, shipping and cess become
                ' NULL when zero or negative. Round-off becomes NULL only when exactly zero, so a
                ' negative round-off such as -0.40 is still stored.
                If dtNetAmount < 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", dtNetAmount)
                End If

                If _totalcgstvalue <= 0 Then
                    .Parameters.AddWithValue("@CgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CgstAmt", _totalcgstvalue)
                End If
                If _totalsgstvalue <= 0 Then
                    .Parameters.AddWithValue("@SgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SgstAmt", _totalsgstvalue)
                End If
                If _quantity <= 0 Then
                    .Parameters.AddWithValue("@IgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@IgstAmt", _quantity)
                End If
                If _roundoffamount = 0 Then
                    .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RoundOff", _roundoffamount)
                End If
                If _adjustmentAmount <= 0 Then
                    .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAmt", _adjustmentAmount)
                End If
                If _totalbillamount < 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", _totalbillamount)
                End If
                If _totalcessvalue <= 0 Then
                    .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", _totalcessvalue)
                End If

                .Parameters.AddWithValue("@Remarks", DBNull.Value)
                .Parameters.AddWithValue("@DeliveryTerms", DBNull.Value)
                .Parameters.AddWithValue("@DocReference", DBNull.Value)
                .Parameters.AddWithValue("@DocReferenceNo", DBNull.Value)
                ' DocTaxMethod stores the text of supplyMode. The same value later decides whether
                ' line tax rates are stored for a GST invoice.
                .Parameters.AddWithValue("@DocTaxMethod", supplyMode.ToString)
                .Parameters.AddWithValue("@StockTrackerId", tranStockId)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                .Parameters.AddWithValue("@ShowStatus", True)
            End With

            Try
                sqlComm4.ExecuteNonQuery()
                ' After the insert, the same command is reused to read @@IDENTITY inside the
                ' transaction, which gives the new header's Id. invTranId then links the lines,
                ' subtotals, item register, payment row and status update to this header.
                sqlComm4.CommandText = "Select @@IDENTITY"
                invTranId = Convert.ToInt32(sqlComm4.ExecuteScalar())
            Catch ex As Exception
                Try
                    sqlTran.Rollback()
                Catch ex2 As Exception
                    Call DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5")
                Exit Sub
            End Try

        End Using

        ' These locals are overwritten on each pass of the line loop below. The rules below show
        ' when a value is carried over from the previous row.
        Dim itemSerialNo As String = String.Empty
        Dim itemId As String = String.Empty
        Dim itemPrintName As String = String.Empty
        Dim particularDiscount As String = String.Empty
        Dim totalPrice As String = String.Empty
        Dim particularTaxRate As String = String.Empty
        Dim particularIgstTaxRate As String = String.Empty
        Dim itemHsn As String = String.Empty
        particularFinalPrice = String.Empty

        Dim particularMRP As String = String.Empty
        Dim particularExpiry As String = String.Empty
        Dim particularCessRate As String = String.Empty

        Dim sqlQuery2 As String = String.Empty


        ' The line insert text is built once and reused for every ItemsTable row, with a new
        ' command and fresh parameters each time.
        sqlQuery2 = sqlQuery2 & "INSERT INTO SaleInvoiceParticulars (InvTranId, InvoiceNo, ItemSerialNo, ItemId, "
        sqlQuery2 = sqlQuery2 & "ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, "
        sqlQuery2 = sqlQuery2 & "StockTrackerId, SerialNo, IsIGSTInvoice, MRP, ExpiryDate, CessRate) "

        sqlQuery2 = sqlQuery2 & "VALUES (@InvTranId, @InvoiceNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, "
        sqlQuery2 = sqlQuery2 & "@Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @StockTrackerId, "
        sqlQuery2 = sqlQuery2 & "@SerialNo, @IsIGSTInvoice, @MRP, @ExpiryDate, @CessRate)"

        For Each drData As DataRow In ItemsTable.Rows

            ' ItemSerialNo takes the row's Id column, and ItemName takes the row's own ItemName.
            ' The stamped display name is not used here.
            itemSerialNo = drData("Id").ToString
            itemId = drData("ItemId").ToString
            particularItemNameOrg = drData("ItemName").ToString
            itemPrintName = AppUtilities.GetProductPrintName(drData("ItemId").ToString)
            itemHsn = AppUtilities.GetProductHsn(drData("ItemId").ToString)

            ' For Bill of Supply on a template whose name contains "A4" or "A5", the print name
            ' gets the HSN code appended, for example "Soap (HSN:3401)".
            If invType = "Bill of Supply" Then
                If Defaults.InvoiceTemplate.Contains("A4") OrElse Defaults.InvoiceTemplate.Contains("A5") Then
                    itemPrintName = itemPrintName & " (HSN:" & itemHsn & ")"
                End If
            End If
            particularUoM = drData("UoM").ToString
            particularQty = drData("Qty").ToString
            particularDiscount = drData("DiscountPercent").ToString
            particularPrice = drData("SalePrice").ToString
            totalPrice = drData("TotalPrice").ToString
            particularDescription = drData("Description").ToString
            particularSerialNo = drData("SerialNo").ToString
            particularFinalPrice = drData("FinalSalePrice").ToString

            particularMRP = drData("MRP").ToString
            particularExpiry = drData("ExpiryDate").ToString

            If invType = "GST" Then
                ' Line tax rates are stored only for GST invoices with supplyMode 0 or 1. In every
                ' other case DBNull.Value.ToString yields an empty string, so the columns receive
                ' "" rather than a database NULL.
                If supplyMode = 1 OrElse supplyMode = 0 Then
                    ' particularTaxRate feeds both the CGSTRate and SGSTRate parameters. SGST is
                    ' therefore always saved equal to CGST, whatever is in the row's own Sgstrate
                    ' column.
                    particularTaxRate = drData("CgstRate").ToString
                    particularIgstTaxRate = drData("IgstRate").ToString
                    particularCessRate = drData("CessRate").ToString
                Else

                    particularTaxRate = DBNull.Value.ToString
                    particularIgstTaxRate = DBNull.Value.ToString
                    particularCessRate = DBNull.Value.ToString
                End If
            Else

                particularTaxRate = DBNull.Value.ToString
                particularIgstTaxRate = DBNull.Value.ToString
                particularCessRate = DBNull.Value.ToString
            End If

            Using sqlComm As New SqlCeCommand
                With sqlComm

                    .Transaction = sqlTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlQuery2

                    .Parameters.AddWithValue("@InvTranId", invTranId)
                    .Parameters.AddWithValue("@InvoiceNo", invoiceInfo.DocumentNo)
                    .Parameters.AddWithValue("@ItemSerialNo", itemSerialNo)
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@ItemName", particularItemNameOrg)
                    .Parameters.AddWithValue("@Qty", particularQty)
                    .Parameters.AddWithValue("@Unit", particularUoM)
                    .Parameters.AddWithValue("@SalePrice", particularPrice)
                    ' An MRP that is blank or whose Val is zero is stored as NULL. Any other text
                    ' is passed through as given.
                    If Val(particularMRP) = 0 OrElse particularMRP = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", particularMRP)
                    End If

                    ' An empty expiry is stored as NULL. Otherwise CDate parses the text using the
                    ' current culture, and the result is sent as a DateTime parameter.
                    If particularExpiry = String.Empty Then
                        .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                    Else
                        .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(particularExpiry)
                    End If
                    .Parameters.AddWithValue("@Discount", particularDiscount)
                    .Parameters.AddWithValue("@Amount", totalPrice)
                    .Parameters.AddWithValue("@CGSTRate", particularTaxRate)
                    .Parameters.AddWithValue("@SGSTRate", particularTaxRate)
                    .Parameters.AddWithValue("@IGSTRate", particularIgstTaxRate)
                    .Parameters.AddWithValue("@CessRate", particularCessRate)
                    .Parameters.AddWithValue("@Description", particularDescription)
                    .Parameters.AddWithValue("@StockTrackerId", tranStockId)
                    .Parameters.AddWithValue("@SerialNo", particularSerialNo)
                    ' Lines saved here are always flagged as non-IGST, regardless of invoice type
                    ' or supply mode.
                    .Parameters.AddWithValue("@IsIGSTInvoice", False)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now


                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTran.Rollback()
                        Catch ex2 As Exception
                            ' At this step, a failed rollback is logged and shown but does not
                            ' exit. The close, second message and log below still run before the
                            ' method exits.
                            Call DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 10 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 10")
                        Exit Sub
                    End Try
                End With

            End Using

            ' After the insert, particularDescription is rebuilt as print text. The description is
            ' dropped unless the item's print-description flag is on, the serial is added after
            ' serialtext when the print-serial flag is on, and the expiry is added when the unit
            ' column is shown and the print-expiry flag is on.
            If AppUtilities.IsPrintDescEnabled(itemId) = False Then
                particularDescription = String.Empty
            End If

            Dim sNoPrint As Boolean = False
            ' sNoPrint records whether a serial line was added, so the expiry can be placed on
            ' that same line. For example, description "Blue" with serial "X9" becomes "Blue", a
            ' newline, then serialtext followed by "X9".
            If particularSerialNo <> String.Empty Then
                If AppUtilities.IsPrintSerialEnabled(itemId) = True Then
                    sNoPrint = True
                    If particularDescription = String.Empty Then
                        particularDescription = serialtext & particularSerialNo
                    Else
                        particularDescription = particularDescription & Environment.NewLine & serialtext & particularSerialNo
                    End If
                End If
            End If

            If Defaults.ShowUnitColumn = True Then

                If particularExpiry <> String.Empty Then
                    If AppUtilities.IsPrintExpiryEnabled(itemId) = True Then

                        ' When a serial was printed, the expiry follows it on the same line after
                        ' a space. Otherwise it starts the text or goes on a new line, formatted
                        ' as day/abbreviated month/four-digit year.
                        If sNoPrint = True Then
                            particularDescription = particularDescription & " Expiry Date : " + Format(CDate(particularExpiry), "dd/MMM/yyyy")
                        Else
                            If particularDescription = String.Empty Then
                                particularDescription = particularDescription & "Expiry Date : " + Format(CDate(particularExpiry), "dd/MMM/yyyy")
                            Else
                                particularDescription = particularDescription & Environment.NewLine & "Expiry Date : " + Format(CDate(particularExpiry), "dd/MMM/yyyy")
                            End If
                        End If

                    End If

                End If

            End If

        Next

        sqlQuery = "INSERT INTO SaleInvoiceSubTotals (InvoiceTranId, InvoiceNo, TotalName, TotalAmount) "
        sqlQuery = sqlQuery & "VALUES (@InvoiceTranId, @InvoiceNo, @TotalName, @TotalAmount)"

        ' Each subtotal row from _detailsTable becomes one line keyed by the new invoice Id and
        ' number text.
        For Each drData As DataRow In _detailsTable.Rows

            Using sqlComm5 As New SqlCeCommand
                With sqlComm5

                    .Transaction = sqlTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlQuery

                    .Parameters.AddWithValue("@InvoiceTranId", invTranId)
                    .Parameters.AddWithValue("@InvoiceNo", invoiceInfo.DocumentNo)
                    ' The subtotal label and amount are taken as text from the row's Text and
                    ' Amount columns.
                    .Parameters.AddWithValue("@TotalName", drData("Text").ToString)
                    .Parameters.AddWithValue("@TotalAmount", drData("Amount").ToString)

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTran.Rollback()
                        Catch ex2 As Exception
                            ' At this step, a failed rollback is logged only. No message is shown
                            ' and the method does not exit, so the close, message and log below
                            ' still run.
                            Call DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 14 RB")
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 14")
                        Exit Sub
                    End Try
                End With

            End Using

        Next

        ' Every item-register row for this invoice shares this description. For example, it reads
        ' "GST Sale (Invoice No.: INV-7)" when the type is "GST" and the number is "INV-7".
        Dim regDescription As String = String.Format("{0} Sale (Invoice No.: {1})", invType, invoiceInfo.DocumentNo)

        sqlQuery = String.Empty
        sqlQuery = sqlQuery & "INSERT INTO ItemRegister (Type, TranId, TranType, TranDate, ItemId, "
        sqlQuery = sqlQuery & "Description, DrQty, StockTrackerId, CreatedBy, CreatedOn) "
        sqlQuery = sqlQuery & "VALUES (@Type, @TranId, @TranType, @TranDate, @ItemId, @Description, @DrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"

        ' Each ItemsTable row adds one "SALE" register row that debits its Qty. All of them share
        ' the invoice's stock tracker id, so an item listed twice produces two debits.
        For Each drData As DataRow In ItemsTable.Rows

            itemId = drData("ItemId").ToString
            particularQty = drData("Qty").ToString


            Using SqlComm8 As New SqlCeCommand
                With SqlComm8
                    .Transaction = sqlTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlQuery

                    .Parameters.AddWithValue("@Type", "SALE")
                    .Parameters.AddWithValue("@TranId", invTranId)
                    .Parameters.AddWithValue("@TranType", invType)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                    .Parameters.AddWithValue("@ItemId", itemId)
                    .Parameters.AddWithValue("@Description", regDescription)
                    .Parameters.AddWithValue("@DrQty", particularQty)
                    .Parameters.AddWithValue("@StockTrackerId", tranStockId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTran.Rollback()
                        Catch ex2 As Exception
                            Call DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 17 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 17")
                        Exit Sub
                    End Try
                End With

            End Using

        Next

        ' The receipt always records a full cash payment of the bill total with no payment
        ' reference. The invoice is then marked PAID further down.
        Dim receiptDescription As String = "Cash Payment"
        Dim receiptPayMode As String = "Cash"
        Dim receiptPaymentRef As String = String.Empty
        Dim receiptAmt As String = _totalbillamount.ToString
        Dim receiptRemarks As String = "Sale Invoice (Invoice No. " & invoiceInfo.DocumentNo & ")"
        Dim tempStr1 As String = String.Empty
        Dim resetSeq1 As Boolean = False
        Dim resetSeq1Date As Date = Now
        Dim seq1 As String

        Using SqlComm6 As New SqlCeCommand
            With SqlComm6
                .Transaction = sqlTran
                .Connection = _connection
                .CommandType = CommandType.Text
                ' The receipt series follows the same reset-flag and reset-date rules as the
                ' invoice series, but reads its own AppSettings columns.
                .CommandText = "Select ReceiptNoSeq, ReceiptNoFormat, ResetReceiptSeqMonthly, ReceiptIDResetDate from AppSettings"

                Using dr As SqlCeDataReader = SqlComm6.ExecuteReader()
                    If dr.Read Then
                        If dr("ResetReceiptSeqMonthly") IsNot DBNull.Value Then
                            If CBool(dr("ResetReceiptSeqMonthly")) Then
                                resetSeq1 = True
                            Else
                                resetSeq1 = False
                            End If
                        End If

                        If dr("ReceiptIDResetDate") IsNot DBNull.Value Then
                            resetSeq1Date = dr("ReceiptIDResetDate")
                        End If

                        ' The receipt series follows the same rule as the invoice series: both
                        ' the sequence and the format are needed to number the receipt.
                        If dr("ReceiptNoSeq") IsNot DBNull.Value AndAlso dr("ReceiptNoFormat") IsNot DBNull.Value Then
                            tempStr1 = TemplateFormatter.ExpandTemplate(dr("ReceiptNoSeq"), dr("ReceiptNoFormat"), resetSeq1, resetSeq1Date)
                            seq1 = TemplateFormatter.IncrementCounter(dr("ReceiptNoSeq"), resetSeq1, resetSeq1Date)
                        Else
                            ' Here the rollback and close run without a try block or a state
                            ' check. The message is a warning, and nothing is logged.
                            dr.Close()
                            sqlTran.Rollback()
                            _connection.Close()
                            MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    Else
                        dr.Close()
                        sqlTran.Rollback()
                        _connection.Close()
                        MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End Using
            End With
        End Using

        sqlQuery = String.Empty
        ' The receipt reset date moves forward under the same rule as the invoice series: monthly
        ' reset must be on and the new counter must be "1".
        If resetSeq1 = True And seq1 = "1" Then
            sqlQuery = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq, ReceiptIDResetDate = @ReceiptIDResetDate"
        Else
            sqlQuery = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq"
        End If

        Using sqlComm7 As New SqlCeCommand
            With sqlComm7
                .Transaction = sqlTran
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sqlQuery

                .Parameters.AddWithValue("@ReceiptNoSeq", seq1)
                .Parameters.AddWithValue("@ReceiptIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTran.Rollback()
                    Catch ex2 As Exception
                        Call DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 30 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 30")
                    Exit Sub
                End Try

            End With

        End Using


        sqlQuery = String.Empty
        ' The payment row links back to the invoice through InvoiceTranId, which is passed as
        ' text, and carries the receipt number expanded above.
        sqlQuery = sqlQuery & "INSERT INTO PaymentRegister (TranDate, FullName, MobileNo, AccountType, AccountId, ReceiptNo, PaymentMode, PaymentRef, "
        sqlQuery = sqlQuery & "Description, Amount, InvoiceTranId, Remarks, CreatedBy, CreatedOn) "
        sqlQuery = sqlQuery & "VALUES (@TranDate, @FullName, @MobileNo, @AccountType, @AccountId, @ReceiptNo, @PaymentMode, @PaymentRef, "
        sqlQuery = sqlQuery & "@Description, @Amount, @InvoiceTranId, @Remarks, @CreatedBy, @CreatedOn)"

        Dim paymentTranId As Long

        Using sqlComm9 As New SqlCeCommand
            With sqlComm9
                .Transaction = sqlTran
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sqlQuery


                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                .Parameters.AddWithValue("@FullName", invoiceInfo.CustomerName)
                .Parameters.AddWithValue("@MobileNo", invoiceInfo.MobileNo)
                .Parameters.AddWithValue("@AccountType", "SALE")
                .Parameters.AddWithValue("@AccountId", DBNull.Value)
                .Parameters.AddWithValue("@ReceiptNo", tempStr1)
                .Parameters.AddWithValue("@PaymentMode", receiptPayMode)
                .Parameters.AddWithValue("@PaymentRef", receiptPaymentRef)
                .Parameters.AddWithValue("@Description", receiptDescription)
                .Parameters.AddWithValue("@Amount", receiptAmt)
                .Parameters.AddWithValue("@InvoiceTranId", invTranId.ToString)
                .Parameters.AddWithValue("@Remarks", receiptRemarks)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                Try
                    .ExecuteNonQuery()
                    ' The new payment Id is read with @@IDENTITY on the same command, in the same
                    ' way as the invoice header.
                    .CommandText = "Select @@IDENTITY"
                    paymentTranId = Convert.ToInt32(.ExecuteScalar())
                Catch ex As Exception
                    Try
                        sqlTran.Rollback()
                    Catch ex2 As Exception
                        Call DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 31 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 31")
                    Exit Sub
                End Try

            End With

        End Using


        ' The status update runs after the payment row exists. If it fails, the rollback also
        ' undoes the payment, lines and number claims.
        Dim invStatus As String = "PAID"


        sqlQuery = String.Empty
        sqlQuery = sqlQuery & "Update SaleInvoices set Status = @Status where Id = @Id"

        Using sqlComm As New SqlCeCommand
            With sqlComm
                .Transaction = sqlTran
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = sqlQuery

                .Parameters.AddWithValue("@Status", invStatus)
                .Parameters.AddWithValue("@Id", invTranId)

                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTran.Rollback()
                    Catch ex2 As Exception
                        Call DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Invoice Save 33 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 33")
                    Exit Sub
                End Try
            End With

        End Using

        sqlQuery = String.Empty

        ' CommitMode.Immediate makes SQL Server Compact flush the committed changes to the
        ' database file as part of the commit, rather than deferring the flush.
        sqlTran.Commit(CommitMode.Immediate)

        If _connection.State = ConnectionState.Open Then
            _connection.Close()

        End If

        ' The SMS decision runs only after commit, under the same mobile-number condition used for
        ' validation. A failed or skipped SMS therefore never affects the saved invoice.
        If Trim(MobileBox.Text) <> "" And Val(Trim(MobileBox.Text)) >= 6000000000 Then
            ' A matching vendor code with SMS enabled sends at once, skipping the licence and
            ' auto-send checks. Otherwise SMS must be enabled, the app licensed, and auto-send
            ' turned on for "Invoice Generated".
            If Defaults.VendorCode = "HITECH" And My.Forms.DashboardForm.SmsEnabled = True Then
                Dim sendInvoiceMessage9 As New DocumentSmsJob("Invoice Generated")
                sendInvoiceMessage9.Customer = invoiceInfo
                sendInvoiceMessage9.AmountText = "Rs " & AppUtilities.FormatAmount(_totalbillamount) & "/-"
                ' A customer named exactly "Cash" or "CASH" is addressed as "Sir/Madam" in the
                ' message. Other spellings, such as "cash", are sent unchanged.
                If sendInvoiceMessage9.Customer.CustomerName = "Cash" OrElse sendInvoiceMessage9.Customer.CustomerName = "CASH" Then
                    sendInvoiceMessage9.Customer.CustomerName = "Sir/Madam"
                End If
                ' Sending runs on a new thread that is started and never joined, so the form goes
                ' on to logging and printing without waiting for the send.
                Dim tr9 = New Threading.Thread(AddressOf sendInvoiceMessage9.SendWithoutClient)
                tr9.Start()
            Else
                If My.Forms.DashboardForm.SmsEnabled = True Then
                    If DashboardForm.IsLicensed = True Then
                        If BillingData.IsSmsAutoSend("Invoice Generated") Then
                            Dim sendInvoiceMessage9 As New DocumentSmsJob("Invoice Generated")
                            sendInvoiceMessage9.Customer = invoiceInfo
                            sendInvoiceMessage9.AmountText = "Rs " & AppUtilities.FormatAmount(_totalbillamount) & "/-"
                            If sendInvoiceMessage9.Customer.CustomerName = "Cash" OrElse sendInvoiceMessage9.Customer.CustomerName = "CASH" Then
                                sendInvoiceMessage9.Customer.CustomerName = "Sir/Madam"
                            End If
                            Dim tr9 = New Threading.Thread(AddressOf sendInvoiceMessage9.SendWithoutClient)
                            tr9.Start()
                        End If
                    End If
                End If
            End If
        End If

        Call DatabaseLogging.LogEvent(String.Format("Invoice No.'{0}' saved successfully", invoiceInfo.DocumentNo), "User", "Invoice Save")

        My.Forms.DashboardForm.RefreshInvoiceSummary()

        ' "Save" closes the form with no printing. Every other action value falls through to the
        ' print or preview branch.
        If action = "Save" Then
            Me.Close()
            Exit Sub
        End If


        ' Direct printing is used when the print-preview setting is on or the template name
        ' contains "mm". It passes the new header Id as text with the "COUNTER" argument.
        If My.Forms.DashboardForm.ShowPrintPreview = True OrElse Defaults.InvoiceTemplate.Contains("mm") = True Then

            Me.Cursor = Cursors.WaitCursor
            Call PrintInvoice(Defaults.InvoiceTemplate, invType, "COUNTER", String.Empty, CStr(invTranId))
            Me.Cursor = Cursors.Default

            Me.Close()
            Exit Sub
        Else

            ' Before the preview form is shown, the dashboard is given the document type label and
            ' the header Id, so the preview has a document to load.
            If invType = "Bill of Supply" Then
                My.Forms.DashboardForm.DocumentType = "BILL OF SUPPLY"
            Else
                My.Forms.DashboardForm.DocumentType = "INVOICE"
            End If

            My.Forms.DashboardForm.DocumentNumber = invTranId.ToString
            Me.Cursor = Cursors.WaitCursor
            ' The preview form is shown only when this form has an owner and the preview is not
            ' already visible. Otherwise the dashboard values are set but nothing new is
            ' displayed.
            If Me.Owner IsNot Nothing Then

                If My.Forms.PrintPreviewForm2.Visible = False Then

                    My.Forms.PrintPreviewForm2.Show(My.Forms.DashboardForm)


                End If

            End If
            Me.Cursor = Cursors.Default
            Me.Close()
            Exit Sub

        End If

    End Sub


End Class
