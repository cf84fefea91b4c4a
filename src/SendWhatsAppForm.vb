' Builds a WhatsApp Web send link from fields the caller sets before showing the form, and opens
' it in a Chromium browser that fills MainPanel. Any formatting failure shows the error and closes
' the form before the browser exists.
Imports System.Net
Imports CefSharp.WinForms

Public Class SendWhatsAppForm

    Dim messageText As String = String.Empty
    Friend RawMessage As String = String.Empty
    Friend Note As String = String.Empty
    Friend Template As String = String.Empty
    Friend PhoneNumber As String = String.Empty
    Friend FormatFlagOne As String = String.Empty
    Friend FormatFlagTwo As String = String.Empty
    Private WithEvents browser As ChromiumWebBrowser

    Private Sub SendWhatsAppForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim url As String
        Try
            messageText = SmsService.GetMessageFormat(RawMessage)
            messageText = SmsService.ReplaceTemplateTokens(messageText, Template, FormatFlagOne, FormatFlagTwo, String.Empty, String.Empty, String.Empty, String.Empty)
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppInfo.AppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End Try
        ' Encodes the finished text as one query value; the footer below is encoded separately, so
        ' it is not encoded twice.
        messageText = Uri.EscapeDataString(messageText)
        If Defaults.UseBoldFont = True Then
            ' Three percent-encoded CRLF pairs put blank lines before the footer.
            messageText = messageText + "%0D%0A%0D%0A%0D%0A" & Uri.EscapeDataString("Created and sent using " & AppInfo.AppName)
        End If
        ' PhoneNumber follows the fixed 91 prefix without escaping or checks.
        url = "https://web.whatsapp.com/send?phone=91" + PhoneNumber + "&text=" + messageText
        browser = New ChromiumWebBrowser(url) With {
           .Dock = DockStyle.Fill
       }
        MainPanel.Controls.Add(browser)
    End Sub

    Private Sub SendWhatsAppForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
