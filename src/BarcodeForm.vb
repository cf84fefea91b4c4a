' Holds the state behind a Windows Forms barcode label screen. That state includes a SQL Server
' Compact connection built from the billing connection string, a BarcodeLib generator, public
' template and product fields, and private label text fields. Native entry points into tsclib.dll
' drive a label printer by passing text and Windows font commands. The field initializers run when
' an instance is constructed, before the constructor body calls InitializeComponent. The
' connection object therefore exists, though it is not yet opened, by the time controls are
' created.
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class BarcodeForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#If False Then
    Friend WithEvents _barcodeSettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _templateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _templateLabel As System.Windows.Forms.Label
    Friend WithEvents _entryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _labelCountLabel As System.Windows.Forms.Label
    Friend WithEvents _quantityErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _productErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _productLabel As System.Windows.Forms.Label
    Friend WithEvents _addButton As System.Windows.Forms.Button
    Friend WithEvents _quantityRequiredMark As System.Windows.Forms.Label
    Friend WithEvents _itemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _productNameLabel As System.Windows.Forms.Label
    Friend WithEvents _qtyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _productComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _headerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label39 As System.Windows.Forms.Label
    Friend WithEvents _label36 As System.Windows.Forms.Label
    Friend WithEvents _line1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label35 As System.Windows.Forms.Label
    Friend WithEvents _line2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _templatesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _templatesButton As System.Windows.Forms.Button
    Friend WithEvents _generateGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _generateButton As System.Windows.Forms.Button
    Friend WithEvents _fromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _fromLabel As System.Windows.Forms.Label
    Friend WithEvents _autoSaveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _incrementCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _optionsPanel As System.Windows.Forms.Panel
    Friend WithEvents _totalLabel As System.Windows.Forms.Label
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _itemContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _quantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _uomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _purchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _totalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
#End If

    '---------connection string
    Dim ConnectionString As String = BillingData.GetConnectionString()
    '--------Sql connection
    Dim _sqlConnection As New SqlCeConnection(ConnectionString)

    '-----------Barcode API
    Private _barcodeGenerator As New BarcodeLib.Barcode()

    '----------------public variables
    Public TemplateName As String = String.Empty
    ''' <summary>
    ''' This public field is separate from the private _productCode field below, so assigning one
    ''' does not change the other.
    ''' </summary>
    Public ProductCode As String = String.Empty
    Friend SelectedTemplate As String = String.Empty
    ''' <summary>
    ''' The table starts with no columns or rows. It is never Nothing, but code that reads it must
    ''' cope with it being empty until it is filled.
    ''' </summary>
    Friend BarcodeTable As DataTable = New DataTable
    ''' <summary>
    ''' Assigning Nothing to an Integer yields 0, so RowIndex starts at the first row index rather
    ''' than at a distinct "no row" value.
    ''' </summary>
    Friend RowIndex As Integer = Nothing

    Dim _isLoaded As Boolean = True
    Dim _purchaseRows As DataTable = New DataTable

    ''' <summary>
    ''' These text fields start as String.Empty rather than Nothing. Concatenation, comparisons and
    ''' Length therefore work before any value is assigned.
    ''' </summary>
    Dim _headerTemplate As String = String.Empty
    Dim _line1Template As String = String.Empty
    Dim _headerText As String = String.Empty
    Dim _companyName As String = String.Empty
    Dim _productText As String = String.Empty
    Dim _productName As String = String.Empty
    Dim _printName As String = String.Empty
    Dim _priceText As String = String.Empty
    Dim _mrp As String = String.Empty
    Dim _totalText As String = String.Empty
    Dim _productCode As String = String.Empty

    Dim _currentTrackId As Integer = 0
    ''' <summary>
    ''' The two counters start at different values, 0 and 1000, so they stay unequal until code
    ''' assigns one of them.
    ''' </summary>
    Dim NextTrackId As Integer = 1000

    ''' <summary>
    ''' Declare Ansi marshals every String argument as a single-byte ANSI string, so characters
    ''' outside the system code page may not survive. WindowsFontUnicode takes a Byte() for its
    ''' content so that the caller supplies text that is already encoded.
    ''' </summary>
    Private Declare Ansi Sub About Lib "tsclib.dll" Alias "about" ()
    ''' <summary>
    ''' Every size, speed and position argument here is a String, so numeric values must be
    ''' converted to text before the call.
    ''' </summary>
    Private Declare Ansi Sub Setup Lib "tsclib.dll" Alias "setup" (ByVal width As String, ByVal height As String, ByVal speed As String, ByVal density As String, ByVal sensor As String, ByVal vertical As String, ByVal offset As String)
    Private Declare Ansi Sub DownloadPcx Lib "tsclib.dll" Alias "downloadpcx" (ByVal fileName As String, ByVal imageName As String)
    Private Declare Ansi Sub Barcode Lib "tsclib.dll" Alias "barcode" (ByVal x As String, ByVal y As String, ByVal type As String, ByVal height As String, ByVal readable As String, ByVal rotation As String, ByVal narrow As String, ByVal wide As String, ByVal code As String)
    Private Declare Ansi Sub PrinterFont Lib "tsclib.dll" Alias "printerfont" (ByVal x As String, ByVal y As String, ByVal fontType As String, ByVal rotation As String, ByVal xMultiplier As String, ByVal yMultiplier As String, ByVal text As String)
    Private Declare Ansi Sub PrintLabel Lib "tsclib.dll" Alias "printlabel" (ByVal labelSet As String, ByVal copies As String)
    Private Declare Ansi Sub FormFeed Lib "tsclib.dll" Alias "formfeed" ()
    Private Declare Ansi Sub NoBackFeed Lib "tsclib.dll" Alias "nobackfeed" ()
    ''' <summary>
    ''' Positions, heights and styles are Short, so each value must fit in the range -32768 to
    ''' 32767.
    ''' </summary>
    Private Declare Ansi Sub WindowsFont Lib "tsclib.dll" Alias "windowsfont" (ByVal x As Short, ByVal y As Short, ByVal fontHeight As Short, ByVal rotation As Short, ByVal fontStyle As Short, ByVal fontUnderline As Short, ByVal faceName As String, ByVal content As String)
    Private Declare Ansi Sub WindowsFontUnicode Lib "tsclib.dll" Alias "windowsfontUnicode" (ByVal x As Short, ByVal y As Short, ByVal fontHeight As Short, ByVal rotation As Short, ByVal fontStyle As Short, ByVal fontUnderline As Short, ByVal faceName As String, ByVal content As Byte())
    ''' <summary>
    ''' The array's size is not passed implicitly, so length tells the native routine how many bytes
    ''' of content to send.
    ''' </summary>
    Private Declare Ansi Sub SendBinaryData Lib "tsclib.dll" Alias "sendBinaryData" (ByVal content As Byte(), ByVal length As Integer)
    ''' <summary>
    ''' The status comes back as a single Byte from the USB port query.
    ''' </summary>
    Private Declare Ansi Function UsbPortQueryPrinter Lib "tsclib.dll" Alias "usbportqueryprinter" () As Byte

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws, so the base form's resources are still released.
        Try
            ' When disposing is False, the managed components are left alone, because that call
            ' comes from finalization rather than from an explicit Dispose.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
