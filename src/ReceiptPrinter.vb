' Drives a receipt printer through POS for .NET, holding it in shared fields. OpenPrinter finds
' the named PosPrinter through PosExplorer, then opens, claims and enables it. PrintLine then
' sends text to the receipt station, fitted to the printer's line width, so OpenPrinter must run
' first. The shared strings are UnifiedPOS escape sequences, each starting with the ESC byte 27.
Imports Microsoft.PointOfService
Imports System
Imports System.Text
Imports System.Drawing.Printing
Public Class ReceiptPrinter
    ''//For Thermal printer
    Friend Shared Explorer As PosExplorer
    Friend Shared Printer As PosPrinter

    Friend Shared EscapeCode As String = Encoding.ASCII.GetString(New Byte() {27})
    Friend Shared CenterAlignCommand As String = EscapeCode & "|cA"
    Friend Shared RightAlignCommand As String = EscapeCode & "|rA"
    Friend Shared BoldOnCommand As String = EscapeCode & "|bC"
    Friend Shared LargeFontCommand As String = EscapeCode & "|1lF"
    Friend Shared NormalCommand As String = EscapeCode & "|N"
    Friend Shared SmallFontCommand As String = EscapeCode & "|1fT"
    Friend Shared UnderlineCommand As String = EscapeCode & "|uC"
    ''' <summary>
    ''' The leading escape sequences count toward the text length checked in PrintReceiptLine.
    ''' </summary>
    Friend Shared SeparatorLine As String = NormalCommand & SmallFontCommand & "-------------------------------------------------------"


    ''' <summary>
    ''' The steps follow the POS for .NET lifecycle: Open, then Claim, which waits up to 10000
    ''' milliseconds for exclusive access, then DeviceEnabled.
    ''' </summary>
    Friend Shared Sub OpenPrinter(ByVal deviceName As String)
        Explorer = New PosExplorer
        Dim info As DeviceInfo = Explorer.GetDevice("PosPrinter", deviceName)
        Printer = Explorer.CreateInstance(info)
        Printer.Open()
        Printer.Claim(10000)
        Printer.DeviceEnabled = True
    End Sub

    ''' <summary>
    ''' Text is dropped silently when the printer is not claimed; if OpenPrinter never ran, Printer
    ''' is Nothing and this line throws.
    ''' </summary>
    Friend Shared Sub PrintLine(ByVal text As String)
        If Printer.Claimed = True Then
            PrintReceiptLine(Printer, text)
        End If
    End Sub

    ''' <summary>
    ''' Text shorter than or equal to RecLineChars prints unchanged, and longer text is cut to that
    ''' width. Example: 50 characters on a 42-character printer prints only the first 42.
    ''' Escape-sequence characters count as well.
    ''' </summary>
    Private Shared Sub PrintReceiptLine(ByVal device As PosPrinter, ByVal text As String)
        If text.Length < device.RecLineChars Then
            device.PrintNormal(PrinterStation.Receipt, text & Environment.NewLine)
        End If
        If text.Length > device.RecLineChars Then
            device.PrintNormal(PrinterStation.Receipt, TruncateLine(text, device.RecLineChars) & Environment.NewLine)
        End If
        If text.Length = device.RecLineChars Then
            device.PrintNormal(PrinterStation.Receipt, text & Environment.NewLine)
        End If
    End Sub

    Private Shared Function TruncateLine(ByVal text As String, ByVal maxLength As Integer) As String
        Dim result As String = text
        If text.Length > maxLength Then result = text.Substring(0, maxLength)
        Return result
    End Function

End Class
