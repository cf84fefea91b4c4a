' Shows a payment receipt as a PDF and lets the user print, export or email it. On load the form
' takes a receipt id handed over by the dashboard, looks up the receipt number and name for the
' window title and file name, then fills a report from the TmpPaymentReceipt table and renders it
' to PDF. The rendered bytes are kept in memory for export and also written to a temporary file
' that the viewer loads. Printing goes either through the viewer or through ReportPrinter using
' the same report object, depending on a dashboard setting.
Imports System.Data.SqlServerCe
Imports System.IO
Imports DevExpress.Pdf
Imports DevExpress.XtraPdfViewer
Imports Microsoft.Reporting.WinForms

Public Class PaymentReceiptForm
    ''' <summary>
    ''' Used only by GetDataForTitle; DisplayPaymentReceipt opens its own connection from the same
    ''' string.
    ''' </summary>
    Dim connstring As String = BillingData.GetConnectionString()
    Dim conn As New SqlCeConnection(connstring)

    ''/// Used to know whether double sided or not ///''
    Dim ReceiptId As String = String.Empty
    Dim SellerId As String = String.Empty

    ''/// Used to get some details ///''
    Dim PrFullName As String = String.Empty
    Dim PrReceiptNo As String = String.Empty
    Dim PrCashier As String = String.Empty
    Dim filepath As String = String.Empty

    ''/// Local PDF Name ///''
    Dim pdfname As String = "Document"

    ''' <summary>
    ''' Filled by DisplayPaymentReceipt and read by the export button; if rendering failed it stays
    ''' Nothing, the export write throws and the generic error box is shown.
    ''' </summary>
    Dim pdfbytes As Byte() = Nothing
    Dim dtReceipt As New DataTable
    ''' <summary>
    ''' One report instance is built on load, reused by the front-desk print path, then disposed on
    ''' closing.
    ''' </summary>
    Dim report As New LocalReport()

    Private Sub PaymentReceiptForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ''/// Zoom Mode ///''
        PdfViewerControl.ZoomMode = PdfZoomMode.Custom
        ' Starts at 85, which matches trackbar position 6 in ZoomTrackBarControl_Scroll.
        PdfViewerControl.ZoomFactor = 85

        ' The dashboard passes the id through its own properties; SellerId receives DocumentType.
        ReceiptId = My.Forms.DashboardForm.DocumentNumber
        SellerId = My.Forms.DashboardForm.DocumentType

        ''/// Reset it ///''
        My.Forms.DashboardForm.DocumentNumber = String.Empty
        ' Clearing here means a later open of this form without a fresh hand-off finds an empty id
        ' and skips the title lookup.
        My.Forms.DashboardForm.DocumentType = String.Empty

        ' Must run before the title and pdfname are built, since both read the fields it sets.
        GetDataForTitle(ReceiptId)

        Me.Text = PrFullName & " (Receipt No. : " & PrReceiptNo & ")" & " - Receipt Print / Export / Email"

        ' With no receipt number found, the file name falls back to "Receipt", giving Receipt.pdf
        ' once the extension is added.
        If PrReceiptNo <> String.Empty Then
            pdfname = PrReceiptNo
        Else
            pdfname = "Receipt"
        End If

        pdfname = AppUtilities.RemoveNonAlphanumeric(pdfname) & ".pdf"

        ' Runs last because the temporary file it writes is named from pdfname.
        DisplayPaymentReceipt()
    End Sub

    Private Sub GetDataForTitle(ReceiptId As String)
        ' An empty id skips the query, leaving PrReceiptNo and PrFullName empty, so the title
        ' shows "(Receipt No. : )".
        If ReceiptId <> "" Then
            conn.Open()
            Dim sql As String = "Select ReceiptNo, FullName from PaymentRegister where Id = @Id"
            Dim cmd As SqlCeCommand = New SqlCeCommand(sql, conn)
            cmd.Parameters.AddWithValue("Id", ReceiptId)
            Dim dr As SqlCeDataReader = cmd.ExecuteReader()
            ' Only the first matching row is used; a DBNull column leaves its field as it was,
            ' which is empty on a fresh form.
            If dr.Read Then
                If dr("ReceiptNo") IsNot DBNull.Value Then
                    PrReceiptNo = dr("ReceiptNo").ToString
                End If
                If dr("FullName") IsNot DBNull.Value Then
                    PrFullName = dr("FullName").ToString
                End If
            End If
            dr.Close()
            conn.Close()
        End If
    End Sub

    Private Sub PrintButtonControl_Click(sender As Object, e As EventArgs) Handles PrintButtonControl.Click
        ' Without a front-desk printer, printing goes through the PDF viewer; otherwise the report
        ' is rendered by ReportPrinter with the configured invoice printer, or Nothing when none
        ' is set.
        If My.Forms.DashboardForm.IsFrontDeskPrinter = False Then
            ''/// Direct Printer ///''
            Using pd As New PrintDialog()
                pd.AllowSomePages = True
                pd.PrinterSettings.FromPage = 1
                ' The page range defaults to the whole loaded document.
                pd.PrinterSettings.ToPage = PdfViewerControl.PageCount
                pd.AllowPrintToFile = False

                If pd.ShowDialog() = DialogResult.OK Then
                    Try
                        Dim setting As PdfPrinterSettings = New PdfPrinterSettings(pd.PrinterSettings)
                        setting.PageOrientation = PdfPrintPageOrientation.Portrait
                        ''/// Scale for 3 inch Printer ///''
                        If My.Forms.DashboardForm.PrintScale = String.Empty Then
                            setting.ScaleMode = PdfPrintScaleMode.ActualSize
                        Else
                            setting.ScaleMode = PdfPrintScaleMode.CustomScale
                            ' Val reads the leading number of the setting, so "80" gives a scale
                            ' of 80 and text with no leading digits gives 0.
                            setting.Scale = CSng(Val(My.Forms.DashboardForm.PrintScale))
                        End If
                        PdfViewerControl.Print(setting)
                    Catch ex As Exception
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End Using
        Else
            If My.Forms.DashboardForm.InvoicePrinterName = String.Empty Then
                ReportPrinter.RenderWithPaperKind(report, "A4", False, Nothing, "A4")
            Else
                ReportPrinter.RenderWithPaperKind(report, "A4", False, My.Forms.DashboardForm.InvoicePrinterName, "A4")
            End If
        End If
    End Sub

    Private Sub PdfButtonControl_Click(sender As Object, e As EventArgs) Handles PdfButtonControl.Click
        Try
            Dim savepdffile As New SaveFileDialog()
            savepdffile.FileName = pdfname
            savepdffile.Filter = "PDF (.pdf)|*.pdf|All files (*.*)|*.*"
            savepdffile.FilterIndex = 1

            If savepdffile.ShowDialog() = DialogResult.OK Then
                Using stream As New FileStream(savepdffile.FileName, FileMode.Create)
                    ' Writes the in-memory bytes rather than copying the temporary file, so the
                    ' export does not depend on the temp folder still existing.
                    stream.Write(pdfbytes, 0, pdfbytes.Length)
                End Using
                MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ZoomTrackBarControl_Scroll(sender As Object, e As EventArgs) Handles ZoomTrackBarControl.Scroll
        ' Positions 0 to 9 step the zoom from 55 to 100 by 5, and position 10 jumps to 110; for
        ' example position 3 gives 70. Any other value leaves the zoom unchanged.
        Select Case ZoomTrackBarControl.Value
            Case 0
                PdfViewerControl.ZoomFactor = 55
            Case 1
                PdfViewerControl.ZoomFactor = 60
            Case 2
                PdfViewerControl.ZoomFactor = 65
            Case 3
                PdfViewerControl.ZoomFactor = 70
            Case 4
                PdfViewerControl.ZoomFactor = 75
            Case 5
                PdfViewerControl.ZoomFactor = 80
            Case 6
                PdfViewerControl.ZoomFactor = 85
            Case 7
                PdfViewerControl.ZoomFactor = 90
            Case 8
                PdfViewerControl.ZoomFactor = 95
            Case 9
                PdfViewerControl.ZoomFactor = 100
            Case 10
                PdfViewerControl.ZoomFactor = 110
        End Select
    End Sub

    Private Sub PaymentReceiptForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ''/// ESC ///''
        If e.KeyCode = Keys.Escape Then
            ' When opened from a form named frmclientdashboard, focus returns to
            ' CustomerAccountForm before this form closes.
            If Owner IsNot Nothing Then
                If Owner.Name = "frmclientdashboard" Then
                    My.Forms.CustomerAccountForm.Focus()
                End If
            End If
            Me.Close()
            e.Handled = True
        End If

        ''/// ctrl + P ///''
        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            ' Modifiers must equal Control exactly, so Ctrl+Shift+P does not print; the same holds
            ' for the Ctrl+X and Ctrl+E shortcuts below.
            PrintButtonControl.PerformClick()
            e.Handled = True
        End If

        ''/// ctrl + X ///''
        If e.KeyCode = Keys.X AndAlso e.Modifiers = Keys.Control Then
            PdfButtonControl.PerformClick()
            e.Handled = True
        End If

        ''/// ctrl + E ///''
        If e.KeyCode = Keys.E AndAlso e.Modifiers = Keys.Control Then
            EmailButtonControl.PerformClick()
            e.Handled = True
        End If
    End Sub

#Region "Payment Receipt "
    Private Sub DisplayPaymentReceipt()
        ' Every row of TmpPaymentReceipt is loaded with no filter by ReceiptId, so the report
        ' shows whatever that table holds at this moment.
        Dim sqlstring As String = "Select * from TmpPaymentReceipt"
        Using conn As New SqlCeConnection(connstring)
            Using cmd As New SqlCeCommand(sqlstring, conn)
                Using da As New SqlCeDataAdapter(cmd)
                    dtReceipt = New DataTable()
                    da.Fill(dtReceipt)
                End Using
            End Using
        End Using

        ''/// Display Online ///''
        Try
            ' The name "Receipt" must match the dataset name in the embedded report definition, or
            ' rendering throws into the catch below.
            report.DataSources.Add(New ReportDataSource("Receipt", dtReceipt))
            report.ReportEmbeddedResource = "ZalvoVia.rptpaymentreceipt.rdlc"

            Dim param1 = New ReportParameter("Signatory", Defaults.LicenseKey)
            Dim indentParam = {param1}

            report.SetParameters(indentParam)

            Dim pdftemppath As String = String.Empty
            pdftemppath = System.IO.Path.Combine(System.IO.Path.GetTempPath, "ZalvoVia")
            ' Either way the folder ends up recreated empty, so files left by an earlier viewing
            ' are removed before the new PDF is written.
            If System.IO.Directory.Exists(pdftemppath) = False Then
                System.IO.Directory.CreateDirectory(pdftemppath)
            Else
                System.IO.Directory.Delete(pdftemppath, True)
                System.IO.Directory.CreateDirectory(pdftemppath)
            End If

            filepath = pdftemppath & "\" & pdfname

            ' The same rendered bytes feed both the export field and the temporary file.
            Dim bytes As Byte() = report.Render("PDF")

            pdfbytes = bytes

            ''/// Temporary ///''
            Using stream As New FileStream(filepath, FileMode.Create)
                stream.Write(bytes, 0, bytes.Length)
            End Using

            ' The viewer loads from disk, so the temporary file must be written before this call.
            PdfViewerControl.LoadDocument(filepath)

            ' The action buttons are enabled only after a successful render and load; if any step
            ' above throws they keep their designer state.
            EmailButtonControl.Enabled = True

            PrintButtonControl.Enabled = True
            PdfButtonControl.Enabled = True

            Me.Focus()
            bytes = Nothing
        Catch ex As Exception
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub PaymentReceiptForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        pdfbytes = Nothing
        ' pdfbytes is dropped above and the report and viewer are released here, so the rendered
        ' document is not held after closing.
        report.Dispose()
        PdfViewerControl.Dispose()
    End Sub

    ''' <summary>
    ''' With every item cleared, right-clicking the viewer shows no menu items.
    ''' </summary>
    Private Sub PdfViewerControl_PopupMenuShowing(sender As Object, e As PdfPopupMenuShowingEventArgs) Handles PdfViewerControl.PopupMenuShowing
        ' Clears all default menu items.
        e.ItemLinks.Clear()
    End Sub

#End Region
End Class
