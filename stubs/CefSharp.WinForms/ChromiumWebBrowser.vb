' Stand-in for CefSharp's embedded browser: a plain control that shows the address it was given.
Imports System.Windows.Forms

Namespace CefSharp

    Public Interface IWebBrowser
        ReadOnly Property Address As String
    End Interface

End Namespace

Namespace CefSharp.WinForms

    Public Class ChromiumWebBrowser
        Inherits TextBox
        Implements IWebBrowser

        Public Sub New(ByVal address As String)
            Text = address
            Me.ReadOnly = True
            Multiline = True
            WordWrap = True
        End Sub

        Public ReadOnly Property Address As String Implements IWebBrowser.Address
            Get
                Return Text
            End Get
        End Property
    End Class

End Namespace
