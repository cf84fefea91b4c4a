' Holds the state of a purchase entry form: a SQL Server Compact connection, item, supplier and
' invoice details, decimal totals, and flags for editing, loading and printing. The connection
' string and connection are built from field initializers when the form is constructed, before the
' constructor body calls InitializeComponent. Friend and Public fields can be read and set from
' elsewhere in the assembly, while Private ones stay within this class. Dispose releases the
' designer's components and then always hands off to the base form.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseEntryForm
    Inherits Form

    'Required by the Windows Form Designer

#Region "PRIVATE MEMBERS"
    ''' <summary>
    ''' This must stay above _connection, because VB runs field initializers in declaration order.
    ''' Moved below, the connection would receive an unset string.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' This only creates the connection object; creating it does not open the connection.
    ''' </summary>
    Private _connection As New SqlCeConnection(_connectionString)

    Friend ItemCode As String = String.Empty
    Friend ItemDescription As String = String.Empty
    Private _itemId As String = String.Empty
    Private _stockTrackerId As String = String.Empty
    Friend ItemCategory As String = String.Empty
    Private InvoiceNumber As String = String.Empty
    Private _supplierId As String = String.Empty
    Private IsEditing As Boolean = False
    Friend IsNewItem As Boolean = False
    Friend ItemTable As New DataTable
    Friend SelectedItemId As String = String.Empty
    Friend IsEditing2 As Boolean = False
    Friend Reference As String = String.Empty
    Private SupplierTable As New DataTable

    ''' <summary>
    ''' For a Decimal, Nothing means zero, so these totals start at 0 rather than being unset.
    ''' </summary>
    Private _netAmount As Decimal = Nothing
    Private _previousBalance As Decimal = Nothing
    Private _totalQuantity As Decimal = Nothing

    Private _supplierName As String = String.Empty
    Private _isFirstLoad As Boolean = True
    Private _isLoading As Boolean = False
    Private IsCancelled As Boolean = False
    Private BalanceShown As Boolean = False
    Private _isPrinting As Boolean = False
    ''' <summary>
    ''' A new entry starts as "UNPAID" until code changes the status.
    ''' </summary>
    Private _paymentStatus As String = "UNPAID"
    Private _discountSetting As String = Defaults.DefaultDiscount
    Private _supplierAddress As String = String.Empty
    Private _supplierEmail As String = String.Empty
    Private ContactPhone As String = String.Empty
    Private _remarks As String = String.Empty
    Private _previousPaid As Decimal = Nothing
    Private LookupCache As New Dictionary(Of String, String)
    Private IsSaved As Boolean = False
    Private HasProductNames As Boolean = False

    Public OrderNumber As String = String.Empty
    Public OrderDate As String = String.Empty
    Public ShippingMethod As String = String.Empty
    Public TransporterName As String = String.Empty
    Public TransporterGstin As String = String.Empty
    Public MiscDetails As String = String.Empty
    Public IsPaid As Boolean = False

    Private _salePrice2 As String = String.Empty
    Private _salePrice3 As String = String.Empty
    Private _expiryDate As String = String.Empty
    Private BatchExpiryDate As String = String.Empty
    Private SerialQuantity As String = String.Empty
    Private ItemTaxListClosed As Boolean = False
    Private CessListClosed As Boolean = False
    Private ViewName As String = "PURCHASEITEMSUPPLIER"
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer added none. The Finally block makes sure
            ' MyBase.Dispose still runs even if disposing the components throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
