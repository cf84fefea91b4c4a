' Composes, sends, queues and deduplicates SMS notifications for business events, using a local
' SQL Server CE database for settings, templates and queues. ProcessSmsEvent is the entry point
' and takes one of two paths depending on appVersion. One path maps a display event name to a
' dotted event key, picks a built-in template through GetMessageTemplate, fills its PascalCase
' tokens and posts JSON to a fixed HTTPS endpoint. The other path reads a stored format and a DLT
' id, fills its lowercase tokens, skips duplicates, calls a configurable URL, and falls back to
' the SMSQueue table when sending fails. The query methods share the module-level connection,
' while QueueSms and IsDuplicateSms open their own.
#Region "Imports"

Imports System.IO.Ports
Imports Newtonsoft.Json
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Data.SqlServerCe
#End Region

Module SmsService
    ''' <summary>
    ''' Shared by LoadEventFlags, GetMessageFormat, GetMessageTemplate and GetDltTemplateId. Each of
    ''' them opens it on first use if it is Closed and then leaves it open for later calls.
    ''' </summary>
    Private conn As New SqlCeConnection(BillingData.GetConnectionString())
    ''' <summary>
    ''' Per-event switches for the SMS channel, set from CommConfig rows by LoadEventFlags. Any
    ''' event without a row keeps its previous value, which is False until that method has run.
    ''' </summary>
    Friend InvoiceGeneratedEnabled As Boolean = False
    Friend InvoiceDueEnabled As Boolean = False
    Friend LedgerBalanceEnabled As Boolean = False
    Friend SalaryGeneratedEnabled As Boolean = False
    Friend DeliveryNoteEnabled As Boolean = False
    Friend SaleOrderEnabled As Boolean = False
    Friend RewardPointEnabled As Boolean = False
    Friend AnniversaryWishEnabled As Boolean = False
    Friend BirthdayWishEnabled As Boolean = False
    Friend ProformaEnabled As Boolean = False
    Friend QuotationEnabled As Boolean = False
    Friend StaffRegistrationEnabled As Boolean = False
    Friend PaymentReceivedEnabled As Boolean = False

    ''' <summary>
    ''' Built-in message bodies used by GetMessageTemplate. Their brace tokens are case-sensitive
    ''' and are filled only by ReplaceInvoiceTokens, never by ReplaceTemplateTokens, which looks for
    ''' lowercase tokens.
    ''' </summary>
    Friend InvoiceGeneratedTemplate As String = "Invoice of {InvoiceAmount} generated successfully. Please pay the due amount and ignore if paid." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Pwd By Weltazo"
    Friend InvoiceGeneratedLongTemplate As String = "Dear customer," + Environment.NewLine + "We've created the invoice ({InvoiceNumber} {InvoiceAmount}) for you. Please pay the due amount. If already paid ignore this message. It's a pleasure to do business with you." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered By Weltazo"
    Friend LedgerBalanceTemplate As String = "Hi," + Environment.NewLine + "Your current outstanding balance is {LedgerBalance}. Please pay at the earliest." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered By Weltazo"
    Friend LedgerBalanceLongTemplate As String = "Dear customer," + Environment.NewLine + "This is a friendly reminder about your current outstanding balance after deducting the available credits." + Environment.NewLine + "Total Outstanding Balance: {LedgerBalance}" + Environment.NewLine + "We request you to pay the balance at the earliest." + Environment.NewLine + "Thank you." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered By Weltazo"
    Friend InvoiceDueTemplate As String = "Hi," + Environment.NewLine + "Your invoice ({InvoiceNumber} {InvoiceOutstanding}) payment is due. Please pay at the earliest." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered By Weltazo"
    Friend InvoiceDueLongTemplate As String = "Dear customer," + Environment.NewLine + "This is a friendly reminder about your outstanding invoice payment due after deducting the available credits." + Environment.NewLine + "Invoice number and amount due: {InvoiceNumber} {InvoiceOutstanding}" + Environment.NewLine + "We request you to pay the balance at the earliest." + Environment.NewLine + "Thank you." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered By Weltazo"
    Friend PayoutTemplate As String = "Hey!! This is to inform you that your payout has been generated. Net amount payable is {Amount}." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered by Weltazo"
    Friend DeliveryNoteTemplate As String = "Dear customer, delivery note of {Amount} has been generated successfully for your reference." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered by Weltazo"
    Friend SaleOrderTemplate As String = "Dear customer, sale order of {Amount} has been generated successfully for your reference." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered by Weltazo"
    Friend RewardTemplate As String = "Dear customer, thank you for shopping with us. You have earned {EarnedPoint} points in your reward wallet." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered by Weltazo"
    Friend AnniversaryTemplate As String = "Dear {Name}, we wishes you a very happy anniversary and a great year ahead!" + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered by Weltazo"
    Friend ProformaTemplate As String = "Dear customer, proforma invoice of {Amount} has been generated successfully for your reference." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered by Weltazo"
    Friend QuotationTemplate As String = "Dear customer, quotation of {Amount} has been generated successfully for your reference. Please refer quotation for validity period." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered by Weltazo"
    Friend BirthdayTemplate As String = "Dear {Name}, we wishes you a very happy birthday and a great year ahead!" + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered by Weltazo"
    Friend StaffJoinedTemplate As String = "Dear {Name}, thank you for joining us. Hope we will together achieve new milestone." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered by Weltazo"
    Friend PaymentReceivedTemplate As String = "We received {Amount} from you on the account of account balance. Your account will be credited shortly." + Environment.NewLine + "- {CompanyName}" + Environment.NewLine + "Powered by Weltazo"

    ''' <summary>
    ''' Set as a side effect of GetMessageTemplate and read afterwards by ProcessSmsEvent. A caller
    ''' must therefore clear it before calling GetMessageTemplate and read it before the next call,
    ''' or it sees a stale id.
    ''' </summary>
    Private messageTemplateId As String = String.Empty
    ''' <summary>
    ''' Replaces the shared connection with a new, closed one built from the current connection
    ''' string. The next query method will open it because its state is Closed.
    ''' </summary>
    Sub ResetConnection()
        conn = New SqlCeConnection(BillingData.GetConnectionString())
    End Sub
    ''' <summary>
    ''' Loads every CommConfig row whose ChannelType is SMS and sets the matching flag from that
    ''' row's Enabled column.
    ''' </summary>
    Sub LoadEventFlags()
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim dt As New DataTable
        Dim sqlstring As String = "Select * from CommConfig where ChannelType = @Type"
        Using sqlCommand As SqlCeCommand = New SqlCeCommand(sqlstring, conn)
            sqlCommand.Parameters.AddWithValue("Type", "SMS")
            Using sda As SqlCeDataAdapter = New SqlCeDataAdapter(sqlCommand)
                sda.Fill(dt)
            End Using
        End Using
        ' Event types not listed here are ignored. If two rows share an event type, the later row
        ' in the result wins.
        For Each dr As DataRow In dt.Rows
            Select Case dr("EventType").ToString
                Case "invoice.generated"
                    ' The Enabled value is converted to Boolean implicitly, so a nonzero or True
                    ' column value sets the flag.
                    If dr("Enabled") Then
                        InvoiceGeneratedEnabled = True
                    Else
                        InvoiceGeneratedEnabled = False
                    End If
                Case "invoice.due"
                    If dr("Enabled") Then
                        InvoiceDueEnabled = True
                    Else
                        InvoiceDueEnabled = False
                    End If
                Case "customer.ledgerbalance"
                    If dr("Enabled") Then
                        LedgerBalanceEnabled = True
                    Else
                        LedgerBalanceEnabled = False
                    End If
                Case "staff.salarygenerate"
                    If dr("Enabled") Then
                        SalaryGeneratedEnabled = True
                    Else
                        SalaryGeneratedEnabled = False
                    End If
                Case "deliverynote.generated"
                    If dr("Enabled") Then
                        DeliveryNoteEnabled = True
                    Else
                        DeliveryNoteEnabled = False
                    End If
                Case "saleorder.generated"
                    If dr("Enabled") Then
                        SaleOrderEnabled = True
                    Else
                        SaleOrderEnabled = False
                    End If
                Case "rewardprogram.pointearned"
                    If dr("Enabled") Then
                        RewardPointEnabled = True
                    Else
                        RewardPointEnabled = False
                    End If
                Case "crm.anniversarywish"
                    If dr("Enabled") Then
                        AnniversaryWishEnabled = True
                    Else
                        AnniversaryWishEnabled = False
                    End If
                Case "proforma.generated"
                    If dr("Enabled") Then
                        ProformaEnabled = True
                    Else
                        ProformaEnabled = False
                    End If
                Case "quotation.generated"
                    If dr("Enabled") Then
                        QuotationEnabled = True
                    Else
                        QuotationEnabled = False
                    End If
                Case "crm.birthdaywish"
                    If dr("Enabled") Then
                        BirthdayWishEnabled = True
                    Else
                        BirthdayWishEnabled = False
                    End If
                Case "staff.registration"
                    If dr("Enabled") Then
                        StaffRegistrationEnabled = True
                    Else
                        StaffRegistrationEnabled = False
                    End If
                Case "payment.received"
                    If dr("Enabled") Then
                        PaymentReceivedEnabled = True
                    Else
                        PaymentReceivedEnabled = False
                    End If
            End Select
        Next dr
        ' Clears the rows from the local table; the table itself is not kept after the method
        ' returns.
        dt.Clear()
    End Sub

    ''' <summary>
    ''' Looks up the stored message format for a template type in SMSTemplates. It reuses the
    ''' parameter as its result and returns an empty string when there is no row or the column is
    ''' null.
    ''' </summary>
    Function GetMessageFormat(ByVal EventType As String) As String
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim sqlstring As String = "select MsgFormat from SMSTemplates where Type = @Type"
        Dim sqlcmd As SqlCeCommand = New SqlCeCommand(sqlstring, conn)
        sqlcmd.Parameters.AddWithValue("Type", EventType)
        Dim dr As SqlCeDataReader = sqlcmd.ExecuteReader
        ' Only the first matching row is used; any further rows with the same Type are ignored.
        If dr.Read Then
            If dr.Item("MsgFormat") IsNot DBNull.Value Then
                EventType = dr.Item("MsgFormat").ToString
            Else
                EventType = String.Empty
            End If
        Else
            EventType = String.Empty
        End If
        dr.Close()
        Return EventType
    End Function
    ''' <summary>
    ''' Returns the built-in template text for an event key, but only when CommConfig holds an
    ''' enabled SMS row for that key. As a side effect it sets messageTemplateId to the id paired
    ''' with the chosen template.
    ''' </summary>
    Function GetMessageTemplate(ByVal EventType As String) As String
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        ' Requires Enabled = 1 in the query, so a disabled or missing configuration makes dr.Read
        ' fail and the result empty, whatever the flags from LoadEventFlags say.
        Dim sqlstring As String = "Select TemplateType from CommConfig where EventType = @Type and ChannelType = 'SMS' and Enabled = 1"
        Dim sqlcmd As SqlCeCommand = New SqlCeCommand(sqlstring, conn)
        sqlcmd.Parameters.AddWithValue("Type", EventType)
        Dim eventKey As String = EventType
        Dim dr As SqlCeDataReader = sqlcmd.ExecuteReader
        If dr.Read Then
            If dr.Item("TemplateType") IsNot DBNull.Value Then
                Dim templateStyle = dr.Item("TemplateType").ToString
                ' TemplateType chooses between the short and long template sets. Any other value,
                ' or a null value, leaves EventType unchanged, which the check after the reader
                ' closes turns into an empty result.
                Select Case templateStyle
                    Case "Short Style"
                        Select Case EventType
                            Case "invoice.generated"
                                EventType = InvoiceGeneratedTemplate
                                ' Each branch sets both the text and messageTemplateId, so the two
                                ' always come from the same case.
                                messageTemplateId = "1207167956596094035"
                            Case "invoice.due"
                                EventType = InvoiceDueTemplate
                                messageTemplateId = "1207167972445517308"
                            Case "customer.ledgerbalance"
                                EventType = LedgerBalanceTemplate
                                messageTemplateId = "1207167972417004111"
                            Case "staff.salarygenerate"
                                EventType = PayoutTemplate
                                messageTemplateId = "1207168736280486408"
                            Case "deliverynote.generated"
                                EventType = DeliveryNoteTemplate
                                messageTemplateId = "1207168736258814632"
                            Case "saleorder.generated"
                                EventType = SaleOrderTemplate
                                messageTemplateId = "1207168736289254415"
                            Case "rewardprogram.pointearned"
                                EventType = RewardTemplate
                                messageTemplateId = "1207168736284707390"
                            ' Customer and staff anniversary keys share one template and one id;
                            ' the birthday keys below do the same.
                            Case "customer.anniv"
                                EventType = AnniversaryTemplate
                                messageTemplateId = "1207168736253792940"
                            Case "staff.anniv"
                                EventType = AnniversaryTemplate
                                messageTemplateId = "1207168736253792940"
                            Case "proforma.generated"
                                EventType = ProformaTemplate
                                messageTemplateId = "1207168736263086898"
                            Case "quotation.generated"
                                EventType = QuotationTemplate
                                messageTemplateId = "1207168736268256235"
                            Case "customer.birthday"
                                EventType = BirthdayTemplate
                                messageTemplateId = "1207168736248173972"
                            Case "staff.birthday"
                                EventType = BirthdayTemplate
                                messageTemplateId = "1207168736248173972"
                            Case "staff.registration"
                                EventType = StaffJoinedTemplate
                                messageTemplateId = "1207168736276393812"
                            Case "payment.received"
                                EventType = PaymentReceivedTemplate
                                messageTemplateId = "1207168736272499517"
                        End Select
                    ' Only three events have long variants. For example, "proforma.generated" with
                    ' TemplateType "Long Style" matches no case here, so EventType stays equal to
                    ' eventKey and the method returns an empty string.
                    Case "Long Style"
                        Select Case EventType
                            Case "invoice.generated"
                                EventType = InvoiceGeneratedLongTemplate
                                messageTemplateId = "1207167956620672296"
                            Case "invoice.due"
                                EventType = InvoiceDueLongTemplate
                                messageTemplateId = "1207167972445517308"
                            Case "customer.ledgerbalance"
                                EventType = LedgerBalanceLongTemplate
                                messageTemplateId = "1207167972428716343"
                        End Select
                End Select
            End If
        Else
            ' No enabled SMS row was found for this event key.
            EventType = String.Empty
        End If
        dr.Close()
        ' Any path that did not pick a template leaves the key itself in EventType. Comparing with
        ' the saved key turns all such cases into an empty string, which ProcessSmsEvent treats as
        ' the signal to stop.
        If EventType = eventKey Then EventType = String.Empty
        Return EventType
    End Function
    ''' <summary>
    ''' Same lookup pattern as GetMessageFormat but reads the DLTTemplateId column. It returns an
    ''' empty string for a missing row or a null value.
    ''' </summary>
    Function GetDltTemplateId(ByVal EventType As String) As String
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        Dim sqlstring As String = "Select DLTTemplateId from SMSTemplates where Type = @Type"
        Dim sqlcmd As SqlCeCommand = New SqlCeCommand(sqlstring, conn)
        sqlcmd.Parameters.AddWithValue("Type", EventType)
        Dim dr As SqlCeDataReader = sqlcmd.ExecuteReader
        If dr.Read Then
            If dr.Item("DLTTemplateId") IsNot DBNull.Value Then
                EventType = dr.Item("DLTTemplateId").ToString
            Else
                EventType = String.Empty
            End If
        Else
            EventType = String.Empty
        End If
        dr.Close()
        Return EventType
    End Function
    ''' <summary>
    ''' Inserts one message into SMSQueue inside its own transaction. If the insert fails, it rolls
    ''' back and records a FAILED communication log instead of raising an error.
    ''' </summary>
    Sub QueueSms(ByVal MobileNo As String, ByVal Msg As String, ByVal Reference As String, ByVal ReferenceId As String, ByVal DLTTemplateId As String)
        ' A local connection hides the module-level one, so queuing never touches the shared
        ' connection's state or transactions.
        Dim conn As New SqlCeConnection(BillingData.GetConnectionString())
        Dim sqlTran As SqlCeTransaction
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            sqlTran = conn.BeginTransaction
            Using comm As New SqlCeCommand With {.Connection = conn, .CommandType = CommandType.Text, .Transaction = sqlTran}
                comm.CommandText = "INSERT INTO SMSQueue (MobileNo, Msg, TranDate, Reference, ReferenceId, DLTTemplateId) VALUES (@MobileNo, @Msg, @TranDate, @Reference, @ReferenceId, @DLTTemplateId)"
                comm.Parameters.AddWithValue("@MobileNo", MobileNo)
                comm.Parameters.AddWithValue("@Msg", Msg)
                comm.Parameters.AddWithValue("@Reference", Reference)
                comm.Parameters.AddWithValue("@ReferenceId", ReferenceId)
                ' Stores today's date with no time part, which is the same value IsDuplicateSms
                ' passes when it compares days.
                comm.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                comm.Parameters.AddWithValue("@DLTTemplateId", DLTTemplateId)
                Try
                    comm.ExecuteNonQuery()
                    sqlTran.Commit()
                    conn.Close()
                Catch ex As Exception
                    sqlTran.Rollback()
                    conn.Close()
                    DatabaseLogging.LogCommunication(Reference, ReferenceId, "SMS", MobileNo, Msg, "FAILED")
                End Try
            End Using
        Finally
            conn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the lowercase tokens used by the stored SMSTemplates formats. Each token is replaced
    ''' everywhere it occurs, and tokens not listed here stay in the text unchanged.
    ''' </summary>
    Function ReplaceTemplateTokens(ByVal Msg As String, ByVal Name As String, ByVal Amount As String, ByVal DueDate As String, ByVal DocNo As String, ByVal AccountBalance As String, ByVal EarnedPoint As String, ByVal PointBalance As String) As String
        Msg = Msg.Replace("{name}", Name)
        Msg = Msg.Replace("{duedate}", DueDate)
        Msg = Msg.Replace("{amount}", Amount)
        Msg = Msg.Replace("{docno}", DocNo)
        Msg = Msg.Replace("{acbal}", AccountBalance)
        Msg = Msg.Replace("{earnedpoint}", EarnedPoint)
        Msg = Msg.Replace("{pointbal}", PointBalance)
        Return Msg
    End Function
    ''' <summary>
    ''' Fills the PascalCase tokens of the built-in templates. {InvoiceOutstanding} and
    ''' {LedgerBalance} both take the Outstanding argument, {InvoiceAmount} and {Amount} both take
    ''' Amount, and DueDate and InvOutstanding are not used.
    ''' </summary>
    Function ReplaceInvoiceTokens(ByVal Msg As String, ByVal Name As String, ByVal Amount As String, ByVal DueDate As String, ByVal DocNo As String, ByVal Outstanding As String, ByVal InvNumber As String, ByVal InvOutstanding As String) As String
        ' For example, InvoiceDueTemplate with DocNo "INV-7" and Outstanding "250.00" produces
        ' "(INV-7 250.00)" in the message.
        Msg = Msg.Replace("{InvoiceOutstanding}", Outstanding)
        If Msg.Contains("{InvoiceAmount}") Then Msg = Msg.Replace("{InvoiceAmount}", Amount)
        If Msg.Contains("{Amount}") Then Msg = Msg.Replace("{Amount}", Amount)
        If Msg.Contains("{Name}") Then Msg = Msg.Replace("{Name}", Name)
        If Msg.Contains("{InvoiceNumber}") Then Msg = Msg.Replace("{InvoiceNumber}", DocNo)
        If Msg.Contains("{LedgerBalance}") Then Msg = Msg.Replace("{LedgerBalance}", Outstanding)
        ' ProcessSmsEvent passes earnedPoint in the InvNumber position, so this token receives the
        ' earned points.
        If Msg.Contains("{EarnedPoint}") Then Msg = Msg.Replace("{EarnedPoint}", InvNumber)
        ' The signature line uses Defaults.ShipToName as the company name.
        If Msg.Contains("{CompanyName}") Then Msg = Msg.Replace("{CompanyName}", Defaults.ShipToName)
        Return Msg
    End Function
    ''' <summary>
    ''' Sends through a user-configured URL template by substituting the {mobile}, {message} and
    ''' {dlttemplateid} placeholders with URL-encoded values and issuing a plain web request.
    ''' </summary>
    Function SendSmsViaGateway(ByVal SendTo As String, ByVal MsgBody As String, ByVal DltId As String) As Boolean
        Try
            ' For example, a template ending "to={mobile}&text={message}" with message "Hi there"
            ' becomes "to=<encoded number>&text=Hi+there".
            Dim postData As String = DashboardForm.SmsApiUrl.Replace("{mobile}", WebUtility.UrlEncode(SendTo)).Replace("{message}", WebUtility.UrlEncode(MsgBody)).Replace("{dlttemplateid}", WebUtility.UrlEncode(DltId))
            ' This sets TLS 1.2 for the whole process, so it also affects any later HTTPS call,
            ' including SendSmsViaApi.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Dim request As HttpWebResponse = DirectCast(WebRequest.Create(postData.ToString).GetResponse(), HttpWebResponse)
            Dim data As Stream = request.GetResponseStream()
            Dim reader = New StreamReader(data)
            Dim responseFromServer As String = reader.ReadToEnd()
            request.Close()
            data.Close()
            reader.Close()
            ' Success means only that a response came back without an exception. The body is read
            ' but never checked; GetResponse throws on HTTP error status codes, so those end in
            ' the catch and return False.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends through a fixed HTTPS endpoint by posting a compact JSON object that holds application
    ''' identifiers, the recipient, the text and the DLT id. It returns True whenever the request
    ''' and response complete without an exception.
    ''' </summary>
    Function SendSmsViaApi(ByVal SendTo As String, ByVal MsgBody As String, ByVal DltId As String) As Boolean
        Try
            Dim jsonBuilder As New StringBuilder
            ' Formatting.None writes the JSON on a single line. Disposing the writer at End Using
            ' flushes all of it into jsonBuilder before the body is encoded.
            Using jsonWriter As JsonWriter = New JsonTextWriter(New StringWriter(jsonBuilder))
                jsonWriter.Formatting = Formatting.None
                jsonWriter.WriteStartObject()
                jsonWriter.WritePropertyName("AppName")
                jsonWriter.WriteValue("BillSoft" + AppInfo.Edition)
                jsonWriter.WritePropertyName("Key")
                jsonWriter.WriteValue(SignatureVerifier.FormatCode(10360802UI))
                jsonWriter.WritePropertyName("AppId")
                jsonWriter.WriteValue(Defaults.PrefixText)
                jsonWriter.WritePropertyName("LicId")
                jsonWriter.WriteValue(Defaults.ReportFooter)
                jsonWriter.WritePropertyName("tran_type")
                jsonWriter.WriteValue("SEND_SMS")
                jsonWriter.WritePropertyName("SendTo")
                jsonWriter.WriteValue(SendTo)
                jsonWriter.WritePropertyName("SendMessage")
                jsonWriter.WriteValue(MsgBody)
                jsonWriter.WritePropertyName("DLT_ID")
                jsonWriter.WriteValue(DltId)
                jsonWriter.WriteEndObject()
            End Using
            Dim request As WebRequest = System.Net.WebRequest.Create("https://sms-gateway.example/api/usersms.ashx")
            ' The request body is the UTF-8 bytes of the JSON.
            request.Method = "post"
            request.ContentType = " application/json"
            Dim postData() As Byte = System.Text.Encoding.UTF8.GetBytes(jsonBuilder.ToString)
            ' ContentLength has to be set before GetRequestStream is called, because the length
            ' header is sent when the stream is opened.
            request.ContentLength = postData.Length
            Dim dataStream As Stream = request.GetRequestStream()
            dataStream.Write(postData, 0, postData.Length)
            dataStream.Close()
            Dim response As WebResponse = request.GetResponse()
            dataStream = response.GetResponseStream()
            Dim reader As StreamReader = New StreamReader(dataStream)
            Dim responseData As String = reader.ReadToEnd()
            reader.Close()
            dataStream.Close()
            response.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Single entry point for event-driven SMS. Its parameters carry every value any template might
    ''' need, and each path uses only the ones its tokens ask for.
    ''' </summary>
    Sub ProcessSmsEvent(ByVal appVersion As String, ByVal refType As String, ByVal mobileNo As String, ByVal name As String, ByVal amount As String, ByVal dueDate As String, ByVal refId As String, ByVal refNumber As String, ByVal docNo As String, ByVal accountBalance As String, ByVal earnedPoint As String, ByVal pointBalance As String)
        Dim msg As String
        ' One appVersion value chooses the built-in template and JSON API path; every other value
        ' uses the stored format and URL gateway path.
        Select Case appVersion
            Case "WELTAZO"
                ' Cleared before GetMessageTemplate so that no id from an earlier event can reach
                ' SendSmsViaApi.
                messageTemplateId = String.Empty
                ' Turns display names into the event keys used in CommConfig. A value not listed
                ' passes through unchanged, so a caller can also pass a key such as "invoice.due"
                ' directly.
                Select Case refType
                    Case "Invoice Generated"
                        refType = "invoice.generated"
                    Case "Amount Due"
                        refType = "customer.ledgerbalance"
                        ' The ledger balance template reads {LedgerBalance}, which
                        ' ReplaceInvoiceTokens fills from accountBalance, so the amount is copied
                        ' there.
                        accountBalance = amount
                    Case "Staff Salary Generated"
                        refType = "staff.salarygenerate"
                    Case "Delivery Note Generated"
                        refType = "deliverynote.generated"
                    Case "Sale Order Generated"
                        refType = "saleorder.generated"
                    Case "Reward Point Earned"
                        refType = "rewardprogram.pointearned"
                    Case "Customer Birthday Wish"
                        refType = "customer.birthday"
                    Case "Staff Birthday Wish"
                        refType = "staff.birthday"
                    Case "Customer Anniversary Wish"
                        refType = "customer.anniv"
                    Case "Staff Anniversary Wish"
                        refType = "staff.anniv"
                    Case "Proforma Invoice Generated"
                        refType = "proforma.generated"
                    Case "Quotation Generated"
                        refType = "quotation.generated"
                    Case "Payment Received"
                        refType = "payment.received"
                    Case "Staff Registration"
                        refType = "staff.registration"
                End Select

                ' An empty result means the event is disabled, not configured, or has no template
                ' for the configured style, and nothing is sent or logged.
                msg = GetMessageTemplate(refType)
                If msg <> String.Empty Then
                    msg = ReplaceInvoiceTokens(msg, name, amount, dueDate, docNo, accountBalance, earnedPoint, pointBalance)
                Else
                    Exit Sub
                End If
                ' On this path there is no queue fallback; when offline, the method sends nothing
                ' and writes no log entry.
                If AppUtilities.IsInternetAvailable() Then
                    If SendSmsViaApi(mobileNo, msg, messageTemplateId) Then
                        DatabaseLogging.LogCommunication(refId, refNumber, "SMS", mobileNo, msg, "SUCCESS")
                    Else
                        DatabaseLogging.LogCommunication(refId, refNumber, "SMS", mobileNo, msg, "FAILED")
                    End If
                End If
            ' Customer and staff birthday and anniversary events share a single stored template
            ' type each, so both variants are collapsed before the lookups.
            Case Else
                Select Case refType
                    Case "Customer Birthday Wish", "Staff Birthday Wish"
                        refType = "Birthday Wish"
                End Select
                Select Case refType
                    Case "Customer Anniversary Wish", "Staff Anniversary Wish"
                        refType = "Anniversary Wish"
                End Select
                msg = GetMessageFormat(refType)
                ' Both the format and the DLT id are looked up by the same collapsed type name, so
                ' both come from the same SMSTemplates row.
                Dim dltTemplateId As String = GetDltTemplateId(refType)
                msg = ReplaceTemplateTokens(msg, name, amount, dueDate, docNo, accountBalance, earnedPoint, pointBalance)
                ' These reminder and greeting types are allowed to repeat; every other type is
                ' dropped if the same text to the same number is already queued or was sent today.
                Select Case refType
                    Case "Birthday Wish", "Anniversary Wish", "Amount Due", "Due Alert"
                        'NA
                    Case Else
                        If IsDuplicateSms(msg, mobileNo) Then
                            Exit Sub
                        End If
                End Select
                ' When online it tries the gateway first and queues on failure when queuing is
                ' enabled; when offline it queues directly. Only when queuing is disabled is a
                ' FAILED log written.
                If AppUtilities.IsInternetAvailable() Then
                    If SendSmsViaGateway(mobileNo, msg, dltTemplateId) Then
                        DatabaseLogging.LogCommunication(refId, refNumber, "SMS", mobileNo, msg, "SUCCESS")
                    ElseIf DashboardForm.SmsQueueEnabled Then
                        QueueSms(mobileNo, msg, refId, refNumber, dltTemplateId)
                    Else
                        DatabaseLogging.LogCommunication(refId, refNumber, "SMS", mobileNo, msg, "FAILED")
                    End If
                ElseIf DashboardForm.SmsQueueEnabled Then
                    QueueSms(mobileNo, msg, refId, refNumber, dltTemplateId)
                Else
                    DatabaseLogging.LogCommunication(refId, refNumber, "SMS", mobileNo, msg, "FAILED")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs the same send, queue or log sequence as the gateway path of ProcessSmsEvent for a
    ''' message the caller has already built. It does no template lookup and no duplicate check.
    ''' </summary>
    Sub SendOrQueueSms(ByVal mobileno As String, ByVal message As String, ByVal refId As String, ByVal refNumber As String, ByVal dltTemplateId As String)
        If AppUtilities.IsInternetAvailable() Then
            If SendSmsViaGateway(mobileno, message, dltTemplateId) Then
                DatabaseLogging.LogCommunication(refId, refNumber, "SMS", mobileno, message, "SUCCESS")
            ElseIf DashboardForm.SmsQueueEnabled Then
                QueueSms(mobileno, message, refId, refNumber, dltTemplateId)
            Else
                DatabaseLogging.LogCommunication(refId, refNumber, "SMS", mobileno, message, "FAILED")
            End If
        ElseIf DashboardForm.SmsQueueEnabled Then
            QueueSms(mobileno, message, refId, refNumber, dltTemplateId)
        Else
            DatabaseLogging.LogCommunication(refId, refNumber, "SMS", mobileno, message, "FAILED")
        End If
    End Sub

    ''' <summary>
    ''' Reports True when the exact text to the same number is still waiting in SMSQueue on any
    ''' date, or appears in SentSMS with today's date. Each check uses its own short-lived
    ''' connection.
    ''' </summary>
    Function IsDuplicateSms(ByVal Msg As String, ByVal mobileno As String) As Boolean
        Dim sqlstring As String
        ' The queue check has no date condition, so a message queued days ago still blocks an
        ' identical new one.
        sqlstring = "Select Msg from SMSQueue where Msg = @Msg and MobileNo = @Mobile"
        Using oCon As New SqlCeConnection(BillingData.GetConnectionString())
            Using oCmd As New SqlCeCommand(sqlstring, oCon)
                oCmd.Parameters.AddWithValue("Msg", Msg)
                oCmd.Parameters.AddWithValue("Mobile", mobileno)
                oCon.Open()
                Using oDr As SqlCeDataReader = oCmd.ExecuteReader
                    If oDr.Read Then
                        oDr.Close()
                        oCon.Close()
                        Return True
                    Else
                        ' Jumping out of the Using blocks still disposes the reader, command and
                        ' connection before the second check runs.
                        GoTo Sent
                    End If
                End Using
            End Using
        End Using
Sent:
        ' DATEDIFF by day equal to zero matches any time on the same calendar day as Now.Date. For
        ' example, a message sent at 09:15 today blocks an identical one this evening but not
        ' tomorrow.
        sqlstring = "Select Msg from SentSMS where Msg = @Msg and MobileNo = @Mobile and DATEDIFF(day, TranDate, @TranDate) = 0"
        Using oCon As New SqlCeConnection(BillingData.GetConnectionString())
            Using oCmd As New SqlCeCommand(sqlstring, oCon)
                oCmd.Parameters.AddWithValue("Msg", Msg)
                oCmd.Parameters.AddWithValue("Mobile", mobileno)
                oCmd.Parameters.AddWithValue("TranDate", Now.Date)
                oCon.Open()
                Using oDr As SqlCeDataReader = oCmd.ExecuteReader
                    If oDr.Read Then
                        oDr.Close()
                        oCon.Close()
                        Return True
                    Else
                        GoTo Not_Dup
                    End If
                End Using
            End Using
        End Using
' Reached only when neither table holds a match.
Not_Dup:
        Return False
    End Function
End Module
