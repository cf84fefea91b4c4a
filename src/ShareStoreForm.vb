' Shares a store link: the caller sets the store name and URL fields, and each icon click either
' copies the URL or builds a message and opens a WhatsApp, Facebook or Twitter share address, then
' closes the form.
Imports System.Web

Public Class ShareStoreForm

    ''' <summary>
    ''' Set by the caller before the form is shown; every click handler reads it.
    ''' </summary>
    Friend _storeUrl As String = String.Empty

    Friend _storeName As String = String.Empty

#Region "FORM EVENTS"

    Private Sub ShareStoreForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
#End Region

#Region "IMAGE ICON EVENTS"

    Private Sub CopyImage_Click(sender As Object, e As EventArgs) Handles CopyImage.Click
        Clipboard.SetText(_storeUrl)
        MessageBox.Show("Store URL Copied!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
        Return
    End Sub

    Private Sub WhatsAppImage_Click(sender As Object, e As EventArgs) Handles WhatsAppImage.Click
        Dim msg As String = "I ♥ this online store of " & _storeName & "! Please visit for more information " & _storeUrl & System.Environment.NewLine & System.Environment.NewLine & "Powered By Weltazo ZalvoVia"
        ' UrlEncode turns spaces into '+' and the heart and line breaks into percent escapes, so
        ' the whole message stays one query value.
        Process.Start("https://web.whatsapp.com/send?text=" & HttpUtility.UrlEncode(msg) & "&app_absent=1")
        Me.Close()
        Return
    End Sub

    Private Sub FacebookImage_Click(sender As Object, e As EventArgs) Handles FacebookImage.Click
        ' This message leaves out the URL, which is sent separately in the u parameter.
        Dim msg As String = "I ♥ this online store of " & _storeName & "! Please visit for more information" & System.Environment.NewLine & System.Environment.NewLine & "Powered By Weltazo ZalvoVia"
        Process.Start("https://www.facebook.com/sharer/sharer.php?u=" & HttpUtility.UrlEncode(_storeUrl) & "&t=" & HttpUtility.UrlEncode(msg) & "&app_absent=1")
        Me.Close()
        Return
    End Sub

    Private Sub TwitterImage_Click(sender As Object, e As EventArgs) Handles TwitterImage.Click
        Dim msg As String = "I ♥ this online store of " & _storeName & "! Please visit for more information " & _storeUrl & System.Environment.NewLine & System.Environment.NewLine & "Powered By Weltazo ZalvoVia"
        ' The URL goes both inside the text and in the url parameter.
        Process.Start("https://twitter.com/share?text=" & HttpUtility.UrlEncode(msg) & "&url=" & HttpUtility.UrlEncode(_storeUrl))
        Me.Close()
        Return
    End Sub
#End Region

    Private Sub ShareStoreForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without sharing anything.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
