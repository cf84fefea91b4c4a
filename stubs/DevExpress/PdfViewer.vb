' A plain stand-in for the DevExpress controls that the forms use, built on Windows Forms: only the
' types and members that the program calls. This file holds the PDF viewer: the loaded document's
' pages are shown as images made by poppler's pdftoppm, and printing hands the document to CUPS' lp.

Imports System.Drawing.Printing
Imports DevExpress.Pdf
Imports DevExpress.Utils

Namespace DevExpress.Pdf

    Public Enum PdfPrintScaleMode
        Fit
        ActualSize
        CustomScale
        FitToPrintableArea
    End Enum

    Public Enum PdfPrintPageOrientation
        Auto
        Portrait
    End Enum

    ''' <summary>How a PDF is printed: the printer, copies and pages of Settings, then scale and orientation.</summary>
    Public Class PdfPrinterSettings
        Public Sub New(settings As PrinterSettings)
            Me.Settings = settings
        End Sub

        Public ReadOnly Property Settings As PrinterSettings
        Public Property ScaleMode As PdfPrintScaleMode
        Public Property Scale As Single = 100
        Public Property PageOrientation As PdfPrintPageOrientation
    End Class

End Namespace

Namespace DevExpress.XtraPdfViewer

    Public Enum PdfZoomMode
        Custom
        PageLevel
        FitToWidth
    End Enum

    Public Enum PdfNavigationPanePageVisibility
        [Default]
        None
        Auto
    End Enum

    Public Class PdfPopupMenuShowingEventArgs
        Inherits EventArgs

        ''' <summary>The items of the right-click menu; it shows only when some are left.</summary>
        Public ReadOnly Property ItemLinks As New List(Of ToolStripItem)
    End Class

    ''' <summary>Shows a PDF's pages one under the other, zoomed by ZoomMode and ZoomFactor (percent).</summary>
    Public Class PdfViewer
        Inherits ScrollableControl

        Private Const Gap As Integer = 8
        Private _file As String
        Private _pages As List(Of Image)
        Private _zoomFactor As Single = 100
        Private _zoomMode As PdfZoomMode

        Public Event PopupMenuShowing(sender As Object, e As PdfPopupMenuShowingEventArgs)

        Public Sub New()
            AutoScroll = True
            BackColor = SystemColors.ControlDark
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' Not read: Print here runs lp and shows no progress dialog, whatever this is set to.
        ''' </summary>
        Public Property ShowPrintStatusDialog As Boolean = True
        ''' <summary>
        ''' Only stored: this stub has no navigation pane to show or hide, unlike the real viewer,
        ''' which has one beside the pages.
        ''' </summary>
        Public Property NavigationPanePageVisibility As PdfNavigationPanePageVisibility
        ''' <summary>
        ''' Only stored: this stub offers no annotation or form-field editing for the flag to turn
        ''' off.
        ''' </summary>
        Public Property [ReadOnly] As Boolean
        ''' <summary>
        ''' Has no effect in this stub: LoadDocument always copies the stream's bytes into a
        ''' temporary file, so the caller's stream is not read again after loading, whatever this
        ''' says.
        ''' </summary>
        Public Property DetachStreamAfterLoadComplete As Boolean
        Public Property AcceptsTab As Boolean

        Public Property ZoomFactor As Single
            Get
                Return _zoomFactor
            End Get
            Set(value As Single)
                _zoomFactor = value
                Invalidate()
            End Set
        End Property

        Public Property ZoomMode As PdfZoomMode
            Get
                Return _zoomMode
            End Get
            Set(value As PdfZoomMode)
                _zoomMode = value
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property PageCount As Integer
            Get
                Return Pages().Count
            End Get
        End Property

        ''' <summary>Loads the whole stream, from its start, as the document.</summary>
        Public Sub LoadDocument(stream As IO.Stream)
            If stream.CanSeek Then stream.Position = 0
            Using copy As New IO.MemoryStream()
                stream.CopyTo(copy)
                Keep(copy.ToArray())
            End Using
        End Sub

        Public Sub LoadDocument(path As String)
            Keep(IO.File.ReadAllBytes(path))
        End Sub

        ''' <summary>Sends the document to the printer with lp: its copies, pages, scale and orientation. A
        ''' refused job is reported by lp on the error output.</summary>
        Public Sub Print(settings As PdfPrinterSettings)
            If _file Is Nothing Then Return
            Dim printer = settings.Settings
            Dim args As New List(Of String)
            If Not String.IsNullOrEmpty(printer.PrinterName) Then args.AddRange({"-d", printer.PrinterName})
            args.AddRange({"-n", Math.Max(1, CInt(printer.Copies)).ToString()})
            If printer.PrintRange = PrintRange.SomePages Then args.AddRange({"-P", printer.FromPage & "-" & printer.ToPage})
            Select Case settings.ScaleMode
                Case PdfPrintScaleMode.Fit, PdfPrintScaleMode.FitToPrintableArea
                    args.AddRange({"-o", "fit-to-page"})
                Case PdfPrintScaleMode.ActualSize
                    args.AddRange({"-o", "print-scaling=none"})
                Case PdfPrintScaleMode.CustomScale
                    args.AddRange({"-o", "scaling=" & CInt(settings.Scale)})
            End Select
            If settings.PageOrientation <> PdfPrintPageOrientation.Auto Then
                args.AddRange({"-o", "orientation-requested=" & If(settings.PageOrientation = PdfPrintPageOrientation.Portrait, 3, 4)})
            End If
            args.Add(_file)
            Run("lp", args)
        End Sub

        Private Sub Keep(bytes As Byte())
            DropPages()
            If _file Is Nothing Then _file = IO.Path.GetTempFileName()
            IO.File.WriteAllBytes(_file, bytes)
            AutoScrollPosition = Point.Empty
            Invalidate()
        End Sub

        ''' <summary>The pages as images at 96 dpi, made when first needed.</summary>
        Private Function Pages() As List(Of Image)
            If _pages IsNot Nothing Then Return _pages
            _pages = New List(Of Image)
            If _file Is Nothing Then Return _pages
            Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
            IO.Directory.CreateDirectory(folder)
            Run("pdftoppm", {"-r", "96", "-png", _file, IO.Path.Combine(folder, "page")})
            For Each file In IO.Directory.GetFiles(folder, "page*.png").OrderBy(Function(f) f.Length).ThenBy(Function(f) f, StringComparer.Ordinal)
                _pages.Add(Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(file))))
            Next
            IO.Directory.Delete(folder, True)
            Return _pages
        End Function

        Private Shared Sub Run(program As String, args As IEnumerable(Of String))
            Dim start As New Diagnostics.ProcessStartInfo(program, String.Join(" ", args.Select(Function(a) """" & a.Replace("""", "\""") & """"))) With {.UseShellExecute = False}
            Using process = Diagnostics.Process.Start(start)
                process.WaitForExit()
            End Using
        End Sub

        Private Sub DropPages()
            If _pages Is Nothing Then Return
            For Each page In _pages
                page.Dispose()
            Next
            _pages = Nothing
        End Sub

        Private Function PageScale() As Double
            Dim first = Pages().FirstOrDefault()
            If first Is Nothing Then Return 1
            Dim room = ClientSize.Width - 2 * Gap - SystemInformation.VerticalScrollBarWidth
            Select Case _zoomMode
                Case PdfZoomMode.FitToWidth
                    Return Math.Max(0.1, room / first.Width)
                Case PdfZoomMode.PageLevel
                    Return Math.Max(0.1, Math.Min(room / first.Width, (ClientSize.Height - 2 * Gap) / first.Height))
                Case Else
                    Return Math.Max(0.1, _zoomFactor / 100)
            End Select
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim scale = PageScale()
            Dim sizes = Pages().Select(Function(p) New Size(CInt(p.Width * scale), CInt(p.Height * scale))).ToList()
            Dim extent As New Size(If(sizes.Count = 0, 0, sizes.Max(Function(s) s.Width)) + 2 * Gap, sizes.Sum(Function(s) s.Height + Gap) + Gap)
            If extent <> AutoScrollMinSize Then AutoScrollMinSize = extent
            Dim y = Gap + AutoScrollPosition.Y
            For i = 0 To sizes.Count - 1
                Dim x = Math.Max(Gap, (ClientSize.Width - sizes(i).Width) \ 2) + AutoScrollPosition.X
                e.Graphics.DrawImage(_pages(i), New Rectangle(x, y, sizes(i).Width, sizes(i).Height))
                e.Graphics.DrawRectangle(Pens.DimGray, x, y, sizes(i).Width, sizes(i).Height)
                y += sizes(i).Height + Gap
            Next
        End Sub

        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Right Then Return
            Dim menu As New PdfPopupMenuShowingEventArgs()
            RaiseEvent PopupMenuShowing(Me, menu)
            If menu.ItemLinks.Count = 0 Then Return
            Dim strip As New ContextMenuStrip()
            strip.Items.AddRange(menu.ItemLinks.ToArray())
            strip.Show(Me, e.Location)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then DropPages()
            If _file IsNot Nothing AndAlso IO.File.Exists(_file) Then IO.File.Delete(_file)
            _file = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
