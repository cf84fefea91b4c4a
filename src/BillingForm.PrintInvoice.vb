' Renders the current bill to PDF through a point-of-sale receipt report and hands it to a
' background worker for printing. The configured invoice template name picks the 58mm or 72mm
' report, whether client details show, and the Trend or Classic layout. Those choices are stored
' on OrderDocumentBuilder before PrepareInvoiceDocument runs, and the method stops if that call
' returns False. Five database tables are then loaded into form fields and bound as named report
' data sources, together with tables held by InvoicePrinter2. Tax summary, grid type and title
' parameters are derived from the bill type, tax type, payment mode and tax totals, and the
' rendered bytes, printer name, scale and copy count are left in form fields before
' BackgroundPrintWorker starts.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms

Partial Public Class BillingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' paperSize only feeds the early exit, and copyFor only picks the copy count. taxType drives
    ''' the GST summary and the document title, while the form's BillType drives the first grid type
    ''' choice. printMode is passed straight to PrepareInvoiceDocument.
    ''' </summary>
    Private Sub PrintInvoice(ByVal paperSize As String, ByVal taxType As String, ByVal copyFor As String, ByVal reserved As String, ByVal printMode As String)

        ' The template comes from settings, not from paperSize. Any name without the lowercase
        ' text "mm" falls back to "72mm Classic 1". For example, "A4 Classic" and "72MM Trend 1"
        ' both become "72mm Classic 1", because Contains is case-sensitive.
        Dim templateName As String = Defaults.InvoiceTemplate
        If Not Defaults.InvoiceTemplate.Contains("mm") Then
            templateName = "72mm Classic 1"
        End If

        Try
            ' Returns silently, before any report work, when paperSize contains "mm" and
            ' EnableAudit is off. "58mm" with EnableAudit False prints nothing and shows no
            ' message, while "A4" carries on.
            If paperSize.Contains("mm") AndAlso Not Defaults.EnableAudit Then Return

            ' These layout flags are filled in by the template switch below. isTrend later picks
            ' the SubTotals source and the GST parameter set, and posGrid becomes the builder
            ' label and the billing mode.
            Dim isTrend As Boolean = False
            Dim showClientInfo As Boolean = False
            Dim usesPosLayout As Boolean = False
            Dim posGrid As String = String.Empty

            ' Every branch, Case Else included, sets usesPosLayout to True, and only the four 58mm
            ' names pick the 58mm report. Templates numbered 1, 3 and 5 show client info and those
            ' numbered 2, 4 and 6 hide it. Classic names use the POSFINALAMOUNT grid, while Trend
            ' names use POSNETAMOUNT and set isTrend.
            Select Case templateName
                Case "58mm Classic 1"
                    _kotReport = InvoicePrinter2.RestroPos58mmReport
                    showClientInfo = True
                    usesPosLayout = True
                    posGrid = "POSFINALAMOUNT"
                Case "58mm Classic 2"
                    _kotReport = InvoicePrinter2.RestroPos58mmReport
                    showClientInfo = False
                    usesPosLayout = True
                    posGrid = "POSFINALAMOUNT"
                Case "58mm Trend 1"
                    isTrend = True
                    _kotReport = InvoicePrinter2.RestroPos58mmReport
                    showClientInfo = True
                    usesPosLayout = True
                    posGrid = "POSNETAMOUNT"
                Case "58mm Trend 2"
                    isTrend = True
                    _kotReport = InvoicePrinter2.RestroPos58mmReport
                    showClientInfo = False
                    usesPosLayout = True
                    posGrid = "POSNETAMOUNT"
                Case "72mm Classic 1"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    usesPosLayout = True
                    posGrid = "POSFINALAMOUNT"
                Case "72mm Classic 2"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    usesPosLayout = True
                    posGrid = "POSFINALAMOUNT"
                Case "72mm Classic 3"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    usesPosLayout = True
                    posGrid = "POSFINALAMOUNT"
                Case "72mm Classic 4"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    usesPosLayout = True
                    posGrid = "POSFINALAMOUNT"
                Case "72mm Classic 5"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    usesPosLayout = True
                    posGrid = "POSFINALAMOUNT"
                Case "72mm Classic 6"
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    usesPosLayout = True
                    posGrid = "POSFINALAMOUNT"
                Case "72mm Trend 1"
                    isTrend = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    usesPosLayout = True
                    posGrid = "POSNETAMOUNT"
                Case "72mm Trend 2"
                    isTrend = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    usesPosLayout = True
                    posGrid = "POSNETAMOUNT"
                Case "72mm Trend 3"
                    isTrend = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    usesPosLayout = True
                    posGrid = "POSNETAMOUNT"
                Case "72mm Trend 4"
                    isTrend = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    usesPosLayout = True
                    posGrid = "POSNETAMOUNT"
                Case "72mm Trend 5"
                    isTrend = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    usesPosLayout = True
                    posGrid = "POSNETAMOUNT"
                Case "72mm Trend 6"
                    isTrend = True
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = False
                    usesPosLayout = True
                    posGrid = "POSNETAMOUNT"
                ' Reached by names that contain "mm" but match no case above, such as "80mm
                ' Classic 1". They get the 72mm Classic 1 settings, but the second template switch
                ' has no Case Else, so their GridType keeps the BillType-based value and their
                ' GSTSummary stays "NONE".
                Case Else
                    _kotReport = InvoicePrinter2.RestroPos72mmReport
                    showClientInfo = True
                    usesPosLayout = True
                    posGrid = "POSFINALAMOUNT"
            End Select

            ' The grid label and layout flag are assigned ahead of PrepareInvoiceDocument, so they
            ' already hold this print's values when that call runs. Each print overwrites them.
            OrderDocumentBuilder._label = posGrid
            OrderDocumentBuilder._isReady = usesPosLayout

            ' A False result ends the method quietly: no tables are read, nothing is rendered and
            ' no message is shown here.
            If Not OrderDocumentBuilder.PrepareInvoiceDocument(printMode, "DIRECT") Then
                Return
            End If

            ' Runs only after preparation succeeds and before the setup table is read below. The
            ' document kind is fixed to "INVOICE" and the style to "Classic", even for Trend
            ' templates.
            InvoicePrinter2.SaveDocumentSetup(BillType, "INVOICE", "Classic")

            REM ################### Load up Invoice details ########################
            Dim query As String = "Select * from TmpDocumentParticulars"
            ' Each query opens its own connection, which the data adapter opens and closes around
            ' Fill. The Using blocks dispose the command, adapter and connection even if Fill
            ' throws, and the exception then lands in the Catch below.
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    Using adapter As New SqlCeDataAdapter(command)
                        ' A fresh DataTable is created before each Fill because Fill appends rows
                        ' to an existing table. Reusing the previous print's table would repeat
                        ' old lines on the invoice.
                        _kotItemsTable = New DataTable
                        adapter.Fill(_kotItemsTable)
                    End Using
                End Using
            End Using

            REM ################### PoSSettings ########################
            query = "Select * from PoSSettings"
            ' Here _billItemsTable receives the PoSSettings rows and is bound below as
            ' "PoSSettings". Trace each table by its binding name rather than its field name.
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    Using adapter As New SqlCeDataAdapter(command)
                        _billItemsTable = New DataTable
                        adapter.Fill(_billItemsTable)
                    End Using
                End Using
            End Using

            REM ################### Load up Maincharge ########################
            query = "Select * from TmpDocumentSubTotals"
            ' Subtotal rows go into _paymentTable. They are loaded on every print but are bound as
            ' "SubTotals" only for Classic templates.
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    Using adapter As New SqlCeDataAdapter(command)
                        _paymentTable = New DataTable
                        adapter.Fill(_paymentTable)
                    End Using
                End Using
            End Using

            REM ################### Load up Document ########################
            query = "Select * from TmpDocuments"
            ' TmpDocuments rows become the "MainData" source through _taxSummaryTable2.
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    Using adapter As New SqlCeDataAdapter(command)
                        _taxSummaryTable2 = New DataTable
                        adapter.Fill(_taxSummaryTable2)
                    End Using
                End Using
            End Using

            REM ################### Load up Invoice setup ########################
            query = "Select * from TmpDocumentSetup"
            ' TmpDocumentSetup is read after SaveDocumentSetup ran above, and becomes the "Setup"
            ' source through _reportTable.
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    Using adapter As New SqlCeDataAdapter(command)
                        _reportTable = New DataTable
                        adapter.Fill(_reportTable)
                    End Using
                End Using
            End Using

            REM ################### LocalDataBinding ########################
            _kotReport.DataSources.Clear()
            ' The report object comes from InvoicePrinter2 and is reused across prints, so its
            ' sources are cleared first; otherwise sources from the previous print would stay
            ' attached. Each ReportDataSource name has to match a dataset name in the report
            ' definition for its table to be used.
            _kotReport.DataSources.Add(New ReportDataSource("Particulars", _kotItemsTable))
            _kotReport.DataSources.Add(New ReportDataSource("PoSSettings", _billItemsTable))
            _kotReport.DataSources.Add(New ReportDataSource("MainData", _taxSummaryTable2))
            _kotReport.DataSources.Add(New ReportDataSource("Setup", _reportTable))
            ' The logo and signature table and the GST summary table are taken as they currently
            ' stand on InvoicePrinter2; nothing in this method fills them.
            _kotReport.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            _kotReport.DataSources.Add(New ReportDataSource("GSTSummary", InvoicePrinter2._gstSummaryTable))
            ' Exactly one "SubTotals" source is added. Trend templates use InvoicePrinter2's total
            ' summary table, and Classic ones use the TmpDocumentSubTotals rows.
            If isTrend Then
                _kotReport.DataSources.Add(New ReportDataSource("SubTotals", InvoicePrinter2._totalSummaryTable))
            Else
                _kotReport.DataSources.Add(New ReportDataSource("SubTotals", _paymentTable))
            End If

            ' This first GST summary is used only by the non-POS parameter set. Only a "GST" tax
            ' type with PaymentMode 0 or 1 changes it from "NONE". For example, IGST 18 with CGST
            ' 0 gives "IGST"; IGST 9 with CGST 9, or both at 0, gives "CGST"; and taxType "Bill of
            ' Supply" stays "NONE".
            Dim GSTSummary As String = "NONE"
            If taxType = "GST" Then
                If PaymentMode = 1 OrElse PaymentMode = 0 Then
                    If _igstTotal > 0 And _cgstTotal = 0 Then
                        GSTSummary = "IGST"
                    Else
                        GSTSummary = "CGST"
                    End If
                End If
            End If

            REM ################### Select Grid Case ########################
            Dim GridType As String = String.Empty
            ' The grid type is keyed on the form's BillType, not on taxType. Only a GST bill with
            ' PaymentMode 0 or 1 gets a tax grid: TAX, or TAXMRP when SendEmails is on. The other
            ' listed bill types get BASIC or MRP, and an unlisted BillType leaves the empty
            ' string.
            Select Case BillType
                Case "Non GST"
                    If Defaults.SendEmails Then
                        GridType = "MRP"
                    Else
                        GridType = "BASIC"
                    End If
                Case "GST"
                    If PaymentMode = 1 OrElse PaymentMode = 0 Then
                        If Defaults.SendEmails Then
                            GridType = "TAXMRP"
                        Else
                            GridType = "TAX"
                        End If
                    Else
                        If Defaults.SendEmails Then
                            GridType = "MRP"
                        Else
                            GridType = "BASIC"
                        End If
                    End If
                Case "Bill of Supply"
                    If Defaults.SendEmails Then
                        GridType = "MRP"
                    Else
                        GridType = "BASIC"
                    End If
            End Select
            REM ################### Select Grid Case Over ########################

            Dim IsPrintAcknowlege As Boolean = False

            REM ###################  RP PARAMETERS LIST   ######################
            Dim ReportParameter1 As New ReportParameter("ItemFontName", Defaults.FontFamily)
            ' A ReportParameter keeps the value it is given at construction, so GSTSummary and
            ' GridType are captured here. Later reassignments of those locals do not change these
            ' objects.
            Dim ReportParameter5 As New ReportParameter("GSTSummary", GSTSummary)
            Dim ShowBrandingReportPara As New ReportParameter("ShowBranding", CStr(Defaults.UseBoldFont))
            Dim SignatoryReportPara As New ReportParameter("Signatory", Defaults.LicenseKey)
            Dim PrintTypeReportPara As New ReportParameter("PrintType", "Original")
            Dim GridTypeReportPara As New ReportParameter("GridType", GridType)
            Dim PrintAcknowledgementpara As New ReportParameter("PrintAcknowledgement", CStr(IsPrintAcknowlege))

            ' Non-POS path: both arrays share the same six parameters, and the Trend choice adds
            ' GSTSummary. Neither array sends DocumentTitle, Discount or the Show flags.
            If Not usesPosLayout Then
                Dim rprpp1() As ReportParameter = {ShowBrandingReportPara, SignatoryReportPara, PrintTypeReportPara, PrintAcknowledgementpara, GridTypeReportPara, ReportParameter1}
                Dim rprpp() As ReportParameter = {ShowBrandingReportPara, SignatoryReportPara, PrintTypeReportPara, PrintAcknowledgementpara, GridTypeReportPara, ReportParameter5, ReportParameter1}
                If isTrend Then
                    _kotReport.SetParameters(rprpp)
                Else
                    _kotReport.SetParameters(rprpp1)
                End If
            Else
                ' The POS path recomputes the summary from scratch, so the value derived above
                ' never reaches a POS report. Classic templates send "NONE", and Trend templates
                ' rerun the same IGST and CGST rule.
                GSTSummary = "NONE"
                ' The GridType suffix follows template pairs. 58mm uses plain MRP or BASIC; 72mm
                ' templates 1 and 2 use MRP1 or BASIC1, 3 and 4 use MRP2 or BASIC2, and 5 and 6
                ' use MRP3 or BASIC3. MRP is chosen when SendEmails is on, so "72mm Trend 4" with
                ' SendEmails off gives "BASIC2".
                Select Case templateName
                    Case "58mm Classic 1"
                        GSTSummary = "NONE"
                        If Defaults.SendEmails Then
                            GridType = "MRP"
                        Else
                            GridType = "BASIC"
                        End If
                    Case "58mm Classic 2"
                        GSTSummary = "NONE"
                        If Defaults.SendEmails Then
                            GridType = "MRP"
                        Else
                            GridType = "BASIC"
                        End If
                    Case "58mm Trend 1"
                        REM ################### 58mm Trend 1 ##############################
                        If taxType = "GST" Then
                            If PaymentMode = 1 OrElse PaymentMode = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    GSTSummary = "IGST"
                                Else
                                    GSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            GridType = "MRP"
                        Else
                            GridType = "BASIC"
                        End If
                    Case "58mm Trend 2"
                        REM ################### 58mm Trend 2 ##############################
                        If taxType = "GST" Then
                            If PaymentMode = 1 OrElse PaymentMode = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    GSTSummary = "IGST"
                                Else
                                    GSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            GridType = "MRP"
                        Else
                            GridType = "BASIC"
                        End If
                    ' 72mm Classic templates never carry a GST summary, whatever the tax totals.
                    Case "72mm Classic 1"
                        REM ################### 72mm Classic 1 ##############################
                        GSTSummary = "NONE"
                        If Defaults.SendEmails Then
                            GridType = "MRP1"
                        Else
                            GridType = "BASIC1"
                        End If
                    Case "72mm Classic 2"
                        REM ################### 72mm Classic 2 ##############################
                        GSTSummary = "NONE"
                        If Defaults.SendEmails Then
                            GridType = "MRP1"
                        Else
                            GridType = "BASIC1"
                        End If
                    Case "72mm Classic 3"
                        REM ################### 72mm Classic 3 ##############################
                        GSTSummary = "NONE"
                        If Defaults.SendEmails Then
                            GridType = "MRP2"
                        Else
                            GridType = "BASIC2"
                        End If
                    Case "72mm Classic 4"
                        REM ################### 72mm Classic 4 ##############################
                        GSTSummary = "NONE"
                        If Defaults.SendEmails Then
                            GridType = "MRP2"
                        Else
                            GridType = "BASIC2"
                        End If
                    Case "72mm Classic 5"
                        REM ################### 72mm Classic 5 ##############################
                        GSTSummary = "NONE"
                        If Defaults.SendEmails Then
                            GridType = "MRP3"
                        Else
                            GridType = "BASIC3"
                        End If
                    Case "72mm Classic 6"
                        REM ################### 72mm Classic 6 ##############################
                        GSTSummary = "NONE"
                        If Defaults.SendEmails Then
                            GridType = "MRP3"
                        Else
                            GridType = "BASIC3"
                        End If
                    Case "72mm Trend 1"
                        REM ################### 72mm Trend 1 ##############################
                        If taxType = "GST" Then
                            If PaymentMode = 1 OrElse PaymentMode = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    GSTSummary = "IGST"
                                Else
                                    GSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            GridType = "MRP1"
                        Else
                            GridType = "BASIC1"
                        End If
                    Case "72mm Trend 2"
                        REM ################### 72mm Trend 2 ##############################
                        If taxType = "GST" Then
                            If PaymentMode = 1 OrElse PaymentMode = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    GSTSummary = "IGST"
                                Else
                                    GSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            GridType = "MRP1"
                        Else
                            GridType = "BASIC1"
                        End If
                    Case "72mm Trend 3"
                        If taxType = "GST" Then
                            If PaymentMode = 1 OrElse PaymentMode = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    GSTSummary = "IGST"
                                Else
                                    GSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            GridType = "MRP2"
                        Else
                            GridType = "BASIC2"
                        End If
                    Case "72mm Trend 4"
                        If taxType = "GST" Then
                            If PaymentMode = 1 OrElse PaymentMode = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    GSTSummary = "IGST"
                                Else
                                    GSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            GridType = "MRP2"
                        Else
                            GridType = "BASIC2"
                        End If
                    Case "72mm Trend 5"
                        If taxType = "GST" Then
                            If PaymentMode = 1 OrElse PaymentMode = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    GSTSummary = "IGST"
                                Else
                                    GSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            GridType = "MRP3"
                        Else
                            GridType = "BASIC3"
                        End If
                    Case "72mm Trend 6"
                        If taxType = "GST" Then
                            If PaymentMode = 1 OrElse PaymentMode = 0 Then
                                If _igstTotal > 0 And _cgstTotal = 0 Then
                                    GSTSummary = "IGST"
                                Else
                                    GSTSummary = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails Then
                            GridType = "MRP3"
                        Else
                            GridType = "BASIC3"
                        End If
                End Select

                ' The title follows taxType, not BillType. "GST" prints "TAX INVOICE", "Bill of
                ' Supply" prints "BILL OF SUPPLY", and anything else, including "Non GST", prints
                ' "INVOICE".
                Dim BillTitle As String = String.Empty
                Select Case taxType
                    Case "GST"
                        BillTitle = "TAX INVOICE"
                    Case "Bill of Supply"
                        BillTitle = "BILL OF SUPPLY"
                    Case Else
                        BillTitle = "INVOICE"
                End Select

                Dim documentTitleParam As New ReportParameter("DocumentTitle", BillTitle)
                ' New parameter objects are built here because the earlier ones already hold the
                ' pre-switch GSTSummary and GridType values. This GridType parameter is the only
                ' route by which the template-specific grid reaches the report.
                Dim ReportParameter26 As New ReportParameter("GSTSummary", GSTSummary)
                Dim PrintTypeReportPara_n As New ReportParameter("GridType", GridType)
                ' The Show flags are CStr of Boolean values, so the report receives "True" or
                ' "False". ShowUser comes from _isSaving, ShowTime from _isTaxIncluded and
                ' ShowTitle from _isAutoRefresh.
                Dim ReportParameter10 As New ReportParameter("ShowUser", CStr(_isSaving))
                Dim ReportParameter1b As New ReportParameter("ShowTime", CStr(_isTaxIncluded))
                Dim ReportParameter11 As New ReportParameter("ShowTitle", CStr(_isAutoRefresh))
                Dim ReportParameter12 As New ReportParameter("ShowClientInfo", CStr(showClientInfo))

                Dim Discount As String = String.Empty
                ' Discount text is produced only when the dashboard's ShowMrpSavings is on.
                ' BillingMode is set to this template's grid label before FormatDiscountTotal is
                ' called; otherwise the report gets an empty Discount string.
                If My.Forms.DashboardForm.ShowMrpSavings Then
                    AppUtilities.BillingMode = posGrid
                    Discount = AppUtilities.FormatDiscountTotal("", _discount)
                End If

                Dim DiscountLabelReportPara As New ReportParameter("Discount", Discount)

                ' Ten parameters go to POS reports. Signatory, PrintType and PrintAcknowledgement
                ' are not among them, so this call does not set those.
                Dim rpop() As ReportParameter = {ShowBrandingReportPara,
                    ReportParameter11,
                    ReportParameter10,
                    ReportParameter1b,
                    ReportParameter12,
                    PrintTypeReportPara_n,
                    DiscountLabelReportPara,
                    ReportParameter26,
                    ReportParameter1,
                    documentTitleParam}

                _kotReport.SetParameters(rpop)
            End If

            ' Detailed subreport errors are turned off before rendering. Render("PDF") runs on
            ' this thread and its bytes are kept in _logoBytes; a render failure throws into the
            ' Catch below.
            _kotReport.ShowDetailedSubreportMessages = False

            REM ############################ Report Render ##############################
            _logoBytes = _kotReport.Render("PDF")
            REM ############################ Report Render Over ###########################################

            If My.Forms.DashboardForm.PosPrinterName <> String.Empty Then
                ' The printer check comes after rendering. A missing printer name therefore still
                ' costs a full render before the method returns with the configuration message,
                ' and nothing is queued.
                _companyFooter = My.Forms.DashboardForm.PosPrinterName
            Else
                MessageBox.Show("Oops!! It seems that you are yet to configure printer for bill.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            ' With no explicit PrintScale, _companyContact holds "Fit" or "Actual" from
            ' PrintScaleMode. With one, it holds "2" and _companyTaxId holds the number Val reads
            ' from the start of the text; for example, "85%" becomes "85" and "abc" becomes "0".
            If My.Forms.DashboardForm.PrintScale = String.Empty Then
                If My.Forms.DashboardForm.PrintScaleMode = "Fit" Then
                    _companyContact = "Fit"
                Else
                    _companyContact = "Actual"
                End If
            Else
                _companyContact = CStr(2)
                _companyTaxId = CStr(Val(My.Forms.DashboardForm.PrintScale))
            End If

            ' The copy count is chosen by an exact, case-sensitive match on copyFor: only "CLIENT"
            ' uses ClientCopies, and anything else uses InvoiceCopies. Val then CStr normalises
            ' the text, so "2" stays "2" and an empty setting becomes "0".
            Select Case copyFor
                Case "CLIENT"
                    _receiptHeader = CStr(Val(My.Forms.DashboardForm.ClientCopies))
                Case Else
                    _receiptHeader = CStr(Val(My.Forms.DashboardForm.InvoiceCopies))
            End Select

            ' The fields assigned above are the values in place when the worker starts. If a
            ' previous print is still running, this request is not queued and the user is asked to
            ' try again.
            If Not BackgroundPrintWorker.IsBusy Then
                BackgroundPrintWorker.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            ' Any exception from the steps above, including database reads, report binding and
            ' rendering, ends here with one generic message. It is not rethrown, and no exception
            ' detail is shown.
            MessageBox.Show("Something Wrong Happened While Printing Invoice!! Try Again" & Environment.NewLine & Environment.NewLine & "Steps you may take to solve this issue :" & Environment.NewLine & "1. Check whether printer (driver) is installed or not." & Environment.NewLine & "2. Check printer configuration in 'General Settings'" & Environment.NewLine & "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
