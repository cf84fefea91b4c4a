' Resets a named user's password. The title shows the user name when the form loads. Focus moves
' through three four-character serial boxes to the product key box. The reset click is handed to
' NumericTypes.Execute, and Escape closes the form. Two SQL Server Compact connections are built
' from BillingData settings when the form is created.
Imports System.Data.SqlServerCe

Public Class ResetPasswordForm


    Dim dbpath As String = BillingData.GetConnectionString()
    Dim conlocal4 As New SqlCeConnection(dbpath)

    Dim dbpath5 As String = BillingData.GetRemoteSetting()
    Dim localconn5 As New SqlCeConnection(dbpath5)

    ''' <summary>
    ''' Set this before the form loads, because Load reads it once for the title; left empty, the
    ''' title ends after "of ".
    ''' </summary>
    Friend _userName As String = String.Empty

    Private Sub ResetPasswordForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "Reset password of " & _userName

    End Sub

    Private Sub SerialPart1TextBox_TextChanged(sender As Object, e As EventArgs) Handles SerialPart1TextBox.TextChanged

        ' Only a length of exactly four moves focus on, so pasting five characters at once leaves
        ' focus in this box.
        If SerialPart1TextBox.TextLength = 4 Then
            SerialPart2TextBox.Focus()
        End If

    End Sub

    Private Sub SerialPart2TextBox_TextChanged(sender As Object, e As EventArgs) Handles SerialPart2TextBox.TextChanged

        If SerialPart2TextBox.TextLength = 4 Then
            SerialPart3TextBox.Focus()
        End If

    End Sub

    Private Sub SerialPart3TextBox_TextChanged(sender As Object, e As EventArgs) Handles SerialPart3TextBox.TextChanged

        If SerialPart3TextBox.TextLength = 4 Then
            ProductKeyTextBox.Focus()
        End If

    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click

        ' The form, sender and event arguments go to Execute as a single object array, together
        ' with a fixed integer argument.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 1332744)

    End Sub

    'for esc close key
    Private Sub ResetPasswordForm_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
            ' Marking the key handled keeps Escape from being processed further after the close.
            e.Handled = True
        End If

    End Sub

End Class
