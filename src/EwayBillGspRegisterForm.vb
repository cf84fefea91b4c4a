' Builds a SQL Server Compact connection from the billing connection string, then sends the form's
' load and register clicks to NumericTypes.Execute with the form, sender, event arguments and a
' different number for each.
Imports System.Data.SqlServerCe

Public Class EwayBillGspRegisterForm

    Dim mCon As String
    Dim scon As SqlCeConnection
    Public Sub New()
        mCon = BillingData.GetConnectionString()
        ' The connection is created here but never opened in this file.
        scon = New SqlCeConnection(mCon)
        InitializeComponent()
    End Sub

    Private Sub EwayLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub GspVideoLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles GspVideoLinkLabel.LinkClicked
        System.Diagnostics.Process.Start("https://youtu.be/7CnamThlDaE")
    End Sub

    Private Sub RegisterButton_Click(sender As Object, e As EventArgs) Handles RegisterButton.Click
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 469992)
    End Sub
End Class
