''' <summary>
''' The program's hidden string table. Its texts are not in this program, so every string it
''' gives is String.Empty.
''' </summary>
Public Class SignatureVerifier

    Public ReadOnly Property eway_cancel As String = String.Empty

    Public Shared Function FormatCode(code As UInteger) As String
        Return String.Empty
    End Function

End Class
