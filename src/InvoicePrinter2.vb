' Builds invoice, receipt and kitchen-order reports with Report Viewer LocalReport objects and
' delivers them as PDF. Module-level DataTables are bound by reference as named data sources to
' many LocalReport instances, so rows placed in one table appear in every report bound to it.
' PrepareReports defines columns on first use, loads settings, logo and TmpDocuments rows, binds
' the sources, picks each layout, sets parameters and renders once. HandleReportAction then
' renders a single report and saves, prints or emails it. SaveDocumentSetup separately merges
' company, bank, watermark and terms data from several setup tables into one TmpDocumentSetup row
' on the shared connection.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Pdf
Imports System.IO

Module InvoicePrinter2
    ''' <summary>
    ''' SaveDocumentSetup opens this connection when it is closed and closes it at the end, and runs
    ''' all its readers and its transaction on it. The load methods below open their own connections
    ''' from ConStr instead.
    ''' </summary>
    Private Sdf As New SqlCeConnection(BillingData.GetConnectionString())
    ''' <summary>
    ''' Connection string for the per-call connections in LoadPosSettings, LoadCompanyLogo and
    ''' PrepareReports; RefreshConnection keeps it in step with Sdf.
    ''' </summary>
    Private ConStr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' While False, PrepareReports adds columns to the tables and loads settings and logo data.
    ''' Columns.Add throws on a name the table already has, so this must be True before any repeat
    ''' call once those columns exist.
    ''' </summary>
    Friend _tablesInitialized As Boolean = False
    ''' <summary>
    ''' Declared as Object. PrepareReports compares it with True to choose the layouts whose
    ''' resource names carry a qr suffix.
    ''' </summary>
    Friend _useQrLayout As Object = False

    ''' <summary>
    ''' Built once when the module loads, with Environment.NewLine between parts so it shows as a
    ''' multi-line message.
    ''' </summary>
    Friend _genericErrorMessage As String = "Something Wrong Happened!! Try Again." & Environment.NewLine & Environment.NewLine &
        "Possible reasons :" & Environment.NewLine &
        "1. You are overwriting existing file which is already in use." & Environment.NewLine &
        "2. Windows installation registry may be corrupt." & Environment.NewLine &
        "3. Relevant dll files missing." & Environment.NewLine &
        Environment.NewLine & "If issue persists, you may contact technical support for assistance."

    'Datatables
    Friend _particularsTable As New DataTable
    ''' <summary>
    ''' Filled from PoSSettings and bound as the PoSSettings source. LoadPosSettings replaces the
    ''' object, so a report bound earlier still holds the previous instance.
    ''' </summary>
    Private AppSettingsTable As New DataTable
    ''' <summary>
    ''' Name and amount pairs bound as SubTotals to the A4 classic, web 1, 2 and 6, A5 and all four
    ''' POS reports. Web 3, 4, 5 and 7, Pro and delivery-note reports bind _totalSummaryTable under
    ''' that same source name instead.
    ''' </summary>
    Friend _subTotalsTable As New DataTable
    ''' <summary>
    ''' Refilled from TmpDocuments on every PrepareReports call just before binding, so each call
    ''' binds the rows present at that moment.
    ''' </summary>
    Private MainTable As New DataTable
    ''' <summary>
    ''' Its six columns mirror the fields SaveDocumentSetup inserts into TmpDocumentSetup, and it is
    ''' bound as the Setup source.
    ''' </summary>
    Friend _companySetupTable As New DataTable
    ''' <summary>
    ''' Holds the Logo and Signature columns of CompanySetup and is bound as DataSet1 in every sales
    ''' report.
    ''' </summary>
    Friend _logoSignatureTable As New DataTable
    ''' <summary>
    ''' Bound as GSTSummary to the reports that use _totalSummaryTable and to the four POS reports.
    ''' </summary>
    Friend _gstSummaryTable As New DataTable
    ''' <summary>
    ''' Same shape as _subTotalsTable; the note on that field lists which reports bind each one.
    ''' </summary>
    Friend _totalSummaryTable As New DataTable

    'Local Reports
    Friend Rpta4ClassicReport As New LocalReport
    Friend Rpta4Classic2Report As New LocalReport
    Friend Rpta4Classic3Report As New LocalReport
    Friend Rpta4Web1Report As New LocalReport
    Friend Rpta4Web2Report As New LocalReport
    Friend Rpta4Web3Report As New LocalReport
    Friend Rpta4Web4Report As New LocalReport
    Friend Rpta4Web5Report As New LocalReport
    Friend Rpta4Web6Report As New LocalReport
    Friend Rpta4Web7Report As New LocalReport
    Friend Rpta4Pro1Report As New LocalReport
    Friend Rpta4Pro2Report As New LocalReport
    Friend Rpta5ClassicReport As New LocalReport
    Friend Rpta5Classic2Report As New LocalReport
    Friend Rpta5Classic3Report As New LocalReport
    Friend Rpta5Classic4Report As New LocalReport
    Friend Rpta5Classic5Report As New LocalReport
    Friend Pos58mmReport As New LocalReport
    Friend Pos72mmReport As New LocalReport
    Friend DeliveryNoteReport As New LocalReport
    Friend RestroPos58mmReport As New LocalReport
    Friend RestroPos72mmReport As New LocalReport
    Friend RestroKot58mmReport As New LocalReport
    Friend RestroKot72mmReport As New LocalReport

    ''' <summary>
    ''' PrepareReports binds these two tables to the two kitchen-order reports alone, as KoTMain and
    ''' KoTParticular.
    ''' </summary>
    Friend _kotMainTable As New DataTable
    Friend _kotParticularTable As New DataTable

    ''' <summary>
    ''' Rebuilds the shared connection and the stored string from the current BillingData value, so
    ''' later loads and saves target it. The previous Sdf object is replaced rather than reused.
    ''' </summary>
    Public Sub RefreshConnection()
        Sdf = New SqlCeConnection(BillingData.GetConnectionString())
        ConStr = BillingData.GetConnectionString()
    End Sub

    ''' <summary>
    ''' Renders Report to PDF bytes and always writes them to FileN first, creating or overwriting
    ''' the file, then acts on DM. EXPORT also saves a copy where the user picks, PRINT sends the
    ''' bytes to a printer, and EMAIL opens the mail form with DocRef and PT. The result is a status
    ''' string: SUCCESS, CANCELLED, MAIL OPEN, FILE IN USE or INVALID. An unknown DM still leaves
    ''' FileN written and returns INVALID. Every exception raised inside is caught and mapped to
    ''' FILE IN USE or INVALID.
    ''' </summary>
    Public Function HandleReportAction(DM As String, DocRef As String, PT As String, FileN As String, Report As LocalReport, Optional Client As String = "", Optional Trans As String = "") As String
        Try

            'Render the report
            Dim napkinId As Byte() = Report.Render("PDF")

            ' FileMode.Create truncates an existing file. If another process holds the file open,
            ' the exception lands in the Catch below.
            Using stream As New FileStream(FileN, FileMode.Create)
                stream.Write(napkinId, 0, napkinId.Length)
            End Using

            If DM = "EXPORT" Then
                ' PT only seeds the suggested file name; the user can still choose any folder and
                ' name.
                Dim saveDialog As New SaveFileDialog With {
                    .FileName = PT
                }
                saveDialog.Filter = "PDF (*.pdf)|*.pdf|All files (*.*)|*.*"
                saveDialog.FilterIndex = 1

                ' Cancelling returns CANCELLED, but the copy at FileN has already been written
                ' above.
                If saveDialog.ShowDialog() = DialogResult.OK Then
                    Using stream As New FileStream(saveDialog.FileName, FileMode.Create)
                        stream.Write(napkinId, 0, napkinId.Length)
                    End Using
                Else
                    Return "CANCELLED"
                End If
                Return "SUCCESS"

            ElseIf DM = "PRINT" Then
                ' The viewer loads the bytes from memory, so printing does not reread the file at
                ' FileN.
                Dim PrintStream As New MemoryStream(napkinId)
                napkinId = Nothing
                ' A new viewer is created for each print and disposed after Print returns.
                Dim PrintViewer As New PdfViewer
                PrintViewer.LoadDocument(PrintStream)
                ' A new PrinterSettings starts on the system default printer, which is kept when
                ' no invoice printer name is configured.
                Dim ps As PrinterSettings = New PrinterSettings
                If DashboardForm.InvoicePrinterName <> String.Empty Then
                    ps.PrinterName = DashboardForm.InvoicePrinterName
                End If

                Dim Settings As New PdfPrinterSettings(ps)
                ' Orientation is forced to portrait whatever the layout's page shape.
                Settings.PageOrientation = PdfPrintPageOrientation.Portrait
                ' An empty PrintScale prints at actual size. Otherwise Val parses its leading
                ' number and that value becomes the custom scale. For example, "90" gives 90, and
                ' text with no leading digits gives 0.
                If DashboardForm.PrintScale = String.Empty Then
                    Settings.ScaleMode = PdfPrintScaleMode.ActualSize
                Else
                    Settings.ScaleMode = PdfPrintScaleMode.CustomScale
                    Settings.Scale = Val(DashboardForm.PrintScale)
                End If
                ' Hides the viewer's progress dialog so the print runs without extra windows.
                PrintViewer.ShowPrintStatusDialog = False
                PrintViewer.Print(Settings)

                PrintViewer.Dispose()
                PrintStream.Dispose()
                Return "SUCCESS"
            ElseIf DM = "EMAIL" Then
                ' Client must be "CLIENT" and Trans non-empty for Trans to be passed as the
                ' recipient; otherwise the form opens with no recipient. Both paths show the form
                ' modally, so MAIL OPEN is returned only after the user closes it.
                If Client = "CLIENT" And Trans <> "" Then
                    SendEmailForm.ShowForRecipient(Trans, "CLIENT", DocRef, PT, "", "", String.Empty)
                    SendEmailForm.ShowDialog()
                    Return "MAIL OPEN"
                End If
                SendEmailForm.ShowForRecipient("", "", DocRef, PT, "", "", String.Empty)
                SendEmailForm.ShowDialog()
                Return "MAIL OPEN"
            Else : Return "INVALID"
            End If
        Catch ex As Exception
            ' Classifies the failure by searching the exception's full ToString text, which
            ' includes message and stack trace, for the in-use phrase. Any other failure,
            ' including a dialog or printer error, becomes INVALID.
            If ex.ToString.Contains("because it Is being used by another process") Then
                Return "FILE IN USE"
            End If
            Return "INVALID"
        End Try
    End Function


    ''' <summary>
    ''' The column builders run from PrepareReports only while _tablesInitialized is False. Because
    ''' Columns.Add throws on a repeated name, each may run once per table instance.
    ''' </summary>
    Private Sub CreateKoTParticularsTable()
        _kotParticularTable.Columns.Add("ItemSerialNo", GetType(String))
        _kotParticularTable.Columns.Add("ItemName", GetType(String))
        _kotParticularTable.Columns.Add("Qty", GetType(String))
    End Sub

    ''' <summary>
    ''' Every kitchen-order column is a string, including TranDate, so any date is stored as text.
    ''' </summary>
    Private Sub CreateKoTMainTable()
        _kotMainTable.Columns.Add("Id", GetType(String))
        _kotMainTable.Columns.Add("KitchenName", GetType(String))
        _kotMainTable.Columns.Add("KotNo", GetType(String))
        _kotMainTable.Columns.Add("TokenNo", GetType(String))
        _kotMainTable.Columns.Add("CustomerName", GetType(String))
        _kotMainTable.Columns.Add("ContactNo", GetType(String))
        _kotMainTable.Columns.Add("TableNo", GetType(String))
        _kotMainTable.Columns.Add("ServedBy", GetType(String))
        _kotMainTable.Columns.Add("TranDate", GetType(String))
        _kotMainTable.Columns.Add("KoTType", GetType(String))
        _kotMainTable.Columns.Add("Notes", GetType(String))
    End Sub
    ''' <summary>
    ''' Amount and the three tax columns are Decimal, so rows must supply numeric values or DBNull
    ''' there. Assigning non-numeric text throws.
    ''' </summary>
    Private Sub CreateGSTColumn()
        _gstSummaryTable.Columns.Add("HSN", GetType(String))
        _gstSummaryTable.Columns.Add("GSTRate", GetType(String))
        _gstSummaryTable.Columns.Add("Amount", GetType(Decimal))
        _gstSummaryTable.Columns.Add("CGSTAmt", GetType(Decimal))
        _gstSummaryTable.Columns.Add("SGSTAmt", GetType(Decimal))
        _gstSummaryTable.Columns.Add("IGSTAmt", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Same two-column shape as _subTotalsTable, so either can serve a layout's SubTotals dataset.
    ''' </summary>
    Private Sub CreateSumColumn()
        _totalSummaryTable.Columns.Add("TotalName", GetType(String))
        _totalSummaryTable.Columns.Add("TotalAmount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Column names match the TmpDocumentSetup fields that SaveDocumentSetup writes.
    ''' </summary>
    Private Sub SetupTable()
        _companySetupTable.Columns.Add("CompanyName", GetType(String))
        _companySetupTable.Columns.Add("Address", GetType(String))
        _companySetupTable.Columns.Add("Terms", GetType(String))
        _companySetupTable.Columns.Add("FooterNote", GetType(String))
        _companySetupTable.Columns.Add("GSTIN", GetType(String))
        _companySetupTable.Columns.Add("WatermarkText", GetType(String))
    End Sub

    Private Sub SubTotalsTable()
        _subTotalsTable.Columns.Add("TotalName", GetType(String))
        _subTotalsTable.Columns.Add("TotalAmount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Amount, SalePrice and MRP are Decimal, while Qty, Discount and the rates are text. Rows must
    ''' give those three columns numbers or DBNull, since a non-numeric string there throws.
    ''' </summary>
    Private Sub CreateParticularsTable()
        _particularsTable.Columns.Add("ItemSerialNo", GetType(String))
        _particularsTable.Columns.Add("ItemName", GetType(String))
        _particularsTable.Columns.Add("Amount", GetType(Decimal))
        _particularsTable.Columns.Add("CGSTRate", GetType(String))
        _particularsTable.Columns.Add("SGSTRate", GetType(String))
        _particularsTable.Columns.Add("IGSTRate", GetType(String))
        _particularsTable.Columns.Add("Qty", GetType(String))
        _particularsTable.Columns.Add("Unit", GetType(String))
        _particularsTable.Columns.Add("SalePrice", GetType(Decimal))
        _particularsTable.Columns.Add("Discount", GetType(String))
        _particularsTable.Columns.Add("HSN", GetType(String))
        _particularsTable.Columns.Add("Description", GetType(String))
        _particularsTable.Columns.Add("MRP", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Replaces AppSettingsTable with a new table holding every PoSSettings row and column. The
    ''' adapter opens the fresh connection for Fill and closes it again.
    ''' </summary>
    Friend Sub LoadPosSettings()
        Dim Str As String = "Select * from PoSSettings"

        Using conx As New SqlCeConnection(ConStr)
            Using cmd As New SqlCeCommand(Str, conx)
                Using da As New SqlCeDataAdapter(cmd)
                    ' A new table is created before Fill because filling an existing keyless table
                    ' appends rows, which would duplicate settings on a reload.
                    AppSettingsTable = New DataTable
                    da.Fill(AppSettingsTable)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Same pattern for Logo and Signature. Because _logoSignatureTable is replaced, only reports
    ''' bound after this call see the new object.
    ''' </summary>
    Friend Sub LoadCompanyLogo()
        Dim Str As String = "Select Logo, Signature from CompanySetup"

        Using conx As New SqlCeConnection(ConStr)
            Using cmd As New SqlCeCommand(Str, conx)
                Using da As New SqlCeDataAdapter(cmd)
                    _logoSignatureTable = New DataTable
                    da.Fill(_logoSignatureTable)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The first call, while _tablesInitialized is False, defines columns and loads settings and
    ''' logo. Every call then reloads TmpDocuments, binds sources, assigns layouts and sets
    ''' parameters. Finally it renders each A4, A5, delivery-note and standard POS report once and
    ''' discards the output.
    ''' </summary>
    Friend Sub PrepareReports()
        ' These setup steps sit outside the Try, so a duplicate column or a database error here
        ' reaches the caller.
        If _tablesInitialized = False Then
            CreateParticularsTable()
            SubTotalsTable()
            SetupTable()
            LoadPosSettings()
            LoadCompanyLogo()
            CreateGSTColumn()
            CreateSumColumn()
            CreateKoTParticularsTable()
            CreateKoTMainTable()
        End If


        ' TmpDocuments is read before binding so that MainData gets the current document. Moving
        ' this after the binding would leave the reports on the old table object.
        Dim Str As String = "Select * from TmpDocuments"

        Using conx As New SqlCeConnection(ConStr)
            Using cmd As New SqlCeCommand(Str, conx)
                Using da As New SqlCeDataAdapter(cmd)
                    ' A fresh table each call keeps Fill from appending to rows left by an earlier
                    ' document.
                    MainTable = New DataTable
                    da.Fill(MainTable)
                End Using
            End Using
        End Using

        ' Any exception in this block is discarded and skips every later step. A failure partway
        ' through leaves the remaining reports without sources, layout or parameters.
        Try
            ' Source names such as Particulars, PoSSettings, SubTotals, MainData, Setup and
            ' DataSet1 must match the dataset names declared in each layout. Renaming either side
            ' breaks rendering.
            Rpta4ClassicReport.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4ClassicReport.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta4ClassicReport.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Rpta4ClassicReport.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4ClassicReport.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4ClassicReport.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))

            Rpta4Classic2Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4Classic2Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta4Classic2Report.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Rpta4Classic2Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4Classic2Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4Classic2Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))

            Rpta4Classic3Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4Classic3Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta4Classic3Report.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Rpta4Classic3Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4Classic3Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4Classic3Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))

            Rpta4Web1Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4Web1Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta4Web1Report.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Rpta4Web1Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4Web1Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4Web1Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))

            Rpta4Web2Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4Web2Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta4Web2Report.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Rpta4Web2Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4Web2Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4Web2Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))

            Rpta4Web3Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4Web3Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            ' Web3 binds _totalSummaryTable as SubTotals and adds GSTSummary. Web4, Web5, Web7,
            ' Pro1, Pro2 and the delivery note follow the same pattern.
            Rpta4Web3Report.DataSources.Add(New ReportDataSource("SubTotals", _totalSummaryTable))
            Rpta4Web3Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4Web3Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4Web3Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))
            Rpta4Web3Report.DataSources.Add(New ReportDataSource("GSTSummary", _gstSummaryTable))

            Rpta4Web4Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4Web4Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta4Web4Report.DataSources.Add(New ReportDataSource("SubTotals", _totalSummaryTable))
            Rpta4Web4Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4Web4Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4Web4Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))
            Rpta4Web4Report.DataSources.Add(New ReportDataSource("GSTSummary", _gstSummaryTable))

            Rpta4Web5Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4Web5Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta4Web5Report.DataSources.Add(New ReportDataSource("SubTotals", _totalSummaryTable))
            Rpta4Web5Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4Web5Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4Web5Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))
            Rpta4Web5Report.DataSources.Add(New ReportDataSource("GSTSummary", _gstSummaryTable))

            Rpta4Web6Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4Web6Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta4Web6Report.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Rpta4Web6Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4Web6Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4Web6Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))

            Rpta4Web7Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4Web7Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta4Web7Report.DataSources.Add(New ReportDataSource("SubTotals", _totalSummaryTable))
            Rpta4Web7Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4Web7Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4Web7Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))
            Rpta4Web7Report.DataSources.Add(New ReportDataSource("GSTSummary", _gstSummaryTable))

            Rpta4Pro1Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4Pro1Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta4Pro1Report.DataSources.Add(New ReportDataSource("SubTotals", _totalSummaryTable))
            Rpta4Pro1Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4Pro1Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4Pro1Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))
            Rpta4Pro1Report.DataSources.Add(New ReportDataSource("GSTSummary", _gstSummaryTable))

            Rpta4Pro2Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta4Pro2Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta4Pro2Report.DataSources.Add(New ReportDataSource("SubTotals", _totalSummaryTable))
            Rpta4Pro2Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta4Pro2Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta4Pro2Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))
            Rpta4Pro2Report.DataSources.Add(New ReportDataSource("GSTSummary", _gstSummaryTable))

            DeliveryNoteReport.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            DeliveryNoteReport.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            DeliveryNoteReport.DataSources.Add(New ReportDataSource("SubTotals", _totalSummaryTable))
            DeliveryNoteReport.DataSources.Add(New ReportDataSource("MainData", MainTable))
            DeliveryNoteReport.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            DeliveryNoteReport.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))
            DeliveryNoteReport.DataSources.Add(New ReportDataSource("GSTSummary", _gstSummaryTable))

            Rpta5ClassicReport.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta5ClassicReport.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta5ClassicReport.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Rpta5ClassicReport.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta5ClassicReport.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta5ClassicReport.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))

            Rpta5Classic2Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta5Classic2Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta5Classic2Report.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Rpta5Classic2Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta5Classic2Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta5Classic2Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))

            Rpta5Classic3Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta5Classic3Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta5Classic3Report.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Rpta5Classic3Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta5Classic3Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta5Classic3Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))

            Rpta5Classic4Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta5Classic4Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta5Classic4Report.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Rpta5Classic4Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta5Classic4Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta5Classic4Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))

            Rpta5Classic5Report.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Rpta5Classic5Report.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Rpta5Classic5Report.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Rpta5Classic5Report.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Rpta5Classic5Report.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Rpta5Classic5Report.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))

            ' The POS layouts keep _subTotalsTable as SubTotals yet also receive GSTSummary.
            Pos58mmReport.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Pos58mmReport.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Pos58mmReport.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Pos58mmReport.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Pos58mmReport.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Pos58mmReport.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))
            Pos58mmReport.DataSources.Add(New ReportDataSource("GSTSummary", _gstSummaryTable))

            Pos72mmReport.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            Pos72mmReport.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            Pos72mmReport.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            Pos72mmReport.DataSources.Add(New ReportDataSource("MainData", MainTable))
            Pos72mmReport.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            Pos72mmReport.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))
            Pos72mmReport.DataSources.Add(New ReportDataSource("GSTSummary", _gstSummaryTable))

            RestroPos72mmReport.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            RestroPos72mmReport.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            RestroPos72mmReport.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            RestroPos72mmReport.DataSources.Add(New ReportDataSource("MainData", MainTable))
            RestroPos72mmReport.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            RestroPos72mmReport.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))
            RestroPos72mmReport.DataSources.Add(New ReportDataSource("GSTSummary", _gstSummaryTable))

            RestroPos58mmReport.DataSources.Add(New ReportDataSource("Particulars", _particularsTable))
            RestroPos58mmReport.DataSources.Add(New ReportDataSource("PoSSettings", AppSettingsTable))
            RestroPos58mmReport.DataSources.Add(New ReportDataSource("SubTotals", _subTotalsTable))
            RestroPos58mmReport.DataSources.Add(New ReportDataSource("MainData", MainTable))
            RestroPos58mmReport.DataSources.Add(New ReportDataSource("Setup", _companySetupTable))
            RestroPos58mmReport.DataSources.Add(New ReportDataSource("DataSet1", _logoSignatureTable))
            RestroPos58mmReport.DataSources.Add(New ReportDataSource("GSTSummary", _gstSummaryTable))

            ' Kitchen-order reports use only the two KoT tables and get no parameters here.
            RestroKot58mmReport.DataSources.Add(New ReportDataSource("KoTMain", _kotMainTable))
            RestroKot58mmReport.DataSources.Add(New ReportDataSource("KoTParticular", _kotParticularTable))

            RestroKot72mmReport.DataSources.Add(New ReportDataSource("KoTMain", _kotMainTable))
            RestroKot72mmReport.DataSources.Add(New ReportDataSource("KoTParticular", _kotParticularTable))

            ' A True value picks the qr layouts for the A4 classic and web, A5 and standard POS
            ' reports. Pro1, Pro2 and the delivery note name the same resource in both branches.
            If _useQrLayout = True Then
                Rpta4ClassicReport.ReportEmbeddedResource = "ZalvoVia.rpta4classicqr.rdlc"
                Rpta4Classic2Report.ReportEmbeddedResource = "ZalvoVia.rpta4classic2qr.rdlc"
                Rpta4Classic3Report.ReportEmbeddedResource = "ZalvoVia.rpta4classic3qr.rdlc"
                Rpta4Web1Report.ReportEmbeddedResource = "ZalvoVia.rpta4web1qr.rdlc"
                Rpta4Web2Report.ReportEmbeddedResource = "ZalvoVia.rpta4web2qr.rdlc"
                Rpta4Web3Report.ReportEmbeddedResource = "ZalvoVia.rpta4web3qr.rdlc"
                Rpta4Web4Report.ReportEmbeddedResource = "ZalvoVia.rpta4web4qr.rdlc"
                Rpta4Web5Report.ReportEmbeddedResource = "ZalvoVia.rpta4web5qr.rdlc"
                Rpta4Web6Report.ReportEmbeddedResource = "ZalvoVia.rpta4web6qr.rdlc"
                Rpta4Web7Report.ReportEmbeddedResource = "ZalvoVia.rpta4web7qr.rdlc"
                Rpta4Pro1Report.ReportEmbeddedResource = "ZalvoVia.rpta4pro1.rdlc"
                Rpta4Pro2Report.ReportEmbeddedResource = "ZalvoVia.rpta4pro2.rdlc"
                DeliveryNoteReport.ReportEmbeddedResource = "ZalvoVia.rpta4deliverynote.rdlc"
                Rpta5ClassicReport.ReportEmbeddedResource = "ZalvoVia.rpta5classicqr.rdlc"
                Rpta5Classic2Report.ReportEmbeddedResource = "ZalvoVia.rpta5classic2qr.rdlc"
                Rpta5Classic3Report.ReportEmbeddedResource = "ZalvoVia.rpta5classic3qr.rdlc"
                Rpta5Classic4Report.ReportEmbeddedResource = "ZalvoVia.rpta5classic4qr.rdlc"
                Rpta5Classic5Report.ReportEmbeddedResource = "ZalvoVia.rpta5classic5qr.rdlc"
                Pos58mmReport.ReportEmbeddedResource = "ZalvoVia.rptpos58mmstyle1qr.rdlc"
                Pos72mmReport.ReportEmbeddedResource = "ZalvoVia.rptpos72mmstyle1qr.rdlc"
            Else
                Rpta4ClassicReport.ReportEmbeddedResource = "ZalvoVia.rpta4classic.rdlc"
                Rpta4Classic2Report.ReportEmbeddedResource = "ZalvoVia.rpta4classic2.rdlc"
                Rpta4Classic3Report.ReportEmbeddedResource = "ZalvoVia.rpta4classic3.rdlc"
                Rpta4Web1Report.ReportEmbeddedResource = "ZalvoVia.rpta4web1.rdlc"
                Rpta4Web2Report.ReportEmbeddedResource = "ZalvoVia.rpta4web2.rdlc"
                Rpta4Web3Report.ReportEmbeddedResource = "ZalvoVia.rpta4web3.rdlc"
                Rpta4Web4Report.ReportEmbeddedResource = "ZalvoVia.rpta4web4.rdlc"
                Rpta4Web5Report.ReportEmbeddedResource = "ZalvoVia.rpta4web5.rdlc"
                Rpta4Web6Report.ReportEmbeddedResource = "ZalvoVia.rpta4web6.rdlc"
                Rpta4Web7Report.ReportEmbeddedResource = "ZalvoVia.rpta4web7.rdlc"
                Rpta4Pro1Report.ReportEmbeddedResource = "ZalvoVia.rpta4pro1.rdlc"
                Rpta4Pro2Report.ReportEmbeddedResource = "ZalvoVia.rpta4pro2.rdlc"
                DeliveryNoteReport.ReportEmbeddedResource = "ZalvoVia.rpta4deliverynote.rdlc"
                Rpta5ClassicReport.ReportEmbeddedResource = "ZalvoVia.rpta5classic.rdlc"
                Rpta5Classic2Report.ReportEmbeddedResource = "ZalvoVia.rpta5classic2.rdlc"
                Rpta5Classic3Report.ReportEmbeddedResource = "ZalvoVia.rpta5classic3.rdlc"
                Rpta5Classic4Report.ReportEmbeddedResource = "ZalvoVia.rpta5classic4.rdlc"
                Rpta5Classic5Report.ReportEmbeddedResource = "ZalvoVia.rpta5classic5.rdlc"
                Pos58mmReport.ReportEmbeddedResource = "ZalvoVia.rptpos58mmstyle1.rdlc"
                Pos72mmReport.ReportEmbeddedResource = "ZalvoVia.rptpos72mmstyle1.rdlc"
            End If
            ' Restaurant POS and kitchen-order layouts are set the same way whatever _useQrLayout
            ' holds.
            RestroPos72mmReport.ReportEmbeddedResource = "ZalvoVia.rptrestropos72mmstyle1.rdlc"
            RestroPos58mmReport.ReportEmbeddedResource = "ZalvoVia.rptrestropos58mmstyle1.rdlc"
            RestroKot58mmReport.ReportEmbeddedResource = "ZalvoVia.rptrestrokot58mmstyle1.rdlc"
            RestroKot72mmReport.ReportEmbeddedResource = "ZalvoVia.rptrestrokot72mmstyle1.rdlc"

            ' Layouts must be assigned before this point, because SetParameters checks each name
            ' against the loaded definition. A name the layout lacks throws and, inside this Try,
            ' stops everything after it.
            Dim ShowBranding As New ReportParameter("ShowBranding", CStr(Defaults.UseBoldFont))
            Dim Signatory As New ReportParameter("Signatory", Defaults.LicenseKey)
            Dim PrintType As New ReportParameter("PrintType", String.Empty)
            Dim GridType As New ReportParameter("GridType", "BASIC")
            ' Boolean arguments reach the report as the strings "True" or "False", because report
            ' parameter values are text.
            Dim PrintAcknowledgement As New ReportParameter("PrintAcknowledgement", False)
            Dim T_GSTSum As New ReportParameter("GSTSummary", "NONE")
            Dim T_Terms As New ReportParameter("TermsTag", Defaults.DeliveryTermsLabel)
            Dim ShowUser As New ReportParameter("ShowUser", False)
            Dim ShowTime As New ReportParameter("ShowTime", False)
            Dim ShowTitle As New ReportParameter("ShowTitle", True)
            Dim ShowClientInfo As New ReportParameter("ShowClientInfo", True)

            Dim Discount As New ReportParameter("Discount", "")
            Dim LedgerBalance As New ReportParameter("LedgerBalance", "")

            ' The three sets are used as follows. pr carries six parameters for the A4 classic,
            ' web 1, 2 and 6, and A5 layouts. pr1 adds GSTSummary for the A4 layouts bound to
            ' _gstSummaryTable. pr2 holds the display toggles, Discount and LedgerBalance for the
            ' four POS layouts.
            Dim pr As ReportParameter() = New ReportParameter() {ShowBranding, Signatory, PrintType, GridType, PrintAcknowledgement, T_Terms}
            Dim pr1 As ReportParameter() = New ReportParameter() {ShowBranding, Signatory, PrintType, GridType, PrintAcknowledgement, T_GSTSum, T_Terms}
            ' These defaults hide user and time, show title and client info, and leave Discount
            ' and LedgerBalance blank.
            Dim pr2 As ReportParameter() = New ReportParameter() {ShowBranding, ShowTitle, ShowUser, ShowTime, ShowClientInfo, GridType, Discount, T_GSTSum, LedgerBalance}
            Rpta4ClassicReport.SetParameters(pr)
            Rpta4Classic2Report.SetParameters(pr)
            Rpta4Classic3Report.SetParameters(pr)
            Rpta4Web1Report.SetParameters(pr)
            Rpta4Web2Report.SetParameters(pr)
            Rpta4Web3Report.SetParameters(pr1)
            Rpta4Web4Report.SetParameters(pr1)
            Rpta4Web5Report.SetParameters(pr1)
            Rpta4Web6Report.SetParameters(pr)
            Rpta4Web7Report.SetParameters(pr1)
            DeliveryNoteReport.SetParameters(pr1)
            Rpta4Pro1Report.SetParameters(pr1)
            Rpta4Pro2Report.SetParameters(pr1)
            Rpta5ClassicReport.SetParameters(pr)
            Rpta5Classic2Report.SetParameters(pr)
            Rpta5Classic3Report.SetParameters(pr)
            Rpta5Classic4Report.SetParameters(pr)
            Rpta5Classic5Report.SetParameters(pr)
            Pos58mmReport.SetParameters(pr2)
            Pos72mmReport.SetParameters(pr2)
            RestroPos58mmReport.SetParameters(pr2)
            RestroPos72mmReport.SetParameters(pr2)

            ' The returned bytes are dropped, so each prepared report is simply rendered once with
            ' its current data. The restaurant and kitchen-order reports are not rendered here.
            Rpta4ClassicReport.Render("PDF")
            Rpta4Classic2Report.Render("PDF")
            Rpta4Classic3Report.Render("PDF")
            Rpta4Web1Report.Render("PDF")
            Rpta4Web2Report.Render("PDF")
            Rpta4Web3Report.Render("PDF")
            Rpta4Web4Report.Render("PDF")
            Rpta4Web5Report.Render("PDF")
            Rpta4Web6Report.Render("PDF")
            Rpta4Web7Report.Render("PDF")
            DeliveryNoteReport.Render("PDF")
            Rpta4Pro1Report.Render("PDF")
            Rpta4Pro2Report.Render("PDF")
            Rpta5ClassicReport.Render("PDF")
            Rpta5Classic2Report.Render("PDF")
            Rpta5Classic3Report.Render("PDF")
            Rpta5Classic4Report.Render("PDF")
            Rpta5Classic5Report.Render("PDF")
            Pos58mmReport.Render("PDF")
            Pos72mmReport.Render("PDF")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Collects header text for the printed document and stores it as the only row of
    ''' TmpDocumentSetup. Particulars equal to "Non GST" stops the GSTIN being read. Trans selects
    ''' the DocTermTemplates row and, when it is "Non GST", forces a NULL GSTIN. A ReportDoc
    ''' containing "Classic" folds contact and bank lines into Address and Terms.
    ''' </summary>
    Friend Sub SaveDocumentSetup(Particulars As String, Trans As String, ReportDoc As String)
        Dim CompanyName As String
        Dim GSTIN As String
        Dim CAddress As String
        Dim CPhone As String
        Dim CEmail As String
        Dim BankName As String
        Dim BAccount As String
        Dim BIFSC As String
        Dim Website As String
        Dim WatermarkText As String
        Dim Terms As String
        Dim FooterN As String
        Dim Str As String
        ' Covers both the delete and the insert, so the setup row is swapped in one commit.
        Dim Transact As SqlCeTransaction

        ' Opened once here because every reader and the transaction below reuse this one
        ' connection.
        If Sdf.State = ConnectionState.Closed Then
            Sdf.Open()
        End If

        ' Every field starts empty, so a missing row or a NULL column leaves a blank rather than
        ' Nothing. That keeps the Length checks further down from throwing.
        CompanyName = String.Empty
        CAddress = String.Empty
        CPhone = String.Empty
        CEmail = String.Empty
        Website = String.Empty
        WatermarkText = String.Empty
        GSTIN = String.Empty
        BankName = String.Empty
        BAccount = String.Empty
        BIFSC = String.Empty
        Terms = String.Empty
        FooterN = String.Empty
        ' HeaderPrintSetup is tried first and only its first row is read. RegnNo is taken as is,
        ' without the "GSTIN :" prefix that the CompanySetup paths add.
        Str = "Select GSTCompanyName, GSTAddress, ContactNo, Email, Website, RegnNo from HeaderPrintSetup"
        Dim R1 As SqlCeDataReader = New SqlCeCommand(Str, Sdf).ExecuteReader
        ' An empty HeaderPrintSetup makes this Read return False, which switches to the
        ' CompanySetup fallback.
        If R1.Read Then
            If R1("GSTCompanyName") IsNot DBNull.Value Then
                CompanyName = R1("GSTCompanyName").ToString()
            End If
            If R1("GSTAddress") IsNot DBNull.Value Then
                CAddress = R1("GSTAddress").ToString()
            End If
            If R1("ContactNo") IsNot DBNull.Value Then
                CPhone = R1("ContactNo").ToString()
            End If
            If R1("Email") IsNot DBNull.Value Then
                CEmail = R1("Email").ToString()
            End If
            If R1("Website") IsNot DBNull.Value Then
                Website = R1("Website").ToString()
            End If
            If R1("RegnNo") IsNot DBNull.Value Then
                ' In these branches Particulars, not Trans, decides whether a GSTIN is read.
                If Particulars <> "Non GST" Then
                    GSTIN = R1("RegnNo").ToString()
                End If
            End If
        Else
            ' With no HeaderPrintSetup row, CompanySetup supplies name, address, phone, email and
            ' GSTIN. Website stays empty until the HeaderPrintSetup read further down.
            R1.Close()
            Str = "Select CompanyName, Address, Phone, Email, GSTIN from CompanySetup"
            R1 = New SqlCeCommand(Str, Sdf).ExecuteReader
            If R1.Read Then
                If R1("CompanyName") IsNot DBNull.Value Then
                    CompanyName = R1("CompanyName").ToString()
                End If
                If R1("Address") IsNot DBNull.Value Then
                    CAddress = R1("Address").ToString()
                End If
                If R1("Phone") IsNot DBNull.Value Then
                    CPhone = R1("Phone").ToString()
                End If
                If R1("Email") IsNot DBNull.Value Then
                    CEmail = R1("Email").ToString()
                End If
                If R1("GSTIN") IsNot DBNull.Value Then
                    If Particulars <> "Non GST" Then
                        ' This path puts two spaces after the colon; the later CompanySetup reads
                        ' use one.
                        GSTIN = "GSTIN :  " & R1("GSTIN").ToString()
                    End If
                End If
            End If
        End If
        R1.Close()
        ' Runs after either branch above, so a blank or placeholder company name triggers another
        ' CompanySetup read. Only non-NULL columns overwrite, so a NULL Address there keeps the
        ' earlier address.
        If CompanyName = "" OrElse CompanyName = "company name here ..." Then
            Str = "Select CompanyName, Address, Phone, Email, GSTIN from CompanySetup"
            R1 = New SqlCeCommand(Str, Sdf).ExecuteReader
            If R1.Read Then
                If R1("CompanyName") IsNot DBNull.Value Then
                    CompanyName = R1("CompanyName").ToString()
                End If
                If R1("Address") IsNot DBNull.Value Then
                    CAddress = R1("Address").ToString()
                End If
                If R1("Phone") IsNot DBNull.Value Then
                    CPhone = R1("Phone").ToString()
                End If
                If R1("Email") IsNot DBNull.Value Then
                    CEmail = R1("Email").ToString()
                End If

                If R1("GSTIN") IsNot DBNull.Value Then
                    If Particulars <> "Non GST" Then
                        GSTIN = "GSTIN : " & R1("GSTIN").ToString()
                    End If
                End If
            End If
        End If
        ' Read separately so bank details and website come from HeaderPrintSetup even when the
        ' header fields came from CompanySetup. A non-NULL Website here overwrites the earlier
        ' value.
        Str = "Select Website, BankName, BankAc, IFSCCode from HeaderPrintSetup"
        R1 = New SqlCeCommand(Str, Sdf).ExecuteReader
        If R1.Read Then
            If R1("Website") IsNot DBNull.Value Then
                Website = R1("Website").ToString()
            End If

            If R1("BankName") IsNot DBNull.Value Then
                BankName = R1("BankName").ToString()
            End If

            If R1("BankAc") IsNot DBNull.Value Then
                BAccount = R1("BankAc").ToString()
            End If

            If R1("IFSCCode") IsNot DBNull.Value Then
                BIFSC = R1("IFSCCode").ToString()
            End If
        End If
        R1.Close()

        ' Only the first AppSettings row is read; NULL leaves the watermark empty.
        Str = "Select WatermarkText from AppSettings"
        R1 = New SqlCeCommand(Str, Sdf).ExecuteReader
        If R1.Read Then
            If R1("WatermarkText") IsNot DBNull.Value Then
                WatermarkText = R1("WatermarkText").ToString()
            End If
        End If
        R1.Close()

        ' A last attempt when both earlier sources left GSTIN empty, still subject to the
        ' Particulars check.
        If GSTIN = String.Empty Then
            Str = "Select GSTIN from CompanySetup"
            R1 = New SqlCeCommand(Str, Sdf).ExecuteReader
            If R1.Read Then
                If R1("GSTIN") IsNot DBNull.Value Then
                    If Particulars <> "Non GST" Then
                        GSTIN = "GSTIN : " & R1("GSTIN").ToString()
                    End If
                End If
            End If
            R1.Close()
        End If

        ' The lookup is keyed by Trans, so each document type can carry its own terms. With no
        ' matching row, Terms and FooterN stay empty. The fixed footer text applies only when a
        ' row exists but its FooterNote is NULL.
        Str = "Select Terms, FooterNote from DocTermTemplates where DocumentType = @Type"
        Dim cmdTerms As New SqlCeCommand(Str, Sdf)
        cmdTerms.Parameters.AddWithValue("Type", Trans)
        R1 = cmdTerms.ExecuteReader
        If R1.Read Then
            If R1("Terms") IsNot DBNull.Value Then
                Terms = R1("Terms").ToString
            End If

            If R1("FooterNote") IsNot DBNull.Value Then
                FooterN = R1("FooterNote").ToString
            Else
                FooterN = "This is a computer generated document. No signature is required"
            End If
        End If
        R1.Close()

        ' String.Contains is case-sensitive, so only ReportDoc values with "Classic" in that
        ' casing get the combined address and bank lines.
        If ReportDoc.Contains("Classic") Then
            ' Each line is appended after a newline only when something already precedes it. For
            ' example, address "A", phone "P", no email and website "W" give three lines: "A",
            ' "Contact : P" and "Website : W". With no address, the first line is "Contact : P".
            If CPhone.Length > 0 Then
                If CAddress.Length > 0 Then
                    CAddress = CAddress & Environment.NewLine & "Contact : " & CPhone
                Else
                    CAddress = "Contact : " & CPhone
                End If
            End If
            If CEmail.Length > 0 Then
                If CAddress.Length > 0 Then
                    CAddress = CAddress & Environment.NewLine & "Email : " & CEmail
                Else
                    CAddress = "Email : " & CEmail
                End If
            End If
            If Website.Length > 0 Then
                If CAddress.Length > 0 Then
                    CAddress = CAddress & Environment.NewLine & "Website : " & Website
                Else
                    CAddress = "Website : " & Website
                End If
            End If
            ' Bank lines go into Terms. A blank line and a heading come first, but only when a
            ' bank name exists. The account and branch lines are appended on their own even
            ' without it.
            If BankName.Length > 0 Then
                Terms = Terms & Environment.NewLine & Environment.NewLine & "Bank Details -" & Environment.NewLine & "Bank Name     : " & BankName
            End If
            If BAccount.Length > 0 Then
                Terms = Terms & Environment.NewLine & "Account No.    : " & BAccount
            End If
            If BIFSC.Length > 0 Then
                Terms = Terms & Environment.NewLine & "Branch & IFSC : " & BIFSC
            End If
        End If
        ' Trans equal to "Non GST" drops the first 15 characters. For example, a 20-character
        ' value keeps its last 5, and any value shorter than 15 becomes empty.
        If Trans = "Non GST" Then
            If GSTIN.Length >= 15 Then
                GSTIN = GSTIN.Remove(0, 15)
            Else
                GSTIN = ""
            End If
        End If

        Str = String.Empty
        ' Begins on the already open Sdf. Both commands below are enlisted through their
        ' Transaction property.
        Transact = Sdf.BeginTransaction
        Str = String.Empty
        ' Clears every previous row so that the insert leaves exactly one setup row.
        Str &= "DELETE FROM TmpDocumentSetup"
        Using cmd2 As New SqlCeCommand()
            With cmd2
                .Transaction = Transact
                .Connection = Sdf
                .CommandType = CommandType.Text
                .CommandText = Str
            End With
            Try
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                ' On failure the transaction is rolled back and the connection closed. The nested
                ' Try keeps a rollback error from stopping the close.
                Try
                    Transact.Rollback()
                Catch ex1 As Exception
                End Try
                If Sdf.State = ConnectionState.Open Then
                    Sdf.Close()
                End If
            End Try
        End Using

        Str = String.Empty
        Str &= "INSERT INTO TmpDocumentSetup (CompanyName, Address, Terms, FooterNote, GSTIN, WatermarkText) "
        Str &= "VALUES (@CompanyName, @Address, @Terms, @FooterNote, @GSTIN, @WatermarkText)"

        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = Transact
                .Connection = Sdf
                .CommandType = CommandType.Text
                .CommandText = Str
                .Parameters.AddWithValue("@CompanyName", CompanyName)
                .Parameters.AddWithValue("@Address", CAddress)
                .Parameters.AddWithValue("@Terms", Terms)
                .Parameters.AddWithValue("@FooterNote", FooterN)
                ' NULL is stored for a Non GST Trans or an empty GSTIN, so the column never holds
                ' an empty string.
                If Trans = "Non GST" Then
                    .Parameters.AddWithValue("@GSTIN", DBNull.Value)
                Else
                    If GSTIN = "" Then
                        .Parameters.AddWithValue("@GSTIN", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@GSTIN", GSTIN)
                    End If
                End If
                .Parameters.AddWithValue("@WatermarkText", WatermarkText)
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    Transact.Rollback()
                Catch ex1 As Exception
                End Try
                If Sdf.State = ConnectionState.Open Then
                    Sdf.Close()
                End If
            End Try
        End Using

        ' Immediate mode flushes the commit to the database file before returning. Sdf is then
        ' closed, so the next call reopens it.
        Transact.Commit(CommitMode.Immediate)
        Sdf.Close()
    End Sub
End Module
