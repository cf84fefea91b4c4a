' A plain stand-in for ReportViewer's LocalReport that renders each report's own data to a PDF.
' No layout (.rdlc) is read or drawn: the PDF shows the layout's name as its title, each parameter as
' name and value, and each data source as a table of its columns and rows (ReportPages.vb writes it
' through PdfSharpCore).
' Render("PDF") returns that PDF. Any other single-argument format (the program asks for "Word" only
' to warm the renderer up, and drops the bytes) gets the same PDF bytes.
' Render("Image", deviceInfo, createStream, warnings) hands one EMF stream a page to createStream,
' at the page size that deviceInfo asks for: the caller loads each one as a Metafile and prints it.
' The pages are the PDF's own, rasterised by poppler's pdftoppm and written as filled runs, since
' Mono's Metafile plays vector records but no bitmaps.

Namespace Microsoft.Reporting.WinForms

    Public Delegate Function CreateStreamCallback(name As String, mimeType As String, encoding As System.Text.Encoding, extension As String, willSeek As Boolean) As Stream

    Public Class LocalReport
        Implements IDisposable

        Private ReadOnly _parameters As New List(Of ReportParameter)

        Public Property ReportEmbeddedResource As String
        Public Property DisplayName As String
        Public Property ShowDetailedSubreportMessages As Boolean
        Public Property EnableExternalImages As Boolean
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)

        ' A parameter set again keeps its place and takes the new value.
        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            For Each p In parameters
                _parameters.RemoveAll(Function(q) q.Name = p.Name)
                _parameters.Add(p)
            Next
        End Sub

        Public Function Render(format As String) As Byte()
            Return ReportPages.Pdf(Title(), _parameters, DataSources, ReportPages.A4Width, ReportPages.A4Height)
        End Function

        Public Sub Render(format As String, deviceInfo As String, createStream As CreateStreamCallback, ByRef warnings As Warning())
            Dim info = XElement.Parse(deviceInfo)
            Dim width = ReportPages.Points(info.Element("PageWidth"), ReportPages.A4Width)
            Dim height = ReportPages.Points(info.Element("PageHeight"), ReportPages.A4Height)
            Dim pdf = ReportPages.Pdf(Title(), _parameters, DataSources, width, height)
            Dim n = 0
            For Each page In ReportPages.EmfPages(pdf)
                n += 1
                Dim stream = createStream(Title() & "_" & n, "image/x-emf", Nothing, "emf", False)
                stream.Write(page, 0, page.Length)
            Next
            warnings = New Warning() {}
        End Sub

        ' "Root.rptname.rdlc" gives "rptname"; a display name, where one is set, goes first.
        Private Function Title() As String
            Dim layout = If(ReportEmbeddedResource, "").Split("."c).Reverse().Skip(1).FirstOrDefault()
            Return String.Join(" - ", {DisplayName, layout}.Where(Function(s) Not String.IsNullOrEmpty(s)))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ReportDataSource
        Friend ReadOnly Name As String
        Friend ReadOnly Value As Object

        Public Sub New(name As String, dataSourceValue As Object)
            Me.Name = name
            Value = dataSourceValue
        End Sub
    End Class

    Public Class ReportParameter
        Friend ReadOnly Name As String
        Friend ReadOnly Value As String

        Public Sub New(name As String, value As String)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class Warning
    End Class

End Namespace
