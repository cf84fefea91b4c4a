' Renders the current sale invoice to a PDF through a Microsoft Reporting report and sends it
' straight to a printer. It works in this order. The configured template name picks the report and
' a few flags. OrderDocumentBuilder prepares the temporary document data. Five tables are read
' from the SQL Server Compact database and bound, together with tables held by InvoicePrinter2, as
' named report data sources. Then one of two parameter sets is applied: one for page-size invoices
' and one for 58mm/72mm receipts. The rendered bytes are loaded into an off-screen DevExpress
' PdfViewer and printed with printer, scale and copy settings read from DashboardForm.
Imports System.IO
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Pdf
Imports System.Drawing.Printing
Imports System.Globalization

Partial Public Class SaleInvoiceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' rptformat is only tested for "mm"; the report itself comes from Defaults.InvoiceTemplate.
    ''' doctype feeds the DocType parameter and the tax caption. printtype picks the copy count.
    ''' ldgname is used only for the ledger balance on the receipt path. servicetype goes to
    ''' PrepareInvoiceDocument. Nothing is returned; the result is printed output or an error
    ''' message.
    ''' </summary>
    Private Sub PrintInvoice(ByVal rptformat As String, ByVal doctype As String, ByVal printtype As String, ByVal ldgname As String, ByVal servicetype As String)
        ' The whole flow, from preparation through printing, sits in one Try, so a failure at any
        ' step ends in the same message box and nothing reaches the caller.
        Try
            ' For any format containing "mm", such as "58mm Classic 1", the method returns
            ' silently unless Defaults.EnableAudit is True.
            If rptformat.Contains("mm") = True Then
                If Defaults.EnableAudit = False Then
                    Exit Sub
                End If
            End If
            ' checksubtotal picks the SubTotals source and, on the page path, whether GSTSummary
            ' is passed. checkledger selects the receipt path, its parameter set and the POS
            ' printer. checkmrp becomes ShowClientInfo. ledgerformat is the label handed to
            ' OrderDocumentBuilder and AppUtilities.
            Dim checksubtotal As Boolean = False
            Dim checkledger As Boolean = False
            Dim checkmrp As Boolean = False
            Dim ledgerformat As String = String.Empty
            Dim qrystr As String
            ' Every 58mm and 72mm name sets checkledger True, and A4/A5 names leave it False.
            ' Classic receipts use POSFINALAMOUNT. Trend receipts use POSNETAMOUNT and also set
            ' checksubtotal. Odd-numbered receipt variants set checkmrp True, even ones False. An
            ' unmatched name falls back to the A4 Trend 1 report with all flags False.
            Select Case Defaults.InvoiceTemplate
                Case "A4 Trend 1"
                    _report = InvoicePrinter2.Rpta4Web1Report
                Case "A4 Trend 2"
                    _report = InvoicePrinter2.Rpta4Web2Report
                    checksubtotal = True
                Case "A4 Trend 3"
                    _report = InvoicePrinter2.Rpta4Web3Report
                    checksubtotal = True
                Case "A4 Trend 4"
                    _report = InvoicePrinter2.Rpta4Web4Report
                    checksubtotal = True
                Case "A4 Trend 5"
                    _report = InvoicePrinter2.Rpta4Web5Report
                    checksubtotal = True
                Case "A4 Trend 6"
                    _report = InvoicePrinter2.Rpta4Web6Report
                Case "A4 Classic 1"
                    _report = InvoicePrinter2.Rpta4ClassicReport
                Case "A4 Classic 2"
                    _report = InvoicePrinter2.Rpta4Classic2Report
                Case "A5 Classic 1"
                    _report = InvoicePrinter2.Rpta5ClassicReport
                Case "A5 Classic 2"
                    _report = InvoicePrinter2.Rpta5Classic2Report
                ' Several templates share one report object, so what sets them apart is the
                ' GridType and ShowClientInfo parameters chosen further down.
                Case "58mm Classic 1"
                    _report = InvoicePrinter2.Pos58mmReport
                    checkmrp = True
                    checkledger = True
                    ledgerformat = "POSFINALAMOUNT"
                Case "58mm Classic 2"
                    _report = InvoicePrinter2.Pos58mmReport
                    checkmrp = False
                    checkledger = True
                    ledgerformat = "POSFINALAMOUNT"
                Case "58mm Trend 1"
                    checksubtotal = True
                    _report = InvoicePrinter2.Pos58mmReport
                    checkmrp = True
                    checkledger = True
                    ledgerformat = "POSNETAMOUNT"
                Case "58mm Trend 2"
                    checksubtotal = True
                    _report = InvoicePrinter2.Pos58mmReport
                    checkmrp = False
                    checkledger = True
                    ledgerformat = "POSNETAMOUNT"
                Case "72mm Classic 1"
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = True
                    checkledger = True
                    ledgerformat = "POSFINALAMOUNT"
                Case "72mm Classic 2"
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = False
                    checkledger = True
                    ledgerformat = "POSFINALAMOUNT"
                Case "72mm Classic 3"
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = True
                    checkledger = True
                    ledgerformat = "POSFINALAMOUNT"
                Case "72mm Classic 4"
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = False
                    checkledger = True
                    ledgerformat = "POSFINALAMOUNT"
                Case "72mm Classic 5"
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = True
                    checkledger = True
                    ledgerformat = "POSFINALAMOUNT"
                Case "72mm Classic 6"
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = False
                    checkledger = True
                    ledgerformat = "POSFINALAMOUNT"
                Case "72mm Trend 1"
                    checksubtotal = True
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = True
                    checkledger = True
                    ledgerformat = "POSNETAMOUNT"
                Case "72mm Trend 2"
                    checksubtotal = True
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = False
                    checkledger = True
                    ledgerformat = "POSNETAMOUNT"
                Case "72mm Trend 3"
                    checksubtotal = True
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = True
                    checkledger = True
                    ledgerformat = "POSNETAMOUNT"
                Case "72mm Trend 4"
                    checksubtotal = True
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = False
                    checkledger = True
                    ledgerformat = "POSNETAMOUNT"
                Case "72mm Trend 5"
                    checksubtotal = True
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = True
                    checkledger = True
                    ledgerformat = "POSNETAMOUNT"
                Case "72mm Trend 6"
                    checksubtotal = True
                    _report = InvoicePrinter2.Pos72mmReport
                    checkmrp = False
                    checkledger = True
                    ledgerformat = "POSNETAMOUNT"
                Case Else
                    _report = InvoicePrinter2.Rpta4Web1Report
            End Select
            ' Both fields are assigned before the PrepareInvoiceDocument check, so they hold this
            ' template's values even when that check stops the print. A False result exits with no
            ' message.
            OrderDocumentBuilder._label = ledgerformat
            OrderDocumentBuilder._isReady = checkledger
            ' PrepareInvoiceDocument runs with the label and flag just set; its Boolean result
            ' decides whether printing continues.
            If Not OrderDocumentBuilder.PrepareInvoiceDocument(servicetype, "DIRECT") Then
                Exit Sub
            End If
            ' TypeCombo.SelectedItem is read with ToString, so an empty selection raises an
            ' exception here, which ends in the error message.
            InvoicePrinter2.SaveDocumentSetup(TypeCombo.SelectedItem.ToString(), "INVOICE", "Classic")
            ' Each of the five reads opens its own connection; the adapter's Fill opens and closes
            ' it. The fields receive new tables in this pairing: TmpDocumentParticulars to
            ' TypesTable, PoSSettings to _unitsTable, TmpDocumentSubTotals to ProductsTable,
            ' TmpDocuments to _settingsTable and TmpDocumentSetup to _taxTable.
            qrystr = "Select * from TmpDocumentParticulars"
            Using conn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(qrystr, conn)
                    Using da As New SqlCeDataAdapter(cmd)
                        TypesTable = New DataTable
                        da.Fill(TypesTable)
                    End Using
                End Using
            End Using
            qrystr = "Select * from PoSSettings"
            Using conn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(qrystr, conn)
                    Using da As New SqlCeDataAdapter(cmd)
                        _unitsTable = New DataTable
                        da.Fill(_unitsTable)
                    End Using
                End Using
            End Using
            ' ProductsTable is read on every print but bound only when checksubtotal is False.
            qrystr = "Select * from TmpDocumentSubTotals"
            Using conn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(qrystr, conn)
                    Using da As New SqlCeDataAdapter(cmd)
                        ProductsTable = New DataTable
                        da.Fill(ProductsTable)
                    End Using
                End Using
            End Using
            qrystr = "Select * from TmpDocuments"
            Using conn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(qrystr, conn)
                    Using da As New SqlCeDataAdapter(cmd)
                        _settingsTable = New DataTable
                        da.Fill(_settingsTable)
                    End Using
                End Using
            End Using
            qrystr = "Select * from TmpDocumentSetup"
            Using conn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(qrystr, conn)
                    Using da As New SqlCeDataAdapter(cmd)
                        _taxTable = New DataTable
                        da.Fill(_taxTable)
                    End Using
                End Using
            End Using
            ' _report is assigned from a field of InvoicePrinter2, so sources from an earlier print
            ' could still be attached to it. Clearing first keeps each dataset name bound to
            ' exactly one table. The names must match the datasets defined in the report.
            _report.DataSources.Clear()
            _report.DataSources.Add(New ReportDataSource("Particulars", TypesTable))
            _report.DataSources.Add(New ReportDataSource("PoSSettings", _unitsTable))
            _report.DataSources.Add(New ReportDataSource("MainData", _settingsTable))
            _report.DataSources.Add(New ReportDataSource("Setup", _taxTable))
            ' DataSet1 and GSTSummary come from tables kept on InvoicePrinter2 rather than from
            ' the queries above, so they hold whatever InvoicePrinter2 last loaded into them.
            _report.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            _report.DataSources.Add(New ReportDataSource("GSTSummary", InvoicePrinter2._gstSummaryTable))
            ' The SubTotals name is bound exactly once either way. Trend templates with
            ' checksubtotal get InvoicePrinter2's summary table, and the rest get the
            ' TmpDocumentSubTotals rows.
            If checksubtotal Then
                _report.DataSources.Add(New ReportDataSource("SubTotals", InvoicePrinter2._totalSummaryTable))
            Else
                _report.DataSources.Add(New ReportDataSource("SubTotals", ProductsTable))
            End If
            Dim hsncaption As String
            Dim gridtype As String
            Dim showack As Boolean
            Dim rptp1 As ReportParameter
            Dim rptp2 As ReportParameter
            Dim rptp3 As ReportParameter
            Dim rptp5 As ReportParameter
            Dim rptp6 As ReportParameter
            Dim rptp8 As ReportParameter
            Dim rptp9 As ReportParameter
            ' The caption stays "NONE" unless doctype is "GST" and supplyMode is 0 or 1. In that
            ' case it is "IGST" when _quantity > 0 and _totalcgstvalue = 0, and "CGST" otherwise.
            hsncaption = "NONE"
            If doctype = "GST" Then
                If supplyMode = 1 OrElse supplyMode = 0 Then
                    ' And evaluates both sides. For example, _quantity 3 with _totalcgstvalue 0
                    ' gives "IGST", while _quantity 0 gives "CGST" even when the CGST total is 0.
                    If _quantity > 0 And _totalcgstvalue = 0 Then
                        hsncaption = "IGST"
                    Else
                        hsncaption = "CGST"
                    End If
                End If
            End If
            gridtype = String.Empty
            ' Any TypeCombo text other than these three leaves gridtype empty. Defaults.SendEmails
            ' chooses between the MRP and BASIC grids. A GST invoice with supplyMode outside 0 and
            ' 1 gets the non-tax grid.
            Select Case TypeCombo.SelectedItem.ToString()
                Case "Non GST"
                    If Defaults.SendEmails Then
                        gridtype = "MRP"
                    Else
                        gridtype = "BASIC"
                    End If
                Case "GST"
                    If supplyMode = 1 OrElse supplyMode = 0 Then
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
                Case "Bill of Supply"
                    If Defaults.SendEmails Then
                        gridtype = "MRP"
                    Else
                        gridtype = "BASIC"
                    End If
            End Select
            ' showack is never set True here, so PrintAcknowledgement is always the string
            ' "False".
            showack = False
            rptp1 = New ReportParameter("DocType", doctype)
            rptp2 = New ReportParameter("GSTSummary", hsncaption)
            ' Report parameters take string values, and CStr of a Boolean gives "True" or "False".
            ' ShowBranding is the one parameter passed on both paths.
            rptp3 = New ReportParameter("ShowBranding", CStr(Defaults.UseBoldFont))
            rptp5 = New ReportParameter("Signatory", Defaults.LicenseKey)
            rptp6 = New ReportParameter("PrintType", "Original")
            rptp8 = New ReportParameter("GridType", gridtype)
            rptp9 = New ReportParameter("PrintAcknowledgement", CStr(showack))
            Dim rptp15 As New ReportParameter("TermsTag", Defaults.DeliveryTermsLabel)
            ' On the page path, GSTSummary is sent only when checksubtotal is True, which means A4
            ' Trend 2 to 5 or the receipt Trend names. Every name passed must be declared in the
            ' chosen report; otherwise SetParameters raises an exception.
            If Not checkledger Then
                If checksubtotal Then
                    _report.SetParameters(New ReportParameter() {rptp3, rptp5, rptp6, rptp9, rptp8, rptp2, rptp1, rptp15})
                Else
                    _report.SetParameters(New ReportParameter() {rptp3, rptp5, rptp6, rptp9, rptp8, rptp1, rptp15})
                End If
            Else
                ' The receipt path recomputes the caption and gridtype from the template,
                ' overwriting the values from the TypeCombo switch. The 16 receipt names set
                ' checkledger above, and each has a case here, so gridtype is always replaced. On
                ' this path TypeCombo no longer affects the grid.
                hsncaption = "NONE"
                Dim rptp16 As ReportParameter
                Dim rptp17 As ReportParameter
                Dim rptp18 As ReportParameter
                Dim rptp19 As ReportParameter
                Dim rptp20 As ReportParameter
                Dim rptp21 As ReportParameter
                ' The grid suffix comes from the template number: 58mm uses none, 72mm variants
                ' 1–2 use "1", 3–4 use "2" and 5–6 use "3". For example, "72mm Trend 4" with
                ' SendEmails False gives "BASIC2".
                Select Case Defaults.InvoiceTemplate
                    Case "58mm Classic 1"
                        hsncaption = "NONE"
                        If Defaults.SendEmails Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case "58mm Classic 2"
                        hsncaption = "NONE"
                        If Defaults.SendEmails Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case "58mm Trend 1"
                        ' hsncaption was reset to "NONE" above, so a non-GST document, or a
                        ' supplyMode other than 0 or 1, keeps "NONE" on Trend receipts.
                        If doctype = "GST" Then
                            If supplyMode = 1 OrElse supplyMode = 0 Then
                                If _quantity > 0 And _totalcgstvalue = 0 Then
                                    hsncaption = "IGST"
                                Else
                                    hsncaption = "CGST"
                                End If
                            End If
                        End If

                        If Defaults.SendEmails Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case "58mm Trend 2"
                        If doctype = "GST" Then
                            If supplyMode = 1 OrElse supplyMode = 0 Then
                                If _quantity > 0 And _totalcgstvalue = 0 Then
                                    hsncaption = "IGST"
                                Else
                                    hsncaption = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case "72mm Classic 1"
                        hsncaption = "NONE"
                        If Defaults.SendEmails Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case "72mm Classic 2"
                        hsncaption = "NONE"
                        If Defaults.SendEmails Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case "72mm Classic 3"
                        hsncaption = "NONE"
                        If Defaults.SendEmails Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case "72mm Classic 4"
                        hsncaption = "NONE"
                        If Defaults.SendEmails Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case "72mm Classic 5"
                        hsncaption = "NONE"
                        If Defaults.SendEmails Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                    Case "72mm Classic 6"
                        hsncaption = "NONE"
                        If Defaults.SendEmails Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                    Case "72mm Trend 1"
                        If doctype = "GST" Then
                            If supplyMode = 1 OrElse supplyMode = 0 Then
                                If _quantity > 0 And _totalcgstvalue = 0 Then
                                    hsncaption = "IGST"
                                Else
                                    hsncaption = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case "72mm Trend 2"
                        If doctype = "GST" Then
                            If supplyMode = 1 OrElse supplyMode = 0 Then
                                If _quantity > 0 And _totalcgstvalue = 0 Then
                                    hsncaption = "IGST"
                                Else
                                    hsncaption = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case "72mm Trend 3"
                        If doctype = "GST" Then
                            If supplyMode = 1 OrElse supplyMode = 0 Then
                                If _quantity > 0 And _totalcgstvalue = 0 Then
                                    hsncaption = "IGST"
                                Else
                                    hsncaption = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case "72mm Trend 4"
                        If doctype = "GST" Then
                            If supplyMode = 1 OrElse supplyMode = 0 Then
                                If _quantity > 0 And _totalcgstvalue = 0 Then
                                    hsncaption = "IGST"
                                Else
                                    hsncaption = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case "72mm Trend 5"
                        If doctype = "GST" Then
                            If supplyMode = 1 OrElse supplyMode = 0 Then
                                If _quantity > 0 And _totalcgstvalue = 0 Then
                                    hsncaption = "IGST"
                                Else
                                    hsncaption = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                    Case "72mm Trend 6"
                        If doctype = "GST" Then
                            If supplyMode = 1 OrElse supplyMode = 0 Then
                                If _quantity > 0 And _totalcgstvalue = 0 Then
                                    hsncaption = "IGST"
                                Else
                                    hsncaption = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                End Select

                ' The balance is shown only when Defaults.ExportPdf is True and a ledger name was
                ' given; otherwise LedgerBalance is empty. Formatting with "N2" and converting
                ' back rounds to two places. en-IN uses Indian grouping, so -123456.5 prints as
                ' "1,23,456.50 Dr" and zero or positive values get "Cr".
                Dim balstr As String = String.Empty
                If Defaults.ExportPdf And ldgname <> String.Empty Then
                    Dim bal As Decimal = CDec(BillingData.GetAccountBalance(ldgname, "CLIENT").ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
                    If bal >= 0 Then
                        balstr = bal.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " Cr"
                    Else
                        balstr = (bal * -1).ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " Dr"
                    End If
                End If
                ' Receipt reports receive operator, time and title flags from form fields.
                ' checkmrp is sent as the ShowClientInfo switch.
                rptp16 = New ReportParameter("GSTSummary", hsncaption)
                rptp17 = New ReportParameter("GridType", gridtype)
                rptp18 = New ReportParameter("ShowUser", CStr(printOperatorName))
                rptp19 = New ReportParameter("ShowTime", CStr(printTime))
                rptp20 = New ReportParameter("ShowTitle", CStr(printDocType))
                rptp21 = New ReportParameter("ShowClientInfo", CStr(checkmrp))
                Dim discountVal As String = String.Empty
                ' BillingMode must be set before FormatDiscountTotal so the call sees this
                ' template's label. When ShowMrpSavings is off, Discount is an empty string.
                If My.Forms.DashboardForm.ShowMrpSavings Then
                    AppUtilities.BillingMode = ledgerformat
                    discountVal = AppUtilities.FormatDiscountTotal("", 0)
                End If
                Dim rptp22 As New ReportParameter("Discount", discountVal)
                Dim rptp23 As New ReportParameter("LedgerBalance", balstr)
                ' This set omits DocType, Signatory, PrintType, PrintAcknowledgement and TermsTag,
                ' so the receipt reports are expected to accept it without them.
                _report.SetParameters(New ReportParameter() {rptp3, rptp20, rptp18, rptp19, rptp21, rptp17, rptp22, rptp16, rptp23})
            End If
            ' The whole document is rendered to PDF bytes in memory. Clearing bytarr only drops
            ' this local reference; the stream still holds the data.
            Dim bytarr As Byte() = _report.Render("PDF")
            Dim memstream As New MemoryStream(bytarr)
            bytarr = Nothing

            ' The viewer is never shown. It exists only to load the PDF from the stream and print
            ' it, and it is disposed before the stream it reads from.
            Dim temppreview As New PdfViewer()
            temppreview.LoadDocument(memstream)

            ' A new PrinterSettings targets the system default printer. Page templates use
            ' InvoicePrinterName and receipts use PosPrinterName; an empty name keeps the default.
            Dim printset As New PrinterSettings()

            If Not checkledger Then
                If My.Forms.DashboardForm.InvoicePrinterName <> String.Empty Then
                    printset.PrinterName = My.Forms.DashboardForm.InvoicePrinterName
                End If
            Else
                If My.Forms.DashboardForm.PosPrinterName <> String.Empty Then
                    printset.PrinterName = My.Forms.DashboardForm.PosPrinterName
                End If
            End If
            Dim ps As New PdfPrinterSettings(printset)

            ps.PageOrientation = PdfPrintPageOrientation.Portrait
            ' An empty PrintScale picks Fit only when PrintScaleMode is exactly "Fit", and actual
            ' size otherwise. Any other PrintScale text is read with Val, which takes the leading
            ' number, so "85%" gives 85 and "abc" gives 0.
            If My.Forms.DashboardForm.PrintScale = String.Empty Then
                If My.Forms.DashboardForm.PrintScaleMode = "Fit" Then
                    ps.ScaleMode = PdfPrintScaleMode.Fit
                Else
                    ps.ScaleMode = PdfPrintScaleMode.ActualSize
                End If
            Else
                ps.ScaleMode = PdfPrintScaleMode.CustomScale
                ps.Scale = CSng(Val(My.Forms.DashboardForm.PrintScale))
            End If
            ' Only printtype "CLIENT" uses ClientCopies; every other value uses InvoiceCopies. Val
            ' then CShort turns "2" into 2 and non-numeric text into 0, and a number above 32767
            ' overflows into the catch.
            Select Case printtype
                Case "CLIENT"
                    ps.Settings.Copies = CShort(Val(My.Forms.DashboardForm.ClientCopies))
                Case Else
                    ps.Settings.Copies = CShort(Val(My.Forms.DashboardForm.InvoiceCopies))
            End Select
            ' The DevExpress print status window is suppressed, so printing gives no visible
            ' progress.
            temppreview.ShowPrintStatusDialog = False
            temppreview.Print(ps)

            temppreview.Dispose()
            memstream.Dispose()
        Catch ex As Exception
            ' Every failure, whether in data loading, parameters, rendering or the printer, shows
            ' this same text. The exception details are not displayed and the method simply ends.
            MessageBox.Show("Something Wrong Happened While Printing Invoice!! Try Again" & Environment.NewLine & Environment.NewLine & "Steps you may take to solve this issue :" & Environment.NewLine & "1. Check whether printer (driver) is installed or not." & Environment.NewLine & "2. Check printer configuration in 'General Settings'" & Environment.NewLine & "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
