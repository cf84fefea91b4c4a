' Renders a LocalReport to in-memory EMF pages and prints them through a PrintDocument. Each
' public entry point builds a fresh PrintDocument, chooses printer, paper size and orientation,
' then calls RenderToStreams, which fills the shared streams list through the CreateStream
' callback. PrintStreams then attaches the page handler and starts printing, and
' PrintDocument_PrintPage draws one stream per page while advancing pageIndex. All state is held
' in module fields that every call overwrites.
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports System.IO
Imports System.Drawing.Imaging

Module ReportPrinter
    ''' <summary>
    ''' Index into streams of the next page to draw; PrintStreams resets it to 0 and each PrintPage
    ''' event advances it by one.
    ''' </summary>
    Private pageIndex As Integer
    ''' <summary>
    ''' One MemoryStream per rendered page, in render order; RenderToStreams replaces the list
    ''' before each render.
    ''' </summary>
    Private streams As IList(Of Stream)
    Private printDoc As PrintDocument
    ''' <summary>
    ''' Design dimensions compared with the screen; they only change the layout for the PoS receipt
    ''' when the screen is smaller than them.
    ''' </summary>
    Private designWidth As Integer = 1366
    Private designHeight As Integer = 768
    ''' <summary>
    ''' Captured once when the module initialises, so later display changes are not seen.
    ''' </summary>
    Private screenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
    Private screenHeight As Integer = Screen.PrimaryScreen.Bounds.Height
    ''' <summary>
    ''' Key such as "1920x1080" that selects the drawing rectangle in PrintDocument_PrintPage.
    ''' </summary>
    Private screenResolution As String = screenWidth.ToString & "x" & screenHeight.ToString
    ''' <summary>
    ''' Set only by RenderWithPaperKind; RenderWithCustomSize leaves whatever an earlier call
    ''' stored.
    ''' </summary>
    Private paperName As String = String.Empty
    Private reserved1 As String = String.Empty
    Private reserved2 As String = String.Empty
    Private reserved3 As String = String.Empty
    Private reserved4 As String = String.Empty

    ''' <summary>
    ''' Width and height are in hundredths of an inch, the PaperSize unit; an empty paper kind is
    ''' passed on, so pages render with zero margins.
    ''' </summary>
    Public Sub RenderWithCustomSize(ByRef report As LocalReport, ByVal width As Integer, ByVal height As Integer, Optional ByVal landscape As Boolean = False, Optional ByVal printerName As String = Nothing)
        printDoc = New PrintDocument()
        ' VB compares a string with Nothing as if it were empty, so an empty name also keeps the
        ' default printer.
        If printerName <> Nothing Then

            printDoc.PrinterSettings.PrinterName = printerName
        End If

        If Not printDoc.PrinterSettings.IsValid Then

            Throw New Exception("Cannot find the specified printer")
        Else

            Dim paperSize As New Printing.PaperSize("Custom", width, height)
            printDoc.DefaultPageSettings.PaperSize = paperSize
            printDoc.DefaultPageSettings.Landscape = landscape
            RenderToStreams(report, "")
            PrintStreams()
        End If
    End Sub
    ''' <summary>
    ''' paperKind is matched against PaperKind enum names such as "A4"; paper is kept separately to
    ''' choose the drawing rectangle when pages print.
    ''' </summary>
    Public Sub RenderWithPaperKind(ByVal report As LocalReport, Optional ByVal paperKind As String = "A4", Optional ByVal landscape As Boolean = False, Optional ByVal printerName As String = Nothing, Optional ByVal paper As String = "A4")
        paperName = paper
        printDoc = New PrintDocument()
        If printerName <> Nothing Then

            printDoc.PrinterSettings.PrinterName = printerName
        End If

        If Not printDoc.PrinterSettings.IsValid Then

            Throw New Exception("Cannot find the specified printer")
        Else

            ' If no size matches, the printer's default paper stays; if several match, the last
            ' one wins.
            For i As Integer = 0 To printDoc.PrinterSettings.PaperSizes.Count - 1
                If printDoc.PrinterSettings.PaperSizes(i).Kind.ToString = paperKind Then

                    Dim paperSize As Printing.PaperSize
                    paperSize = printDoc.PrinterSettings.PaperSizes(i)
                    printDoc.DefaultPageSettings.PaperSize = paperSize
                End If
            Next
            printDoc.DefaultPageSettings.Landscape = landscape
            RenderToStreams(report, paperKind)
            PrintStreams()
        End If
    End Sub

    ''' <summary>
    ''' Render calls this once per page; appending to streams keeps the pages in order for
    ''' PrintPage.
    ''' </summary>
    Private Function CreateStream(name As String, mimeType As String, encoding As System.Text.Encoding, extension As String, willSeek As Boolean) As Stream
        Dim stream As Stream = New MemoryStream()
        streams.Add(stream)
        Return stream
    End Function
    Private Sub RenderToStreams(ByVal report As LocalReport, ByVal paperKind As String)

        Dim pageWidth, pageHeight As Integer
        ' PaperSize is stored in portrait order, so landscape swaps width and height.
        If printDoc.DefaultPageSettings.Landscape Then
            pageWidth = printDoc.DefaultPageSettings.PaperSize.Height
            pageHeight = printDoc.DefaultPageSettings.PaperSize.Width
        Else
            pageWidth = printDoc.DefaultPageSettings.PaperSize.Width
            pageHeight = printDoc.DefaultPageSettings.PaperSize.Height
        End If

        Dim deviceInfo As String = String.Empty
        If paperKind = "A4" Then
            ' Hundredths of an inch become inches, e.g. A4 827 x 1169 gives 8.27in x 11.69in;
            ' InvariantCulture keeps the decimal point. Only A4 gets 0.1in margins.
            deviceInfo = "<DeviceInfo><OutputFormat>EMF</OutputFormat><PageWidth>" & (pageWidth / 100).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in</PageWidth><PageHeight>" & (pageHeight / 100).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in</PageHeight><MarginTop>0.1in</MarginTop><MarginLeft>0.1in</MarginLeft><MarginRight>0.1in</MarginRight><MarginBottom>0.1in</MarginBottom></DeviceInfo>"
        Else
            deviceInfo = "<DeviceInfo><OutputFormat>EMF</OutputFormat><PageWidth>" & (pageWidth / 100).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in</PageWidth><PageHeight>" & (pageHeight / 100).ToString(System.Globalization.CultureInfo.InvariantCulture) & "in</PageHeight><MarginTop>0.0in</MarginTop><MarginLeft>0.0in</MarginLeft><MarginRight>0.0in</MarginRight><MarginBottom>0.0in</MarginBottom></DeviceInfo>"
        End If
        ' Must be created before Render, because CreateStream appends to it.
        streams = New List(Of Stream)()
        Dim warnings As Warning()
        report.Render("Image", deviceInfo, AddressOf CreateStream, warnings)
        ' Rewinds each page so Metafile reads it from the start.
        For Each stream As Stream In streams
            stream.Position = 0
        Next
    End Sub
    ''' <summary>
    ''' Works out a drawing rectangle (width intw, height inth, left offset intb) for the current
    ''' paper and screen, then draws the current page's metafile into it.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        ' wh comes from the width ratio and ww from the height ratio; each stays 1 unless the
        ' screen is smaller, e.g. 1280x720 gives wh 1366/1280 = 1.0671875 and ww 768/720 ≈ 1.0667.
        Dim wh As Decimal = 1
        Dim ww As Decimal = 1

        If (designWidth > screenWidth) Then

            wh = designWidth / screenWidth
        End If
        If (designHeight > screenHeight) Then

            ww = designHeight / screenHeight
        End If

        ' Used when paperName matches none of the blocks below.
        Dim intw As Integer = 820
        Dim inth As Integer = 1230
        Dim intb As Integer = 5

        ' Contains matches any name holding "A4"; the A4, A5 and PoS blocks are checked one after
        ' another, and a later match overwrites the earlier values.
        If paperName.Contains("A4") Then
            Select Case screenResolution
                Case "1093x614"

                    intw = 1020
                    inth = 1525
                    intb = 10
                Case "1280x768"

                    intw = 820
                    inth = 1230
                    intb = 5
                Case "1024x614"

                    intw = 1010
                    inth = 1538
                    intb = 5
                Case "1536x864"

                    intw = 1025
                    inth = 1525
                    intb = 5
                Case "1920x1080"

                    intw = 815
                    inth = 1225
                    intb = 5
                Case "1680x1050"

                    intw = 815
                    inth = 1225
                    intb = 5
                Case "1344x840"

                    intw = 1010
                    inth = 1550
                    intb = 5
                Case "1600x900"

                    intw = 820
                    inth = 1225
                    intb = 5
                Case "1440x900"

                    intw = 820
                    inth = 1225
                    intb = 5
                Case "1152x720"

                    intw = 1025
                    inth = 1500
                    intb = 5
                Case "1120x840"

                    intw = 1025
                    inth = 1525
                    intb = 5
                Case "1024x819"

                    intw = 1015
                    inth = 1538
                    intb = 5
                Case Else
                    intw = 820
                    inth = 1230
                    intb = 5
            End Select

            ' A "width:height" setting such as "900:1400" overrides the table, giving intw 900 and
            ' inth 1400; it must contain a colon, or Substring throws.
            If DashboardForm.InvoiceParam <> String.Empty Then

                Dim strc As String = DashboardForm.InvoiceParam
                intw = Val(strc.Substring(0, strc.IndexOf(":")))
                strc = strc.Remove(0, strc.IndexOf(":") + 1)
                inth = Val(strc)
            End If
        End If

        ' Uses the same resolution table and override as the A4 block.
        If paperName.Contains("A5") Then
            Select Case screenResolution
                Case "1093x614"

                    intw = 1020
                    inth = 1525
                    intb = 10
                Case "1280x768"

                    intw = 820
                    inth = 1230
                    intb = 5
                Case "1024x614"

                    intw = 1010
                    inth = 1538
                    intb = 5
                Case "1536x864"

                    intw = 1025
                    inth = 1525
                    intb = 5
                Case "1920x1080"

                    intw = 815
                    inth = 1225
                    intb = 5
                Case "1680x1050"

                    intw = 815
                    inth = 1225
                    intb = 5
                Case "1344x840"

                    intw = 1010
                    inth = 1550
                    intb = 5
                Case "1600x900"

                    intw = 820
                    inth = 1225
                    intb = 5
                Case "1440x900"

                    intw = 820
                    inth = 1225
                    intb = 5
                Case "1152x720"

                    intw = 1025
                    inth = 1500
                    intb = 5
                Case "1120x840"

                    intw = 1025
                    inth = 1525
                    intb = 5
                Case "1024x819"

                    intw = 1015
                    inth = 1538
                    intb = 5
                Case Else
                    intw = 820
                    inth = 1230
                    intb = 5
            End Select

            If DashboardForm.InvoiceParam <> String.Empty Then

                Dim strc As String = DashboardForm.InvoiceParam
                intw = Val(strc.Substring(0, strc.IndexOf(":")))
                strc = strc.Remove(0, strc.IndexOf(":") + 1)
                inth = Val(strc)
            End If
        End If
        ' Without PosInvoiceParam the receipt size is scaled from 280 x 1169, e.g. on 1280x720 it
        ' becomes about 299 x 1247.
        If paperName.Contains("PoS Receipt (72 mm)") Then

            If DashboardForm.PosInvoiceParam <> String.Empty Then

                Dim strc As String = DashboardForm.PosInvoiceParam
                intw = Val(strc.Substring(0, strc.IndexOf(":")))
                strc = strc.Remove(0, strc.IndexOf(":") + 1)
                inth = Val(strc)
            Else

                intw = 280 * wh
                inth = 1169 * ww
            End If
            intb = 5
        End If

        ' pageIndex selects the stream for this page.
        Dim img As New Metafile(streams(pageIndex))
        ' Subtracting HardMarginY moves the image up past the printer's unprintable top margin.
        Dim rect As New Rectangle(intb, ev.PageBounds.Top - CInt(ev.PageSettings.HardMarginY), intw, inth)
        ' White fill clears the rectangle before the page image is drawn.
        ev.Graphics.FillRectangle(Brushes.White, rect)
        ev.Graphics.DrawImage(img, rect)
        img.Dispose()
        pageIndex += 1
        ' Printing stops once every rendered stream has been drawn.
        ev.HasMorePages = (pageIndex < streams.Count)
    End Sub
    Private Sub PrintStreams()
        ' Stops before printing when the render produced no pages.
        If (streams Is Nothing OrElse streams.Count = 0) Then
            Throw New Exception("Error: no stream to print.")
        End If
        ' The handler is attached to the PrintDocument created by the current entry point, so
        ' handlers do not pile up across calls.
        AddHandler printDoc.PrintPage, AddressOf PrintDocument_PrintPage
        pageIndex = 0
        ' Print raises PrintPage once per page until HasMorePages is False.
        printDoc.Print()
    End Sub
End Module
