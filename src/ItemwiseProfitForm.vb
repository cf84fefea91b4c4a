' Declares a Windows Forms window with a results grid, a background worker and a loading image,
' along with a SQL Server Compact connection and several DataTables and filter fields kept as
' per-form state. Every field gets its value when the form is constructed, before
' InitializeComponent runs in the constructor. Dispose releases the designer's component container
' first and then the base form.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ItemwiseProfitForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#If False Then
    Friend WithEvents lblcogs As System.Windows.Forms.Label
    Friend WithEvents DataGroupBox As GroupBox
#End If
    ''' <summary>
    ''' Only this field, BackgroundSearch and ImageLoading sit outside the #If False blocks, so they
    ''' are the only control fields compiled from these declarations.
    ''' </summary>
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
#If False Then
    Friend WithEvents btnreset As Button
    Friend WithEvents btnsearch As Button
    Friend WithEvents dtpupto As DateTimePicker
    Friend WithEvents dtpfrom As DateTimePicker
    Friend WithEvents AmountLabel As Label
    Friend WithEvents FilterPanel As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents lbltotal As Label
    Friend WithEvents DateRangeLabel As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents TypeComboBox As ComboBox
    Friend WithEvents TypeLabel As Label
    Friend WithEvents Days30Label As Label
    Friend WithEvents btntoday As Label
    Friend WithEvents YesterdayLabel As Label
    Friend WithEvents Days7Label As Label
    Friend WithEvents ShortcutPanel As Panel
#End If
    Friend WithEvents ImageLoading As PictureBox
#If False Then
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents GridPanel As Panel
    Friend WithEvents LayoutPanel As TableLayoutPanel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents PrintPanel As Panel
    Friend WithEvents EmailButton As PictureBox
    Friend WithEvents EmailPanel As Panel
    Friend WithEvents ExportPdfButton As PictureBox
    Friend WithEvents ExportPanel As Panel
    Friend WithEvents ExcelExportButton As PictureBox
    Friend WithEvents WaitMessageLabel As Label
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents ItemTypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents QtySoldColumn As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn As DataGridViewTextBoxColumn
    Friend WithEvents TaxAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents BrandComboBox As ComboBox
    Friend WithEvents BrandLabel As Label
    Friend WithEvents GroupComboBox As ComboBox
    Friend WithEvents GroupLabel As Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
#End If

    ''' <summary>
    ''' Evaluated once per form instance. Connection below relies on this field being declared
    ''' first, because VB runs field initializers in declaration order.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()

    ''' <summary>
    ''' The connection object is created here with the string above but is not opened.
    ''' </summary>
    Dim Connection As New SqlCeConnection(_connectionString)

    Dim IsBusy As Boolean = False

    Dim _salesTable As New DataTable

    Dim ItemsTable As New DataTable

    Dim TaxTable As New DataTable

    Dim BrandTable As New DataTable

    Dim GroupTable As New DataTable

    Dim SummaryTable As New DataTable

    Dim ExportTable As New DataTable

    Dim PrintTable As New DataTable

    Dim IsFiltered As Boolean = False

    Dim _selectedId As String = String.Empty

    Dim _fromDate As Date

    Dim _toDate As Date

    Dim FilterType As String = String.Empty

    Dim FilterBrand As String = String.Empty

    ''' <summary>
    ''' Accessing My.Forms.DashboardForm returns the project's default instance of that form and
    ''' creates it if none exists yet, so constructing this form can also construct the dashboard.
    ''' </summary>
    Dim _sessionValue As String = My.Forms.DashboardForm.CostingType

    Dim _parameterName As String = String.Empty

    Dim ParameterValues As New Dictionary(Of String, String)

    Dim SelectedGroup As String = String.Empty

    Dim SelectedBrand As String = String.Empty

    Dim IsLoaded As Boolean = False

    Dim ResultTable As New DataTable

    Dim _displayId As String = String.Empty

    ''' <summary>
    ''' All field initializers above have already run by the time InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures MyBase.Dispose still runs even if disposing the component
        ' container throws.
        Try
            ' disposing is False when called from the finalizer, where other managed objects must
            ' not be touched. components stays Nothing if the designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
