' Validates and saves the numbering settings for nine document types: sale order, delivery
' challan, sale return, quotation, proforma (purchase) invoice, receipt, GST invoice, bill of
' supply and invoice. Each type has a sequence, a format and a monthly-reset flag.
' ValidateAndSaveSequences first checks that all eighteen fields are filled in. It then checks
' each type in turn against the stored values held in the form's underscore fields, asks the user
' to confirm, and writes every value with a single UPDATE inside a SqlCe transaction opened from
' _connectionString. It returns True when the form is not loaded, when the user declines, or when
' the save succeeds, and False on any validation or database failure.
Imports System.Data.SqlServerCe

Partial Public Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    Public Function ValidateAndSaveSequences() As Boolean
        ' Until _isLoaded is set, nothing is validated or written, and the caller is told the save
        ' succeeded.
        If _isLoaded = False Then Return True
        ' Eighteen fields are required: nine sequence text boxes and nine format combos, each
        ' compared after Trim, so a field holding only spaces counts as empty. If any one is
        ' empty, the whole branch below runs and the method ends without saving.
        If Trim(SaleOrderSeqTextBox.Text) = "" OrElse Trim(ReceiptSeqTextBox.Text) = "" OrElse Trim(PurchaseInvoiceSeqTextBox.Text) = "" OrElse Trim(DeliveryChallanSeqTextBox.Text) = "" OrElse Trim(SaleReturnSeqTextBox.Text) = "" OrElse Trim(QuotationSeqTextBox.Text) = "" OrElse Trim(GstInvoiceSequenceTextBox.Text) = "" _
              OrElse Trim(BillSequenceTextBox.Text) = "" OrElse Trim(ReceiptNoFormatCombo.Text) = "" OrElse Trim(InvoiceSeqTextBox.Text) = "" OrElse Trim(QuotationNoFormatCombo.Text) = "" OrElse Trim(PurchaseInvoiceNoFormatCombo.Text) = "" _
        OrElse Trim(GstInvoiceFormatComboBox.Text) = "" OrElse Trim(BillFormatComboBox.Text) = "" OrElse Trim(InvoiceNoFormatCombo.Text) = "" OrElse Trim(SaleReturnNoFormatCombo.Text) = "" OrElse Trim(DeliveryChallanNoFormatCombo.Text) = "" OrElse Trim(SaleOrderFormatComboBox.Text) = "" Then
            ' Every field's error icon is set on its own, not just the first empty one. This marks
            ' all empty fields at once and hides icons left over from an earlier attempt on fields
            ' that are now filled.
            If Trim(SaleOrderSeqTextBox.Text) = "" Then
                SaleOrderSeqErrorPictureBox.Visible = True
            Else
                SaleOrderSeqErrorPictureBox.Visible = False
            End If
            If Trim(QuotationSeqTextBox.Text) = "" Then
                QuotationSeqErrorIcon.Visible = True
            Else
                QuotationSeqErrorIcon.Visible = False
            End If
            If Trim(QuotationNoFormatCombo.Text) = "" Then
                QuotationNoFormatErrorIcon.Visible = True
            Else
                QuotationNoFormatErrorIcon.Visible = False
            End If
            If Trim(SaleOrderFormatComboBox.Text) = "" Then
                SaleOrderNoFormatErrorPictureBox.Visible = True
            Else
                SaleOrderNoFormatErrorPictureBox.Visible = False
            End If
            If Trim(PurchaseInvoiceSeqTextBox.Text) = "" Then
                PurchaseInvoiceSeqErrorIcon.Visible = True
            Else
                PurchaseInvoiceSeqErrorIcon.Visible = False
            End If
            If Trim(PurchaseInvoiceNoFormatCombo.Text) = "" Then
                PurchaseInvoiceNoFormatErrorIcon.Visible = True
            Else
                PurchaseInvoiceNoFormatErrorIcon.Visible = False
            End If
            If Trim(ReceiptSeqTextBox.Text) = "" Then
                ReceiptSeqErrorIcon.Visible = True
            Else
                ReceiptSeqErrorIcon.Visible = False
            End If
            If Trim(ReceiptNoFormatCombo.Text) = "" Then
                ReceiptNoFormatErrorIcon.Visible = True
            Else
                ReceiptNoFormatErrorIcon.Visible = False
            End If
            If Trim(GstInvoiceSequenceTextBox.Text) = "" Then
                GstInvoiceSequenceErrorIcon.Visible = True
            Else
                GstInvoiceSequenceErrorIcon.Visible = False
            End If
            If Trim(GstInvoiceFormatComboBox.Text) = "" Then
                GstInvoiceFormatErrorIcon.Visible = True
            Else
                GstInvoiceFormatErrorIcon.Visible = False
            End If
            If Trim(InvoiceSeqTextBox.Text) = "" Then
                InvoiceSeqErrorIcon.Visible = True
            Else
                InvoiceSeqErrorIcon.Visible = False
            End If
            If Trim(InvoiceNoFormatCombo.Text) = "" Then
                InvoiceNoFormatErrorIcon.Visible = True
            Else
                InvoiceNoFormatErrorIcon.Visible = False
            End If
            If Trim(BillSequenceTextBox.Text) = "" Then
                BillSequenceErrorIcon.Visible = True
            Else
                BillSequenceErrorIcon.Visible = False
            End If
            If Trim(BillFormatComboBox.Text) = "" Then
                BillFormatErrorIcon.Visible = True
            Else
                BillFormatErrorIcon.Visible = False
            End If
            If Trim(SaleReturnNoFormatCombo.Text) = "" Then
                SaleReturnNoFormatErrorIcon.Visible = True
            Else
                SaleReturnNoFormatErrorIcon.Visible = False
            End If
            If Trim(SaleReturnSeqTextBox.Text) = "" Then
                SaleReturnSeqErrorIcon.Visible = True
            Else
                SaleReturnSeqErrorIcon.Visible = False
            End If
            If Trim(DeliveryChallanNoFormatCombo.Text) = "" Then
                ErrorChallanNoFormatPicture.Visible = True
            Else
                ErrorChallanNoFormatPicture.Visible = False
            End If
            If Trim(DeliveryChallanSeqTextBox.Text) = "" Then
                ErrorDelChallanSeqPicture.Visible = True
            Else
                ErrorDelChallanSeqPicture.Visible = False
            End If
            ' One generic warning covers every missing field. Returning False here means the
            ' stored-sequence checks and the save never run until all eighteen fields have text.
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            ' All eighteen fields are filled, so every icon is cleared before the per-type checks.
            ' Each check that follows returns on its first failure, so at most one icon is shown
            ' again and at most one message is displayed.
            SaleOrderSeqErrorPictureBox.Visible = False
            QuotationSeqErrorIcon.Visible = False
            QuotationNoFormatErrorIcon.Visible = False
            PurchaseInvoiceSeqErrorIcon.Visible = False
            PurchaseInvoiceNoFormatErrorIcon.Visible = False
            ReceiptSeqErrorIcon.Visible = False
            ReceiptNoFormatErrorIcon.Visible = False
            GstInvoiceSequenceErrorIcon.Visible = False
            GstInvoiceFormatErrorIcon.Visible = False
            InvoiceSeqErrorIcon.Visible = False
            BillSequenceErrorIcon.Visible = False
            BillFormatErrorIcon.Visible = False
            InvoiceNoFormatErrorIcon.Visible = False
            SaleReturnNoFormatErrorIcon.Visible = False
            SaleReturnSeqErrorIcon.Visible = False
            ErrorChallanNoFormatPicture.Visible = False
            ErrorDelChallanSeqPicture.Visible = False
            SaleOrderNoFormatErrorPictureBox.Visible = False
            ' Checks run in this order: sale order, delivery challan, sale return, quotation,
            ' purchase invoice, receipt, GST invoice, bill, invoice. A lower sequence is rejected
            ' only while the format still equals the stored one (_saleOrderIdFormat here), so changing the
            ' format also allows a lower number. Val reads only the leading number: stored 120
            ' with entry "100" is rejected, "12A" reads as 12, and text with no leading digits
            ' reads as 0.
            If Val(_saleOrderSeq) > Val(Trim(SaleOrderSeqTextBox.Text)) And _saleOrderIdFormat = Trim(SaleOrderFormatComboBox.Text) Then
                SaleOrderSeqErrorPictureBox.Visible = True
                MessageBox.Show("Sale order sequence value must be equal or greater than current values!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                SaleOrderSeqErrorPictureBox.Visible = False
            End If
            ' EndsWith is case-sensitive and runs on the trimmed combo text. For example,
            ' "INV/SEQ" passes while "INV/seq" or "INV/SEQ-" fails. This check runs before
            ' TrimAndUppercaseIdFormats is called.
            If Not Trim(SaleOrderFormatComboBox.Text).EndsWith("SEQ") Then
                SaleOrderNoFormatErrorPictureBox.Visible = True
                MessageBox.Show("Sale order format is not valid. Format must ends with SEQ keyword!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                SaleOrderNoFormatErrorPictureBox.Visible = False
            End If
            ' Same rule as the sale order check, with _delNoteSeq as the stored sequence and
            ' _delNoteIdFormat as the stored format.
            If Val(_delNoteSeq) > Val(Trim(DeliveryChallanSeqTextBox.Text)) And _delNoteIdFormat = Trim(DeliveryChallanNoFormatCombo.Text) Then
                ' On failure only the sequence icon is shown. The format icon for this type keeps
                ' the cleared state set above.
                ErrorDelChallanSeqPicture.Visible = True
                MessageBox.Show("Delivery challan sequence value must be equal or greater than current values!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                ErrorDelChallanSeqPicture.Visible = False
            End If
            If Not Trim(DeliveryChallanNoFormatCombo.Text).EndsWith("SEQ") Then
                ErrorChallanNoFormatPicture.Visible = True
                MessageBox.Show("Delivery challan format is not valid. Format must ends with SEQ keyword!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                ErrorChallanNoFormatPicture.Visible = False
            End If
            ' Same rule, with _saleReturnSeq compared to the sale return sequence and _saleReturnIdFormat to
            ' its format.
            If Val(_saleReturnSeq) > Val(Trim(SaleReturnSeqTextBox.Text)) And _saleReturnIdFormat = Trim(SaleReturnNoFormatCombo.Text) Then
                ' The sale return pair comes after delivery challan. If both types are invalid,
                ' only the delivery challan message appears.
                SaleReturnSeqErrorIcon.Visible = True
                MessageBox.Show("Sale return sequence value must be equal or greater than current values!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                SaleReturnSeqErrorIcon.Visible = False
            End If
            If Not Trim(SaleReturnNoFormatCombo.Text).EndsWith("SEQ") Then
                SaleReturnNoFormatErrorIcon.Visible = True
                MessageBox.Show("Sale return format is not valid. Format must ends with SEQ keyword!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                SaleReturnNoFormatErrorIcon.Visible = False
            End If
            ' Same rule, with _quotationSeq compared to the quotation sequence and _quotationIdFormat to
            ' its format.
            If Val(_quotationSeq) > Val(Trim(QuotationSeqTextBox.Text)) And _quotationIdFormat = Trim(QuotationNoFormatCombo.Text) Then
                ' The quotation check uses QuotationSeqTextBox and QuotationNoFormatCombo. These
                ' are the values later saved to the Quotation columns through invnotosave and
                ' invnoformattosave.
                QuotationSeqErrorIcon.Visible = True
                MessageBox.Show("Quotation sequence value must be equal or greater than current values!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                QuotationSeqErrorIcon.Visible = False
            End If
            If Not Trim(QuotationNoFormatCombo.Text).EndsWith("SEQ") Then
                QuotationNoFormatErrorIcon.Visible = True
                MessageBox.Show("Quotation format is not valid. Format must ends with SEQ keyword!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                QuotationNoFormatErrorIcon.Visible = False
            End If
            ' Same rule, with _proformaInvSeq and _proformaInvIdFormat. The PurchaseInvoice controls feed the
            ' PerformaInv columns in the UPDATE below.
            If Val(_proformaInvSeq) > Val(Trim(PurchaseInvoiceSeqTextBox.Text)) And _proformaInvIdFormat = Trim(PurchaseInvoiceNoFormatCombo.Text) Then
                ' The messages for this pair mention a proforma invoice, but the controls are the
                ' PurchaseInvoice ones.
                PurchaseInvoiceSeqErrorIcon.Visible = True
                MessageBox.Show("Performa invoice sequence value must be equal or greater than current values!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                PurchaseInvoiceSeqErrorIcon.Visible = False
            End If
            If Not Trim(PurchaseInvoiceNoFormatCombo.Text).EndsWith("SEQ") Then
                PurchaseInvoiceNoFormatErrorIcon.Visible = True
                MessageBox.Show("Proforma invoice format is not valid. Format must ends with SEQ keyword!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                PurchaseInvoiceNoFormatErrorIcon.Visible = False
            End If
            ' Same rule, with _receiptNoSeq and _receiptNoFormat.
            If Val(_receiptNoSeq) > Val(Trim(ReceiptSeqTextBox.Text)) And _receiptNoFormat = Trim(ReceiptNoFormatCombo.Text) Then
                ' Receipt follows the same pattern. With stored _receiptNoSeq "50", an entry of
                ' "49" is rejected only while ReceiptNoFormatCombo still equals _receiptNoFormat.
                ReceiptSeqErrorIcon.Visible = True
                MessageBox.Show("Receipt sequence value must be equal or greater than current values!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                ReceiptSeqErrorIcon.Visible = False
            End If
            If Not Trim(ReceiptNoFormatCombo.Text).EndsWith("SEQ") Then
                ReceiptNoFormatErrorIcon.Visible = True
                MessageBox.Show("Receipt format is not valid. Format must ends with SEQ keyword!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                ReceiptNoFormatErrorIcon.Visible = False
            End If
            ' Same rule, with _taxInvoiceSeq and _taxInvoiceNoFormat for the GST invoice.
            If Val(_taxInvoiceSeq) > Val(Trim(GstInvoiceSequenceTextBox.Text)) And _taxInvoiceNoFormat = Trim(GstInvoiceFormatComboBox.Text) Then
                ' The GST invoice pair uses the GstInvoiceSequenceTextBox and
                ' GstInvoiceFormatComboBox controls, which are saved as the TaxInvoice columns.
                GstInvoiceSequenceErrorIcon.Visible = True
                MessageBox.Show("GST invoice sequence value must be equal or greater than current values!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                GstInvoiceSequenceErrorIcon.Visible = False
            End If
            If Not Trim(GstInvoiceFormatComboBox.Text).EndsWith("SEQ") Then
                GstInvoiceFormatErrorIcon.Visible = True
                MessageBox.Show("GST invoice number format is not valid. Format must ends with SEQ keyword!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                GstInvoiceFormatErrorIcon.Visible = False
            End If
            ' Same rule for the bill of supply, with _billSeq as the stored sequence and
            ' _billIdFormat as the stored format. For example, stored "10" with entry "9" and an
            ' unchanged format is rejected, while entry "10" is allowed because the comparison is
            ' strictly greater-than.
            If Val(_billSeq) > Val(Trim(BillSequenceTextBox.Text)) And _billIdFormat = Trim(BillFormatComboBox.Text) Then
                BillSequenceErrorIcon.Visible = True
                MessageBox.Show("Bill of supply sequence value must be equal or greater than current values!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                BillSequenceErrorIcon.Visible = False
            End If
            If Not Trim(BillFormatComboBox.Text).EndsWith("SEQ") Then
                BillFormatErrorIcon.Visible = True
                MessageBox.Show("Bill of Supply number format is not valid. Format must ends with SEQ keyword!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                BillFormatErrorIcon.Visible = False
            End If
            ' Same rule for the invoice, with _invoiceSeq and _invoiceNoFormat. This is the last
            ' pair checked, so its message appears only when all eight earlier types have passed.
            If Val(_invoiceSeq) > Val(Trim(InvoiceSeqTextBox.Text)) And _invoiceNoFormat = Trim(InvoiceNoFormatCombo.Text) Then
                InvoiceSeqErrorIcon.Visible = True
                MessageBox.Show("Invoice sequence value must be equal or greater than current values!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                InvoiceSeqErrorIcon.Visible = False
            End If
            If Not Trim(InvoiceNoFormatCombo.Text).EndsWith("SEQ") Then
                InvoiceNoFormatErrorIcon.Visible = True
                MessageBox.Show("Invoice number format is not valid. Format must ends with SEQ keyword!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                InvoiceNoFormatErrorIcon.Visible = False
            End If
            ' Called only after every check has passed and before the values are read back from
            ' the controls below. Whatever this call leaves in the controls is what gets saved.
            TrimAndUppercaseIdFormats()

            ' Answering No leaves the database untouched but still returns True, so the caller
            ' treats a declined save the same as a finished one.
            If MessageBox.Show("Are you sure to update document level settings?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return True
            ' The saved sequence is the trimmed text as typed, not the number Val read during the
            ' checks. "12A" passes the check as 12 but is stored as "12A". Despite its name,
            ' invnotosave holds the quotation sequence, and quotationnotosave (below) holds the
            ' PurchaseInvoice sequence bound to @PerformaInvSeq.
            Dim invnotosave As String = Trim(QuotationSeqTextBox.Text)
            Dim invnoformattosave As String = Trim(QuotationNoFormatCombo.Text)
            Dim quotationnotosave As String = Trim(PurchaseInvoiceSeqTextBox.Text)
            Dim quotationnoformattosave As String = Trim(PurchaseInvoiceNoFormatCombo.Text)
            Dim salesreceiptnotosave As String = Trim(ReceiptSeqTextBox.Text)
            Dim salesreceiptnoformattosave As String = Trim(ReceiptNoFormatCombo.Text)
            Dim taxinvoicenotosave As String = Trim(GstInvoiceSequenceTextBox.Text)
            Dim taxinvoicenoformattosave As String = Trim(GstInvoiceFormatComboBox.Text)
            Dim billnotosave As String = Trim(BillSequenceTextBox.Text)
            Dim billnoformattosave As String = Trim(BillFormatComboBox.Text)
            Dim invoicenotosave As String = Trim(InvoiceSeqTextBox.Text)
            Dim invoicenoformattosave As String = Trim(InvoiceNoFormatCombo.Text)
            Dim srnotosave As String = Trim(SaleReturnSeqTextBox.Text)
            Dim srnoformattosave As String = Trim(SaleReturnNoFormatCombo.Text)
            Dim delnotenotosave As String = Trim(DeliveryChallanSeqTextBox.Text)
            Dim delnoteformattosave As String = Trim(DeliveryChallanNoFormatCombo.Text)
            Dim saleordernotosave As String = Trim(SaleOrderSeqTextBox.Text)
            Dim saleorderformattosave As String = Trim(SaleOrderFormatComboBox.Text)
            Dim resetreceiptmonthly As Boolean = False
            Dim resetquotationmonthly As Boolean = False
            Dim resetproformainvmonthly As Boolean = False
            Dim resettaxinvmonthly As Boolean = False
            Dim resetbillmonthly As Boolean = False
            Dim resetinvmonthly As Boolean = False
            Dim resetdelnotemonthly As Boolean = False
            Dim resetsrmonthly As Boolean = False
            Dim resetsaleordermonthly As Boolean = False
            ' Each monthly flag copies one checkbox. ResetSeqMonthlyCheckBox drives the delivery
            ' challan flag. The flags choose both the ResetMonthly column values and whether each
            ' reset date is written or set to null.
            If SaleOrderSeqResetMonthlyCheckBox.Checked = True Then
                resetsaleordermonthly = True
            Else
                resetsaleordermonthly = False
            End If
            If SaleReturnSeqResetMonthlyCheck.Checked = True Then
                resetsrmonthly = True
            Else
                resetsrmonthly = False
            End If
            If ResetSeqMonthlyCheckBox.Checked = True Then
                resetdelnotemonthly = True
            Else
                resetdelnotemonthly = False
            End If
            If InvoiceSeqResetMonthlyCheck.Checked = True Then
                resetinvmonthly = True
            Else
                resetinvmonthly = False
            End If
            If ReceiptSeqResetMonthlyCheck.Checked = True Then
                resetreceiptmonthly = True
            Else
                resetreceiptmonthly = False
            End If
            If QuotationSeqResetMonthlyCheck.Checked = True Then
                resetquotationmonthly = True
            Else
                resetquotationmonthly = False
            End If
            If PurchaseInvoiceSeqResetMonthlyCheck.Checked = True Then
                resetproformainvmonthly = True
            Else
                resetproformainvmonthly = False
            End If
            If GstInvoiceResetMonthlyCheckBox.Checked = True Then
                resettaxinvmonthly = True
            Else
                resettaxinvmonthly = False
            End If
            If BillSeqResetMonthlyCheck.Checked = True Then
                resetbillmonthly = True
            Else
                resetbillmonthly = False
            End If
            ' The reset date is one day after the date GetLastDayOfMonth returns for Now. The same
            ' value is used for every document type whose monthly reset is ticked.
            Dim resetinvseqdate As Date = AppUtilities.GetLastDayOfMonth(Now)
            resetinvseqdate = resetinvseqdate.AddDays(1)

            Dim transaction As SqlCeTransaction
            Dim cmdtext As String
            cmdtext = String.Empty
            ' The UPDATE has no WHERE clause, so it sets these columns on every row of
            ' AppSettings. It covers four columns for each of the nine types (sequence, format,
            ' monthly flag and reset date), giving 36 parameters.
            cmdtext &= "Update AppSettings SET InvoiceSeq = @InvoiceSeq, InvoiceNoFormat = @InvoiceNoFormat, ResetInvoiceSeqMonthly = @ResetInvoiceSeqMonthly, InvIDResetDate = @InvIDResetDate, TaxInvoiceSeq = @TaxInvoiceSeq, TaxInvoiceNoFormat = @TaxInvoiceNoFormat, ResetTaxInvoiceSeqMonthly = @ResetTaxInvoiceSeqMonthly, QuotationSeq = @QuotationSeq, QuotationIDFormat = @QuotationIDFormat, ResetQuotationSeqMonthly = @ResetQuotationSeqMonthly, PerformaInvSeq = @PerformaInvSeq, PerformaInvIDFormat = @PerformaInvIDFormat, ResetPerformaInvSeqMonthly = @ResetPerformaInvSeqMonthly, ReceiptNoSeq = @ReceiptNoSeq, "
            cmdtext &= "ReceiptNoFormat = @ReceiptNoFormat, ResetReceiptSeqMonthly = @ResetReceiptSeqMonthly, BillSeq = @BillSeq, BillIDFormat = @BillIDFormat, ResetBillSeqMonthly = @ResetBillSeqMonthly, QuotIDResetDate = @QuotIDResetDate, TaxInvIDResetDate = @TaxInvIDResetDate, ProInvIDResetDate = @ProInvIDResetDate, ReceiptIDResetDate = @ReceiptIDResetDate, BillIDResetDate = @BillIDResetDate,"
            cmdtext &= "DelNoteSeq = @DelNoteSeq, DelNoteIDFormat = @DelNoteIDFormat, ResetDelNoteSeqMonthly = @ResetDelNoteSeqMonthly, DelNoteIDResetDate = @DelNoteIDResetDate, SRSeq = @SRSeq, SRIDFormat = @SRIDFormat, ResetSRSeqMonthly = @ResetSRSeqMonthly, SRIDResetDate = @SRIDResetDate, SaleOrderSeq = @SaleOrderSeq, SaleOrderIDFormat = @SaleOrderIDFormat, ResetSaleOrderSeqMonthly = @ResetSaleOrderSeqMonthly, SaleOrderIDResetDate = @SaleOrderIDResetDate "
            ' The Using blocks dispose the command and the connection on every exit path,
            ' including the Return statements inside the Try and Catch.
            Using connection As New SqlCeConnection(_connectionString)
                connection.Open()
                ' The command is attached to this transaction, so the UPDATE takes effect only if
                ' Commit is reached. A failure goes to the Rollback in the Catch.
                transaction = connection.BeginTransaction
                Using command As New SqlCeCommand
                    With command
                        .Transaction = transaction
                        .Connection = connection
                        .CommandType = CommandType.Text
                        .CommandText = cmdtext
                        ' Parameters are added in a different order from their placeholders in the
                        ' SQL text. Each placeholder is matched by its @name, so every name here
                        ' must match the text exactly.
                        .Parameters.AddWithValue("@SRSeq", srnotosave)
                        .Parameters.AddWithValue("@SRIDFormat", srnoformattosave)
                        .Parameters.AddWithValue("@ResetSRSeqMonthly", resetsrmonthly)
                        .Parameters.AddWithValue("@DelNoteSeq", delnotenotosave)
                        .Parameters.AddWithValue("@DelNoteIDFormat", delnoteformattosave)
                        .Parameters.AddWithValue("@ResetDelNoteSeqMonthly", resetdelnotemonthly)
                        .Parameters.AddWithValue("@QuotationSeq", invnotosave)
                        .Parameters.AddWithValue("@QuotationIDFormat", invnoformattosave)
                        .Parameters.AddWithValue("@ResetQuotationSeqMonthly", resetquotationmonthly)
                        .Parameters.AddWithValue("@PerformaInvSeq", quotationnotosave)
                        .Parameters.AddWithValue("@PerformaInvIDFormat", quotationnoformattosave)
                        .Parameters.AddWithValue("@ResetPerformaInvSeqMonthly", resetproformainvmonthly)
                        .Parameters.AddWithValue("@ReceiptNoSeq", salesreceiptnotosave)
                        .Parameters.AddWithValue("@ReceiptNoFormat", salesreceiptnoformattosave)
                        .Parameters.AddWithValue("@ResetReceiptSeqMonthly", resetreceiptmonthly)
                        .Parameters.AddWithValue("@TaxInvoiceSeq", taxinvoicenotosave)
                        .Parameters.AddWithValue("@TaxInvoiceNoFormat", taxinvoicenoformattosave)
                        .Parameters.AddWithValue("@ResetTaxInvoiceSeqMonthly", resettaxinvmonthly)
                        .Parameters.AddWithValue("@InvoiceSeq", invoicenotosave)
                        .Parameters.AddWithValue("@InvoiceNoFormat", invoicenoformattosave)
                        .Parameters.AddWithValue("@ResetInvoiceSeqMonthly", resetinvmonthly)
                        .Parameters.AddWithValue("@BillSeq", billnotosave)
                        .Parameters.AddWithValue("@BillIDFormat", billnoformattosave)
                        .Parameters.AddWithValue("@ResetBillSeqMonthly", resetbillmonthly)
                        .Parameters.AddWithValue("@SaleOrderSeq", saleordernotosave)
                        .Parameters.AddWithValue("@SaleOrderIDFormat", saleorderformattosave)
                        .Parameters.AddWithValue("@ResetSaleOrderSeqMonthly", resetsaleordermonthly)
                        'datetime
                        If resetsaleordermonthly = True Then
                            ' AddWithValue returns the new parameter, and its Value is then
                            ' replaced with the reset date. The SqlDbType value passed as the
                            ' initial value does not reach the database.
                            .Parameters.AddWithValue("@SaleOrderIDResetDate", SqlDbType.DateTime).Value = resetinvseqdate
                        Else
                            ' An unticked monthly reset stores null in the reset-date column,
                            ' replacing any date saved by an earlier run.
                            .Parameters.AddWithValue("@SaleOrderIDResetDate", DBNull.Value)
                        End If
                        If resetquotationmonthly = True Then
                            .Parameters.AddWithValue("@QuotIDResetDate", SqlDbType.DateTime).Value = resetinvseqdate
                        Else
                            .Parameters.AddWithValue("@QuotIDResetDate", DBNull.Value)
                        End If
                        If resetproformainvmonthly = True Then
                            .Parameters.AddWithValue("@ProInvIDResetDate", SqlDbType.DateTime).Value = resetinvseqdate
                        Else
                            .Parameters.AddWithValue("@ProInvIDResetDate", DBNull.Value)
                        End If
                        If resetreceiptmonthly = True Then
                            .Parameters.AddWithValue("@ReceiptIDResetDate", SqlDbType.DateTime).Value = resetinvseqdate
                        Else
                            .Parameters.AddWithValue("@ReceiptIDResetDate", DBNull.Value)
                        End If
                        If resettaxinvmonthly = True Then
                            .Parameters.AddWithValue("@TaxInvIDResetDate", SqlDbType.DateTime).Value = resetinvseqdate
                        Else
                            .Parameters.AddWithValue("@TaxInvIDResetDate", DBNull.Value)
                        End If
                        If resetbillmonthly = True Then
                            .Parameters.AddWithValue("@BillIDResetDate", SqlDbType.DateTime).Value = resetinvseqdate
                        Else
                            .Parameters.AddWithValue("@BillIDResetDate", DBNull.Value)
                        End If
                        If resetinvmonthly = True Then
                            .Parameters.AddWithValue("@InvIDResetDate", SqlDbType.DateTime).Value = resetinvseqdate
                        Else
                            .Parameters.AddWithValue("@InvIDResetDate", DBNull.Value)
                        End If
                        If resetdelnotemonthly = True Then
                            .Parameters.AddWithValue("@DelNoteIDResetDate", SqlDbType.DateTime).Value = resetinvseqdate
                        Else
                            .Parameters.AddWithValue("@DelNoteIDResetDate", DBNull.Value)
                        End If
                        If resetsrmonthly = True Then
                            .Parameters.AddWithValue("@SRIDResetDate", SqlDbType.DateTime).Value = resetinvseqdate
                        Else
                            .Parameters.AddWithValue("@SRIDResetDate", DBNull.Value)
                        End If
                    End With
                    Try
                        ' ExecuteNonQuery and Commit are both inside the Try, so an error in
                        ' either one reaches the Rollback below.
                        command.ExecuteNonQuery()
                        ' CommitMode.Immediate makes the commit write its changes at once, before
                        ' the success message and the log entry.
                        transaction.Commit(CommitMode.Immediate)
                        connection.Close()
                        MessageBox.Show("Document Sequences Saved Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' The success event is logged only after the commit, so the log does not
                        ' record a save that was rolled back.
                        DatabaseLogging.LogEvent("Document sequences saved successfully", "User", "Sequences Save")
                        Return True
                    Catch ex As Exception
                        Try
                            ' If Rollback itself throws, the inner Catch logs that error instead
                            ' of the original one and returns False straight away, skipping the
                            ' lines that follow.
                            transaction.Rollback()
                        Catch ex2 As Exception
                            ' Only the first 250 characters of the exception text are passed to
                            ' LogEvent.
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Sequences Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try

                        ' _connection is the form's own field, not the local connection opened
                        ' above. The local connection is closed when its Using block exits.
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' The original exception is logged after the error message is dismissed.
                        ' False tells the caller that nothing was saved.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sequences Save")
                        Return False
                    End Try
                End Using
            End Using
        End If
    End Function

End Class
