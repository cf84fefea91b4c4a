' Turns due recurring quotations into sale invoices, with one database transaction per quotation.
' ProcessRecurringQuotations loads the reward-point settings into the module fields, selects open
' recurring quotations whose RecurringDate has arrived, and passes each one to
' CreateInvoiceFromQuotation. That method copies the quotation header, lines and subtotals into
' the sale tables and books stock and account entries. It also records earned reward points when
' they apply, advances or ends the recurrence, commits, and then sends SMS notifications on
' background threads. The shared connection sqlcn must be closed whenever
' CreateInvoiceFromQuotation, GetRewardPointBalance or GetPointsSettings starts, because each of
' them calls Open on it.
Imports System.Threading

Module InvoiceService
    ''' <summary>
    ''' Module-wide connection used by CreateInvoiceFromQuotation, GetRewardPointBalance and
    ''' GetPointsSettings; each opens it on entry, so their calls must not overlap while it is open.
    ''' </summary>
    Private sqlcn As New SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
    ''' <summary>
    ''' Connection string for the short-lived connections created in Using blocks, such as the
    ''' due-quotation query and the reward-history read.
    ''' </summary>
    Private ConString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Filled by ProcessRecurringQuotations with the due quotations and replaced by a new table on
    ''' every run.
    ''' </summary>
    Private dtRegister As New DataTable
    Private dtParticulars As New DataTable

    Private gQuotationType As String = String.Empty
    ''' <summary>
    ''' Taken from the quotation's DocTaxMethod and written to the invoice; for GST invoices it
    ''' decides whether line tax rates are copied (0 or 1) or left blank. A null DocTaxMethod leaves
    ''' the value that an earlier quotation set.
    ''' </summary>
    Private gRoundOffMode As Integer = 0

    ''' <summary>
    ''' Reward settings are held as text by GetPointsSettings and parsed with Val where they are
    ''' used, so an empty or non-numeric value counts as 0. When its column is null, a field keeps
    ''' its earlier value.
    ''' </summary>
    Private gRewardGeneratePoint As String = String.Empty
    Private gRewardGenerateAmount As String = String.Empty
    Private gRewardMinInvValue As String = String.Empty
    Private gRewardMaxPointsPerInvoice As String = String.Empty
    ''' <summary>
    ''' Unlike the text settings, this flag is forced to False when its column is null.
    ''' </summary>
    Private gRewardPointRoundOff As Boolean = False
    Private gRewardExpirePeriod As String = String.Empty
    Private gRedeemPointValue As String = String.Empty
    Private gRedeemMaxPointPerInvoice As String = String.Empty
    Private gRedeemMinPointPerInvoice As String = String.Empty
    Private gRewardMinPointBalance As String = String.Empty
    ''' <summary>
    ''' These redeem and draft-invoice values are reset to empty at the start of each
    ''' CreateInvoiceFromQuotation, and the module assigns them nothing else.
    ''' </summary>
    Dim gMinRedeemPoint As String = String.Empty
    Dim gMaxRedeemPoint As String = String.Empty
    Private gRewardPoint_CurInvPoints As String = String.Empty
    Private gRewardPoint_DraftInvPoints As String = String.Empty
    Private gRewardPoint_ClientId As String = String.Empty
    Private gRewardPoint_RedeemPoints As String = String.Empty


    'Recurring invoice code begin
    Public Function ProcessRecurringQuotations() As Boolean

        ' The reward settings must be in the module fields before any invoice is built, because
        ' CalculatePointsEarned reads them; this call also opens and closes the shared connection.
        GetPointsSettings()
        Dim strQuery As String = String.Empty
        ' Only undeleted, open, recurring quotations whose RecurringDate is today or earlier
        ' qualify, newest Id first. A quotation whose invoice is rolled back stays due, because
        ' its date update is undone with the rest of the transaction.
        strQuery = "SELECT Id, DueFreq, DueType, RecurringDate, RecurringExpiryDate, RecurringCycle, RecurringCycleCompleted from QuotationRegister where Deleted = 0 and isClosed = @isClosed and isRecurring = @isRecurring and RecurringDate <= @RecurringDate Order By Id Desc"
        ' This local connection shadows the module's sqlcn only inside the Using block; the Catch
        ' below refers to the module field.
        Using sqlcn As New SqlServerCe.SqlCeConnection(ConString)
            Using sqlCmd As New SqlServerCe.SqlCeCommand(strQuery, sqlcn)
                With sqlCmd
                    sqlCmd.Parameters.AddWithValue("RecurringDate", Now.Date)
                    .Parameters.AddWithValue("isClosed", False)
                    .Parameters.AddWithValue("isRecurring", True)
                End With
                Using sqlDa As New SqlServerCe.SqlCeDataAdapter(sqlCmd)
                    dtRegister = New DataTable
                    sqlDa.Fill(dtRegister)
                End Using
            End Using
        End Using

        If dtRegister.Rows.Count <= 0 Then
            Return True
        End If

        ' An exception from one quotation is logged and its open transaction is dropped by closing
        ' the connection; the remaining quotations still run. True is returned either way.
        For Each dr As DataRow In dtRegister.Rows
            Try

                ' A null expiry date passes Nothing, which becomes the default Date, together with
                ' RecurringExpirySet False, so the expiry comparison is skipped for that
                ' quotation.
                If dr!RecurringExpiryDate Is DBNull.Value Then
                    CreateInvoiceFromQuotation(dr!Id.ToString, CDate(dr!RecurringDate), dr!DueFreq.ToString, dr!DueType.ToString, Nothing,
                                                False, dr!RecurringCycle.ToString, dr!RecurringCycleCompleted.ToString)
                Else
                    CreateInvoiceFromQuotation(dr!Id.ToString, CDate(dr!RecurringDate), dr!DueFreq.ToString, dr!DueType.ToString, CDate(dr!RecurringExpiryDate),
                                                True, dr!RecurringCycle.ToString, dr!RecurringCycleCompleted.ToString)
                End If

            Catch ex As Exception
                If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, Math.Min(250, ex.ToString.Length)), "Error", "Recurring Invoice")
            End Try
        Next

        Return True

    End Function


    ''' <summary>
    ''' Builds one sale invoice from quotation QuotationId, dated RecurringDate, inside a single
    ''' transaction on the module connection. The steps run in this order: read the quotation
    ''' header, bump the stock tracker, take the next number from the matching series, insert the
    ''' invoice and read its identity, record earned points, copy lines, subtotals, stock and
    ''' account entries, move the quotation to its next date or end it, mark the invoice unpaid,
    ''' commit, and then send SMS. A failed step rolls back, logs the error text and returns without
    ''' throwing.
    ''' </summary>
    Public Sub CreateInvoiceFromQuotation(QuotationId As String, RecurringDate As Date, ByVal DueFreq As String, ByVal DueType As String, RecurringExpiryDate As Date,
                                     RecurringExpirySet As Boolean, RecurringCycle As String, RecurringCycleCompleted As String)

        Dim sqlStr As String
        Dim TranType As String = String.Empty
        Dim InvoiceNo As String = String.Empty
        ' The invoice links back to its source through DocLinkType 'QUOT', with DocLinkId set to
        ' the quotation id.
        Dim DocId As String = "QUOT"
        Dim DocTranId As String = QuotationId

        Dim Address As String = String.Empty
        Dim ClientAccountType As String = String.Empty
        Dim ClientAccountId As String = String.Empty
        Dim pState As String = String.Empty
        Dim ClientGstin As String = String.Empty
        Dim pMobileNo As String = String.Empty
        Dim ClientName As String = String.Empty
        Dim ClientId As String = String.Empty
        Dim SoldBy As String = String.Empty
        Dim Remarks As String = String.Empty
        Dim DeliveryTerms As String = String.Empty

        Dim DocReference As String = String.Empty
        Dim DocReferenceNo As String = String.Empty

        Dim ShippingTaxRate As String = String.Empty
        Dim ShippingAmount As Decimal = 0.00
        Dim DiscountAmount As Decimal = 0.00
        Dim CgstAmount As Decimal = 0.00
        Dim SgstAmount As Decimal = 0.00
        Dim IgstAmount As Decimal = 0.00
        Dim SubTotalAmount As Decimal = 0.00
        Dim RoundOffAmt As Decimal = 0.00
        Dim CessAmount As Decimal = 0.00
        Dim ShippingCessRate As String = String.Empty
        Dim InvoiceAmount As Decimal = 0.00

        Dim IsIGSTInvoice As Boolean = False

        gMinRedeemPoint = String.Empty
        gMaxRedeemPoint = String.Empty
        gRewardPoint_CurInvPoints = String.Empty
        gRewardPoint_DraftInvPoints = String.Empty
        gRewardPoint_ClientId = String.Empty
        gRewardPoint_RedeemPoints = String.Empty

        sqlStr = String.Empty

        ' Opening the shared connection assumes it is closed. Every later statement runs under
        ' sqlTrans, so nothing is saved until the Commit near the end.
        sqlcn.Open()

        Dim sqlTrans As SqlServerCe.SqlCeTransaction = sqlcn.BeginTransaction

        Using sqlCmd As New SqlServerCe.SqlCeCommand()
            With sqlCmd
                .Transaction = sqlTrans
                .Connection = sqlcn
                .CommandType = CommandType.Text
                .CommandText = "Select * from QuotationRegister where Id = @Id"
                sqlCmd.Parameters.AddWithValue("Id", QuotationId)
                Using sqlRd As SqlServerCe.SqlCeDataReader = .ExecuteReader
                    ' If no quotation row matches, every header value keeps its default and
                    ' TranType stays empty, so the general invoice series is used below.
                    If sqlRd.Read Then
                        If Not IsDBNull(sqlRd.Item("QuotationType")) Then
                            TranType = sqlRd.Item("QuotationType").ToString
                            gQuotationType = TranType
                        End If
                        If Not IsDBNull(sqlRd.Item("MobileNo")) Then
                            pMobileNo = sqlRd.Item("MobileNo").ToString
                        End If
                        ' An AccountId marks a registered client: ClientAccountType becomes
                        ' 'CLIENT'. That drives the account debit, the reward points and the SMS
                        ' variant that includes the balance.
                        If Not IsDBNull(sqlRd.Item("AccountId")) Then
                            ClientAccountId = sqlRd.Item("AccountId").ToString
                            ClientId = ClientAccountId
                            ClientAccountType = "CLIENT"
                            If Not IsDBNull(sqlRd.Item("ClientName")) Then
                                ClientName = sqlRd.Item("ClientName").ToString
                            End If
                        Else
                            If Not IsDBNull(sqlRd.Item("ClientName")) Then
                                ClientName = sqlRd.Item("ClientName").ToString
                            End If
                        End If
                        If Not IsDBNull(sqlRd.Item("State")) Then
                            pState = sqlRd.Item("State").ToString
                        End If
                        If Not IsDBNull(sqlRd.Item("Address")) Then
                            Address = sqlRd.Item("Address").ToString
                        End If
                        If Not IsDBNull(sqlRd.Item("ClientGSTIN")) Then
                            ClientGstin = sqlRd.Item("ClientGSTIN").ToString
                        End If
                        If Not IsDBNull(sqlRd.Item("DeliveryTerms")) Then
                            DeliveryTerms = sqlRd.Item("DeliveryTerms").ToString
                        End If
                        ' ShippingTaxRate is read only when a shipping amount is present;
                        ' otherwise it stays empty and is stored as null.
                        If Not IsDBNull(sqlRd.Item("ShippingAmt")) Then
                            ShippingAmount = CDec(sqlRd.Item("ShippingAmt").ToString)
                            If Not IsDBNull(sqlRd.Item("ShippingTaxRate")) Then
                                ShippingTaxRate = sqlRd.Item("ShippingTaxRate").ToString
                            End If
                        End If
                        If Not IsDBNull(sqlRd.Item("DiscountAmt")) Then
                            DiscountAmount = CDec(sqlRd.Item("DiscountAmt").ToString)
                        End If
                        If Not IsDBNull(sqlRd.Item("SubTotalAmount")) Then
                            SubTotalAmount = CDec(sqlRd.Item("SubTotalAmount").ToString)
                        End If
                        If Not IsDBNull(sqlRd.Item("CgstAmt")) Then
                            CgstAmount = CDec(sqlRd.Item("CgstAmt").ToString)
                        End If
                        If Not IsDBNull(sqlRd.Item("SgstAmt")) Then
                            SgstAmount = CDec(sqlRd.Item("SgstAmt").ToString)
                        End If
                        If Not IsDBNull(sqlRd.Item("IgstAmt")) Then
                            IgstAmount = CDec(sqlRd.Item("IgstAmt").ToString)
                        End If
                        If Not IsDBNull(sqlRd.Item("RoundOff")) Then
                            RoundOffAmt = CDec(sqlRd.Item("RoundOff").ToString)
                        End If
                        If Not IsDBNull(sqlRd.Item("CessAmt")) Then
                            CessAmount = CDec(sqlRd.Item("CessAmt").ToString)
                        End If
                        If Not IsDBNull(sqlRd.Item("DocTaxMethod")) Then
                            gRoundOffMode = CInt(sqlRd.Item("DocTaxMethod"))
                        End If
                        If Not IsDBNull(sqlRd.Item("ShippingCessRate")) Then
                            ShippingCessRate = sqlRd.Item("ShippingCessRate").ToString
                        End If
                        ' A missing shipping cess rate falls back to Defaults.DefaultDiscount, so
                        ' the invoice always gets a value for it.
                        If ShippingCessRate = String.Empty OrElse ShippingCessRate = "" Then ShippingCessRate = Defaults.DefaultDiscount
                        If Not IsDBNull(sqlRd.Item("TotalAmount")) Then
                            ' Val reads the leading number of the text form, so a non-numeric
                            ' total yields 0.
                            InvoiceAmount = Val(sqlRd.Item("TotalAmount"))
                        End If
                    End If
                End Using
            End With
        End Using

        ' The invoice is flagged IGST whenever the quotation's state differs from
        ' Defaults.SmtpHost; the flag is stored on every invoice line.
        If pState = Defaults.SmtpHost Then
            IsIGSTInvoice = False
        Else
            IsIGSTInvoice = True
        End If

        If InvoiceAmount = CInt(InvoiceAmount) Then
            AppUtilities.ConvertAmountToWords(CInt(InvoiceAmount))
        Else
            AppUtilities.ConvertAmountToWords(InvoiceAmount)
        End If

        ' The stock tracker is one counter: the stored value plus one becomes this invoice's
        ' StockTrackerId and is written back, so 41 becomes '42'. A missing row or a null value
        ' gives '1'.
        Dim StockTrackId As String

        Using sqlCmd As New SqlServerCe.SqlCeCommand()
            With sqlCmd
                .Transaction = sqlTrans
                .Connection = sqlcn
                .CommandType = CommandType.Text
                .CommandText = "Select StockTrackId from Trackers"

                Using sqlRd As SqlServerCe.SqlCeDataReader = .ExecuteReader
                    If sqlRd.Read Then

                        If Not IsDBNull(sqlRd.Item("StockTrackId")) Then
                            StockTrackId = CStr(CInt(sqlRd.Item("StockTrackId")) + 1)
                        Else
                            StockTrackId = "1"
                        End If
                    Else

                        StockTrackId = "1"
                    End If
                End Using
            End With
        End Using

        sqlStr = String.Empty

        ' There is no WHERE clause, so every row in Trackers receives the new value.
        sqlStr += "Update Trackers SET StockTrackId = @StockTrackId"

        Using sqlCmd As New SqlServerCe.SqlCeCommand()
            With sqlCmd
                .Transaction = sqlTrans
                .Connection = sqlcn
                .CommandType = CommandType.Text
                .CommandText = sqlStr
                .Parameters.AddWithValue("@StockTrackId", StockTrackId)
                ' This is the first write. Its failure handling repeats for every later step: roll
                ' back, close the shared connection, log, and return normally, so
                ' ProcessRecurringQuotations moves on to the next quotation.
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 0 RB")
                        Exit Sub
                    End Try
                    If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 0")
                    Exit Sub
                End Try
            End With
        End Using

        ' Check if Ref has to be reset Monthly basis
        Dim TrackerSerial As String
        ' NeedRefReset defaults to False and RefIDResetDate to now; the chosen series' columns may
        ' override them.
        Dim NeedRefReset As Boolean = False
        Dim RefIDResetDate As DateTime = Now

        Using sqlCmd As New SqlServerCe.SqlCeCommand()
            With sqlCmd
                .Transaction = sqlTrans
                .Connection = sqlcn
                .CommandType = CommandType.Text
                ' The quotation type selects one of three numbering series in AppSettings. 'GST'
                ' uses the tax-invoice sequence and 'Bill of Supply' the bill sequence. Any other
                ' type, including an empty one, uses the general sequence, which has no stored
                ' reset date.
                If TranType = "GST" Then
                    .CommandText = "Select TaxInvoiceSeq, TaxInvoiceNoFormat, ResetTaxInvoiceSeqMonthly, TaxInvIDResetDate from AppSettings"
                ElseIf TranType = "Bill of Supply" Then
                    .CommandText = "Select BillSeq, BillIDFormat, ResetBillSeqMonthly, BillIDResetDate from AppSettings"
                Else
                    .CommandText = "Select InvoiceSeq, InvoiceNoFormat, ResetInvoiceSeqMonthly from AppSettings"
                End If
            End With
            Using sqlRd As SqlServerCe.SqlCeDataReader = sqlCmd.ExecuteReader
                If sqlRd.Read Then
                    If TranType = "GST" Then

                        If Not IsDBNull(sqlRd.Item("ResetTaxInvoiceSeqMonthly")) Then
                            If CBool(sqlRd.Item("ResetTaxInvoiceSeqMonthly")) Then
                                NeedRefReset = True
                            Else
                                NeedRefReset = False
                            End If
                        End If
                        If Not IsDBNull(sqlRd.Item("TaxInvIDResetDate")) Then RefIDResetDate = CDate(sqlRd.Item("TaxInvIDResetDate"))

                        If Not IsDBNull(sqlRd.Item("TaxInvoiceSeq")) AndAlso Not IsDBNull(sqlRd.Item("TaxInvoiceNoFormat")) Then

                            ' InvoiceNo is built from the current sequence and its format, while
                            ' IncrementCounter produces the value that is stored back. Both
                            ' receive the same reset flag and reset date.
                            InvoiceNo = TemplateFormatter.ExpandTemplate(CStr(sqlRd.Item("TaxInvoiceSeq")), CStr(sqlRd.Item("TaxInvoiceNoFormat")), NeedRefReset, RefIDResetDate)
                            TrackerSerial = TemplateFormatter.IncrementCounter(CStr(sqlRd.Item("TaxInvoiceSeq")), NeedRefReset, RefIDResetDate)

                        Else
                            ' A null sequence or format aborts this quotation. The reader is
                            ' closed before the rollback, and a message box appears only if the
                            ' rollback itself throws.
                            sqlRd.Close()
                            Try
                                sqlTrans.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 1 RB")
                                MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                            DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 1")
                            Exit Sub
                        End If
                    ElseIf TranType = "Bill of Supply" Then

                        If Not IsDBNull(sqlRd.Item("ResetBillSeqMonthly")) Then
                            If CBool(sqlRd.Item("ResetBillSeqMonthly")) Then
                                NeedRefReset = True
                            Else
                                NeedRefReset = False
                            End If
                        End If
                        If Not IsDBNull(sqlRd.Item("BillIDResetDate")) Then RefIDResetDate = CDate(sqlRd.Item("BillIDResetDate"))

                        If Not IsDBNull(sqlRd.Item("BillSeq")) AndAlso Not IsDBNull(sqlRd.Item("BillIDFormat")) Then

                            InvoiceNo = TemplateFormatter.ExpandTemplate(CStr(sqlRd.Item("BillSeq")), CStr(sqlRd.Item("BillIDFormat")), NeedRefReset, RefIDResetDate)
                            TrackerSerial = TemplateFormatter.IncrementCounter(CStr(sqlRd.Item("BillSeq")), NeedRefReset, RefIDResetDate)
                        Else
                            sqlRd.Close()
                            Try
                                sqlTrans.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 1.1 RB")
                                MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                            DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 1.1")
                            Exit Sub
                        End If
                    Else
                        If Not IsDBNull(sqlRd.Item("ResetInvoiceSeqMonthly")) Then
                            If CBool(sqlRd.Item("ResetInvoiceSeqMonthly")) Then
                                NeedRefReset = True
                            Else
                                NeedRefReset = False
                            End If
                        End If


                        If Not IsDBNull(sqlRd.Item("InvoiceSeq")) AndAlso Not IsDBNull(sqlRd.Item("InvoiceNoFormat")) Then

                            ' The general series passes Now in place of a stored reset date.
                            InvoiceNo = TemplateFormatter.ExpandTemplate(CStr(sqlRd.Item("InvoiceSeq")), CStr(sqlRd.Item("InvoiceNoFormat")), NeedRefReset, Now)
                            TrackerSerial = TemplateFormatter.IncrementCounter(CStr(sqlRd.Item("InvoiceSeq")), NeedRefReset, Now)

                        Else
                            sqlRd.Close()
                            Try
                                sqlTrans.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 2 RB")
                                MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                            DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 2")
                            Exit Sub
                        End If
                    End If
                Else
                    ' Without an AppSettings row there are no numbering settings, so the
                    ' transaction is rolled back and this quotation is skipped.
                    sqlRd.Close()
                    Try
                        sqlTrans.Rollback()
                    Catch ex As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 3 RB")
                        Exit Sub
                    End Try
                    If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                    DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 3")
                    Exit Sub
                End If
            End Using
        End Using

        sqlStr = String.Empty
        If TranType = "GST" Then
            ' After a monthly reset starts the counter again at "1", the stored reset date moves
            ' to one day after GetLastDayOfMonth(Now). The general series never stores
            ' a reset date.
            If NeedRefReset And TrackerSerial = "1" Then
                sqlStr = "UPDATE AppSettings SET TaxInvoiceSeq = @Seq, TaxInvIDResetDate = @TaxInvIDResetDate"
            Else
                sqlStr = "UPDATE AppSettings SET TaxInvoiceSeq = @Seq"
            End If
        ElseIf TranType = "Bill of Supply" Then
            If NeedRefReset And TrackerSerial = "1" Then
                sqlStr = "UPDATE AppSettings SET BillSeq = @Seq, BillIDResetDate = @BillIDResetDate"
            Else
                sqlStr = "UPDATE AppSettings SET BillSeq = @Seq"
            End If

        Else
            sqlStr = "UPDATE AppSettings SET InvoiceSeq = @Seq"
        End If

        Using sqlCmd As New SqlServerCe.SqlCeCommand()
            With sqlCmd
                .Transaction = sqlTrans
                .Connection = sqlcn
                .CommandType = CommandType.Text
                .CommandText = sqlStr
                ' Both reset-date parameters are always supplied; the statement chosen above uses
                ' at most one of them.
                .Parameters.AddWithValue("@Seq", TrackerSerial)
                .Parameters.AddWithValue("@TaxInvIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                .Parameters.AddWithValue("@BillIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 4 RB")
                        Exit Sub
                    End Try
                    If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 4")
                    Exit Sub
                End Try
            End With
        End Using

        ' An empty number rolls back everything done so far, including the sequence and tracker
        ' updates, and leaves the quotation due for the next run.
        If InvoiceNo = "" Then
            sqlTrans.Rollback()
            If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
            Exit Sub
        End If

        sqlStr = String.Empty

        sqlStr += "INSERT INTO SaleInvoices (InvoiceType, InvoiceNo, TranDate, SoldBy, ClientName, MobileNo, Address, ClientGSTIN, ClientState, SubTotalAmount, CgstAmt, SgstAmt, IgstAmt, RoundOff, ShippingAmt, TotalAmount, Remarks, StockTrackerId, AccountType, AccountId, DeliveryTerms, DocReference, DocReferenceNo, DocTaxMethod, ShippingTaxRate, ShowStatus, CessAmt, ShippingCessRate, DocLinkType, DocLinkId, DueDate, CreatedBy, CreatedOn, DiscountAmt) "
        sqlStr += "VALUES (@InvoiceType, @InvoiceNo, @TranDate, @SoldBy, @ClientName, @MobileNo, @Address, @ClientGSTIN, @ClientState, @SubTotalAmount, @CgstAmt, @SgstAmt, @IgstAmt, @RoundOff, @ShippingAmt, @TotalAmount, @Remarks, @StockTrackerId, @AccountType, @AccountId, @DeliveryTerms, @DocReference, @DocReferenceNo, @DocTaxMethod, @ShippingTaxRate, @ShowStatus, @CessAmt, @ShippingCessRate, @DocLinkType, @DocLinkId, @DueDate, @CreatedBy, @CreatedOn, @DiscountAmt)"

        ' Holds the identity of the new SaleInvoices row. It is the key used for the invoice's
        ' lines, subtotals, stock and account entries, points, and status update.
        Dim gQuotationRegisterID As Integer

        Using sqlCmd As New SqlServerCe.SqlCeCommand()
            With sqlCmd
                .Transaction = sqlTrans
                .Connection = sqlcn
                .CommandType = CommandType.Text
                .CommandText = sqlStr
                .Parameters.AddWithValue("@InvoiceType", TranType)
                .Parameters.AddWithValue("@InvoiceNo", InvoiceNo)
                ' Both the invoice date and the due date are the recurrence date, not the day the
                ' job runs.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = RecurringDate.Date
                .Parameters.Add("@DueDate", SqlDbType.DateTime).Value = RecurringDate.Date
                ' Only a 'Non GST' invoice stores a null GSTIN; other types keep the quotation's
                ' value, even when it is empty.
                If TranType = "Non GST" Then
                    .Parameters.AddWithValue("@ClientGSTIN", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ClientGSTIN", ClientGstin)
                End If
                .Parameters.AddWithValue("@ClientName", ClientName)
                .Parameters.AddWithValue("@ClientState", pState)
                .Parameters.AddWithValue("@MobileNo", pMobileNo)
                .Parameters.AddWithValue("@Address", Address)
                If SoldBy <> String.Empty Then
                    .Parameters.AddWithValue("@SoldBy", SoldBy)
                Else
                    .Parameters.AddWithValue("@SoldBy", DBNull.Value)
                End If
                ' With no AccountId, the invoice carries null account columns, and the account,
                ' reward and balance steps below are skipped.
                If ClientAccountType = String.Empty Then
                    .Parameters.AddWithValue("@AccountType", DBNull.Value)
                    .Parameters.AddWithValue("@AccountId", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@AccountType", ClientAccountType)
                    .Parameters.AddWithValue("@AccountId", ClientAccountId)
                End If
                ' The null rules differ by column. Subtotal and total become null only when
                ' negative, so 0 is stored. Discount, tax, shipping and cess become null at zero
                ' or below. Round-off is null only at exactly zero, so a negative adjustment such
                ' as -0.40 is kept.
                If SubTotalAmount < 0.0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", SubTotalAmount)
                End If
                If DiscountAmount <= 0.00 Then
                    .Parameters.AddWithValue("@DiscountAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DiscountAmt", DiscountAmount)
                End If
                If CgstAmount <= 0.00 Then
                    .Parameters.AddWithValue("@CgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CgstAmt", CgstAmount)
                End If
                If SgstAmount <= 0.00 Then
                    .Parameters.AddWithValue("@SgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SgstAmt", SgstAmount)
                End If
                If IgstAmount <= 0.00 Then
                    .Parameters.AddWithValue("@IgstAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@IgstAmt", IgstAmount)
                End If
                If RoundOffAmt = 0.00 Then
                    .Parameters.AddWithValue("@RoundOff", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RoundOff", RoundOffAmt)
                End If
                If ShippingAmount <= 0.00 Then
                    .Parameters.AddWithValue("@ShippingAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@ShippingAmt", ShippingAmount)
                End If
                If InvoiceAmount < 0.0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", InvoiceAmount)
                End If


                If CessAmount <= 0.00 Then
                    .Parameters.AddWithValue("@CessAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@CessAmt", CessAmount)
                End If
                ' ShippingCessRate always has a value here, because an empty one was replaced by
                ' the default earlier.
                .Parameters.AddWithValue("@ShippingCessRate", ShippingCessRate)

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

                If DocReference = String.Empty Then
                    .Parameters.AddWithValue("@DocReference", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocReference", DocReference)
                End If
                If DocReferenceNo = String.Empty Then
                    .Parameters.AddWithValue("@DocReferenceNo", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocReferenceNo", DocReferenceNo)
                End If

                If ShippingTaxRate <> String.Empty Then
                    .Parameters.AddWithValue("@ShippingTaxRate", ShippingTaxRate)
                Else
                    .Parameters.AddWithValue("@ShippingTaxRate", DBNull.Value)
                End If

                If DocId <> String.Empty Then
                    .Parameters.AddWithValue("@DocLinkType", DocId)
                Else
                    .Parameters.AddWithValue("@DocLinkType", DBNull.Value)
                End If
                If DocTranId <> String.Empty Then
                    .Parameters.AddWithValue("@DocLinkId", DocTranId)
                Else
                    .Parameters.AddWithValue("@DocLinkId", DBNull.Value)
                End If

                .Parameters.AddWithValue("@DocTaxMethod", gRoundOffMode.ToString)

                .Parameters.AddWithValue("@StockTrackerId", StockTrackId)

                ' The header is credited to 'SYSTEM', while the stock and account rows below use
                ' Defaults.CompanyName.
                .Parameters.AddWithValue("@CreatedBy", "SYSTEM")
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                .Parameters.AddWithValue("@ShowStatus", True)

            End With

            Try
                sqlCmd.ExecuteNonQuery()

                ' @@IDENTITY is read on the same command, connection and transaction right after
                ' the insert, giving the new invoice's Id. A failure in either call rolls back.
                sqlCmd.CommandText = "Select @@IDENTITY"
                gQuotationRegisterID = Convert.ToInt32(sqlCmd.ExecuteScalar)
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 5 RB")
                    Exit Sub
                End Try
                If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5")
                Exit Sub
            End Try
        End Using

        Dim PointsEarned As Decimal = 0.00

        ' Points are recorded only when rewards are enabled and the client has an account, and
        ' only when the amount earns more than 0. With RewardGenerateAmount 100 and
        ' RewardGeneratePoint 2, a total of 2,500 earns 50 points, dated RecurringDate.
        If DashboardForm.RewardPointsEnabled AndAlso ClientAccountId <> String.Empty Then
            PointsEarned = CDec(CalculatePointsEarned(InvoiceAmount))
            If PointsEarned > 0.00 Then
                sqlStr = String.Empty
                sqlStr += "INSERT INTO PointsEarned (TranDate, InvoiceNo, DocTranId, TranType, ClientID, InvoiceAmt, PointsEarned, ExpiringOn) "
                sqlStr += "VALUES (@TranDate, @InvoiceNo, @DocTranId, @TranType, @ClientID, @InvoiceAmt, @PointsEarned, @ExpiringOn)"

                Using sqlCmd As New SqlServerCe.SqlCeCommand()
                    With sqlCmd
                        .Transaction = sqlTrans
                        .Connection = sqlcn
                        .CommandType = CommandType.Text
                        .CommandText = sqlStr
                        .Parameters.AddWithValue("@DocTranId", gQuotationRegisterID)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = RecurringDate.Date
                        .Parameters.AddWithValue("@TranType", "SALE")
                        .Parameters.AddWithValue("@InvoiceNo", InvoiceNo)
                        .Parameters.AddWithValue("@ClientId", ClientAccountId)
                        .Parameters.AddWithValue("@InvoiceAmt", InvoiceAmount)
                        .Parameters.AddWithValue("@PointsEarned", PointsEarned)
                        ' With RewardExpirePeriod 90, the points expire 90 days after the
                        ' recurrence date. A value of 0 or an empty value leaves ExpiringOn null,
                        ' which GetRewardPointBalance never counts as expired.
                        If Val(gRewardExpirePeriod) > 0 Then
                            .Parameters.Add("@ExpiringOn", SqlDbType.DateTime).Value = RecurringDate.Date.AddDays(Val(gRewardExpirePeriod))
                        Else
                            .Parameters.AddWithValue("@ExpiringOn", DBNull.Value)
                        End If
                    End With
                    Try
                        sqlCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTrans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 5.1 RB")
                            Exit Sub
                        End Try
                        If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 5.1")
                        Exit Sub
                    End Try
                End Using
            End If
        End If

        ' Deleted lines are excluded, and ordering by Id keeps the quotation's line order. This
        ' table is walked twice: first for invoice lines, then for stock entries.
        sqlStr = "SELECT * from QuotationParticulars where QuotTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim dtQuotParticulars As New DataTable
        Using sqlCmd As New SqlServerCe.SqlCeCommand(sqlStr, sqlcn)
            sqlCmd.Transaction = sqlTrans
            sqlCmd.Parameters.AddWithValue("@Id", QuotationId)
            Using sqlDa As New SqlServerCe.SqlCeDataAdapter(sqlCmd)
                sqlDa.Fill(dtQuotParticulars)
            End Using
        End Using

        Dim ItemSerialNo As String = String.Empty
        Dim ItemId As String = String.Empty
        Dim ItemName As String = String.Empty
        Dim ModelNo As String = String.Empty
        Dim ItemUnit As String = String.Empty
        Dim ItemQty As String = String.Empty
        Dim UiUoM As String = String.Empty
        Dim UiQty As String = String.Empty
        Dim SalePrice As String = String.Empty
        Dim Discount As String = String.Empty
        Dim Amount As String = String.Empty
        Dim CgstRate As String = String.Empty
        Dim SgstRate As String = String.Empty
        Dim Igst As String = String.Empty
        Dim PartDescription As String = String.Empty
        Dim MRP As String = String.Empty
        Dim ExpiryDate As String = String.Empty
        Dim cess As String = String.Empty

        sqlStr = String.Empty

        sqlStr += "INSERT INTO SaleInvoiceParticulars (InvTranId, InvoiceNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, StockTrackerId, IsIGSTInvoice, MRP, CessRate, Warranty, WarrantyType, WarrantyExpiry, UIUoM, UIQty) "
        sqlStr += "VALUES (@InvTranId, @InvoiceNo, @ItemSerialNo, @ItemId, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @StockTrackerId, @IsIGSTInvoice, @MRP, @CessRate, @Warranty, @WarrantyType, @WarrantyExpiry, @UIUoM, @UIQty)"

        For Each Dr As DataRow In dtQuotParticulars.Rows

            ItemSerialNo = Dr!ItemSerialNo.ToString      'S.No.
            ItemId = Dr!ItemId.ToString
            ItemName = Dr!ItemName.ToString

            ModelNo = AppUtilities.GetProductPrintName(Dr!ItemId.ToString)
            Dim HSNCode As String = AppUtilities.GetProductHsn(Dr!ItemId.ToString)

            Dim sWarrVal As String = String.Empty
            Dim sWarrType As String = String.Empty
            Dim sWarrExpiry As Date
            ' Warranty details are copied only when Defaults.ShowQrCode is on. The expiry is
            ' computed from the recurrence date and stays unset when the product has no warranty
            ' value.
            If Defaults.ShowQrCode Then
                Dim arrWarranty() As String = AppUtilities.GetProductWarranty(Dr!ItemId.ToString)
                sWarrVal = arrWarranty(0)
                sWarrType = arrWarranty(1)
                If sWarrVal <> String.Empty Then
                    sWarrExpiry = AppUtilities.GetWarrantyExpiryDate(Dr!ItemId.ToString, RecurringDate.Date)
                End If
            End If

            If TranType = "Bill of Supply" Then
                If Defaults.InvoiceTemplate.Contains("A4") OrElse Defaults.InvoiceTemplate.Contains("A5") Then
                    ModelNo = ModelNo & " (HSN:" & HSNCode & ")"
                End If
            End If

            ItemUnit = Dr!Unit.ToString
            ItemQty = Dr!Qty.ToString
            Discount = Dr!Discount.ToString
            SalePrice = Dr!SalePrice.ToString
            Amount = Dr!Amount.ToString
            PartDescription = Dr!Description.ToString
            MRP = Dr!MRP.ToString
            ExpiryDate = String.Empty

            UiUoM = Dr!UIUoM.ToString
            UiQty = Dr!UIQty.ToString

            ' Lines saved without a display unit or quantity fall back to the stock unit and
            ' quantity.
            If UiUoM = String.Empty Then UiUoM = ItemUnit
            If UiQty = String.Empty Then UiQty = ItemQty

            ' Per-line tax rates are copied only for GST invoices with DocTaxMethod 0 or 1. In
            ' every other case the rate parameters get DBNull's string form in place of the
            ' quotation's rates.
            If TranType = "GST" Then
                If gRoundOffMode = 1 OrElse gRoundOffMode = 0 Then
                    CgstRate = Dr!CgstRate.ToString
                    SgstRate = Dr!SgstRate.ToString
                    Igst = Dr!IgstRate.ToString
                    cess = Dr!CessRate.ToString
                Else
                    CgstRate = DBNull.Value.ToString
                    SgstRate = DBNull.Value.ToString
                    Igst = DBNull.Value.ToString
                    cess = DBNull.Value.ToString
                End If
            Else
                CgstRate = DBNull.Value.ToString
                SgstRate = DBNull.Value.ToString
                Igst = DBNull.Value.ToString
                cess = DBNull.Value.ToString
            End If


            Using sqlCmd As New SqlServerCe.SqlCeCommand()
                With sqlCmd
                    .Transaction = sqlTrans
                    .Connection = sqlcn
                    .CommandType = CommandType.Text
                    .CommandText = sqlStr
                    .Parameters.AddWithValue("@InvTranId", gQuotationRegisterID)
                    .Parameters.AddWithValue("@InvoiceNo", InvoiceNo)
                    .Parameters.AddWithValue("@ItemSerialNo", ItemSerialNo)
                    .Parameters.AddWithValue("@ItemId", ItemId)
                    .Parameters.AddWithValue("@ItemName", ItemName)
                    .Parameters.AddWithValue("@Qty", ItemQty)
                    .Parameters.AddWithValue("@Unit", ItemUnit)
                    .Parameters.AddWithValue("@SalePrice", SalePrice)
                    .Parameters.AddWithValue("@UIQty", UiQty)
                    .Parameters.AddWithValue("@UIUoM", UiUoM)
                    ' MRP is stored as null when it is empty or parses to 0.
                    If Val(MRP) = 0 OrElse MRP = "" Then .Parameters.AddWithValue("@MRP", DBNull.Value) Else .Parameters.AddWithValue("@MRP", MRP)

                    If ExpiryDate = String.Empty Then
                        .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                    Else
                        .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(ExpiryDate)
                    End If

                    If sWarrVal = String.Empty Then
                        .Parameters.AddWithValue("@Warranty", DBNull.Value)
                        .Parameters.AddWithValue("@WarrantyType", DBNull.Value)
                        .Parameters.AddWithValue("@WarrantyExpiry", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@Warranty", sWarrVal)
                        .Parameters.AddWithValue("@WarrantyType", sWarrType)
                        .Parameters.AddWithValue("@WarrantyExpiry", SqlDbType.DateTime).Value = sWarrExpiry
                    End If

                    .Parameters.AddWithValue("@Discount", Discount)
                    .Parameters.AddWithValue("@Amount", Amount)
                    .Parameters.AddWithValue("@CGSTRate", CgstRate)
                    .Parameters.AddWithValue("@SGSTRate", SgstRate)
                    .Parameters.AddWithValue("@IGSTRate", Igst)
                    .Parameters.AddWithValue("@CessRate", cess)
                    .Parameters.AddWithValue("@Description", PartDescription)

                    .Parameters.AddWithValue("@StockTrackerId", StockTrackId)
                    .Parameters.AddWithValue("@IsIGSTInvoice", IsIGSTInvoice)

                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                End With
                ' A failed line insert rolls back the whole invoice, including the header and
                ' sequence updates already made.
                Try
                    sqlCmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 10 RB")
                    End Try
                    If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 10")
                    Exit Sub
                End Try
            End Using
        Next

        ' SaleInvoiceSubTotals ----
        sqlStr = "SELECT * from QuotationSubTotals where QuotationTranId = @Id Order By Id ASC"
        Dim dtParticularsSubTotals As New DataTable
        Using sqlCmd As New SqlServerCe.SqlCeCommand(sqlStr, sqlcn)
            sqlCmd.Transaction = sqlTrans
            sqlCmd.Parameters.AddWithValue("@Id", QuotationId)
            Using sqlDa As New SqlServerCe.SqlCeDataAdapter(sqlCmd)
                sqlDa.Fill(dtParticularsSubTotals)
            End Using
        End Using

        sqlStr = String.Empty

        sqlStr += "INSERT INTO SaleInvoiceSubTotals (InvoiceTranId, InvoiceNo, TotalName, TotalAmount) "
        sqlStr += "VALUES (@InvoiceTranId, @InvoiceNo, @TotalName, @TotalAmount)"

        ' Each quotation subtotal row is copied under the new invoice id and number, with its name
        ' and amount passed through as text.
        For Each Dr As DataRow In dtParticularsSubTotals.Rows

            Using sqlCmd As New SqlServerCe.SqlCeCommand()
                With sqlCmd
                    .Transaction = sqlTrans
                    .Connection = sqlcn
                    .CommandType = CommandType.Text
                    .CommandText = sqlStr
                    .Parameters.AddWithValue("@InvoiceTranId", gQuotationRegisterID)
                    .Parameters.AddWithValue("@InvoiceNo", InvoiceNo)
                    .Parameters.AddWithValue("@TotalName", Dr!TotalName.ToString)
                    .Parameters.AddWithValue("@TotalAmount", Dr!TotalAmount.ToString)
                    Try
                        sqlCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTrans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 14 RB")
                        End Try
                        If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 14")
                        Exit Sub
                    End Try
                End With
            End Using
        Next

        ' This text, for example 'GST Sale (Invoice No.: INV-12)', describes both the stock and
        ' account entries below; the PartDescription variable is reused to hold it.
        PartDescription = String.Format("{0} Sale (Invoice No.: {1})", TranType, InvoiceNo)

        sqlStr = String.Empty

        sqlStr += "INSERT INTO ItemRegister (Type, TranId, TranType, TranDate, ItemId, Description, DrQty, StockTrackerId, CreatedBy, CreatedOn) "
        sqlStr += "VALUES (@Type, @TranId, @TranType, @TranDate, @ItemId, @Description, @DrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"

        ' This second pass over the same quotation lines records each item's quantity as a debit
        ' in ItemRegister, tagged with the shared StockTrackerId.
        For Each Dr As DataRow In dtQuotParticulars.Rows
            ItemId = Dr!ItemId.ToString
            ItemQty = Dr!Qty.ToString

            Using sqlCmd As New SqlServerCe.SqlCeCommand()
                With sqlCmd
                    .Transaction = sqlTrans
                    .Connection = sqlcn
                    .CommandType = CommandType.Text
                    .CommandText = sqlStr
                    .Parameters.AddWithValue("@Type", "SALE")
                    .Parameters.AddWithValue("@TranId", gQuotationRegisterID)
                    .Parameters.AddWithValue("@TranType", TranType)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = RecurringDate.Date
                    .Parameters.AddWithValue("@ItemId", ItemId)
                    .Parameters.AddWithValue("@Description", PartDescription)
                    .Parameters.AddWithValue("@DrQty", ItemQty)
                    .Parameters.AddWithValue("@StockTrackerId", StockTrackId)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        sqlCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTrans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 17 RB")
                            Exit Sub
                        End Try
                        If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 17")
                        Exit Sub
                    End Try
                End With
            End Using
        Next

        sqlStr = String.Empty

        ' Only account clients get a ledger entry, and it debits the full invoice total.
        If ClientAccountId <> String.Empty Then
            sqlStr += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            sqlStr += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

            Using sqlCmd As New SqlServerCe.SqlCeCommand()
                With sqlCmd
                    .Transaction = sqlTrans
                    .Connection = sqlcn
                    .CommandType = CommandType.Text
                    .CommandText = sqlStr

                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    .Parameters.AddWithValue("@AccountId", ClientAccountId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = RecurringDate.Date
                    .Parameters.AddWithValue("@Description", PartDescription)
                    .Parameters.AddWithValue("@DrAmt", InvoiceAmount)

                    .Parameters.AddWithValue("@TranType", "Sale")
                    .Parameters.AddWithValue("@TranId", gQuotationRegisterID.ToString)

                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    Try
                        sqlCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTrans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 20 RB")
                        End Try
                        If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 20")
                        Exit Sub
                    End Try
                End With
            End Using
        End If

        ' The next due date depends on DueType. Any other DueType leaves RecurringDate unchanged,
        ' so the expiry and cycle checks below use the date just invoiced, and that same date is
        ' written back.
        Select Case DueType

            Case "After Every Days"

                ' Example: a RecurringDate on the 10th with DueFreq 15 becomes the 25th of the
                ' same month.
                RecurringDate = RecurringDate.AddDays(Val(DueFreq))

            ' The next date is the following month on day DueFreq, built as an "MM/dd/yyyy" string
            ' with zero padding. Example: DueFreq 5 with the next month March gives "03/05/yyyy".
            ' A DueFreq past the month's last day gives that last day.
            Case "On Selected Day"
                ' Days below 10 are padded with a leading zero. No clamp is needed, because every
                ' month has at least nine days.
                If (Val(DueFreq)) < 10 Then

                    RecurringDate = RecurringDate.AddMonths(1)
                    If RecurringDate.Month < 10 Then
                        RecurringDate = Date.ParseExact("0" & RecurringDate.Month & "/0" & Val(DueFreq) & "/" & RecurringDate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        RecurringDate = Date.ParseExact(RecurringDate.Month & "/0" & Val(DueFreq) & "/" & RecurringDate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If

                Else

                    RecurringDate = RecurringDate.AddMonths(1)
                    If RecurringDate.Month < 10 Then
                        RecurringDate = Date.ParseExact("0" & RecurringDate.Month & "/" & Math.Min(Val(DueFreq), Date.DaysInMonth(RecurringDate.Year, RecurringDate.Month)) & "/" & RecurringDate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        RecurringDate = Date.ParseExact(RecurringDate.Month & "/" & Math.Min(Val(DueFreq), Date.DaysInMonth(RecurringDate.Year, RecurringDate.Month)) & "/" & RecurringDate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If

                End If

        End Select


        ' The quotation ends when the new date passes a set expiry date, or when the
        ' completed-cycle count reaches its limit.
        Dim IsExpire As Boolean = False
        If RecurringExpirySet Then
            If RecurringDate > RecurringExpiryDate Then
                IsExpire = True
            End If
        End If

        ' Cycle counting applies only when RecurringCycle is set. The completed count is increased
        ' for this invoice and then compared. With a limit of 3 and 2 done, the count becomes 3
        ' and 3 <= 3 ends the quotation. A limit of 1 ends only when the count exceeds 1: the
        ' first run gives 1 and continues, and the next gives 2 and ends.
        Dim RecurringCycleCompletedInt As Integer = 0
        If Not String.IsNullOrEmpty(RecurringCycle) Then
            If Not String.IsNullOrEmpty(RecurringCycleCompleted) Then RecurringCycleCompletedInt = CInt(Val(RecurringCycleCompleted))
            RecurringCycleCompletedInt = RecurringCycleCompletedInt + 1
            If Val(RecurringCycle) = 1 Then
                If Val(RecurringCycle) < RecurringCycleCompletedInt Then
                    IsExpire = True
                End If
            Else  'RecurringCycle <> 1
                If Val(RecurringCycle) <= RecurringCycleCompletedInt Then
                    IsExpire = True
                End If
            End If
        End If

        ' On expiry only isRecurring is cleared and RecurringDate is left as it was, which removes
        ' the quotation from future selections; otherwise the new date is stored. The completed
        ' count is saved in both cases, inside the same transaction.
        If IsExpire Then
            sqlStr = "UPDATE QuotationRegister SET isRecurring = @isRecurring, RecurringCycleCompleted = @RecurringCycleCompleted WHERE ID = @Id"
        Else
            sqlStr = "UPDATE QuotationRegister SET RecurringDate = @RecurringDate, RecurringCycleCompleted = @RecurringCycleCompleted WHERE ID = @Id"
        End If

        Using sqlCmd As New SqlServerCe.SqlCeCommand()
            With sqlCmd
                .Transaction = sqlTrans
                .Connection = sqlcn
                .CommandType = CommandType.Text
                .CommandText = sqlStr
                .Parameters.AddWithValue("@Id", QuotationId)
                .Parameters.AddWithValue("@isRecurring", False)
                .Parameters.AddWithValue("@RecurringCycleCompleted", RecurringCycleCompletedInt)
                .Parameters.Add("@RecurringDate", SqlDbType.DateTime).Value = RecurringDate.Date
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 20 RB")
                    End Try
                    If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 20")
                    Exit Sub
                End Try
            End With
        End Using

        ' Every recurring invoice starts as 'UNPAID', set by a separate update on the new row's id
        ' before commit.
        Dim strStatus As String = "UNPAID"

        sqlStr = String.Empty
        sqlStr += "Update SaleInvoices set Status = @Status where Id = @Id"
        Using sqlCmd As New SqlServerCe.SqlCeCommand()
            With sqlCmd
                .Transaction = sqlTrans
                .Connection = sqlcn
                .CommandType = CommandType.Text
                .CommandText = sqlStr
                .Parameters.AddWithValue("@Status", strStatus)
                .Parameters.AddWithValue("@Id", gQuotationRegisterID)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Invoice Save 33 RB")
                        Exit Sub
                    End Try
                    If sqlcn.State = ConnectionState.Open Then sqlcn.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 33")
                    Exit Sub
                End Try
            End With
        End Using

        ' CommitMode.Immediate flushes the changes to the database file before returning.
        ' Notifications are sent only after this point, so a rolled-back invoice never triggers
        ' one.
        sqlTrans.Commit(SqlServerCe.CommitMode.Immediate)

        If sqlcn.State = ConnectionState.Open Then sqlcn.Close()

        ' SMS goes out only when a mobile number is present, its numeric value is at least
        ' 6000000000, SMS is enabled and the application is licensed. The invoice message also
        ' requires the 'Invoice Generated' event to be set to auto-send.
        If pMobileNo <> "" And Val(pMobileNo) >= 6000000000 AndAlso DashboardForm.SmsEnabled AndAlso DashboardForm.IsLicensed Then
            If BillingData.IsSmsAutoSend("Invoice Generated") Then

                Dim AmountText As String = "Rs " & AppUtilities.FormatAmount(InvoiceAmount) & "/-"
                ' Account clients get a message that includes their balance, formatted with two
                ' decimals in the en-IN culture; that balance is fetched on the new thread.
                If ClientAccountId <> String.Empty Then
                    Dim th As Thread
                    th = New Thread(Sub() SmsService.ProcessSmsEvent(Defaults.VendorCode, "Invoice Generated", pMobileNo, ClientName, AmountText, "", "CLIENT", ClientId, InvoiceNo, BillingData.GetAccountBalance(ClientId, "CLIENT").ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), String.Empty, String.Empty))
                    th.Start()
                Else
                    'Invoice Sending to Non account client
                    If ClientName = "Cash" OrElse ClientName = "CASH" Then ClientName = "Sir/Madam"
                    Dim th As Thread
                    th = New Thread(Sub() SmsService.ProcessSmsEvent(Defaults.VendorCode, "Invoice Generated", pMobileNo, ClientName, AmountText, "", "", "", InvoiceNo, String.Empty, String.Empty, String.Empty))
                    th.Start()
                End If
            End If
            ' This check sits inside the SMS conditions, so no reward message is sent when SMS is
            ' off. RewardBalance is computed on this thread before the new thread starts,
            ' reopening the shared connection that was closed above.
            If DashboardForm.RewardPointsEnabled AndAlso ClientAccountId <> String.Empty AndAlso ClientId <> String.Empty AndAlso PointsEarned > 0.00 Then
                Dim RewardBalance As Decimal = GetRewardPointBalance(ClientId)
                Dim th As Thread
                th = New Thread(Sub() SmsService.ProcessSmsEvent(Defaults.VendorCode, "Reward Point Earned", pMobileNo, ClientName, String.Empty, "", "", "", String.Empty, String.Empty, PointsEarned.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")), RewardBalance.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))))
                th.Start()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Returns a client's usable reward points: earned minus redeemed, less points judged expired,
    ''' plus draft points for the tracked client, less the minimum-balance setting, and never below
    ''' 0. It opens the shared connection, so it must be called only while that connection is
    ''' closed.
    ''' </summary>
    Public Function GetRewardPointBalance(ByVal ClientId As String) As Decimal

        Dim dblBalPoints As Decimal = 0.00
        Dim dblPointsEarned As Decimal = 0.00
        Dim dblExpiringPoints As Decimal = 0.00
        Dim dblRedeemedPoints As Decimal = 0.00

        sqlcn.Open()

        Dim sqlStr As String = "Select Sum(PointsEarned) as Expr1 from PointsEarned WHERE ClientId = @ClientId"
        Dim sqlCmd1 As New SqlServerCe.SqlCeCommand(sqlStr, sqlcn)
        sqlCmd1.Parameters.AddWithValue("@ClientId", ClientId)
        Dim sqlRd As SqlServerCe.SqlCeDataReader
        sqlRd = sqlCmd1.ExecuteReader
        If sqlRd.Read Then
            If Not IsDBNull(sqlRd.Item("Expr1")) Then
                dblPointsEarned = Val(sqlRd.Item("Expr1"))
            End If
        End If
        sqlRd.Close()

        ' This sum serves only as a test. If nothing has expired by today, the balance is earned
        ' minus redeemed; otherwise the expired part is worked out row by row below.
        sqlStr = "Select Sum(PointsEarned) as Expr1 from PointsEarned WHERE ClientId = @ClientId and ExpiringOn <= @ExpiryDate"
        Dim sqlCmd2 As New SqlServerCe.SqlCeCommand(sqlStr, sqlcn)
        sqlCmd2.Parameters.AddWithValue("@ClientId", ClientId)
        sqlCmd2.Parameters.AddWithValue("@ExpiryDate", Now.Date)
        sqlRd = sqlCmd2.ExecuteReader
        If sqlRd.Read Then
            If Not IsDBNull(sqlRd.Item("Expr1")) Then
                dblExpiringPoints = Val(sqlRd.Item("Expr1"))
            End If
        End If
        sqlRd.Close()

        ' Redeemed points are summed from SpentPoints without regard to date.
        sqlStr = "Select Sum(PointsUsed) as Expr1 from SpentPoints WHERE ClientId = @ClientId"
        Dim sqlCmd As New SqlServerCe.SqlCeCommand(sqlStr, sqlcn)
        sqlCmd.Parameters.AddWithValue("@ClientId", ClientId)
        sqlRd = sqlCmd.ExecuteReader
        If sqlRd.Read Then
            If Not IsDBNull(sqlRd.Item("Expr1")) Then
                dblRedeemedPoints = Val(sqlRd.Item("Expr1"))
            End If
        End If
        sqlRd.Close()

        If dblExpiringPoints <= 0.00 Then
            dblBalPoints = dblPointsEarned - dblRedeemedPoints
        Else
            If dblPointsEarned > 0.00 Then
                dblBalPoints = dblPointsEarned - dblRedeemedPoints
                If dblBalPoints > 0.00 Then
                    Dim dtRewardPoints As New DataTable
                    ' Only 'SALE' rows are walked, newest first, on a separate short-lived
                    ' connection.
                    sqlStr = "Select PointsEarned, ExpiringOn from PointsEarned WHERE TranType = 'SALE' and ClientId = @ClientId Order By Id Desc"
                    Using sqlcn1 As New SqlServerCe.SqlCeConnection(ConString)
                        Using sqlCmd3 As New SqlServerCe.SqlCeCommand(sqlStr, sqlcn1)
                            sqlCmd3.Parameters.AddWithValue("@ClientId", ClientId)
                            Using sqlDa3 As New SqlServerCe.SqlCeDataAdapter(sqlCmd3)
                                dtRewardPoints = New DataTable
                                sqlDa3.Fill(dtRewardPoints)
                            End Using
                        End Using
                    End Using
                    If dtRewardPoints.Rows.Count <= 0 Then
                        dblBalPoints = 0.00
                    Else
                        ' The remaining balance is matched against the newest rows first, as if
                        ' redemptions used up the oldest points, and a row counts as expired only
                        ' for the part still in the balance. Example: earned 100, 100, 100 (newest
                        ' first, older two expired), redeemed 150, so the balance is 150. The
                        ' first row leaves 50; the second is larger than 50, so only 50 counts as
                        ' expired, giving 100.
                        Dim dblBalRewardPoints As Decimal = dblPointsEarned - dblRedeemedPoints
                        dblExpiringPoints = 0.00
                        For Each Dr As DataRow In dtRewardPoints.Rows
                            If Val(Dr!PointsEarned) > dblBalRewardPoints Then
                                If Dr!ExpiringOn IsNot DBNull.Value Then
                                    ' Expiry here is compared with the current time, while the
                                    ' earlier sum compared ExpiringOn with today's date.
                                    If Dr!ExpiringOn < Now Then
                                        dblExpiringPoints = dblExpiringPoints + dblBalRewardPoints
                                        Exit For
                                    End If
                                End If
                            Else
                                If Dr!ExpiringOn IsNot DBNull.Value Then
                                    If Dr!ExpiringOn < Now Then
                                        dblExpiringPoints = dblExpiringPoints + Val(Dr!PointsEarned)
                                    End If
                                End If
                            End If
                            dblBalRewardPoints = dblBalRewardPoints - Val(Dr!PointsEarned)
                            If dblBalRewardPoints <= 0 Then Exit For
                        Next
                        dblBalPoints = dblPointsEarned - dblRedeemedPoints
                        dblBalPoints = dblBalPoints - dblExpiringPoints
                        If dblBalPoints < 0.00 Then dblBalPoints = 0.00
                    End If
                Else
                    dblBalPoints = 0.00
                End If
            Else
                dblBalPoints = 0.00
            End If
        End If
        sqlcn.Close()

        ' Draft points are added only for the client stored in gRewardPoint_ClientId.
        If gRewardPoint_ClientId = ClientId Then dblBalPoints = dblBalPoints + Val(gRewardPoint_DraftInvPoints)

        ' RewardMinPointBalance is held back. A balance of 120 with a minimum of 50 returns 70,
        ' and a minimum above the balance returns 0.
        dblBalPoints = dblBalPoints - Val(gRewardMinPointBalance)

        If dblBalPoints < 0.00 Then dblBalPoints = 0.00

        Return dblBalPoints


    End Function

    ''' <summary>
    ''' Computes the points for an amount from the settings GetPointsSettings loaded and returns
    ''' them as text. Amounts below RewardMinInvValue, or an empty or zero RewardGenerateAmount,
    ''' earn '0'. Points are amount divided by RewardGenerateAmount times RewardGeneratePoint,
    ''' capped by RewardMaxPointsPerInvoice when it is positive. Example: 2,500 with 100 and 2 gives
    ''' 50, and a cap of 40 gives 40.
    ''' </summary>
    Public Function CalculatePointsEarned(TranAmount As Decimal) As String

        Dim RewardPoints As String = "0"

        If TranAmount >= Val(gRewardMinInvValue) AndAlso Val(gRewardGenerateAmount) <> 0 Then

            Dim tempRewardPoint As Decimal = TranAmount / Val(gRewardGenerateAmount)
            tempRewardPoint = tempRewardPoint * Val(gRewardGeneratePoint)

            If Val(gRewardMaxPointsPerInvoice) > 0 Then
                If tempRewardPoint > Val(gRewardMaxPointsPerInvoice) Then
                    tempRewardPoint = Val(gRewardMaxPointsPerInvoice)
                End If
            End If

            ' With round-off on, the points are truncated to a whole number, so 12.7 gives 12.
            ' Otherwise they are rounded to two decimals with banker's rounding, so 12.345 gives
            ' 12.34.
            If gRewardPointRoundOff = True Then
                RewardPoints = Decimal.ToInt32(tempRewardPoint)
            Else
                RewardPoints = Math.Round(tempRewardPoint, 2)
            End If
        End If

        Return RewardPoints


    End Function
    'Recurring invoice code end

    Private Sub GetPointsSettings()

        Dim StrGetQuery As String = String.Empty
        ' Reads the single AppSettings row of reward and redeem settings into the module fields on
        ' the shared connection, which must be closed on entry and is closed again on exit. If
        ' there is no row, every field keeps its previous value.
        sqlcn.Open()
        StrGetQuery = "Select RewardGeneratePoint, RewardGenerateAmount, RewardMinInvValue, RewardMaxPointsPerInvoice, RewardPointRoundOff, RewardExpirePeriod, RedeemPointValue, RedeemMaxPointPerInvoice, RedeemMinPointPerInvoice, RewardMinPointBalance from AppSettings"
        Dim cmd As New SqlServerCe.SqlCeCommand(StrGetQuery, sqlcn)
        Dim sqlRd As SqlServerCe.SqlCeDataReader
        sqlRd = cmd.ExecuteReader
        If sqlRd.Read Then

            If Not IsDBNull(sqlRd.Item("RewardGeneratePoint")) Then gRewardGeneratePoint = sqlRd.Item("RewardGeneratePoint").ToString
            If Not IsDBNull(sqlRd.Item("RewardGenerateAmount")) Then gRewardGenerateAmount = sqlRd.Item("RewardGenerateAmount").ToString

            If Not IsDBNull(sqlRd.Item("RewardMinInvValue")) Then gRewardMinInvValue = sqlRd.Item("RewardMinInvValue").ToString
            If Not IsDBNull(sqlRd.Item("RewardMaxPointsPerInvoice")) Then gRewardMaxPointsPerInvoice = sqlRd.Item("RewardMaxPointsPerInvoice").ToString

            If Not IsDBNull(sqlRd.Item("RewardPointRoundOff")) Then
                If CBool(sqlRd.Item("RewardPointRoundOff")) = True Then gRewardPointRoundOff = True Else gRewardPointRoundOff = False
            Else
                gRewardPointRoundOff = False
            End If

            If Not IsDBNull(sqlRd.Item("RewardExpirePeriod")) Then gRewardExpirePeriod = sqlRd.Item("RewardExpirePeriod").ToString

            'this code for redeem point
            If Not IsDBNull(sqlRd.Item("RedeemPointValue")) Then gRedeemPointValue = sqlRd.Item("RedeemPointValue").ToString
            If Not IsDBNull(sqlRd.Item("RedeemMaxPointPerInvoice")) Then gRedeemMaxPointPerInvoice = sqlRd.Item("RedeemMaxPointPerInvoice").ToString
            If Not IsDBNull(sqlRd.Item("RedeemMinPointPerInvoice")) Then gRedeemMinPointPerInvoice = sqlRd.Item("RedeemMinPointPerInvoice").ToString
            If Not IsDBNull(sqlRd.Item("RewardMinPointBalance")) Then gRewardMinPointBalance = sqlRd.Item("RewardMinPointBalance").ToString

        End If
        sqlRd.Close()
        sqlcn.Close()


    End Sub

End Module
