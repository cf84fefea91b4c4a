' Prints an invoice by choosing a report object from the configured template, loading the
' temporary document tables from the local SQL Server Compact database, and binding them with a
' set of report parameters. It then renders the report to PDF and starts a background worker. The
' template name held in pvt drives most later choices: the report assigned to _printReport,
' whether the A4-style SubTotals source and parameter set are used, the amount label ph, and the
' GridType and GSTSummary values on the preview path. Results pass through form fields rather than
' return values, and all of them are written before PrintWorker.RunWorkerAsync is started. No
' table is read unless OrderDocumentBuilder.PrepareInvoiceDocument returns True.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports System.Globalization

Partial Public Class BillingForm2
    Inherits Form

    ''' <summary>
    ''' templateName is used only for the early exit below. billCategory drives the GST summary mode
    ''' and the document title, copyType picks which configured copy count applies, clientCode
    ''' enables the ledger balance line, and printMode is passed straight to PrepareInvoiceDocument.
    ''' </summary>
    Private Sub printinv(templateName As String, billCategory As String, copyType As String, clientCode As String, printMode As String)
        ' pvt keeps the configured template only when its name contains "mm"; any other name, such
        ' as "A4 Trend 2", is replaced by "72mm Classic 1" before the Select below.
        Dim pvt As String = Defaults.InvoiceTemplate
        If Defaults.InvoiceTemplate.Contains("mm") = False Then
            pvt = "72mm Classic 1"
        End If
        Try
            ' When the caller's templateName contains "mm" and Defaults.EnableAudit is False, the
            ' method returns before anything is loaded or printed, and no message is shown.
            If templateName.Contains("mm") Then
                If Defaults.EnableAudit = False Then
                    Exit Sub
                End If
            End If
            ' a4print decides which table is bound as SubTotals and whether the non-preview
            ' parameter set includes GSTSummary. alternateprint becomes the ShowClientInfo
            ' parameter. ph is the amount label handed to OrderDocumentBuilder and AppUtilities.
            Dim a4print As Boolean = False
            Dim alternateprint As Boolean = False
            Dim ph As String = String.Empty
            ' In the mm templates, Trend variants set a4print True and use the "POSNETAMOUNT"
            ' label, while Classic variants leave a4print False and use "POSFINALAMOUNT".
            ' Odd-numbered variants set alternateprint True and even-numbered ones set it False.
            ' Every mm case sets PrintPreview True, while the A4, A5 and Else cases leave
            ' PrintPreview at whatever value it already held.
            Select Case pvt
                ' Among the A4 and A5 entries, a4print is set only for A4 Trend 2 to 5 and A4
                ' Classic 3; the others keep it False.
                Case "A4 Trend 1"
                    _printReport = InvoicePrinter2.Rpta4Web1Report
                Case "A4 Trend 2"
                    _printReport = InvoicePrinter2.Rpta4Web2Report
                    a4print = True
                Case "A4 Trend 3"
                    _printReport = InvoicePrinter2.Rpta4Web3Report
                    a4print = True
                Case "A4 Trend 4"
                    _printReport = InvoicePrinter2.Rpta4Web4Report
                    a4print = True
                Case "A4 Trend 5"
                    _printReport = InvoicePrinter2.Rpta4Web5Report
                    a4print = True
                Case "A4 Trend 6"
                    _printReport = InvoicePrinter2.Rpta4Web6Report
                Case "A4 Classic 1"
                    _printReport = InvoicePrinter2.Rpta4ClassicReport
                Case "A4 Classic 2"
                    _printReport = InvoicePrinter2.Rpta4Classic2Report
                Case "A4 Classic 3"
                    _printReport = InvoicePrinter2.Rpta4Web7Report
                    a4print = True
                Case "A5 Classic 1"
                    _printReport = InvoicePrinter2.Rpta5ClassicReport
                Case "A5 Classic 2"
                    _printReport = InvoicePrinter2.Rpta5Classic2Report
                Case "A5 Classic 3"
                    _printReport = InvoicePrinter2.Rpta5Classic3Report
                Case "58mm Classic 1"
                    _printReport = InvoicePrinter2.Pos58mmReport
                    alternateprint = True
                    PrintPreview = True
                    ph = "POSFINALAMOUNT"
                Case "58mm Classic 2"
                    _printReport = InvoicePrinter2.Pos58mmReport
                    alternateprint = False
                    PrintPreview = True
                    ph = "POSFINALAMOUNT"
                Case "58mm Trend 1"
                    a4print = True
                    _printReport = InvoicePrinter2.Pos58mmReport
                    alternateprint = True
                    PrintPreview = True
                    ph = "POSNETAMOUNT"
                Case "58mm Trend 2"
                    a4print = True
                    _printReport = InvoicePrinter2.Pos58mmReport
                    alternateprint = False
                    PrintPreview = True
                    ph = "POSNETAMOUNT"
                Case "72mm Classic 1"
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = True
                    PrintPreview = True
                    ph = "POSFINALAMOUNT"
                Case "72mm Classic 2"
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = False
                    PrintPreview = True
                    ph = "POSFINALAMOUNT"
                Case "72mm Classic 3"
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = True
                    PrintPreview = True
                    ph = "POSFINALAMOUNT"
                Case "72mm Classic 4"
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = False
                    PrintPreview = True
                    ph = "POSFINALAMOUNT"
                Case "72mm Classic 5"
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = True
                    PrintPreview = True
                    ph = "POSFINALAMOUNT"
                Case "72mm Classic 6"
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = False
                    PrintPreview = True
                    ph = "POSFINALAMOUNT"
                Case "72mm Trend 1"
                    a4print = True
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = True
                    PrintPreview = True
                    ph = "POSNETAMOUNT"
                Case "72mm Trend 2"
                    a4print = True
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = False
                    PrintPreview = True
                    ph = "POSNETAMOUNT"
                Case "72mm Trend 3"
                    a4print = True
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = True
                    PrintPreview = True
                    ph = "POSNETAMOUNT"
                Case "72mm Trend 4"
                    a4print = True
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = False
                    PrintPreview = True
                    ph = "POSNETAMOUNT"
                Case "72mm Trend 5"
                    a4print = True
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = True
                    PrintPreview = True
                    ph = "POSNETAMOUNT"
                Case "72mm Trend 6"
                    a4print = True
                    _printReport = InvoicePrinter2.Pos72mmReport
                    alternateprint = False
                    PrintPreview = True
                    ph = "POSNETAMOUNT"
                ' An unmatched name falls back to Rpta4Web1Report with a4print and alternateprint
                ' False and ph empty.
                Case Else
                    _printReport = InvoicePrinter2.Rpta4Web1Report
            End Select
            ' Both values are assigned before PrepareInvoiceDocument is called. For A4, A5 and
            ' unmatched templates, _label receives an empty string.
            OrderDocumentBuilder._label = ph
            OrderDocumentBuilder._isReady = PrintPreview

            ' Nothing below runs unless this returns True; a False result ends the method with no
            ' message.
            If OrderDocumentBuilder.PrepareInvoiceDocument(printMode, "DIRECT") = True Then
                ' This call runs before TmpDocumentSetup and the other temporary tables are read
                ' below.
                InvoicePrinter2.SaveDocumentSetup(InvoiceKind, "INVOICE", "Classic")
                ' Each table gets its own connection. The data adapter's Fill opens and closes a
                ' closed connection by itself, so no explicit Open is needed. Each field is
                ' replaced with a new DataTable, so rows from an earlier print are not merged into
                ' this one.
                Dim tq As String = "Select * from TmpDocumentParticulars"
                Using t1 As New SqlCeConnection(ConnectionString)
                    Using tx As New SqlCeCommand(tq, t1)
                        Using q As New SqlCeDataAdapter(tx)
                            _particularsTable = New DataTable
                            q.Fill(_particularsTable)
                        End Using
                    End Using
                End Using

                tq = "Select * from PoSSettings"
                Using t1 As New SqlCeConnection(ConnectionString)
                    Using tx As New SqlCeCommand(tq, t1)
                        Using q As New SqlCeDataAdapter(tx)
                            _companyTable = New DataTable
                            q.Fill(_companyTable)
                        End Using
                    End Using
                End Using

                ' TmpDocumentSubTotals goes into _stockTable, which is bound only when a4print is
                ' False.
                tq = "Select * from TmpDocumentSubTotals"
                Using t1 As New SqlCeConnection(ConnectionString)
                    Using tx As New SqlCeCommand(tq, t1)
                        Using q As New SqlCeDataAdapter(tx)
                            _stockTable = New DataTable
                            q.Fill(_stockTable)
                        End Using
                    End Using
                End Using

                ' Rows of TmpDocuments are held in _taxTable and bound below under the name
                ' "MainData".
                tq = "Select * from TmpDocuments"
                Using t1 As New SqlCeConnection(ConnectionString)
                    Using tx As New SqlCeCommand(tq, t1)
                        Using q As New SqlCeDataAdapter(tx)
                            _taxTable = New DataTable
                            q.Fill(_taxTable)
                        End Using
                    End Using
                End Using

                ' Rows of TmpDocumentSetup are held in _billItemsTable and bound below as "Setup".
                tq = "Select * from TmpDocumentSetup"
                Using t1 As New SqlCeConnection(ConnectionString)
                    Using tx As New SqlCeCommand(tq, t1)
                        Using q As New SqlCeDataAdapter(tx)
                            _billItemsTable = New DataTable
                            q.Fill(_billItemsTable)
                        End Using
                    End Using
                End Using

                ' Clearing first means data sources left on this report object by an earlier call
                ' do not remain alongside the new ones under the same names.
                _printReport.DataSources.Clear()
                _printReport.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
                _printReport.DataSources.Add(New ReportDataSource("PoSSettings", _companyTable))

                _printReport.DataSources.Add(New ReportDataSource("MainData", _taxTable))
                _printReport.DataSources.Add(New ReportDataSource("Setup", _billItemsTable))
                ' The logo and GST summary tables come from shared InvoicePrinter2 fields, not
                ' from the queries above.
                _printReport.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
                _printReport.DataSources.Add(New ReportDataSource("GSTSummary", InvoicePrinter2._gstSummaryTable))
                ' Both branches bind the name "SubTotals", so the report always gets that source.
                ' A4-style templates take InvoicePrinter2._totalSummaryTable, and the rest take
                ' the TmpDocumentSubTotals rows.
                If a4print = True Then
                    _printReport.DataSources.Add(New ReportDataSource("SubTotals", InvoicePrinter2._totalSummaryTable))
                Else
                    _printReport.DataSources.Add(New ReportDataSource("SubTotals", _stockTable))
                End If

                ' pnp stays "NONE" unless billCategory is "GST" and BillType is 0 or 1. It is then
                ' "IGST" only when IGST is positive and CGST is exactly zero. For example,
                ' _igstAmount 18 with _cgstAmount 0 gives "IGST", and _igstAmount 0 with
                ' _cgstAmount 0 gives "CGST".
                Dim pnp As String = "NONE"
                If billCategory = "GST" Then
                    If BillType = 1 Or BillType = 0 Then
                        If _igstAmount > 0 And _cgstAmount = 0 Then
                            pnp = "IGST"
                        Else
                            pnp = "CGST"
                        End If
                    End If
                End If
                Dim dgrid As String = String.Empty
                ' The grid type is keyed on InvoiceKind, not on billCategory. A document type
                ' not listed here leaves dgrid empty.
                Select Case InvoiceKind
                    Case "Non GST"
                        ' Defaults.SendEmails chooses between the MRP and non-MRP grid throughout
                        ' this method: True gives "MRP" or "TAXMRP", and False gives "BASIC" or
                        ' "TAX".
                        If Defaults.SendEmails = True Then
                            dgrid = "MRP"
                        Else
                            dgrid = "BASIC"
                        End If
                    Case "GST"
                        ' A GST document gets a tax grid only for BillType 0 or 1; any other
                        ' BillType falls back to the same MRP/BASIC choice as a non-GST document.
                        If BillType = 1 Or BillType = 0 Then
                            If Defaults.SendEmails = True Then
                                dgrid = "TAXMRP"
                            Else
                                dgrid = "TAX"
                            End If
                        Else
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP"
                            Else
                                dgrid = "BASIC"
                            End If
                        End If
                    Case "Bill of Supply"
                        If Defaults.SendEmails = True Then
                            dgrid = "MRP"
                        Else
                            dgrid = "BASIC"
                        End If
                    Case Else
                End Select
                ' pqprintack is never changed, so PrintAcknowledgement is always sent as the text
                ' "False".
                Dim pqprintack As Boolean = False
                ' CStr on a Boolean gives "True" or "False", which is the text these report
                ' parameters receive.
                Dim param0 As New ReportParameter("ItemFontName", Defaults.FontFamily)
                Dim param1 As New ReportParameter("GSTSummary", pnp)
                Dim param2 As New ReportParameter("ShowBranding", CStr(Defaults.UseBoldFont))
                Dim param3 As New ReportParameter("Signatory", Defaults.LicenseKey)
                Dim param4 As New ReportParameter("PrintType", "Original")
                Dim param5 As New ReportParameter("GridType", dgrid)
                Dim param6 As New ReportParameter("PrintAcknowledgement", CStr(pqprintack))

                ' The non-preview path sends Signatory, PrintType and PrintAcknowledgement. The
                ' two arrays differ only by GSTSummary (param1), which is sent only for A4-style
                ' templates.
                If PrintPreview = False Then
                    Dim arp As ReportParameter() = New ReportParameter() {param2, param3, param4, param6, param5, param0}
                    Dim aselrp As ReportParameter() = New ReportParameter() {param2, param3, param4, param6, param5, param1, param0}
                    If a4print = True Then
                        _printReport.SetParameters(aselrp)
                    Else
                        _printReport.SetParameters(arp)
                    End If
                Else
                    ' The preview path recomputes pnp from "NONE" and overwrites dgrid according
                    ' to the template, discarding the values computed from InvoiceKind. The Else
                    ' case keeps the earlier dgrid but still sends pnp as "NONE".
                    pnp = "NONE"
                    Select Case pvt
                        ' Classic thermal templates always send GSTSummary "NONE". The 58mm
                        ' templates use the unsuffixed MRP/BASIC grid names.
                        Case "58mm Classic 1"
                            pnp = "NONE"
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP"
                            Else
                                dgrid = "BASIC"
                            End If
                        Case "58mm Classic 2"
                            pnp = "NONE"
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP"
                            Else
                                dgrid = "BASIC"
                            End If
                        ' Trend templates repeat the GST rule used above for pnp, testing
                        ' billCategory rather than InvoiceKind.
                        Case "58mm Trend 1"
                            If billCategory = "GST" Then
                                If BillType = 1 Or BillType = 0 Then
                                    If _igstAmount > 0 And _cgstAmount = 0 Then
                                        pnp = "IGST"
                                    Else
                                        pnp = "CGST"
                                    End If
                                End If
                            End If
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP"
                            Else
                                dgrid = "BASIC"
                            End If
                        Case "58mm Trend 2"
                            If billCategory = "GST" Then
                                If BillType = 1 Or BillType = 0 Then
                                    If _igstAmount > 0 And _cgstAmount = 0 Then
                                        pnp = "IGST"
                                    Else
                                        pnp = "CGST"
                                    End If
                                End If
                            End If
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP"
                            Else
                                dgrid = "BASIC"
                            End If
                        ' On 72mm templates the grid name gets a numeric suffix by template pair.
                        ' Variants 1 and 2 give "1", 3 and 4 give "2", and 5 and 6 give "3", so
                        ' "72mm Classic 4" with SendEmails False gives "BASIC2".
                        Case "72mm Classic 1"
                            pnp = "NONE"
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP1"
                            Else
                                dgrid = "BASIC1"
                            End If
                        Case "72mm Classic 2"
                            pnp = "NONE"
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP1"
                            Else
                                dgrid = "BASIC1"
                            End If
                        Case "72mm Classic 3"
                            pnp = "NONE"
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP2"
                            Else
                                dgrid = "BASIC2"
                            End If
                        Case "72mm Classic 4"
                            pnp = "NONE"
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP2"
                            Else
                                dgrid = "BASIC2"
                            End If
                        Case "72mm Classic 5"
                            pnp = "NONE"
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP3"
                            Else
                                dgrid = "BASIC3"
                            End If
                        Case "72mm Classic 6"
                            pnp = "NONE"
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP3"
                            Else
                                dgrid = "BASIC3"
                            End If
                        Case "72mm Trend 1"
                            If billCategory = "GST" Then
                                If BillType = 1 Or BillType = 0 Then
                                    If _igstAmount > 0 And _cgstAmount = 0 Then
                                        pnp = "IGST"
                                    Else
                                        pnp = "CGST"
                                    End If
                                End If
                            End If
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP1"
                            Else
                                dgrid = "BASIC1"
                            End If
                        Case "72mm Trend 2"
                            If billCategory = "GST" Then
                                If BillType = 1 Or BillType = 0 Then
                                    If _igstAmount > 0 And _cgstAmount = 0 Then
                                        pnp = "IGST"
                                    Else
                                        pnp = "CGST"
                                    End If
                                End If
                            End If
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP1"
                            Else
                                dgrid = "BASIC1"
                            End If
                        Case "72mm Trend 3"
                            If billCategory = "GST" Then
                                If BillType = 1 Or BillType = 0 Then
                                    If _igstAmount > 0 And _cgstAmount = 0 Then
                                        pnp = "IGST"
                                    Else
                                        pnp = "CGST"
                                    End If
                                End If
                            End If
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP2"
                            Else
                                dgrid = "BASIC2"
                            End If
                        Case "72mm Trend 4"
                            If billCategory = "GST" Then
                                If BillType = 1 Or BillType = 0 Then
                                    If _igstAmount > 0 And _cgstAmount = 0 Then
                                        pnp = "IGST"
                                    Else
                                        pnp = "CGST"
                                    End If
                                End If
                            End If
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP2"
                            Else
                                dgrid = "BASIC2"
                            End If
                        Case "72mm Trend 5"
                            If billCategory = "GST" Then
                                If BillType = 1 Or BillType = 0 Then
                                    If _igstAmount > 0 And _cgstAmount = 0 Then
                                        pnp = "IGST"
                                    Else
                                        pnp = "CGST"
                                    End If
                                End If
                            End If
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP3"
                            Else
                                dgrid = "BASIC3"
                            End If
                        Case "72mm Trend 6"
                            If billCategory = "GST" Then
                                If BillType = 1 Or BillType = 0 Then
                                    If _igstAmount > 0 And _cgstAmount = 0 Then
                                        pnp = "IGST"
                                    Else
                                        pnp = "CGST"
                                    End If
                                End If
                            End If
                            If Defaults.SendEmails = True Then
                                dgrid = "MRP3"
                            Else
                                dgrid = "BASIC3"
                            End If
                        Case Else
                    End Select

                    ' bal stays empty unless Defaults.ExportPdf is True and a client code was
                    ' given.
                    Dim bal As String = String.Empty
                    If (Defaults.ExportPdf = True) And clientCode <> String.Empty Then
                        Dim acval As Decimal = BillingData.GetAccountBalance(clientCode, "CLIENT")
                        ' The balance is rounded to two decimals by formatting it with "N2" in
                        ' en-IN and converting the text back to Decimal.
                        Dim adval As Decimal = CDec(acval.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
                        ' Zero and positive balances are labelled "Cr", and negative balances are
                        ' shown as positive amounts labelled "Dr". For example, -250.5 becomes
                        ' "250.50 Dr", and 123456.7 becomes "1,23,456.70 Cr" with en-IN grouping.
                        If adval >= 0 Then
                            bal = adval.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " " & "Cr"
                        Else
                            acval = adval * -1
                            bal = acval.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " " & "Dr"
                        End If
                    End If

                    Dim doctitle As String = String.Empty
                    ' The document title follows billCategory, and any value other than the two
                    ' listed falls back to "INVOICE".
                    Select Case billCategory
                        Case "GST"
                            doctitle = "TAX INVOICE"
                        Case "Bill of Supply"
                            doctitle = "BILL OF SUPPLY"
                        Case Else
                            doctitle = "INVOICE"
                    End Select
                    Dim param00 As New ReportParameter("DocumentTitle", doctitle)
                    Dim param11 As New ReportParameter("GSTSummary", pnp)
                    Dim param33 As New ReportParameter("GridType", dgrid)
                    ' The three display flags come from form fields, and ShowClientInfo carries
                    ' the alternateprint value chosen with the template.
                    Dim param7 As New ReportParameter("ShowUser", CStr(_printOperatorNameEnabled))
                    Dim param8 As New ReportParameter("ShowTime", CStr(_printTimeEnabled))
                    Dim param9 As New ReportParameter("ShowTitle", CStr(_printDocTypeEnabled))
                    Dim param10 As New ReportParameter("ShowClientInfo", CStr(alternateprint))
                    Dim DisplayDiscount As String = String.Empty
                    ' The discount text is built only when the dashboard's ShowMrpSavings is True.
                    ' AppUtilities.BillingMode is set to the template's amount label before
                    ' FormatDiscountTotal is called, so that call runs with this print's label.
                    If My.Forms.DashboardForm.ShowMrpSavings = True Then
                        AppUtilities.BillingMode = ph
                        DisplayDiscount = AppUtilities.FormatDiscountTotal(String.Empty, discountTotal)
                    End If
                    Dim param12 As New ReportParameter("Discount", DisplayDiscount)
                    Dim param13 As New ReportParameter("LedgerBalance", bal)

                    ' The preview parameter set sends DocumentTitle, the Show flags, Discount and
                    ' LedgerBalance. It does not send Signatory, PrintType or
                    ' PrintAcknowledgement, which only the non-preview path sets.
                    Dim arp As ReportParameter() = New ReportParameter() {param2, param9, param7, param8, param10, param33, param12, param11, param13, param0, param00}
                    _printReport.SetParameters(arp)
                End If
                _printReport.ShowDetailedSubreportMessages = False
                ' Render("PDF") returns the finished document as a byte array, kept in PrintData
                ' for the print job.
                PrintData = _printReport.Render("PDF")
                ' PrintTitle is overwritten only when a POS printer name is configured; otherwise
                ' it keeps its previous value.
                If My.Forms.DashboardForm.PosPrinterName <> String.Empty Then
                    PrintTitle = My.Forms.DashboardForm.PosPrinterName
                End If
                ' Scale modes are 0 for "Fit", 1 for any other PrintFit value, and 2 for a custom
                ' scale. PrintPaperSize is written only in mode 2. Val reads the leading number,
                ' so "125%" gives 125 and non-numeric text gives 0.
                If My.Forms.DashboardForm.PrintScale = String.Empty Then
                    If My.Forms.DashboardForm.PrintScaleMode = "Fit" Then
                        PrintLayout = CStr(0)
                    Else
                        PrintLayout = CStr(1)
                    End If
                Else
                    PrintLayout = CStr(2)
                    PrintPaperSize = CStr(Val(My.Forms.DashboardForm.PrintScale))
                End If
                ' Val reads the leading number of the copy setting, so "2" gives 2 and an empty
                ' setting gives 0. A copyType other than "CLIENT" uses the invoice copy count.
                Select Case copyType
                    Case "CLIENT"
                        PrintCopies = CStr(Val(My.Forms.DashboardForm.ClientCopies))
                    Case Else
                        PrintCopies = CStr(Val(My.Forms.DashboardForm.InvoiceCopies))
                End Select
                ' Only one print job runs at a time. If the worker is still busy, a message is
                ' shown and this rendered document is not sent, although the Print fields above
                ' have already been overwritten.
                If PrintWorker.IsBusy <> True Then
                    PrintWorker.RunWorkerAsync()
                Else
                    MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            End If

        Catch es As Exception
            ' Any exception raised inside the Try, whether from a query, the report binding,
            ' rendering or starting the worker, ends in this one dialog. The exception is neither
            ' rethrown nor recorded.
            MessageBox.Show("Something Wrong Happened While Printing Invoice!! Try Again" & Environment.NewLine & Environment.NewLine & "Steps you may take to solve this issue :" & Environment.NewLine & "1. Check whether printer (driver) is installed or not." & Environment.NewLine & "2. Check printer configuration in 'General Settings'" & Environment.NewLine & "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
