' Checks the program's shared helpers and its update download. The first tests give AppUtilities
' fixed inputs: rupee amounts spelled in lakhs and crores, GSTIN and mobile checks, month
' boundaries, and number and date text under a comma-decimal culture. The two update tests run
' UpdateForm on the UI thread and pump messages until the window closes or the extracted file
' holds the expected text, each with a deadline. The second test serves zip archives built by
' Zipped from a local HttpListener on a random port, first one version and then another.
Imports System.Globalization
Imports System.Threading

''' <summary>
''' Tests in the Program collection share one fixture and never run in parallel with each other,
''' which matters because the update tests wait on the dashboard's default instance.
''' </summary>
<Collection("Program")>
Public Class AppUtilitiesTests
    <Fact>
    Public Sub ConvertAmountToWordsSpellsRupeesInLakhsAndCroresWithPaise()
        ' 125050.5 groups as 1,25,050 in the Indian system: one lakh (100000), twenty five
        ' thousand, fifty, then the .50 as Fifty Paise after "and".
        Assert.Equal("Rupees One Lakh Twenty Five Thousand Fifty and Fifty Paise Only", AppUtilities.ConvertAmountToWords(125050.5D))
        ' 1234567.89 groups as 12,34,567: twelve lakh, thirty four thousand, five hundred sixty
        ' seven, with .89 read as Eighty Nine Paise.
        Assert.Equal("Rupees Twelve Lakh Thirty Four Thousand Five Hundred Sixty Seven and Eighty Nine Paise Only", AppUtilities.ConvertAmountToWords(1234567.89D))
        ' 1,000,000,000 is 100 crore at ten million a crore, and with every lower group zero only
        ' "Only" follows "Crore".
        Assert.Equal("Rupees One Hundred Crore Only", AppUtilities.ConvertAmountToWords(1000000000D))
        Assert.Equal("Rupees Twenty One Only", AppUtilities.ConvertAmountToWords(21))
        Assert.Equal("Rupees Zero Only", AppUtilities.ConvertAmountToWords(0D))
        ' Paise round to two places and carry into the rupees.
        Assert.Equal("Rupees One Only", AppUtilities.ConvertAmountToWords(0.999D))
        ' The sign comes first as "Minus", ahead of "Rupees", and the words are those of the
        ' absolute amount.
        Assert.Equal("Minus Rupees Fifteen Only", AppUtilities.ConvertAmountToWords(-15D))
    End Sub

    <Fact>
    Public Sub IsValidGstinChecksFormatAndCheckCharacter()
        Assert.True(AppUtilities.IsValidGstin("27AAPFU0939F1ZV"))
        ' Lower-case letters pass, so the check ignores case.
        Assert.True(AppUtilities.IsValidGstin("29aagcb7383j1z4"))
        ' Same as the valid number above except the last character, so only the check character
        ' rejects it.
        Assert.False(AppUtilities.IsValidGstin("27AAPFU0939F1ZW"))
        Assert.False(AppUtilities.IsValidGstin("27AAPFU0939F1Z"))
        ' Fifteen characters, but a letter stands second, where the format wants the second digit
        ' of the state code.
        Assert.False(AppUtilities.IsValidGstin("2AAAPFU0939F1ZV"))
    End Sub

    <Fact>
    Public Sub IsValidMobileNumberTakesTenDigitsStartingSixToNine()
        Assert.True(AppUtilities.IsValidMobileNumber("9876543210"))
        ' 6 is the lowest leading digit that passes; the next line shows 5 fails.
        Assert.True(AppUtilities.IsValidMobileNumber("6000000000"))
        Assert.False(AppUtilities.IsValidMobileNumber("5876543210"))
        Assert.False(AppUtilities.IsValidMobileNumber("987654321"))
        ' A space is not stripped, so the text fails as a whole.
        Assert.False(AppUtilities.IsValidMobileNumber("98765 43210"))
    End Sub

    <Fact>
    Public Sub MonthHelpersGiveMidnightOfTheFirstAndLastDay()
        ' The time of day is dropped: 31 March at 23:00 gives midnight of 1 March.
        Assert.Equal(New Date(2024, 3, 1), AppUtilities.GetFirstDayOfMonth(New Date(2024, 3, 31, 23, 0, 0)))
        ' 2024 is a leap year, so February ends on the 29th, again at midnight.
        Assert.Equal(New Date(2024, 2, 29), AppUtilities.GetLastDayOfMonth(New Date(2024, 2, 15, 10, 30, 0)))
        ' The numbering series reset on the day after the month's last day.
        Assert.Equal(New Date(2024, 1, 1), AppUtilities.GetLastDayOfMonth(New Date(2023, 12, 15)).AddDays(1))
        ' A negative day count steps back over the month boundary into the leap February.
        Assert.Equal(New Date(2024, 2, 29), AppUtilities.AddDaysTo(New Date(2024, 3, 1), -1))
    End Sub

    <Fact>
    Public Sub FormatHelpersWriteTheSameTextInAnyCulture()
        Dim saved As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' de-DE writes 1.000,5 and 05.03.2024, so passing here shows the helpers set their own
        ' separators and order instead of taking the thread's culture.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            Assert.Equal("03/05/2024", AppUtilities.FormatDateMdy(New Date(2024, 3, 5)))
            Assert.Equal("1000", AppUtilities.FormatAmount(1000.0D))
            Assert.Equal("12.5", AppUtilities.FormatAmount(12.5D))
            Assert.Equal("951.43", AppUtilities.FormatAmount(951.43D))
        Finally
            ' Restored in Finally so a failed assertion does not leave later tests on this thread
            ' in German culture.
            Thread.CurrentThread.CurrentCulture = saved
        End Try
    End Sub

    <Fact>
    Public Sub UpdateDownloadThatFailsSaysSoAndCloses()
        Using dlg As New Dialogs("OK")
            ' The main window's first loads end first: a busy message of theirs would hold the program modal, and a
            ' window that a modal box disables does not close under Mono.
            Dim workers = GetType(DashboardForm).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                Where(Function(f) f.FieldType Is GetType(ComponentModel.BackgroundWorker)).Select(Function(f) CType(f.GetValue(My.Forms.DashboardForm), ComponentModel.BackgroundWorker)).ToList()
            ' Fields still holding Nothing count as idle; this wait has no deadline.
            Do While workers.Any(Function(w) w IsNot Nothing AndAlso w.IsBusy)
                Dialogs.Pump(100)
            Loop
            ' A further half second lets the workers' completion handlers, which run on the UI
            ' thread, finish before the update window opens.
            Dialogs.Pump(500)
            Dim update As New UpdateForm()
            Try
                update.Show()
                Dim until = DateTime.Now.AddSeconds(20)
                Do Until update.IsDisposed OrElse DateTime.Now > until
                    Dialogs.Pump(100)
                Loop
                Assert.True(update.IsDisposed, "still open: " & String.Join(" | ", dlg.Shown))
                ' The failure message shows the window closed because the download failed, not for
                ' another reason.
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Something Wrong Happened While Downloading"))
            Finally
                If Not update.IsDisposed Then update.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UpdateDownloadedASecondTimeReplacesTheFilesOfTheFirst()
        ' My.MyProject.Application is not public, so it is reached through reflection; its
        ' Info.DirectoryPath is the folder where the update is extracted.
        Dim app = CType(GetType(DashboardForm).Assembly.GetType("My.MyProject").GetProperty("Application", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), ApplicationServices.WindowsFormsApplicationBase)
        Dim extracted = IO.Path.Combine(app.Info.DirectoryPath, "UpdateCheck.txt")
        Dim holds = Function(text As String) IO.File.Exists(extracted) AndAlso IO.File.ReadAllText(extracted) = text
        ' Random.Next excludes its upper bound, so the port lies from 20000 to 59999.
        Dim port = New Random().Next(20000, 60000)
        Dim server As New Net.HttpListener
        server.Prefixes.Add("http://localhost:" & port & "/")
        server.Start()
        ' Answers exactly two requests, the first with an archive holding "first" and the second
        ' with one holding "second", whatever path they ask for.
        Dim served = Task.Run(Sub()
                                  For Each version In {"first", "second"}
                                      Dim ctx = server.GetContext()
                                      Dim body = Zipped("UpdateCheck.txt", version)
                                      ' HttpListener needs the length set before any body bytes
                                      ' are written for a fixed-length response.
                                      ctx.Response.ContentLength64 = body.Length
                                      ctx.Response.OutputStream.Write(body, 0, body.Length)
                                      ctx.Response.Close()
                                  Next
                              End Sub)
        Using dlg As New Dialogs("OK")
            Try
                For Each version In {"first", "second"}
                    ' The count before each round lets the wait end as soon as a new error
                    ' appears, and lets the assertion print only those errors.
                    Dim errors = ProgramFixture.Errors.Count
                    Dim update As New UpdateForm()
                    Run(update, "DownloadFile", "http://localhost:" & port & "/whatsappupdate.zip", "whatsappupdate.zip")
                    Dim until = DateTime.Now.AddSeconds(10)
                    ' Ends on success, on the window closing, on a new error, or after ten
                    ' seconds.
                    Do Until holds(version) OrElse update.IsDisposed OrElse ProgramFixture.Errors.Count > errors OrElse DateTime.Now > until
                        Dialogs.Pump(100)
                    Loop
                    ' Passing the second round means the second download replaced the text the
                    ' first one left.
                    Assert.True(holds(version), version & " update: " & String.Join(" | ", ProgramFixture.Errors.Skip(errors)))
                Next
            Finally
                server.Close()
                IO.File.Delete(extracted)
                IO.File.Delete(IO.Path.Combine(app.Info.DirectoryPath, "whatsappupdate.zip"))
            End Try
        End Using
    End Sub

    ''' <summary>A zip archive of one file with the given text, made by the framework's own zip classes.</summary>
    Private Shared Function Zipped(name As String, text As String) As Byte()
        Dim archiveType = Type.GetType("System.IO.Compression.ZipArchive, System.IO.Compression, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")
        Using stream As New IO.MemoryStream()
            ' ZipArchiveMode value 1 is Create; the final True keeps the MemoryStream open after
            ' the archive is disposed, so its bytes can still be read.
            Using archive = CType(Activator.CreateInstance(archiveType, stream, [Enum].ToObject(archiveType.Assembly.GetType("System.IO.Compression.ZipArchiveMode"), 1), True), IDisposable)
                Using writer As New IO.StreamWriter(CType(CType(archive, Object).CreateEntry(name).Open(), IO.Stream))
                    writer.Write(text)
                End Using
            End Using
            ' Read only after the archive is disposed, because that is when the zip's central
            ' directory is written.
            Return stream.ToArray()
        End Using
    End Function
End Class
