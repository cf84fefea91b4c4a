' Stand-in for CefSharp's embedded browser: a plain control that shows the address it was given.
Imports System.Windows.Forms

Namespace CefSharp.WinForms

    Public Class ChromiumWebBrowser
        Inherits TextBox

        Public Sub New(ByVal address As String)
            Text = address
            Me.ReadOnly = True
            Multiline = True
            WordWrap = True
        End Sub
    End Class

End Namespace
