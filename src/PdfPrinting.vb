' Prints a PDF held in memory through a module-wide DevExpress PdfViewer, choosing the printer,
' scaling and copy count from string arguments. PrintPdf returns True on success and turns any
' exception into False, so callers get no error detail.
Imports DevExpress.Pdf
Imports System.Drawing.Printing

Friend Module PdfPrinting
    ''' <summary>
    ''' Shared by every call, so each call loads its document into this viewer and replaces the
    ''' previous one.
    ''' </summary>
    Private viewer As New DevExpress.XtraPdfViewer.PdfViewer
    Public Function PrintPdf(ByVal pdfBytes() As Byte, ByVal useAlternatePrinter As Boolean, ByVal defaultPrinter As String, ByVal alternatePrinter As String, ByVal customScale As String, ByVal scaleMode As String, ByVal copies As String) As Boolean

        Dim printer As New PrinterSettings()
        Dim pdfSettings As New DevExpress.Pdf.PdfPrinterSettings(printer)

        Try

            Dim stream As New System.IO.MemoryStream(pdfBytes)
            ' Clears only the parameter, because the stream still refers to the same array.
            pdfBytes = Nothing

            viewer.LoadDocument(stream)

            ' An empty name keeps the printer chosen by the new PrinterSettings, which is the
            ' system default.
            If useAlternatePrinter = False Then
                If defaultPrinter <> String.Empty Then
                    printer.PrinterName = defaultPrinter
                End If
            Else
                If alternatePrinter <> String.Empty Then
                    printer.PrinterName = alternatePrinter
                End If
            End If

            pdfSettings.PageOrientation = PdfPrintPageOrientation.Portrait
            If customScale = String.Empty Then
                If scaleMode = "Fit" Then
                    pdfSettings.ScaleMode = PdfPrintScaleMode.Fit
                Else
                    pdfSettings.ScaleMode = PdfPrintScaleMode.ActualSize
                End If

            Else
                pdfSettings.ScaleMode = PdfPrintScaleMode.CustomScale
                ' Val reads the leading number, so "85%" gives 85 and text with no leading digits
                ' gives 0.
                pdfSettings.Scale = Val(customScale)
            End If
            ' copies is converted to a number implicitly. Text that is not numeric throws, and the
            ' method then returns False.
            pdfSettings.Settings.Copies = copies
            viewer.ShowPrintStatusDialog = False
            viewer.Print(pdfSettings)

            Return (True And True)
        Catch ex As Exception
            Return (True And False)
        End Try
    End Function
End Module
