' Holds the shared state of a partial Windows Forms class that other parts of the class use: a SQL
' Server Compact connection, several DataTables, a LocalReport from the Microsoft report viewer
' library, and flags and counters for searching, loading and printing. Every field is set when an
' instance is constructed, before the constructor body calls InitializeComponent. Most control
' declarations sit inside #If False blocks, so they are excluded from compilation and only
' LinkPrint is declared here.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms

Partial Public Class InvoiceListForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers such as the connection, tables and report run before this body, so they
    ''' already exist when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True);
            ' when disposing is False, this step is skipped and only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' Declarations between #If False and #End If are excluded from compilation, so none of these
    ''' fields exist in the built class.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents PanelMessage As System.Windows.Forms.Panel
    Friend WithEvents lblmsg As Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents btnsearch1 As System.Windows.Forms.Button
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents chkmobile As System.Windows.Forms.CheckBox
    Friend WithEvents chkclient As System.Windows.Forms.CheckBox
    Friend WithEvents MaskLabel As System.Windows.Forms.Label
    Friend WithEvents txtkeyword As System.Windows.Forms.TextBox
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerMessage As System.Windows.Forms.Timer
    Friend WithEvents BackgroundLoadGrid As System.ComponentModel.BackgroundWorker
    Friend WithEvents chkinvoiceno As System.Windows.Forms.CheckBox
    Friend WithEvents PrintExportEmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkitemname As System.Windows.Forms.CheckBox
    Friend WithEvents MarkAsPAIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateInvoiceCloneMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PeriodComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PanelSecond As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelThird As System.Windows.Forms.Panel
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents ToDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents PanelFourth As System.Windows.Forms.Panel
    Friend WithEvents ToLabel As System.Windows.Forms.Label
    Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnsearch As System.Windows.Forms.Button
    Friend WithEvents SummaryPanel As System.Windows.Forms.Panel
    Friend WithEvents PaidLabel As System.Windows.Forms.Label
    Friend WithEvents lblunpaid As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents PanelSixth As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OverdueLabel As System.Windows.Forms.Label
    Friend WithEvents SelectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents FilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents btnexcel As System.Windows.Forms.Button
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents ImageNoRecords As System.Windows.Forms.PictureBox
    Friend WithEvents LinkPaid As System.Windows.Forms.LinkLabel
    Friend WithEvents SelectAll As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuotationNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MobileNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Address As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientGSTIN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientState As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DueDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreatedOn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ConvertToDeliveryNoteMenuItem As System.Windows.Forms.ToolStripMenuItem
#End If
    ''' <summary>
    ''' This is the only field in this group that lies outside the excluded blocks, so it is the
    ''' only one compiled.
    ''' </summary>
    Friend WithEvents LinkPrint As System.Windows.Forms.LinkLabel
#If False Then
    ''' <summary>
    ''' Excluded from compilation like the earlier block, so these four names are not members of the
    ''' class.
    ''' </summary>
    Friend WithEvents BackgroundPrinting As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblmsgwait As System.Windows.Forms.Label
    Friend WithEvents PanelPrint As System.Windows.Forms.Panel
    Friend WithEvents CancelLink As LinkLabel
#End If

    ''' <summary>
    ''' The connection string is read separately for each new form instance, at construction.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' VB runs field initializers in declaration order, so this line must stay below
    ''' _connectionString; if the two were swapped, the constructor would receive Nothing. The
    ''' connection is only created here, not opened.
    ''' </summary>
    Private _connection As New SqlCeConnection(_connectionString)
    Private _searchData As New DataTable()
    ''' <summary>
    ''' These are Friend rather than Private, so other code in the same assembly can read the chosen
    ''' invoice's id and number. Both start empty until something assigns them.
    ''' </summary>
    Friend _selectedInvoiceId As String = String.Empty, _selectedInvoiceNo As String = String.Empty
    Dim _closeAfterPrint As Boolean = False
    Dim _callerMode As String = String.Empty, _keywordFilter As String = String.Empty, _searchField As String = String.Empty, _itemFilter As String = String.Empty
    ''' <summary>
    ''' All four flags start True, so each of these search options is on by default.
    ''' </summary>
    Dim _showInvoiceNo As Boolean = True, _showClient As Boolean = True, _showItemName As Boolean = True, _showMobile As Boolean = True
    Private _periodKey As String = String.Empty
    ''' <summary>
    ''' Until they are assigned, both dates hold the default value of the Date type.
    ''' </summary>
    Dim _fromDate As Date, _toDate As Date
    ''' <summary>
    ''' Reading My.Forms.DashboardForm uses that form's default instance and creates it if it does
    ''' not exist yet. Each string is copied once, at construction, so later changes on the
    ''' dashboard are not seen here.
    ''' </summary>
    Private _paidText As String = My.Forms.DashboardForm.InvoicePrinterName, _addressText As String = My.Forms.DashboardForm.PosPrinterName, _overdueText As String = My.Forms.DashboardForm.PrintScale, _totalText As String = My.Forms.DashboardForm.PrintScaleMode
    ''' <summary>
    ''' These two flags start False and are the per-instance markers for search and load work in
    ''' progress.
    ''' </summary>
    Dim _isSearchRunning As Boolean = False
    Dim _isLoadRunning As Boolean = False
    Private _gridData As New DataTable
    Private _printData As New DataTable
    Private _paidData As New DataTable
    Private _unpaidData As New DataTable
    Private _overdueData As New DataTable
    Private _exportData As New DataTable


    ''' <summary>
    ''' One LocalReport is created per form instance and is reused for every report this instance
    ''' renders.
    ''' </summary>
    Dim _report As New LocalReport
    Dim _firstLoad As Boolean = True
    Dim _isPrinting As Boolean = False


    ''' <summary>
    ''' The printing counters start at zero and the cancel flags start False, so each new form
    ''' begins with no print job state.
    ''' </summary>
    Dim _cancelRequested As Boolean = False
    Dim _printFileName As String = String.Empty
    Dim _printIndex As Integer = 0
    Dim _printCount As Integer = 0
    Dim _printCancelled As Boolean = False
End Class
