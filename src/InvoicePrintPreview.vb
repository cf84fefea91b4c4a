' Shows a print preview of one saved sale invoice as a PDF and sends it to the configured invoice
' printer. On load the form reads the PoSSettings print flags, then reads the invoice header for
' _saleInvoiceId and passes its type and account into printform. printform picks a LocalReport
' template from the owner form's name and the receipt size name, reads the Tmp tables into
' DataTables, attaches them as report data sources, sets report parameters and renders the report
' to PDF in the viewer. The print button then prints whatever the viewer holds, taking the printer
' name, scale and copy count from DashboardForm. The fields filled during load (print flags, tax
' amounts, account id) are the state that printform and the print button share.
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports DevExpress.Pdf
Imports DevExpress.XtraPdfViewer
Imports Microsoft.Reporting.WinForms
Partial Public Class InvoicePrintPreview
    ''' <summary>
    ''' The connection string is read once when the form is created; both sqlsaleconn and every
    ''' Using block in printform build their connections from it.
    ''' </summary>
    Dim sqlconstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection shared by getPrintSettings and filldocheaderinfo, which open and close it in
    ''' turn; each must close it before the next opens it, because opening an already open
    ''' connection throws.
    ''' </summary>
    Dim sqlsaleconn As New SqlCeConnection(sqlconstring)
    ''' <summary>
    ''' Set by the caller before the form loads; it is the Id looked up in SaleInvoices and the id
    ''' passed on to PrepareInvoiceDocument.
    ''' </summary>
    Friend _saleInvoiceId As String = String.Empty
    Dim invoicetype As String = String.Empty
    ''' <summary>
    ''' Holds the invoice's DocTaxMethod. In printform only the values 0 and 1 turn on the GST
    ''' summary and the TAX grid types; any other value leaves them off.
    ''' </summary>
    Dim docincludepurchasetax As Integer = 1
    ''' <summary>
    ''' IGST and CGST amounts from the invoice header decide whether the GST summary uses the IGST
    ''' or the CGST layout.
    ''' </summary>
    Dim docigstamt As Decimal = 0
    Dim docsgstamt As Decimal = 0
    Dim doccgstamt As Decimal = 0
    ''' <summary>
    ''' Used only when DashboardForm.ShowMrpSavings is on, as the amount passed to
    ''' AppUtilities.FormatDiscountTotal.
    ''' </summary>
    Dim docdiscountamt As Decimal = 0
    ''' <summary>
    ''' Empty means a counter sale with no client account; it selects COUNTER or CLIENT in
    ''' filldocheaderinfo and chooses which copy count the print button uses.
    ''' </summary>
    Dim accountid As String = String.Empty
    ''' <summary>
    ''' Report visibility flags read from PoSSettings; the defaults set here are the same values
    ''' getPrintSettings falls back to when the settings row is missing.
    ''' </summary>
    Dim flagprinttitle As Boolean = True
    Dim flagprinttime As Boolean = False
    Dim flagprintoperator As Boolean = False
    ''' <summary>
    ''' Set by the caller before Load to switch the form's controls to darker colours.
    ''' </summary>
    Friend _useDarkTheme As Boolean = False
    ''' <summary>
    ''' Snapshots of the Tmp tables and PoSSettings. printform replaces each one with a new
    ''' DataTable before filling it, so no rows carry over from an earlier render.
    ''' </summary>
    Dim TmpDocumentParticulars As New DataTable
    Dim PosSettings As New DataTable
    Dim TmpDocumentSubTotals As New DataTable
    Dim TmpDocuments As New DataTable
    Dim TmpDocumentSetup As New DataTable
    Dim reportwaybilldata As New DataTable
    ''' <summary>
    ''' The report being rendered. printform swaps it for one of the InvoicePrinter2 reports; when
    ''' the form has no owner it stays this empty LocalReport.
    ''' </summary>
    Dim localReport As New LocalReport
    Private Sub frmRestroSalePrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        ' Order matters: the print flags must be loaded before filldocheaderinfo runs, because
        ' that method ends by calling printform, which copies the flags into report parameters.
        getPrintSettings()
        filldocheaderinfo()
        ' Theme colours are applied after the preview has rendered, so they change only the form's
        ' controls and not the PDF.
        If _useDarkTheme = True Then
            PrintButton.BackColor = Color.FromArgb(8, 53, 81)
            BackColor = Color.DarkGray
            PdfViewer.BackColor = Color.DarkGray
            CancelButton.BackColor = Color.Silver
        End If
    End Sub
    ''' <summary>
    ''' Reads the PoSSettings row into the three print flags. A NULL column or a missing row falls
    ''' back to title shown, operator name hidden and time hidden.
    ''' </summary>
    Private Sub getPrintSettings()
        sqlsaleconn.Open()
        Dim cmdstring As String = "Select PrintDocType, PrintOperatorName, PrintTime from PoSSettings"
        Dim cmd As New SqlCeCommand(cmdstring, sqlsaleconn)
        Dim datareader As SqlCeDataReader = cmd.ExecuteReader
        ' Only the first row returned is used; any further rows are ignored.
        If datareader.Read() Then
            If datareader("PrintDocType") IsNot DBNull.Value Then
                ' CBool converts the stored value; for a numeric column any non-zero value counts
                ' as True.
                Dim type As Boolean = CBool(datareader("PrintDocType"))
                If type = True Then
                    flagprinttitle = True
                Else
                    flagprinttitle = False
                End If
            Else
                flagprinttitle = True
            End If
            If datareader("PrintOperatorName") IsNot DBNull.Value Then
                Dim type As Boolean = CBool(datareader("PrintOperatorName"))
                If type = True Then
                    flagprintoperator = True
                Else
                    flagprintoperator = False
                End If
            Else
                flagprintoperator = False
            End If
            If datareader("PrintTime") IsNot DBNull.Value Then
                Dim type As Boolean = CBool(datareader("PrintTime"))
                If type = True Then
                    flagprinttime = True
                Else
                    flagprinttime = False
                End If
            Else
                flagprinttime = False
            End If
        Else
            flagprinttitle = True
            flagprintoperator = False
            flagprinttime = False
        End If
        ' The reader is closed before the connection, so the shared connection is closed again
        ' before filldocheaderinfo opens it.
        datareader.Close()
        sqlsaleconn.Close()
    End Sub
    ''' <summary>
    ''' Loads the invoice header for _saleInvoiceId into the form fields, then renders the preview
    ''' by calling printform. A column is copied only when it is not NULL, so a NULL keeps the
    ''' field's initial value, and with no matching row every field keeps its default.
    ''' </summary>
    Private Sub filldocheaderinfo()
        sqlsaleconn.Open()
        Dim cmdstring As String = String.Empty
        cmdstring = "Select * from SaleInvoices where Id = @Id"
        Dim msdcmd As New SqlCeCommand(cmdstring, sqlsaleconn)
        ' The invoice id is bound as a command parameter rather than built into the SQL text.
        msdcmd.Parameters.AddWithValue("Id", _saleInvoiceId)
        Dim docreader As SqlCeDataReader = msdcmd.ExecuteReader
        ' Only the first matching row is read.
        If docreader.Read() Then
            If docreader("InvoiceType") IsNot DBNull.Value Then
                invoicetype = docreader("InvoiceType").ToString
            End If
            ' DocTaxMethod and the amount columns pass through ToString and are turned back into
            ' numbers by Visual Basic's implicit conversion when assigned to the Integer and
            ' Decimal fields.
            If docreader("DocTaxMethod") IsNot DBNull.Value Then
                docincludepurchasetax = docreader("DocTaxMethod").ToString
            End If
            If docreader("CgstAmt") IsNot DBNull.Value Then
                doccgstamt = docreader("CgstAmt").ToString
            End If
            If docreader("SgstAmt") IsNot DBNull.Value Then
                docsgstamt = docreader("SgstAmt").ToString
            End If
            If docreader("IgstAmt") IsNot DBNull.Value Then
                docigstamt = docreader("IgstAmt").ToString
            End If
            If docreader("IgstAmt") IsNot DBNull.Value Then
                docigstamt = docreader("IgstAmt").ToString
            End If
            If docreader("DiscountAmt") IsNot DBNull.Value Then
                docdiscountamt = docreader("DiscountAmt").ToString
            End If
            If docreader("AccountId") IsNot DBNull.Value Then
                accountid = docreader("AccountId").ToString
            End If
        End If
        ' Reader and shared connection are closed before printform runs, since printform opens its
        ' own connections for every table it reads.
        docreader.Close()
        sqlsaleconn.Close()
        ' The configured template name goes in as rectype, and the account id travels in the
        ' oldledgerbalance argument, where printform later uses it to look up the client's ledger
        ' balance; a counter sale passes an empty account id instead.
        If accountid = String.Empty Then
            printform(Defaults.InvoiceTemplate, invoicetype, "COUNTER", String.Empty, _saleInvoiceId)
        Else
            printform(Defaults.InvoiceTemplate, invoicetype, "CLIENT", accountid, _saleInvoiceId)
        End If
    End Sub
    ''' <summary>
    ''' Builds the PDF preview. rectype is the template name, type the invoice type,
    ''' oldledgerbalance the client account id or empty, and id the sale invoice id. The steps are:
    ''' choose the report and layout flags, let OrderDocumentBuilder and InvoicePrinter2 prepare the
    ''' data, load the tables into the report, set parameters, render to PDF and show it.
    ''' </summary>
    Private Sub printform(rectype As String, type As String, billtype As String, oldledgerbalance As String, id As String)
        Dim usedprintsize As String = Defaults.InvoiceTemplate
        ' Template names without "mm" fall back to the 72 mm Classic 1 layout; for example a
        ' template named "A4 Standard" is treated as "72mm Classic 1" both when picking the report
        ' and when picking the grid type.
        If Defaults.InvoiceTemplate.Contains("mm") = False Then usedprintsize = "72mm Classic 1"
        Try
            ' When rectype contains "mm", the preview continues only if Defaults.EnableAudit is
            ' True; otherwise the method returns before any report is chosen and the viewer stays
            ' empty.
            If rectype.Contains("mm") = True Then
                If Defaults.EnableAudit = False Then Exit Sub
            End If
            ' shownetamount picks the net-amount subtotal table, showclientinfo feeds
            ' ShowClientInfo, custompaperemail picks the receipt parameter set, and grosstotal is
            ' the amount label handed to OrderDocumentBuilder and AppUtilities.
            Dim shownetamount As Boolean = False
            Dim showclientinfo As Boolean = False
            Dim custompaperemail As Boolean = False
            Dim grosstotal As String = String.Empty
            ' With no owner form none of these variables are set: localReport stays the empty
            ' report created with the form, custompaperemail stays False and grosstotal stays
            ' empty.
            If Me.Owner IsNot Nothing Then
                ' The owner form's Name selects the report family: the form named
                ' frmsearchinvoices gets the Pos reports, and any other owner gets the RestroPos
                ' reports.
                Select Case Me.Owner.Name
                    Case "frmsearchinvoices"
                        ' Each size name maps to the 58 mm or 72 mm report. Classic names use the
                        ' POSFINALAMOUNT label, Trend names use POSNETAMOUNT and set
                        ' shownetamount. Odd-numbered variants show client info and even-numbered
                        ' ones hide it, and every case sets custompaperemail. Unknown names get
                        ' the 72 mm report with client info and the final amount label.
                        Select Case usedprintsize
                            Case "58mm Classic 1"
                                localReport = InvoicePrinter2.Pos58mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "58mm Classic 2"
                                localReport = InvoicePrinter2.Pos58mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "58mm Trend 1"
                                shownetamount = True
                                localReport = InvoicePrinter2.Pos58mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "58mm Trend 2"
                                shownetamount = True
                                localReport = InvoicePrinter2.Pos58mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Classic 1"
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Classic 2"
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Classic 3"
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Classic 4"
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Classic 5"
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Classic 6"
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Trend 1"
                                shownetamount = True
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Trend 2"
                                shownetamount = True
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Trend 3"
                                shownetamount = True
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Trend 4"
                                shownetamount = True
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Trend 5"
                                shownetamount = True
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Trend 6"
                                shownetamount = True
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case Else
                                localReport = InvoicePrinter2.Pos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                        End Select
                    ' Same size table as above, mapped to the RestroPos reports; the flags and
                    ' labels for each size are identical.
                    Case Else
                        Select Case usedprintsize
                            Case "58mm Classic 1"
                                localReport = InvoicePrinter2.RestroPos58mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "58mm Classic 2"
                                localReport = InvoicePrinter2.RestroPos58mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "58mm Trend 1"
                                shownetamount = True
                                localReport = InvoicePrinter2.RestroPos58mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "58mm Trend 2"
                                shownetamount = True
                                localReport = InvoicePrinter2.RestroPos58mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Classic 1"
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Classic 2"
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Classic 3"
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Classic 4"
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Classic 5"
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Classic 6"
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                            Case "72mm Trend 1"
                                shownetamount = True
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Trend 2"
                                shownetamount = True
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Trend 3"
                                shownetamount = True
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Trend 4"
                                shownetamount = True
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Trend 5"
                                shownetamount = True
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case "72mm Trend 6"
                                shownetamount = True
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = False
                                custompaperemail = True
                                grosstotal = "POSNETAMOUNT"
                            Case Else
                                localReport = InvoicePrinter2.RestroPos72mmReport
                                showclientinfo = True
                                custompaperemail = True
                                grosstotal = "POSFINALAMOUNT"
                        End Select
                End Select
            End If
            ' These shared fields are assigned before PrepareInvoiceDocument is called. A False result
            ' ends the preview with no message and an empty viewer.
            OrderDocumentBuilder._label = grosstotal
            OrderDocumentBuilder._isReady = custompaperemail
            If OrderDocumentBuilder.PrepareInvoiceDocument(id, "DIRECT") = False Then Exit Sub
            InvoicePrinter2.SaveDocumentSetup(invoicetype, "INVOICE", "Classic")
            Dim sqlcmdstring As String

            ' Each Tmp table and PoSSettings is read in full into a fresh DataTable; the report
            ' receives these tables under fixed data source names further down.
            sqlcmdstring = "Select * from TmpDocumentParticulars"

            ' The Tmp tables are read only after PrepareInvoiceDocument and SaveDocumentSetup have run.
            ' Each read opens its own connection and does not use sqlsaleconn.
            Using sqlconnection As New SqlCeConnection(sqlconstring)
                Using cmd As New SqlCeCommand(sqlcmdstring, sqlconnection)
                    Using sda As New SqlCeDataAdapter(cmd)
                        TmpDocumentParticulars = New DataTable
                        sda.Fill(TmpDocumentParticulars)
                    End Using
                End Using
            End Using

            sqlcmdstring = "Select * from PoSSettings"

            Using sqlconnection As New SqlCeConnection(sqlconstring)
                Using cmd As New SqlCeCommand(sqlcmdstring, sqlconnection)
                    Using sda As New SqlCeDataAdapter(cmd)
                        PosSettings = New DataTable
                        sda.Fill(PosSettings)
                    End Using
                End Using
            End Using

            sqlcmdstring = "Select * from TmpDocumentSubTotals"

            Using sqlconnection As New SqlCeConnection(sqlconstring)
                Using cmd As New SqlCeCommand(sqlcmdstring, sqlconnection)
                    Using sda As New SqlCeDataAdapter(cmd)
                        TmpDocumentSubTotals = New DataTable
                        sda.Fill(TmpDocumentSubTotals)
                    End Using
                End Using
            End Using

            sqlcmdstring = "Select * from TmpDocuments"

            Using sqlconnection As New SqlCeConnection(sqlconstring)
                Using cmd As New SqlCeCommand(sqlcmdstring, sqlconnection)
                    Using sda As New SqlCeDataAdapter(cmd)
                        TmpDocuments = New DataTable
                        sda.Fill(TmpDocuments)
                    End Using
                End Using
            End Using

            sqlcmdstring = "Select * from TmpDocumentSetup"

            Using sqlconnection As New SqlCeConnection(sqlconstring)
                Using cmd As New SqlCeCommand(sqlcmdstring, sqlconnection)
                    Using sda As New SqlCeDataAdapter(cmd)
                        TmpDocumentSetup = New DataTable
                        sda.Fill(TmpDocumentSetup)
                    End Using
                End Using
            End Using

            ' Clearing first drops any data sources already attached to the chosen report, so each
            ' name below is added exactly once for this render.
            localReport.DataSources.Clear()
            ' The names given here must match the dataset names inside the report definition; a
            ' dataset with no matching source makes rendering fail and lands in the Catch block.
            localReport.DataSources.Add(New ReportDataSource("Particulars", TmpDocumentParticulars))
            localReport.DataSources.Add(New ReportDataSource("PoSSettings", PosSettings))
            localReport.DataSources.Add(New ReportDataSource("MainData", TmpDocuments))
            localReport.DataSources.Add(New ReportDataSource("Setup", TmpDocumentSetup))

            ' The logo and signature table and the GST summary table come from InvoicePrinter2's
            ' shared fields rather than from a query in this method.
            localReport.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            localReport.DataSources.Add(New ReportDataSource("GSTSummary", InvoicePrinter2._gstSummaryTable))
            ' Trend layouts take their SubTotals from InvoicePrinter2's total summary table; all
            ' other layouts use the TmpDocumentSubTotals rows read above.
            If shownetamount = True Then
                localReport.DataSources.Add(New ReportDataSource("SubTotals", InvoicePrinter2._totalSummaryTable))
            Else
                localReport.DataSources.Add(New ReportDataSource("SubTotals", TmpDocumentSubTotals))
            End If

            ' GST summary layout is NONE unless the invoice type is GST and DocTaxMethod is 0 or
            ' 1. Then IGST is chosen when the IGST amount is positive and CGST is zero, otherwise
            ' CGST. Example: IGST 18.00 with CGST 0 gives IGST; IGST 0 with CGST 9.00 gives CGST;
            ' both zero also gives CGST.
            Dim tablegsttype As String = "NONE"
            If type = "GST" Then
                If docincludepurchasetax = 1 Or docincludepurchasetax = 0 Then
                    If docigstamt > 0 And doccgstamt = 0 Then
                        tablegsttype = "IGST"
                    Else
                        tablegsttype = "CGST"
                    End If
                End If
            End If
            ' Grid type for the report body: Defaults.SendEmails picks the MRP names over BASIC,
            ' and a GST invoice with DocTaxMethod 0 or 1 uses TAXMRP or TAX instead. An invoice
            ' type outside the three cases leaves gridtype empty.
            Dim gridtype As String = String.Empty
            Select Case invoicetype
                Case "Non GST"
                    If Defaults.SendEmails = True Then
                        gridtype = "MRP"
                    Else
                        gridtype = "BASIC"
                    End If
                Case "GST"
                    If docincludepurchasetax = 1 Or docincludepurchasetax = 0 Then
                        If Defaults.SendEmails = True Then
                            gridtype = "TAXMRP"
                        Else
                            gridtype = "TAX"
                        End If
                    Else
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    End If
                Case "Bill of Supply"
                    If Defaults.SendEmails = True Then
                        gridtype = "MRP"
                    Else
                        gridtype = "BASIC"
                    End If
            End Select
            ' These parameters are built once for both branches below; each branch passes only its
            ' own subset to SetParameters.
            Dim showackreceipt As Boolean = False
            Dim itemnameparameter As New ReportParameter("ItemFontName", Defaults.FontFamily)
            Dim subtotalparameter As New ReportParameter("GSTSummary", tablegsttype)
            ' ReportParameter values are strings, so Boolean settings here and in the receipt
            ' branch are passed as their text form, such as "True".
            Dim brandingparameter As New ReportParameter("ShowBranding", Defaults.UseBoldFont)
            Dim signatoryparameter As New ReportParameter("Signatory", Defaults.LicenseKey)
            Dim printparameter As New ReportParameter("PrintType", "Original")
            Dim gridtypeparamter As New ReportParameter("GridType", gridtype)
            Dim backgroundparameter As New ReportParameter("PrintAcknowledgement", showackreceipt)
            ' custompaperemail is False only when the form has no owner; this branch keeps the
            ' GridType and GSTSummary values worked out above.
            If custompaperemail = False Then
                If shownetamount = False Then
                    localReport.SetParameters(New ReportParameter() {brandingparameter, signatoryparameter, printparameter, backgroundparameter, gridtypeparamter, itemnameparameter})
                Else
                    localReport.SetParameters(New ReportParameter() {brandingparameter, signatoryparameter, printparameter, backgroundparameter, gridtypeparamter, subtotalparameter, itemnameparameter})
                End If
            Else
                ' Receipt layouts recompute both values per size. Classic sizes never show a GST
                ' summary, and Trend sizes apply the same IGST or CGST rule as above. For 72 mm
                ' the numbered pairs 1-2, 3-4 and 5-6 pick grid names ending in 1, 2 and 3, while
                ' 58 mm sizes use the plain MRP or BASIC names. A size with no case here keeps
                ' NONE and the gridtype from earlier.
                tablegsttype = "NONE"
                Select Case usedprintsize
                    Case "58mm Classic 1"
                        tablegsttype = "NONE"
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case "58mm Classic 2"
                        tablegsttype = "NONE"
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case "58mm Trend 1"
                        If type = "GST" Then
                            If docincludepurchasetax = 1 Or docincludepurchasetax = 0 Then
                                If docigstamt > 0 And doccgstamt = 0 Then
                                    tablegsttype = "IGST"
                                Else
                                    tablegsttype = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case "58mm Trend 2"
                        If type = "GST" Then
                            If docincludepurchasetax = 1 Or docincludepurchasetax = 0 Then
                                If docigstamt > 0 And doccgstamt = 0 Then
                                    tablegsttype = "IGST"
                                Else
                                    tablegsttype = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP"
                        Else
                            gridtype = "BASIC"
                        End If
                    Case "72mm Classic 1"
                        tablegsttype = "NONE"
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case "72mm Classic 2"
                        tablegsttype = "NONE"
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case "72mm Classic 3"
                        tablegsttype = "NONE"
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case "72mm Classic 4"
                        tablegsttype = "NONE"
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case "72mm Classic 5"
                        tablegsttype = "NONE"
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                    Case "72mm Classic 6"
                        tablegsttype = "NONE"
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                    Case "72mm Trend 1"
                        If type = "GST" Then
                            If docincludepurchasetax = 1 Or docincludepurchasetax = 0 Then
                                If docigstamt > 0 And doccgstamt = 0 Then
                                    tablegsttype = "IGST"
                                Else
                                    tablegsttype = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case "72mm Trend 2"
                        If type = "GST" Then
                            If docincludepurchasetax = 1 Or docincludepurchasetax = 0 Then
                                If docigstamt > 0 And doccgstamt = 0 Then
                                    tablegsttype = "IGST"
                                Else
                                    tablegsttype = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP1"
                        Else
                            gridtype = "BASIC1"
                        End If
                    Case "72mm Trend 3"
                        If type = "GST" Then
                            If docincludepurchasetax = 1 Or docincludepurchasetax = 0 Then
                                If docigstamt > 0 And doccgstamt = 0 Then
                                    tablegsttype = "IGST"
                                Else
                                    tablegsttype = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case "72mm Trend 4"
                        If type = "GST" Then
                            If docincludepurchasetax = 1 Or docincludepurchasetax = 0 Then
                                If docigstamt > 0 And doccgstamt = 0 Then
                                    tablegsttype = "IGST"
                                Else
                                    tablegsttype = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP2"
                        Else
                            gridtype = "BASIC2"
                        End If
                    Case "72mm Trend 5"
                        If type = "GST" Then
                            If docincludepurchasetax = 1 Or docincludepurchasetax = 0 Then
                                If docigstamt > 0 And doccgstamt = 0 Then
                                    tablegsttype = "IGST"
                                Else
                                    tablegsttype = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                    Case "72mm Trend 6"
                        If type = "GST" Then
                            If docincludepurchasetax = 1 Or docincludepurchasetax = 0 Then
                                If docigstamt > 0 And doccgstamt = 0 Then
                                    tablegsttype = "IGST"
                                Else
                                    tablegsttype = "CGST"
                                End If
                            End If
                        End If
                        If Defaults.SendEmails = True Then
                            gridtype = "MRP3"
                        Else
                            gridtype = "BASIC3"
                        End If
                End Select
                ' A ledger balance is shown only when Defaults.ExportPdf is True and a client
                ' account id was passed; a counter sale leaves it empty.
                Dim clientledgerbalance As String = String.Empty
                If Defaults.ExportPdf = True And oldledgerbalance <> String.Empty Then
                    Dim total As Decimal = BillingData.GetAccountBalance(oldledgerbalance, "CLIENT")
                    Dim ledgeramount As Decimal = total.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    ' Zero or positive balances get a Cr suffix, and negatives are shown as their
                    ' absolute value with Dr. Example under en-IN grouping: -1234.5 becomes
                    ' "1,234.50 Dr", and 123456 becomes "1,23,456.00 Cr".
                    If ledgeramount >= 0 Then
                        clientledgerbalance = ledgeramount.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " Cr"
                    Else
                        total = ledgeramount * -1
                        clientledgerbalance = total.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " Dr"
                    End If
                End If
                ' The title follows the type argument: GST gives TAX INVOICE, Bill of Supply gives
                ' BILL OF SUPPLY, and anything else, Non GST included, gives INVOICE.
                Dim documenttitle As String = String.Empty
                Select Case type
                    Case "GST"
                        documenttitle = "TAX INVOICE"
                    Case "Bill of Supply"
                        documenttitle = "BILL OF SUPPLY"
                    Case Else
                        documenttitle = "INVOICE"
                End Select
                Dim doctitleparameter As New ReportParameter("DocumentTitle", documenttitle)
                Dim gstsummaryparameter As New ReportParameter("GSTSummary", tablegsttype)
                Dim gridtypeparameter As New ReportParameter("GridType", gridtype)
                ' These three flags were set by getPrintSettings, which runs before this method
                ' during Load.
                Dim userparameter As New ReportParameter("ShowUser", flagprintoperator)
                Dim timeparameter As New ReportParameter("ShowTime", flagprinttime)
                Dim titleparameter As New ReportParameter("ShowTitle", flagprinttitle)
                Dim clientinforparameter As New ReportParameter("ShowClientInfo", showclientinfo)
                ' Discount stays empty unless DashboardForm.ShowMrpSavings is on; then
                ' AppUtilities.BillingMode is set to this layout's amount label before
                ' FormatDiscountTotal formats the invoice discount.
                Dim discountparameter As New ReportParameter("Discount", String.Empty)
                If My.Forms.DashboardForm.ShowMrpSavings = True Then
                    AppUtilities.BillingMode = grosstotal
                    discountparameter = New ReportParameter("Discount", AppUtilities.FormatDiscountTotal("", docdiscountamt))
                End If
                Dim ledgerbalanceparameter As New ReportParameter("LedgerBalance", clientledgerbalance)

                ' Every parameter passed here must be declared in the chosen report definition.
                ' Compared with the other branch, the receipt set adds title, user, time, client
                ' info, discount, document title and ledger balance.
                localReport.SetParameters(New ReportParameter() {brandingparameter, titleparameter, userparameter, timeparameter,
                                                                 clientinforparameter, gridtypeparameter, discountparameter, gstsummaryparameter, itemnameparameter, doctitleparameter, ledgerbalanceparameter})
            End If
            ' Renders the report to PDF bytes in memory and loads them into the DevExpress viewer,
            ' which reads the document from the memory stream.
            Dim bytes As Byte() = localReport.Render("PDF")
            Dim ms As New MemoryStream(bytes)
            bytes = Nothing
            PdfViewer.LoadDocument(ms)
            ms = Nothing
        Catch ex As Exception
            ' Any failure while choosing, filling or rendering the report ends here with a general
            ' message, and the viewer keeps whatever it showed before.
            MessageBox.Show("Something Wrong Happened While Generating Invoice Preview!! Try Again" & Environment.NewLine & Environment.NewLine &
                            "Steps you may take to solve this issue :" & Environment.NewLine &
                            "1. Check whether printer (driver) is installed or not." & Environment.NewLine &
                            "2. Check printer configuration in 'General Settings'" & Environment.NewLine &
                            "3. Check for missing or corrupted files.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the document already loaded in the viewer, so the printout matches the preview.
    ''' Without a configured invoice printer it shows a message and prints nothing.
    ''' </summary>
    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        Dim printerSettings As New PrinterSettings()
        If My.Forms.DashboardForm.InvoicePrinterName <> String.Empty Then
            printerSettings.PrinterName = My.Forms.DashboardForm.InvoicePrinterName
        Else
            Dim message As String = "Oops!! It seems that you are yet to configure printer for bill."
            MessageBox.Show(message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The DevExpress print settings wrap the standard PrinterSettings, so the printer name set
        ' above carries over.
        Dim pdfPrinterSettings As New DevExpress.Pdf.PdfPrinterSettings(printerSettings)

        pdfPrinterSettings.PageOrientation = PdfPrintPageOrientation.Portrait
        ' An empty PrintScale uses Fit or ActualSize depending on PrintScaleMode; any PrintScale
        ' text switches to a custom scale, parsed with Val, so "90" gives 90 and non-numeric text
        ' gives 0.
        If My.Forms.DashboardForm.PrintScale = String.Empty Then
            If My.Forms.DashboardForm.PrintScaleMode = "Fit" Then
                pdfPrinterSettings.ScaleMode = PdfPrintScaleMode.Fit
            Else
                pdfPrinterSettings.ScaleMode = PdfPrintScaleMode.ActualSize
            End If
        Else
            pdfPrinterSettings.ScaleMode = PdfPrintScaleMode.CustomScale
            pdfPrinterSettings.Scale = Val(My.Forms.DashboardForm.PrintScale)
        End If
        ' Counter sales use the invoice copy count and client sales the client copy count; Val
        ' turns the stored text into a number, so "2" prints two copies.
        If accountid = String.Empty Then
            pdfPrinterSettings.Settings.Copies = Val(My.Forms.DashboardForm.InvoiceCopies)
        Else
            pdfPrinterSettings.Settings.Copies = Val(My.Forms.DashboardForm.ClientCopies)
        End If
        PdfViewer.Print(pdfPrinterSettings)
    End Sub

    ''' <summary>
    ''' Closing through this button reports DialogResult.OK to the code that opened the form.
    ''' </summary>
    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form without setting DialogResult and marks the key as handled.
    ''' </summary>
    Private Sub frmrestrosaleprint_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
