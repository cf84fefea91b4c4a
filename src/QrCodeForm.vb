Imports QRCoder

''' <summary>
''' Shows the online store's link as a QR code under the store's name, for customers to scan. The
''' caller sets StoreLink and StoreTitle before showing it.
''' </summary>
Public Class QrCodeForm
    Friend StoreLink As String = String.Empty
    Friend StoreTitle As String = String.Empty

    Private Sub QrCodeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        StoreTitleLabel.Text = StoreTitle
        StoreLinkLabel.Text = StoreLink
        If StoreLink <> String.Empty Then
            Using generator As New QRCodeGenerator()
                Using data As QRCodeData = generator.CreateQrCode(StoreLink, QRCodeGenerator.ECCLevel.Q)
                    Using code As New QRCode(data)
                        QrPictureBox.Image = AppUtilities.ScaleImageProportionally(code.GetGraphic(20), QrPictureBox.Width, QrPictureBox.Height)
                    End Using
                End Using
            End Using
        End If
    End Sub

    Private Sub QrCodeForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
