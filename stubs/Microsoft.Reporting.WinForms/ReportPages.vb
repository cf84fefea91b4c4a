' Part of the ReportViewer stand-in: writes a report's title, parameters and data tables to PDF pages
' (PdfSharpCore, DejaVu Sans), and turns those pages into EMF pictures for the "Image" format.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports PdfSharpCore.Drawing
Imports PdfSharpCore.Pdf

Namespace Microsoft.Reporting.WinForms

    Friend Module ReportPages
        Friend Const A4Width As Double = 595.28, A4Height As Double = 841.89
        Private Const Margin As Double = 30, LineHeight As Double = 11, MaxChars As Integer = 30, CharWidth As Double = 5.2
        Private Const Dpi As Integer = 150
        Private ReadOnly Body As New XFont("DejaVu Sans", 8)
        Private ReadOnly Bold As New XFont("DejaVu Sans", 8, XFontStyle.Bold)
        Private ReadOnly Heading As New XFont("DejaVu Sans", 14, XFontStyle.Bold)

        Friend Function Pdf(title As String, parameters As List(Of ReportParameter), sources As List(Of ReportDataSource), width As Double, height As Double) As Byte()
            Dim w As New PageWriter(width, height)
            w.Text(title, Heading, 22)
            For Each p In parameters
                w.Text(p.Name & ": " & p.Value, Body, LineHeight)
            Next
            For Each source In sources
                ' A data source whose value is not a DataTable, such as a list or a binding source
                ' that ReportViewer would also bind, gets only its name as a heading here and none
                ' of its rows.
                Dim table = TryCast(source.Value, DataTable)
                w.y += LineHeight
                w.Text(source.Name & If(table Is Nothing, "", " (" & table.Rows.Count & " rows)"), Bold, LineHeight * 1.5)
                If table Is Nothing Then Continue For
                Dim columns = table.Columns.Cast(Of DataColumn)().ToList()
                If table.Rows.Count = 1 Then
                    ' A single record (a company's setup, a document's header) reads best as name: value lines.
                    For Each c In columns
                        w.Text(c.ColumnName & ": " & Cell(table.Rows(0)(c)), Body, LineHeight)
                    Next
                Else
                    ' Columns that don't fit across the page go on in a further band of the same rows.
                    Dim widths = columns.Select(Function(c) Math.Min(MaxChars, Math.Max(c.ColumnName.Length,
                        table.Rows.Cast(Of DataRow)().Select(Function(r) Cell(r(c)).Length).DefaultIfEmpty(0).Max())) * CharWidth + 6).ToList()
                    Dim first = 0
                    While first < columns.Count
                        Dim last = first, total = widths(first)
                        While last + 1 < columns.Count AndAlso total + widths(last + 1) <= w.Width
                            last += 1
                            total += widths(last)
                        End While
                        Dim band = Enumerable.Range(first, last - first + 1).ToList()
                        w.Table(table, band.Select(Function(i) columns(i)).ToList(), band.Select(Function(i) widths(i) * w.Width / total).ToList())
                        first = last + 1
                    End While
                End If
            Next
            Return w.Save()
        End Function

        Private Function Cell(value As Object) As String
            ' Binary values, which a report layout could draw as pictures, are written as the text
            ' "(image)".
            If TypeOf value Is Byte() Then Return "(image)"
            Return Convert.ToString(value)
        End Function

        Private Class PageWriter
            Private ReadOnly _doc As New PdfDocument()
            Private ReadOnly _pageWidth, _pageHeight As Double
            Private _gfx As XGraphics
            Friend y As Double

            Friend Sub New(pageWidth As Double, pageHeight As Double)
                _pageWidth = pageWidth
                _pageHeight = pageHeight
                NewPage()
            End Sub

            Friend ReadOnly Property Width As Double
                Get
                    Return _pageWidth - 2 * Margin
                End Get
            End Property

            Private Sub NewPage()
                Dim page = _doc.AddPage()
                page.Width = XUnit.FromPoint(_pageWidth)
                page.Height = XUnit.FromPoint(_pageHeight)
                _gfx?.Dispose()
                _gfx = XGraphics.FromPdfPage(page)
                y = Margin
            End Sub

            ' Starts a new page when the next line doesn't fit; tells whether it did.
            Private Function Room(lineHeight As Double) As Boolean
                If y + lineHeight <= _pageHeight - Margin Then Return False
                NewPage()
                Return True
            End Function

            Friend Sub Text(s As String, font As XFont, lineHeight As Double)
                Room(lineHeight)
                _gfx.DrawString(Fit(s, font, Width), font, XBrushes.Black, New XRect(Margin, y, Width, lineHeight), XStringFormats.TopLeft)
                y += lineHeight
            End Sub

            Friend Sub Table(table As DataTable, columns As List(Of DataColumn), widths As List(Of Double))
                Room(LineHeight * 2)
                Header(columns, widths)
                For Each row As DataRow In table.Rows
                    If Room(LineHeight) Then Header(columns, widths)
                    Cells(columns.Select(Function(c) Cell(row(c))).ToList(), columns, widths, Body)
                Next
                y += LineHeight / 2
            End Sub

            Private Sub Header(columns As List(Of DataColumn), widths As List(Of Double))
                Cells(columns.Select(Function(c) c.ColumnName).ToList(), columns, widths, Bold)
                _gfx.DrawLine(XPens.Black, Margin, y, Margin + Width, y)
                y += 1
            End Sub

            ' Numbers stand right-aligned in their column, everything else left-aligned.
            Private Sub Cells(texts As List(Of String), columns As List(Of DataColumn), widths As List(Of Double), font As XFont)
                Dim x = Margin
                For i = 0 To columns.Count - 1
                    Dim numeric = Type.GetTypeCode(columns(i).DataType) >= TypeCode.SByte AndAlso Type.GetTypeCode(columns(i).DataType) <= TypeCode.Decimal
                    _gfx.DrawString(Fit(texts(i), font, widths(i) - 4), font, XBrushes.Black, New XRect(x + 2, y, widths(i) - 4, LineHeight),
                                    If(numeric, XStringFormats.TopRight, XStringFormats.TopLeft))
                    x += widths(i)
                Next
                y += LineHeight
            End Sub

            Private Function Fit(s As String, font As XFont, room As Double) As String
                s = s.Replace(vbCr, " ").Replace(vbLf, " ")
                If s.Length > room / CharWidth * 1.5 Then s = s.Substring(0, CInt(room / CharWidth * 1.5))
                While s.Length > 1 AndAlso _gfx.MeasureString(s, font).Width > room
                    s = s.Substring(0, s.Length - 2) & "…"
                End While
                Return s
            End Function

            Friend Function Save() As Byte()
                _gfx.Dispose()
                Using ms As New MemoryStream()
                    _doc.Save(ms, False)
                    Return ms.ToArray()
                End Using
            End Function
        End Class

        ' "8.27in", "21cm", "210mm" or "595pt" in points; the number is written in the current culture.
        Friend Function Points(size As XElement, fallback As Double) As Double
            ' Without a PageWidth or PageHeight in the device info the page is A4, where
            ' ReportViewer would take the size from the report's own page settings.
            If size Is Nothing Then Return fallback
            Dim text = size.Value.Trim()
            Dim perUnit As Double
            Select Case text.Substring(text.Length - 2)
                Case "cm" : perUnit = 72 / 2.54
                Case "mm" : perUnit = 72 / 25.4
                Case "pt" : perUnit = 1
                Case Else : perUnit = 72
            End Select
            Return CDbl(text.Substring(0, text.Length - 2)) * perUnit
        End Function

        ' Each PDF page, rasterised by pdftoppm, becomes an EMF of its dark runs: one row of filled
        ' rectangles a record (EMR_POLYPOLYGON16), under a black brush and no pen.
        Friend Function EmfPages(pdf As Byte()) As List(Of Byte())
            Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(folder)
            Try
                File.WriteAllBytes(Path.Combine(folder, "report.pdf"), pdf)
                ' Image rendering here needs pdftoppm on the PATH: with UseShellExecute off,
                ' Process.Start throws when it cannot be found, whereas ReportViewer draws its EMF
                ' pages itself.
                Dim start As New ProcessStartInfo("pdftoppm", "-r " & Dpi & " -mono -png report.pdf page") With {
                    .WorkingDirectory = folder, .UseShellExecute = False, .CreateNoWindow = True}
                Using p = Process.Start(start)
                    p.WaitForExit()
                End Using
                Return Directory.GetFiles(folder, "page*.png").OrderBy(Function(f) f).Select(Function(f) Emf(f)).ToList()
            Finally
                Directory.Delete(folder, True)
            End Try
        End Function

        Private Function Emf(pngFile As String) As Byte()
            Dim records As New MemoryStream(), r As New BinaryWriter(records), count = 3
            r.Write(39) : r.Write(24) : r.Write(1) : r.Write(0) : r.Write(0) : r.Write(0)   ' EMR_CREATEBRUSHINDIRECT 1: solid black
            r.Write(37) : r.Write(12) : r.Write(1)                                            ' EMR_SELECTOBJECT 1
            r.Write(37) : r.Write(12) : r.Write(&H80000008)                                   ' EMR_SELECTOBJECT NULL_PEN
            Dim w, h As Integer
            Using bmp As New Bitmap(pngFile)
                w = bmp.Width
                h = bmp.Height
                Dim data = bmp.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppRgb)
                Dim pixels(w - 1) As Integer
                For row = 0 To h - 1
                    System.Runtime.InteropServices.Marshal.Copy(data.Scan0 + row * data.Stride, pixels, 0, w)
                    Dim runs As New List(Of Integer)
                    Dim x = 0
                    While x < w
                        If (pixels(x) And &HFF) < 128 Then
                            Dim x0 = x
                            While x < w AndAlso (pixels(x) And &HFF) < 128
                                x += 1
                            End While
                            runs.Add(x0) : runs.Add(x)
                        End If
                        x += 1
                    End While
                    If runs.Count = 0 Then Continue For
                    Dim n = runs.Count \ 2
                    r.Write(91) : r.Write(32 + 20 * n)
                    r.Write(runs(0)) : r.Write(row) : r.Write(runs(runs.Count - 1)) : r.Write(row + 1)
                    r.Write(n) : r.Write(4 * n)
                    For i = 1 To n : r.Write(4) : Next
                    For i = 0 To runs.Count - 1 Step 2
                        For Each p In {runs(i), row, runs(i + 1), row, runs(i + 1), row + 1, runs(i), row + 1}
                            r.Write(CShort(p))
                        Next
                    Next
                    count += 1
                Next
                bmp.UnlockBits(data)
            End Using
            Dim ms As New MemoryStream(), b As New BinaryWriter(ms)
            b.Write(1) : b.Write(88)                                                           ' EMR_HEADER
            b.Write(0) : b.Write(0) : b.Write(w - 1) : b.Write(h - 1)
            b.Write(0) : b.Write(0) : b.Write(w * 2540 \ Dpi) : b.Write(h * 2540 \ Dpi)
            b.Write(&H464D4520) : b.Write(&H10000) : b.Write(88 + CInt(records.Length) + 20) : b.Write(count + 2)
            b.Write(CShort(2)) : b.Write(CShort(0)) : b.Write(0) : b.Write(0) : b.Write(0)
            b.Write(w) : b.Write(h) : b.Write(w * 254 \ (Dpi * 10)) : b.Write(h * 254 \ (Dpi * 10))
            b.Write(records.ToArray())
            b.Write(14) : b.Write(20) : b.Write(0) : b.Write(16) : b.Write(20)                ' EMR_EOF
            Return ms.ToArray()
        End Function
    End Module

End Namespace
