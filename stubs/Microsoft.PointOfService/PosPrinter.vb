' Stand-in for POS for .NET: a receipt printer is a device, so its paper is the text file that the
' ReceiptPrinterFile setting names, and PrintNormal appends to it what it is given.
Imports System.Configuration
Imports System.IO

Namespace Microsoft.PointOfService

    Public Enum PrinterStation
        Receipt
    End Enum

    Public Class DeviceInfo
    End Class

    Public Class PosExplorer
        Public Function GetDevice(ByVal type As String, ByVal logicalName As String) As DeviceInfo
            Return New DeviceInfo()
        End Function

        Public Function CreateInstance(ByVal device As DeviceInfo) As PosPrinter
            Return New PosPrinter()
        End Function
    End Class

    Public Class PosPrinter
        Public ReadOnly Property Claimed As Boolean
        Public Property DeviceEnabled As Boolean

        ''' <summary>Characters on one receipt line.</summary>
        Public ReadOnly Property RecLineChars As Integer = 42

        Public Sub Open()
        End Sub

        Public Sub Claim(ByVal timeout As Integer)
            _Claimed = True
        End Sub

        Public Sub PrintNormal(ByVal station As PrinterStation, ByVal data As String)
            Dim paper As String = If(ConfigurationManager.AppSettings("ReceiptPrinterFile"), "receipt-printer.txt")
            File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, paper), data)
        End Sub
    End Class

End Namespace
