' Keeps a lock screen open until the password typed matches the user held in _userName. Pressing
' Enter clicks the unlock button. The click checks the password against UserMaster and, only on a
' match, sets the unlock flag that the closing handler reads, so the form closes with DialogResult
' OK.
Imports System.Data.SqlServerCe

Public Class ScreenLockForm
    'Declaring Connection string globally
    Dim strCon As String = BillingData.GetConnectionString()
    Dim sqlCon As New SqlCeConnection(strCon)
    ''' <summary>
    ''' Not assigned here; while it stays empty the query looks for an empty user name.
    ''' </summary>
    Friend _userName As String = String.Empty
    Dim unlock As Boolean = False

    Private Sub ScreenLockForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Set Focus on form Load
        PasswordTextBox.Focus()
    End Sub

    Private Sub ScreenLockForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Prevent to close the screen
        If unlock = False Then
            ' Cancels every close, including Me.Close, until a match sets unlock.
            e.Cancel = True
        End If
    End Sub

    Private Sub UnlockButton_Click(sender As Object, e As EventArgs) Handles UnlockButton.Click

        'Validation If Password is empty
        Dim password As String = Trim(PasswordTextBox.Text)
        ' Trim means whitespace-only input is rejected before the database is opened.
        If password = "" Then
            MessageBox.Show("Enter Valid Password", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'login query
        sqlCon.Open()
        ' Any returned row counts as a match; the user must also be active and not deleted.
        Dim query As String = "Select UserName, Id from UserMaster where UserName = @UserName And UserPassword = @Password And Active = @Active and Deleted = 0"
        Dim command As New SqlCeCommand(query, sqlCon)
        command.Parameters.AddWithValue("UserName", _userName)
        command.Parameters.AddWithValue("Password", password)
        command.Parameters.AddWithValue("Active", True)
        Dim sqlreader As SqlCeDataReader
        sqlreader = command.ExecuteReader

        If sqlreader.Read = True Then
            sqlreader.Close()
            sqlCon.Close()
            ' Must be set before Close, or FormClosing cancels it.
            unlock = True
            Me.DialogResult = DialogResult.OK
            Me.Close()
            Exit Sub
        End If

        PasswordTextBox.Text = ""
        PasswordTextBox.Focus()
        MessageBox.Show("Enter Valid Password", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        sqlreader.Close()
        sqlCon.Close()
    End Sub

    Private Sub PasswordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles PasswordTextBox.KeyDown
        If e.KeyCode = Keys.Return Then
            UnlockButton.PerformClick()
        End If
    End Sub
End Class
