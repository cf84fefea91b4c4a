' Declares the fields of a Windows Forms screen: controls for client details, item lines, taxes,
' shipping, discounts, payments on two tabs and reward points, plus three plain state fields.
' Nearly all control declarations sit between #If False and #End If. Because that condition is the
' constant False, the compiler drops them, so the compiled class gets only Label34 and the three
' state fields. The class is Partial, so every member compiled here is shared with any other
' Partial declaration of InvoiceForm2 in the project. The form's window behaviour comes from
' inheriting Form.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' The Friend WithEvents fields below are kept by the Windows Forms designer, so hand edits to
    ''' them can be overwritten when the form is reopened there. A method can only attach to one of
    ''' their events with a Handles clause because the field is declared WithEvents. Assigning a new
    ''' control to such a field moves those handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A TextBox raises TextChanged on every keystroke and also on every assignment to Text from
    ''' code, so work tied to that event runs once per character typed and again whenever the text
    ''' is filled in programmatically.
    ''' </summary>
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents lbltaggingtext As System.Windows.Forms.Label
    Friend WithEvents cmbuom As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' rbcode and rbtagging are RadioButtons. With AutoCheck on, checking one clears the others
    ''' only among RadioButtons that share the same parent container, so two buttons on different
    ''' panels or group boxes can both end up checked.
    ''' </summary>
    Friend WithEvents rbcode As System.Windows.Forms.RadioButton
    Friend WithEvents lbldescription As System.Windows.Forms.Label
    Friend WithEvents txtproddesc As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents rbtagging As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorSalePrice As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProduct As System.Windows.Forms.PictureBox
    Friend WithEvents lblsign1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents txttotalprice As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtsaleprice As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text is always a string. Each amount or quantity box has to be parsed before use, and empty
    ''' text fails a Decimal parse rather than giving zero.
    ''' </summary>
    Friend WithEvents txtqty As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ErrorDocRef As System.Windows.Forms.PictureBox
    Friend WithEvents lblsign2 As System.Windows.Forms.Label
    Friend WithEvents txtproddisc As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtremarks As System.Windows.Forms.TextBox
    Friend WithEvents ErrorShipping As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A ToolStripMenuItem's Click event carries no grid row, so a handler acting on a clicked row
    ''' has to read it from the grid itself, for example through CurrentRow, which is Nothing when
    ''' the grid has no rows.
    ''' </summary>
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' When AllowUserToAddRows is true, a DataGridView keeps an extra placeholder row for new
    ''' entries, so Rows.Count is one more than the filled rows, and loops over the rows should skip
    ''' any row whose IsNewRow is True.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ModifyParticularToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip only appears where it is assigned to a control's ContextMenuStrip
    ''' property or is shown in code. Declaring it does not attach it to any grid.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents txtref As System.Windows.Forms.TextBox
    Friend WithEvents lblshippingcurr As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Checked from code raises CheckedChanged exactly as a user click does, so any handler
    ''' on this box also runs while the form is being filled in programmatically.
    ''' </summary>
    Friend WithEvents chkshipping As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorQty As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorState As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorClient As System.Windows.Forms.PictureBox
    Friend WithEvents txtaddress As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ErrorMobile As System.Windows.Forms.PictureBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' DateTimePicker.Value carries the time of day as well as the date. Comparing two pickers or
    ''' storing by day needs .Date, or equal days can differ.
    ''' </summary>
    Friend WithEvents dtpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtshippingamt As System.Windows.Forms.TextBox
    Friend WithEvents lblmobilemandatory As System.Windows.Forms.Label
    Friend WithEvents txtdeliveryterms As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' For a ComboBox, setting DataSource or SelectedIndex in code raises SelectedIndexChanged.
    ''' When nothing is chosen, SelectedIndex is -1 and SelectedItem is Nothing, so handlers need to
    ''' allow for both.
    ''' </summary>
    Friend WithEvents cmbclient As System.Windows.Forms.ComboBox
    Friend WithEvents txtclientgstin As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbstate As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' The same exclusivity rule as rbcode and rbtagging applies here: rbclient and rbguest switch
    ''' each other off only while they share one parent container.
    ''' </summary>
    Friend WithEvents rbclient As System.Windows.Forms.RadioButton
    Friend WithEvents rbguest As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtmobile As System.Windows.Forms.TextBox
    Friend WithEvents txtclient As System.Windows.Forms.TextBox
    Friend WithEvents lblclientnamemandatory As System.Windows.Forms.Label
    Friend WithEvents lblclientname As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbref As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Children of a TableLayoutPanel are placed by row and column cell, and the panel sets their
    ''' Location, so moving a control means changing its cell or the row and column styles.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkref As System.Windows.Forms.CheckBox
    Friend WithEvents cmbsoldby As System.Windows.Forms.ComboBox
    Friend WithEvents txtserialno As System.Windows.Forms.TextBox
    Friend WithEvents lblserialtext As System.Windows.Forms.Label
    Friend WithEvents ErrorPaidAmt As System.Windows.Forms.PictureBox
    Friend WithEvents txttranid As System.Windows.Forms.TextBox
    Friend WithEvents lbltranid As System.Windows.Forms.Label
    Friend WithEvents lblpayamtsign As System.Windows.Forms.Label
    Friend WithEvents txtinvoiceamtpaid As System.Windows.Forms.TextBox
    Friend WithEvents lblamtmandatory As System.Windows.Forms.Label
    Friend WithEvents lblpriceinfo As System.Windows.Forms.Label
    Friend WithEvents lblclientinfo As System.Windows.Forms.Label
    Friend WithEvents btnprint As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component serves every control through SetToolTip. Adding a tip does not need
    ''' another ToolTip field.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A PictureBox, not a Button. It raises Click but does not implement IButtonControl, so it
    ''' cannot serve as the form's AcceptButton or CancelButton, and it is not selectable, so it
    ''' cannot be reached with the Tab key.
    ''' </summary>
    Friend WithEvents btnsalepricecal As System.Windows.Forms.PictureBox
    Friend WithEvents btndiscountcal As System.Windows.Forms.PictureBox
    Friend WithEvents imageitem As System.Windows.Forms.PictureBox
    Friend WithEvents txtinvoiceno As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel reports clicks on its link text through LinkClicked, which carries the clicked
    ''' link. Click fires for a click anywhere on the control and carries no link data.
    ''' </summary>
    Friend WithEvents LinkPriceSelect As System.Windows.Forms.LinkLabel
    Friend WithEvents lblexpirydate As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cmbpaymode As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ErrorShippingTax As System.Windows.Forms.PictureBox
    Friend WithEvents lbltaxpercent As System.Windows.Forms.Label
    Friend WithEvents cmbshippingtax As System.Windows.Forms.ComboBox
    Friend WithEvents chkapplydisc As System.Windows.Forms.CheckBox
    Friend WithEvents lbldiscpercentsign As System.Windows.Forms.Label
    Friend WithEvents txtdiscountall As System.Windows.Forms.TextBox
    Friend WithEvents cmbcess As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lbldocstatus As System.Windows.Forms.Label
    Friend WithEvents lbldiscountor As System.Windows.Forms.Label
    Friend WithEvents lbldiscallsign As System.Windows.Forms.Label
    Friend WithEvents txtdiscallamt As System.Windows.Forms.TextBox
    Friend WithEvents lblbarcode As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtppaydate As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing while no entry in the ListBox is selected,
    ''' so code reading the selection must check for that first.
    ''' </summary>
    Friend WithEvents listitems As System.Windows.Forms.ListBox
    Friend WithEvents txtitem As System.Windows.Forms.TextBox
    Friend WithEvents cmbitemtax As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnreminder As System.Windows.Forms.Button
    ''' <summary>
    ''' Hiding a Panel hides every control inside it. Those controls then report Visible as False
    ''' even though their own Visible setting is unchanged.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Grid column objects raise almost no events of their own. Cell edits, value changes and
    ''' formatting come from the owning DataGridView, so handlers belong on the grid.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A column's Index is its position in the grid's Columns collection and stays fixed when a
    ''' user drags columns around, which changes only DisplayIndex, so reading Cells by Index stays
    ''' tied to the same column.
    ''' </summary>
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnnotepad As System.Windows.Forms.Button
    Friend WithEvents btncalc As System.Windows.Forms.Button
    Friend WithEvents lbldocumentno As System.Windows.Forms.Label
    Friend WithEvents lblshippingamt As System.Windows.Forms.Label
    Friend WithEvents lblreferencetype As System.Windows.Forms.Label
    Friend WithEvents lbldiscpercent As System.Windows.Forms.Label
    Friend WithEvents lbldiscamt As System.Windows.Forms.Label
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnsearchhold As System.Windows.Forms.Button
    Friend WithEvents btnhold As System.Windows.Forms.Button
    Friend WithEvents LinkAreaCalculator As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkShipping As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' A DateTimePicker keeps Value within MinDate and MaxDate, and assigning a date outside that
    ''' range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents dtpduedate As System.Windows.Forms.DateTimePicker
    Friend WithEvents LinkCreditPeriod As System.Windows.Forms.LinkLabel
    Friend WithEvents btnmoreoptions As System.Windows.Forms.Button
    Friend WithEvents lbltotalqty As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnpaymenthistory As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTransactions As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Controls on a TabPage that is not currently selected report Visible as False, so any check
    ''' that relies on Visible gives different answers depending on which tab is showing.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPayment1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPayment2 As System.Windows.Forms.TabPage
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents dtppaydate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbpaymode2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtinvoiceamtpaid2 As System.Windows.Forms.TextBox
    Friend WithEvents lbltranid2 As System.Windows.Forms.Label
    Friend WithEvents lblpayamtsign2 As System.Windows.Forms.Label
    Friend WithEvents txttranid2 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ErrorPaidAmt2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblbalance As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage ignores its own Visible setting, so hiding this tab needs removing it from
    ''' TabControl1.TabPages and showing it again needs adding it back.
    ''' </summary>
    Friend WithEvents TabReward As System.Windows.Forms.TabPage
    Friend WithEvents txtredeempoints As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblredeemmsg As System.Windows.Forms.Label
    Friend WithEvents PanelNoPoints As System.Windows.Forms.Panel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared as TextBox despite the lbl prefix. TextBox members such as ReadOnly and TextChanged
    ''' apply here, and code written for a Label will not fit.
    ''' </summary>
    Friend WithEvents lblredeemvalue As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Also a TextBox under a label-style name, with the same consequences as lblredeemvalue.
    ''' </summary>
    Friend WithEvents lbltotalpoints As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStripRight As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ItemwiseDiscountToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These declarations use bare type names, which resolve through a project-level import of
    ''' System.Windows.Forms because this file's own Imports name other namespaces.
    ''' </summary>
    Friend WithEvents ErrorUoM As PictureBox
    Friend WithEvents Label35 As Label
    Friend WithEvents lblsign3 As Label
    Friend WithEvents txtmrp As TextBox
#End If
    ''' <summary>
    ''' The only control field outside the excluded blocks, so it is the one control field the
    ''' compiled class actually has. Friend exposes it to all code in the assembly, and it stays
    ''' Nothing until a Label is assigned to it.
    ''' </summary>
    Friend WithEvents Label34 As Label
#If False Then
    ''' <summary>
    ''' Like the block above, these grid column and control fields are left out of compilation by
    ''' the constant False condition.
    ''' </summary>
    Friend WithEvents PurchaseDate As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents LastUom As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents lblauto As Label
    ''' <summary>
    ''' Also PictureBoxes used as clickable images, with the same limits as btnsalepricecal: no
    ''' AcceptButton role and no keyboard focus.
    ''' </summary>
    Friend WithEvents btnitemsearch As PictureBox
    Friend WithEvents btnitemadd As PictureBox
    Friend WithEvents SNo As DataGridViewTextBoxColumn
    Friend WithEvents Session As DataGridViewTextBoxColumn
    Friend WithEvents SerialTag As DataGridViewTextBoxColumn
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents UoM As DataGridViewTextBoxColumn
    Friend WithEvents PurchasePrice As DataGridViewTextBoxColumn
    Friend WithEvents Discount As DataGridViewTextBoxColumn
    Friend WithEvents GSTRate As DataGridViewTextBoxColumn
    Friend WithEvents Cess As DataGridViewTextBoxColumn
    Friend WithEvents NetPrice As DataGridViewTextBoxColumn
    Friend WithEvents TotalPrice As DataGridViewTextBoxColumn
#End If

    ''' <summary>
    ''' Friend, so any class in the assembly can read or set it. It starts as Nothing. VB's =
    ''' operator treats Nothing as equal to "", but calling a method such as Trim on it throws, so
    ''' checks should use String.IsNullOrEmpty.
    ''' </summary>
    Friend _paymentMode2 As String
    ''' <summary>
    ''' Private to the class and Nothing until assigned, so any code that reads it has to allow for
    ''' no filter being set.
    ''' </summary>
    Private _reportFilter As String
    ''' <summary>
    ''' Defaults to False, so until code sets it to True, anything that reads it treats the current
    ''' item as having no expiry date.
    ''' </summary>
    Private _hasExpiryDate As Boolean
End Class
