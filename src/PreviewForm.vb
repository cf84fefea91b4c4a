' Shows barcode pages that were already written as BarcodePage1.pdf, BarcodePage2.pdf and so on in
' a report folder under the temp directory, and lets the user step through, zoom and print them.
' On load the page count is read as text from DashboardForm.DocumentType and that value is then
' cleared. PageNumber holds the count and AddPageNumber the page on screen. Printing loads each
' page file into a separate PdfViewer and sends it to DashboardForm's barcode printer, or to the
' default printer when that name is empty.
Imports System.IO

Imports DevExpress.Pdf
Imports DevExpress.XtraPdfViewer

Imports System.Drawing.Printing

Public Class PreviewForm

    'pagenumber count
    Dim PageNumber As Integer = 1

    ''' <summary>
    ''' One-based index of the page file now shown; it starts at 1 to match the BarcodePage1.pdf
    ''' that loads first.
    ''' </summary>
    Dim AddPageNumber As Integer = 1

    Private Sub frmprintmultibarcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        DocumentViewer.ZoomMode = PdfZoomMode.Custom
        ' 80 is the same factor that trackbar position 5 selects.
        DocumentViewer.ZoomFactor = 80

        ' Clearing DocumentType after reading it keeps a later opening of this form from reusing
        ' the old count. When it is empty, the form stays open with no document and PrintButton is
        ' never enabled here.
        If My.Forms.DashboardForm.DocumentType <> String.Empty Then
            PageNumber = CInt(My.Forms.DashboardForm.DocumentType)
            My.Forms.DashboardForm.DocumentType = String.Empty
        Else
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        loadPdfPreview()
        PrintButton.Enabled = True
    End Sub

    Private Sub loadPdfPreview()
        Try
            Dim tmpFileNamepdf As String = String.Empty

            ' Always opens page one, which is consistent with AddPageNumber starting at 1.
            Dim tempFile As String = IO.Path.Combine(IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia\ReportPrints"), "BarcodePage1.pdf")

            If Not File.Exists(tempFile) Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            DocumentViewer.LoadDocument(tempFile)

        Catch ex As Exception
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        Try
            Dim tmpFileNamepdf As String = String.Empty

            ' The file name uses the index minus one, and the index changes only after that file
            ' loads. If no such file exists, for example BarcodePage0.pdf on page 1, the handler
            ' exits with nothing changed. Any error is silently ignored.
            Dim tempFile As String = IO.Path.Combine(IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia\ReportPrints"), "BarcodePage" & AddPageNumber - 1 & ".pdf")

            If Not File.Exists(tempFile) Then
                Exit Sub
            End If

            DocumentViewer.LoadDocument(tempFile)
            AddPageNumber = AddPageNumber - 1
            If AddPageNumber < 1 Then
                AddPageNumber = 1
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btndown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        Try
            Dim tmpFileNamepdf As String = String.Empty

            ' The file name uses the index plus one; from page 2 of 3 this loads BarcodePage3.pdf.
            ' After a successful load, the index is capped at PageNumber.
            Dim tempFile As String = IO.Path.Combine(IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia\ReportPrints"), "BarcodePage" & AddPageNumber + 1 & ".pdf")

            If Not File.Exists(tempFile) Then
                Exit Sub
            End If

            DocumentViewer.LoadDocument(tempFile)
            AddPageNumber = AddPageNumber + 1
            If AddPageNumber > PageNumber Then
                AddPageNumber = PageNumber
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrackBarZoom_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZoomTrackBar.Scroll
        ' Trackbar positions 0 to 9 map to zoom 55 to 100 in steps of 5, and position 10 jumps to
        ' 110; position 3 gives 70. Any other value leaves the zoom unchanged.
        Select Case ZoomTrackBar.Value
            Case 0
                DocumentViewer.ZoomFactor = 55
            Case 1
                DocumentViewer.ZoomFactor = 60
            Case 2
                DocumentViewer.ZoomFactor = 65
            Case 3
                DocumentViewer.ZoomFactor = 70
            Case 4
                DocumentViewer.ZoomFactor = 75
            Case 5
                DocumentViewer.ZoomFactor = 80
            Case 6
                DocumentViewer.ZoomFactor = 85
            Case 7
                DocumentViewer.ZoomFactor = 90
            Case 8
                DocumentViewer.ZoomFactor = 95
            Case 9
                DocumentViewer.ZoomFactor = 100
            Case 10
                DocumentViewer.ZoomFactor = 110
        End Select
    End Sub

    'print start here
    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click

        ' A separate viewer is used for printing, so the document on screen is not replaced.
        Dim pdfEngine As DevExpress.XtraPdfViewer.PdfViewer = New DevExpress.XtraPdfViewer.PdfViewer()
        Dim lopCount1 As Integer = 1
        Dim filepath As String = String.Empty

        filepath = IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia\ReportPrints")

        Try

            ' Each page file is sent as its own print job. An exception stops the loop at that
            ' page, and earlier pages have already been sent.
            For lopCount1 = 1 To PageNumber
                Dim filename As String = IO.Path.Combine(filepath, "BarcodePage" & lopCount1 & ".pdf")

                pdfEngine.LoadDocument(filename)

                ' Fresh settings start on the system default printer, which is replaced only when
                ' a barcode printer name is set.
                Dim printerserver As New PrinterSettings
                If My.Forms.DashboardForm.BarcodePrinterName <> String.Empty Then
                    printerserver.PrinterName = My.Forms.DashboardForm.BarcodePrinterName
                End If
                Dim printerSource As DevExpress.Pdf.PdfPrinterSettings = New DevExpress.Pdf.PdfPrinterSettings(printerserver)
                printerSource.PageOrientation = DevExpress.Pdf.PdfPrintPageOrientation.Portrait
                printerSource.ScaleMode = PdfPrintScaleMode.Fit

                pdfEngine.ShowPrintStatusDialog = False
                pdfEngine.Print(printerSource)

            Next

        Catch ex As Exception
            ' The message is chosen by a case-insensitive search for "printer" in the full
            ' exception text, stack trace included.
            If ex.ToString.IndexOf("printer", StringComparison.OrdinalIgnoreCase) >= 0 Then
                MessageBox.Show("Something Wrong Happened!! Printer Issues Found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Dim ErrorLogFolder As String = String.Empty
            ErrorLogFolder = IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia\Errors")
            ' An existing folder is deleted and recreated, so only the newest error file remains.
            If Not IO.Directory.Exists(ErrorLogFolder) Then
                IO.Directory.CreateDirectory(ErrorLogFolder)
            Else
                IO.Directory.Delete(ErrorLogFolder, True)
                IO.Directory.CreateDirectory(ErrorLogFolder)
            End If
            ' Tick count in the name gives each log file a distinct name.
            Using sw As StreamWriter = New StreamWriter(ErrorLogFolder & "\error" & Now().Ticks.ToString & ".txt")
                sw.Write(ex.ToString)
            End Using
        End Try
        ' Runs after both success and a caught failure, releasing the print-only viewer.
        pdfEngine.Dispose()

    End Sub
    'print end here

    Private Sub frmprintmultibarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            ' ItemSearchForm gets focus only when this form has an owner; the form closes either
            ' way.
            If Me.Owner IsNot Nothing Then
                My.Forms.ItemSearchForm.Focus()
            End If
            Me.Close()
            e.Handled = True
        End If

        If (e.KeyCode = Keys.P) AndAlso (e.Modifiers = Keys.Control) Then
            ' Ctrl+P runs the same handler as clicking Print.
            PrintButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub frmprintmultibarcode_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Disposing the viewer on close releases the document it has loaded.
        Me.DocumentViewer.Dispose()
    End Sub

    Private Sub PdfViewer1_PopupMenuShowing(sender As Object, e As PdfPopupMenuShowingEventArgs) Handles DocumentViewer.PopupMenuShowing
        ' Clearing the item links leaves the viewer's right-click menu with no entries.
        e.ItemLinks.Clear()
    End Sub
End Class
