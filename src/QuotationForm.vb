' Holds the per-instance state of a Windows Forms form: a SQL Server Compact connection built from
' a shared connection string, client and document text fields, decimal totals that start at zero,
' and several boolean flags. Of the WithEvents control fields, only gstRateColumn is compiled; the
' rest sit inside #If False blocks. Field initializers run first, then the constructor calls
' InitializeComponent. Dispose releases the components container and then always hands off to the
' base Form.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class QuotationForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' The #If False condition is never true, so every declaration up to the matching #End If is
    ''' left out of compilation and this part of the class does not declare these fields.
    ''' </summary>
    Friend WithEvents txtsaleprice As System.Windows.Forms.TextBox
    Friend WithEvents label17 As System.Windows.Forms.Label
    Friend WithEvents label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents dataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents dtpValidTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbUom As System.Windows.Forms.ComboBox
    Friend WithEvents chkRef As System.Windows.Forms.CheckBox
    Friend WithEvents cmbRef As System.Windows.Forms.ComboBox
    Friend WithEvents lblPriceInfo As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnSalePriceCal As System.Windows.Forms.PictureBox
    Friend WithEvents btnDiscountCal As System.Windows.Forms.PictureBox
    Friend WithEvents linkPriceSelect As System.Windows.Forms.LinkLabel
    Friend WithEvents chkapplydisc As System.Windows.Forms.CheckBox
    Friend WithEvents errorShippingTax As System.Windows.Forms.PictureBox
    Friend WithEvents cmbShippingTax As System.Windows.Forms.ComboBox
    Friend WithEvents listitems As System.Windows.Forms.ListBox
    Friend WithEvents txtitem As System.Windows.Forms.TextBox
    Friend WithEvents cmbitemtax As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btncalc As System.Windows.Forms.Button
    Friend WithEvents btnreminder As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbldocumentno As System.Windows.Forms.Label
    Friend WithEvents lblreferencetype As System.Windows.Forms.Label
    Friend WithEvents lbltaxpercent As System.Windows.Forms.Label
    Friend WithEvents lblshippingamt As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTransactions As System.Windows.Forms.DataGridView
    Friend WithEvents lbldiscamt As System.Windows.Forms.Label
    Friend WithEvents txtdiscallamt As System.Windows.Forms.TextBox
    Friend WithEvents lbldiscountor As System.Windows.Forms.Label
    Friend WithEvents SerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Session As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UoM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Discount As System.Windows.Forms.DataGridViewTextBoxColumn
#End If
    ''' <summary>
    ''' This is the only control field compiled in this part of the class, because it sits between
    ''' the two #If False blocks. WithEvents lets any Handles clause on this column attach when the
    ''' field is assigned.
    ''' </summary>
    Friend WithEvents gstRateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
#If False Then
    Friend WithEvents Cess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblsign3 As System.Windows.Forms.Label
    Friend WithEvents txtmrp As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ErrorUoM As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripRight As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ItemwiseDiscountToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRecurring As System.Windows.Forms.Button
    Friend WithEvents btnitemadd As System.Windows.Forms.PictureBox
    Friend WithEvents btnitemsearch As System.Windows.Forms.PictureBox
    Friend WithEvents LinkAreaCalculator As System.Windows.Forms.LinkLabel
    Friend WithEvents PurchaseDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnprofit As System.Windows.Forms.Button
#End If

#Region " Variable Declaration "

    ''' <summary>
    ''' Both initializers run before the constructor body, so the connection string is read once per
    ''' form instance, ahead of InitializeComponent. The SqlCeConnection is only constructed here;
    ''' nothing in this code opens it.
    ''' </summary>
    Dim connectionString As String = BillingData.GetConnectionString()
    Dim sqlceConn As New SqlCeConnection(connectionString)


    Dim strClient As String = String.Empty
    Dim strClientMobile As String = String.Empty
    Dim _pendingQuoteNo As String = String.Empty
    Dim strClientState As String = String.Empty
    ''' <summary>
    ''' Friend fields such as this one can be read or assigned by any code in the same assembly, not
    ''' only by the form itself.
    ''' </summary>
    Friend DocumentNumber As String = String.Empty
    Dim intNextDocumentNo As String = String.Empty
    Dim VariableFY As String = String.Empty
    Dim SetCommentDefaultChecked As Boolean = False
    Dim SetShippingChecked As Boolean = False
    Dim SetShippingAmount As Integer = 0
    ''' <summary>
    ''' A new, empty DataTable with no columns is created for each form instance and exposed to the
    ''' rest of the assembly.
    ''' </summary>
    Friend dtItems As New DataTable
    ''' <summary>
    ''' Assigning Nothing to an Integer gives its default value, so documentStatus starts at 0.
    ''' </summary>
    Friend documentStatus As Integer = Nothing
    Friend documentNo As String
    Friend ConvertedDocNumber As String = String.Empty

    Friend PendingClientName As String = String.Empty
    Friend ConvertedFromDoc As Boolean = False
    Friend ConvertedFromDocNumber As String = String.Empty
    Dim taxSummaryTable As New DataTable
    ''' <summary>
    ''' Nothing assigned to a Decimal yields 0D, so each of these totals and price fields starts at
    ''' zero rather than being unset.
    ''' </summary>
    Dim OutSP As Decimal = Nothing
    Dim SPCessValue As Decimal = Nothing
    Dim OutTax As Decimal = Nothing
    Dim GrandTotal As Decimal = Nothing
    Dim OutPP As Decimal = Nothing
    Dim OutMargin As Decimal = Nothing
    Dim OutNetPrice As Decimal = Nothing
    Dim pricematchflag As Decimal = Nothing
    Dim pricematch As Decimal = Nothing


    ''' <summary>
    ''' Starts True, unlike the other check flags below, which all start False.
    ''' </summary>
    Dim IsItemselected As Boolean = True
    Dim CheckClientName As Boolean = False
    Dim CheckClientMobile As Boolean = False
    Dim ComboValmain As String = String.Empty
    Dim CheckDocRef As Boolean = False
    Dim CheckUoM As Boolean = False
    Dim this_form_closing As Boolean = False

    Dim ComboValreturn As String = String.Empty
    Dim OurResultFromDB As Integer = 0
    ''' <summary>
    ''' Starts as the literal "OPEN".
    ''' </summary>
    Dim VariableSaveData As String = "OPEN"
    ''' <summary>
    ''' Copied from Defaults.DefaultDiscount when the instance is created. Because strings are
    ''' immutable, a later change to that setting does not reach a form that already exists unless
    ''' this field is assigned again.
    ''' </summary>
    Dim VariableDefaultDiscount As String = Defaults.DefaultDiscount
    Dim _activeItems As New DataTable
    Dim VariableDList As New Dictionary(Of String, String)

    Dim _isSaving As Boolean = False
    Dim byfunctionaldisc As Boolean = False
    Dim byfunctionalqty As Boolean = False
    Dim VariableApplyDiscount As Boolean = False
    ''' <summary>
    ''' Starts as the literal "SALEITEMCLIENT".
    ''' </summary>
    Dim functionpromocode As String = "SALEITEMCLIENT"
    Dim WholeNew As Boolean = False
    Dim MarginVal As Decimal = Nothing
    Dim _baseDimension As String = String.Empty
    Dim Disappearing As String = String.Empty
    Friend SerialSearchText As String = String.Empty
    Friend IsSerialSelection As Boolean = False

#End Region

    ''' <summary>
    ''' InitializeComponent runs after all field initializers above, so those fields already hold
    ''' their starting values when it executes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees that MyBase.Dispose runs even if disposing the container throws.
        Try
            ' Managed components are released only when disposing is True, which is the case for
            ' an explicit Dispose call but not for finalization. The IsNot Nothing check skips the
            ' container when it was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The disposing flag is passed through unchanged, so the base Form applies the same
            ' managed versus finalizer distinction.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
