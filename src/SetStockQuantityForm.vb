''' <summary>
''' Dialog that collects a stock quantity: keypresses are passed to
''' AppUtilities.IsNumericKeyAllowed, and Apply stores the trimmed text and closes with OK.
''' </summary>
Public Class SetStockQuantityForm

    ''' <summary>
    ''' Stays empty unless Apply was clicked, so read it only after an OK result.
    ''' </summary>
    Friend Quantity As String = String.Empty
    Private Sub SetStockQuantityForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub QuantityTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        AppUtilities.IsNumericKeyAllowed(CType(sender, TextBox), e.KeyChar)

    End Sub
    Private Sub ApplyButton_Click(sender As Object, e As EventArgs) Handles ApplyButton.Click
        Quantity = Trim(QuantityTextBox.Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
