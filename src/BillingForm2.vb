' Holds the state of a billing form: the database connection, the current bill, its customer,
' totals, payments, print settings, barcode input and held-bill data, all kept in instance fields
' that the form's methods share. Field initializers run when the form is created, before the
' constructor body. The constructor then builds the controls, and Dispose releases the component
' container before handing off to the base Form. The designer control declarations sit in a
' disabled conditional block, so the compiler ignores them.
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Imports System.Threading
Imports System.Threading.Thread
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Net.Sockets
Imports System.Resources
Imports System.Object
Imports Microsoft.PointOfService
Imports Microsoft.Reporting.WinForms

Imports System.Collections.Generic
Imports System.Xml.XPath

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class BillingForm2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' Everything between #If False and #End If is excluded from compilation, so these WithEvents
    ''' declarations create no fields and no event bindings in this class. Editing them has no
    ''' effect on the build unless the condition changes.
    ''' </summary>
    Friend WithEvents DataGridViewParticulars As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbclient As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btngst As System.Windows.Forms.Button
    Friend WithEvents btnnongst As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents btngenerate As System.Windows.Forms.Button
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents lblroundoffamt As System.Windows.Forms.Label
    Friend WithEvents lbldiscountamt As System.Windows.Forms.Label
    Friend WithEvents lblsgstamt As System.Windows.Forms.Label
    Friend WithEvents lblcgstamt As System.Windows.Forms.Label
    Friend WithEvents lbldiscount As System.Windows.Forms.Label
    Friend WithEvents lblroundoff As System.Windows.Forms.Label
    Friend WithEvents lblsgst As System.Windows.Forms.Label
    Friend WithEvents lblcgst As System.Windows.Forms.Label
    Friend WithEvents lbltotalamt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimerPrinterStatus As System.Windows.Forms.Timer
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TimerTime As System.Windows.Forms.Timer
    Friend WithEvents DataGridViewCategory As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lbltime As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btnsearch As System.Windows.Forms.Button
    Friend WithEvents txtitemsearch As System.Windows.Forms.TextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents rbtagging As System.Windows.Forms.RadioButton
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents rbcode As System.Windows.Forms.RadioButton
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents rbname As System.Windows.Forms.RadioButton
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewItems As System.Windows.Forms.DataGridView
    Friend WithEvents lblclientinfo As System.Windows.Forms.Label
    Friend WithEvents txtmobile As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Session As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Deleted As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents lbltotalqty As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblsign3 As System.Windows.Forms.Label
    Friend WithEvents txtdiscallamt As System.Windows.Forms.TextBox
    Friend WithEvents btnhold As System.Windows.Forms.Button
    Friend WithEvents PictureNightMode As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundPrint As System.ComponentModel.BackgroundWorker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PanelRecommendations As System.Windows.Forms.Panel
    Friend WithEvents lblclientinfo2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents btnr2 As System.Windows.Forms.Button
    Friend WithEvents btnr1 As System.Windows.Forms.Button
    Friend WithEvents btnr3 As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorkerRecommend As System.ComponentModel.BackgroundWorker
#End If

    ''' <summary>
    ''' Both initializers run once per form instance, so the connection string is read when the form
    ''' is created. The SqlCeConnection is only constructed here, not opened, and the same object is
    ''' shared by every method of this instance.
    ''' </summary>
    Dim ConnectionString As String = BillingData.GetConnectionString()
    Dim _connection As New SqlCeConnection(ConnectionString)
    Dim _selectedValue As String = String.Empty
    Dim _itemCode As String = String.Empty
    Dim _itemName As String = String.Empty
    Dim _itemUnit As String = String.Empty
    ''' <summary>
    ''' Now.Date keeps the calendar date and drops the time. Because it is taken at creation, a form
    ''' left open past midnight still holds the previous date unless the field is reassigned.
    ''' </summary>
    Dim _billDate As DateTime = Now.Date
    Dim _customerId As String = String.Empty
    ''' <summary>
    ''' Friend scope makes this field readable and writable from any code in the same assembly, not
    ''' only from this form, despite the leading underscore.
    ''' </summary>
    Friend _paymentMode As String = String.Empty

    Dim _remarks As String = String.Empty
    Dim _referenceNo As String = String.Empty
    Dim _isGstBill As Boolean = False
    Dim _isEditMode As Boolean = False
    Friend BillType As Integer = 0
    ''' <summary>
    ''' BillTable starts as an empty DataTable with no columns. As a Friend field, other code in the
    ''' assembly can fill or replace it.
    ''' </summary>
    Friend BillTable As New DataTable
    ''' <summary>
    ''' Nothing assigned to an Integer yields 0, so BillId starts at 0. A test against Nothing is
    ''' the same as a test against 0.
    ''' </summary>
    Friend BillId As Integer = Nothing

    ''' <summary>
    ''' CustomerName has no initializer, so it starts as Nothing rather than String.Empty like its
    ''' neighbours. Checks for a blank name must treat both, for example with String.IsNullOrEmpty.
    ''' </summary>
    Friend CustomerName As String
    Friend CustomerMobile As String = String.Empty
    Friend CustomerEmail As String = String.Empty
    Friend IsEditing As Boolean = False
    Friend EditBillNo As String = String.Empty
    Friend HasCustomer As Boolean = False
    Dim _hasDiscount As Boolean = False
    Dim _customerAddress As String = String.Empty
    Dim _customerTable As New DataTable
    ''' <summary>
    ''' The money fields use Decimal, which holds base-10 fractions exactly. For example, 0.1D +
    ''' 0.2D equals 0.3D, whereas Double would give 0.30000000000000004.
    ''' </summary>
    Dim _subTotal As Decimal = 0
    Dim _discountAmount As Decimal = 0
    Dim _taxableAmount As Decimal = 0
    Friend GrandTotal As Decimal = 0
    Dim _totalTax As Decimal = 0
    Dim _cgstAmount As Decimal = 0
    Dim _sgstAmount As Decimal = 0
    Dim _roundOff As Decimal = 0
    Dim _netAmount As Decimal = 0
    Dim TotalPaid As Decimal = 0
    Dim BalanceDue As Decimal = 0
    Dim Payment1Id As String = String.Empty
    Dim _payment1Mode As String = String.Empty
    ''' <summary>
    ''' Payment amounts are held as strings rather than Decimal. They must be parsed before any
    ''' arithmetic, and an empty string does not convert to a number.
    ''' </summary>
    Dim _payment1Amount As String = String.Empty
    Dim _payment2Id As String = String.Empty
    Dim _payment2Amount As String = String.Empty
    Dim Payment2Mode As String = String.Empty

    Dim Payment1Ref As String = String.Empty
    Dim Payment2Ref As String = String.Empty
    ''' <summary>
    ''' _firstLoad is the only one of these flags that starts True. The payment-type and balance
    ''' flags below all start False.
    ''' </summary>
    Dim _firstLoad As Boolean = True
    Dim _isCardPayment As Boolean = False
    Dim _isUpiPayment As Boolean = False
    Dim _balanceShown As Boolean = False
    Dim _isCashPayment As Boolean = False
    Dim _billPrefix As String = String.Empty
    Dim _billSuffix As String = String.Empty
    Dim SerialLabel As String = String.Empty
    Dim _showMrp As Boolean = False
    Dim _showTax As Boolean = False
    Dim _showHsn As Boolean = False
    ''' <summary>
    ''' Of the print options, only the document-type flag is on by default. MRP, tax, HSN, time and
    ''' operator name all start disabled.
    ''' </summary>
    Dim _printDocTypeEnabled As Boolean = True
    Dim _printTimeEnabled As Boolean = False
    Dim _printOperatorNameEnabled As Boolean = False
    Dim _printerName As String = String.Empty
    ''' <summary>
    ''' _cartTable and ProductsTable begin with no columns. Columns must be defined before rows are
    ''' added, or adding rows fails.
    ''' </summary>
    Dim _cartTable As New DataTable
    Friend ProductsTable As New DataTable
    Dim PointsUsed As String = String.Empty
    Dim AccountId As String = String.Empty
    Dim PointValue As String = String.Empty
    Dim _isPointsRedeemed As Boolean = False
    Dim _reportTitle As String = String.Empty
    Dim _reportHeader As String = String.Empty
    ''' <summary>
    ''' Like CustomerName, _reportFooter has no initializer and starts as Nothing.
    ''' </summary>
    Dim _reportFooter As String
    ''' <summary>
    ''' SelectedRowIndex defaults to 0, which is also the index of the first grid row, so 0 cannot
    ''' be read as "no selection".
    ''' </summary>
    Friend SelectedRowIndex As Integer
    Dim _settingsTable As New DataTable
    Dim _companyTable As New DataTable
    Dim _stockTable As New DataTable
    Dim _taxTable As New DataTable
    Dim _billItemsTable As New DataTable
    Dim _paymentTable As New DataTable
    ''' <summary>
    ''' Each form instance gets its own LocalReport from Microsoft.Reporting.WinForms, reused for as
    ''' long as the form lives.
    ''' </summary>
    Dim _printReport As LocalReport = New LocalReport()
    Dim PrintData As Byte()
    ''' <summary>
    ''' These four fields read DashboardForm members once, at creation. Later changes to those
    ''' members are not seen here unless the fields are reassigned.
    ''' </summary>
    Dim _printHeader As String = DashboardForm.InvoicePrinterName
    Dim PrintTitle As String = DashboardForm.PosPrinterName
    Dim _userName As String = DashboardForm.PrintScale
    Dim _userRole As String = DashboardForm.PrintScaleMode
    Dim PrintCopies As String = String.Empty
    Dim PrintPreview As Boolean = False
    ''' <summary>
    ''' _lastKeyTime starts at the moment of creation. It is a full DateTime, unlike _billDate,
    ''' which keeps only the date.
    ''' </summary>
    Dim _lastKeyTime As DateTime = DateTime.Now
    ''' <summary>
    ''' The argument 30 sets the list's starting capacity, not a limit. The list starts empty and
    ''' grows past 30 characters if more are added.
    ''' </summary>
    Dim _barcodeBuffer As New List(Of Char)(30)
    Dim _barcodeScanning As Boolean = False
    Dim _heldBillType As String = String.Empty
    Dim _heldNameText As String = String.Empty
    Dim _heldIdText As String = String.Empty
    ''' <summary>
    ''' _heldItems and _draftTable also start as empty tables with no columns.
    ''' </summary>
    Dim _heldItems As New DataTable
    Dim _heldBillNo As String = String.Empty
    Dim _draftTable As New DataTable
    Dim _draftNote As String = String.Empty

    ''' <summary>
    ''' By the time InitializeComponent runs, all the field initializers above have already
    ''' executed. The connection, tables and DashboardForm values therefore exist before any control
    ''' is created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' disposing is False when the call comes from the finalizer. In that case other
            ' managed objects are left alone. _components may also be Nothing if no components
            ' were ever added.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base call disposes the form's own window and controls, and it runs on both paths
            ' of the disposing flag.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
