' Prints one invoice straight to the printer as a PDF rendered by the ReportViewer local report
' engine, without showing a preview. The configured template name picks a report object from
' InvoicePrinter2 and sets three flags. Those flags control which subtotal table is bound, which
' parameter set is sent and how the PDF printer treats the output. Before any data is read,
' OrderDocumentBuilder receives a label and a ready flag and must prepare the temporary document
' tables. The method then reads five SQL Server Compact tables into form fields, binds them as
' report data sources, computes GST and grid display modes, renders to PDF and passes the bytes to
' PdfPrinting.
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports System.Globalization
Imports Microsoft.Reporting.WinForms

Partial Public Class InvoiceListForm
    Inherits Form

    Private Sub PrintInvoiceDirect(ByVal B As String, ByVal C As String, ByVal D As String, ByVal E As String, ByVal F As String, ByVal G As String, ByVal H As Integer, ByVal I As Decimal, ByVal J As Decimal, ByVal K As Decimal)
        Try
            ' Returns silently, printing nothing, when B contains "mm" while the EnableAudit
            ' setting is off.
            If B.Contains("mm") AndAlso Defaults.EnableAudit = False Then Exit Sub
            ' L marks templates that bind InvoicePrinter2._totalSummaryTable as SubTotals and, on
            ' page templates, receive a GSTSummary parameter. M becomes ShowClientInfo on roll
            ' templates. N is True for every 58mm and 72mm case and selects the roll parameter set
            ' and the PdfPrinting mode.
            Dim L As Boolean = False
            Dim M As Boolean = False
            Dim N As Boolean = False
            ' O stays empty for page templates; roll templates set it to POSFINALAMOUNT for
            ' Classic layouts or POSNETAMOUNT for Trend layouts.
            Dim O As String = String.Empty
            Dim Q As String
            ' Odd-numbered roll templates show client info (M True) and even-numbered ones hide
            ' it. Several names share one report object, for example all twelve 72mm names map to
            ' Pos72mmReport, so the look differs only through flags and parameters.
            Select Case Defaults.InvoiceTemplate
                Case "A4 Pro 1"
                    _report = InvoicePrinter2.Rpta4Pro1Report
                    L = True
                Case "A4 Pro 2"
                    _report = InvoicePrinter2.Rpta4Pro2Report
                    L = True
                Case "A4 Trend 1"
                    _report = InvoicePrinter2.Rpta4Web1Report
                Case "A4 Trend 2"
                    _report = InvoicePrinter2.Rpta4Web2Report
                Case "A4 Trend 3"
                    _report = InvoicePrinter2.Rpta4Web3Report
                    L = True
                Case "A4 Trend 4"
                    _report = InvoicePrinter2.Rpta4Web4Report
                    L = True
                Case "A4 Trend 5"
                    _report = InvoicePrinter2.Rpta4Web5Report
                    L = True
                Case "A4 Trend 6"
                    _report = InvoicePrinter2.Rpta4Web6Report
                Case "A4 Classic 1"
                    _report = InvoicePrinter2.Rpta4ClassicReport
                Case "A4 Classic 2"
                    _report = InvoicePrinter2.Rpta4Classic2Report
                Case "A4 Classic 3"
                    _report = InvoicePrinter2.Rpta4Web7Report
                    L = True
                Case "A5 Classic 1"
                    _report = InvoicePrinter2.Rpta5ClassicReport
                Case "A5 Classic 2"
                    _report = InvoicePrinter2.Rpta5Classic2Report
                Case "A5 Classic 3"
                    _report = InvoicePrinter2.Rpta5Classic3Report
                Case "A5 Classic 4"
                    _report = InvoicePrinter2.Rpta5Classic4Report
                Case "58mm Classic 1"
                    _report = InvoicePrinter2.Pos58mmReport
                    M = True
                    N = True
                    O = "POSFINALAMOUNT"
                Case "58mm Classic 2"
                    _report = InvoicePrinter2.Pos58mmReport
                    M = False
                    N = True
                    O = "POSFINALAMOUNT"
                Case "58mm Trend 1"
                    L = True
                    _report = InvoicePrinter2.Pos58mmReport
                    M = True
                    N = True
                    O = "POSNETAMOUNT"
                Case "58mm Trend 2"
                    L = True
                    _report = InvoicePrinter2.Pos58mmReport
                    M = False
                    N = True
                    O = "POSNETAMOUNT"
                Case "72mm Classic 1"
                    _report = InvoicePrinter2.Pos72mmReport
                    M = True
                    N = True
                    O = "POSFINALAMOUNT"
                Case "72mm Classic 2"
                    _report = InvoicePrinter2.Pos72mmReport
                    M = False
                    N = True
                    O = "POSFINALAMOUNT"
                Case "72mm Classic 3"
                    _report = InvoicePrinter2.Pos72mmReport
                    M = True
                    N = True
                    O = "POSFINALAMOUNT"
                Case "72mm Classic 4"
                    _report = InvoicePrinter2.Pos72mmReport
                    M = False
                    N = True
                    O = "POSFINALAMOUNT"
                Case "72mm Classic 5"
                    _report = InvoicePrinter2.Pos72mmReport
                    M = True
                    N = True
                    O = "POSFINALAMOUNT"
                Case "72mm Classic 6"
                    _report = InvoicePrinter2.Pos72mmReport
                    M = False
                    N = True
                    O = "POSFINALAMOUNT"
                Case "72mm Trend 1"
                    L = True
                    _report = InvoicePrinter2.Pos72mmReport
                    M = True
                    N = True
                    O = "POSNETAMOUNT"
                Case "72mm Trend 2"
                    L = True
                    _report = InvoicePrinter2.Pos72mmReport
                    M = False
                    N = True
                    O = "POSNETAMOUNT"
                Case "72mm Trend 3"
                    L = True
                    _report = InvoicePrinter2.Pos72mmReport
                    M = True
                    N = True
                    O = "POSNETAMOUNT"
                Case "72mm Trend 4"
                    L = True
                    _report = InvoicePrinter2.Pos72mmReport
                    M = False
                    N = True
                    O = "POSNETAMOUNT"
                Case "72mm Trend 5"
                    L = True
                    _report = InvoicePrinter2.Pos72mmReport
                    M = True
                    N = True
                    O = "POSNETAMOUNT"
                Case "72mm Trend 6"
                    L = True
                    _report = InvoicePrinter2.Pos72mmReport
                    M = False
                    N = True
                    O = "POSNETAMOUNT"
                ' An unrecognised template name falls back to the same report as "A4 Trend 1",
                ' with every flag False, so it prints through the page-size path.
                Case Else
                    _report = InvoicePrinter2.Rpta4Web1Report
            End Select
            ' These two values are assigned before PrepareInvoiceDocument runs, so the preparation
            ' call happens with the current template's label and ready flag already in place.
            OrderDocumentBuilder._label = O
            OrderDocumentBuilder._isReady = N
            ' A False result stops the print quietly; no message is shown.
            If OrderDocumentBuilder.PrepareInvoiceDocument(F, "DIRECT") = False Then
                Exit Sub
            End If
            ' Runs after preparation succeeds, with G as the tax category; the Setup data read
            ' below comes from TmpDocumentSetup.
            InvoicePrinter2.SaveDocumentSetup(G, "INVOICE", "Classic")
            ' Each of the five queries uses its own connection inside Using blocks. The data
            ' adapter opens and closes the connection during Fill, and the Using blocks dispose it
            ' even if Fill throws.
            Q = "Select * from TmpDocumentParticulars"
            Using cn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(Q, cn)
                    Using da As New SqlCeDataAdapter(cmd)
                        ' A new DataTable is made on every print, so rows from an earlier invoice
                        ' never carry over into this one.
                        _gridData = New DataTable
                        da.Fill(_gridData)
                    End Using
                End Using
            End Using
            Q = "Select * from PoSSettings"
            Using cn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(Q, cn)
                    Using da As New SqlCeDataAdapter(cmd)
                        _printData = New DataTable
                        da.Fill(_printData)
                    End Using
                End Using
            End Using
            ' _paidData is bound only when L is False; templates with L True take their subtotals
            ' from InvoicePrinter2._totalSummaryTable instead.
            Q = "Select * from TmpDocumentSubTotals"
            Using cn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(Q, cn)
                    Using da As New SqlCeDataAdapter(cmd)
                        _paidData = New DataTable
                        da.Fill(_paidData)
                    End Using
                End Using
            End Using
            Q = "Select * from TmpDocuments"
            Using cn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(Q, cn)
                    Using da As New SqlCeDataAdapter(cmd)
                        _unpaidData = New DataTable
                        da.Fill(_unpaidData)
                    End Using
                End Using
            End Using
            Q = "Select * from TmpDocumentSetup"
            Using cn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(Q, cn)
                    Using da As New SqlCeDataAdapter(cmd)
                        _overdueData = New DataTable
                        da.Fill(_overdueData)
                    End Using
                End Using
            End Using
            ' The report objects come from shared InvoicePrinter2 members and are reused between
            ' prints, so clearing removes sources left from a previous run before the same names
            ' are added again.
            _report.DataSources.Clear()
            _report.DataSources.Add(New ReportDataSource("Particulars", _gridData))
            _report.DataSources.Add(New ReportDataSource("PoSSettings", _printData))
            _report.DataSources.Add(New ReportDataSource("MainData", _unpaidData))
            _report.DataSources.Add(New ReportDataSource("Setup", _overdueData))
            ' The logo/signature and GST summary tables come from InvoicePrinter2 rather than from
            ' the queries above.
            _report.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            _report.DataSources.Add(New ReportDataSource("GSTSummary", InvoicePrinter2._gstSummaryTable))
            If L = True Then
                _report.DataSources.Add(New ReportDataSource("SubTotals", InvoicePrinter2._totalSummaryTable))
            Else
                _report.DataSources.Add(New ReportDataSource("SubTotals", _paidData))
            End If

            ' S stays "NONE" unless C is "GST" and H is 0 or 1. Then I > 0 with J = 0 gives
            ' "IGST", for example I = 18, J = 0. Any other pair gives "CGST", for example I = 9, J
            ' = 9, or I = 0, J = 0.
            Dim S As String = "NONE"
            If C = "GST" Then
                If H = 1 OrElse H = 0 Then
                    If I > 0 And J = 0 Then
                        S = "IGST"
                    Else
                        S = "CGST"
                    End If
                End If
            End If

            ' T picks the item grid layout from G; the SendEmails setting chooses the MRP variants
            ' over BASIC. GST with H equal to 0 or 1 gives TAX or TAXMRP, and a G matching none of
            ' the three cases leaves T empty.
            Dim T As String = String.Empty
            Select Case G
                Case "Non GST"
                    If Defaults.SendEmails = True Then
                        T = "MRP"
                    Else
                        T = "BASIC"
                    End If
                Case "GST"
                    If H = 1 OrElse H = 0 Then
                        If Defaults.SendEmails = True Then
                            T = "TAXMRP"
                        Else
                            T = "TAX"
                        End If
                    Else
                        If Defaults.SendEmails = True Then
                            T = "MRP"
                        Else
                            T = "BASIC"
                        End If
                    End If
                Case "Bill of Supply"
                    If Defaults.SendEmails = True Then
                        T = "MRP"
                    Else
                        T = "BASIC"
                    End If
            End Select
            ' Acknowledgement printing is always passed as False from this method.
            Dim tpc As Boolean = False
            Dim U As New ReportParameter("ItemFontName", Defaults.FontFamily)
            Dim V As New ReportParameter("DocType", C)
            Dim W As New ReportParameter("GSTSummary", S)
            ' X (ShowBranding from UseBoldFont) and U (item font) are reused in the roll parameter
            ' set further down; the other parameters here are sent only on page templates.
            Dim X As New ReportParameter("ShowBranding", Defaults.UseBoldFont)
            Dim Y As New ReportParameter("Signatory", Defaults.LicenseKey)
            Dim Z As New ReportParameter("PrintType", "Original")
            Dim aa As New ReportParameter("GridType", T)
            Dim ab As New ReportParameter("PrintAcknowledgement", tpc)
            Dim ac As New ReportParameter("TermsTag", Defaults.DeliveryTermsLabel)
            ' Page templates get nine parameters when L is True and eight otherwise; the only
            ' difference is the GSTSummary parameter W.
            If N = False Then
                If L = True Then
                    _report.SetParameters(New ReportParameter() {X, Y, Z, ab, aa, W, V, U, ac})
                Else
                    _report.SetParameters(New ReportParameter() {X, Y, Z, ab, aa, V, U, ac})
                End If
            Else
                ' Roll templates recompute S and T, overriding the values above. Classic roll
                ' layouts always use "NONE". Trend roll layouts repeat the same IGST/CGST rule,
                ' but without checking G.
                S = "NONE"
                Select Case Defaults.InvoiceTemplate
                    Case "58mm Classic 1"
                        S = "NONE"
                        If Defaults.SendEmails = True Then
                            T = "MRP"
                        Else
                            T = "BASIC"
                        End If
                    Case "58mm Classic 2"
                        S = "NONE"
                        If Defaults.SendEmails = True Then
                            T = "MRP"
                        Else
                            T = "BASIC"
                        End If
                    Case "58mm Trend 1"
                        If C = "GST" Then
                            If H = 1 OrElse H = 0 Then
                                If I > 0 And J = 0 Then
                                    S = "IGST"
                                Else
                                    S = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            T = "MRP"
                        Else
                            T = "BASIC"
                        End If
                    Case "58mm Trend 2"
                        If C = "GST" Then
                            If H = 1 OrElse H = 0 Then
                                If I > 0 And J = 0 Then
                                    S = "IGST"
                                Else
                                    S = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            T = "MRP"
                        Else
                            T = "BASIC"
                        End If
                    ' On 72mm layouts the grid suffix follows the template number: 1–2 give
                    ' MRP1/BASIC1, 3–4 give MRP2/BASIC2, 5–6 give MRP3/BASIC3. 58mm layouts use
                    ' the plain MRP/BASIC names.
                    Case "72mm Classic 1"
                        S = "NONE"
                        If Defaults.SendEmails = True Then
                            T = "MRP1"
                        Else
                            T = "BASIC1"
                        End If
                    Case "72mm Classic 2"
                        S = "NONE"
                        If Defaults.SendEmails = True Then
                            T = "MRP1"
                        Else
                            T = "BASIC1"
                        End If
                    Case "72mm Classic 3"
                        S = "NONE"
                        If Defaults.SendEmails = True Then
                            T = "MRP2"
                        Else
                            T = "BASIC2"
                        End If
                    Case "72mm Classic 4"
                        S = "NONE"
                        If Defaults.SendEmails = True Then
                            T = "MRP2"
                        Else
                            T = "BASIC2"
                        End If
                    Case "72mm Classic 5"
                        S = "NONE"
                        If Defaults.SendEmails = True Then
                            T = "MRP3"
                        Else
                            T = "BASIC3"
                        End If
                    Case "72mm Classic 6"
                        S = "NONE"
                        If Defaults.SendEmails = True Then
                            T = "MRP3"
                        Else
                            T = "BASIC3"
                        End If
                    Case "72mm Trend 1"
                        If C = "GST" Then
                            If H = 1 OrElse H = 0 Then
                                If I > 0 And J = 0 Then
                                    S = "IGST"
                                Else
                                    S = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            T = "MRP1"
                        Else
                            T = "BASIC1"
                        End If
                    Case "72mm Trend 2"
                        If C = "GST" Then
                            If H = 1 OrElse H = 0 Then
                                If I > 0 And J = 0 Then
                                    S = "IGST"
                                Else
                                    S = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            T = "MRP1"
                        Else
                            T = "BASIC1"
                        End If
                    Case "72mm Trend 3"
                        If C = "GST" Then
                            If H = 1 OrElse H = 0 Then
                                If I > 0 And J = 0 Then
                                    S = "IGST"
                                Else
                                    S = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            T = "MRP2"
                        Else
                            T = "BASIC2"
                        End If
                    Case "72mm Trend 4"
                        If C = "GST" Then
                            If H = 1 OrElse H = 0 Then
                                If I > 0 And J = 0 Then
                                    S = "IGST"
                                Else
                                    S = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            T = "MRP2"
                        Else
                            T = "BASIC2"
                        End If
                    Case "72mm Trend 5"
                        If C = "GST" Then
                            If H = 1 OrElse H = 0 Then
                                If I > 0 And J = 0 Then
                                    S = "IGST"
                                Else
                                    S = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            T = "MRP3"
                        Else
                            T = "BASIC3"
                        End If
                    Case "72mm Trend 6"
                        If C = "GST" Then
                            If H = 1 OrElse H = 0 Then
                                If I > 0 And J = 0 Then
                                    S = "IGST"
                                Else
                                    S = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            T = "MRP3"
                        Else
                            T = "BASIC3"
                        End If
                End Select
                ' The ledger balance is shown only when the ExportPdf setting is on and E is not
                ' empty; otherwise LedgerBalance is an empty string.
                Dim ad As String = String.Empty
                If Defaults.ExportPdf = True And E <> String.Empty Then
                    Dim balance As Decimal = BillingData.GetAccountBalance(E, "CLIENT")
                    ' The balance is formatted to two decimals with Indian digit grouping and
                    ' assigned back to a Decimal, so the sign test below uses the value rounded to
                    ' two places.
                    Dim roundedBalance As Decimal = balance.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    ' Zero or positive balances get the suffix " Cr", for example 250000 becomes
                    ' "2,50,000.00 Cr". Negative ones are negated and get " Dr", so -1234.5
                    ' becomes "1,234.50 Dr".
                    If roundedBalance >= 0 Then
                        ad = roundedBalance.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) + " Cr"
                    Else
                        balance = roundedBalance * -1
                        ad = balance.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) + " Dr"
                    End If
                End If
                Dim ae As String = String.Empty
                ' The printed title depends only on C: "GST" gives TAX INVOICE, "Bill of Supply"
                ' gives BILL OF SUPPLY, and anything else gives INVOICE.
                Select Case C
                    Case "GST"
                        ae = "TAX INVOICE"
                    Case "Bill of Supply"
                        ae = "BILL OF SUPPLY"
                    Case Else
                        ae = "INVOICE"
                End Select

                Dim af As New ReportParameter("DocumentTitle", ae)
                Dim ag As New ReportParameter("GSTSummary", S)
                Dim ah As New ReportParameter("GridType", T)
                ' ShowUser, ShowTime and ShowTitle come from form fields, not from the template
                ' switch, so they apply the same way to every roll layout.
                Dim ai As New ReportParameter("ShowUser", _showUser)
                Dim aj As New ReportParameter("ShowTime", _showTime)
                Dim ak As New ReportParameter("ShowTitle", _showTitle)
                Dim al As New ReportParameter("ShowClientInfo", M)

                Dim am1 As String = String.Empty
                ' With ShowMrpSavings off, Discount is sent as an empty string. With it on,
                ' AppUtilities.BillingMode is assigned O immediately before K is formatted, so the
                ' mode matches the current template's amount label.
                If My.Forms.DashboardForm.ShowMrpSavings = True Then
                    AppUtilities.BillingMode = O
                    am1 = AppUtilities.FormatDiscountTotal("", K)
                End If
                Dim am As New ReportParameter("Discount", am1)
                Dim ap As New ReportParameter("LedgerBalance", ad)
                ' The roll set has eleven parameters and leaves out Signatory, PrintType, DocType,
                ' PrintAcknowledgement and TermsTag, which only the page set sends.
                _report.SetParameters(New ReportParameter() {X, ak, ai, aj, al, ah, am, ag, ap, U, af})
            End If
            ' Subreport errors are not spelled out in the rendered output.
            _report.ShowDetailedSubreportMessages = False
            ' Rendering produces the whole document as PDF bytes in memory; nothing is written to
            ' disk here.
            Dim ar As Byte() = _report.Render("PDF")
            ' N tells the PDF printer whether this is roll output; the four text fields of the
            ' form and a final 0 are passed through unchanged.
            PdfPrinting.PrintPdf(ar, N, _paidText, _addressText, _overdueText, _totalText, 0)
        Catch ex As Exception
            ' Any exception from preparation, the queries, rendering or printing ends up here and
            ' shows one general message. Nothing is rethrown, so callers cannot tell a failed
            ' print from a successful one.
            MessageBox.Show("Something Wrong Happened While Printing Invoice!! Try Again" & Environment.NewLine & Environment.NewLine &
                            "Steps you may take to solve this issue :" & Environment.NewLine &
                            "1. Check whether printer (driver) is installed or not." & Environment.NewLine &
                            "2. Check printer configuration in 'Settings'" & Environment.NewLine &
                            "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
