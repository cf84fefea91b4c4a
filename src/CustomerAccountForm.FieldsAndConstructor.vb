' Keeps the state of a customer account form: a SQL Server Compact connection, an Indian-rupee
' currency symbol, the video capture devices, client details, ledger data, selections and status
' flags. Field initializers run before the constructor body, so these values exist before
' InitializeComponent builds the controls. Dispose frees the designer components and then the base
' form.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Tile
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Drawing.Imaging
Imports DevExpress.XtraCharts
Imports System.ComponentModel

Partial Public Class CustomerAccountForm
    Inherits System.Windows.Forms.Form

#Region "Global Variables"
#Region "Variables(Internal)"

    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Constructing a SqlCeConnection does not open it.
    ''' </summary>
    Dim _connection As New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' Always uses the en-IN symbol, whatever the machine's current culture is.
    ''' </summary>
    Dim _currencySymbol As String = Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Video devices are listed once, when the form is built, so cameras attached later are not
    ''' included.
    ''' </summary>
    Dim _videoDevices As New FilterInfoCollection(FilterCategory.VideoInputDevice)
    Dim _deviceIndexes As New List(Of Integer)

    Dim _clientId As String = String.Empty

    Friend _clientId2 As String = String.Empty
    Friend _clientName As String = String.Empty
    Friend _clientContact As String = String.Empty

    Dim _address As String = String.Empty
    Friend IsAccountDisabled As Boolean = False


    Dim _salesMode As String = String.Empty
    Dim _isReady As Boolean = True

    Dim _accountLedgerTable As DataTable = New DataTable


    Friend CustomerAdded As Boolean = False
    Friend CustomerModified As Boolean = False

    Dim _closeAfterLedgerLoad As Boolean = False
    Dim _isClosed As Boolean = False

    Dim _openingBalance As Decimal = 0.0

    Dim _codeText As String = String.Empty

    Dim _suppressReload As Boolean = False

    Dim _imagePath As String = String.Empty
    Dim _selectedQuotationId As String = String.Empty
    Dim SelectedInvoiceNo As String = String.Empty
    Dim SelectedAlertId As String = String.Empty
    Dim _selectedInvoiceId As String = String.Empty
    Dim _gstinToLookup As String = String.Empty
#End Region

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            ' Components are freed only on explicit disposal, not during finalization.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 設計工具所需的

End Class
