' Holds the state behind a form that works with supplier accounts and their purchases. Field
' initializers read a connection string and build a SQL Server Compact connection object as soon
' as the form is constructed, before the constructor body calls InitializeComponent. Public and
' Friend flags such as the supplier identity, edit mode, refresh and active state are left open
' for other code to set and read. Disposal releases the component container first and then always
' hands off to the base form.
Imports System.Data.SqlServerCe


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class AccountsForm
    Inherits System.Windows.Forms.Form

#If False Then
    ''' <summary>
    ''' The condition is the literal False, so the compiler skips every declaration in this block
    ''' and none of these controls exist as fields from here; a control the form uses must be
    ''' declared where the compiler sees it.
    ''' </summary>
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btndisable As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnReminder As System.Windows.Forms.PictureBox
    Friend WithEvents lblacstatus As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lblSupplierBalance As System.Windows.Forms.Label
    Friend WithEvents lblSign As System.Windows.Forms.Label
    Friend WithEvents txtopbalance As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtpan As System.Windows.Forms.TextBox
    Friend WithEvents cmbTaxState As System.Windows.Forms.ComboBox
    Friend WithEvents errorGstState As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtconperson As System.Windows.Forms.TextBox
    Friend WithEvents txtcontactno As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbstate As System.Windows.Forms.ComboBox
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcountry As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtpin As System.Windows.Forms.TextBox
    Friend WithEvents label23 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents errorName As System.Windows.Forms.PictureBox
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewAccounts As System.Windows.Forms.DataGridView
    Friend WithEvents btnAccountPayment As System.Windows.Forms.Button
    Friend WithEvents BackgroundLoadAccounts As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnPayHistorySearch As System.Windows.Forms.Button
    Friend WithEvents dtpPayHistoryTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents dtppayhisfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents groupBoxPaymentHistory As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPayHistory As System.Windows.Forms.DataGridView
    Friend WithEvents imageNoRecords As System.Windows.Forms.PictureBox
    Friend WithEvents colTranDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTextBox8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTextBox9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents colCr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPurchaseId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPBillNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPurchaseDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSgst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIgst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colShipping As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRoundOff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRemarks As System.Windows.Forms.DataGridViewTextBoxColumn
#End If

#Region "DEFINE"


    ''' <summary>
    ''' Runs during construction, before InitializeComponent, so any failure reading the connection
    ''' string surfaces when the form is created.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Creating a SqlCeConnection does not open it, so code using this field must open the
    ''' connection before it runs a command.
    ''' </summary>
    Dim _connection As New SqlCeConnection(_connectionString)

    ''' <summary>
    ''' Both fields are declared by one statement and start as empty strings rather than Nothing, so
    ''' callers can compare them with String.Empty without a null check.
    ''' </summary>
    Public _supplierId As String = String.Empty, _supplierName As String = String.Empty
    Public _isEditMode As Boolean

    ''' <summary>
    ''' A Date field defaults to its minimum value, 1 January year 1, until it is assigned.
    ''' </summary>
    Private _fromDate As Date
    Private _toDate As Date


    Private _closeAfterSave As Boolean = False
    Private _hasChanges As Boolean = False
    Public _openedFromPurchase As Boolean = False
    Public _refreshRequired As Boolean = False
    Friend _accountActive As Boolean = False



    ''' <summary>
    ''' For a Decimal, Nothing means the default value, so this starts at 0D rather than as an
    ''' absent value.
    ''' </summary>
    Private _openingBalance As Decimal = Nothing


#End Region

    ''' <summary>
    ''' Both tables are created empty with the form, so code can fill or clear them without checking
    ''' for Nothing first.
    ''' </summary>
    Private _accountsTable As New Data.DataTable
    Private _purchasesTable As New Data.DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing flag is True only on an explicit Dispose call; on the finalizer path
            ' the component container is left alone.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Because it sits in Finally, the base form is disposed even when disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
