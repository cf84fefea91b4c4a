' Declares the per-instance state of a Windows Forms window, along with a designer-style
' constructor and the standard disposal of its designer component container. The fields hold
' order, customer, tax, print-text and report data. Every field initializer runs during
' construction, after the implicit base Form constructor and before InitializeComponent, in
' declaration order. So the connection object, the empty DataTables, the images and the copied
' DashboardForm strings already exist when designer code runs. The Friend fields let other code in
' the same assembly read or set the bill number, customer details, tables and amount directly. The
' control declarations at the end sit in a conditional block the compiler skips.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class BillingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ****************function for Form Initializing
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' Evaluated once per form instance; if GetConnectionString throws, the exception escapes from
    ''' New before InitializeComponent runs.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Depends on _connectionString above having been assigned first, which holds because
    ''' initializers run top to bottom. The SqlCeConnection constructor only stores the string and
    ''' does not open the connection, so any code using it must open it first.
    ''' </summary>
    Dim _connection As New SqlServerCe.SqlCeConnection(_connectionString)
    Dim CurrentKey As String = String.Empty
    Dim _selectedWaiter As String = String.Empty
    Dim _selectedCustomer As String = String.Empty
    Dim CustomerEmail As String = String.Empty
    Dim _searchText As String = String.Empty
    Friend _billNumber As String = String.Empty
    Dim _taxType As String = String.Empty
    Dim _orderStatus As String = String.Empty
    Dim _isDineIn As Boolean = False
    Dim _isDiscountApplied As Boolean = False
    Dim PaymentMode As Integer = 0
    ''' <summary>
    ''' Each DataTable declared here starts with no columns and no rows, so code filling one must
    ''' define its schema before adding rows.
    ''' </summary>
    Dim KotItems As New DataTable
    Friend _productTable As New DataTable
    Friend _kitchenTable As New DataTable
    Dim _kitchenMapTable As New DataTable
    Friend BillItems As New DataTable
    ''' <summary>
    ''' Integer fields without an initializer start at 0.
    ''' </summary>
    Friend _currentTableId As Integer
    ''' <summary>
    ''' No initializer, so this is Nothing rather than an empty string until assigned. VB's =
    ''' operator treats Nothing as equal to an empty string, but calling a String member on it
    ''' throws.
    ''' </summary>
    Friend _customerPhone As String
    Friend _customerAddress As String = String.Empty
    Friend _customerGstin As String = String.Empty
    Friend _isGstMode As Boolean = False
    ''' <summary>
    ''' Starts as the text Non GST while _isGstMode starts False, so both begin in the non-GST
    ''' state.
    ''' </summary>
    Friend BillType As String = "Non GST"
    Friend HasCustomer As Boolean = False
    Dim _isBillSettled As Boolean = False
    Dim _taxSummaryTable As New DataTable
    ''' <summary>
    ''' Money amounts use Decimal, so sums such as subtotal minus discount plus tax stay exact in
    ''' base ten instead of picking up binary floating-point error. All of them begin at 0.
    ''' </summary>
    Dim _subTotal As Decimal = 0
    Dim _discount As Decimal = 0
    Dim _adjustment As Decimal = 0
    Friend BillAmount As Decimal = 0
    Dim _roundOff As Decimal = 0
    Dim _cgstTotal As Decimal = 0
    Dim _sgstTotal As Decimal = 0
    Dim _igstTotal As Decimal = 0
    Dim _additionalDiscountValue As Decimal = 0
    Dim _grandTotalValue As Decimal = 0
    ''' <summary>
    ''' Unlike the other Boolean flags here, this one starts True, as does _isAutoRefresh below.
    ''' </summary>
    Dim _isFirstLoad As Boolean = True
    Dim _isTableSelected As Boolean = False
    Dim _isCartEmpty As Boolean = False
    Dim _isKotPrinted As Boolean = False
    Dim _isBillPrinted As Boolean = False
    Dim _kotText As String = String.Empty
    Dim _billText As String = String.Empty
    Dim _waiterText As String = String.Empty
    Dim OrderType As String = String.Empty
    ''' <summary>
    ''' A separate field from _customerPhone: the names differ by the underscore, so assigning one
    ''' leaves the other unchanged. The same holds for CustomerAddress and _customerAddress, and for
    ''' Discount and _discount.
    ''' </summary>
    Dim CustomerPhone As String = String.Empty
    Dim ClientId As String = String.Empty
    Dim _isSwapMode As Boolean = False
    Dim _isClearMode As Boolean = False
    Dim _isConvertMode As Boolean = False
    Dim _isAutoRefresh As Boolean = True
    Dim _isTaxIncluded As Boolean = False
    Dim _isSaving As Boolean = False
    Dim _generatedKotNo As String = String.Empty
    Dim _generatedBillNo As String = String.Empty
    Dim _reportTitle As String = String.Empty
    Dim _groupTable As New DataTable
    Friend _itemsTable As New DataTable
    Friend _selectedIndex As Integer
    Dim CustomerAddress As String = String.Empty
    Dim Discount As Decimal = 0
    Dim CouponCode As String = String.Empty
    Dim Gstin As String = String.Empty
    Dim Reference As String = String.Empty
    Dim _companyGstin As String = String.Empty
    ''' <summary>
    ''' Like _customerPhone, this is Nothing until something assigns it.
    ''' </summary>
    Dim _footerNote As String
    ''' <summary>
    ''' These images are fetched from ImageResources once, when the form is constructed, and held
    ''' for the form's lifetime.
    ''' </summary>
    Dim DefaultImage1 As Image = ImageResources.IconDelete24
    Dim DefaultImage2 As Image = ImageResources.IconPlusGreen22
    Dim DefaultImage3 As Image = ImageResources.IconMinusRed22
    Dim _kotItemsTable As New DataTable
    Dim _billItemsTable As New DataTable
    Dim _paymentTable As New DataTable
    Dim _taxSummaryTable2 As New DataTable
    Dim _reportTable As New DataTable
    Dim _printTable As New DataTable
    ''' <summary>
    ''' Each form instance builds its own LocalReport here, before any report definition is loaded
    ''' into it; it is independent of _billReport below.
    ''' </summary>
    Dim _kotReport As New Microsoft.Reporting.WinForms.LocalReport
    ''' <summary>
    ''' Nothing until assigned, so code reading its Length must check for Nothing first.
    ''' </summary>
    Dim _logoBytes As Byte()
    ''' <summary>
    ''' These four strings are copied from properties of the default DashboardForm instance, reached
    ''' through My.Forms, which creates that instance if none exists yet. Later changes to those
    ''' properties are not seen here. The field names do not match the properties they read, so
    ''' trace a value by the property name.
    ''' </summary>
    Dim _companyTitle As String = My.Forms.DashboardForm.InvoicePrinterName
    Dim _companyFooter As String = My.Forms.DashboardForm.PosPrinterName
    Dim _companyTaxId As String = My.Forms.DashboardForm.PrintScale
    Dim _companyContact As String = My.Forms.DashboardForm.PrintScaleMode
    Dim _receiptHeader As String = String.Empty
    Dim _billReport As New Microsoft.Reporting.WinForms.LocalReport

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form disposal runs even when disposing the
        ' component container throws.
        Try
            ' Components are disposed only on an explicit Dispose call, where disposing is True,
            ' and only when the container was created. On the finalizer path they are left alone
            ' because they may already have been finalized.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base Form release its window handle and child
            ' controls on the matching path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' Everything from here to #End If is excluded from compilation because the condition is the
    ''' constant False. None of these WithEvents fields exist in the built class from this block,
    ''' and no Handles clause can bind to them through it.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelOrder As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtitemsearch As System.Windows.Forms.TextBox
    Friend WithEvents btnsearch As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' In DevExpress, a GridControl displays data through a view such as the TileView declared
    ''' next, and TileViewColumn fields belong to that view.
    ''' </summary>
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents TileView1 As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents TileViewColumnId As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TileViewColumnName As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents TileViewColumnTotalItems As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents TileViewColumnImage As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblsearchcount As System.Windows.Forms.Label
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents TileView2 As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents TileViewColumn1 As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents TileViewColumn2 As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents TileViewColumnSalePrice As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents TileViewColumn3 As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents TileViewColumnMRP As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents TileViewColumnDiscount As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btndinein As System.Windows.Forms.Button
    Friend WithEvents btntakeaway As System.Windows.Forms.Button
    Friend WithEvents btncustomer As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btngenerate As System.Windows.Forms.Button
    Friend WithEvents btnkot As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents lbltotalamt As System.Windows.Forms.Label
    Friend WithEvents lbltaxamt As System.Windows.Forms.Label
    Friend WithEvents lbldiscountamt As System.Windows.Forms.Label
    Friend WithEvents lblsubtotalamt As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbltax As System.Windows.Forms.Label
    Friend WithEvents lbldiscount As System.Windows.Forms.Label
    Friend WithEvents lblsubtotal As System.Windows.Forms.Label
    Friend WithEvents ImageOptionMenu As System.Windows.Forms.PictureBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbtable As System.Windows.Forms.ComboBox
    Friend WithEvents cmbservedby As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelTable As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents GridControl3 As DevExpress.XtraGrid.GridControl
    Friend WithEvents TileView3 As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents colSerialNo As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colItemName As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colQty As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colSalePrice As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colAmount As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colItemImage As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colRemoveImage As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colPlusImage As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents colMinusImage As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A ContextMenuStrip shows its ToolStripMenuItem entries when opened, and each item raises its
    ''' own Click event.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ClearTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwapTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdditionalDiscountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitchToGSTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitchToNonGSTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A BackgroundWorker runs its DoWork handler on a thread-pool thread, so that handler must not
    ''' touch form controls directly. Its ProgressChanged and RunWorkerCompleted events are raised
    ''' on the thread that called RunWorkerAsync when that thread has a UI synchronization context.
    ''' </summary>
    Friend WithEvents BackgroundPrint As System.ComponentModel.BackgroundWorker
    Friend WithEvents ConvertToBillOfSupplyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End If

End Class
