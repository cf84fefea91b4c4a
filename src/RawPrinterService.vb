Imports System.Text

''' <summary>
''' Sends text to a printer as it is, without a driver, as label printers expect their ZPL or TSPL
''' commands. The text goes to CUPS' lp with the raw option.
''' </summary>
Module RawPrinterService
    ''' <summary>
    ''' Each character goes out as one byte (Latin-1), the way the label languages read it. True when
    ''' lp accepted the job.
    ''' </summary>
    Public Function SendStringToPrinter(ByVal printerName As String, ByVal text As String) As Boolean
        Dim startInfo As New ProcessStartInfo("lp", "-d """ & printerName & """ -o raw")
        startInfo.UseShellExecute = False
        startInfo.RedirectStandardInput = True
        startInfo.CreateNoWindow = True
        Try
            Using lp As Process = Process.Start(startInfo)
                Dim bytes() As Byte = Encoding.GetEncoding(28591).GetBytes(text)
                lp.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
                lp.StandardInput.Close()
                lp.WaitForExit()
                Return lp.ExitCode = 0
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
End Module
