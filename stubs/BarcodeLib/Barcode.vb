' Stand-in for BarcodeLib: Encode draws the barcode with ZXing.Net.
Imports System.Drawing

Namespace BarcodeLib

    Public Enum TYPE
        UNSPECIFIED
        CODE39
    End Enum

    Public Class Barcode
        ''' <summary>False draws the bars alone, without the text under them.</summary>
        Public Property IncludeLabel As Boolean

        Public Function Encode(ByVal iType As TYPE, ByVal StringToEncode As String, ByVal ForeColor As Color, ByVal BackColor As Color, ByVal Width As Integer, ByVal Height As Integer) As Image
            ' Only CODE39 is encoded here, while BarcodeLib encodes many other symbologies.
            If iType <> TYPE.CODE39 Then Throw New NotSupportedException(iType.ToString())
            Dim writer As New ZXing.BarcodeWriter With {
                .Format = ZXing.BarcodeFormat.CODE_39,
                .Options = New ZXing.Common.EncodingOptions With {.Width = Width, .Height = Height, .Margin = 0, .PureBarcode = Not IncludeLabel},
                .Renderer = New ZXing.Rendering.BitmapRenderer With {.Foreground = ForeColor, .Background = BackColor}}
            Return writer.Write(StringToEncode)
        End Function
    End Class

End Namespace
