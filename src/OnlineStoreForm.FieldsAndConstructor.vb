' Holds the state that the other parts of this partial form share: a SQL Server Compact connection
' built from the billing connection string, store identity and plan flags, search, filter and
' selection values for orders, items, categories and coupons, and flags for busy, loaded, changed
' and sync status. Field initializers run before the constructor body, so all of this exists
' before InitializeComponent builds the controls. Dispose releases the designer's component
' container and then the base form.
Imports System.Data.SqlServerCe

Partial Public Class OnlineStoreForm
    Inherits Form

    'Required by the Windows Form Designer

    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' The connection object is created closed, so code that queries through it has to open it
    ''' first.
    ''' </summary>
    Dim _connection As New SqlCeConnection(_connectionString)
    Dim _apiUrl As String = Defaults.CurrencySymbol
    Friend CreatedByUser As String = Defaults.CompanyName
    Friend StoreId As String = String.Empty
    Dim _storeUrl As String = String.Empty
    Dim _businessName As String = String.Empty
    Dim _acceptingOrders As Boolean = True
    Dim _isBusy As Boolean = False
    ''' <summary>
    ''' Friend, so code outside this class can read or set this changed flag.
    ''' </summary>
    Friend DataChanged As Boolean = False
    ''' <summary>
    ''' The store's zone goes by its Windows id where that is registered and by its time zone
    ''' database id (Asia/Kolkata) elsewhere, as under Mono.
    ''' </summary>
    Dim _storeTimeZone As TimeZoneInfo = If(TimeZoneInfo.GetSystemTimeZones().Any(Function(zone) zone.Id = "India Standard Time"),
        TimeZoneInfo.FindSystemTimeZoneById("India Standard Time"), TimeZoneInfo.FindSystemTimeZoneById("Asia/Kolkata"))
    Friend _storeId As Integer = 0
    Dim _isLoaded As Boolean = False
    Dim _bannerFlagA As Boolean = False
    Dim _hasPaidPlan As Boolean = False
    Dim _hasPremiumPlan As Boolean = False
    Dim _domainName As String = String.Empty
    ''' <summary>
    ''' Default page size, Friend so other code can change it before paging.
    ''' </summary>
    Friend PageSize As Integer = 200
    Friend ApiCredentials As String = String.Empty
    Dim _customerName As String = String.Empty
    Dim _address As String = String.Empty
    Dim _orderAmountTotal As String = String.Empty
    Dim _email As String = String.Empty
    Dim _paidAmountTotal As String = String.Empty
    Dim _orderNumber As String = String.Empty
    Dim _itemCount2 As String = String.Empty
    Dim _enabledItemCount As String = String.Empty
    Dim _allTimeSelected As Boolean = False
    Dim SearchText As String = String.Empty
    Dim StatusFilter As String = String.Empty
    Dim _closeWhenDone As Boolean = False
    Dim SelectedOrderId As String = String.Empty
    Dim _allRowsSelected As Boolean = False
    Dim _lastDeleteDone As Boolean = False
    ''' <summary>
    ''' These tables start empty instead of Nothing, so filtering or binding them before any load
    ''' does not hit a null reference.
    ''' </summary>
    Dim _categoryLookupTable As New DataTable
    Dim _filterExpression As String = String.Empty
    Dim _couponFilterText As String = String.Empty
    Dim _categoryFilter As String = String.Empty
    ''' <summary>
    ''' Starts as an empty array, not Nothing, so looping over it needs no null check.
    ''' </summary>
    Dim _leafCategoryIds As String() = {}
    Dim _closeWhenDone2 As Boolean = False
    Dim _selectedItemId As String = String.Empty
    Dim _categoriesTable As New DataTable
    Dim _clickedColumnIndex As Integer = 0
    Dim _allItemsSelected As Boolean = False
    Dim _categoriesTable2 As New DataTable
    Dim _categoryFilter2 As String = String.Empty
    Dim _collectionFilter As String = String.Empty
    Dim _currentCategory As String = String.Empty
    Dim _currentCollection As String = String.Empty
    Dim _closeAfterLoad As Boolean = False
    Dim _barcode As String = String.Empty
    Dim _notes As String = String.Empty
    Dim _closeAfterCouponsLoad As Boolean = False
    Dim _pendingSyncKey As String = String.Empty
    Dim _allRowsSelected2 As Boolean = False
    Dim _logoChanged As Boolean = False
    Dim _bannerChanged As Boolean = False
    Dim _syncInProgress As Boolean = False
    Dim _hasMoreItems As Boolean = False
    Dim _hasChanges As Boolean = False
    Dim _downSyncDone As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' left alone.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Being in Finally, the base form is still disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
