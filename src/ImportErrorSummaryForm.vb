''' <summary>
''' Form that displays error text supplied by callers through SetErrorText, closes on Escape, and
''' disposes itself after closing.
''' </summary>
Public Class ImportErrorSummaryForm

    Private Sub frmimportrerrors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Reuses the icon associated with the running executable.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

    End Sub

    Friend Sub SetErrorText(ByVal message As String)

        ErrorTextBox.Text = message

    End Sub

    Private Sub frmimporterrors_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
            ' Marks the key as consumed so Escape is not processed further.
            e.Handled = True
        End If

    End Sub

    Private Sub frmimporterrors_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
End Class
