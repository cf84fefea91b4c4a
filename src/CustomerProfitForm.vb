' Declares the state of a Windows Forms screen that queries a SQL Server Compact database: one
' connection, several in-memory DataTables, date-range and filter values, and busy and close
' flags. Field initializers run in declaration order when an instance is built. The constructor
' then lays out the controls, and Dispose releases the designer's components.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class CustomerProfitForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#If False Then
    ''' <summary>
    ''' The condition of this block is the constant False, so none of these control declarations are
    ''' compiled.
    ''' </summary>
    Friend WithEvents lblcogs As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents btnprint As PictureBox
    Friend WithEvents Panel10 As Panel
    Friend WithEvents btnemail As PictureBox
    Friend WithEvents Panel11 As Panel
    Friend WithEvents btnexportpdf As PictureBox
    Friend WithEvents Panel12 As Panel
    Friend WithEvents btnexcelexport As PictureBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents lblamount As Label
    Friend WithEvents btn30days As Label
    Friend WithEvents btnyesterday As Label
    Friend WithEvents cmbtype As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btntoday As Label
    Friend WithEvents btn7days As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents lbltotal As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents GroupBoxData As GroupBox
    Friend WithEvents lblmsgwait As Label
    Friend WithEvents ImageLoading As PictureBox
    Friend WithEvents ImageNoRecords As PictureBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents dtpfrom As DateTimePicker
    Friend WithEvents btnsearch As Button
    Friend WithEvents dtpupto As DateTimePicker
    Friend WithEvents btnreset As Button
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNo As DataGridViewTextBoxColumn
    Friend WithEvents ClientName As DataGridViewTextBoxColumn
    Friend WithEvents ContactNo As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents Tax As DataGridViewTextBoxColumn
    Friend WithEvents TaxAmt As DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As ToolTip
#End If

    ''' <summary>
    ''' Read once per form instance. The next line needs this field to be set already, so the two
    ''' must stay in this order.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' The connection is only constructed here, not opened.
    ''' </summary>
    Private _sqlConnection As New SqlCeConnection(_connectionString)

    Private _closeRequested As Boolean = False

    Private _invoiceTable As New DataTable
    Private _reportTable As New DataTable
    Private _purchaseTable As New DataTable
    Private _detailTable As New DataTable
    Private _lookupTable As New DataTable
    Private _tempTable As New DataTable
    Private _exportTable As New DataTable
    Private _itemTable As New DataTable

    Private _isSearchPending As Boolean = False
    Private _searchKeyword As String = String.Empty

    ''' <summary>
    ''' Both dates stay at DateTime.MinValue until assigned, because DateTime is a value type.
    ''' </summary>
    Private _fromDate As DateTime
    Private _toDate As DateTime

    Private _clientFilter As String = String.Empty
    Private _invoiceFilter As String = String.Empty
    ''' <summary>
    ''' Captured once, when this form is created, from the default DashboardForm instance, which
    ''' My.Forms creates if it does not exist yet. Later changes on the dashboard do not reach this
    ''' field.
    ''' </summary>
    Private _defaultTypeFilter As String = My.Forms.DashboardForm.CostingType
    Private _currentStep As String = String.Empty

    Private _filterValues As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private _isBusy As Boolean = False

    Private _exportData As New DataTable
    Private _lastQuery As String = String.Empty

    ''' <summary>
    ''' The field initializers above have already run by the time InitializeComponent builds the
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Child components are released only on an explicit dispose, not during finalization,
            ' and only when the container exists.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The Finally block makes base cleanup run even if disposing a component throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
