Imports System.Data.SqlServerCe
Module AccessControl
    ''' <summary>
    ''' Connection strings are read once, when the module is first used.
    ''' </summary>
    Private connection As New SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
    Private remoteConnection As New SqlServerCe.SqlCeConnection(BillingData.GetRemoteSetting())
    Public IsAdminMode As Boolean = False
    Public IsReadOnly As Boolean = False
End Module
