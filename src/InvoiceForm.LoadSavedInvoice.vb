' Loads a saved sale invoice from the local SQL Server Compact database into the invoice form, and
' supports the form's print and entry behaviour. LoadInvoice reads the SaleInvoices header into
' the controls. It then pulls the related rows (client price category, spent reward points, debit
' and credit note totals, purchase extras, shipping address, payments and line items) and appends
' the items to _itemsTable, which the grid binds to. The header queries share the form's
' _connection, which each loader opens and closes itself, so none of them can run while that
' connection is already open. LoadPrintSettings and LoadPrintInvoiceType set print flags from
' settings tables, UpdateStatusBadge draws the paid or unpaid badge, and the remaining handlers
' restrict or normalise typed input.
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports Microsoft.PointOfService
Imports BarcodeLib
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Pdf
Imports System.Drawing.Drawing2D

Partial Public Class InvoiceForm
    Inherits Form

    ''' <summary>
    ''' Reads the first PoSSettings row into three print flags. A null column gives the default for
    ''' that flag: PrintDocType on, PrintOperatorName and PrintTime off. Non-null values go through
    ''' VB's implicit Boolean conversion, so a stored false or 0 gives False.
    ''' </summary>
    Private Sub LoadPrintSettings()
        _connection.Open()
        Dim retqtySql As String = "Select PrintDocType, PrintOperatorName, PrintTime from PoSSettings"
        Dim retqtyCmd As SqlCeCommand = New SqlCeCommand(retqtySql, _connection)
        Dim retqtyreader As SqlCeDataReader = retqtyCmd.ExecuteReader()
        If retqtyreader.Read Then
            If retqtyreader("PrintDocType") IsNot DBNull.Value Then
                If retqtyreader("PrintDocType") Then
                    PrintDocType = True
                Else
                    PrintDocType = False
                End If
            Else
                PrintDocType = True
            End If
            If retqtyreader("PrintOperatorName") IsNot DBNull.Value Then
                If retqtyreader("PrintOperatorName") Then
                    PrintOperatorName = True
                Else
                    PrintOperatorName = False
                End If
            Else
                PrintOperatorName = False
            End If
            If retqtyreader("PrintTime") IsNot DBNull.Value Then
                If retqtyreader("PrintTime") Then
                    PrintTime = True
                Else
                    PrintTime = False
                End If
            Else
                PrintTime = False
            End If
        Else
            ' With no settings row at all, the same defaults used for null columns apply.
            PrintDocType = True
            PrintOperatorName = False
            PrintTime = False
        End If
        retqtyreader.Close()
        _connection.Close()
    End Sub
    ''' <summary>
    ''' Sets UsePosInvoiceType from AppSettings.PrintInvType. It becomes True only when the text
    ''' contains "PoS", which is a case-sensitive match, and False for any other text or when there
    ''' is no row. A row whose column is null leaves the flag at whatever value it already had.
    ''' </summary>
    Private Sub LoadPrintInvoiceType()
        _connection.Open()
        Dim qtySql As String = "Select PrintInvType from AppSettings"
        Dim qtyCmd As SqlCeCommand = New SqlCeCommand(qtySql, _connection)
        Dim printTypeReader As SqlCeDataReader = qtyCmd.ExecuteReader()
        If printTypeReader.Read Then
            If printTypeReader("PrintInvType") IsNot DBNull.Value Then
                If printTypeReader("PrintInvType").ToString.Contains("PoS") Then
                    UsePosInvoiceType = True
                Else
                    UsePosInvoiceType = False
                End If
            End If
        Else
            UsePosInvoiceType = False
        End If
        printTypeReader.Close()
        _connection.Close()
    End Sub
    ''' <summary>
    ''' Fills the form from the SaleInvoices record whose Id equals SrchInvStr, then loads the rows
    ''' tied to that Id from other tables. An empty Id shows an error and closes the form without
    ''' touching the database. Lookups that find no row or a null column leave the matching fields
    ''' unchanged, so values already on the form survive there. The Finally block closes the header
    ''' reader and _connection even if a later query throws, and the exception still reaches the
    ''' caller.
    ''' </summary>
    Private Sub LoadInvoice(SrchInvStr As String)
        If SrchInvStr = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        Else
            _connection.Open()
            Dim connStr As String
            Dim records As SqlCeDataReader
            ' it, inv and acname collect the invoice type, number and client name for the window
            ' title built at the end; clid holds the account id used for the price-category
            ' lookup.
            Dim it As String = String.Empty
            Dim inv As String = String.Empty
            Dim acname As String = String.Empty
            Dim clid As String = String.Empty
            Try
            connStr = "Select * from SaleInvoices where Id = @Id"
            Dim cmd As SqlCeCommand = New SqlCeCommand(connStr, _connection)
            cmd.Parameters.AddWithValue("Id", SrchInvStr)
            records = cmd.ExecuteReader()

            ' Only the first matching header row is read. With no row, the controls and title keep
            ' their current values, but the related tables below are still queried with the same
            ' Id.
            If records.Read() Then
                If records("TCS") IsNot DBNull.Value Then
                    ' TCS is selected only when tax display is on; FindStringExact returns -1 when
                    ' the saved text is not in the list, which clears the selection.
                    If Defaults.ShowTax Then
                        TcsCombo.SelectedIndex = TcsCombo.FindStringExact(records("TCS"))
                    End If
                End If
                If records("SoldBy") IsNot DBNull.Value Then
                    SoldByComboBox.SelectedValue = records("SoldBy").ToString()
                End If
                If records("InvoiceType") IsNot DBNull.Value Then
                    TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(records("InvoiceType"))
                    TypeComboBox.Enabled = False ' Value is Disabled
                    it = records("InvoiceType").ToString
                End If
                If records("InvoiceNo") IsNot DBNull.Value Then
                    inv = records("InvoiceNo").ToString
                    ' InvoiceNumber keeps the number in a form field as well as in the locked text
                    ' box.
                    InvoiceNumber = inv
                    InvoiceNumberTextBox.Text = inv
                    InvoiceNumberTextBox.Enabled = False ' Value is Disabled
                End If
                If records("TranDate") IsNot DBNull.Value Then
                    ' The picker range is rebuilt around the saved date, using offsets of -90 and
                    ' 365 days passed to AppUtilities.AddDaysTo.
                    Me.InvoiceDatePicker.Value = records("TranDate")
                    Me.InvoiceDatePicker.MinDate = AppUtilities.AddDaysTo(records("TranDate"), -90)
                    Me.InvoiceDatePicker.MaxDate = AppUtilities.AddDaysTo(records("TranDate"), 365)
                End If
                If records("DueDate") IsNot DBNull.Value Then
                    Me.DueDatePicker.Value = records("DueDate")

                End If
                If records("MobileNo") IsNot DBNull.Value Then
                    Me.MobileTextBox.Text = records("MobileNo").ToString
                End If
                ' A non-null AccountId marks a customer-account invoice: the name goes into
                ' ClientCombo and the id into both clid and AccountId. Without it the invoice is
                ' treated as cash and the name goes into the free-text ClientBox instead.
                If records("AccountId") IsNot DBNull.Value Then
                    Me.BillToComboBox.SelectedItem = "Customer A/c"
                    If records("ClientName") IsNot DBNull.Value Then
                        ' OnClientChanged is detached while the name is written so that loading
                        ' does not run the handler, and it is reattached straight after.
                        RemoveHandler Me.ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                        Me.ClientCombo.Text = records("ClientName").ToString
                        AddHandler Me.ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                        acname = records("ClientName").ToString
                    End If
                    clid = records("AccountId").ToString
                    AccountId = records("AccountId").ToString
                Else

                    Me.BillToComboBox.SelectedItem = "Cash A/c"
                    If records("ClientName") IsNot DBNull.Value Then
                        Me.ClientBox.Text = records("ClientName").ToString
                        acname = records("ClientName").ToString
                    End If
                End If
                If records("ClientState") IsNot DBNull.Value Then
                    Me.StateComboBox.Text = records("ClientState").ToString
                End If
                If records("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = records("Address").ToString
                End If
                If records("ClientGSTIN") IsNot DBNull.Value Then
                    ClientGstinTextBox.Text = records("ClientGSTIN").ToString
                End If

                If records("DeliveryTerms") IsNot DBNull.Value Then
                    Me.DeliveryTermsBox.Text = records("DeliveryTerms").ToString
                End If
                If records("Remarks") IsNot DBNull.Value Then
                    Me.RemarksBox.Text = records("Remarks").ToString
                End If
                If records("ShippingAmt") IsNot DBNull.Value Then
                    Me.ShippingAmountBox.Text = records("ShippingAmt").ToString
                    If records("ShippingTaxRate") IsNot DBNull.Value Then
                        Me.ShippingTaxBox.Text = records("ShippingTaxRate").ToString
                    End If
                End If
                If records("DiscountAmt") IsNot DBNull.Value Then
                    ' The TextChanged handler is detached in the same way, so writing the stored
                    ' DiscountAmt does not run OnDiscountAmountChanged2.
                    RemoveHandler Me.AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
                    Me.AllDiscountAmountBox.Text = records("DiscountAmt").ToString
                    AddHandler Me.AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
                End If
                If records("TotalAmount") IsNot DBNull.Value Then
                    TotalAmount = records("TotalAmount")
                End If
                If records("DocReference") IsNot DBNull.Value Then
                    Me.ReferenceCombo.SelectedItem = records("DocReference").ToString
                    If records("DocReferenceNo") IsNot DBNull.Value Then
                        Me.ReferenceBox.Text = records("DocReferenceNo").ToString
                    End If
                End If
                ' A null EWayBillGenerated counts as not generated. The flag then locks the bill
                ' number box and shows the Cancel and Print menu items with Generate hidden, or
                ' the reverse.
                If records("EWayBillGenerated") IsNot DBNull.Value Then
                    If records("EWayBillGenerated") Then
                        EWayBillGenerated = True
                    Else
                        EWayBillGenerated = False
                    End If
                Else
                    EWayBillGenerated = False
                End If
                If records("EWayBillNo") IsNot DBNull.Value Then
                    Me.EwayBillNoTextBox.Text = records("EWayBillNo").ToString
                    If EWayBillGenerated Then
                        Me.EwayBillNoTextBox.Enabled = False
                    Else
                        Me.EwayBillNoTextBox.Enabled = True
                    End If
                End If
                If EWayBillGenerated Then
                    Me.CancelEWayBillMenuItem.Visible = True
                    Me.PrintEWayBillMenuItem.Visible = True
                    Me.GenerateEWayBillMenuItem.Visible = False
                Else
                    Me.CancelEWayBillMenuItem.Visible = False
                    Me.PrintEWayBillMenuItem.Visible = False
                    Me.GenerateEWayBillMenuItem.Visible = True
                End If
                ' The e-invoice flag follows the same null rule and drives its own Cancel,
                ' Print/Download and Generate menu items.
                If records("EInvoiceGenerated") IsNot DBNull.Value Then
                    If records("EInvoiceGenerated") Then
                        EInvoiceGenerated = True
                    Else
                        EInvoiceGenerated = False
                    End If
                Else
                    EInvoiceGenerated = False
                End If
                If EInvoiceGenerated Then
                    Me.CancelActionMenuItem.Visible = True
                    Me.PrintDownloadMenuItem.Visible = True
                    Me.GenerateEInvoiceMenuItem.Visible = False
                Else
                    Me.CancelActionMenuItem.Visible = False
                    Me.PrintDownloadMenuItem.Visible = False
                    Me.GenerateEInvoiceMenuItem.Visible = True
                End If
                If records("DocTaxMethod") IsNot DBNull.Value Then
                    _rowIndex = records("DocTaxMethod")
                End If
                If records("ShippingCessRate") IsNot DBNull.Value Then
                    ShippingCessRate = records("ShippingCessRate").ToString
                End If
                ' An empty ShippingCessRate falls back to Defaults.DefaultDiscount, whether the
                ' column was null or no value had been set before.
                If ShippingCessRate = String.Empty OrElse ShippingCessRate = "" Then
                    ShippingCessRate = Defaults.DefaultDiscount
                End If
                If records("POOrder") IsNot DBNull.Value Then
                    Me.PoOrderTextBox.Text = records("POOrder").ToString
                Else
                    Me.PoOrderTextBox.Text = ""
                End If
                If records("PODate") IsNot DBNull.Value Then
                    Me.PoDatePicker.Value = records("PODate")
                End If
                ' ShowStatus decides whether the status badge is drawn at all; a null Status is
                ' shown as UNPAID.
                If CBool(records("ShowStatus")) Then
                    If records("Status") IsNot DBNull.Value Then
                        Status = records("Status").ToString
                    Else
                        Status = "UNPAID"
                    End If
                    UpdateStatusBadge(Status)
                End If
                ' Example: client "A", number "12" and type "Retail" give "A (Invoice No.: 12,
                ' Type : Retail) - Invoice Details". Parts whose columns were null stay empty in
                ' the title.
                Me.Text = acname + " (Invoice No.: " + inv + ", Type : " + it + ") " + "- Invoice Details"
            End If
            records.Close()

            ' The price category is loaded only for account invoices when the dashboard enables
            ' price categories. A null category becomes 0, and a missing ClientRegister row leaves
            ' _priceCategory unchanged, but UpdatePriceLabel runs either way. And does not
            ' short-circuit, so UsePriceCategory is read even when clid is empty.
            If clid <> String.Empty And My.Forms.DashboardForm.UsePriceCategory Then
                connStr = "Select PriceCategory from ClientRegister where ClientId = @ClientId"
                Dim clcreg1 As SqlCeCommand = New SqlCeCommand(connStr, _connection)
                clcreg1.Parameters.AddWithValue("ClientId", clid)
                Dim clpreg As SqlCeDataReader = clcreg1.ExecuteReader()

                If clpreg.Read() Then
                    If clpreg("PriceCategory") IsNot DBNull.Value Then
                        _priceCategory = Val(clpreg("PriceCategory"))
                    Else
                        _priceCategory = 0
                    End If
                End If
                clpreg.Close()
                UpdatePriceLabel()
            End If

            ' PointValue is cleared on every load. The reward tab is removed and added back only
            ' when reward points are enabled, so it appears at most once and always as the last
            ' tab.
            PointValue = String.Empty
            Me.MainTabControl.TabPages.Remove(Me.RewardTab)
            If My.Forms.DashboardForm.RewardPointsEnabled Then
                Me.MainTabControl.TabPages.Add(Me.RewardTab)
                ' Spent points are looked up only for account invoices. PointsUsed is not reset,
                ' so without a SpentPoints row the redeem box shows whatever PointsUsed already
                ' held. RefreshRedeemableAmount runs before the box is filled.
                If AccountId <> String.Empty Then
                    connStr = "Select PointsUsed, PointValue from SpentPoints where InvTranId = @Id"
                    Dim pntrecords1 As SqlCeCommand = New SqlCeCommand(connStr, _connection)
                    pntrecords1.Parameters.AddWithValue("@Id", SrchInvStr)
                    Dim pntrecords As SqlCeDataReader = pntrecords1.ExecuteReader()
                    If pntrecords.Read() Then
                        If pntrecords("PointsUsed") IsNot DBNull.Value Then
                            PointsUsed = pntrecords("PointsUsed").ToString
                        End If
                        If pntrecords("PointValue") IsNot DBNull.Value Then
                            PointValue = pntrecords("PointValue").ToString
                        End If
                    End If
                    pntrecords.Close()

                    RefreshRedeemableAmount(AccountId)
                    Me.RedeemPointsBox.Text = PointsUsed
                End If

            End If

            ' SUM over no matching debit notes returns NULL, which leaves DebitNoteTotal
            ' unchanged; otherwise Val turns the sum into a number. The credit-note query below
            ' works the same way.
            connStr = "Select Sum(TotalAmount) as Expr1 from DebitNotes where InvoiceId = @Id"
            Dim dntotnt As SqlCeCommand = New SqlCeCommand(connStr, _connection)
            dntotnt.Parameters.AddWithValue("@Id", SrchInvStr)
            Dim dntotrecords As SqlCeDataReader = dntotnt.ExecuteReader()
            If dntotrecords.Read() Then
                If dntotrecords("Expr1") IsNot DBNull.Value Then
                    DebitNoteTotal = Val(dntotrecords("Expr1"))
                End If
            End If
            dntotrecords.Close()

            connStr = "Select Sum(TotalAmount) as Expr1 from CreditNotes where InvoiceId = @Id"
            Dim cntotnt As SqlCeCommand = New SqlCeCommand(connStr, _connection)
            cntotnt.Parameters.AddWithValue("@Id", SrchInvStr)
            Dim cntotrecords As SqlCeDataReader = cntotnt.ExecuteReader()
            If cntotrecords.Read() Then
                If cntotrecords("Expr1") IsNot DBNull.Value Then
                    CreditNoteTotal = Val(cntotrecords("Expr1"))
                End If
            End If
            cntotrecords.Close()

            ' Only the first ProductPurchaseExtras row for the invoice is used, and each null
            ' column leaves its field as it was.
            connStr = "Select * from ProductPurchaseExtras where InvoiceId = @Id"
            Dim docref As SqlCeCommand = New SqlCeCommand(connStr, _connection)
            docref.Parameters.AddWithValue("@Id", SrchInvStr)
            Dim docrefrecords As SqlCeDataReader = docref.ExecuteReader()
            If docrefrecords.Read() Then
                If docrefrecords("DeliveryNoteNo") IsNot DBNull.Value Then
                    DeliveryNoteNo = docrefrecords("DeliveryNoteNo").ToString
                End If
                If docrefrecords("VehicleNo") IsNot DBNull.Value Then
                    ShippingVehicleNo = docrefrecords("VehicleNo").ToString
                End If
                If docrefrecords("Shipping") IsNot DBNull.Value Then
                    Shipping = docrefrecords("Shipping").ToString
                End If
                If docrefrecords("Transporter") IsNot DBNull.Value Then
                    ShippingTransporter = docrefrecords("Transporter").ToString
                End If
                If docrefrecords("TransporterGSTIN") IsNot DBNull.Value Then
                    ShippingTransporterGSTIN = docrefrecords("TransporterGSTIN").ToString
                End If
                If docrefrecords("Misc") IsNot DBNull.Value Then
                    Misc = docrefrecords("Misc").ToString
                End If
            End If
            docrefrecords.Close()


            ' The shipping row must match both DocType "INVOICE" and DocId. Address is kept in
            ' _reportHeader and City in _reportFooter, while the other columns go into the Ship*
            ' fields.
            connStr = "Select * from ShippingRegister where DocType = @DocType and DocId = @Id"
            Dim shipreg As SqlCeCommand = New SqlCeCommand(connStr, _connection)
            shipreg.Parameters.AddWithValue("Id", SrchInvStr)
            shipreg.Parameters.AddWithValue("DocType", "INVOICE")
            Dim shipreader As SqlCeDataReader = shipreg.ExecuteReader()
            If shipreader.Read Then
                If shipreader("ClientName") IsNot DBNull.Value Then
                    ShipClientName = shipreader("ClientName").ToString
                End If
                If shipreader("Address") IsNot DBNull.Value Then
                    _reportHeader = shipreader("Address").ToString
                End If
                If shipreader("City") IsNot DBNull.Value Then
                    _reportFooter = shipreader("City").ToString
                End If
                If shipreader("State") IsNot DBNull.Value Then
                    ShipState = shipreader("State").ToString
                End If
                If shipreader("PIN") IsNot DBNull.Value Then
                    ShipPin = shipreader("PIN").ToString
                End If
                If shipreader("ContactNo") IsNot DBNull.Value Then
                    ShipContactNo = shipreader("ContactNo").ToString
                End If
            End If
            shipreader.Close()

            ' The link text depends on ShipClientName alone. That field is not reset here, so a
            ' name left over from earlier also counts as shipping added.
            If ShipClientName <> String.Empty Then
                Me.ShippingLink.Text = "Shipping Added"
                UpdateShippingTooltip()
            Else
                Me.ShippingLink.Text = "Add Shipping"
                Me.HintProvider.SetToolTip(Me.ShippingLink, "Click here to add shipping address")
            End If

            ' Payments and line items are read through separate connections built from
            ' _connectionString, each disposed by its Using block, while _connection stays open
            ' until the item table is loaded.
            Dim PayRegTbl As New DataTable
            connStr = "Select * from PaymentRegister where InvoiceTranId = @Id"
            Using cnn As New SqlCeConnection(_connectionString)
                Using tblCmd As New SqlCeCommand(connStr, cnn)
                    tblCmd.Parameters.AddWithValue("Id", SrchInvStr)
                    Using da As New SqlCeDataAdapter(tblCmd)
                        da.Fill(PayRegTbl)
                    End Using
                End Using
            End Using
            ' Only the first two payment rows reach the controls, in the order the query returns
            ' them, since it has no Order By. Row 1 fills the first payment set and row 2 the
            ' second, and a stored mode of "Card" is displayed as "Card Payment". Each of these
            ' two rows that has an amount also adds to TotalPaid and records its Id.
            Dim counter As Integer = 1
            Dim PaymentMode As String
            For Each Item As DataRow In PayRegTbl.Rows
                ' Every row is added to BalanceDue, and the two amount boxes are subtracted after
                ' the loop. Example with payments 500, 300 and 200, when the boxes read back as
                ' 500 and 300: BalanceDue gains 1000 and then loses 800, a net 200 from the third
                ' row.
                BalanceDue += Val(Item("Amount").ToString)
                If counter = 1 Then
                    Me.PaymentDatePicker.Value = Item("TranDate")
                    If Item("PaymentMode") IsNot DBNull.Value Then
                        PaymentMode = Item("PaymentMode").ToString
                        If PaymentMode = "Card" Then
                            Me.PaymentModeBox.SelectedItem = "Card Payment"
                        Else
                            Me.PaymentModeBox.SelectedItem = Item("PaymentMode").ToString()
                        End If
                    End If
                    If Item("Amount") IsNot DBNull.Value Then
                        FirstPaymentId = Item("Id").ToString
                        ' The box shows the amount formatted by AppUtilities.FormatAmount, while
                        ' TotalPaid adds the raw value through Val and CDec.
                        Me.AmountPaidBox.Text = AppUtilities.FormatAmount(Item("Amount").ToString())
                        TotalPaid += CDec(Val(Item("Amount")))
                    End If
                    If Item("PaymentRef") IsNot DBNull.Value Then
                        Me.TransactionIdBox.Text = Item("PaymentRef").ToString()
                    End If
                End If
                If counter = 2 Then
                    Me.PaymentDatePicker2.Value = Item("TranDate")
                    If Item("PaymentMode") IsNot DBNull.Value Then
                        PaymentMode = Item("PaymentMode").ToString
                        If PaymentMode = "Card" Then
                            Me.PaymentModeBox2.SelectedItem = "Card Payment"
                        Else
                            Me.PaymentModeBox2.SelectedItem = Item("PaymentMode").ToString()
                        End If
                    End If
                    If Item("Amount") IsNot DBNull.Value Then
                        SecondPaymentId = Item("Id").ToString
                        Me.AmountPaidBox2.Text = AppUtilities.FormatAmount(Item("Amount").ToString())
                        TotalPaid += CDec(Val(Item("Amount")))
                    End If
                    If Item("PaymentRef") IsNot DBNull.Value Then
                        Me.TransactionIdBox2.Text = Item("PaymentRef").ToString()
                    End If
                End If
                counter = counter + 1
            Next
            BalanceDue -= Val(Me.AmountPaidBox.Text)
            BalanceDue -= Val(Me.AmountPaidBox2.Text)

            ' Soft-deleted lines (Deleted not 0) are skipped, and lines come back in ascending Id
            ' order.
            Dim DocProdTbl As New DataTable
            connStr = "SELECT * from SaleInvoiceParticulars where InvTranId = @Id and Deleted = 0 Order By Id ASC"

            Using cnn As New SqlCeConnection(_connectionString)  'Retrieving table data(Multi Row) from database into Datatable object
                Using tblCmd As New SqlCeCommand(connStr, cnn)
                    tblCmd.Parameters.AddWithValue("@Id", SrchInvStr)
                    Using da As New SqlCeDataAdapter(tblCmd)
                        da.Fill(DocProdTbl)
                    End Using
                End Using
            End Using
            ' _connection is closed once all reads are done; the Close in the Finally block then
            ' has no further effect.
            _connection.Close()
            ' Count numbers the grid rows from 1. The working strings are reset at the top of each
            ' pass so no value carries over from one item to the next.
            Dim Count As Integer = 1
            Dim ItemId As String = String.Empty
            Dim ItemText As String = String.Empty
            Dim UnitText As String = String.Empty
            Dim QtyText As String = String.Empty
            Dim SpText As String = String.Empty
            Dim ProductDiscount As String = String.Empty
            Dim Dsnt As String = String.Empty
            Dim ammt As String = String.Empty
            Dim cgt As String = String.Empty
            Dim sgt As String = String.Empty
            Dim igt As String = String.Empty
            Dim IText As String = String.Empty
            Dim ProdFDet As String = String.Empty
            Dim sn As String = String.Empty
            Dim mp As String = String.Empty
            Dim ex As String = String.Empty
            Dim cop As String = String.Empty
            Dim uoi As String = String.Empty
            Dim ut As String = String.Empty
            Dim DiscountedPrice As Decimal
            For Each Item As DataRow In DocProdTbl.Rows
                ItemId = String.Empty
                ItemText = String.Empty
                UnitText = String.Empty
                QtyText = String.Empty
                SpText = String.Empty
                Dsnt = String.Empty
                ammt = String.Empty
                cgt = String.Empty
                sgt = String.Empty
                igt = String.Empty
                IText = String.Empty
                ProdFDet = String.Empty
                sn = String.Empty
                mp = String.Empty
                ex = String.Empty
                cop = String.Empty
                uoi = String.Empty
                ut = String.Empty

                ItemId = Item("ItemId").ToString
                ItemText = Item("ItemName").ToString
                UnitText = Item("Unit").ToString
                QtyText = Item("Qty").ToString
                SpText = Item("SalePrice").ToString
                Dsnt = Item("Discount").ToString
                ammt = Item("Amount").ToString
                cgt = Item("CGSTRate").ToString
                sgt = Item("SGSTRate").ToString
                igt = Item("IGSTRate").ToString
                IText = Item("Description").ToString
                sn = Item("SerialNo").ToString
                mp = Item("MRP").ToString
                cop = Item("CessRate").ToString
                uoi = Item("UIUoM").ToString
                ut = Item("UIQty").ToString
                ' UIUoM and UIQty fall back to Unit and Qty when null or empty. For example, a row
                ' with Qty 3 and no UIQty gets ut = "3".
                If Item("UIUoM") Is DBNull.Value Then
                    uoi = UnitText
                ElseIf Item("UIUoM").ToString = "" Then
                    uoi = UnitText
                End If
                If Item("UIQty") Is DBNull.Value Then
                    ut = QtyText
                ElseIf Item("UIQty").ToString = "" Then
                    ut = QtyText
                End If


                If Item("ExpiryDate") IsNot DBNull.Value Then
                    ex = Item("ExpiryDate").ToString
                End If

                ' ProdFDet is the item text put in the grid. It holds the name, then the
                ' description when barcode display is on or AppUtilities.IsPrintDescEnabled allows
                ' it for this item, then the serial number and expiry date where enabled.
                If IText = "" Then
                    ProdFDet = ItemText
                Else
                    If Defaults.ShowBarcode Then
                        ProdFDet = ItemText + Environment.NewLine + IText
                    Else
                        If Not AppUtilities.IsPrintDescEnabled(ItemId) Then
                            ProdFDet = ItemText
                        Else
                            ProdFDet = ItemText + Environment.NewLine + IText
                        End If
                    End If
                End If

                ' sgnprnt records whether a serial line was added, so the expiry text joins that
                ' line instead of starting a new one. Expiry is added only when the unit column is
                ' shown.
                Dim sgnprnt As Boolean = False
                If sn <> "" Then
                    If AppUtilities.IsPrintSerialEnabled(ItemId) = True Then
                        sgnprnt = True
                        ProdFDet = ProdFDet + Environment.NewLine + SerialNoLabel + sn
                    End If
                End If
                If Defaults.ShowUnitColumn Then
                    If ex <> String.Empty Then
                        If AppUtilities.IsPrintExpiryEnabled(ItemId) Then
                            If sgnprnt Then
                                ' CDate parses the stored expiry text, and the pattern prints a
                                ' two-digit day, an abbreviated month name and a four-digit year.
                                ProdFDet = ProdFDet + " Expiry Date : " + Format(CDate(ex), "dd/MMM/yyyy")
                            Else
                                ProdFDet = ProdFDet + Environment.NewLine + "Expiry Date : " + Format(CDate(ex), "dd/MMM/yyyy")
                            End If
                        End If
                    End If
                End If

                ' The discounted unit price is SalePrice less Discount percent, rounded to 2
                ' decimals. For example, price 250 with discount 10 gives 250 * 10 / 100 = 25, so
                ' the price becomes 225. A blank or zero discount keeps the sale price.
                If Dsnt = String.Empty OrElse Val(Dsnt) = 0 Then
                    ProductDiscount = SpText
                Else
                    DiscountedPrice = Val(SpText) * Val(Dsnt) / 100
                    DiscountedPrice = Val(SpText) - DiscountedPrice
                    ProductDiscount = Math.Round(DiscountedPrice, 2)
                End If
                ' Rows are appended in _itemsTable's column order, with the running Count first
                ' and a constant 0 in the nineteenth position. The table is not cleared here, so
                ' any rows it already holds stay ahead of the loaded ones.
                Me._itemsTable.Rows.Add(Count, CInt(ItemId), ItemText, UnitText, QtyText, CDec(SpText), ammt, cgt, sgt, igt, Dsnt, IText, ProdFDet, sn, CDec(ProductDiscount), Val(mp), ex, cop, 0, uoi, ut)
                Count = Count + 1
            Next
            ' After binding, the selection is cleared, the tax layout is applied and the hold
            ' buttons are disabled. IsDirty is reset after all fields are filled, so the loaded
            ' values form the unedited baseline, and the payment history button becomes available.
            Me.ItemsGridView.DataSource = _itemsTable

            Me.ItemsGridView.ClearSelection()
            ApplyTaxModeLayout()
            Me.HoldButton.Enabled = False
            Me.SearchHoldButton.Enabled = False
            IsDirty = False
            Me.PaymentHistoryButton.Enabled = True
            Finally
                ' records may still be Nothing if the first query failed, and the IsClosed check
                ' avoids closing it a second time.
                If records IsNot Nothing AndAlso Not records.IsClosed Then
                    records.Close()
                End If
                _connection.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Hides the badge first, so only "UNPAID" and "PAID" make it visible and any other status
    ''' leaves it hidden.
    ''' </summary>
    Private Sub UpdateStatusBadge(BillStatus As String)
        Me.DocumentStatusLabel.Visible = False
        Select Case BillStatus
            Case "UNPAID"
                Me.DocumentStatusLabel.Visible = True
                Me.DocumentStatusLabel.Text = "UNPAID"
                ' The full time difference is compared, so a due date still ahead, even by less
                ' than a whole day, is not shown as OVERDUE.
                If Now >= Me.DueDatePicker.Value.Date Then
                    Me.DocumentStatusLabel.Text = "OVERDUE"
                End If
                Me.DocumentStatusLabel.BackColor = Color.Red
                Me.DocumentStatusLabel.ForeColor = Color.White
            Case "PAID"
                Me.DocumentStatusLabel.Visible = True
                Me.DocumentStatusLabel.Text = "PAID"
                Me.DocumentStatusLabel.BackColor = Color.Green
                Me.DocumentStatusLabel.ForeColor = Color.White
        End Select
    End Sub
    ''' <summary>
    ''' Lets through digits, control keys such as Backspace, and at most one decimal point. A digit
    ''' is also blocked when the caret is after the point and two decimals already exist. For
    ''' example, with "12.34" and the caret at the end, 5 - 2 = 3, so the key is rejected, while
    ''' digits typed before the point are still allowed.
    ''' </summary>
    Private Sub ProductDiscountBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ProductDiscountBox.KeyPress
        ' Only Allow Single Decimal Point and Numerical Values Input
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If ProductDiscountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ProductDiscountBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If ProductDiscountBox.SelectionStart > ProductDiscountBox.Text.IndexOf(".") Then
                    If ProductDiscountBox.Text.Length - ProductDiscountBox.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs when ReferenceBox loses focus: non-blank text is trimmed and upper-cased, while blank
    ''' or whitespace-only text is left unchanged.
    ''' </summary>
    Private Sub OnReferenceNoValidating(sender As Object, e As EventArgs) Handles ReferenceBox.Leave
        If Trim(ReferenceBox.Text) <> "" Then
            ReferenceBox.Text = Trim(ReferenceBox.Text).ToUpper
        End If
    End Sub
    ''' <summary>
    ''' Applies the same filter as the product discount box to the first amount-paid box: one
    ''' decimal point and at most two digits after it.
    ''' </summary>
    Private Sub OnPaymentKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles AmountPaidBox.KeyPress
        ' Only Allow Single Decimal Point and Numerical Values Input
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If AmountPaidBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If AmountPaidBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If AmountPaidBox.SelectionStart > AmountPaidBox.Text.IndexOf(".") Then
                    If AmountPaidBox.Text.Length - AmountPaidBox.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub
End Class
