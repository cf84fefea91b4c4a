''' <summary>
''' Starts the AnyDesk executable from the application folder. If that start throws, it opens the
''' download page in the default browser instead. The form closes in either case, and Cancel or
''' Escape also close it.
''' </summary>
Public Class RemoteSupportForm

    Private Sub RemoteSupportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Takes the window icon from the running executable.
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
    End Sub

    Private Sub ConnectButton_Click(sender As Object, e As EventArgs) Handles ConnectButton.Click
        Try
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\AnyDesk.exe")
            Me.Close()
        Catch ex As Exception
            System.Diagnostics.Process.Start("https://anydesk.com/en/downloads")
            Me.Close()
        End Try
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub RemoteSupportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Both statements after Then run only for Escape.
        If e.KeyCode = Keys.Escape Then Me.Close() : e.Handled = True
    End Sub

End Class
