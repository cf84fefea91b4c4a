' Declares the fields for a ledger report form: a database connection, a currency symbol, a date
' range, data tables, running totals and a local report document. The constructor builds the
' designer controls, and Dispose releases the components container before the base form. The field
' initializers run when each instance is created.
Imports System.Globalization
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlServerCe

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class LedgerReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In Visual Basic, field initializers run before the rest of the constructor, so the
    ''' connection, tables and report already exist when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose, and only when the container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

#If False Then
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TotalLabel As Label
    Friend WithEvents LayoutPanel As TableLayoutPanel
    Friend WithEvents PrintPanel As Panel
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents EmailPanel As Panel
    Friend WithEvents btnemail As PictureBox
    Friend WithEvents Panel7 As Panel
    Friend WithEvents btnexportpdf As PictureBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents btnexcelexport As PictureBox
    Friend WithEvents btnreset As Button
    Friend WithEvents btn30days As Label
    Friend WithEvents btntoday As Label
    Friend WithEvents btnyesterday As Label
    Friend WithEvents btn7days As Label
    Friend WithEvents btnsearch As Button
    Friend WithEvents dtpupto As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents RangePanel As Panel
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents dtpfrom As DateTimePicker
    Friend WithEvents GroupBoxData As GroupBox
    Friend WithEvents Label24 As Label
    Friend WithEvents ImageLoading As PictureBox
    Friend WithEvents ImageNoRecords As PictureBox
    Friend WithEvents RecordDate As DataGridViewTextBoxColumn
    Friend WithEvents TranDate As DataGridViewTextBoxColumn
    Friend WithEvents PayMode As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents BalanceColumn As DataGridViewTextBoxColumn
#End If

    ''' <summary>
    ''' Each form instance reads the connection string once and builds its own connection object,
    ''' which is not opened at this point.
    ''' </summary>
    Dim ConnectionString As String = BillingData.GetConnectionString()
    Dim SQLConnect As New SqlCeConnection(ConnectionString)
    ''' <summary>
    ''' The currency symbol always comes from the Indian English culture, the rupee sign, whatever
    ''' the machine's regional settings are.
    ''' </summary>
    Dim BillingCurrency As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    Dim FromDate As DateTime
    Dim EndDate As DateTime

    Dim dtsearctable As New DataTable
    Dim SummaryTable As New DataTable

    Dim IsBusy As Boolean = False
    Dim TotalAmount As Decimal = 0
    ''' <summary>
    ''' These three fields are Friend, so other code in the same assembly can set them, and each
    ''' starts as an empty string.
    ''' </summary>
    Friend billbillcustid As String = String.Empty
    Friend ClientCode As String = String.Empty
    Friend AccountType As String = String.Empty
    Dim CustomerName As String = String.Empty

    Dim isLoadCustomer As Boolean = False
    Dim ClosingBalance As Decimal = 0
    ''' <summary>
    ''' Each form holds its own report document and print table.
    ''' </summary>
    Dim rptdocument As New LocalReport
    Dim dtreportprint As New DataTable
    Dim billcustname As String = String.Empty

End Class
