' Shows the e-way bill or e-invoice PDF for one linked invoice in a DevExpress PDF viewer, and
' lets the user print it, save it to disk or attach it to an email. The caller sets _documentType
' and _documentLinkId before showing the form. On Shown, the type picks the title and starts
' BackgroundWorker1, or closes the form for any other type. The worker reads the register row,
' takes the PDF bytes from the local file cache or downloads them, and keeps them in bArr and ms.
' On completion the viewer loads ms and the print, export and email buttons are enabled, and all
' three work from that loaded data.
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Imports DevExpress.Pdf
Imports DevExpress.XtraPdfViewer
Imports System.Drawing.Printing
Imports System.Net

Public Class PdfPrintExportForm
    ''' <summary>
    ''' The connection is created with the form and is opened and closed only inside the worker's
    ''' DoWork branches.
    ''' </summary>
    Dim SqlCon As String = BillingData.GetConnectionString()
    Dim con As New SqlServerCe.SqlCeConnection(SqlCon)
    ''' <summary>
    ''' Set when the user closes the form while the worker is busy, so that RunWorkerCompleted
    ''' closes the form once the work has ended.
    ''' </summary>
    Dim stopMe As Boolean = False
    ''' <summary>
    ''' Must be "EWay Bill" or "EInvoice" to match the Select Case branches; any other value closes
    ''' the form as soon as it is shown.
    ''' </summary>
    Friend _documentType As String = String.Empty
    Friend _documentLinkId As String = String.Empty


    Dim lcReport As New Microsoft.Reporting.WinForms.LocalReport()
    Dim dt As New DataTable
    Dim pdfname As String = String.Empty
    ''' <summary>
    ''' Holds the bill number or acknowledgement number read from the register; it is the default
    ''' save name and the email attachment name, and the email path does nothing while it is empty.
    ''' </summary>
    Dim pdfRegname As String = String.Empty

    ''' <summary>
    ''' Raw PDF bytes fetched by the worker; export and email write this array out as is.
    ''' </summary>
    Dim bArr As Byte() = Nothing
    ''' <summary>
    ''' Replaced by a stream over bArr after a successful fetch, and handed to the viewer in
    ''' RunWorkerCompleted.
    ''' </summary>
    Dim ms As New MemoryStream
    Dim printername As String = String.Empty
    Dim maxinternetalloted As String = String.Empty

    ''' <summary>
    ''' True only after bytes were read or downloaded; RunWorkerCompleted uses it to choose between
    ''' showing the viewer and closing the form.
    ''' </summary>
    Dim isData As Boolean


    Private Sub PdfPrintExportForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        PdfViewer1.ZoomMode = PdfZoomMode.Custom
        ' 85 is the same factor that trackbar step 5 gives.
        PdfViewer1.ZoomFactor = 85

        ShowPrintersAvailable()
    End Sub

    ''' <summary>
    ''' The fetch starts from Shown rather than Load, so the form and the loading image are already
    ''' on screen while the worker runs.
    ''' </summary>
    Private Sub PdfPrintExportForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ImageLoading.Visible = True
        Select Case _documentType
            Case "EWay Bill"
                Me.Text = "E-Way Bill - Print / Export / Email"
                FillData_RunBGworker()
            Case "EInvoice"
                Me.Text = "E-Invoice - Print / Export / Email"
                FillData_RunBGworker()
            Case Else
                Me.Close()
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Binds the printer combo to the "Printers" column of BillingData.PrinterTable, loading that
    ''' table first when BillingData is not ready. It preselects DashboardForm.InvoicePrinterName
    ''' when that is set, otherwise the first entry if the list has any.
    ''' </summary>
    Private Sub ShowPrintersAvailable()

        If BillingData.IsReady Then

            CmbPrinter.ValueMember = "Printers"
            CmbPrinter.DisplayMember = "Printers"
            CmbPrinter.DataSource = BillingData.PrinterTable
            If DashboardForm.InvoicePrinterName = String.Empty Then
                If CmbPrinter.Items.Count > 0 Then CmbPrinter.SelectedIndex = 0
            Else
                CmbPrinter.SelectedValue = DashboardForm.InvoicePrinterName
            End If

        Else
            BillingData.LoadPrinters()
            CmbPrinter.ValueMember = "Printers"
            CmbPrinter.DisplayMember = "Printers"
            CmbPrinter.DataSource = BillingData.PrinterTable
            If DashboardForm.InvoicePrinterName = String.Empty Then
                If CmbPrinter.Items.Count > 0 Then CmbPrinter.SelectedIndex = 0
            Else
                CmbPrinter.SelectedValue = DashboardForm.InvoicePrinterName
            End If

        End If


    End Sub

    Private Sub TrackBarZoom_Scroll(sender As Object, e As EventArgs) Handles TrackBarZoom.Scroll
        ' Steps 0 to 9 map to 60 to 105 in steps of 5, and step 10 jumps to 115. For example,
        ' value 7 gives 95, and any other value leaves the zoom unchanged.
        Select Case TrackBarZoom.Value
            Case 0
                PdfViewer1.ZoomFactor = 60
            Case 1
                PdfViewer1.ZoomFactor = 65
            Case 2
                PdfViewer1.ZoomFactor = 70
            Case 3
                PdfViewer1.ZoomFactor = 75
            Case 4
                PdfViewer1.ZoomFactor = 80
            Case 5
                PdfViewer1.ZoomFactor = 85
            Case 6
                PdfViewer1.ZoomFactor = 90
            Case 7
                PdfViewer1.ZoomFactor = 95
            Case 8
                PdfViewer1.ZoomFactor = 100
            Case 9
                PdfViewer1.ZoomFactor = 105
            Case 10
                PdfViewer1.ZoomFactor = 115
            Case Else
        End Select

    End Sub

    Private Sub PdfPrintExportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While the worker runs, the close is cancelled and the form disabled. When the work ends,
        ' RunWorkerCompleted sees stopMe and calls Close again, and that call passes this check
        ' because the worker is no longer busy.
        If BackgroundWorker1.IsBusy Then
            stopMe = True
            If BackgroundWorker1.IsBusy Then
                BackgroundWorker1.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
                Exit Sub
            End If
        End If

        ' Releasing the bytes, the report and the viewer happens only on the close that actually
        ' goes through.
        bArr = Nothing
        lcReport.Dispose()
        PdfViewer1.Dispose()
    End Sub

    Private Sub PdfViewer1_PopupMenuShowing(sender As Object, e As PdfPopupMenuShowingEventArgs) Handles PdfViewer1.PopupMenuShowing
        ' Clearing the item links leaves the viewer without context-menu entries, so printing and
        ' saving go through the form's own buttons.
        e.ItemLinks.Clear()
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        PrintClickBtn()
    End Sub

    ''' <summary>
    ''' Prints the loaded document on the printer chosen in the combo, in portrait, with the copy
    ''' count taken from the numeric box. An empty DashboardForm.PrintScale means actual size.
    ''' Otherwise Val reads the leading number as a custom scale: "90" gives 90.0, and a text with
    ''' no leading number gives 0.
    ''' </summary>
    Private Sub PrintClickBtn()
        Dim printDocument As PrinterSettings = New PrinterSettings()
        printDocument.PrinterName = CStr(CmbPrinter.SelectedValue)
        Dim pdfSettings As PdfPrinterSettings = New PdfPrinterSettings(printDocument)
        pdfSettings.Settings.Copies = Convert.ToInt16(NumericPrintCopies.Value)
        pdfSettings.PageOrientation = PdfPrintPageOrientation.Portrait
        If DashboardForm.PrintScale = String.Empty Then
            pdfSettings.ScaleMode = DevExpress.Pdf.PdfPrintScaleMode.ActualSize
        Else
            pdfSettings.ScaleMode = DevExpress.Pdf.PdfPrintScaleMode.CustomScale
            pdfSettings.Scale = CSng(Val(DashboardForm.PrintScale))
        End If

        PdfViewer1.Print(pdfSettings)
    End Sub

    Private Sub BtnExport_Click(sender As Object, e As EventArgs) Handles BtnExport.Click
        ExportClickBtn()
    End Sub

    ''' <summary>
    ''' Offers pdfRegname as the default file name and writes all of bArr. FileMode.Create
    ''' overwrites an existing file, and any exception, including one with no bytes loaded, shows
    ''' only the generic error message.
    ''' </summary>
    Private Sub ExportClickBtn()
        Try
            Dim openFileDialog As SaveFileDialog = New SaveFileDialog With {
            .FileName = pdfRegname,
            .Filter = "PDF (*.pdf)|*.pdf|All files (*.*)|*.*",
            .FilterIndex = 1
        }
            If openFileDialog.ShowDialog() = DialogResult.OK Then
                Using fls As New FileStream(openFileDialog.FileName, FileMode.Create)
                    fls.Write(bArr, 0, bArr.Length)
                End Using
                MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtnEmail_Click(sender As Object, e As EventArgs) Handles BtnEmail.Click
        EmailClickBtn()
    End Sub

    ''' <summary>
    ''' The licence check comes before the activation check, each with its own message. The
    ''' attachment is prepared only when the email form is not already showing and a document name
    ''' was read.
    ''' </summary>
    Private Sub EmailClickBtn()
        If Not DashboardForm.EmailFeatureAvailable Then
            MessageBox.Show("Email Feature Not Available!!" & Environment.NewLine & Environment.NewLine & "You need to contact vendor to purchase this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not DashboardForm.EmailFeatureActive Then
            MessageBox.Show("Email Feature Not Active!!" & Environment.NewLine & Environment.NewLine & "You need to activate this feature in Email Management.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not SendEmailForm.Visible Then
            If pdfRegname <> String.Empty Then
                Dim temploc As String = String.Empty
                ' The folder is emptied on each send so it holds only the current PDF, and that
                ' folder is what SendEmailForm receives.
                temploc = Path.Combine(Path.GetTempPath, "ZalvoVia")
                If Not System.IO.Directory.Exists(temploc) Then
                    System.IO.Directory.CreateDirectory(temploc)
                Else
                    ' A recursive delete followed by recreation removes attachments left from
                    ' earlier sends.
                    System.IO.Directory.Delete(temploc, True)
                    System.IO.Directory.CreateDirectory(temploc)
                End If
                ' For a name "ABC", the file becomes <temp>\ZalvoVia\ABC.pdf.
                Dim xwinfilepdfpath As String = temploc + "\" + pdfRegname + ".pdf"
                Using fls As New FileStream(xwinfilepdfpath, FileMode.Create)
                    fls.Write(bArr, 0, bArr.Length)
                End Using
                If xwinfilepdfpath <> String.Empty Then
                    ' The recipient is set up before the dialog is shown; it is shown modally with
                    ' this form as owner.
                    SendEmailForm.ShowForRecipient(String.Empty, String.Empty, temploc, pdfRegname, String.Empty, String.Empty, String.Empty)
                    SendEmailForm.ShowDialog(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form; Ctrl+P, Ctrl+X and Ctrl+E run print, export and email. Because
    ''' Modifiers must equal Control exactly, Ctrl+Shift+P and similar combinations are ignored.
    ''' </summary>
    Private Sub PdfPrintExportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            PrintClickBtn()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.X AndAlso e.Modifiers = Keys.Control Then
            ExportClickBtn()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.E AndAlso e.Modifiers = Keys.Control Then
            EmailClickBtn()
            e.Handled = True
        End If
    End Sub

    Private Sub FillData_RunBGworker()
        ' Stops the worker from being started a second time while a fetch is still running.
        If BackgroundWorker1.IsBusy <> True Then
            ImageLoading.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. For an e-way bill it reads the newest "Generated" row (Top 1 by
    ''' highest ID), skipping DBNull columns. A missing row or an empty URL shows a message and
    ''' exits with isData unchanged. A URL is required even when a cached file name exists.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Select Case _documentType
            Case "EWay Bill"
                con.Open()

                Dim command As SqlServerCe.SqlCeCommand
                Dim reader As SqlServerCe.SqlCeDataReader

                Dim sql As String = String.Empty, PdfUrl As String = String.Empty, fn As String = String.Empty

                sql = "Select Top 1 EWayBillNo, EWayBillURL, EWayBillFileName from GSPDocRegister where LinkId = @Id and LinkType = @LinkType and EDocType = @EDocType and Status = 'Generated' order by ID DESC"
                command = New SqlServerCe.SqlCeCommand(sql, con)
                command.Parameters.AddWithValue("Id", _documentLinkId)
                command.Parameters.AddWithValue("LinkType", "INVOICE")
                command.Parameters.AddWithValue("EDocType", "EWAY BILL")
                reader = command.ExecuteReader

                If reader.Read = True Then
                    If reader("EWayBillNo") IsNot DBNull.Value Then
                        pdfRegname = reader("EWayBillNo").ToString
                    End If

                    If reader("EWayBillURL") IsNot DBNull.Value Then
                        PdfUrl = reader("EWayBillURL").ToString
                    End If

                    If reader("EWayBillFileName") IsNot DBNull.Value Then
                        fn = reader("EWayBillFileName").ToString
                    End If
                Else
                    ' The reader and connection are closed before the early exit so the connection
                    ' can be opened again on the next run.
                    reader.Close()
                    con.Close()
                    Dim dr = MessageBox.Show("No Record Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                reader.Close()
                con.Close()

                If PdfUrl = String.Empty Then
                    Dim dr = MessageBox.Show("No Record Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Try
                    If fn = String.Empty Then
                        Using client As WebClient = New WebClient()
                            If PdfUrl.Contains("http") = False Then
                                PdfUrl = "https://" & PdfUrl
                            End If
                            bArr = client.DownloadData(PdfUrl)
                            isData = True
                        End Using
                    Else
                        ' With a file name "ABC", the bytes come from <application folder>\File
                        ' Cache\ABC.pdf.
                        Dim xwinfilepdfpath As String = My.Application.Info.DirectoryPath & "\File Cache" & "\" & fn & ".pdf"
                        bArr = IO.File.ReadAllBytes(xwinfilepdfpath)
                        isData = True
                    End If

                    ms = New System.IO.MemoryStream(bArr)

                Catch ex As Exception
                    ' A failed download or file read leaves isData False, so RunWorkerCompleted
                    ' closes the form after this message.
                    isData = False
                    MessageBox.Show("Something Wrong Happened While Fetching E-Way Bill Data!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            ' Same flow as the e-way bill branch with the e-invoice columns. This query has no
            ' Status filter and no ordering, so the first row the reader returns is used.
            Case "EInvoice"
                con.Open()

                Dim command As SqlServerCe.SqlCeCommand
                Dim reader As SqlServerCe.SqlCeDataReader

                Dim sql As String = String.Empty, PdfUrl As String = String.Empty, fn As String = String.Empty

                sql = "Select EInvAckNo, EInvURL, EInvFileName from GSPDocRegister where LinkId = @Id and LinkType = @LinkType and EDocType = @EDocType"
                command = New SqlServerCe.SqlCeCommand(sql, con)
                command.Parameters.AddWithValue("Id", _documentLinkId)
                command.Parameters.AddWithValue("LinkType", "INVOICE")
                command.Parameters.AddWithValue("EDocType", "EINVOICE")
                reader = command.ExecuteReader
                If reader.Read = True Then
                    If reader("EInvAckNo") IsNot DBNull.Value Then
                        pdfRegname = reader("EInvAckNo").ToString
                    End If

                    If reader("EInvURL") IsNot DBNull.Value Then
                        PdfUrl = reader("EInvURL").ToString
                    End If

                    If reader("EInvFileName") IsNot DBNull.Value Then
                        fn = reader("EInvFileName").ToString
                    End If
                Else
                    reader.Close()
                    con.Close()
                    Dim dr = MessageBox.Show("No Record Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                reader.Close()
                con.Close()

                If PdfUrl = String.Empty Then
                    Dim dr = MessageBox.Show("No Record Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If


                Try
                    If fn = String.Empty Then
                        Using client As WebClient = New WebClient()
                            If PdfUrl.Contains("http") = False Then
                                PdfUrl = "https://" & PdfUrl
                            End If
                            bArr = client.DownloadData(PdfUrl)
                            isData = True
                        End Using
                    Else
                        Dim xwinfilepdfpath As String = My.Application.Info.DirectoryPath & "\File Cache" & "\" & fn & ".pdf"
                        bArr = IO.File.ReadAllBytes(xwinfilepdfpath)
                        isData = True
                    End If

                    ' The stream is built only when the bytes were obtained, because an exception
                    ' above skips this line.
                    ms = New System.IO.MemoryStream(bArr)

                Catch ex As Exception
                    isData = False
                    MessageBox.Show("Something Wrong Happened While Fetching E-Invoice Data!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

        End Select

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns. A pending close request from FormClosing takes
    ''' priority over showing the document, and stopMe is reset afterwards.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        If stopMe = True Then
            Me.Close()
            stopMe = False
        Else
            ' The Boolean is compared with 0, so a False isData closes the form instead of showing
            ' an empty viewer.
            If isData = 0 Then
                Me.Close()
            Else
                PdfViewer1.LoadDocument(ms)
                ImageLoading.Visible = False
                PdfViewer1.Visible = True
                BtnPrint.Enabled = True
                BtnExport.Enabled = True
                BtnEmail.Enabled = True

                ' With focus on the Print button, pressing Enter prints straight away.
                BtnPrint.Focus()
            End If


        End If


    End Sub


End Class
