' Holds application-wide settings in module fields and resolves a GSTIN to taxpayer details.
' LookupGstin first reads the local VerifiedGSTINRegister table through one module-level SQL CE
' connection, and a hit is returned at once. On a miss it posts a JSON body carrying
' ApiContext.UserGstin and the GSTIN, then parses the JSON reply. When the reply succeeds, it
' writes the details back to the same table so later lookups for that GSTIN are served locally.
' Every path that returns yields a seven-element array in the same order.
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlServerCe

''' <summary>
''' Default values for printing, invoice layout, billing and integration options, held as Friend
''' fields so any code in the assembly can read and change them; nothing in this module saves them.
''' </summary>
Module Defaults
    Friend PrefixText As String = String.Empty
    Friend ReportFooter As String = String.Empty
    ''' <summary>
    ''' Evaluated once, when the module is first used, from the en-IN culture's number format rather
    ''' than the machine's current culture.
    ''' </summary>
    Friend CurrencySymbol As String = Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    Friend CompanyName As String = String.Empty
    Friend ShowLogo As Boolean = False
    Friend ShowWatermark As Boolean = False
    Friend PrintHeader As Boolean = True
    Friend PrintFooter As Boolean = True
    Friend UseDarkTheme As Boolean = False
    Friend AutoUpdate As Boolean = False
    ''' <summary>
    ''' Held as text, as DefaultDiscount is, so code that reads either gets a string to convert
    ''' itself.
    ''' </summary>
    Friend BackupInterval As String = "2 hours"
    Friend EnableAudit As Boolean = True
    Friend SendEmails As Boolean = False
    Friend MaxRetries As Integer = 3
    Friend SmtpHost As String = String.Empty
    Friend DefaultDiscount As String = "0"
    Friend ShowTax As Boolean = True
    Friend RoundTotals As Boolean = False
    Friend ReceiptHeader As String = String.Empty
    Friend ReceiptFooter As String = String.Empty
    Friend BankName As String = String.Empty
    Friend BankAccount As String = String.Empty
    Friend ShowSignature As Boolean = False
    Friend ShowQrCode As Boolean = False
    Friend PrintDuplicate As Boolean = False
    Friend InvoiceTemplate As String = "A4 Trend 1"
    Friend ExportPdf As Boolean = False
    Friend ShowPageNumbers As Boolean = True
    Friend AllowNegativeStock As Boolean = False
    Friend GroupBy As String = "None"
    Friend ShowBarcode As Boolean = False
    Friend ShowDiscountColumn As Boolean = False
    Friend ShowHsnColumn As Boolean = True
    Friend ShowUnitColumn As Boolean = False
    Friend SerialLabel As String = "Serial No"
    Friend ShowSerialColumn As Boolean = True
    Friend ShowRate As Boolean = True
    Friend ShowAmount As Boolean = True
    Friend ShowNotes As Boolean = False
    Friend ShowTerms As Boolean = True
    Friend DeliveryTermsLabel As String = "Delivery Terms :"
    Friend FontFamily As String = "Segoe UI"
    Friend UseBoldFont As Boolean = True
    Friend LicenseKey As String = String.Empty
    Friend VendorCode As String = "HITECH"
    Friend ShipToName As String = String.Empty
    Friend ShipToAddress As String = String.Empty
    Friend ShowReverseCharge As Boolean = False
    Friend ShowEwayBill As Boolean = True
    Friend ShowIrn As Boolean = False
    Friend ShowCustomerPo As Boolean = False
    Friend ShowPlaceOfSupply As Boolean = False
    Friend ShowDueDate As Boolean = False
    Friend ShowCess As Boolean = False
    Friend ShowBatchNo As Boolean = False
    Friend ShowExpiry As Boolean = False
    Friend ShowMrp As Boolean = False
    Friend ShowWarranty As Boolean = False
    ''' <summary>
    ''' Whether a paid subscription plan is active. Nothing visible sets it, so the features it guards
    ''' stay closed.
    ''' </summary>
    Friend HasSubscription As Boolean = False
End Module
''' <summary>
''' UserGstin is written into each lookup request body as userGstin, so it needs to be set before
''' LookupGstin reaches its online step.
''' </summary>
Module ApiContext
    Friend ApiUserId As String = String.Empty
    Friend UserGstin As String = String.Empty
    Private cachedResponse As JObject
End Module
Module GstinLookup
    ''' <summary>
    ''' Both fields are initialised once, in this order, when the module is first used. Every call
    ''' to LookupGstin shares the one connection and opens and closes it around each step, because
    ''' opening an already open SqlCeConnection raises an error.
    ''' </summary>
    Private connectionString As String = BillingData.GetConnectionString()
    Private connection As New SqlCeConnection(connectionString)
    ''' <summary>
    ''' Returns seven strings: 0 status, 1 taxpayer type, 2 trade name, 3 address, 4 city, 5 pin
    ''' code, 6 state. State comes after pin code here, unlike the table's column order.
    ''' </summary>
    Public Function LookupGstin(ByVal gstin As String) As String()
        Dim queryText As String
        ' Status becomes "VALID" only on a cache hit or a successful online reply. Otherwise the
        ' empty fields go back with "INVALID". A failed online request raises its error.
        Dim status As String = "INVALID"
        Dim taxpayerType As String = String.Empty
        Dim tradeName As String = String.Empty
        Dim address As String = String.Empty
        Dim city As String = String.Empty
        Dim state As String = String.Empty
        Dim pinCode As String = String.Empty
        Dim reader As SqlCeDataReader = Nothing
        connection.Open()
        Try
            Dim selectText As String = "Select * from VerifiedGSTINRegister where GSTIN = @GSTIN"
            Dim selectCmd As New SqlCeCommand(selectText, connection)
            selectCmd.Parameters.AddWithValue("GSTIN", gstin)
            reader = selectCmd.ExecuteReader
            ' Only the first matching row is read. A DBNull column leaves its field as an empty
            ' string instead of storing the text of DBNull.
            If reader.Read() = True Then
                If reader("TxpType") IsNot DBNull.Value Then taxpayerType = reader("TxpType").ToString()
                If reader("TradeName") IsNot DBNull.Value Then tradeName = reader("TradeName").ToString()
                If reader("Address") IsNot DBNull.Value Then address = reader("Address").ToString()
                If reader("City") IsNot DBNull.Value Then city = reader("City").ToString()
                If reader("State") IsNot DBNull.Value Then state = reader("State").ToString()
                If reader("PinCode") IsNot DBNull.Value Then pinCode = reader("PinCode").ToString()
                status = "VALID"
            End If
        Finally
            ' The reader is closed before the connection, and the shared connection is left closed
            ' for the insert step to reopen.
            If reader IsNot Nothing Then reader.Close()
            connection.Close()
        End Try
        ' A cache hit returns here, before any request body or network call is built.
        If status = "VALID" Then
            ' An upper bound of 6 gives seven slots, indices 0 through 6.
            Dim gstin_data(6) As String
            gstin_data(0) = status
            gstin_data(1) = taxpayerType
            gstin_data(2) = tradeName
            gstin_data(3) = address
            gstin_data(4) = city
            gstin_data(5) = pinCode
            gstin_data(6) = state
            Return gstin_data
        End If
        ' Disposing the writer in Finally flushes any buffered JSON into strB, so the whole body
        ' is present before it is encoded below.
        Dim strB As New StringBuilder
        Dim strW As New StringWriter(strB)
        Dim objW As JsonWriter = New JsonTextWriter(strW)
        Try
            objW.Formatting = Formatting.Indented
            objW.WriteStartObject()
            objW.WritePropertyName("app_id")
            objW.WriteValue("APP_ID_PLACEHOLDER")
            objW.WritePropertyName("userGstin")
            objW.WriteValue(ApiContext.UserGstin)
            objW.WritePropertyName("gstin")
            objW.WriteValue(gstin)
            objW.WriteEndObject()
        Finally
            If objW IsNot Nothing Then DirectCast(objW, IDisposable).Dispose()
        End Try
        Try
            Dim req As WebRequest = WebRequest.Create(SignatureVerifier.FormatCode(10416733UI))
            req.Method = "post"
            req.Headers.Add("tran_type", "GET_GSTIN_DATA")
            req.ContentType = " application/json"
            ' ContentLength must count bytes, not characters. In UTF-8 a non-ASCII character takes
            ' more than one byte; the rupee sign, for example, is three bytes.
            Dim bodyBytes = Encoding.UTF8.GetBytes(strB.ToString)
            req.ContentLength = bodyBytes.Length
            Using dataStream As Stream = req.GetRequestStream
                dataStream.Write(bodyBytes, 0, bodyBytes.Length)
                dataStream.Close()
            End Using
            Dim reply As String = String.Empty
            Using res As WebResponse = req.GetResponse
                Using sr As New StreamReader(res.GetResponseStream)
                    reply = sr.ReadToEnd()
                    sr.Close()
                End Using
                res.Close()
            End Using
            ' The reply is parsed before the success check, so a reply that is not valid JSON
            ' raises an error even when it would not count as a success.
            Dim results As JObject = JObject.Parse(reply)
            ' Any reply that contains the text "Success" counts as a success. A field missing from
            ' results.message makes ToString throw, and that error is raised to the caller like a
            ' failed request, so a lookup that could not be made is never returned as "INVALID".
            If reply.Contains("Success") = True Then
                taxpayerType = results.SelectToken("results").SelectToken("message").SelectToken("TxpType").ToString
                tradeName = results.SelectToken("results").SelectToken("message").SelectToken("TradeName").ToString
                city = results.SelectToken("results").SelectToken("message").SelectToken("AddrLoc").ToString
                state = AppUtilities.GetStateName(results.SelectToken("results").SelectToken("message").SelectToken("StateCode").ToString)
                pinCode = results.SelectToken("results").SelectToken("message").SelectToken("AddrPncd").ToString
                address = results.SelectToken("results").SelectToken("message").SelectToken("AddrBnm").ToString
                ' Address parts are joined with no separator, so an AddrBnm of "Tower A" followed
                ' by an AddrBno of "12" gives "Tower A12".
                address += results.SelectToken("results").SelectToken("message").SelectToken("AddrBno").ToString
                address += results.SelectToken("results").SelectToken("message").SelectToken("AddrFlno").ToString
                address += results.SelectToken("results").SelectToken("message").SelectToken("AddrSt").ToString
                status = "VALID"
            End If
        Catch ex As Exception
            Throw
        End Try
        ' Cache hits have already returned, so status can only be VALID here after a successful
        ' online reply, and the insert stores freshly fetched details.
        If status = "VALID" Then
            connection.Open()
            Dim sqlTran As SqlCeTransaction = connection.BeginTransaction
            queryText = String.Empty
            queryText += "INSERT INTO VerifiedGSTINRegister (GSTIN, TxpType, City, TradeName, State, Address, PinCode, TranDate) "
            queryText += "VALUES (@GSTIN, @TxpType, @City, @TradeName, @State, @Address, @PinCode, @TranDate)"
            Using sqlCmd1 As New SqlCeCommand
                With sqlCmd1
                    .Transaction = sqlTran
                    .Connection = connection
                    .CommandType = CommandType.Text
                    .CommandText = queryText
                    .Parameters.AddWithValue("@GSTIN", gstin)
                    .Parameters.AddWithValue("@TxpType", taxpayerType)
                    .Parameters.AddWithValue("@City", city)
                    .Parameters.AddWithValue("@TradeName", tradeName)
                    .Parameters.AddWithValue("@State", state)
                    .Parameters.AddWithValue("@Address", address)
                    .Parameters.AddWithValue("@PinCode", pinCode)
                    ' TranDate records the local time at which the row is written.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now
                End With
                Try
                    sqlCmd1.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            End Using
            ' CommitMode.Immediate makes SQL CE flush the committed row to the database file at
            ' once rather than leaving it for a later background flush.
            sqlTran.Commit(CommitMode.Immediate)
            If connection.State = ConnectionState.Open Then connection.Close()
        End If
        ' On an unsuccessful reply, status stays INVALID and every field is still empty, because
        ' nothing assigns them on that path.
        Dim gstin_data1(6) As String
        gstin_data1(0) = status
        gstin_data1(1) = taxpayerType
        gstin_data1(2) = tradeName
        gstin_data1(3) = address
        gstin_data1(4) = city
        gstin_data1(5) = pinCode
        gstin_data1(6) = state
        Return gstin_data1
    End Function
End Module
