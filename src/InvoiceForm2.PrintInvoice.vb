' Prints a finished invoice by choosing a report definition and layout flags from the configured
' invoice template, then having OrderDocumentBuilder build the temporary document rows. It reads
' those rows back from the local SQL Server CE database, binds them with report parameters to the
' chosen local report, renders the report to PDF and prints it through a DevExpress PdfViewer that
' is never displayed. Work runs in a fixed order: template selection, builder fields, document
' preparation, setup save, table reads, data binding, parameters, render, print. The form-level
' _report, the five DataTable fields and settings on Defaults and DashboardForm are the state
' shared with the rest of the class. Page templates (A4/A5) and roll templates (58mm/72mm) take
' different parameter sets and printers.
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports DevExpress.Pdf
Imports DevExpress.XtraPdfViewer
Imports Microsoft.Reporting.WinForms

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    'Final Print Report
    Private Sub PrintInvoice(sPrintFormat As String, sPrintFor As String, sDocumentType As String, ByVal sLedgerName As String)
        ' Every failure from here to the print call, including database reads, report rendering
        ' and printer errors, lands in the single catch block at the end.
        Try
            ' sPrintFormat is used only in this check: a format containing "mm" prints only when
            ' Defaults.EnableAudit is True, and otherwise the method returns silently.
            If sPrintFormat.Contains("mm") = True Then
                If Defaults.EnableAudit = False Then Exit Sub
            End If

            ' These four values default to an empty mode and False flags. The Select below
            ' overrides them per template, and A4/A5 templates keep the defaults except
            ' bIsGSTInvoice.
            Dim sBillingMode As String = String.Empty
            Dim bIsGSTInvoice As Boolean = False
            Dim bIsTaxIncQuantity As Boolean = False
            ' bIsMultiTaxSlab is True for the odd-numbered roll templates (Classic 1, Trend 1,
            ' 72mm Classic 3, and so on) and False for the even ones. It is passed later as
            ' ShowClientInfo.
            Dim bIsMultiTaxSlab As Boolean = False
            ' Despite its name, sItemFontName holds the template name from
            ' Defaults.InvoiceTemplate, and the exact string picks the report and flags.
            Dim sItemFontName As String = Defaults.InvoiceTemplate
            ' Matching is exact and case-sensitive. Any unlisted name falls to Case Else, which
            ' uses the same report as "A4 Trend 1" with all flags left at their defaults.
            Select Case sItemFontName
                Case "A4 Pro 1"
                    _report = InvoicePrinter2.Rpta4Pro1Report
                    ' bIsGSTInvoice controls two later steps. It decides whether SubTotals binds
                    ' InvoicePrinter2._totalSummaryTable, and for page templates whether the
                    ' GSTSummary parameter is passed.
                    bIsGSTInvoice = True
                Case "A4 Pro 2"
                    _report = InvoicePrinter2.Rpta4Pro2Report
                    bIsGSTInvoice = True
                Case "A4 Trend 1"
                    _report = InvoicePrinter2.Rpta4Web1Report
                Case "A4 Trend 2"
                    _report = InvoicePrinter2.Rpta4Web2Report
                Case "A4 Trend 3"
                    _report = InvoicePrinter2.Rpta4Web3Report
                    bIsGSTInvoice = True
                Case "A4 Trend 4"
                    _report = InvoicePrinter2.Rpta4Web4Report
                    bIsGSTInvoice = True
                Case "A4 Trend 5"
                    _report = InvoicePrinter2.Rpta4Web5Report
                    bIsGSTInvoice = True
                Case "A4 Trend 6"
                    _report = InvoicePrinter2.Rpta4Web6Report
                Case "A4 Classic 1"
                    _report = InvoicePrinter2.Rpta4ClassicReport
                Case "A4 Classic 2"
                    _report = InvoicePrinter2.Rpta4Classic2Report
                Case "A4 Classic 3"
                    ' "A4 Classic 3" uses Rpta4Web7Report, not a Classic report, so the report
                    ' name does not follow the template name.
                    _report = InvoicePrinter2.Rpta4Web7Report
                    bIsGSTInvoice = True
                Case "A5 Classic 1"
                    _report = InvoicePrinter2.Rpta5ClassicReport
                Case "A5 Classic 2"
                    _report = InvoicePrinter2.Rpta5Classic2Report
                Case "A5 Classic 3"
                    _report = InvoicePrinter2.Rpta5Classic3Report
                Case "A5 Classic 4"
                    _report = InvoicePrinter2.Rpta5Classic4Report
                ' Every roll template sets bIsTaxIncQuantity to True, and that sends it down the
                ' roll-printer parameter branch and to PosPrinterName. Classic roll templates use
                ' billing mode POSFINALAMOUNT and Trend ones use POSNETAMOUNT.
                Case "58mm Classic 1"
                    _report = InvoicePrinter2.Pos58mmReport
                    bIsMultiTaxSlab = True
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSFINALAMOUNT"
                Case "58mm Classic 2"
                    _report = InvoicePrinter2.Pos58mmReport
                    bIsMultiTaxSlab = False
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSFINALAMOUNT"
                Case "58mm Trend 1"
                    ' The Trend roll templates also set bIsGSTInvoice, so they bind the GST total
                    ' summary table instead of TmpDocumentSubTotals.
                    bIsGSTInvoice = True
                    _report = InvoicePrinter2.Pos58mmReport
                    bIsMultiTaxSlab = True
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSNETAMOUNT"
                Case "58mm Trend 2"
                    bIsGSTInvoice = True
                    _report = InvoicePrinter2.Pos58mmReport
                    bIsMultiTaxSlab = False
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSNETAMOUNT"
                Case "72mm Classic 1"
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = True
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSFINALAMOUNT"
                Case "72mm Classic 2"
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = False
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSFINALAMOUNT"
                Case "72mm Classic 3"
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = True
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSFINALAMOUNT"
                Case "72mm Classic 4"
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = False
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSFINALAMOUNT"
                Case "72mm Classic 5"
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = True
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSFINALAMOUNT"
                Case "72mm Classic 6"
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = False
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSFINALAMOUNT"
                Case "72mm Trend 1"
                    bIsGSTInvoice = True
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = True
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSNETAMOUNT"
                Case "72mm Trend 2"
                    bIsGSTInvoice = True
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = False
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSNETAMOUNT"
                Case "72mm Trend 3"
                    bIsGSTInvoice = True
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = True
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSNETAMOUNT"
                Case "72mm Trend 4"
                    bIsGSTInvoice = True
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = False
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSNETAMOUNT"
                Case "72mm Trend 5"
                    bIsGSTInvoice = True
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = True
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSNETAMOUNT"
                Case "72mm Trend 6"
                    bIsGSTInvoice = True
                    _report = InvoicePrinter2.Pos72mmReport
                    bIsMultiTaxSlab = False
                    bIsTaxIncQuantity = True
                    sBillingMode = "POSNETAMOUNT"
                Case Else
                    ' The fallback never sets bIsTaxIncQuantity, so an unknown template prints as
                    ' a page invoice on InvoicePrinterName.
                    _report = InvoicePrinter2.Rpta4Web1Report
            End Select

            ' These fields are assigned on every call, just before PrepareInvoiceDocument, so they always
            ' carry this template's billing mode and flag when the build runs.
            OrderDocumentBuilder._label = sBillingMode
            OrderDocumentBuilder._isReady = bIsTaxIncQuantity
            ' When preparation reports False, the method returns without printing and without any
            ' message. The table reads below depend on the rows it writes.
            If OrderDocumentBuilder.PrepareInvoiceDocument(_paymentRef, "DIRECT") = False Then Exit Sub

            ' This call runs after the document rows exist and before TmpDocumentSetup is read
            ' below.
            InvoicePrinter2.SaveDocumentSetup(GstMode, "INVOICE", "Classic")

            Dim sSQLSel As String
            ' Each of the five reads opens its own connection, and the adapter's Fill opens and
            ' closes it. The target field names do not match the tables: Particulars go into
            ' _paymentTable, PoSSettings into _historyTable, SubTotals into _itemsTable,
            ' TmpDocuments into _clientsTable and TmpDocumentSetup into _returnsTable.
            sSQLSel = "Select * from TmpDocumentParticulars"
            Using mySqlCeConnection As New SqlCeConnection(_connectionString)
                Using mySqlCeCommand As New SqlCeCommand(sSQLSel, mySqlCeConnection)
                    Using mySqlDataAdapter As New SqlCeDataAdapter(mySqlCeCommand)
                        ' A new DataTable is created on every call, so rows from an earlier print
                        ' are never merged into this one.
                        _paymentTable = New DataTable
                        mySqlDataAdapter.Fill(_paymentTable)
                    End Using
                End Using
            End Using
            sSQLSel = "Select * from PoSSettings"
            Using mySqlCeConnection As New SqlCeConnection(_connectionString)
                Using mySqlCeCommand As New SqlCeCommand(sSQLSel, mySqlCeConnection)
                    Using mySqlDataAdapter As New SqlCeDataAdapter(mySqlCeCommand)
                        _historyTable = New DataTable
                        mySqlDataAdapter.Fill(_historyTable)
                    End Using
                End Using
            End Using
            sSQLSel = "Select * from TmpDocumentSubTotals"
            Using mySqlCeConnection As New SqlCeConnection(_connectionString)
                Using mySqlCeCommand As New SqlCeCommand(sSQLSel, mySqlCeConnection)
                    Using mySqlDataAdapter As New SqlCeDataAdapter(mySqlCeCommand)
                        _itemsTable = New DataTable
                        mySqlDataAdapter.Fill(_itemsTable)
                    End Using
                End Using
            End Using
            sSQLSel = "Select * from TmpDocuments"
            Using mySqlCeConnection As New SqlCeConnection(_connectionString)
                Using mySqlCeCommand As New SqlCeCommand(sSQLSel, mySqlCeConnection)
                    Using mySqlDataAdapter As New SqlCeDataAdapter(mySqlCeCommand)
                        _clientsTable = New DataTable
                        mySqlDataAdapter.Fill(_clientsTable)
                    End Using
                End Using
            End Using
            sSQLSel = "Select * from TmpDocumentSetup"
            Using mySqlCeConnection As New SqlCeConnection(_connectionString)
                Using mySqlCeCommand As New SqlCeCommand(sSQLSel, mySqlCeConnection)
                    Using mySqlDataAdapter As New SqlCeDataAdapter(mySqlCeCommand)
                        _returnsTable = New DataTable
                        mySqlDataAdapter.Fill(_returnsTable)
                    End Using
                End Using
            End Using

            ' _report is a shared report instance reused across prints and templates. Clearing it
            ' first ensures each data source name is bound exactly once, to this call's tables.
            _report.DataSources.Clear()
            ' The names given here must match the dataset names inside the report definitions; the
            ' DataTable field names have no bearing on the binding.
            _report.DataSources.Add(New ReportDataSource("Particulars", _paymentTable))
            _report.DataSources.Add(New ReportDataSource("PoSSettings", _historyTable))
            _report.DataSources.Add(New ReportDataSource("MainData", _clientsTable))
            _report.DataSources.Add(New ReportDataSource("Setup", _returnsTable))
            ' DataSet1 and GSTSummary are taken from InvoicePrinter2's tables as they stand and
            ' are not re-read here.
            _report.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            _report.DataSources.Add(New ReportDataSource("GSTSummary", InvoicePrinter2._gstSummaryTable))
            ' Only GST-flagged templates get the summary table from InvoicePrinter2 under
            ' SubTotals. All others get the TmpDocumentSubTotals rows read above.
            If bIsGSTInvoice = True Then
                _report.DataSources.Add(New ReportDataSource("SubTotals", InvoicePrinter2._totalSummaryTable))
            Else
                _report.DataSources.Add(New ReportDataSource("SubTotals", _itemsTable))
            End If

            ' The summary stays "NONE" unless sPrintFor is "GST" and _docTaxMethod is 0 or 1. Then
            ' it is "IGST" only when _chequeAmount is positive and _cardAmount is zero. For
            ' example, cheque 50 and card 0 gives IGST, cheque 50 and card 10 gives CGST, and
            ' cheque 0 gives CGST.
            Dim sGSTSummary As String = "NONE"
            If sPrintFor = "GST" Then
                If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                    If _chequeAmount > 0 And _cardAmount = 0 Then
                        sGSTSummary = "IGST"
                    Else
                        sGSTSummary = "CGST"
                    End If
                End If
            End If

            ' Grid style is keyed on the form's GstMode, not on sPrintFor. If GstMode matches none
            ' of the three cases, it stays an empty string.
            Dim sGridStyle As String = String.Empty
            Select Case GstMode
                Case "Non GST"
                    If Defaults.SendEmails = True Then
                        sGridStyle = "MRP"
                    Else
                        sGridStyle = "BASIC"
                    End If
                Case "GST"
                    ' In GST mode, a tax column style (TAX/TAXMRP) is chosen only for
                    ' _docTaxMethod 0 or 1; other methods fall back to the non-tax BASIC/MRP pair.
                    ' Defaults.SendEmails picks the MRP variant in each case.
                    If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                        If Defaults.SendEmails = True Then
                            sGridStyle = "TAXMRP"
                        Else
                            sGridStyle = "TAX"
                        End If
                    Else
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP"
                        Else
                            sGridStyle = "BASIC"
                        End If
                    End If
                Case "Bill of Supply"
                    If Defaults.SendEmails = True Then
                        sGridStyle = "MRP"
                    Else
                        sGridStyle = "BASIC"
                    End If
            End Select

            ' This flag is fixed at False here, so PrintAcknowledgement is always passed as False.
            Dim bIsShowDetailedAck As Boolean = False

            ' These nine parameters are built for both branches. The roll branch reuses only the
            ' font and ShowBranding ones and replaces GSTSummary and GridType with values it
            ' recomputes.
            Dim rpFont As New ReportParameter("ItemFontName", Defaults.FontFamily)
            Dim rpDocType As New ReportParameter("DocType", sPrintFor)
            Dim rpGSTSummary As New ReportParameter("GSTSummary", sGSTSummary)
            ' ShowBranding takes Defaults.UseBoldFont and Signatory takes Defaults.LicenseKey,
            ' exactly as named. PrintType is always "Original".
            Dim rpShowBranding As New ReportParameter("ShowBranding", Defaults.UseBoldFont)
            Dim rpSignatory As New ReportParameter("Signatory", Defaults.LicenseKey)
            Dim rpPrintType As New ReportParameter("PrintType", "Original")
            Dim rpGridType As New ReportParameter("GridType", sGridStyle)
            Dim rpPrintAck As New ReportParameter("PrintAcknowledgement", bIsShowDetailedAck)
            Dim rpTermsTag As New ReportParameter("TermsTag", Defaults.DeliveryTermsLabel)
            ' Page templates (bIsTaxIncQuantity False) get the parameters computed above. Roll
            ' templates recompute summary and grid style per template and pass a different
            ' parameter set.
            If bIsTaxIncQuantity = False Then
                If bIsGSTInvoice = True Then
                    ' Page templates flagged GST receive GSTSummary, while other page templates
                    ' get the same list without it. LocalReport.SetParameters raises an error for
                    ' a name the report does not define, and that error would end in the catch
                    ' block.
                    _report.SetParameters(New ReportParameter() {rpShowBranding, rpSignatory, rpPrintType, rpPrintAck, rpGridType, rpGSTSummary, rpDocType, rpFont, rpTermsTag})
                Else
                    _report.SetParameters(New ReportParameter() {rpShowBranding, rpSignatory, rpPrintType, rpPrintAck, rpGridType, rpDocType, rpFont, rpTermsTag})
                End If
            Else
                ' The roll branch discards the earlier GSTSummary and grid style. Classic roll
                ' templates always print "NONE", and Trend ones repeat the same IGST/CGST rule
                ' used above.
                sGSTSummary = "NONE"
                Select Case Defaults.InvoiceTemplate
                    ' 58mm templates use the plain MRP/BASIC styles. 72mm templates add a suffix
                    ' by pair: Classic/Trend 1–2 use 1, 3–4 use 2 and 5–6 use 3, so for example
                    ' "72mm Trend 4" with SendEmails off gives "BASIC2".
                    Case "58mm Classic 1"
                        sGSTSummary = "NONE"
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP"
                        Else
                            sGridStyle = "BASIC"
                        End If
                    Case "58mm Classic 2"
                        sGSTSummary = "NONE"
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP"
                        Else
                            sGridStyle = "BASIC"
                        End If
                    Case "58mm Trend 1"
                        If sPrintFor = "GST" Then
                            If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                                If _chequeAmount > 0 And _cardAmount = 0 Then
                                    sGSTSummary = "IGST"
                                Else
                                    sGSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP"
                        Else
                            sGridStyle = "BASIC"
                        End If
                    Case "58mm Trend 2"
                        If sPrintFor = "GST" Then
                            If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                                If _chequeAmount > 0 And _cardAmount = 0 Then
                                    sGSTSummary = "IGST"
                                Else
                                    sGSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP"
                        Else
                            sGridStyle = "BASIC"
                        End If
                    Case "72mm Classic 1"
                        sGSTSummary = "NONE"
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP1"
                        Else
                            sGridStyle = "BASIC1"
                        End If
                    Case "72mm Classic 2"
                        sGSTSummary = "NONE"
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP1"
                        Else
                            sGridStyle = "BASIC1"
                        End If
                    Case "72mm Classic 3"
                        sGSTSummary = "NONE"
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP2"
                        Else
                            sGridStyle = "BASIC2"
                        End If
                    Case "72mm Classic 4"
                        sGSTSummary = "NONE"
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP2"
                        Else
                            sGridStyle = "BASIC2"
                        End If
                    Case "72mm Classic 5"
                        sGSTSummary = "NONE"
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP3"
                        Else
                            sGridStyle = "BASIC3"
                        End If
                    Case "72mm Classic 6"
                        sGSTSummary = "NONE"
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP3"
                        Else
                            sGridStyle = "BASIC3"
                        End If
                    Case "72mm Trend 1"
                        If sPrintFor = "GST" Then
                            If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                                If _chequeAmount > 0 And _cardAmount = 0 Then
                                    sGSTSummary = "IGST"
                                Else
                                    sGSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP1"
                        Else
                            sGridStyle = "BASIC1"
                        End If
                    Case "72mm Trend 2"
                        If sPrintFor = "GST" Then
                            If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                                If _chequeAmount > 0 And _cardAmount = 0 Then
                                    sGSTSummary = "IGST"
                                Else
                                    sGSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP1"
                        Else
                            sGridStyle = "BASIC1"
                        End If
                    Case "72mm Trend 3"
                        If sPrintFor = "GST" Then
                            If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                                If _chequeAmount > 0 And _cardAmount = 0 Then
                                    sGSTSummary = "IGST"
                                Else
                                    sGSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP2"
                        Else
                            sGridStyle = "BASIC2"
                        End If
                    Case "72mm Trend 4"
                        If sPrintFor = "GST" Then
                            If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                                If _chequeAmount > 0 And _cardAmount = 0 Then
                                    sGSTSummary = "IGST"
                                Else
                                    sGSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP2"
                        Else
                            sGridStyle = "BASIC2"
                        End If
                    Case "72mm Trend 5"
                        If sPrintFor = "GST" Then
                            If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                                If _chequeAmount > 0 And _cardAmount = 0 Then
                                    sGSTSummary = "IGST"
                                Else
                                    sGSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP3"
                        Else
                            sGridStyle = "BASIC3"
                        End If
                    Case "72mm Trend 6"
                        If sPrintFor = "GST" Then
                            If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                                If _chequeAmount > 0 And _cardAmount = 0 Then
                                    sGSTSummary = "IGST"
                                Else
                                    sGSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            sGridStyle = "MRP3"
                        Else
                            sGridStyle = "BASIC3"
                        End If

                End Select

                ' LedgerBalance stays an empty string unless Defaults.ExportPdf is True and a
                ' ledger name was passed in.
                Dim sLedgerBalance As String = String.Empty
                Dim decLedgerBalance As Decimal
                If Defaults.ExportPdf = True And sLedgerName <> String.Empty Then
                    decLedgerBalance = BillingData.GetAccountBalance(sLedgerName, "CLIENT")
                    ' The balance is rounded to two places by formatting it with en-IN grouping
                    ' and converting the text back to Decimal. For example, -1234.567 becomes
                    ' "-1,234.57" and then -1234.57.
                    decLedgerBalance = CDec(decLedgerBalance.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")))
                    ' Zero and positive balances print with " Cr". Negative ones are negated and
                    ' print with " Dr", so -1234.57 becomes "1,234.57 Dr" and 123456.7 becomes
                    ' "1,23,456.70 Cr" under en-IN grouping.
                    If decLedgerBalance >= 0 Then
                        sLedgerBalance = decLedgerBalance.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Cr"
                    Else
                        decLedgerBalance = (decLedgerBalance * -1)
                        sLedgerBalance = decLedgerBalance.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Dr"
                    End If
                End If

                Dim sDocumentTitle As String = String.Empty
                ' The title follows sPrintFor, not GstMode. Any value other than "GST" or "Bill of
                ' Supply" prints as "INVOICE".
                Select Case sPrintFor
                    Case "GST"
                        sDocumentTitle = "TAX INVOICE"
                    Case "Bill of Supply"
                        sDocumentTitle = "BILL OF SUPPLY"
                    Case Else
                        sDocumentTitle = "INVOICE"
                End Select

                Dim rpDocumentTitle As New ReportParameter("DocumentTitle", sDocumentTitle)
                Dim rpGSTSummary2 As New ReportParameter("GSTSummary", sGSTSummary)
                Dim rpGridType2 As New ReportParameter("GridType", sGridStyle)
                Dim rpLedgerBalance As New ReportParameter("LedgerBalance", sLedgerBalance)

                ' These show flags come straight from the form fields _isExporting, _isSearchMode
                ' and _includeUnpaid. ShowClientInfo carries the template's bIsMultiTaxSlab value.
                Dim rpShowUser As New ReportParameter("ShowUser", _isExporting)
                Dim rpShowTime As New ReportParameter("ShowTime", _isSearchMode)
                Dim rpShowTitle As New ReportParameter("ShowTitle", _includeUnpaid)
                Dim rpShowClientInfo As New ReportParameter("ShowClientInfo", bIsMultiTaxSlab)
                Dim sDiscount As String = String.Empty
                ' The discount text is filled only when the dashboard's ShowMrpSavings is on.
                ' AppUtilities.BillingMode is set to this template's billing mode immediately
                ' before FormatDiscountTotal is called with the form's _discountAmount.
                If My.Forms.DashboardForm.ShowMrpSavings = True Then
                    AppUtilities.BillingMode = sBillingMode
                    sDiscount = AppUtilities.FormatDiscountTotal(String.Empty, _discountAmount)
                End If
                Dim rpDiscount As New ReportParameter("Discount", sDiscount)
                ' The roll parameter set adds DocumentTitle, LedgerBalance, Discount and the Show
                ' flags, and leaves out DocType, Signatory, PrintType, PrintAcknowledgement and
                ' TermsTag.
                _report.SetParameters(New ReportParameter() {rpShowBranding, rpShowTitle,
                                                rpShowUser, rpShowTime, rpShowClientInfo, rpGridType2, rpDiscount, rpGSTSummary2, rpLedgerBalance, rpFont, rpDocumentTitle})
            End If

            ' Rendering runs only after all data sources and parameters are set, and it produces
            ' the complete PDF as a byte array.
            Dim b = _report.Render("PDF")
            Using stream As New IO.MemoryStream(b)
            b = Nothing

            ' The viewer is used only as a PDF printing engine. Both the viewer and the stream are
            ' disposed when printing finishes or fails.
            Using rpViewer As New PdfViewer
            rpViewer.LoadDocument(stream)

            ' A new PrinterSettings targets the system default printer. Page templates switch to
            ' InvoicePrinterName and roll templates to PosPrinterName, each only when that name is
            ' non-empty.
            Dim printer = New PrinterSettings()
            If bIsTaxIncQuantity = False Then
                If My.Forms.DashboardForm.InvoicePrinterName <> String.Empty Then
                    printer.PrinterName = My.Forms.DashboardForm.InvoicePrinterName
                End If
            Else
                If My.Forms.DashboardForm.PosPrinterName <> String.Empty Then
                    printer.PrinterName = My.Forms.DashboardForm.PosPrinterName
                End If
            End If
            Dim settings = New PdfPrinterSettings(printer)
            settings.PageOrientation = PdfPrintPageOrientation.Portrait
            ' An empty PrintScale means PrintScaleMode picks the mode: exactly "Fit" fits the page
            ' and any other value prints at actual size. A non-empty PrintScale sets a custom
            ' scale, read with Val, so "85" gives 85 and text with no leading number gives 0.
            If My.Forms.DashboardForm.PrintScale = String.Empty Then
                If My.Forms.DashboardForm.PrintScaleMode = "Fit" Then
                    settings.ScaleMode = PdfPrintScaleMode.Fit
                Else
                    settings.ScaleMode = PdfPrintScaleMode.ActualSize
                End If
            Else
                settings.ScaleMode = PdfPrintScaleMode.CustomScale
                settings.Scale = Val(My.Forms.DashboardForm.PrintScale)
            End If

            ' sDocumentType "CLIENT" takes ClientCopies and every other value takes InvoiceCopies.
            ' Both are read with Val, so "2" prints two copies.
            Select Case sDocumentType
                Case "CLIENT"
                    settings.Settings.Copies = Val(My.Forms.DashboardForm.ClientCopies)
                Case Else
                    settings.Settings.Copies = Val(My.Forms.DashboardForm.InvoiceCopies)
            End Select

            ' The print status dialog is turned off, so printing proceeds without any progress
            ' window; Print uses the settings built above.
            rpViewer.ShowPrintStatusDialog = False
            rpViewer.Print(settings)
            End Using
            End Using
        Catch ex As Exception
            ' The same fixed message covers every failure in the method. The exception is neither
            ' rethrown nor shown, so the caller cannot tell that printing did not happen.
            MessageBox.Show("Something Wrong Happened While Printing Invoice!! Try Again" & Environment.NewLine & Environment.NewLine & "Steps you may take to solve this issue :" & Environment.NewLine & "1. Check whether printer (driver) is installed or not." & Environment.NewLine & "2. Check printer configuration in 'Settings'" & Environment.NewLine & "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
