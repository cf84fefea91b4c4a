' Stand-in for the TSC label printer's library (tsclib.dll): the commands sent to the printer are
' appended, one a line, to the text file that the LabelPrinterFile setting names.
Imports System.Configuration
Imports System.IO

Public Module tsclib

    Public Sub OpenPort(ByVal printer As String)
    End Sub

    Public Sub ClearBuffer()
        SendCommand("CLS")
    End Sub

    Public Sub SendCommand(ByVal command As String)
        Dim port As String = If(ConfigurationManager.AppSettings("LabelPrinterFile"), "label-printer.txt")
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, port), command & Environment.NewLine)
    End Sub

    Public Sub ClosePort()
    End Sub

End Module
