' Declares part of a designer-generated Windows form: a Dispose override that releases the
' component container, private fields for a SQL Server Compact connection, several DataTables,
' date and text filters, and busy and step flags, plus a constructor that builds the controls. The
' field initializers run when the form is instantiated, before the constructor body calls
' InitializeComponent, so the connection object and tables already exist when the controls are
' created.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class InventoryForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base Form disposal still runs even if disposing the
        ' component container throws.
        Try
            ' The container is released only on an explicit Dispose call, where disposing is True;
            ' during finalization the managed container is left alone.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

#If False Then
    Friend WithEvents _excelExportButton As PictureBox
    Friend WithEvents _pdfExportButton As PictureBox
    Friend WithEvents _actionBarPanel As Panel
    Friend WithEvents _emailButton As PictureBox
    Friend WithEvents _exportPanel As Panel
    Friend WithEvents _printButton As PictureBox
    Friend WithEvents _filterPanel As Panel
    Friend WithEvents _layoutPanel As TableLayoutPanel
    Friend WithEvents _footerPanel As Panel
    Friend WithEvents _profitLabel As Label
    Friend WithEvents _backgroundSearchWorker As BackgroundWorker
    Friend WithEvents _cogsLabel As Label
    Friend WithEvents _panel8 As Panel
    Friend WithEvents _headerPanel As Panel
    Friend WithEvents _amountLabel As Label
    Friend WithEvents _thirtyDaysLabel As Label
    Friend WithEvents _loadingImage As PictureBox
    Friend WithEvents _noRecordsImage As PictureBox
    Friend WithEvents _yesterdayLabel As Label
    Friend WithEvents _typeComboBox As ComboBox
    Friend WithEvents _captionLabel As Label
    Friend WithEvents _label24 As Label
    Friend WithEvents _headerLabel As Label
    Friend WithEvents _waitMessageLabel As Label
    Friend WithEvents _todayLabel As Label
    Friend WithEvents _dataGridView As DataGridView
    Friend WithEvents _sevenDaysLabel As Label
    Friend WithEvents _panel5 As Panel
    Friend WithEvents _panel4 As Panel
    Friend WithEvents _dataGroupBox As GroupBox
    Friend WithEvents _uptoPicker As DateTimePicker
    Friend WithEvents _fromPicker As DateTimePicker
    Friend WithEvents _searchButton As Button
    Friend WithEvents _resetButton As Button
    Friend WithEvents _serialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents _itemTypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents _invoiceNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents _clientNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents _contactNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents _amountColumn As DataGridViewTextBoxColumn
    Friend WithEvents _taxColumn As DataGridViewTextBoxColumn
    Friend WithEvents _taxAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents _toolTip As ToolTip
#End If

    ''' <summary>
    ''' The connection string is fetched once per form instance, and the connection built from it is
    ''' not opened here.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Field initializers run in declaration order, so _connectionString is already assigned when
    ''' this connection is constructed.
    ''' </summary>
    Private _sqlConnection As New SqlCeConnection(_connectionString)
    Private _closeOnComplete As Boolean = False
    ''' <summary>
    ''' Each form instance gets its own empty tables, so nothing is shared between two open copies
    ''' of the form.
    ''' </summary>
    Private _resultTable As New DataTable
    Private _detailTable As New DataTable
    Private _stockTrackerTable As New DataTable
    Private _taxTable As New DataTable
    Private _itemTable As New DataTable
    Private _paymentTable As New DataTable
    Private _cogsTable As New DataTable
    Private _itemTable2 As New DataTable
    Private _reportRowsOutdated As Boolean = False
    Private _searchText As String = String.Empty
    Private _fromDate As Date
    Private _uptoDate As Date
    Private _clientFilter As String = String.Empty
    Private _invoiceFilter As String = String.Empty
    ''' <summary>
    ''' The currency code is read once when the form is created, so later changes to DashboardForm do
    ''' not reach this form.
    ''' </summary>
    Private _currencyCode As String = DashboardForm.CostingType
    Private _currentStep As String = String.Empty
    ''' <summary>
    ''' The cache starts empty and uses the default string comparer, so keys differing only in
    ''' letter case are stored as separate entries.
    ''' </summary>
    Private _settingsCache As New Dictionary(Of String, String)
    Private _isBusy As Boolean = False
    Private _exportTable As New DataTable
    Private _lastExportPath As String = String.Empty

    ''' <summary>
    ''' InitializeComponent runs after every field initializer above has completed, so control setup
    ''' can rely on those fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
