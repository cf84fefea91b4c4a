' Checks an invoice's item rows for missing, short or unknown HSN codes and asks the user whether
' to continue, and checks whether this document has a cancelled e-invoice record in the register.
' ValidateHsnCodes walks _itemsTable and gathers item names and invalid codes into two strings,
' which it joins into one message before returning the user's Yes or No. IsInvoiceCancelled opens
' _connection itself, so the connection must be closed when it is called; it closes it again on
' both return paths.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm
    Inherits Form

    Public Function ValidateHsnCodes() As Boolean
        Dim ser1 As String = String.Empty
        Dim hsn1 As String = String.Empty

        Dim cserr As String
        For Each row As DataRow In _itemsTable.Rows
            ' A DBNull HSN ends validation at once with False, and no message is shown.
            If row("HSN") IsNot DBNull.Value Then 'MODIFIED CODE FOR NO HSN ENTRY BUG
                If row("HSN").ToString = "" Then
                    If ser1 = String.Empty Then
                        ser1 = row("ItemName").ToString + Environment.NewLine
                    Else
                        ser1 += row("ItemName").ToString + Environment.NewLine
                    End If
                ElseIf row("HSN").ToString.Length < 4 Then 'MODIFIED CODE TO CHECK HSN LENGTH
                    ' A code shorter than four characters, such as "851", is listed by item name
                    ' just like an empty code.
                    If ser1 = String.Empty Then
                        ser1 = row("ItemName").ToString + Environment.NewLine
                    Else
                        ser1 += row("ItemName").ToString + Environment.NewLine
                    End If
                End If

                If row("HSN") IsNot DBNull.Value AndAlso row("HSN").ToString <> "" Then
                    Dim res As Boolean
                    ' A code is flagged only when PairTable is populated and lacks that key, so an
                    ' unpopulated table flags nothing.
                    res = PairTable.IsPopulated AndAlso Not PairTable.HasKey(row("HSN").ToString)
                    ' Wrapping each code as " code, " lets Contains find repeats, so each invalid
                    ' code is listed once.
                    If res AndAlso Not hsn1.Contains(" " & row("HSN").ToString & ", ") Then 'MODIFIED CODE TO CHECK INVALID HSN
                        hsn1 += " " & row("HSN").ToString & ", "
                    End If
                End If
            Else
                Return False
            End If
        Next

        cserr = String.Empty

        If ser1 <> String.Empty Then cserr = "Please add HSN code for following item(s) before proceeding:" & Environment.NewLine & ser1

        If hsn1 <> String.Empty Then
            hsn1 = Trim(hsn1)
            ' For example, " 1234,  5678, " is trimmed and loses its trailing comma, giving "1234,
            ' 5678".
            If hsn1.EndsWith(",") Then hsn1 = hsn1.Substring(0, hsn1.LastIndexOf(","))
            If cserr = String.Empty Then
                cserr = "Invalid HSN Found : " & hsn1
            Else
                cserr = cserr & Environment.NewLine & Environment.NewLine & "Invalid HSN Found : " & hsn1
            End If
        End If

        If cserr <> String.Empty Then
            ' Answering Yes returns True, so the flagged problems do not block the caller.
            If MessageBox.Show(cserr & Environment.NewLine & Environment.NewLine & "Do you want to continue?", "User Confirmation", MessageBoxButtons.YesNo,
            MessageBoxIcon.Question) = DialogResult.No Then
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If

    End Function

    Public Function IsInvoiceCancelled() As Boolean
        _connection.Open()
        Dim aaa As String = "Select Id from GSPDocRegister where LinkType = @LinkType and LinkId = @Id and EDocType = @EDocType and Status = @Status"
        Dim acd As New SqlCeCommand(aaa, _connection)
        acd.Parameters.AddWithValue("Id", _documentNumber)
        acd.Parameters.AddWithValue("LinkType", "INVOICE")
        acd.Parameters.AddWithValue("EDocType", "EINVOICE")
        acd.Parameters.AddWithValue("Status", "Cancelled")
        Dim asd As SqlCeDataReader = acd.ExecuteReader
        ' Any matching row means the invoice is cancelled; the Id value itself is never read.
        If asd.Read Then

            asd.Close()
            _connection.Close()
            Return True
        End If

        asd.Close()
        _connection.Close()
        Return False
    End Function
End Class
