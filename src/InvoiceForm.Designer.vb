<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoiceForm
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer

#If False Then
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnsavenew As System.Windows.Forms.Button
    Friend WithEvents lblbalance As System.Windows.Forms.Label
    Friend WithEvents btnpaymenthistory As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnmoreoptions As System.Windows.Forms.Button
    Friend WithEvents btnsearchhold As System.Windows.Forms.Button
    Friend WithEvents btnhold As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btncalc As System.Windows.Forms.Button
    Friend WithEvents btnnotepad As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnprint As System.Windows.Forms.Button
    Friend WithEvents btnreminder As System.Windows.Forms.Button

    Friend WithEvents cmbbillto As System.Windows.Forms.ComboBox
    Friend WithEvents txtinvoiceno As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtmobile As System.Windows.Forms.TextBox
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dtpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpduedate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbstate As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbsoldby As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtppodate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtpoorder As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtewaybillno As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtclientgstin As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtaddress As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblclientinfo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel


    Friend WithEvents lblbarcode As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents lbltaggingtext As System.Windows.Forms.Label
    Friend WithEvents txtitem As System.Windows.Forms.TextBox

    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cmbuom As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtsaleprice As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtqty As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtmrp As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtproddiscamt As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtproddisc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbitemtax As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label

    Friend WithEvents cmbcess As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txttotalprice As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents cmbtagtype As System.Windows.Forms.ComboBox
    Friend WithEvents PanelPriceInfo As System.Windows.Forms.Panel
    Friend WithEvents txtproddesc As System.Windows.Forms.TextBox
    Friend WithEvents txtserialno As System.Windows.Forms.TextBox

    Friend WithEvents lblserialtext As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPayment1 As System.Windows.Forms.TabPage
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents dtppaydate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblamtmandatory As System.Windows.Forms.Label
    Friend WithEvents cmbpaymode As System.Windows.Forms.ComboBox
    Friend WithEvents txtinvoiceamtpaid As System.Windows.Forms.TextBox
    Friend WithEvents lbltranid As System.Windows.Forms.Label
    Friend WithEvents txttranid As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ErrorPaidAmt As System.Windows.Forms.PictureBox
    Friend WithEvents TabPayment2 As System.Windows.Forms.TabPage
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents dtppaydate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cmbpaymode2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtinvoiceamtpaid2 As System.Windows.Forms.TextBox
    Friend WithEvents lbltranid2 As System.Windows.Forms.Label
    Friend WithEvents txttranid2 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ErrorPaidAmt2 As System.Windows.Forms.PictureBox
    Friend WithEvents TabReward As System.Windows.Forms.TabPage
    Friend WithEvents PanelNoPoints As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblredeemvalue As System.Windows.Forms.TextBox
    Friend WithEvents lbltotalpoints As System.Windows.Forms.TextBox
    Friend WithEvents lblredeemmsg As System.Windows.Forms.Label
    Friend WithEvents txtredeempoints As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lbldiscamt As System.Windows.Forms.Label
    Friend WithEvents lbldiscpercent As System.Windows.Forms.Label
    Friend WithEvents txtdiscallamt As System.Windows.Forms.TextBox
    Friend WithEvents txtdiscountall As System.Windows.Forms.TextBox
    Friend WithEvents lblshippingamt As System.Windows.Forms.Label
    Friend WithEvents lbltaxpercent As System.Windows.Forms.Label
    Friend WithEvents cmbshippingtax As System.Windows.Forms.ComboBox
    Friend WithEvents txtshippingamt As System.Windows.Forms.TextBox
    Friend WithEvents lblreferencetype As System.Windows.Forms.Label
    Friend WithEvents lbldocumentno As System.Windows.Forms.Label
    Friend WithEvents txtref As System.Windows.Forms.TextBox
    Friend WithEvents cmbref As System.Windows.Forms.ComboBox
    Friend WithEvents lblexpirydate As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label

    Friend WithEvents cmbtcs As System.Windows.Forms.ComboBox

    Friend WithEvents LinkShipping As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkCreditPeriod As System.Windows.Forms.LinkLabel
    Friend WithEvents txtdeliveryterms As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtremarks As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtclient As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

    Friend WithEvents LinkAreaCalculator As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblmobilemandatory As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lbldescription As System.Windows.Forms.Label
    Friend WithEvents btnsalepricecal As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridViewTransactions As System.Windows.Forms.DataGridView
    Friend WithEvents listitems As System.Windows.Forms.ListBox
    Friend WithEvents lbltotalqty As System.Windows.Forms.Label
    Friend WithEvents cmbclient As System.Windows.Forms.ComboBox
    Friend WithEvents lblpriceinfo As System.Windows.Forms.Label
    Friend WithEvents imageitem As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStripRight As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ItemwiseDiscountToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ModifyParticularToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnitemadd As PictureBox
    Friend WithEvents btnitemsearch As PictureBox
    Friend WithEvents lbldocstatus As Label
    Friend WithEvents txtfreeqty As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents PanelBottom As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents PanelRight As Panel
    Friend WithEvents PanelLeft As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PurchaseDate As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents LastUom As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents btnprofit As Button
    Friend WithEvents ImageGSTVerified As PictureBox
    Friend WithEvents btnclose As Button
    Friend WithEvents ContextMenuStripEWay As ContextMenuStrip
    Friend WithEvents ToolStripMenuItemGenerate As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPrint As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCancel As ToolStripMenuItem
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents GeneralToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalePrice1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalePrice2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalePrice3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EWayBillToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GenerateEWayBillToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintEWayBillToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CancelEWayBillToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EInvoiceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GenerateEInvoiceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintDownloadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CancelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DataGridViewSchemes As DataGridView
    Friend WithEvents Scheme As DataGridViewTextBoxColumn
    Friend WithEvents Remarks As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents SNo As DataGridViewTextBoxColumn
    Friend WithEvents Session As DataGridViewTextBoxColumn
    Friend WithEvents HSN As DataGridViewTextBoxColumn
    Friend WithEvents SerialTag As DataGridViewTextBoxColumn
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents UoM As DataGridViewTextBoxColumn
    Friend WithEvents PurchasePrice As DataGridViewTextBoxColumn
    Friend WithEvents Discount As DataGridViewTextBoxColumn
    Friend WithEvents GridDiscAmt As DataGridViewTextBoxColumn
    Friend WithEvents GSTRate As DataGridViewTextBoxColumn
    Friend WithEvents TaxAmt As DataGridViewTextBoxColumn
    Friend WithEvents Cess As DataGridViewTextBoxColumn
    Friend WithEvents NetPrice As DataGridViewTextBoxColumn
    Friend WithEvents TotalPrice As DataGridViewTextBoxColumn
    Friend WithEvents AmtAfterTax As DataGridViewTextBoxColumn
    Friend WithEvents ImageLoadingGSTData As PictureBox
    Friend WithEvents BackgroundWorkerLoadGSTIN As System.ComponentModel.BackgroundWorker
#End If

    Friend _selectedRowIndex As Integer
    Friend _invoiceNumber As String
    Private DiscountValue As Decimal
    Private Discount As Decimal
    Private DiscountAmount As Decimal
    Private ShippingAmount As Decimal
    Private GrandTotal As Decimal
    Private RoundOffAmount As Decimal
    Private TcsAmount As Decimal
    Private CgstTotal As Decimal
    Private SgstTotal As Decimal
    Private IgstTotal As Decimal
    Private CessAmount As Decimal
    Private TotalAmount As Decimal
    Private TotalPaid As Decimal
    Private BalanceDue As Decimal
    Private CreditNoteTotal As Decimal
    Private DebitNoteTotal As Decimal
    Private _firstUnitSalePrice As Decimal
    Private _chequeAmount As Decimal
    Private GstinResponse As String()
End Class
