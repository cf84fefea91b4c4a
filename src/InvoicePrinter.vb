' Renders one stored sale invoice to a PDF and returns it as a Base64 string. A caller sets
' PendingInvoiceId and then calls RenderPendingInvoice, which clears Output, reads the invoice
' header through LoadInvoice, and lets RenderInvoice pick a report layout from
' Defaults.InvoiceTemplate. RenderInvoice has OrderDocumentBuilder and InvoicePrinter2 stage the
' document, copies the staged tables into module-level DataTables, binds them and a set of report
' parameters to the chosen LocalReport, and renders it. All state lives in module fields shared
' between calls, so renders must not overlap. An empty result means no pending id, no matching
' invoice, a failed staging step or a rendering error.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports System.Globalization

Module InvoicePrinter

    ''' <summary>
    ''' Opened only inside LoadInvoice for the header query; RenderInvoice builds its own
    ''' short-lived connections from _connectionString instead.
    ''' </summary>
    Dim _connection As New SqlCeConnection(BillingData.GetConnectionString())
    ''' <summary>
    ''' Connection string for the per-query connections that RenderInvoice opens and disposes.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Result of the last render: the Base64 text of the PDF bytes, or empty when nothing was
    ''' rendered. RenderPendingInvoice resets it before each attempt, so a PDF from an earlier
    ''' invoice is not returned again.
    ''' </summary>
    Friend Output As String = String.Empty
    ''' <summary>
    ''' One-shot request: RenderPendingInvoice renders the invoice with this id and clears it once
    ''' LoadInvoice returns, so a second call without setting it again returns an empty string.
    ''' </summary>
    Friend PendingInvoiceId As String = String.Empty
    ''' <summary>
    ''' The particulars, settings, subtotal, document and setup tables are replaced by new instances
    ''' on every render before filling, so rows from a previous invoice are not carried over.
    ''' </summary>
    Dim _particularsTable As DataTable = New DataTable
    Dim _posSettingsTable As DataTable = New DataTable
    Dim _subTotalsTable As DataTable = New DataTable
    Dim _documentsTable As DataTable = New DataTable
    Dim _setupTable As DataTable = New DataTable
    Dim _spareTable As DataTable = New DataTable
    ''' <summary>
    ''' Replaced by one of InvoicePrinter2's report objects on every render that reaches the
    ''' template choice in RenderInvoice.
    ''' </summary>
    Dim _report As LocalReport = New LocalReport
    ''' <summary>
    ''' Sent to the report as ShowTitle, ShowTime and ShowUser, and only for the 58mm and 72mm
    ''' templates.
    ''' </summary>
    Friend _showTitle As Boolean = True
    Friend _showTime As Boolean = False
    Friend _showUser As Boolean = False

    ''' <summary>
    ''' Renders the invoice named by PendingInvoiceId and returns Output. With no pending id it
    ''' returns an empty string at once and reads no data.
    ''' </summary>
    Public Function RenderPendingInvoice(symb As String) As String
        Output = String.Empty
        If PendingInvoiceId = String.Empty Then
            Return Output
        End If
        ' LoadInvoice fills Output through RenderInvoice; if the invoice is missing or rendering
        ' fails, Output keeps the empty value set above.
        LoadInvoice(PendingInvoiceId)
        PendingInvoiceId = String.Empty

        Return Output
    End Function

    ''' <summary>
    ''' Reads the header row of sale invoice ducode and forwards its type, account, tax method and
    ''' tax and discount amounts to RenderInvoice. Null columns keep their defaults: empty strings,
    ''' tax method 0 and amounts 0. When no row matches, it closes the reader and connection and
    ''' returns without rendering, leaving Output empty.
    ''' </summary>
    Private Sub LoadInvoice(ducode As String)

        ' drtype and invtype both receive InvoiceType; RenderInvoice uses the first for the tax
        ' split, DocType and caption, and the second for the grid type and SaveDocumentSetup.
        Dim drtype As String = String.Empty
        Dim accid As String = String.Empty
        Dim docdate As String = String.Empty
        Dim invtype As String = String.Empty
        ' A missing DocTaxMethod leaves 0, which RenderInvoice's tax rules treat the same as 1.
        Dim taxmethod As Integer = 0
        Dim igstamt As Decimal = 0
        Dim cgstamt As Decimal = 0
        Dim discamt As Decimal = 0

        Dim dr1 As SqlCeDataReader = Nothing
        ' Opened before the Try, so an exception from Open reaches the caller of
        ' RenderPendingInvoice; once open, the Finally closes the reader and connection on every
        ' path, including the early Return.
        _connection.Open()
        Try

        Dim qr1 As String = "Select * from SaleInvoices where Id = @Id"
        Dim cmd1 As SqlCeCommand = New SqlCeCommand(qr1, _connection)
        ' The id goes in as a command parameter rather than being joined into the SQL text.
        cmd1.Parameters.AddWithValue("Id", ducode)
        dr1 = cmd1.ExecuteReader
        ' Only the first matching row is read.
        If dr1.Read Then
            If dr1("InvoiceType") IsNot DBNull.Value Then
                drtype = dr1("InvoiceType").ToString()
                invtype = drtype
            End If
            If dr1("AccountId") IsNot DBNull.Value Then accid = dr1("AccountId").ToString()
            ' Val reads the leading numeric part of the value's text and yields 0 when there is
            ' none, so "125.50" gives 125.5; the Double result is then stored as Decimal.
            If dr1("DiscountAmt") IsNot DBNull.Value Then discamt = Val(dr1("DiscountAmt"))
            If dr1("CgstAmt") IsNot DBNull.Value Then cgstamt = Val(dr1("CgstAmt"))
            If dr1("IgstAmt") IsNot DBNull.Value Then igstamt = Val(dr1("IgstAmt"))
            ' Assigned without an explicit conversion, so a value that cannot become an Integer
            ' throws; the Finally still closes the reader and connection.
            If dr1("DocTaxMethod") IsNot DBNull.Value Then taxmethod = dr1("DocTaxMethod")
            ' The invoice id, not a date, is what is passed on as docdate and reaches
            ' PrepareInvoiceDocument.
            docdate = ducode
        Else
            dr1.Close()
            _connection.Close()
            Return
        End If
        dr1.Close()
        _connection.Close()
        Finally
            If dr1 IsNot Nothing Then dr1.Close()
            _connection.Close()
        End Try

        ' An invoice with an account renders as CLIENT and one without as COUNTER; accid is passed
        ' either way, and an empty accid also stops RenderInvoice from looking up a ledger
        ' balance.
        If accid <> String.Empty Then
            RenderInvoice(Defaults.InvoiceTemplate, drtype, "CLIENT", accid, docdate, invtype, taxmethod, igstamt, cgstamt, discamt)
        Else
            RenderInvoice(Defaults.InvoiceTemplate, drtype, "COUNTER", accid, docdate, invtype, taxmethod, igstamt, cgstamt, discamt)
        End If

    End Sub

    ''' <summary>
    ''' Maps the configured template to a report object and layout flags, stages the document, binds
    ''' data and parameters, and renders a PDF into Output. Any exception inside is caught and
    ''' leaves Output empty, so callers see a failure only as an empty string. The template is read
    ''' from Defaults.InvoiceTemplate, the same value LoadInvoice passes as printer.
    ''' </summary>
    Private Sub RenderInvoice(printer As String, drtype As String, acctype As String, acccode As String, docdate As String, documenttype As String, docttax As Integer, docitax As Decimal, doccigst As Decimal, docdiscount As Decimal)
        Try
            ' ishalfa4 selects InvoicePrinter2's total summary as the SubTotals source and, for
            ' A4/A5 layouts, the parameter set that includes GSTSummary; ishidebox becomes
            ' ShowClientInfo; isdocbyled marks the 58mm and 72mm layouts, which take the second
            ' parameter set; itmfnt becomes OrderDocumentBuilder._label and
            ' AppUtilities.BillingMode.
            Dim ishalfa4 As Boolean = False
            Dim ishidebox As Boolean = False
            Dim isdocbyled As Boolean = False
            Dim itmfnt As String = String.Empty

            ' Paired roll templates such as 72mm Classic 1 and 2 share a report object and differ
            ' here only in ishidebox; their grid variants are chosen further down. Trend roll
            ' templates set ishalfa4 and use POSNETAMOUNT, Classic ones use POSFINALAMOUNT.
            Select Case Defaults.InvoiceTemplate
                Case ("A4 Pro 1")
                    _report = InvoicePrinter2.Rpta4Pro1Report
                    ishalfa4 = True
                Case ("A4 Pro 2")
                    _report = InvoicePrinter2.Rpta4Pro2Report
                    ishalfa4 = True
                Case ("A4 Trend 1")
                    _report = InvoicePrinter2.Rpta4Web1Report
                Case ("A4 Trend 2")
                    _report = InvoicePrinter2.Rpta4Web2Report
                Case ("A4 Trend 3")
                    _report = InvoicePrinter2.Rpta4Web3Report
                    ishalfa4 = True
                Case ("A4 Trend 4")
                    _report = InvoicePrinter2.Rpta4Web4Report
                    ishalfa4 = True
                Case ("A4 Trend 5")
                    _report = InvoicePrinter2.Rpta4Web5Report
                    ishalfa4 = True
                Case ("A4 Trend 6")
                    _report = InvoicePrinter2.Rpta4Web6Report
                Case ("A4 Classic 1")
                    _report = InvoicePrinter2.Rpta4ClassicReport
                Case ("A4 Classic 2")
                    _report = InvoicePrinter2.Rpta4Classic2Report
                Case ("A4 Classic 3")
                    _report = InvoicePrinter2.Rpta4Web7Report
                    ishalfa4 = True
                Case ("A5 Classic 1")
                    _report = InvoicePrinter2.Rpta5ClassicReport
                Case ("A5 Classic 2")
                    _report = InvoicePrinter2.Rpta5Classic2Report
                Case ("A5 Classic 3")
                    _report = InvoicePrinter2.Rpta5Classic3Report
                Case ("A5 Classic 4")
                    _report = InvoicePrinter2.Rpta5Classic4Report
                Case ("58mm Classic 1")
                    _report = InvoicePrinter2.Pos58mmReport
                    ishidebox = True
                    isdocbyled = True
                    itmfnt = "POSFINALAMOUNT"
                Case ("58mm Classic 2")
                    _report = InvoicePrinter2.Pos58mmReport
                    ishidebox = False
                    isdocbyled = True
                    itmfnt = "POSFINALAMOUNT"
                Case ("58mm Trend 1")
                    ishalfa4 = True
                    _report = InvoicePrinter2.Pos58mmReport
                    ishidebox = True
                    isdocbyled = True
                    itmfnt = "POSNETAMOUNT"
                Case ("58mm Trend 2")
                    ishalfa4 = True
                    _report = InvoicePrinter2.Pos58mmReport
                    ishidebox = False
                    isdocbyled = True
                    itmfnt = "POSNETAMOUNT"
                Case ("72mm Classic 1")
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = True
                    isdocbyled = True
                    itmfnt = "POSFINALAMOUNT"
                Case ("72mm Classic 2")
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = False
                    isdocbyled = True
                    itmfnt = "POSFINALAMOUNT"
                Case ("72mm Classic 3")
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = True
                    isdocbyled = True
                    itmfnt = "POSFINALAMOUNT"
                Case ("72mm Classic 4")
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = False
                    isdocbyled = True
                    itmfnt = "POSFINALAMOUNT"
                Case ("72mm Classic 5")
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = True
                    isdocbyled = True
                    itmfnt = "POSFINALAMOUNT"
                Case ("72mm Classic 6")
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = False
                    isdocbyled = True
                    itmfnt = "POSFINALAMOUNT"
                Case ("72mm Trend 1")
                    ishalfa4 = True
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = True
                    isdocbyled = True
                    itmfnt = "POSNETAMOUNT"
                Case ("72mm Trend 2")
                    ishalfa4 = True
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = False
                    isdocbyled = True
                    itmfnt = "POSNETAMOUNT"
                Case ("72mm Trend 3")
                    ishalfa4 = True
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = True
                    isdocbyled = True
                    itmfnt = "POSNETAMOUNT"
                Case ("72mm Trend 4")
                    ishalfa4 = True
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = False
                    isdocbyled = True
                    itmfnt = "POSNETAMOUNT"
                Case ("72mm Trend 5")
                    ishalfa4 = True
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = True
                    isdocbyled = True
                    itmfnt = "POSNETAMOUNT"
                Case ("72mm Trend 6")
                    ishalfa4 = True
                    _report = InvoicePrinter2.Pos72mmReport
                    ishidebox = False
                    isdocbyled = True
                    itmfnt = "POSNETAMOUNT"
                ' An unknown template name falls back to the same report and flags as A4 Trend 1.
                Case Else
                    _report = InvoicePrinter2.Rpta4Web1Report
            End Select

            ' Both are assigned on every render, so an A4 or A5 template resets them to an empty
            ' label and False instead of inheriting the last roll template's values.
            OrderDocumentBuilder._label = itmfnt
            OrderDocumentBuilder._isReady = isdocbyled

            ' A False result ends the render with Output still empty; nothing is read or bound for
            ' that invoice.
            If Not OrderDocumentBuilder.PrepareInvoiceDocument(docdate, "DIRECT") Then
                Return
            End If

            ' The Tmp* tables are read only after PrepareInvoiceDocument and SaveDocumentSetup have run;
            ' keep that order.
            InvoicePrinter2.SaveDocumentSetup(documenttype, "INVOICE", "Classic")

            ' Each table below is copied into a fresh DataTable, so the report works from
            ' in-memory rows after every connection has closed.
            Dim qr As String = Nothing
            qr = "Select * from TmpDocumentParticulars"
            ' Fill opens the closed connection itself and closes it again; the Using blocks
            ' dispose the connection, command and adapter even when Fill throws.
            Using connection As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(qr, connection)
                    Using sda As New SqlCeDataAdapter(cmd)
                        _particularsTable = New DataTable
                        sda.Fill(_particularsTable)
                    End Using
                End Using
            End Using

            ' PoSSettings is not one of the staged Tmp tables and is bound for every template.
            qr = "Select * from PoSSettings"
            Using connection As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(qr, connection)
                    Using sda As New SqlCeDataAdapter(cmd)
                        _posSettingsTable = New DataTable
                        sda.Fill(_posSettingsTable)
                    End Using
                End Using
            End Using

            qr = "Select * from TmpDocumentSubTotals"
            Using connection As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(qr, connection)
                    Using sda As New SqlCeDataAdapter(cmd)
                        _subTotalsTable = New DataTable
                        sda.Fill(_subTotalsTable)
                    End Using
                End Using
            End Using

            qr = "Select * from TmpDocuments"
            Using connection As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(qr, connection)
                    Using sda As New SqlCeDataAdapter(cmd)
                        _documentsTable = New DataTable
                        sda.Fill(_documentsTable)
                    End Using
                End Using
            End Using

            qr = "Select * from TmpDocumentSetup"
            Using connection As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(qr, connection)
                    Using sda As New SqlCeDataAdapter(cmd)
                        _setupTable = New DataTable
                        sda.Fill(_setupTable)
                    End Using
                End Using
            End Using

            ' Cleared first so sources added by an earlier render of the same report object do not
            ' stay bound; each name given here must match a dataset name inside the report
            ' definition.
            _report.DataSources.Clear()
            _report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            _report.DataSources.Add(New ReportDataSource("PoSSettings", _posSettingsTable))
            _report.DataSources.Add(New ReportDataSource("MainData", _documentsTable))
            _report.DataSources.Add(New ReportDataSource("Setup", _setupTable))
            _report.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            _report.DataSources.Add(New ReportDataSource("GSTSummary", InvoicePrinter2._gstSummaryTable))
            ' Layouts flagged ishalfa4 take their subtotals from InvoicePrinter2's total summary;
            ' all others use the staged TmpDocumentSubTotals rows.
            If ishalfa4 Then
                _report.DataSources.Add(New ReportDataSource("SubTotals", InvoicePrinter2._totalSummaryTable))
            Else
                _report.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            End If

            ' IGST is chosen only for a GST invoice whose tax method is 0 or 1 and that has IGST
            ' but no CGST. For example IGST 18.00 with CGST 0 gives IGST; CGST 9.00 gives CGST, as
            ' does a GST invoice with both amounts 0; tax method 2 or a non-GST type leaves NONE.
            Dim igstsplit As String = "NONE"
            If drtype = "GST" Then
                If docttax = 1 OrElse docttax = 0 Then
                    If docitax > 0 And doccigst = 0 Then
                        igstsplit = "IGST"
                    Else
                        igstsplit = "CGST"
                    End If
                End If
            End If

            ' The grid variant follows the document type and Defaults.SendEmails: a GST invoice
            ' with tax method 0 or 1 gets TAXMRP or TAX, every other listed case gets MRP or
            ' BASIC. Any other document type leaves it empty.
            Dim gridtype As String = String.Empty
            Select Case documenttype
                Case "GST"
                    If docttax = 1 OrElse docttax = 0 Then
                        If Defaults.SendEmails Then
                            gridtype = "TAXMRP"
                        Else
                            gridtype = "TAX"
                        End If
                    Else
                        If Defaults.SendEmails Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    End If
                Case "Non GST"
                    If Defaults.SendEmails Then
                        gridtype = "MRP"
                    Else
                        gridtype = "BASIC"
                    End If
                Case "Bill of Supply"
                    If Defaults.SendEmails Then
                        gridtype = "MRP"
                    Else
                        gridtype = "BASIC"
                    End If
            End Select

            ' cashset is never changed, so PrintAcknowledgement is always sent as False.
            Dim cashset As Boolean = False

            ' Only part of this group reaches the roll layouts: they take pbrand and pfnt from it,
            ' plus GSTSummary and GridType values rebuilt further down.
            Dim pfnt As ReportParameter = New ReportParameter("ItemFontName", Defaults.FontFamily)
            Dim ptype As ReportParameter = New ReportParameter("DocType", drtype)
            Dim pigst As ReportParameter = New ReportParameter("GSTSummary", igstsplit)
            Dim pbrand As ReportParameter = New ReportParameter("ShowBranding", Defaults.UseBoldFont)
            Dim pauth As ReportParameter = New ReportParameter("Signatory", Defaults.LicenseKey)
            Dim pctype As ReportParameter = New ReportParameter("PrintType", "Original")
            Dim pgrid As ReportParameter = New ReportParameter("GridType", gridtype)
            Dim prack As ReportParameter = New ReportParameter("PrintAcknowledgement", cashset)
            Dim pterms As ReportParameter = New ReportParameter("TermsTag", Defaults.DeliveryTermsLabel)

            ' A4 and A5 layouts: the two sets differ only in GSTSummary, which is sent only to
            ' layouts flagged ishalfa4.
            If Not isdocbyled Then
                Dim paramNoStock() As ReportParameter = {pbrand, pauth, pctype, prack, pgrid, ptype, pfnt, pterms}
                Dim paramStock() As ReportParameter = {pbrand, pauth, pctype, prack, pgrid, pigst, ptype, pfnt, pterms}

                If ishalfa4 Then
                    _report.SetParameters(paramStock)
                Else
                    _report.SetParameters(paramNoStock)
                End If
            Else
                ' Roll layouts recompute the tax split and grid type per template, replacing the
                ' values from the general rules above.
                igstsplit = "NONE"

                Dim doctitle As ReportParameter
                Dim discount As ReportParameter
                Dim pledgerb As ReportParameter
                Dim pgrid2 As ReportParameter

                ' Every template that sets isdocbyled has a case here, so gridtype is always
                ' replaced. Classic templates never show a tax split; Trend templates repeat the
                ' IGST/CGST test used above. The grid suffix follows the template pair: 58mm has
                ' none, while 72mm templates 1 and 2 get suffix 1, 3 and 4 get 2, and 5 and 6 get
                ' 3, so 72mm Trend 4 with SendEmails off gives BASIC2.
                Select Case Defaults.InvoiceTemplate
                    Case ("58mm Classic 1")
                        igstsplit = "NONE"

                        If Defaults.SendEmails Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case ("58mm Classic 2")
                        igstsplit = "NONE"

                        If Defaults.SendEmails Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case ("58mm Trend 1")
                        If drtype = "GST" Then
                            If docttax = 1 OrElse docttax = 0 Then
                                If docitax > 0 And doccigst = 0 Then
                                    igstsplit = "IGST"
                                Else
                                    igstsplit = "CGST"
                                End If
                            End If
                        End If

                        If Defaults.SendEmails Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case ("58mm Trend 2")
                        If drtype = "GST" Then
                            If docttax = 1 OrElse docttax = 0 Then
                                If docitax > 0 And doccigst = 0 Then
                                    igstsplit = "IGST"
                                Else
                                    igstsplit = "CGST"
                                End If
                            End If
                        End If

                        If Defaults.SendEmails Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case ("72mm Classic 1")
                        igstsplit = "NONE"

                        If Defaults.SendEmails Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case ("72mm Classic 2")
                        igstsplit = "NONE"

                        If Defaults.SendEmails Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case ("72mm Classic 3")
                        igstsplit = "NONE"

                        If Defaults.SendEmails Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case ("72mm Classic 4")
                        igstsplit = "NONE"

                        If Defaults.SendEmails Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case ("72mm Classic 5")
                        igstsplit = "NONE"

                        If Defaults.SendEmails Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                    Case ("72mm Classic 6")
                        igstsplit = "NONE"

                        If Defaults.SendEmails Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                    Case ("72mm Trend 1")
                        If drtype = "GST" Then
                            If docttax = 1 OrElse docttax = 0 Then
                                If docitax > 0 And doccigst = 0 Then
                                    igstsplit = "IGST"
                                Else
                                    igstsplit = "CGST"
                                End If
                            End If
                        End If

                        If Defaults.SendEmails Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case ("72mm Trend 2")
                        If drtype = "GST" Then
                            If docttax = 1 OrElse docttax = 0 Then
                                If docitax > 0 And doccigst = 0 Then
                                    igstsplit = "IGST"
                                Else
                                    igstsplit = "CGST"
                                End If
                            End If
                        End If

                        If Defaults.SendEmails Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case ("72mm Trend 3")
                        If drtype = "GST" Then
                            If docttax = 1 OrElse docttax = 0 Then
                                If docitax > 0 And doccigst = 0 Then
                                    igstsplit = "IGST"
                                Else
                                    igstsplit = "CGST"
                                End If
                            End If
                        End If

                        If Defaults.SendEmails Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case ("72mm Trend 4")
                        If drtype = "GST" Then
                            If docttax = 1 OrElse docttax = 0 Then
                                If docitax > 0 And doccigst = 0 Then
                                    igstsplit = "IGST"
                                Else
                                    igstsplit = "CGST"
                                End If
                            End If
                        End If

                        If Defaults.SendEmails Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case ("72mm Trend 5")
                        If drtype = "GST" Then
                            If docttax = 1 OrElse docttax = 0 Then
                                If docitax > 0 And doccigst = 0 Then
                                    igstsplit = "IGST"
                                Else
                                    igstsplit = "CGST"
                                End If
                            End If
                        End If

                        If Defaults.SendEmails Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                    Case ("72mm Trend 6")
                        If drtype = "GST" Then
                            If docttax = 1 OrElse docttax = 0 Then
                                If docitax > 0 And doccigst = 0 Then
                                    igstsplit = "IGST"
                                Else
                                    igstsplit = "CGST"
                                End If
                            End If
                        End If

                        If Defaults.SendEmails Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                End Select

                ' fetch the balance
                Dim balstr As String = String.Empty
                ' The balance is looked up only when Defaults.ExportPdf is set and the invoice has
                ' an account; a counter sale, or the flag off, sends an empty LedgerBalance.
                If Defaults.ExportPdf And acccode <> String.Empty Then
                    Dim bal As Decimal = BillingData.GetAccountBalance(acccode, "CLIENT")
                    ' Formatting with N2 and converting back rounds the balance to two decimals. A
                    ' non-negative result prints as Cr, and a negative one is flipped and printed
                    ' as Dr: 1234.567 gives "1,234.57 Cr", -500 gives "500.00 Dr", and 0 gives
                    ' "0.00 Cr".
                    Dim bcr As Decimal = CDec(bal.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
                    If bcr >= 0 Then
                        balstr = bcr.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) + " Cr"
                    Else
                        bal = bcr * -1
                        balstr = bal.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) + " Dr"
                    End If
                End If

                ' document type
                Dim doccaption As String = String.Empty
                ' The caption follows the invoice type: GST gives TAX INVOICE, Bill of Supply
                ' gives BILL OF SUPPLY, and anything else, including an empty type, gives INVOICE.
                Select Case drtype
                    Case "GST"
                        doccaption = "TAX INVOICE"
                    Case "Bill of Supply"
                        doccaption = "BILL OF SUPPLY"
                    Case Else
                        doccaption = "INVOICE"
                End Select
                doctitle = New ReportParameter("DocumentTitle", doccaption)
                pigst = New ReportParameter("GSTSummary", igstsplit)
                pgrid2 = New ReportParameter("GridType", gridtype)
                Dim pshowuser1 As ReportParameter
                Dim prptitle1 As ReportParameter
                Dim pshowtime1 As ReportParameter
                pshowuser1 = New ReportParameter("ShowUser", _showUser)
                pshowtime1 = New ReportParameter("ShowTime", _showTime)
                prptitle1 = New ReportParameter("ShowTitle", _showTitle)
                ' ShowClientInfo comes from ishidebox, the only flag that separates the two
                ' templates of each Classic or Trend roll pair.
                Dim pclinfo1 = New ReportParameter("ShowClientInfo", ishidebox)
                Dim dscstr As String = String.Empty
                ' BillingMode must be set before FormatDiscountTotal is called. Without
                ' DashboardForm.ShowMrpSavings, the Discount parameter is an empty string.
                If DashboardForm.ShowMrpSavings Then
                    AppUtilities.BillingMode = itmfnt
                    dscstr = AppUtilities.FormatDiscountTotal("", docdiscount)
                End If
                discount = New ReportParameter("Discount", dscstr)
                pledgerb = New ReportParameter("LedgerBalance", balstr)
                ' Compared with the A4/A5 sets, this one drops DocType, Signatory, PrintType,
                ' PrintAcknowledgement and TermsTag and adds the title, time, user, client-info,
                ' discount, ledger balance and document title values.
                Dim paramNew As ReportParameter() = {pbrand, prptitle1, pshowuser1, pshowtime1, pclinfo1, pgrid2, discount, pigst, pledgerb, pfnt, doctitle}
                _report.SetParameters(paramNew)
            End If

            ' Render returns the PDF as bytes, which are Base64 encoded so the result can be held
            ' in the String field Output.
            _report.ShowDetailedSubreportMessages = False
            Output = Convert.ToBase64String(_report.Render("PDF"))
        Catch ex As Exception
            ' Any failure from staging through rendering ends here with an empty Output, the same
            ' result the caller gets for a missing invoice.
            Output = String.Empty
        End Try
    End Sub

End Module
