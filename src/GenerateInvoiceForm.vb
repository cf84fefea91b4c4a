' Shows a form that gathers seller, buyer, shipping and dispatch details for one saved sale
' invoice and runs a background request to register it as an e-invoice. On load it fills the state
' lists and then reads the seller, the buyer, the shipping record and the invoice header and lines
' from the local SQL Server Compact database. All of these readers share one connection, and each
' opens and closes it in turn. Invoice dates, tax totals and line items are kept in private
' fields, and freight is added as an extra line. The save button and the worker's DoWork both hand
' off to NumericTypes.Execute, a timer starts the worker after a few ticks, and the completion
' handler reports the outcome or finishes a close that was held back while the worker ran.
Imports System.Data.SqlServerCe
Imports System.Text
Imports System.Net
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class GenerateInvoiceForm
    Dim conString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by every loader below; each one opens and closes it within a single call, so a loader
    ''' must not run while another still holds it open, because opening an already open connection
    ''' throws.
    ''' </summary>
    Dim con As New SqlCeConnection(conString)
    ''' <summary>
    ''' The Friend fields from here to _invoiceId are inputs that must be set before the form loads,
    ''' since the Load handler reads them. An empty _clientId makes the buyer fields come from the
    ''' invoice row instead of the client register.
    ''' </summary>
    Friend _clientId As String = String.Empty
    Friend _clientGstinValue As String = String.Empty
    Friend _invoiceId As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a close arrives while the worker is busy; the completion handler
    ''' then closes the form for real.
    ''' </summary>
    Private Blnclose As Boolean = False
    Private DocumentType As String = String.Empty
    Private InvoiceNo As String = String.Empty
    Private InvoiceDate As String = String.Empty
    ''' <summary>
    ''' Parsed invoice date; the string dates below are derived from it in LoadInvoiceData.
    ''' </summary>
    Private InvoiceDt As DateTime
    Private SellerAddress1 As String = String.Empty
    Private SellerAddress2 As String = String.Empty
    Private BuyerAddress1 As String = String.Empty
    Private BuyerAddress2 As String = String.Empty
    Private DeliveryAddress1 As String = String.Empty
    Private DeliveryAddress2 As String = String.Empty
    Private DispatchAddress1 As String = String.Empty
    Private DispatchAddress2 As String = String.Empty
    Private SalesOrderDate As String = String.Empty
    Private PurchaseOrderDate As String = String.Empty
    Private BuyerStateCode As String = String.Empty
    Private InvoiceSubTotalAmt As Decimal = 0D
    Private InvoiceTotalAmt As Decimal = 0D
    ''' <summary>
    ''' Holds the invoice line items, filled once in LoadInvoiceData with the columns of its
    ''' particulars query, plus an optional freight row.
    ''' </summary>
    Private dtInvoiceParticulars As New DataTable
    Private IgstAmt As Decimal = 0D
    Private SgstAmt As Decimal = 0D
    Private CgstAmt As Decimal = 0D
    Private CessAmt As Decimal = 0D
    Private pTCSAmt As Decimal = 0D
    Private ShippingCharges As Decimal = 0D
    Private SalesOrderNo As String = String.Empty
    Dim body As StringBuilder = New StringBuilder()
    ''' <summary>
    ''' Counts timer ticks; the worker is not started until the count passes 4.
    ''' </summary>
    Private ex As Integer = 0
    ''' <summary>
    ''' When true, the completion handler shows clienterror (or a generic message) and closes the
    ''' form.
    ''' </summary>
    Private failed As Boolean = False
    ''' <summary>
    ''' On failure this may hold several reasons separated by "||", which the completion handler
    ''' turns into separate lines.
    ''' </summary>
    Dim errmsg As String = String.Empty
    Friend _irn As String = String.Empty
    Friend _ackNumber As String = String.Empty
    Friend _ackDate As String = String.Empty
    Friend _signedInvoice As String = String.Empty
    ''' <summary>
    ''' Read by the completion handler to choose between the success message, which quotes _irn, and
    ''' the failure message.
    ''' </summary>
    Friend _isGenerated As Boolean = False
    Friend _signedQrCode As String = String.Empty

    Private JsonData As JObject
    Private clienterror As String = String.Empty
    ''' <summary>
    ''' Filled by GetAuth from the access_token field of the auth response; it stays unchanged if
    ''' that call fails.
    ''' </summary>
    Private token As String = String.Empty


    ''' <summary>
    ''' The order matters here: FillBuyerData and FillSellerData set combo text, so the state lists
    ''' must be bound first. LoadInvoiceData runs last, so its client GSTIN and client fields win
    ''' over those set earlier.
    ''' </summary>
    Private Sub GenerateInvoiceForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        FillStates()
        FillSellerData()

        If _clientId <> String.Empty Then
            FillBuyerData()
        End If
        ' Applied after FillBuyerData, which reads GSTIN but never uses it, so the caller's value
        ' fills the box until the invoice row overrides it.
        txtclientgstin.Text = _clientGstinValue
        FetchShippingDetails()

        ' Toggling to True and back guarantees that CheckedChanged fires and the disable branch
        ' runs, even if the box already starts unchecked, where setting False alone would raise no
        ' event.
        chkincludedispatch.Checked = True
        chkincludedispatch.Checked = False

        chkincludeshipping.Checked = True
        chkincludeshipping.Checked = False

        LoadInvoiceData()

    End Sub

    ''' <summary>
    ''' Each combo takes the result of its own lookup call instead of one shared list object. Combos
    ''' bound to the same list share a position in the form's binding context, and then changing one
    ''' would change the others. Clearing Text leaves each combo with no state chosen until a loader
    ''' fills it.
    ''' </summary>
    Private Sub FillStates()

        cmbclientstate.ValueMember = "StateName"
        cmbclientstate.DisplayMember = "StateName"
        cmbclientstate.DataSource = BillingData.LoadLookupTable("statename")
        cmbclientstate.Text = ""

        cmbsellerstate.ValueMember = "StateName"
        cmbsellerstate.DisplayMember = "StateName"
        cmbsellerstate.DataSource = BillingData.LoadLookupTable("statename")
        cmbsellerstate.Text = ""

        cmbshippingstate.ValueMember = "StateName"
        cmbshippingstate.DisplayMember = "StateName"
        cmbshippingstate.DataSource = BillingData.LoadLookupTable("statename")
        cmbshippingstate.Text = ""

        cmbdispatchstate.ValueMember = "StateName"
        cmbdispatchstate.DisplayMember = "StateName"
        cmbdispatchstate.DataSource = BillingData.LoadLookupTable("statename")
        cmbdispatchstate.Text = ""

    End Sub

    ''' <summary>
    ''' Copies only the first CompanySetup row into the seller fields, skipping null columns so the
    ''' controls keep their current text.
    ''' </summary>
    Private Sub FillSellerData()

        con.Open()
        Dim str As String = "Select CompanyName, Address, GSTIN, State, City, PinCode from CompanySetup"
        Dim sql As New SqlCeCommand(str, con)
        Dim reader As SqlCeDataReader = sql.ExecuteReader()
        If reader.Read Then

            If reader("CompanyName") IsNot DBNull.Value Then
                txtsellerbusinessname.Text = reader.Item("CompanyName").ToString
            End If

            If reader("Address") IsNot DBNull.Value Then
                txtselleraddress.Text = reader.Item("Address").ToString
            End If

            If reader("State") IsNot DBNull.Value Then
                cmbsellerstate.Text = reader.Item("State").ToString
            End If

            If reader("City") IsNot DBNull.Value Then
                txtsellercity.Text = reader.Item("City").ToString
            End If

            If reader("PinCode") IsNot DBNull.Value Then
                txtsellerpincode.Text = reader.Item("PinCode").ToString
            End If

            If reader("GSTIN") IsNot DBNull.Value Then
                txtsellergstin.Text = reader.Item("GSTIN").ToString
            End If

        End If

        reader.Close()
        con.Close()


    End Sub


    ''' <summary>
    ''' Loads the buyer by _clientId and prefers LegalName, falling back to FullName only when
    ''' LegalName is null.
    ''' </summary>
    Private Sub FillBuyerData()

        con.Open()
        Dim str As String = "Select FullName, LegalName, Address, GSTIN, State, City, PinCode from ClientRegister where ClientId = @Id"
        Dim cmd As New SqlCeCommand(str, con)
        cmd.Parameters.AddWithValue("Id", _clientId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        If reader.Read Then

            If reader("LegalName") IsNot DBNull.Value Then
                txtclientname.Text = reader.Item("LegalName").ToString
            ElseIf reader("FullName") IsNot DBNull.Value Then
                txtclientname.Text = reader.Item("FullName").ToString
            End If

            If reader("Address") IsNot DBNull.Value Then
                txtclientaddress.Text = reader.Item("Address").ToString
            End If

            If reader("State") IsNot DBNull.Value Then
                cmbclientstate.Text = reader.Item("State").ToString
            End If

            If reader("City") IsNot DBNull.Value Then
                txtclientcity.Text = reader.Item("City").ToString
            End If

            If reader("PinCode") IsNot DBNull.Value Then
                txtclientpincode.Text = reader.Item("PinCode").ToString
            End If

        End If

        reader.Close()
        con.Close()


    End Sub

    ''' <summary>
    ''' With no invoice id there is nothing to e-invoice, so the form closes at once.
    ''' </summary>
    Private Sub LoadInvoiceData()

        If _invoiceId = String.Empty Then

            Me.Close()
            Exit Sub

        End If

        ' The freight tax and cess rates are read only when the invoice has a shipping amount.
        ' They go into the freight line that is added after the particulars.
        Dim strPluginRate As String = String.Empty
        Dim strPluginCessRate As String = String.Empty

        con.Open()

        Dim str As String = "Select * from SaleInvoices where Id = @Id"
        Dim sql As New SqlCeCommand(str, con)
        sql.Parameters.AddWithValue("Id", _invoiceId)
        Dim reader As SqlCeDataReader = sql.ExecuteReader()
        If reader.Read Then
            DocumentType = "INV"

            If reader("InvoiceNo") IsNot DBNull.Value Then
                InvoiceNo = reader.Item("InvoiceNo").ToString
            End If

            If reader("TranDate") IsNot DBNull.Value Then
                ' The custom format's "/" is replaced by the culture's date separator. In a
                ' culture that uses "-", the output would come out as dd-MM-yyyy, so the Replace
                ' turns it back into dd/MM/yyyy.
                InvoiceDt = CDate(reader.Item("TranDate"))
                InvoiceDate = Format(InvoiceDt, "dd/MM/yyyy")
                InvoiceDate = InvoiceDate.Replace("-", "/")
                ' The sales order date is set to one day before the invoice date, and the purchase
                ' order date below to one day after.
                SalesOrderDate = Format(InvoiceDt.AddDays(-1), "dd/MM/yyyy")
                SalesOrderDate = SalesOrderDate.Replace("-", "/")
                PurchaseOrderDate = Format(InvoiceDt.AddDays(+1), "dd/MM/yyyy")
                PurchaseOrderDate = PurchaseOrderDate.Replace("-", "/")

            End If

            If reader("InvoiceNo") IsNot DBNull.Value Then
                InvoiceNo = reader.Item("InvoiceNo").ToString
            End If

            If reader("TotalAmount") IsNot DBNull.Value Then
                InvoiceTotalAmt = CDec(reader.Item("TotalAmount"))
            End If

            If reader("SubTotalAmount") IsNot DBNull.Value Then
                InvoiceSubTotalAmt = CDec(reader.Item("SubTotalAmount"))
            End If

            If reader("CgstAmt") IsNot DBNull.Value Then
                ' Val reads only the leading numeric part of the value, so text that does not
                ' begin with a number gives 0 instead of throwing. The cess and TCS amounts below
                ' use CDec alone and have no such fallback.
                CgstAmt = CDec(Val(reader.Item("CgstAmt")))
            End If

            If reader("SgstAmt") IsNot DBNull.Value Then
                SgstAmt = CDec(Val(reader.Item("SgstAmt")))
            End If

            If reader("IgstAmt") IsNot DBNull.Value Then
                IgstAmt = CDec(Val(reader.Item("IgstAmt")))
            End If

            If reader("CessAmt") IsNot DBNull.Value Then
                CessAmt = CDec(reader.Item("CessAmt"))
            End If

            If reader("TCSAmt") IsNot DBNull.Value Then
                pTCSAmt = CDec(reader.Item("TCSAmt"))
            End If

            If reader("ShippingAmt") IsNot DBNull.Value Then

                ShippingCharges = CDec(reader.Item("ShippingAmt").ToString)

                If reader("ShippingTaxRate") IsNot DBNull.Value Then
                    strPluginRate = reader.Item("ShippingTaxRate").ToString
                End If

                If reader("ShippingCessRate") IsNot DBNull.Value Then
                    strPluginCessRate = reader.Item("ShippingCessRate").ToString
                End If

            End If

            If reader("ClientGSTIN") IsNot DBNull.Value Then
                txtclientgstin.Text = CStr(reader.Item("ClientGSTIN"))
            End If

            If reader("POOrder") IsNot DBNull.Value Then
                SalesOrderNo = CStr(reader.Item("POOrder"))
            End If

            ' Gives a missing or empty PO number the placeholder "NA".
            If SalesOrderNo = String.Empty Then
                SalesOrderNo = "NA"
            End If

            ' When no client id is given, the client details stored on the invoice row fill the
            ' buyer fields instead.
            If _clientId = String.Empty Then
                If reader("ClientName") IsNot DBNull.Value Then
                    txtclientname.Text = reader.Item("ClientName").ToString
                End If

                If reader("Address") IsNot DBNull.Value Then
                    txtclientaddress.Text = reader.Item("Address").ToString
                End If

                If reader("ClientState") IsNot DBNull.Value Then
                    cmbclientstate.Text = reader.Item("ClientState").ToString
                End If

            End If

        End If

        reader.Close()

        str = "SELECT ItemId, ItemName, SalePrice, UIUoM, UIQTY, Discount, IGSTRate, CessRate, IsIGSTInvoice, ItemSerialNo from SaleInvoiceParticulars where InvTranId = @Id and Deleted = 0 Order By Id ASC"

        ' Uses its own connection even though con is still open at this point; con is closed only
        ' after the freight row is added.
        Using connection As New SqlCeConnection(conString)
            Using cmd As New SqlCeCommand(str, connection)
                cmd.Parameters.AddWithValue("@Id", _invoiceId)
                Using sda As New SqlCeDataAdapter(cmd)
                    sda.Fill(dtInvoiceParticulars)
                End Using
            End Using
        End Using

        Dim IsIGSTInvoice As Boolean = False

        ' Takes the IGST flag from the first line whose flag is not null, and the freight line
        ' inherits it. If every line is null, the flag stays False.
        For Each rowData As DataRow In dtInvoiceParticulars.Rows

            If rowData.Item("isIGSTInvoice") IsNot DBNull.Value Then
                IsIGSTInvoice = CBool(rowData.Item("isIGSTInvoice"))
                Exit For
            End If

        Next

        ' Freight goes in as an extra line, with its values in the same order as the SELECT
        ' columns: ItemId empty, name, price = ShippingCharges, unit NOS, quantity 1, no discount,
        ' the shipping tax and cess rates, the IGST flag and a serial number. For example, with 3
        ' item lines the freight line gets serial 4.
        If ShippingCharges > 0D Then

            dtInvoiceParticulars.Rows.Add((String.Empty), ("Freight Charges"), (ShippingCharges), ("NOS"), ("1"), Nothing, (strPluginRate), (strPluginCessRate), (IsIGSTInvoice), dtInvoiceParticulars.Rows.Count + 1)

        End If


        con.Close()

    End Sub

    ''' <summary>
    ''' Reads the shipping record of type INVOICE tied to this invoice into the shipping fields. The
    ''' shipping GSTIN is not loaded, so it stays empty until the user fills it or copies it from
    ''' the buyer.
    ''' </summary>
    Private Sub FetchShippingDetails()

        con.Open()
        Dim str As String = "Select * from ShippingRegister where DocId = @Id and DocType = @DocType"
        Dim cmd As New SqlCeCommand(str, con)
        cmd.Parameters.AddWithValue("Id", _invoiceId)
        cmd.Parameters.AddWithValue("DocType", "INVOICE")
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        If reader.Read Then

            If reader("ClientName") IsNot DBNull.Value Then
                txtshippingname.Text = reader.Item("ClientName").ToString
            End If

            If reader("Address") IsNot DBNull.Value Then
                txtshippingaddress.Text = reader.Item("Address").ToString
            End If

            If reader("State") IsNot DBNull.Value Then
                cmbshippingstate.Text = reader.Item("State").ToString
            End If

            If reader("City") IsNot DBNull.Value Then
                txtshippingcity.Text = reader.Item("City").ToString
            End If

            If reader("Pin") IsNot DBNull.Value Then
                txtshippingpincode.Text = reader.Item("Pin").ToString
            End If

        End If

        reader.Close()
        con.Close()


    End Sub


    ''' <summary>
    ''' Copies the buyer's details, GSTIN included, into the shipping fields.
    ''' </summary>
    Private Sub LinkLoadFromCustomer_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLoadFromCustomer.LinkClicked

        txtshippinggstin.Text = txtclientgstin.Text
        txtshippingname.Text = txtclientname.Text
        txtshippingaddress.Text = txtclientaddress.Text
        txtshippingcity.Text = txtclientcity.Text
        txtshippingpincode.Text = txtclientpincode.Text
        cmbshippingstate.Text = cmbclientstate.Text

        txtshippinggstin.Focus()

    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click

        ' Passes the form itself, the sender and the event args to NumericTypes.Execute along with
        ' a fixed integer.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 986224)

    End Sub

    Private Sub TimerActivation_Tick(sender As Object, e As EventArgs) Handles TimerActivation.Tick
        ' Because ex starts at 0, the first five ticks only count up. On the sixth tick (ex = 5)
        ' the worker is started if it is idle and the timer stops, so the worker is started from
        ' here at most once.
        If ex > 4 Then
            Me.lblrequest.Text = "Please wait . . . . . attempting to generate e-invoice on GST network"
            lblrequest.Refresh()
            If Me.BackgroundWorker1.IsBusy <> True Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
            TimerActivation.Enabled = False

        End If
        ex += 1

    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The worker's job is handed to NumericTypes.Execute in the same way as the save button,
        ' with its own fixed integer.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 969812)

    End Sub

    ''' <summary>
    ''' A held-back close takes priority over any result. Blnclose is cleared after Close so a later
    ''' completion does not close again.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        If Blnclose = True Then
            Me.Close()
            Blnclose = False
            Exit Sub
        ElseIf failed = True Then
            ' An empty clienterror gets a generic message, and the form closes after either
            ' message.
            If clienterror = String.Empty Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show(clienterror, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Me.Close()
            Exit Sub
        End If

        Me.PanelServer.Visible = False

        If _isGenerated = True Then
            errmsg = String.Format("E-Invoice No.{0} Generated Successfully", _irn)
            MessageBox.Show(errmsg, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Else
            ' Reasons in errmsg separated by "||" are shown one per line. For example, "A||B" is
            ' shown as A and B on separate lines under the heading.
            errmsg = "Unable to generate e-invoice due to following reasons:" + Environment.NewLine + errmsg.Replace("||", Environment.NewLine)

            MessageBox.Show(errmsg, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)


        End If

    End Sub

    ''' <summary>
    ''' Shipping fields can be edited only while the box is checked; focus moves to the shipping
    ''' GSTIN when it is enabled.
    ''' </summary>
    Private Sub chkincludeshipping_CheckedChanged(sender As Object, e As EventArgs) Handles chkincludeshipping.CheckedChanged

        If chkincludeshipping.Checked = True Then
            txtshippinggstin.Enabled = True
            txtshippingaddress.Enabled = True
            txtshippingcity.Enabled = True
            txtshippingname.Enabled = True
            txtshippingpincode.Enabled = True
            cmbshippingstate.Enabled = True

            txtshippinggstin.Focus()

        Else
            txtshippinggstin.Enabled = False
            txtshippingaddress.Enabled = False
            txtshippingcity.Enabled = False
            txtshippingname.Enabled = False
            txtshippingpincode.Enabled = False
            cmbshippingstate.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Enables the dispatch fields only while dispatch is included, and focuses the company name
    ''' when they are enabled.
    ''' </summary>
    Private Sub chkincludedispatch_CheckedChanged(sender As Object, e As EventArgs) Handles chkincludedispatch.CheckedChanged

        If chkincludedispatch.Checked = True Then
            txtdispatchaddress.Enabled = True
            txtdispatchcity.Enabled = True
            txtdispatchcompany.Enabled = True
            txtdispatchpincode.Enabled = True
            cmbdispatchstate.Enabled = True

            txtdispatchcompany.Focus()

        Else
            txtdispatchaddress.Enabled = False
            txtdispatchcity.Enabled = False
            txtdispatchcompany.Enabled = False
            txtdispatchpincode.Enabled = False
            cmbdispatchstate.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Each address has its line breaks flattened to spaces and is then split into two parts at the
    ''' last space within its first 100 characters. For example, in a 130-character address whose
    ''' last space before position 100 is at index 95, part 1 is characters 0 to 94 and part 2 is
    ''' everything after the space. Addresses of 100 characters or fewer fill only part 1.
    ''' </summary>
    Private Sub TrimAddress()


        Dim Selleradd As String = Trim(txtselleraddress.Text)
        Selleradd = Selleradd.Replace(Environment.NewLine, " ")
        If Selleradd.Length > 100 Then
            Dim LastSpaceIndex As Integer = Selleradd.Substring(0, 100).LastIndexOf(" ")
            SellerAddress1 = Trim(Selleradd.Substring(0, LastSpaceIndex))
            SellerAddress2 = Trim(Selleradd.Substring(LastSpaceIndex + 1))
        Else
            SellerAddress1 = Trim(Selleradd)
            SellerAddress2 = String.Empty
        End If

        Dim Buyeradd As String = Trim(txtclientaddress.Text)
        Buyeradd = Buyeradd.Replace(Environment.NewLine, " ")
        If Buyeradd.Length > 100 Then
            Dim LastSpaceIndex As Integer = Buyeradd.Substring(0, 100).LastIndexOf(" ")
            BuyerAddress1 = Trim(Buyeradd.Substring(0, LastSpaceIndex))
            BuyerAddress2 = Trim(Buyeradd.Substring(LastSpaceIndex + 1))
        Else
            BuyerAddress1 = Trim(Buyeradd)
            BuyerAddress2 = String.Empty
        End If

        Dim Deliveryadd As String = Trim(txtshippingaddress.Text)
        Deliveryadd = Deliveryadd.Replace(Environment.NewLine, " ")
        If Deliveryadd.Length > 100 Then
            Dim LastSpaceIndex As Integer = Deliveryadd.Substring(0, 100).LastIndexOf(" ")
            DeliveryAddress1 = Trim(Deliveryadd.Substring(0, LastSpaceIndex))
            DeliveryAddress2 = Trim(Deliveryadd.Substring(LastSpaceIndex + 1))
        Else
            DeliveryAddress1 = Trim(Deliveryadd)
            DeliveryAddress2 = String.Empty
        End If

        Dim Dispatchadd As String = Trim(txtdispatchaddress.Text)
        Dispatchadd = Dispatchadd.Replace(Environment.NewLine, " ")
        If Dispatchadd.Length > 100 Then
            Dim LastSpaceIndex As Integer = Dispatchadd.Substring(0, 100).LastIndexOf(" ")
            DispatchAddress1 = Trim(Dispatchadd.Substring(0, LastSpaceIndex))
            DispatchAddress2 = Trim(Dispatchadd.Substring(LastSpaceIndex + 1))
        Else
            DispatchAddress1 = Trim(Dispatchadd)
            DispatchAddress2 = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' A close that arrives while the worker is busy is cancelled and the form disabled.
    ''' Cancellation is then requested, and Blnclose makes the completion handler close the form
    ''' once the worker finishes.
    ''' </summary>
    Private Sub GenerateInvoiceForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing


        If BackgroundWorker1.IsBusy Then
            Blnclose = True
            If Me.BackgroundWorker1.IsBusy Then
                Me.BackgroundWorker1.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If


    End Sub

    Private Sub GenerateInvoiceForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    Private Sub LinkLoadFromSeller_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLoadFromSeller.LinkClicked

        txtdispatchcompany.Text = txtsellerbusinessname.Text
        txtdispatchaddress.Text = txtselleraddress.Text
        txtdispatchcity.Text = txtsellercity.Text
        cmbdispatchstate.Text = cmbsellerstate.Text
        txtdispatchpincode.Text = txtsellerpincode.Text

        txtdispatchcompany.Focus()

    End Sub

    ''' <summary>
    ''' The PIN code boxes accept only digits and control keys such as Backspace.
    ''' </summary>
    Private Sub txtclientpincode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtclientpincode.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtsellerpincode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsellerpincode.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtshippingpincode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtshippingpincode.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtdispatchpincode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdispatchpincode.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next control and Shift+Enter to the previous one. The client,
    ''' shipping and dispatch state combos are skipped here because their KeyDown handlers already
    ''' do this through Filter.
    ''' </summary>
    Private Sub GenerateInvoiceForm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        Dim ActiveCntrl As String = Me.ActiveControl.Name
        If ActiveCntrl = "cmbclientstate" OrElse ActiveCntrl = "cmbshippingstate" OrElse ActiveCntrl = "cmbdispatchstate" Then Exit Sub
        With Me
            If (Control.ModifierKeys And Keys.Shift) = Keys.Shift AndAlso e.KeyChar = ChrW(Keys.Return) Then
                SendKeys.Send("+{TAB}")
                e.Handled = True
                Exit Sub
            ElseIf e.KeyChar = ChrW(Keys.Return) Then
                SendKeys.Send("{TAB}")
                e.Handled = True
                Exit Sub
            End If
        End With

    End Sub

    Private Sub cmbclientstate_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbclientstate.KeyDown
        Filter(sender, e)
    End Sub
    Private Sub cmbdispatchstate_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbdispatchstate.KeyDown
        Filter(sender, e)
    End Sub
    Private Sub cmbshippingstate_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbshippingstate.KeyDown
        Filter(sender, e)
    End Sub
    ''' <summary>
    ''' SelectNextControl moves backward for Shift+Enter and forward for Enter; it moves only among
    ''' tab stops, includes nested controls and wraps at the ends. The Shift test is an exact match,
    ''' so Enter with Shift plus another modifier falls through to the forward branch.
    ''' </summary>
    Private Sub Filter(sender As Object, e As KeyEventArgs)
        With Me
            If (Control.ModifierKeys = Keys.Shift) AndAlso (e.KeyCode = Keys.Return) Then
                .SelectNextControl(DirectCast(sender, Control), False, True, True, True)
                e.Handled = True
                Exit Sub
            ElseIf e.KeyCode = Keys.Return OrElse e.KeyCode = Keys.Return Then
                .SelectNextControl(DirectCast(sender, Control), True, True, True, True)
                e.Handled = True
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Sends a password-grant JSON body to the auth endpoint and keeps the access_token from the
    ''' response in token. Any exception, from the request or from a missing token field, is caught,
    ''' leaving token at its previous value.
    ''' </summary>
    Private Sub GetAuth()
        Dim sb As New StringBuilder()
        Using writer As JsonWriter = New JsonTextWriter(New StringWriter(sb))
            writer.Formatting = Newtonsoft.Json.Formatting.Indented
            writer.WriteStartObject()
            writer.WritePropertyName("username")
            writer.WriteValue("<API_USERNAME>")
            writer.WritePropertyName("password")
            writer.WriteValue("<API_PASSWORD>")
            writer.WritePropertyName("client_id")
            writer.WriteValue("<CLIENT_ID>")
            writer.WritePropertyName("client_secret")
            writer.WriteValue("<CLIENT_SECRET>")
            writer.WritePropertyName("grant_type")
            writer.WriteValue("password")
            writer.WriteEndObject()
        End Using

        Try
            Dim request As WebRequest = WebRequest.Create("https://clientbasic.mastersindia.co/oauth/access_token")
            request.Method = "post"
            request.ContentType = " application/json"
            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(sb.ToString())
            ' ContentLength must be set from the encoded byte count, not the string length, before
            ' the request stream is opened.
            request.ContentLength = byteArray.Length
            Dim dataStream As Stream = request.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()
            Dim response As WebResponse = request.GetResponse()
            dataStream = response.GetResponseStream()
            Dim streamReader As New StreamReader(dataStream)
            Dim responseFromServer As String = streamReader.ReadToEnd()
            streamReader.Close()
            dataStream.Close()
            response.Close()
            MessageBox.Show(responseFromServer)
            JsonData = JObject.Parse(responseFromServer)
            token = JsonData.SelectToken("access_token").ToString()
        Catch exc As Exception
        End Try

    End Sub

End Class
