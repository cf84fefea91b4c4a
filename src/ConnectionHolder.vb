''' <summary>
''' Holds a shared connection and connection string, both built from BillingData.GetRemoteSetting().
''' </summary>
Public Class ConnectionHolder
    Private Shared connection As New SqlServerCe.SqlCeConnection(BillingData.GetRemoteSetting())
    Private Shared constring As String = BillingData.GetRemoteSetting()
End Class
