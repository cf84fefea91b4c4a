' Holds the state for a profit and loss summary form. It keeps a SQL Server Compact connection
' built from the billing connection string, and separate DataTables for sales, purchases, returns,
' expenses, income, stock, discounts, customers and items. It also keeps a report table, an export
' table, a date range and running totals. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ProfitLossSummaryForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' Declarations between #If False and #End If are left out by conditional compilation, so none
    ''' of these fields exist in the built class.
    ''' </summary>
    Friend WithEvents btnexport As System.Windows.Forms.LinkLabel
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBoxData As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnreset As System.Windows.Forms.Button
    Friend WithEvents btn30days As System.Windows.Forms.Label
    Friend WithEvents btntoday As System.Windows.Forms.Label
    Friend WithEvents btnyesterday As System.Windows.Forms.Label
    Friend WithEvents btn7days As System.Windows.Forms.Label
    Friend WithEvents btnsearch As System.Windows.Forms.Button
    Friend WithEvents dtpupto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents dtpfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ImageLoading As System.Windows.Forms.PictureBox
    Friend WithEvents ImageNoRecords As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents btnprint As System.Windows.Forms.PictureBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btnemail As System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents btnexportpdf As System.Windows.Forms.PictureBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnexcelexport As System.Windows.Forms.PictureBox
    Friend WithEvents lblmsgwait As System.Windows.Forms.Label
    Friend WithEvents Blank1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtySold As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Blank2 As System.Windows.Forms.DataGridViewTextBoxColumn
#End If

    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' VB runs field initializers in declaration order, so _connectionString is already set here;
    ''' the connection is only constructed, not opened.
    ''' </summary>
    Private _connection As New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' The symbol always comes from the en-IN culture, whatever the user's regional settings are.
    ''' </summary>
    Private _currencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    Private _isLoaded As Boolean = False
    Private _reportTable As New DataTable
    Private _saleTable As New DataTable
    Private _purchaseTable As New DataTable
    Private _returnTable As New DataTable
    Private _expenseTable As New DataTable
    Private _incomeTable As New DataTable
    Private _stockTable As New DataTable
    Private _discountTable As New DataTable
    Private _customerTable As New DataTable
    Private _itemTable As New DataTable

    ''' <summary>
    ''' _fromDate and _toDate hold DateTime.MinValue until code assigns a range.
    ''' </summary>
    Private _total As Decimal = 0, _fromDate As DateTime, _toDate As DateTime
    ''' <summary>
    ''' Reading My.Forms.DashboardForm creates that form's default instance if none exists;
    ''' CostingType is copied once here, so later changes on the dashboard are not seen by this
    ''' form.
    ''' </summary>
    Private _filterText As String = String.Empty, _sessionValue As String = My.Forms.DashboardForm.CostingType, _queryText As String = String.Empty
    Private _columnMap As New Dictionary(Of String, String)
    Private _reportTitle As String = String.Empty
    Private _exportTable As New DataTable
    Private _reportPeriod As String = String.Empty
    ''' <summary>
    ''' The four totals start at zero and must be reset before a new report is summed again.
    ''' </summary>
    Private _totalSold As Decimal = 0
    Private _totalCost As Decimal = 0
    Private _netAmount As Decimal = 0
    Private _totalProfit As Decimal = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures the base form is disposed even if disposing the components throws.
        Try
            ' Managed components are released only on an explicit Dispose call, and only if the
            ' container was created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
