Imports System.Data.SqlServerCe
Module AccessControl
    ''' <summary>
    ''' Connection strings are read once, when the module is first used.
    ''' </summary>
    Private connection As New SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
    Private remoteConnection As New SqlServerCe.SqlCeConnection(BillingData.GetRemoteSetting())
    Public IsAdminMode As Boolean = False
    Public IsReadOnly As Boolean = False

    ''' <summary>
    ''' Whether the licensed edition grants a feature ("report.export", "data.backup", ...). Callers ask
    ''' only in the Lite edition (IsAdminMode), which grants none of them.
    ''' </summary>
    Public Function IsRoleValid(ByVal role As String) As Boolean
        Return False
    End Function
    ''' <summary>
    ''' The Lite edition's limit checks: invoices (IsManager), customers (IsViewer), items (IsAccountant),
    ''' expenses (IsStaffUser), suppliers (IsCashier). Callers ask only in the Lite edition (IsAdminMode). The
    ''' limits are not in the program, so each counts as reached there.
    ''' </summary>
    Public Function IsManager() As Boolean
        Return True
    End Function
    Public Function IsViewer() As Boolean
        Return True
    End Function
    Public Function IsAccountant() As Boolean
        Return True
    End Function
    Public Function IsStaffUser() As Boolean
        Return True
    End Function
    Public Function IsCashier() As Boolean
        Return True
    End Function
End Module
