' Renders a customer invoice to PDF bytes through a Report Viewer local report and hands printing
' off to a background worker. PrintInvoice picks a 58mm or 72mm report and layout values from the
' configured invoice template, sets up OrderDocumentBuilder and InvoicePrinter2 so the document
' data is prepared, then loads five SQL Server Compact tables into form fields and binds them,
' along with InvoicePrinter2's shared tables, as named report data sources. It then works out the
' report parameters, renders the PDF into _fileContent, and stores the printer name, scale and
' copy count in form fields before starting BackgroundPrintWorker. The steps must run in this
' order: builder fields, document preparation, table reads, data sources, parameters, render, and
' then the worker start.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms

Partial Public Class BillingForm3
    Inherits Form

    ''' <summary>
    ''' Prints one invoice. invoice is only checked for the text "mm". billType controls the GST
    ''' summary and document title, copyType chooses which copy count applies, and printMode goes to
    ''' the document builder. layout is not read here.
    ''' </summary>
    Private Sub PrintInvoice(invoice As String, billType As String, copyType As String, layout As String, printMode As String)
        Dim template As String = Defaults.InvoiceTemplate
        ' Any template name without "mm" falls back to "72mm Classic 1". For example, "A4
        ' Standard" prints as the 72mm Classic 1 layout.
        If Not Defaults.InvoiceTemplate.Contains("mm") Then
            template = "72mm Classic 1"
        End If
        Try
            ' When the invoice text contains "mm" and Defaults.EnableAudit is off, the method
            ' returns before anything is prepared or printed, and no message is shown.
            If invoice.Contains("mm") Then
                If Not Defaults.EnableAudit Then
                    Exit Sub
                End If
            End If

            Dim subTotalAdded As Boolean = True
            Dim showClientInfo As Boolean = False
            Dim newLayout As Boolean = False
            Dim amountField As String = String.Empty
            ' Sets the template-dependent values used later. The name's width prefix chooses the
            ' 58mm or 72mm report. Classic names total on POSFINALAMOUNT and Trend names on
            ' POSNETAMOUNT. Odd-numbered variants show client info and even-numbered ones hide it.
            Select Case template
                Case "58mm Classic 1"
                    _kotReport = InvoicePrinter2.RestroPos58mmReport
                    showClientInfo = True
                    newLayout = True
                    amountField = "POSFINALAMOUNT"
                Case "58mm Classic 2"
                    _kotReport = InvoicePrinter2.RestroPos58mmReport
                    showClientInfo = False
                    newLayout = True
                    amountField = "POSFINALAMOUNT"
                Case "58mm Trend 1"
                    subTotalAdded = True
                    _kotReport = InvoicePrinter2.RestroPos58mmReport
                    showClientInfo = True
                    newLayout = True
                    amountField = "POSNETAMOUNT"
                Case "58mm Trend 2"
                    subTotalAdded = True
                    _kotReport = InvoicePrinter2.RestroPos58mmReport
                    showClientInfo = False
                    newLayout = True
                    amountField = "POSNETAMOUNT"
                Case "72mm Classic 1"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    newLayout = True
                    amountField = "POSFINALAMOUNT"
                Case "72mm Classic 2"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    newLayout = True
                    amountField = "POSFINALAMOUNT"
                Case "72mm Classic 3"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    newLayout = True
                    amountField = "POSFINALAMOUNT"
                Case "72mm Classic 4"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    newLayout = True
                    amountField = "POSFINALAMOUNT"
                Case "72mm Classic 5"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    newLayout = True
                    amountField = "POSFINALAMOUNT"
                Case "72mm Classic 6"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    newLayout = True
                    amountField = "POSFINALAMOUNT"
                Case "72mm Trend 1"
                    subTotalAdded = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    newLayout = True
                    amountField = "POSNETAMOUNT"
                Case "72mm Trend 2"
                    subTotalAdded = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    newLayout = True
                    amountField = "POSNETAMOUNT"
                Case "72mm Trend 3"
                    subTotalAdded = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    newLayout = True
                    amountField = "POSNETAMOUNT"
                Case "72mm Trend 4"
                    subTotalAdded = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    newLayout = True
                    amountField = "POSNETAMOUNT"
                Case "72mm Trend 5"
                    subTotalAdded = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    newLayout = True
                    amountField = "POSNETAMOUNT"
                Case "72mm Trend 6"
                    subTotalAdded = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    newLayout = True
                    amountField = "POSNETAMOUNT"
                ' Handles names that contain "mm" but match no case, such as "80mm Custom". They
                ' get the 72mm report with client info and POSFINALAMOUNT, like Classic 1.
                Case Else
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    newLayout = True
                    amountField = "POSFINALAMOUNT"
            End Select

            ' These shared builder fields must be set before PrepareInvoiceDocument is called,
            ' because the builder is handed nothing else about the template.
            OrderDocumentBuilder._label = amountField
            OrderDocumentBuilder._isReady = newLayout
            ' If preparation reports failure, the method stops silently: no tables are read and
            ' nothing is rendered.
            If Not OrderDocumentBuilder.PrepareInvoiceDocument(printMode, "DIRECT") Then
                Exit Sub
            End If
            InvoicePrinter2.SaveDocumentSetup(ServedBy, "INVOICE", "Classic")

            ' Each of the five reads opens its own connection, command and adapter, which the
            ' Using block disposes. Fill fills a fresh DataTable, replacing the form field that
            ' held the previous print's data.
            Dim qsettings = "Select * from TmpDocumentParticulars"
            Using connw As New SqlCeConnection(_connectionString), comw As New SqlCeCommand(qsettings, connw), adptr As New SqlCeDataAdapter(comw)
                _printTable = New DataTable
                adptr.Fill(_printTable)
            End Using
            qsettings = "Select * from PoSSettings"
            Using connw As New SqlCeConnection(_connectionString), comw As New SqlCeCommand(qsettings, connw), adptr As New SqlCeDataAdapter(comw)
                _reportTableOne = New DataTable
                adptr.Fill(_reportTableOne)
            End Using
            qsettings = "Select * from TmpDocumentSubTotals"
            Using connw As New SqlCeConnection(_connectionString), comw As New SqlCeCommand(qsettings, connw), adptr As New SqlCeDataAdapter(comw)
                _reportTableTwo = New DataTable
                adptr.Fill(_reportTableTwo)
            End Using
            qsettings = "Select * from TmpDocuments"
            Using connw As New SqlCeConnection(_connectionString), comw As New SqlCeCommand(qsettings, connw), adptr As New SqlCeDataAdapter(comw)
                _reportTableThree = New DataTable
                adptr.Fill(_reportTableThree)
            End Using
            qsettings = "Select * from TmpDocumentSetup"
            Using connw As New SqlCeConnection(_connectionString), comw As New SqlCeCommand(qsettings, connw), adptr As New SqlCeDataAdapter(comw)
                _reportTableFour = New DataTable
                adptr.Fill(_reportTableFour)
            End Using

            ' _kotReport points to a report object held by InvoicePrinter2 and reused between
            ' prints. Clearing its data sources keeps an earlier print's data sources from sitting
            ' next to the new ones. The names added below must match the dataset names defined in
            ' the report.
            _kotReport.DataSources.Clear()
            _kotReport.DataSources.Add(New ReportDataSource("Particulars", _printTable))
            _kotReport.DataSources.Add(New ReportDataSource("PoSSettings", _reportTableOne))
            _kotReport.DataSources.Add(New ReportDataSource("MainData", _reportTableThree))
            _kotReport.DataSources.Add(New ReportDataSource("Setup", _reportTableFour))
            _kotReport.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            _kotReport.DataSources.Add(New ReportDataSource("GSTSummary", InvoicePrinter2._gstSummaryTable))
            ' subTotalAdded starts True and every template case leaves it True, so SubTotals is
            ' bound to InvoicePrinter2's _totalSummaryTable.
            If subTotalAdded Then
                _kotReport.DataSources.Add(New ReportDataSource("SubTotals", InvoicePrinter2._totalSummaryTable))
            Else
                _kotReport.DataSources.Add(New ReportDataSource("SubTotals", _reportTableTwo))
            End If

            ' GST summary kind: "NONE" unless this is a GST bill at order stage 0 or 1. Then it is
            ' "IGST" only when IGST is positive and CGST is zero. For example, IGST 18 with CGST 0
            ' gives IGST, and IGST 9 with CGST 9 gives CGST. Both totals being zero also gives
            ' CGST.
            Dim amt = "NONE"
            If billType = "GST" Then
                If _orderStage = 1 OrElse _orderStage = 0 Then
                    If _igstTotal > 0 And _cgstTotal = 0 Then
                        amt = "IGST"
                    Else
                        amt = "CGST"
                    End If
                End If
            End If
            Dim gridType = String.Empty
            Dim priceName As String = ServedBy
            ' Grid type comes from ServedBy. Only "GST" at order stage 0 or 1 gets the tax grids
            ' (TAXMRP or TAX). "Non GST", "Bill of Supply" and GST at any other stage get MRP or
            ' BASIC, with Defaults.SendEmails choosing the MRP form. Any other ServedBy value
            ' leaves gridType empty here.
            If priceName <> "Non GST" Then
                If priceName = "GST" Then
                    If _orderStage = 1 OrElse _orderStage = 0 Then
                        If Defaults.SendEmails Then gridType = "TAXMRP" Else gridType = "TAX"
                    Else
                        If Defaults.SendEmails Then gridType = "MRP" Else gridType = "BASIC"
                    End If
                ElseIf priceName = "Bill of Supply" Then
                    If Defaults.SendEmails Then gridType = "MRP" Else gridType = "BASIC"
                End If
            Else
                If Defaults.SendEmails Then gridType = "MRP" Else gridType = "BASIC"
            End If

            Dim acknowledgement = False
            ' ReportParameter values are strings, so the Boolean settings are passed through CStr
            ' and arrive in the report as "True" or "False".
            Dim itemFont As New ReportParameter("ItemFontName", Defaults.FontFamily)
            Dim gsttax As New ReportParameter("GSTSummary", amt)
            Dim showBranding As New ReportParameter("ShowBranding", CStr(Defaults.UseBoldFont))
            Dim companyName As New ReportParameter("Signatory", Defaults.LicenseKey)
            Dim printType As New ReportParameter("PrintType", "Original")
            Dim printTitle As New ReportParameter("GridType", gridType)
            Dim acknowledge As New ReportParameter("PrintAcknowledgement", CStr(acknowledgement))
            If Not newLayout Then
                Dim params(5) As ReportParameter
                params(0) = showBranding
                params(1) = companyName
                params(2) = printType
                params(3) = acknowledge
                params(4) = printTitle
                params(5) = itemFont
                Dim newParams(6) As ReportParameter
                newParams(0) = showBranding
                newParams(1) = companyName
                newParams(2) = printType
                newParams(3) = acknowledge
                newParams(4) = printTitle
                newParams(5) = gsttax
                newParams(6) = itemFont
                If subTotalAdded Then
                    _kotReport.SetParameters(newParams)
                Else
                    _kotReport.SetParameters(params)
                End If
            Else
                ' amt is reset so that Classic templates, and Trend templates on a non-GST bill,
                ' send "NONE" even when the earlier calculation produced a GST kind.
                amt = "NONE"
                ' Overrides the GST summary and grid type for each named template. 58mm names use
                ' plain MRP or BASIC. 72mm names add a suffix by variant pair: 1–2 give "1", 3–4
                ' give "2", and 5–6 give "3". Trend names repeat the IGST/CGST test. For example,
                ' "72mm Trend 4" on a GST bill at stage 0 with IGST 0, CGST 9 and SendEmails on
                ' gives CGST and MRP2. A name that matches no case keeps amt "NONE" and the
                ' gridType worked out from ServedBy.
                Select Case template
                    Case "58mm Classic 1"
                        amt = "NONE"
                        If Defaults.SendEmails Then gridType = "MRP" Else gridType = "BASIC"
                    Case "58mm Classic 2"
                        amt = "NONE"
                        If Defaults.SendEmails Then gridType = "MRP" Else gridType = "BASIC"
                    Case "58mm Trend 1"
                        If billType = "GST" Then
                            If _orderStage = 1 OrElse _orderStage = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    amt = "IGST"
                                Else
                                    amt = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then gridType = "MRP" Else gridType = "BASIC"
                    Case "58mm Trend 2"
                        If billType = "GST" Then
                            If _orderStage = 1 OrElse _orderStage = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    amt = "IGST"
                                Else
                                    amt = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then gridType = "MRP" Else gridType = "BASIC"
                    Case "72mm Classic 1"
                        amt = "NONE"
                        If Defaults.SendEmails Then gridType = "MRP1" Else gridType = "BASIC1"
                    Case "72mm Classic 2"
                        amt = "NONE"
                        If Defaults.SendEmails Then gridType = "MRP1" Else gridType = "BASIC1"
                    Case "72mm Classic 3"
                        amt = "NONE"
                        If Defaults.SendEmails Then gridType = "MRP2" Else gridType = "BASIC2"
                    Case "72mm Classic 4"
                        amt = "NONE"
                        If Defaults.SendEmails Then gridType = "MRP2" Else gridType = "BASIC2"
                    Case "72mm Classic 5"
                        amt = "NONE"
                        If Defaults.SendEmails Then gridType = "MRP3" Else gridType = "BASIC3"
                    Case "72mm Classic 6"
                        amt = "NONE"
                        If Defaults.SendEmails Then gridType = "MRP3" Else gridType = "BASIC3"
                    Case "72mm Trend 1"
                        If billType = "GST" Then
                            If _orderStage = 1 OrElse _orderStage = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    amt = "IGST"
                                Else
                                    amt = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then gridType = "MRP1" Else gridType = "BASIC1"
                    Case "72mm Trend 2"
                        If billType = "GST" Then
                            If _orderStage = 1 OrElse _orderStage = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    amt = "IGST"
                                Else
                                    amt = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then gridType = "MRP1" Else gridType = "BASIC1"
                    Case "72mm Trend 3"
                        If billType = "GST" Then
                            If _orderStage = 1 OrElse _orderStage = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    amt = "IGST"
                                Else
                                    amt = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then gridType = "MRP2" Else gridType = "BASIC2"
                    Case "72mm Trend 4"
                        If billType = "GST" Then
                            If _orderStage = 1 OrElse _orderStage = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    amt = "IGST"
                                Else
                                    amt = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then gridType = "MRP2" Else gridType = "BASIC2"
                    Case "72mm Trend 5"
                        If billType = "GST" Then
                            If _orderStage = 1 OrElse _orderStage = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    amt = "IGST"
                                Else
                                    amt = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then gridType = "MRP3" Else gridType = "BASIC3"
                    Case "72mm Trend 6"
                        If billType = "GST" Then
                            If _orderStage = 1 OrElse _orderStage = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    amt = "IGST"
                                Else
                                    amt = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then gridType = "MRP3" Else gridType = "BASIC3"
                End Select

                Dim documentTitle = String.Empty
                ' The title depends only on billType. Any value other than "GST" or "Bill of
                ' Supply", including an empty one, prints as "INVOICE".
                Select Case billType
                    Case "GST"
                        documentTitle = "TAX INVOICE"
                    Case "Bill of Supply"
                        documentTitle = "BILL OF SUPPLY"
                    Case Else
                        documentTitle = "INVOICE"
                End Select
                Dim docTitle As New ReportParameter("DocumentTitle", documentTitle)
                Dim gstSummary As New ReportParameter("GSTSummary", amt)
                Dim gridParam As New ReportParameter("GridType", gridType)
                Dim showUser As New ReportParameter("ShowUser", CStr(_isNightMode))
                Dim showTime As New ReportParameter("ShowTime", CStr(_isDiscountApplied))
                Dim showTitle As New ReportParameter("ShowTitle", CStr(_isRowEditable))
                Dim clientInfo As New ReportParameter("ShowClientInfo", CStr(showClientInfo))
                Dim discountText = String.Empty
                ' Discount text is produced only when MRP savings display is on; otherwise the
                ' report gets an empty Discount. BillingMode is set to this template's amount
                ' field right before the formatter is called.
                If DashboardForm.ShowMrpSavings Then
                    AppUtilities.BillingMode = amountField
                    discountText = AppUtilities.FormatDiscountTotal("", _discountAmount)
                End If
                Dim discount As New ReportParameter("Discount", discountText)
                ' Ten parameters at indexes 0–9. The array size must match the number filled in,
                ' because an unfilled slot would pass Nothing to SetParameters.
                Dim reportParams(9) As ReportParameter
                reportParams(0) = showBranding
                reportParams(1) = showTitle
                reportParams(2) = showUser
                reportParams(3) = showTime
                reportParams(4) = clientInfo
                reportParams(5) = gridParam
                reportParams(6) = discount
                reportParams(7) = gstSummary
                reportParams(8) = itemFont
                reportParams(9) = docTitle
                _kotReport.SetParameters(reportParams)
            End If

            ' Turns off detailed subreport error messages before rendering.
            _kotReport.ShowDetailedSubreportMessages = False
            ' Render returns the whole PDF as a byte array. It happens before the printer check,
            ' so an invoice is rendered even when no printer is configured.
            _fileContent = _kotReport.Render("PDF")

            ' With no bill printer configured, the user is told and the method returns before any
            ' print state is stored or the worker is started.
            If DashboardForm.PosPrinterName = String.Empty Then
                MessageBox.Show("Oops!! It seems that you are yet to configure printer for bill.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            _databaseName = DashboardForm.PosPrinterName

            ' Scale settings: with no PrintScale, _password holds "Fit" or "Actual" from
            ' PrintScaleMode. Otherwise _password is "2" and _reportTitleText holds the numeric
            ' scale. Val reads the leading number, so "85%" becomes "85", and text with no leading
            ' digits becomes "0".
            If DashboardForm.PrintScale = String.Empty Then
                If DashboardForm.PrintScaleMode = "Fit" Then
                    _password = "Fit"
                Else
                    _password = "Actual"
                End If
            Else
                _password = CStr(2)
                _reportTitleText = CStr(Val(DashboardForm.PrintScale))
            End If

            ' "CLIENT" copies use ClientCopies. Any other copyType, including empty, uses
            ' InvoiceCopies. Val turns an empty or non-numeric setting into "0".
            Select Case copyType
                Case "CLIENT"
                    _copyCount = CStr(Val(DashboardForm.ClientCopies))
                Case Else
                    _copyCount = CStr(Val(DashboardForm.InvoiceCopies))
            End Select

            ' If a previous print is still running, the user is asked to retry and this invoice is
            ' not queued. Starting the worker while it is busy would throw
            ' InvalidOperationException.
            If BackgroundPrintWorker.IsBusy Then
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                BackgroundPrintWorker.RunWorkerAsync()
            End If

        Catch ex As Exception
            ' Catches any exception from preparation, data loading, rendering or starting the
            ' worker and shows a fixed message without the exception details. Errors raised inside
            ' the worker's own run do not reach this handler.
            MessageBox.Show("Something Wrong Happened While Printing Invoice!! Try Again" + Environment.NewLine + Environment.NewLine + "Steps you may take to solve this issue :" + Environment.NewLine + "1. Check whether printer (driver) is installed or not." + Environment.NewLine + "2. Check printer configuration in 'General Settings'" + Environment.NewLine + "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

End Class
