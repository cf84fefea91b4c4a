''' <summary>
''' Converts integers and text to hexadecimal strings and converts hex back to Base64.
''' BuildHexKeyFragment and FormatHexByte keep only the low byte of a number by formatting it in hex
''' and taking the last two digits, while HexToBase64 parses hex pairs into bytes.
''' </summary>
Friend Module StringEncoding
    Friend Function BuildHexKeyFragment(ByVal value As Integer, ByVal text As String) As String

        ' The leading 0 ensures at least two digits before the last two are taken. 5 gives "05",
        ' and 300 gives "012C" and so "2C".
        Dim valueHex As String = String.Format("0{0:X}", value)
        Dim valueHexLength As Integer = valueHex.Length
        Dim valuePart As String = valueHex.Substring(valueHexLength - 2, 2)


        Dim lengthHex As String = String.Format("0{0:X}", text.Length)
        Dim lengthHexLength As Integer = lengthHex.Length
        Dim lengthPart As String = lengthHex.Substring(lengthHexLength - 2, 2)


        Dim source = text
        ' The bytes depend on the platform's default encoding for non-ASCII text.
        Dim textHex As String = BitConverter.ToString(System.Text.Encoding.Default.GetBytes(source))


        ' Value 1 and text "AB" give "01" & "02" & "4142" = "01024142". Text longer than 255
        ' characters keeps only the low byte of its length.
        Return (valuePart & lengthPart) + textHex.Replace("-", "")
    End Function
    Private Function FormatHexByte(ByVal value As Integer) As String

        Dim valueHex As String = String.Format("0{0:X}", value)
        Dim valueHexLength As Integer = valueHex.Length
        Dim valuePart As String = valueHex.Substring(valueHexLength - 2, 2)

        Return valuePart
    End Function

    Public Function HexToBase64(ByVal hexText As String) As String
        Try

            ' An empty string gives an upper bound of -1, which yields an empty array and an empty
            ' Base64 result.
            Dim bytes() As Byte = New Byte(hexText.Length() / 2 - 1) {}
            Dim i As Integer
            While i < bytes.Length
                ' Each pair of characters is one byte, so "0AFF" gives bytes 0A and FF and the
                ' result "Cv8=".
                bytes(i) = Convert.ToByte(hexText.Substring(i * 2, 2), 16)
                i += 1
            End While
            Return Convert.ToBase64String(bytes)
        Catch ex As Exception
            ' Any parse failure, such as a non-hex digit, returns the text "-1" instead of
            ' throwing.
            Return "-1"
        End Try
    End Function

    Private Function ToHexString(ByVal text As String) As String

        Dim builder As New System.Text.StringBuilder
        With builder

            For n = 0 To text.Length - 1

                Dim character As Char = text(n)
                Dim code As Integer = Convert.ToInt32(character)
                ' Writes lower-case hex without padding, so "A" gives "41" but a code below 16
                ' gives a single digit.
                builder.Append(code.ToString("x"))

            Next

        End With
        Return builder.ToString

    End Function

End Module
