' Drives a set of JSON-over-HTTP calls for e-way bills and e-invoices from a Windows Forms window,
' with one button handler per call. Each handler that posts data builds a fixed request body with
' a JsonTextWriter over a StringBuilder, sends it as UTF-8, reads the whole reply into a string
' and shows it; the details lookup instead sends a GET with its values in the query string. The
' token handler has to run first, because it fills AccessTokenBox and every other request sends
' that box's text. Generating an e-way bill fills EWayBillNoBox, which the cancel handler then
' sends, so a cancel depends on an earlier successful generate or on a number typed in by hand.
' Any exception inside a handler's Try, including non-success HTTP replies and missing reply
' fields, is shown in an error dialog rather than passed to the caller.
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

''' <summary>
''' Holds no state of its own beyond the shared reply object and the text boxes, which act as the
''' hand-off points between handlers: the token box feeds every request, and the e-way bill number
''' box links generate to cancel.
''' </summary>
Public Class EwayBillForm
    ''' <summary>
    ''' The last reply parsed as a JSON object. Both the token handler and the e-way bill handler
    ''' overwrite it, so it only ever reflects whichever of the two succeeded most recently; no
    ''' other handler reads it.
    ''' </summary>
    Dim jobj As JObject
    ''' <summary>
    ''' Posts a password-grant request and stores the returned access token in AccessTokenBox.
    ''' Nothing else in the form writes that box, so the other handlers send whatever was stored
    ''' here or typed in, and an empty string if neither happened.
    ''' </summary>
    Private Sub GenerateTokenButton_Click(sender As Object, e As EventArgs) Handles GenerateTokenButton.Click
        Dim strBuilder As New StringBuilder
        ' The writer appends into strBuilder through a StringWriter. Leaving the Using block
        ' disposes the writer, which flushes it, so strBuilder only holds the complete JSON after
        ' End Using, and that is why the body is read only after this block.
        Using textWriter As JsonWriter = New JsonTextWriter(New StringWriter(strBuilder))


            ' Indented output only adds whitespace; the server receives the same properties and
            ' values as with compact output.
            textWriter.Formatting = Newtonsoft.Json.Formatting.Indented

            ' One flat object with five string properties. The grant_type value "password" selects
            ' the username and password flow, so those two fields and the client pair all travel
            ' in this one body.
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("username")
            textWriter.WriteValue("<API_USERNAME>")
            textWriter.WritePropertyName("password")
            textWriter.WriteValue("<API_PASSWORD>")
            textWriter.WritePropertyName("client_id")
            textWriter.WriteValue("<CLIENT_ID>")
            textWriter.WritePropertyName("client_secret")
            textWriter.WriteValue("<CLIENT_SECRET>")
            textWriter.WritePropertyName("grant_type")
            textWriter.WriteValue("password")
            textWriter.WriteEndObject()

        End Using
        ' Only the network and parsing steps are inside the Try. The JSON building above runs
        ' outside it and writes to memory alone.
        Try
            Dim request As WebRequest = WebRequest.Create("https://clientbasic.mastersindia.co/oauth/access_token")
            ''afterwards declare the type of the request as post to send data 
            request.Method = "post"

            request.ContentType = " application/json"

            ' ContentLength is set from this byte array rather than from the string length,
            ' because a UTF-8 character outside ASCII takes more than one byte, and the declared
            ' length has to match exactly the bytes written below.
            Dim postData As Byte() = Encoding.UTF8.GetBytes(strBuilder.ToString())
            request.ContentLength = postData.Length
            ' For a web request the length and method have to be set before the request stream is
            ' opened, which is why this call comes after both.
            Dim requestStream As Stream = request.GetRequestStream()
            requestStream.Write(postData, 0, postData.Length)
            ' The request stream is closed before GetResponse so that the body is complete when
            ' the reply is awaited.
            requestStream.Close()
            ' GetResponse throws a WebException for non-success HTTP status codes, so a rejected
            ' login ends in the Catch and never reaches the parsing below.
            Dim response As WebResponse = request.GetResponse()

            ' The requestStream variable is reused for the response stream; from here on it refers
            ' to the reply, not the request.
            requestStream = response.GetResponseStream()
            Dim reader As New StreamReader(requestStream)
            Dim responseFromServer As String = reader.ReadToEnd()

            reader.Close()
            requestStream.Close()
            response.Close()
            ' The raw reply is shown before parsing, so the user sees the server's text even if
            ' the lines after it fail.
            MessageBox.Show(responseFromServer)
            jobj = JObject.Parse(responseFromServer)
            ' SelectToken returns Nothing when the reply has no access_token property, and calling
            ' ToString on Nothing then throws. That exception is caught below, and the box keeps
            ' its previous value.
            AccessTokenBox.Text = jobj.SelectToken("access_token").ToString

        Catch ex As Exception
            ' ex.ToString includes the exception type, message and stack trace, so for a
            ' WebException the dialog shows the HTTP failure rather than the server's reply body.
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Posts a business check request that carries the current token and a fixed set of identifiers
    ''' and portal credentials. The reply is only displayed: nothing is parsed or stored, so no
    ''' later handler depends on this one.
    ''' </summary>
    Private Sub RegisterBusinessButton_Click(sender As Object, e As EventArgs) Handles RegisterBusinessButton.Click
        Dim strBuilder As New StringBuilder
        Using textWriter As JsonWriter = New JsonTextWriter(New StringWriter(strBuilder))


            textWriter.Formatting = Newtonsoft.Json.Formatting.Indented

            textWriter.WriteStartObject()
            textWriter.WritePropertyName("access_token")
            ' The token comes from the box at click time, so running this before generating a
            ' token sends an empty string.
            textWriter.WriteValue(AccessTokenBox.Text)
            textWriter.WritePropertyName("gstin_number")
            textWriter.WriteValue("27AAACZ0000Z1Z5")
            textWriter.WritePropertyName("eway_userName")
            textWriter.WriteValue("05AAAAU6537D1ZO")
            textWriter.WritePropertyName("eway_password")
            textWriter.WriteValue("<EWAY_PASSWORD>")
            textWriter.WritePropertyName("einvoice_userName")
            ' Empty strings are written as JSON "" rather than null, so both e-invoice fields are
            ' present in the body with empty values.
            textWriter.WriteValue("")
            textWriter.WritePropertyName("einvoice_password")
            textWriter.WriteValue("")
            textWriter.WriteEndObject()

        End Using
        ' The send and receive steps match the token handler, differing only in the endpoint and
        ' in the reply being shown without parsing.
        Try
            Dim request As WebRequest = WebRequest.Create("https://pro.mastersindia.co/bussiness/checkGstin")
            ''afterwards declare the type of the request as post to send data 
            request.Method = "post"

            request.ContentType = " application/json"

            Dim postData As Byte() = Encoding.UTF8.GetBytes(strBuilder.ToString())
            request.ContentLength = postData.Length
            Dim requestStream As Stream = request.GetRequestStream()
            requestStream.Write(postData, 0, postData.Length)
            requestStream.Close()
            ' A non-success status here also throws, so only successful replies reach the message
            ' box below.
            Dim response As WebResponse = request.GetResponse()

            requestStream = response.GetResponseStream()
            Dim reader As New StreamReader(requestStream)
            Dim responseFromServer As String = reader.ReadToEnd()

            reader.Close()
            requestStream.Close()
            response.Close()
            MessageBox.Show(responseFromServer)

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Builds a complete e-way bill request (header, consignor, consignee, tax totals, transport
    ''' details and one item), posts it, shows the raw reply, and pulls the message and the bill
    ''' number out of the reply's results object.
    ''' </summary>
    Private Sub GenerateEWayBillButton_Click(sender As Object, e As EventArgs) Handles GenerateEWayBillButton.Click
        Dim strBuilder As New StringBuilder
        Using textWriter As JsonWriter = New JsonTextWriter(New StringWriter(strBuilder))


            textWriter.Formatting = Newtonsoft.Json.Formatting.Indented

            textWriter.WriteStartObject()
            textWriter.WritePropertyName("access_token")
            ' Sends the token as currently shown in AccessTokenBox; the field is written even when
            ' that text is empty.
            textWriter.WriteValue(AccessTokenBox.Text)
            textWriter.WritePropertyName("userGstin")
            textWriter.WriteValue("05AAAAU6537D1ZO")
            ' All values in this body, numbers included, are written with WriteValue of a String,
            ' so each ends up as a quoted JSON string such as "656", not a JSON number.
            textWriter.WritePropertyName("supply_type")
            textWriter.WriteValue("outward")
            textWriter.WritePropertyName("sub_supply_type")
            textWriter.WriteValue("supply")
            textWriter.WritePropertyName("sub_supply_description")
            textWriter.WriteValue("")
            textWriter.WritePropertyName("document_type")
            textWriter.WriteValue("tax invoice")
            textWriter.WritePropertyName("document_number")
            textWriter.WriteValue("INV123-10")
            textWriter.WritePropertyName("document_date")
            textWriter.WriteValue("10/05/2022")
            textWriter.WritePropertyName("gstin_of_consignor")
            textWriter.WriteValue("05AAAAU6537D1ZO")
            textWriter.WritePropertyName("legal_name_of_consignor")
            textWriter.WriteValue("Sample Consignor")
            textWriter.WritePropertyName("address1_of_consignor")
            textWriter.WriteValue("1 Sample Street")
            textWriter.WritePropertyName("address2_of_consignor")
            textWriter.WriteValue("Sample Area")
            textWriter.WritePropertyName("place_of_consignor")
            textWriter.WriteValue("Dehradun")
            textWriter.WritePropertyName("pincode_of_consignor")
            textWriter.WriteValue("248001")
            textWriter.WritePropertyName("state_of_consignor")
            textWriter.WriteValue("UTTARAKHAND")
            textWriter.WritePropertyName("actual_from_state_name")
            textWriter.WriteValue("UTTARAKHAND")
            textWriter.WritePropertyName("gstin_of_consignee")
            ' The consignee GSTIN is written as the literal "URP" instead of a fifteen-character
            ' GSTIN like the consignor's.
            textWriter.WriteValue("URP")
            textWriter.WritePropertyName("legal_name_of_consignee")
            textWriter.WriteValue("Sample Consignee")
            textWriter.WritePropertyName("address1_of_consignee")
            textWriter.WriteValue("2 Example Lane")
            textWriter.WritePropertyName("address2_of_consignee")
            textWriter.WriteValue("Example Village")
            textWriter.WritePropertyName("place_of_consignee")
            textWriter.WriteValue("Kolar")
            textWriter.WritePropertyName("pincode_of_consignee")
            textWriter.WriteValue("563115")
            textWriter.WritePropertyName("state_of_supply")
            textWriter.WriteValue("KARNATAKA")
            textWriter.WritePropertyName("actual_to_state_name")
            textWriter.WriteValue("KARNATAKA")
            textWriter.WritePropertyName("transaction_type")
            textWriter.WriteValue("1")
            textWriter.WritePropertyName("other_value")
            textWriter.WriteValue("0")
            ' The header totals agree with the single item below. The taxable amount is 100.00,
            ' IGST at the item's igst_rate of 3 is 100 × 3 / 100 = 3.00, and CGST, SGST and cess
            ' are 0, so the total is 100.00 + 3.00 = 103.00. Changing the item means recomputing
            ' these four values by hand, because nothing derives them.
            textWriter.WritePropertyName("total_invoice_value")
            textWriter.WriteValue("103.00")
            textWriter.WritePropertyName("taxable_amount")
            textWriter.WriteValue("100.00")
            textWriter.WritePropertyName("cgst_amount")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("sgst_amount")
            textWriter.WriteValue("0")
            ' Only IGST is non-zero while CGST and SGST stay 0, which matches consignor and
            ' consignee being in different states (UTTARAKHAND and KARNATAKA).
            textWriter.WritePropertyName("igst_amount")
            textWriter.WriteValue("3.00")
            textWriter.WritePropertyName("cess_amount")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("cess_nonadvol_value")
            textWriter.WriteValue("")
            textWriter.WritePropertyName("transporter_id")
            textWriter.WriteValue("")
            textWriter.WritePropertyName("transporter_name")
            textWriter.WriteValue("")
            textWriter.WritePropertyName("transporter_document_number")
            textWriter.WriteValue("")
            textWriter.WritePropertyName("transporter_document_date")
            textWriter.WriteValue("")
            textWriter.WritePropertyName("transportation_mode")
            textWriter.WriteValue("road")
            ' Distance is sent as the string "656" together with road mode and a vehicle number.
            ' No unit is written; it is whatever the receiving service assumes.
            textWriter.WritePropertyName("transportation_distance")
            textWriter.WriteValue("656")
            textWriter.WritePropertyName("vehicle_number")
            textWriter.WriteValue("MH40KR1234")
            textWriter.WritePropertyName("vehicle_type")
            textWriter.WriteValue("Regular")
            textWriter.WritePropertyName("generate_status")
            textWriter.WriteValue("1")
            textWriter.WritePropertyName("data_source")
            textWriter.WriteValue("erp")
            textWriter.WritePropertyName("user_ref")
            textWriter.WriteValue("1232435466sdsf234")
            textWriter.WritePropertyName("location_code")
            textWriter.WriteValue("XYZ")
            textWriter.WritePropertyName("eway_bill_status")
            textWriter.WriteValue("ABC")
            textWriter.WritePropertyName("auto_print")
            textWriter.WriteValue("Y")
            textWriter.WritePropertyName("email")
            textWriter.WriteValue("user@mail.example")

            ' itemList is an array holding exactly one object. Another item means another
            ' WriteStartObject to WriteEndObject run before WriteEndArray, plus matching changes
            ' to the header totals.
            textWriter.WritePropertyName("itemList")
            textWriter.WriteStartArray()

            textWriter.WriteStartObject()
            textWriter.WritePropertyName("product_name")
            textWriter.WriteValue("Wheat")
            textWriter.WritePropertyName("product_description")
            textWriter.WriteValue("Wheat")
            textWriter.WritePropertyName("hsn_code")
            textWriter.WriteValue("1001")
            textWriter.WritePropertyName("quantity")
            textWriter.WriteValue("4")
            textWriter.WritePropertyName("unit_of_product")
            textWriter.WriteValue("BOX")
            textWriter.WritePropertyName("cgst_rate")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("sgst_rate")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("igst_rate")
            textWriter.WriteValue("3")
            textWriter.WritePropertyName("cess_rate")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("cessNonAdvol")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("taxable_amount")
            ' The item's taxable amount, "100", is the same figure as the header's taxable_amount
            ' "100.00", only formatted differently.
            textWriter.WriteValue("100")
            textWriter.WriteEndObject()

            ' The array has to be closed before the root object, mirroring the order in which they
            ' were opened. The writer tracks this nesting and will not produce valid JSON if the
            ' end calls are out of order.
            textWriter.WriteEndArray()
            textWriter.WriteEndObject()

        End Using
        ' The send and receive sequence is the same as in the token handler; only the endpoint and
        ' the handling of the reply differ.
        Try
            Dim request As WebRequest = WebRequest.Create("https://clientbasic.mastersindia.co/ewayBillsGenerate")
            ''afterwards declare the type of the request as post to send data 
            request.Method = "post"

            request.ContentType = " application/json"

            Dim postData As Byte() = Encoding.UTF8.GetBytes(strBuilder.ToString())
            request.ContentLength = postData.Length
            Dim requestStream As Stream = request.GetRequestStream()
            requestStream.Write(postData, 0, postData.Length)
            requestStream.Close()
            Dim response As WebResponse = request.GetResponse()

            requestStream = response.GetResponseStream()
            Dim reader As New StreamReader(requestStream)
            Dim responseFromServer As String = reader.ReadToEnd()

            reader.Close()
            requestStream.Close()
            response.Close()


            ' The raw reply goes into ReplyJsonBox before parsing, so it stays visible even if the
            ' lookups below fail.
            ReplyJsonBox.Text = responseFromServer
            jobj = JObject.Parse(responseFromServer)
            ' Reads results.message as text. If message is an object, ToString renders it as
            ' indented JSON; if either property is missing, SelectToken yields Nothing and
            ' ToString throws into the Catch.
            ErrorMessageBox.Text = jobj.SelectToken("results").SelectToken("message").ToString
            ' Reads ewayBillNo from inside results.message, which only works when message is an
            ' object. Because the line above runs first, ErrorMessageBox is already filled even
            ' when this lookup fails and control jumps to the Catch, leaving EWayBillNoBox with
            ' its old text.
            EWayBillNoBox.Text = jobj.SelectToken("results").SelectToken("message").SelectToken("ewayBillNo").ToString

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Posts a cancel request for the bill number shown in EWayBillNoBox, which was either filled
    ''' by the generate handler or typed in by hand. The reply is only displayed.
    ''' </summary>
    Private Sub CancelEWayBillButton_Click(sender As Object, e As EventArgs) Handles CancelEWayBillButton.Click

        Dim strBuilder As New StringBuilder
        Using textWriter As JsonWriter = New JsonTextWriter(New StringWriter(strBuilder))


            textWriter.Formatting = Newtonsoft.Json.Formatting.Indented

            textWriter.WriteStartObject()
            textWriter.WritePropertyName("access_token")
            textWriter.WriteValue(AccessTokenBox.Text)
            textWriter.WritePropertyName("userGstin")
            textWriter.WriteValue("05AAAAU6537D1ZO")
            textWriter.WritePropertyName("eway_bill_number")
            ' The number is sent as a string taken straight from the box, with no check; an empty
            ' box sends "".
            textWriter.WriteValue(EWayBillNoBox.Text)
            textWriter.WritePropertyName("reason_of_cancel")
            textWriter.WriteValue("Others")
            textWriter.WritePropertyName("cancel_remark")
            textWriter.WriteValue("Cancelled the order")
            textWriter.WritePropertyName("data_source")
            textWriter.WriteValue("erp")
            textWriter.WriteEndObject()

        End Using
        ' The request goes out only after the writer has been disposed, so the body in strBuilder
        ' is complete before it is encoded.
        Try
            Dim request As WebRequest = WebRequest.Create("https://clientbasic.mastersindia.co/ewayBillCancel")
            ''afterwards declare the type of the request as post to send data 
            request.Method = "post"

            request.ContentType = " application/json"

            Dim postData As Byte() = Encoding.UTF8.GetBytes(strBuilder.ToString())
            request.ContentLength = postData.Length
            Dim requestStream As Stream = request.GetRequestStream()
            requestStream.Write(postData, 0, postData.Length)
            requestStream.Close()
            Dim response As WebResponse = request.GetResponse()

            requestStream = response.GetResponseStream()
            Dim reader As New StreamReader(requestStream)
            Dim responseFromServer As String = reader.ReadToEnd()

            reader.Close()
            requestStream.Close()
            response.Close()
            MessageBox.Show(responseFromServer)

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sends a GET (the default method, since none is set) with the token and two GSTINs in the
    ''' query string, then shows the reply both in EInvoiceReplyBox and in a message box.
    ''' </summary>
    Private Sub GetDetailsButton_Click(sender As Object, e As EventArgs) Handles GetDetailsButton.Click
        Try

            ' The token text is joined into the URL exactly as it appears in the box. DirectCast
            ' to HttpWebRequest holds for an https address, since WebRequest.Create returns that
            ' type for http and https schemes.
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create("https://pro.mastersindia.co/gstinDetails?access_token=" & AccessTokenBox.Text & "&user_gstin=27AAACZ0000Z1Z5&gstin=27AAAPZ0000Z1Z1"), HttpWebRequest)
            Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
            Dim dataStream As Stream = response.GetResponseStream
            Dim reader As New StreamReader(dataStream)
            ' The whole reply is already in a string at this point, so closing the response,
            ' stream and reader afterwards does not affect what is displayed.
            Dim responseFromServer As String = reader.ReadToEnd
            response.Close()
            dataStream.Close()
            reader.Close()
            ' This box is shared with the e-invoice handler, which writes its request JSON here,
            ' so whichever of the two ran last decides what the box shows.
            EInvoiceReplyBox.Text = responseFromServer
            MessageBox.Show(responseFromServer)

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a nested e-invoice request, shows that request JSON in EInvoiceReplyBox, posts it,
    ''' and shows the reply in ReplyJsonBox and a message box.
    ''' </summary>
    Private Sub GenerateEInvoiceButton_Click(sender As Object, e As EventArgs) Handles GenerateEInvoiceButton.Click
        Dim strBuilder As New StringBuilder
        Using textWriter As JsonWriter = New JsonTextWriter(New StringWriter(strBuilder))


            textWriter.Formatting = Newtonsoft.Json.Formatting.Indented

            textWriter.WriteStartObject()
            textWriter.WritePropertyName("access_token")
            textWriter.WriteValue(AccessTokenBox.Text)
            ' The same literal is written again as the seller's gstin below, so the sending user
            ' and the seller are the same party in this body.
            textWriter.WritePropertyName("user_gstin")
            textWriter.WriteValue("09AAAPG7885R002")
            textWriter.WritePropertyName("data_source")
            textWriter.WriteValue("erp")
            ' Each section is a nested object opened with WriteStartObject after its property name
            ' and closed with WriteEndObject before the next property, so every section stays a
            ' sibling under the root.
            textWriter.WritePropertyName("transaction_details")
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("supply_type")
            textWriter.WriteValue("B2B")
            textWriter.WritePropertyName("charge_type")
            textWriter.WriteValue("N")
            textWriter.WritePropertyName("igst_on_intra")
            textWriter.WriteValue("N")
            textWriter.WritePropertyName("ecommerce_gstin")
            textWriter.WriteValue("")
            textWriter.WriteEndObject()
            textWriter.WritePropertyName("document_details")
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("document_type")
            textWriter.WriteValue("INV")
            textWriter.WritePropertyName("document_number")
            textWriter.WriteValue("MIPLH/106")
            textWriter.WritePropertyName("document_date")
            textWriter.WriteValue("12/08/2022")
            textWriter.WriteEndObject()
            textWriter.WritePropertyName("seller_details")
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("gstin")
            textWriter.WriteValue("09AAAPG7885R002")
            textWriter.WritePropertyName("legal_name")
            textWriter.WriteValue("MastersIndia UP")
            textWriter.WritePropertyName("trade_name")
            textWriter.WriteValue("MastersIndia UP")
            textWriter.WritePropertyName("address1")
            textWriter.WriteValue("Vila")
            textWriter.WritePropertyName("address2")
            textWriter.WriteValue("Vila")
            textWriter.WritePropertyName("location")
            textWriter.WriteValue("Noida")
            textWriter.WritePropertyName("pincode")
            textWriter.WriteValue("201301")
            textWriter.WritePropertyName("state_code")
            textWriter.WriteValue("UTTAR PRADESH")
            textWriter.WritePropertyName("phone_number")
            textWriter.WriteValue("9876543231")
            textWriter.WritePropertyName("email")
            textWriter.WriteValue("")
            textWriter.WriteEndObject()
            textWriter.WritePropertyName("buyer_details")
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("gstin")
            textWriter.WriteValue("05AAAPG7885R002")
            textWriter.WritePropertyName("legal_name")
            textWriter.WriteValue("MastersIndia UT")
            textWriter.WritePropertyName("trade_name")
            textWriter.WriteValue("MastersIndia UT")
            textWriter.WritePropertyName("address1")
            textWriter.WriteValue("Kila")
            textWriter.WritePropertyName("address2")
            textWriter.WriteValue("Kila")
            textWriter.WritePropertyName("location")
            textWriter.WriteValue("Nainital")
            textWriter.WritePropertyName("pincode")
            textWriter.WriteValue("263001")
            ' place_of_supply is written as the string "5", while the state itself appears by name
            ' in state_code.
            textWriter.WritePropertyName("place_of_supply")
            textWriter.WriteValue("5")
            textWriter.WritePropertyName("state_code")
            textWriter.WriteValue("UTTARAKHAND")
            textWriter.WritePropertyName("phone_number")
            textWriter.WriteValue("9876543231")
            textWriter.WritePropertyName("email")
            textWriter.WriteValue("")
            textWriter.WriteEndObject()
            ' reference_details contains one nested object and two arrays with one element each.
            ' It stays open until the WriteEndObject that follows contract_details, so all three
            ' end up inside it.
            textWriter.WritePropertyName("reference_details")
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("invoice_remarks")
            textWriter.WriteValue("Invoice Remarks")
            textWriter.WritePropertyName("document_period_details")
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("invoice_period_start_date")
            textWriter.WriteValue("2020-08-06")
            textWriter.WritePropertyName("invoice_period_end_date")
            textWriter.WriteValue("2020-08-07")
            textWriter.WriteEndObject()
            textWriter.WritePropertyName("preceding_document_details")
            textWriter.WriteStartArray()
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("reference_of_original_invoice")
            textWriter.WriteValue("CFRT/0006")
            textWriter.WritePropertyName("preceding_invoice_date")
            textWriter.WriteValue("07/03/2020")
            textWriter.WritePropertyName("other_reference")
            textWriter.WriteValue("2334")
            textWriter.WriteEndObject()
            textWriter.WriteEndArray()
            textWriter.WritePropertyName("contract_details")
            textWriter.WriteStartArray()
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("receipt_advice_number")
            textWriter.WriteValue("aaa")
            textWriter.WritePropertyName("receipt_advice_date")
            textWriter.WriteValue("07/03/2020")
            textWriter.WritePropertyName("batch_reference_number")
            textWriter.WriteValue("2334")
            textWriter.WritePropertyName("contract_reference_number")
            textWriter.WriteValue("2334")
            textWriter.WritePropertyName("other_reference")
            textWriter.WriteValue("2334")
            textWriter.WritePropertyName("project_reference_number")
            textWriter.WriteValue("2334")
            textWriter.WritePropertyName("vendor_po_reference_number")
            textWriter.WriteValue("233433454545")
            textWriter.WritePropertyName("vendor_po_reference_date")
            textWriter.WriteValue("07/02/2020")
            textWriter.WriteEndObject()
            textWriter.WriteEndArray()
            textWriter.WriteEndObject()
            textWriter.WritePropertyName("additional_document_details")
            ' additional_document_details is a root-level array holding a single object. Its
            ' supporting_document value keeps its trailing spaces, because WriteValue writes
            ' strings unchanged.
            textWriter.WriteStartArray()
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("supporting_document_url")
            textWriter.WriteValue("asafsd")
            textWriter.WritePropertyName("supporting_document")
            textWriter.WriteValue("india    ")
            textWriter.WritePropertyName("additional_information")
            textWriter.WriteValue("india")
            textWriter.WriteEndObject()
            textWriter.WriteEndArray()
            textWriter.WritePropertyName("value_details")
            textWriter.WriteStartObject()
            ' These totals agree with the one item. The assessable value is 4, IGST at gst_rate 5
            ' is 4 × 5 / 100 = 0.2, and CGST, SGST, cess, discount and other charges are 0, so the
            ' invoice value is 4 + 0.2 = 4.2. Nothing computes these, so changing the item means
            ' updating them by hand.
            textWriter.WritePropertyName("total_assessable_value")
            textWriter.WriteValue("4")
            textWriter.WritePropertyName("total_cgst_value")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("total_sgst_value")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("total_igst_value")
            textWriter.WriteValue("0.2")
            textWriter.WritePropertyName("total_cess_value")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("total_cess_value_of_state")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("total_discount")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("total_other_charge")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("total_invoice_value")
            textWriter.WriteValue("4.2")
            textWriter.WritePropertyName("round_off_amount")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("total_invoice_value_additional_currency")
            textWriter.WriteValue("0")
            textWriter.WriteEndObject()
            ' The one item follows the same arithmetic as the totals: quantity 1 × unit_price 4 =
            ' total_amount 4 = assessable_value 4, and total_item_value 4.2 adds the 0.2 IGST.
            textWriter.WritePropertyName("item_list")
            textWriter.WriteStartArray()
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("item_serial_number")
            textWriter.WriteValue("501")
            textWriter.WritePropertyName("product_description")
            textWriter.WriteValue("Wheat desc")
            textWriter.WritePropertyName("is_service")
            textWriter.WriteValue("N")
            textWriter.WritePropertyName("hsn_code")
            textWriter.WriteValue("1001")
            textWriter.WritePropertyName("bar_code")
            textWriter.WriteValue("1212")
            textWriter.WritePropertyName("quantity")
            textWriter.WriteValue("1")
            textWriter.WritePropertyName("free_quantity")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("unit")
            textWriter.WriteValue("KGS")
            textWriter.WritePropertyName("unit_price")
            textWriter.WriteValue("4")
            textWriter.WritePropertyName("total_amount")
            textWriter.WriteValue("4")
            textWriter.WritePropertyName("pre_tax_value")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("discount")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("other_charge")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("assessable_value")
            textWriter.WriteValue("4")
            textWriter.WritePropertyName("gst_rate")
            textWriter.WriteValue("5")
            textWriter.WritePropertyName("igst_amount")
            textWriter.WriteValue("0.2")
            textWriter.WritePropertyName("cgst_amount")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("sgst_amount")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("cess_rate")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("cess_amount")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("cess_nonadvol_amount")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("state_cess_rate")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("state_cess_amount")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("state_cess_nonadvol_amount")
            textWriter.WriteValue("0")
            textWriter.WritePropertyName("total_item_value")
            textWriter.WriteValue("4.2")
            textWriter.WritePropertyName("country_origin")
            textWriter.WriteValue("")
            textWriter.WritePropertyName("order_line_reference")
            textWriter.WriteValue("")
            textWriter.WritePropertyName("product_serial_number")
            textWriter.WriteValue("")
            ' batch_details is an object nested inside the item, so three end calls follow it: one
            ' for the batch, one for the item and one for the root, with the array closed in
            ' between.
            textWriter.WritePropertyName("batch_details")
            textWriter.WriteStartObject()
            textWriter.WritePropertyName("name")
            textWriter.WriteValue("")
            textWriter.WritePropertyName("expiry_date")
            textWriter.WriteValue("31/10/2020")
            textWriter.WritePropertyName("warranty_date")
            textWriter.WriteValue("31/10/2020")
            textWriter.WriteEndObject()
            textWriter.WriteEndObject()
            textWriter.WriteEndArray()
            textWriter.WriteEndObject()

        End Using
        ' The request body, not a reply, goes into EInvoiceReplyBox before sending. This lets the
        ' user see what was built even if the request then fails.
        EInvoiceReplyBox.Text = strBuilder.ToString
        ' Send and receive follow the same sequence as the other POST handlers, from the encoded
        ' body through to reading the reply into a string.
        Try
            Dim request As WebRequest = WebRequest.Create("https://clientbasic.mastersindia.co/generateEinvoice")
            ''afterwards declare the type of the request as post to send data 
            request.Method = "post"

            request.ContentType = " application/json"

            Dim postData As Byte() = Encoding.UTF8.GetBytes(strBuilder.ToString())
            request.ContentLength = postData.Length
            Dim requestStream As Stream = request.GetRequestStream()
            requestStream.Write(postData, 0, postData.Length)
            requestStream.Close()
            Dim response As WebResponse = request.GetResponse()

            requestStream = response.GetResponseStream()
            Dim reader As New StreamReader(requestStream)
            Dim responseFromServer As String = reader.ReadToEnd()

            reader.Close()
            requestStream.Close()
            response.Close()


            ' Unlike the e-way bill handler, this one does not parse the reply, so the shared jobj
            ' field is left unchanged by an e-invoice.
            ReplyJsonBox.Text = responseFromServer
            MessageBox.Show(responseFromServer)

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Every handler reads controls such as AccessTokenBox, which only exist once
    ''' InitializeComponent has run in this constructor.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.  
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.  
    End Sub

    Private Sub EwayBillForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
