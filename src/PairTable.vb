''' <summary>
''' Builds an in-memory key/value lookup from the text returned by SignatureVerifier.FormatCode and
''' lets callers test whether a key is already present.
''' </summary>
Friend Module PairTable
    ''' <summary>
    ''' Set to True when LoadPairs finishes, even when no pairs were added.
    ''' </summary>
    Friend IsPopulated As Boolean = False
    Private pairs As New Dictionary(Of String, String)
    Public Sub LoadPairs()


        Dim entries() As String = SignatureVerifier.FormatCode(1904936717).Split(vbCrLf & vbLf)
        If entries.Length >= 2 Then

            ' An entry of at least four characters that is not yet a key becomes one, with the
            ' next entry as its value, and advancing i skips that value. A duplicate or short
            ' entry is passed over on its own, so the entry after it is tested as a key.
            For i As Integer = 0 To entries.Length - 1
                If entries(i).ToString.Length >= 4 Then
                    If Not HasKey(entries(i).ToString) Then
                        pairs.Add(entries(i).ToString, entries(i + 1).ToString)
                        i = i + 1
                    End If
                End If
            Next

        End If

        IsPopulated = True

    End Sub

    Public Function HasKey(ByVal key As String) As Boolean

        If pairs.ContainsKey(key) Then Return True
        Return False

    End Function

End Module
