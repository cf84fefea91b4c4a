' Prints the current invoice without showing it on screen. A report is picked from the configured
' invoice template, and five staging tables are loaded from a SQL Server CE database and bound as
' report data sources along with tables held by InvoicePrinter2. Report parameters are then set,
' the report is rendered to PDF, and the PDF goes to a printer through an off-screen DevExpress
' PdfViewer. The order of calls matters: OrderDocumentBuilder gets its label and flag first, then
' PrepareInvoiceDocument and InvoicePrinter2.SaveDocumentSetup run, and only then are the Tmp
' tables read. A4/A5 templates and POS roll templates get different parameter sets and printers.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Pdf
Imports System.IO

Partial Public Class InvoiceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call rebuilds the form's _localReport binding and replaces the five table fields.
    ''' templateName feeds just the audit check at the top, docType drives the grid type, GST
    ''' summary and POS title, copyType picks the copy count, and ledgerName is used for the POS
    ''' balance line.
    ''' </summary>
    Private Sub PrintInvoice(ByVal templateName As String, ByVal docType As String, ByVal copyType As String, ByVal ledgerName As String)
        ' Any exception from the database, report rendering or printing lands in the single
        ' message box below and is not rethrown, so the caller gets no signal that printing
        ' failed.
        Try

            ' String.Contains is case-sensitive, so "72mm Classic 1" matches and "A4 Pro 1" does
            ' not. A matching name returns before anything is printed unless Defaults.EnableAudit
            ' is True.
            If templateName.Contains("mm") Then
                If Defaults.EnableAudit = False Then Exit Sub
            End If

            ' These defaults stand for every A4/A5 case: no client-info toggle, not POS, and an
            ' empty amount mode. Only the 58mm and 72mm cases set isPosTemplate, which later picks
            ' the POS parameter set and the POS printer.
            Dim useSummaryTotals As Boolean = False
            Dim showClientInfo As Boolean = False
            Dim isPosTemplate As Boolean = False
            Dim amountMode As String = String.Empty
            ' The report is chosen from Defaults.InvoiceTemplate, not from templateName. Matching
            ' is exact, so a misspelt or unknown name falls to Case Else with the default flags.
            ' useSummaryTotals decides both the SubTotals source and whether GSTSummary is passed.
            Select Case Defaults.InvoiceTemplate
                Case "A4 Pro 1"
                    _localReport = InvoicePrinter2.Rpta4Pro1Report
                    useSummaryTotals = True
                Case "A4 Pro 2"
                    _localReport = InvoicePrinter2.Rpta4Pro2Report
                    useSummaryTotals = True
                Case "A4 Trend 1"
                    _localReport = InvoicePrinter2.Rpta4Web1Report
                Case "A4 Trend 2"
                    _localReport = InvoicePrinter2.Rpta4Web2Report
                Case "A4 Trend 3"
                    _localReport = InvoicePrinter2.Rpta4Web3Report
                    useSummaryTotals = True
                Case "A4 Trend 4"
                    _localReport = InvoicePrinter2.Rpta4Web4Report
                    useSummaryTotals = True
                Case "A4 Trend 5"
                    _localReport = InvoicePrinter2.Rpta4Web5Report
                    useSummaryTotals = True
                Case "A4 Trend 6"
                    _localReport = InvoicePrinter2.Rpta4Web6Report
                Case "A4 Classic 1"
                    _localReport = InvoicePrinter2.Rpta4ClassicReport
                Case "A4 Classic 2"
                    _localReport = InvoicePrinter2.Rpta4Classic2Report
                Case "A4 Classic 3"
                    _localReport = InvoicePrinter2.Rpta4Web7Report
                    useSummaryTotals = True
                Case "A5 Classic 1"
                    _localReport = InvoicePrinter2.Rpta5ClassicReport
                Case "A5 Classic 2"
                    _localReport = InvoicePrinter2.Rpta5Classic2Report
                Case "A5 Classic 3"
                    _localReport = InvoicePrinter2.Rpta5Classic3Report
                Case "A5 Classic 4"
                    _localReport = InvoicePrinter2.Rpta5Classic4Report

                ' All 58mm variants share one report and differ only in flags. Classic uses
                ' POSFINALAMOUNT without summary totals, Trend uses POSNETAMOUNT with summary
                ' totals, and odd-numbered variants show client info while even ones hide it.
                Case "58mm Classic 1"
                    _localReport = InvoicePrinter2.Pos58mmReport
                    showClientInfo = True
                    isPosTemplate = True
                    amountMode = "POSFINALAMOUNT"
                Case "58mm Classic 2"
                    _localReport = InvoicePrinter2.Pos58mmReport
                    showClientInfo = False
                    isPosTemplate = True
                    amountMode = "POSFINALAMOUNT"
                Case "58mm Trend 1"
                    useSummaryTotals = True
                    _localReport = InvoicePrinter2.Pos58mmReport
                    showClientInfo = True
                    isPosTemplate = True
                    amountMode = "POSNETAMOUNT"
                Case "58mm Trend 2"
                    useSummaryTotals = True
                    _localReport = InvoicePrinter2.Pos58mmReport
                    showClientInfo = False
                    isPosTemplate = True
                    amountMode = "POSNETAMOUNT"

                ' All twelve 72mm variants share Pos72mmReport and follow the same Classic/Trend
                ' and odd/even pattern as 58mm. Their column layout is told apart later by the
                ' numbered grid type.
                Case "72mm Classic 1"
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = True
                    isPosTemplate = True
                    amountMode = "POSFINALAMOUNT"
                Case "72mm Classic 2"
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = False
                    isPosTemplate = True
                    amountMode = "POSFINALAMOUNT"
                Case "72mm Classic 3"
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = True
                    isPosTemplate = True
                    amountMode = "POSFINALAMOUNT"
                Case "72mm Classic 4"
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = False
                    isPosTemplate = True
                    amountMode = "POSFINALAMOUNT"
                Case "72mm Classic 5"
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = True
                    isPosTemplate = True
                    amountMode = "POSFINALAMOUNT"
                Case "72mm Classic 6"
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = False
                    isPosTemplate = True
                    amountMode = "POSFINALAMOUNT"

                Case "72mm Trend 1"
                    useSummaryTotals = True
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = True
                    isPosTemplate = True
                    amountMode = "POSNETAMOUNT"
                Case "72mm Trend 2"
                    useSummaryTotals = True
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = False
                    isPosTemplate = True
                    amountMode = "POSNETAMOUNT"
                Case "72mm Trend 3"
                    useSummaryTotals = True
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = True
                    isPosTemplate = True
                    amountMode = "POSNETAMOUNT"
                Case "72mm Trend 4"
                    useSummaryTotals = True
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = False
                    isPosTemplate = True
                    amountMode = "POSNETAMOUNT"
                Case "72mm Trend 5"
                    useSummaryTotals = True
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = True
                    isPosTemplate = True
                    amountMode = "POSNETAMOUNT"
                Case "72mm Trend 6"
                    useSummaryTotals = True
                    _localReport = InvoicePrinter2.Pos72mmReport
                    showClientInfo = False
                    isPosTemplate = True
                    amountMode = "POSNETAMOUNT"

                ' An unrecognised template prints with the same report as "A4 Trend 1", using
                ' plain subtotals and the standard parameter set.
                Case Else
                    _localReport = InvoicePrinter2.Rpta4Web1Report
            End Select

            ' These two values are set on OrderDocumentBuilder itself before
            ' PrepareInvoiceDocument runs, so that call sees this template's amount mode and POS
            ' flag. The values stay there after this method returns.
            OrderDocumentBuilder._label = amountMode
            OrderDocumentBuilder._isReady = isPosTemplate

            ' A False result ends the print quietly: no tables are read and no message is shown.
            If OrderDocumentBuilder.PrepareInvoiceDocument(_contactName, "DIRECT") = False Then Exit Sub

            'Get Tables
            InvoicePrinter2.SaveDocumentSetup(CurrentVoucherId, "INVOICE", "Classic")

            ' Each table gets its own connection. SqlCeDataAdapter.Fill opens a closed connection
            ' and closes it again, so no explicit Open is needed. A fresh DataTable replaces the
            ' field each time, which keeps rows from an earlier print out of the report.
            Dim query As String = "Select * from TmpDocumentParticulars"
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    Using adapter As New SqlCeDataAdapter(command)
                        _invoiceTable = New DataTable
                        adapter.Fill(_invoiceTable)
                    End Using
                End Using
            End Using

            ' PoSSettings is bound as the "PoSSettings" data source on every template, not only
            ' POS ones.
            query = "Select * from PoSSettings"
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    Using adapter As New SqlCeDataAdapter(command)
                        _receiptTable = New DataTable
                        adapter.Fill(_receiptTable)
                    End Using
                End Using
            End Using

            ' _ledgerTable reaches the report only when the template does not use summary totals.
            ' Otherwise InvoicePrinter2's summary table is bound under the same name.
            query = "Select * from TmpDocumentSubTotals"
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    Using adapter As New SqlCeDataAdapter(command)
                        _ledgerTable = New DataTable
                        adapter.Fill(_ledgerTable)
                    End Using
                End Using
            End Using

            ' Bound under the data source name "MainData".
            query = "Select * from TmpDocuments"
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    Using adapter As New SqlCeDataAdapter(command)
                        _itemSearchTable = New DataTable
                        adapter.Fill(_itemSearchTable)
                    End Using
                End Using
            End Using

            ' Bound under the data source name "Setup".
            query = "Select * from TmpDocumentSetup"
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    Using adapter As New SqlCeDataAdapter(command)
                        _itemsLookupTable = New DataTable
                        adapter.Fill(_itemsLookupTable)
                    End Using
                End Using
            End Using

            ' Clearing first means the sources added below replace any left on the same report
            ' object by an earlier call. Each name must match a dataset name in the report
            ' definition.
            _localReport.DataSources.Clear()
            _localReport.DataSources.Add(New ReportDataSource("Particulars", _invoiceTable))
            _localReport.DataSources.Add(New ReportDataSource("PoSSettings", _receiptTable))
            _localReport.DataSources.Add(New ReportDataSource("MainData", _itemSearchTable))
            _localReport.DataSources.Add(New ReportDataSource("Setup", _itemsLookupTable))
            ' DataSet1 and GSTSummary come from tables kept on InvoicePrinter2, so they reflect
            ' whatever InvoicePrinter2 last filled them with.
            _localReport.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            _localReport.DataSources.Add(New ReportDataSource("GSTSummary", InvoicePrinter2._gstSummaryTable))
            ' Both branches register the name "SubTotals", so the report reads the same dataset
            ' either way and only its content source changes.
            If useSummaryTotals = True Then
                _localReport.DataSources.Add(New ReportDataSource("SubTotals", InvoicePrinter2._totalSummaryTable))
            Else
                _localReport.DataSources.Add(New ReportDataSource("SubTotals", _ledgerTable))
            End If

            ' The GST summary stays NONE unless docType is "GST" and _rowIndex is 0 or 1. IGST is
            ' chosen only when IgstTotal is positive and CgstTotal is exactly zero. For example,
            ' 180 and 0 give IGST, 180 and 90 give CGST, and 0 and 0 also give CGST.
            Dim gstSummary As String = "NONE"
            If docType = "GST" Then
                If _rowIndex = 1 Or _rowIndex = 0 Then
                    If IgstTotal > 0 And CgstTotal = 0 Then
                        gstSummary = "IGST"
                    Else
                        gstSummary = "CGST"
                    End If
                End If
            End If

            Dim gridType As String = String.Empty
            ' This keys on docType. Only "GST" with _rowIndex 0 or 1 gets a
            ' TAX grid, and every other value falls to MRP or BASIC. POS templates overwrite the
            ' result below.
            Select Case docType
                Case "Non GST"
                    If Defaults.SendEmails = True Then gridType = "MRP" Else gridType = "BASIC"

                Case "GST"
                    If _rowIndex = 1 Or _rowIndex = 0 Then
                        If Defaults.SendEmails = True Then gridType = "TAXMRP" Else gridType = "TAX"
                    Else
                        If Defaults.SendEmails = True Then gridType = "MRP" Else gridType = "BASIC"
                    End If
                Case "Bill of Supply"
                    If Defaults.SendEmails = True Then gridType = "MRP" Else gridType = "BASIC"
                Case Else
                    If Defaults.SendEmails = True Then gridType = "MRP" Else gridType = "BASIC"
            End Select

            ' The print is always marked Original, with PrintAcknowledgement False. These
            ' parameter objects are shared by both branches below, each of which sends its own
            ' subset.
            Dim IsRePrint As Boolean = False
            Dim itemFontParam = New ReportParameter("ItemFontName", Defaults.FontFamily)
            Dim docTypeParam = New ReportParameter("DocType", docType)
            Dim gstSummaryParam = New ReportParameter("GSTSummary", gstSummary)
            Dim brandingParam = New ReportParameter("ShowBranding", Defaults.UseBoldFont)
            Dim signatoryParam = New ReportParameter("Signatory", Defaults.LicenseKey)
            Dim printTypeParam = New ReportParameter("PrintType", "Original")
            Dim gridTypeParam = New ReportParameter("GridType", gridType)
            Dim acknowledgementParam = New ReportParameter("PrintAcknowledgement", IsRePrint)
            Dim termsParam = New ReportParameter("TermsTag", Defaults.DeliveryTermsLabel)

            ' The two non-POS arrays differ only in gstSummaryParam. Just the summary-total
            ' reports receive a GSTSummary parameter.
            If isPosTemplate = False Then
                Dim standardParams() As ReportParameter = {brandingParam, signatoryParam, printTypeParam, acknowledgementParam, gridTypeParam, docTypeParam, itemFontParam, termsParam}
                Dim summaryParams() As ReportParameter = {brandingParam, signatoryParam, printTypeParam, acknowledgementParam, gridTypeParam, gstSummaryParam, docTypeParam, itemFontParam, termsParam}
                If useSummaryTotals = True Then
                    _localReport.SetParameters(summaryParams)
                Else
                    _localReport.SetParameters(standardParams)
                End If
            Else
                ' POS templates recompute both values here and overwrite what was derived above.
                ' Classic variants force NONE, while Trend variants repeat the IGST/CGST rule.
                ' 58mm grids have no suffix, and 72mm grids add a suffix by pair: variants 1–2 get
                ' 1, 3–4 get 2, and 5–6 get 3. For example, "72mm Trend 3" with SendEmails False
                ' gives "BASIC2".
                gstSummary = "NONE"
                Select Case Defaults.InvoiceTemplate
                    Case "58mm Classic 1"
                        gstSummary = "NONE"
                        If Defaults.SendEmails = True Then gridType = "MRP" Else gridType = "BASIC"
                    Case "58mm Classic 2"
                        gstSummary = "NONE"
                        If Defaults.SendEmails = True Then gridType = "MRP" Else gridType = "BASIC"
                    ' Trend variants can carry a GST summary; Classic variants above never do.
                    Case "58mm Trend 1"
                        If docType = "GST" Then
                            If _rowIndex = 1 Or _rowIndex = 0 Then
                                If IgstTotal > 0 And CgstTotal = 0 Then
                                    gstSummary = "IGST"
                                Else
                                    gstSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then gridType = "MRP" Else gridType = "BASIC"
                    Case "58mm Trend 2"
                        If docType = "GST" Then
                            If _rowIndex = 1 Or _rowIndex = 0 Then
                                If IgstTotal > 0 And CgstTotal = 0 Then
                                    gstSummary = "IGST"
                                Else
                                    gstSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then gridType = "MRP" Else gridType = "BASIC"
                    ' From here the MRP/BASIC choice still follows Defaults.SendEmails, but the
                    ' numbered suffix selects among the 72mm report's grid layouts.
                    Case "72mm Classic 1"
                        gstSummary = "NONE"
                        If Defaults.SendEmails = True Then gridType = "MRP1" Else gridType = "BASIC1"
                    Case "72mm Classic 2"
                        gstSummary = "NONE"
                        If Defaults.SendEmails = True Then gridType = "MRP1" Else gridType = "BASIC1"
                    Case "72mm Classic 3"
                        gstSummary = "NONE"
                        If Defaults.SendEmails = True Then gridType = "MRP2" Else gridType = "BASIC2"
                    Case "72mm Classic 4"
                        gstSummary = "NONE"
                        If Defaults.SendEmails = True Then gridType = "MRP2" Else gridType = "BASIC2"
                    Case "72mm Classic 5"
                        gstSummary = "NONE"
                        If Defaults.SendEmails = True Then gridType = "MRP3" Else gridType = "BASIC3"
                    Case "72mm Classic 6"
                        gstSummary = "NONE"
                        If Defaults.SendEmails = True Then gridType = "MRP3" Else gridType = "BASIC3"
                    Case "72mm Trend 1"
                        If docType = "GST" Then
                            If _rowIndex = 1 Or _rowIndex = 0 Then
                                If IgstTotal > 0 And CgstTotal = 0 Then
                                    gstSummary = "IGST"
                                Else
                                    gstSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then gridType = "MRP1" Else gridType = "BASIC1"
                    Case "72mm Trend 2"
                        If docType = "GST" Then
                            If _rowIndex = 1 Or _rowIndex = 0 Then
                                If IgstTotal > 0 And CgstTotal = 0 Then
                                    gstSummary = "IGST"
                                Else
                                    gstSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then gridType = "MRP1" Else gridType = "BASIC1"
                    Case "72mm Trend 3"
                        If docType = "GST" Then
                            If _rowIndex = 1 Or _rowIndex = 0 Then
                                If IgstTotal > 0 And CgstTotal = 0 Then
                                    gstSummary = "IGST"
                                Else
                                    gstSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then gridType = "MRP2" Else gridType = "BASIC2"
                    Case "72mm Trend 4"
                        If docType = "GST" Then
                            If _rowIndex = 1 Or _rowIndex = 0 Then
                                If IgstTotal > 0 And CgstTotal = 0 Then
                                    gstSummary = "IGST"
                                Else
                                    gstSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then gridType = "MRP2" Else gridType = "BASIC2"

                    Case "72mm Trend 5"
                        If docType = "GST" Then
                            If _rowIndex = 1 Or _rowIndex = 0 Then
                                If IgstTotal > 0 And CgstTotal = 0 Then
                                    gstSummary = "IGST"
                                Else
                                    gstSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then gridType = "MRP3" Else gridType = "BASIC3"
                    Case "72mm Trend 6"
                        If docType = "GST" Then
                            If _rowIndex = 1 Or _rowIndex = 0 Then
                                If IgstTotal > 0 And CgstTotal = 0 Then
                                    gstSummary = "IGST"
                                Else
                                    gstSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then gridType = "MRP3" Else gridType = "BASIC3"
                End Select

                Dim ledgerBalance As String = String.Empty
                Dim balance As Decimal
                Dim roundedBalance As Decimal
                ' The balance line is filled only when Defaults.ExportPdf is True and a ledger
                ' name is given. Otherwise the report gets an empty LedgerBalance.
                If Defaults.ExportPdf = True And ledgerName <> String.Empty Then
                    balance = BillingData.GetAccountBalance(ledgerName, "CLIENT")
                    roundedBalance = balance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    ' Zero or positive balances are labelled Cr, and negative ones are negated and
                    ' labelled Dr. The en-IN culture groups digits Indian style: 123456.78 prints
                    ' as "1,23,456.78 Cr", and -1234.5 prints as "1,234.50 Dr".
                    If roundedBalance >= 0 Then
                        ledgerBalance = roundedBalance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) + " Cr"
                    Else
                        balance = roundedBalance * -1
                        ledgerBalance = balance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) + " Dr"
                    End If
                End If

                ' The POS title follows docType alone. Any value other than "GST" or "Bill of
                ' Supply", including "Non GST", prints as INVOICE.
                Dim documentTitle As String = String.Empty
                Select Case docType
                    Case "GST"
                        documentTitle = "TAX INVOICE"
                    Case "Bill of Supply"
                        documentTitle = "BILL OF SUPPLY"
                    Case Else
                        documentTitle = "INVOICE"
                End Select

                Dim titleParam As New ReportParameter("DocumentTitle", documentTitle)
                Dim posGstSummaryParam As New ReportParameter("GSTSummary", gstSummary)
                Dim posGridTypeParam As New ReportParameter("GridType", gridType)
                Dim showUserParam As New ReportParameter("ShowUser", PrintOperatorName)
                Dim showTimeParam As New ReportParameter("ShowTime", PrintTime)
                Dim showTitleParam As New ReportParameter("ShowTitle", PrintDocType)
                Dim clientInfoParam As New ReportParameter("ShowClientInfo", showClientInfo)

                Dim discountText As String = String.Empty
                ' BillingMode is set to this template's amount mode just before
                ' FormatDiscountTotal, so the discount text is formatted for POSFINALAMOUNT or
                ' POSNETAMOUNT. The value stays on AppUtilities afterwards. When savings are
                ' turned off, the report gets an empty Discount.
                If My.Forms.DashboardForm.ShowMrpSavings = True Then
                    AppUtilities.BillingMode = amountMode
                    discountText = AppUtilities.FormatDiscountTotal(String.Empty, Discount)
                End If

                Dim discountParam As New ReportParameter("Discount", discountText)
                Dim ledgerBalanceParam As New ReportParameter("LedgerBalance", ledgerBalance)

                ' The POS reports get their own parameter set: display toggles, discount, balance
                ' and title in place of the signatory, print type, acknowledgement, doc type and
                ' terms sent to A4/A5 reports.
                Dim posParams() As ReportParameter = {brandingParam, showTitleParam, showUserParam, showTimeParam, clientInfoParam, posGridTypeParam, discountParam, posGstSummaryParam, ledgerBalanceParam, itemFontParam, titleParam}

                _localReport.SetParameters(posParams)
            End If

            ' The whole PDF is rendered into memory. The MemoryStream wraps that byte array
            ' directly, and the stream has to stay open while the viewer holds the loaded
            ' document, which is why the Using blocks close only after Print.
            Dim pdfBytes As Byte() = _localReport.Render("PDF")
            Using pdfStream As New MemoryStream(pdfBytes)
            pdfBytes = Nothing

            ' The viewer is never shown and is only used to drive printing. Its Using block
            ' disposes it once the print call returns.
            Using viewer As New PdfViewer()
            viewer.LoadDocument(pdfStream)

            ' A new PrinterSettings targets the system default printer. A non-empty name from the
            ' dashboard overrides it: the invoice printer for A4/A5 templates, the POS printer for
            ' roll templates.
            Dim printerSettings As New System.Drawing.Printing.PrinterSettings
            If isPosTemplate = False Then
                If My.Forms.DashboardForm.InvoicePrinterName <> String.Empty Then
                    printerSettings.PrinterName = My.Forms.DashboardForm.InvoicePrinterName
                End If
            Else
                If My.Forms.DashboardForm.PosPrinterName <> String.Empty Then
                    printerSettings.PrinterName = My.Forms.DashboardForm.PosPrinterName
                End If
            End If

            ' Orientation is fixed to portrait for every template.
            Dim pdfPrintSettings As New PdfPrinterSettings(printerSettings)
            pdfPrintSettings.PageOrientation = PdfPrintPageOrientation.Portrait

            ' An empty PrintScale means the scale mode alone decides: "Fit" fits to the printable
            ' area and anything else prints at actual size. A non-empty value is read with Val,
            ' which takes the leading number, so "85" and "85%" both give 85 and non-numeric text
            ' gives 0.
            If My.Forms.DashboardForm.PrintScale = String.Empty Then
                If My.Forms.DashboardForm.PrintScaleMode = "Fit" Then
                    pdfPrintSettings.ScaleMode = PdfPrintScaleMode.FitToPrintableArea
                Else
                    pdfPrintSettings.ScaleMode = PdfPrintScaleMode.ActualSize
                End If
            Else
                pdfPrintSettings.ScaleMode = PdfPrintScaleMode.CustomScale
                pdfPrintSettings.Scale = Val(My.Forms.DashboardForm.PrintScale)
            End If

            ' "CLIENT" uses the client copy count, and every other copyType, including an empty
            ' one, uses the invoice copy count. Both are read with Val, so "2" prints two copies.
            Select Case copyType
                Case "CLIENT"
                    pdfPrintSettings.Settings.Copies = Val(My.Forms.DashboardForm.ClientCopies)
                Case Else
                    pdfPrintSettings.Settings.Copies = Val(My.Forms.DashboardForm.InvoiceCopies)
            End Select

            ' With the status dialog off, the job goes straight to the printer with no on-screen
            ' progress or cancel option.
            viewer.ShowPrintStatusDialog = False
            viewer.Print(pdfPrintSettings)
            End Using

            End Using

        Catch ex As Exception

            ' Every failure shows this same fixed text. The exception's own message is not
            ' displayed or logged here.
            MessageBox.Show("Something Wrong Happened While Printing Invoice!! Try Again" + Environment.NewLine + Environment.NewLine +
                            "Steps you may take to solve this issue :" + Environment.NewLine +
                            "1. Check whether printer (driver) is installed or not." + Environment.NewLine +
                            "2. Check printer configuration in 'Settings'" + Environment.NewLine +
                            "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
