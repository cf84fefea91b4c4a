' Declares the instance state of a Windows Forms class that is split across partial files: a
' component container, a block of control and grid-column fields placed under a
' conditional-compilation directive, and fields holding text, flags, tables and Decimal amounts.
' Every field here belongs to one form instance, so all methods of the class in its other partial
' files read and write the same values while that form is open. Reference fields start as Nothing
' except ItemsTable, which is created together with the instance. Code has to assign _productTable
' and _serialTable before using them, and should treat the String fields as possibly Nothing.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Web.HttpUtility
Imports Newtonsoft.Json
Imports System.Web
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraCharts
Imports DevExpress.XtraRichEdit.API.Layout

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PurchaseEntryForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' WithEvents is what lets a method subscribe to this control's events with a Handles clause.
    ''' Removing WithEvents from any field below stops every Handles clause that names it from
    ''' compiling.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabSerials As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A TextBox's Text is always a String, so an entry like "12.50" must be converted before
    ''' arithmetic; Decimal.TryParse returns False for empty or non-numeric text instead of
    ''' throwing, while CDec("") throws InvalidCastException.
    ''' </summary>
    Friend WithEvents txtpurchaseprice As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtqty As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox reports SelectedIndex as -1 and SelectedItem as Nothing when no entry is chosen,
    ''' so reading a selection without checking for -1 can throw or pass Nothing onward.
    ''' </summary>
    Friend WithEvents cmbproductname As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbvendor As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpurchasetype As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorVendor As System.Windows.Forms.PictureBox
    Friend WithEvents _detailLabel4 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' A DateTimePicker's Value is a Date and cannot be empty; a blank date can only be represented
    ''' by setting ShowCheckBox and reading Checked alongside Value.
    ''' </summary>
    Friend WithEvents dtpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _billNoLabel As System.Windows.Forms.Label
    Friend WithEvents txtpbillno As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or opened in code with Show.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _modifyItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' DataGridView row indexes run from 0 to Rows.Count - 1; when AllowUserToAddRows is True the
    ''' last index is the new-row placeholder (IsNewRow), so loops over real rows must skip it.
    ''' </summary>
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents _purchasePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorQuantity As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProduct As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ErrorAmount As System.Windows.Forms.PictureBox
    Friend WithEvents _secondSignLabel As System.Windows.Forms.Label
    Friend WithEvents _firstSignLabel As System.Windows.Forms.Label
    Friend WithEvents _groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents _detailLabel10 As System.Windows.Forms.Label
    Friend WithEvents _addButton As System.Windows.Forms.Button
    Friend WithEvents _detailLabel11 As System.Windows.Forms.Label
    Friend WithEvents _itemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _totalPriceBox As System.Windows.Forms.TextBox
    Friend WithEvents _detailLabel9 As System.Windows.Forms.Label
    Friend WithEvents _serialResetButton As System.Windows.Forms.Button
    Friend WithEvents _serialSaveButton As System.Windows.Forms.Button
    Friend WithEvents _serialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _serialNoBox As System.Windows.Forms.TextBox
    Friend WithEvents _detailLabel17 As System.Windows.Forms.Label
    Friend WithEvents _detailLabel20 As System.Windows.Forms.Label
    Friend WithEvents _serialListGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _serialsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _serialProductComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _serialNoErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _serialProductErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _serialContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _actionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _detailLabel3 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents _poTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _detailLabel14 As System.Windows.Forms.Label
    Friend WithEvents _stateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _groupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents _remarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ErrorState As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' One ToolTip component serves many controls: the text for each control is set with SetToolTip
    ''' and kept by the ToolTip, not by the control.
    ''' </summary>
    Friend WithEvents _helpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorShipping As System.Windows.Forms.PictureBox
    Friend WithEvents chkshipping As System.Windows.Forms.CheckBox
    Friend WithEvents txtshippingamt As System.Windows.Forms.TextBox
    Friend WithEvents _shippingSignLabel As System.Windows.Forms.Label
    Friend WithEvents cmbuom As System.Windows.Forms.ComboBox
    Friend WithEvents _codeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lbltaggingtext As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons clear one another only among siblings in the same container, so checking one of
    ''' these two unchecks the other only if both share a parent.
    ''' </summary>
    Friend WithEvents _codeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents rbtagging As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtsaleprice As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblsign5 As System.Windows.Forms.Label
    Friend WithEvents _mrpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _detailLabel13 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtminsaleprice As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents _supplierInfoLabel As System.Windows.Forms.Label
    Friend WithEvents _catalogImagePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _expiryButton As System.Windows.Forms.Button
    Friend WithEvents _dueDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents _creditPeriodComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents dtppodate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtewaybill As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbpaymode As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents _transactionIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lbltranid As System.Windows.Forms.Label
    Friend WithEvents lblsign3 As System.Windows.Forms.Label
    Friend WithEvents txtpaidamt As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cmbshippingtax As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents txtbalance As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cmbcess As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtproddisc As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents _sign4Label As System.Windows.Forms.Label
    Friend WithEvents lbldocstatus As System.Windows.Forms.Label
    Friend WithEvents _shippingTaxErrorPicture As System.Windows.Forms.PictureBox
    Friend WithEvents lblbarcode As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lbldiscallsign As System.Windows.Forms.Label
    Friend WithEvents txtdiscallamt As System.Windows.Forms.TextBox
    Friend WithEvents lbldiscpercentsign As System.Windows.Forms.Label
    Friend WithEvents txtdiscountall As System.Windows.Forms.TextBox
    Friend WithEvents chkapplydisc As System.Windows.Forms.CheckBox
    Friend WithEvents cmbitemtax As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents _addItemLink As System.Windows.Forms.LinkLabel
    Friend WithEvents listitems As System.Windows.Forms.ListBox
    Friend WithEvents txtitem As System.Windows.Forms.TextBox
    Friend WithEvents lbldescription As System.Windows.Forms.Label
    Friend WithEvents txtproddesc As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These grid columns are fields of their own, so code can address a column through its field
    ''' instead of by index or name string. That lookup keeps working if the columns are reordered
    ''' in the designer.
    ''' </summary>
    Friend WithEvents SerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A column field is the same object the grid holds, so setting Visible, ReadOnly or HeaderText
    ''' through the field changes the grid at once.
    ''' </summary>
    Friend WithEvents Session As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _quantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UoM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Disc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnreminder As System.Windows.Forms.Button
    Friend WithEvents _printButton As System.Windows.Forms.Button
    Friend WithEvents btnbarcode As System.Windows.Forms.Button
    Friend WithEvents btnmoreoptions As System.Windows.Forms.Button
    Friend WithEvents lbldiscpercent As System.Windows.Forms.Label
    Friend WithEvents lbldiscamt As System.Windows.Forms.Label
    Friend WithEvents lblshippingamt As System.Windows.Forms.Label
    Friend WithEvents lbltaxpercent As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _amountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btncalc As System.Windows.Forms.Button
    Friend WithEvents _imei2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtimei1 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ImageNoRecords As System.Windows.Forms.PictureBox
    Friend WithEvents SNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _serialNumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalePrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinSalePrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _transactionsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents PurchaseDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbltotalserials As System.Windows.Forms.Label
    Friend WithEvents ErrorUoM As System.Windows.Forms.PictureBox
    Friend WithEvents _detailLabel40 As System.Windows.Forms.Label
    Friend WithEvents _detailLabel41 As System.Windows.Forms.Label
    Friend WithEvents cmbtcs As System.Windows.Forms.ComboBox
#End If

    ''' <summary>
    ''' Dim at class level declares a Private field. Fields declared with Dim are visible only
    ''' inside this form, so they can be renamed or retyped without touching other forms.
    ''' </summary>
    Dim _purchaseMode As String
    ''' <summary>
    ''' String fields start as Nothing; comparing one with = in Visual Basic treats Nothing like an
    ''' empty string, but calling a member such as Trim or Length on it throws
    ''' NullReferenceException.
    ''' </summary>
    Dim _itemName As String
    ''' <summary>
    ''' Friend fields are reachable from any code in the same assembly, so another form can set
    ''' VendorCode or IsFromOrder before this one is shown; renaming them means finding those
    ''' callers too.
    ''' </summary>
    Friend VendorCode As String
    Dim _billType As String
    Friend IsFromOrder As Boolean
    ''' <summary>
    ''' As New builds an empty DataTable, with no columns or rows, when the form object is
    ''' constructed, so it is not Nothing unless code assigns Nothing; columns must exist before
    ''' rows can hold values, and assigning another table replaces this instance instead of filling
    ''' it.
    ''' </summary>
    Friend ItemsTable As New DataTable
    ''' <summary>
    ''' An Integer field starts at 0, which is also the index of the first grid row. Code that needs
    ''' a "no row selected" state has to set a negative value explicitly, or it will act on row 0.
    ''' </summary>
    Friend SelectedRowIndex As Integer
    ''' <summary>
    ''' Money amounts are Decimal, so base-ten values add exactly: 0.10 + 0.20 gives 0.30, where
    ''' Double gives 0.30000000000000004. Replacing any of these with Double or Single would let
    ''' totals and balances drift by fractions of a cent. All start at 0 on a new form instance.
    ''' </summary>
    Dim SubTotal As Decimal
    ''' <summary>
    ''' Decimal arithmetic beyond roughly 7.9 × 10^28 throws OverflowException rather than wrapping
    ''' or becoming Infinity, so an oversized total stops with an error instead of producing a wrong
    ''' number.
    ''' </summary>
    Dim _discountAmount As Decimal
    Dim _taxAmount As Decimal
    ''' <summary>
    ''' Dividing a Decimal by zero throws DivideByZeroException, where Double would give Infinity or
    ''' NaN, so any split or percentage taken from these amounts needs a zero check on the divisor
    ''' first.
    ''' </summary>
    Dim _grandTotal As Decimal
    Dim _shippingAmount As Decimal
    Dim AmountPaid As Decimal
    Dim Balance As Decimal
    Dim _cessAmount As Decimal
    Dim _roundOff As Decimal
    ''' <summary>
    ''' The Decimal type does not record whether a rate is stored as a percentage such as 18 or a
    ''' fraction such as 0.18; on 250.00 the first must be divided by 100 to give 45.00 while the
    ''' second gives 45.00 directly, so every reader of TaxRate must use the same form.
    ''' </summary>
    Dim TaxRate As Decimal
    Dim _paymentMode As String
    ''' <summary>
    ''' Boolean fields start as False, so until code sets _isInterState or _isModified the form acts
    ''' as if each flag were off.
    ''' </summary>
    Dim _isInterState As Boolean
    Dim _isModified As Boolean
    Dim _supplierGstin As String
    Dim _supplierState As String
    Dim _tcsAmount As Decimal
    ''' <summary>
    ''' _productTable and _serialTable stay Nothing until code assigns a table, so reading Rows or
    ''' Columns before that throws NullReferenceException.
    ''' </summary>
    Dim _productTable As DataTable
    ''' <summary>
    ''' Public fields are reachable from outside the assembly too, which makes their names and types
    ''' part of the form's public surface.
    ''' </summary>
    Public OrderReference As String
    ''' <summary>
    ''' OrderDateText keeps a date as text, so turning it back into a Date depends on its format and
    ''' the current culture: "03/04" parses as 3 April under a day-first culture and as 4 March
    ''' under a month-first one.
    ''' </summary>
    Public OrderDateText As String
    Dim _serialTable As DataTable
    ''' <summary>
    ''' Quantity and unit cost are Decimal as well, so fractional quantities stay exact: 2.5 × 19.99
    ''' = 49.975, and rounding to two places happens only where the code chooses to do it.
    ''' </summary>
    Dim Quantity As Decimal
    ''' <summary>
    ''' Rounding these Decimals needs an explicit mode: 2.5 × 0.05 = 0.125, and Math.Round(0.125D,
    ''' 2) gives 0.12 under the default round-to-even rule but 0.13 with
    ''' MidpointRounding.AwayFromZero.
    ''' </summary>
    Dim AddedQuantity As Decimal
End Class
