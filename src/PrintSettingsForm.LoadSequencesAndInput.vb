' Loads the document-numbering settings for nine document kinds from the AppSettings table into
' this form, and keeps them consistent while the user edits. Each kind has a sequence text box, an
' ID-format combo, a monthly-reset checkbox and a sample label. LoadSettings3 fills the first
' three controls and copies each non-null sequence and format into a private field. Key handlers
' keep the sequence boxes to digits and block Ctrl+V, Leave handlers normalise every format combo,
' and TextChanged handlers refresh the sample through TemplateFormatter.ExpandTemplateAlt. Every
' TextChanged handler sets _hasPendingTaskThree, and LoadSettings3 clears it as its last step, so
' the assignments made while loading do not leave it set.
Imports System.Data.SqlServerCe

Partial Public Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only the first row the query returns. If the table is empty, no control or field
    ''' changes, yet the pending flag is still cleared. _connection must be closed on entry, because
    ''' opening an already open connection throws; it is closed again on normal return. Within each
    ''' kind the sequence is set before the format, so the format's TextChanged handler builds the
    ''' sample from the loaded sequence. The checkbox is set last, so its stored value is applied
    ''' after that handler may have disabled or unchecked it.
    ''' </summary>
    Private Sub LoadSettings3()


        _connection.Open()
        Dim query As String
        ' Columns are read by name below, so every name used must exist in AppSettings; the
        ' reader's indexer throws for an unknown column.
        query = "Select * from AppSettings"
        Dim command As SqlCeCommand = New SqlCeCommand(query, _connection)
        Dim reader As SqlCeDataReader
        reader = command.ExecuteReader()
        If (reader.Read()) Then

            ' A NULL column clears the text box but leaves _quotationSeq holding its previous
            ' value, so after a load the field and the control can differ.
            If (reader("QuotationSeq") IsNot DBNull.Value) Then
                QuotationSeqTextBox.Text = reader("QuotationSeq").ToString
                _quotationSeq = reader("QuotationSeq").ToString
            Else
                QuotationSeqTextBox.Text = ""
            End If

            ' Assigning the combo's Text raises QuotationNoFormatCombo_TextChanged, which sets the
            ' reset checkbox's Enabled state and the sample label before the stored reset flag
            ' below is applied.
            If (reader("QuotationIDFormat") IsNot DBNull.Value) Then
                QuotationNoFormatCombo.Text = reader("QuotationIDFormat").ToString
                _quotationIdFormat = reader("QuotationIDFormat").ToString
            Else
                QuotationNoFormatCombo.Text = ""
            End If

            If (reader("ResetQuotationSeqMonthly") IsNot DBNull.Value) Then
                ' The column value is used directly as the condition, so it must convert to
                ' Boolean. A NULL skips this test and falls to the outer Else, which unchecks the
                ' box.
                If (reader("ResetQuotationSeqMonthly")) Then
                    QuotationSeqResetMonthlyCheck.Checked = True
                Else
                    QuotationSeqResetMonthlyCheck.Checked = False
                End If
            Else
                QuotationSeqResetMonthlyCheck.Checked = False
            End If


            ' The PerformaInv columns fill the purchase-invoice controls and the _proformaInv
            ' fields, with the same NULL rule as the quotation block.
            If (reader("PerformaInvSeq") IsNot DBNull.Value) Then
                PurchaseInvoiceSeqTextBox.Text = reader("PerformaInvSeq").ToString
                _proformaInvSeq = reader("PerformaInvSeq").ToString
            Else
                PurchaseInvoiceSeqTextBox.Text = ""
            End If

            If (reader("PerformaInvIDFormat") IsNot DBNull.Value) Then
                PurchaseInvoiceNoFormatCombo.Text = reader("PerformaInvIDFormat").ToString
                _proformaInvIdFormat = reader("PerformaInvIDFormat").ToString
            Else
                PurchaseInvoiceNoFormatCombo.Text = ""
            End If

            ' A stored true checks the purchase-invoice reset box even when the format just loaded
            ' left it disabled, because Checked is set independently of Enabled.
            If (reader("ResetPerformaInvSeqMonthly") IsNot DBNull.Value) Then
                If (reader("ResetPerformaInvSeqMonthly")) Then
                    PurchaseInvoiceSeqResetMonthlyCheck.Checked = True
                Else
                    PurchaseInvoiceSeqResetMonthlyCheck.Checked = False
                End If
            Else
                PurchaseInvoiceSeqResetMonthlyCheck.Checked = False
            End If


            ' The receipt columns follow the same sequence, format and reset order as every other
            ' kind, so that the sample is computed from the loaded sequence.
            If (reader("ReceiptNoSeq") IsNot DBNull.Value) Then
                ReceiptSeqTextBox.Text = reader("ReceiptNoSeq").ToString
                _receiptNoSeq = reader("ReceiptNoSeq").ToString
            Else
                ReceiptSeqTextBox.Text = ""
            End If

            If (reader("ReceiptNoFormat") IsNot DBNull.Value) Then
                ReceiptNoFormatCombo.Text = reader("ReceiptNoFormat").ToString
                _receiptNoFormat = reader("ReceiptNoFormat").ToString
            Else
                ReceiptNoFormatCombo.Text = ""
            End If

            If (reader("ResetReceiptSeqMonthly") IsNot DBNull.Value) Then
                If (reader("ResetReceiptSeqMonthly")) Then
                    ReceiptSeqResetMonthlyCheck.Checked = True
                Else
                    ReceiptSeqResetMonthlyCheck.Checked = False
                End If
            Else
                ReceiptSeqResetMonthlyCheck.Checked = False
            End If


            ' The TaxInvoice columns fill the Gst controls and the _taxInvoice fields.
            If (reader("TaxInvoiceSeq") IsNot DBNull.Value) Then
                GstInvoiceSequenceTextBox.Text = reader("TaxInvoiceSeq").ToString
                _taxInvoiceSeq = reader("TaxInvoiceSeq").ToString
            Else
                GstInvoiceSequenceTextBox.Text = ""
            End If

            If (reader("TaxInvoiceNoFormat") IsNot DBNull.Value) Then
                GstInvoiceFormatComboBox.Text = reader("TaxInvoiceNoFormat").ToString
                _taxInvoiceNoFormat = reader("TaxInvoiceNoFormat").ToString
            Else
                GstInvoiceFormatComboBox.Text = ""
            End If

            If (reader("ResetTaxInvoiceSeqMonthly") IsNot DBNull.Value) Then
                If (reader("ResetTaxInvoiceSeqMonthly")) Then
                    GstInvoiceResetMonthlyCheckBox.Checked = True
                Else
                    GstInvoiceResetMonthlyCheckBox.Checked = False
                End If
            Else
                GstInvoiceResetMonthlyCheckBox.Checked = False
            End If

            ' The invoice block uses the same three-column pattern. A NULL sequence leaves
            ' _invoiceSeq unchanged while the box is emptied.
            If (reader("InvoiceSeq") IsNot DBNull.Value) Then
                InvoiceSeqTextBox.Text = reader("InvoiceSeq").ToString
                _invoiceSeq = reader("InvoiceSeq").ToString
            Else
                InvoiceSeqTextBox.Text = ""
            End If

            If (reader("InvoiceNoFormat") IsNot DBNull.Value) Then
                InvoiceNoFormatCombo.Text = reader("InvoiceNoFormat").ToString
                _invoiceNoFormat = reader("InvoiceNoFormat").ToString
            Else
                InvoiceNoFormatCombo.Text = ""
            End If

            If (reader("ResetInvoiceSeqMonthly") IsNot DBNull.Value) Then
                If (reader("ResetInvoiceSeqMonthly")) Then
                    InvoiceSeqResetMonthlyCheck.Checked = True
                Else
                    InvoiceSeqResetMonthlyCheck.Checked = False
                End If
            Else
                InvoiceSeqResetMonthlyCheck.Checked = False
            End If

            ' The Bill columns fill the bill sequence box, format combo and reset checkbox.
            If (reader("BillSeq") IsNot DBNull.Value) Then
                BillSequenceTextBox.Text = reader("BillSeq").ToString
                _billSeq = reader("BillSeq").ToString
            Else
                BillSequenceTextBox.Text = ""
            End If

            If (reader("BillIDFormat") IsNot DBNull.Value) Then
                BillFormatComboBox.Text = reader("BillIDFormat").ToString
                _billIdFormat = reader("BillIDFormat").ToString
            Else
                BillFormatComboBox.Text = ""
            End If

            If (reader("ResetBillSeqMonthly") IsNot DBNull.Value) Then
                If (reader("ResetBillSeqMonthly")) Then
                    BillSeqResetMonthlyCheck.Checked = True
                Else
                    BillSeqResetMonthlyCheck.Checked = False
                End If
            Else
                BillSeqResetMonthlyCheck.Checked = False
            End If

            ' The DelNote columns fill the DeliveryChallan controls. Their reset flag goes to
            ' ResetSeqMonthlyCheckBox, the one reset checkbox whose name carries no document kind.
            If (reader("DelNoteSeq") IsNot DBNull.Value) Then
                DeliveryChallanSeqTextBox.Text = reader("DelNoteSeq").ToString
                _delNoteSeq = reader("DelNoteSeq").ToString
            Else
                DeliveryChallanSeqTextBox.Text = ""
            End If

            If (reader("DelNoteIDFormat") IsNot DBNull.Value) Then
                DeliveryChallanNoFormatCombo.Text = reader("DelNoteIDFormat").ToString
                _delNoteIdFormat = reader("DelNoteIDFormat").ToString
            Else
                DeliveryChallanNoFormatCombo.Text = ""
            End If

            If (reader("ResetDelNoteSeqMonthly") IsNot DBNull.Value) Then
                If (reader("ResetDelNoteSeqMonthly")) Then
                    ResetSeqMonthlyCheckBox.Checked = True
                Else
                    ResetSeqMonthlyCheckBox.Checked = False
                End If
            Else
                ResetSeqMonthlyCheckBox.Checked = False
            End If

            ' The SR columns fill the SaleReturn controls and the _saleReturn fields.
            If (reader("SRSeq") IsNot DBNull.Value) Then
                SaleReturnSeqTextBox.Text = reader("SRSeq").ToString
                _saleReturnSeq = reader("SRSeq").ToString
            Else
                SaleReturnSeqTextBox.Text = ""
            End If

            If (reader("SRIDFormat") IsNot DBNull.Value) Then
                SaleReturnNoFormatCombo.Text = reader("SRIDFormat").ToString
                _saleReturnIdFormat = reader("SRIDFormat").ToString
            Else
                SaleReturnNoFormatCombo.Text = ""
            End If

            If (reader("ResetSRSeqMonthly") IsNot DBNull.Value) Then
                If (reader("ResetSRSeqMonthly")) Then
                    SaleReturnSeqResetMonthlyCheck.Checked = True
                Else
                    SaleReturnSeqResetMonthlyCheck.Checked = False
                End If
            Else
                SaleReturnSeqResetMonthlyCheck.Checked = False
            End If

            ' Sale order is the last of the nine kinds. Each kind is handled by three blocks here
            ' and by matching KeyPress, KeyDown, Leave and TextChanged handlers below, so these
            ' sets must stay in step.
            If (reader("SaleOrderSeq") IsNot DBNull.Value) Then
                SaleOrderSeqTextBox.Text = reader("SaleOrderSeq").ToString
                _saleOrderSeq = reader("SaleOrderSeq").ToString
            Else
                SaleOrderSeqTextBox.Text = ""
            End If

            If (reader("SaleOrderIDFormat") IsNot DBNull.Value) Then
                SaleOrderFormatComboBox.Text = reader("SaleOrderIDFormat").ToString
                _saleOrderIdFormat = reader("SaleOrderIDFormat").ToString
            Else
                SaleOrderFormatComboBox.Text = ""
            End If

            If (reader("ResetSaleOrderSeqMonthly") IsNot DBNull.Value) Then
                If (reader("ResetSaleOrderSeqMonthly")) Then
                    SaleOrderSeqResetMonthlyCheckBox.Checked = True
                Else
                    SaleOrderSeqResetMonthlyCheckBox.Checked = False
                End If
            Else
                SaleOrderSeqResetMonthlyCheckBox.Checked = False
            End If

        End If
        ' The reader is closed before the connection it reads from.
        reader.Close()
        _connection.Close()
        ' Cleared last because every Text assignment above raises a TextChanged handler that sets
        ' this flag. Moving this line earlier would leave the form marked as changed straight
        ' after loading.
        _hasPendingTaskThree = False
    End Sub

    ''' <summary>
    ''' Setting Handled discards the typed character. Only characters accepted by Char.IsNumber,
    ''' plus control characters such as Backspace, reach the box. Char.IsNumber also accepts
    ''' non-ASCII numerals, for example Arabic-Indic digits, so the text is not limited to 0-9.
    ''' </summary>
    Private Sub SaleOrderSeqTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SaleOrderSeqTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same digit-or-control filter as the sale-order box.
    ''' </summary>
    Private Sub ReceiptSeqTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ReceiptSeqTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter for the quotation sequence. Keys Char.IsNumber rejects, such as '-' or
    ''' '.', are dropped.
    ''' </summary>
    Private Sub QuotationSeqTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuotationSeqTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter for the purchase-invoice sequence box.
    ''' </summary>
    Private Sub PurchaseInvoiceSeqTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PurchaseInvoiceSeqTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter for the Gst invoice sequence box.
    ''' </summary>
    Private Sub GstInvoiceSequenceTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles GstInvoiceSequenceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter for the invoice sequence box.
    ''' </summary>
    Private Sub InvoiceSeqTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles InvoiceSeqTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter for the bill sequence box.
    ''' </summary>
    Private Sub BillSequenceTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles BillSequenceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter for the delivery-challan sequence box.
    ''' </summary>
    Private Sub DeliveryChallanSeqTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DeliveryChallanSeqTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter for the sale-return sequence box, the last of the nine.
    ''' </summary>
    Private Sub SaleReturnSeqTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SaleReturnSeqTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Pasted text arrives without per-character KeyPress events, so without this the digit filter
    ''' could be bypassed with Ctrl+V.
    ''' </summary>
    Private Sub SaleOrderSeqTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SaleOrderSeqTextBox.KeyDown
        BlockPasteShortcut(sender, e)
    End Sub

    ''' <summary>
    ''' Uses non-short-circuit And to test the modifier and the key. Modifiers must equal Control
    ''' alone, so a combination such as Ctrl+Shift+V does not match. SuppressKeyPress also marks the
    ''' event handled and keeps the KeyPress for that key from firing.
    ''' </summary>
    Private Sub BlockPasteShortcut(sender As Object, e As KeyEventArgs)
        If e.Modifiers = Keys.Control And e.KeyCode = Keys.V Then
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Each sequence box routes its KeyDown through the shared BlockPasteShortcut.
    ''' </summary>
    Private Sub ReceiptSeqTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ReceiptSeqTextBox.KeyDown
        BlockPasteShortcut(sender, e)
    End Sub

    Private Sub QuotationSeqTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles QuotationSeqTextBox.KeyDown
        BlockPasteShortcut(sender, e)
    End Sub

    Private Sub PurchaseInvoiceSeqTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles PurchaseInvoiceSeqTextBox.KeyDown
        BlockPasteShortcut(sender, e)
    End Sub

    Private Sub GstInvoiceSequenceTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles GstInvoiceSequenceTextBox.KeyDown
        BlockPasteShortcut(sender, e)
    End Sub

    ''' <summary>
    ''' The invoice sequence box gets the same paste block.
    ''' </summary>
    Private Sub InvoiceSeqTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles InvoiceSeqTextBox.KeyDown
        BlockPasteShortcut(sender, e)
    End Sub

    Private Sub BillSequenceTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles BillSequenceTextBox.KeyDown
        BlockPasteShortcut(sender, e)
    End Sub

    Private Sub DeliveryChallanSeqTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles DeliveryChallanSeqTextBox.KeyDown
        BlockPasteShortcut(sender, e)
    End Sub

    ''' <summary>
    ''' Sale return is the last sequence box wired to the paste block.
    ''' </summary>
    Private Sub SaleReturnSeqTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SaleReturnSeqTextBox.KeyDown
        BlockPasteShortcut(sender, e)
    End Sub

    ''' <summary>
    ''' Leaving any one of the nine format combos normalises all of them, not just the combo that
    ''' lost focus.
    ''' </summary>
    Private Sub ReceiptNoFormatCombo_Leave(sender As Object, e As EventArgs) Handles ReceiptNoFormatCombo.Leave
        TrimAndUppercaseIdFormats()
    End Sub

    Private Sub GstInvoiceFormatComboBox_Leave(sender As Object, e As EventArgs) Handles GstInvoiceFormatComboBox.Leave
        TrimAndUppercaseIdFormats()
    End Sub

    Private Sub PurchaseInvoiceNoFormatCombo_Leave(sender As Object, e As EventArgs) Handles PurchaseInvoiceNoFormatCombo.Leave
        TrimAndUppercaseIdFormats()
    End Sub

    Private Sub QuotationNoFormatCombo_Leave(sender As Object, e As EventArgs) Handles QuotationNoFormatCombo.Leave
        TrimAndUppercaseIdFormats()
    End Sub

    Private Sub BillFormatComboBox_Leave(sender As Object, e As EventArgs) Handles BillFormatComboBox.Leave
        TrimAndUppercaseIdFormats()
    End Sub

    ''' <summary>
    ''' The invoice format combo uses the same normalise-all routine on Leave.
    ''' </summary>
    Private Sub InvoiceNoFormatCombo_Leave(sender As Object, e As EventArgs) Handles InvoiceNoFormatCombo.Leave
        TrimAndUppercaseIdFormats()
    End Sub

    Private Sub SaleReturnNoFormatCombo_Leave(sender As Object, e As EventArgs) Handles SaleReturnNoFormatCombo.Leave
        TrimAndUppercaseIdFormats()
    End Sub

    Private Sub DeliveryChallanNoFormatCombo_Leave(sender As Object, e As EventArgs) Handles DeliveryChallanNoFormatCombo.Leave
        TrimAndUppercaseIdFormats()
    End Sub

    ''' <summary>
    ''' The sale-order format combo is the last one wired to the routine.
    ''' </summary>
    Private Sub SaleOrderFormatComboBox_Leave(sender As Object, e As EventArgs) Handles SaleOrderFormatComboBox.Leave
        TrimAndUppercaseIdFormats()
    End Sub

    ''' <summary>
    ''' Trim removes leading and trailing spaces and ToUpper follows, so " inv/mm " becomes
    ''' "INV/MM". Each assignment can raise that combo's TextChanged handler, which sets the pending
    ''' flag and recomputes the sample and the checkbox state. Month markers typed in lower case
    ''' therefore enable the reset checkbox only after this has run.
    ''' </summary>
    Private Sub TrimAndUppercaseIdFormats()
        ReceiptNoFormatCombo.Text = Trim(ReceiptNoFormatCombo.Text).ToUpper
        PurchaseInvoiceNoFormatCombo.Text = Trim(PurchaseInvoiceNoFormatCombo.Text).ToUpper
        QuotationNoFormatCombo.Text = Trim(QuotationNoFormatCombo.Text).ToUpper
        GstInvoiceFormatComboBox.Text = Trim(GstInvoiceFormatComboBox.Text).ToUpper
        InvoiceNoFormatCombo.Text = Trim(InvoiceNoFormatCombo.Text).ToUpper
        BillFormatComboBox.Text = Trim(BillFormatComboBox.Text).ToUpper
        DeliveryChallanNoFormatCombo.Text = Trim(DeliveryChallanNoFormatCombo.Text).ToUpper
        SaleReturnNoFormatCombo.Text = Trim(SaleReturnNoFormatCombo.Text).ToUpper
        SaleOrderFormatComboBox.Text = Trim(SaleOrderFormatComboBox.Text).ToUpper
    End Sub


    ''' <summary>
    ''' Any format containing "MM" enables the monthly-reset checkbox, so "SO/MMM/" qualifies, while
    ''' "SO-" disables it and forces it unchecked. Contains is case-sensitive, so "so/mm/" stays
    ''' disabled until the Leave handler uppercases it. The checkbox is updated before the sample is
    ''' built, so the sample sees the unchecked state. The sample uses the trimmed sequence, or "1"
    ''' when the box is blank or holds only spaces.
    ''' </summary>
    Private Sub SaleOrderFormatComboBox_TextChanged(sender As Object, e As EventArgs) Handles SaleOrderFormatComboBox.TextChanged
        _hasPendingTaskThree = True
        If SaleOrderFormatComboBox.Text.Contains("MM") OrElse SaleOrderFormatComboBox.Text.Contains("MMM") Then
            SaleOrderSeqResetMonthlyCheckBox.Enabled = True
        Else
            SaleOrderSeqResetMonthlyCheckBox.Enabled = False
            SaleOrderSeqResetMonthlyCheckBox.Checked = False
        End If
        If Trim(SaleOrderSeqTextBox.Text) = "" Then
            SaleOrderIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(SaleOrderFormatComboBox.Text), SaleOrderSeqResetMonthlyCheckBox.Checked)
        Else
            SaleOrderIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(SaleOrderSeqTextBox.Text), Trim(SaleOrderFormatComboBox.Text), SaleOrderSeqResetMonthlyCheckBox.Checked)
        End If

    End Sub
    ''' <summary>
    ''' Applies the same format rules as the sale-order handler to the receipt controls. A blank
    ''' sequence previews as "1".
    ''' </summary>
    Private Sub ReceiptNoFormatCombo_TextChanged(sender As Object, e As EventArgs) Handles ReceiptNoFormatCombo.TextChanged
        _hasPendingTaskThree = True
        If ReceiptNoFormatCombo.Text.Contains("MM") OrElse ReceiptNoFormatCombo.Text.Contains("MMM") Then
            ReceiptSeqResetMonthlyCheck.Enabled = True
        Else
            ReceiptSeqResetMonthlyCheck.Enabled = False
            ReceiptSeqResetMonthlyCheck.Checked = False
        End If
        If Trim(ReceiptSeqTextBox.Text) = "" Then
            ReceiptIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(ReceiptNoFormatCombo.Text), ReceiptSeqResetMonthlyCheck.Checked)
        Else
            ReceiptIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(ReceiptSeqTextBox.Text), Trim(ReceiptNoFormatCombo.Text), ReceiptSeqResetMonthlyCheck.Checked)
        End If

    End Sub

    ''' <summary>
    ''' Applies the same rules to the Gst invoice controls. Its preview goes to
    ''' GstInvoiceSampleLabel.
    ''' </summary>
    Private Sub GstInvoiceFormatComboBox_TextChanged(sender As Object, e As EventArgs) Handles GstInvoiceFormatComboBox.TextChanged
        _hasPendingTaskThree = True
        If GstInvoiceFormatComboBox.Text.Contains("MM") OrElse GstInvoiceFormatComboBox.Text.Contains("MMM") Then
            GstInvoiceResetMonthlyCheckBox.Enabled = True
        Else
            GstInvoiceResetMonthlyCheckBox.Enabled = False
            GstInvoiceResetMonthlyCheckBox.Checked = False
        End If
        If Trim(GstInvoiceSequenceTextBox.Text) = "" Then
            GstInvoiceSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(GstInvoiceFormatComboBox.Text), GstInvoiceResetMonthlyCheckBox.Checked)
        Else
            GstInvoiceSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(GstInvoiceSequenceTextBox.Text), Trim(GstInvoiceFormatComboBox.Text), GstInvoiceResetMonthlyCheckBox.Checked)
        End If

    End Sub
    ''' <summary>
    ''' Applies the same rules to the bill controls. Removing "MM" from the format also clears any
    ''' checked monthly reset.
    ''' </summary>
    Private Sub BillFormatComboBox_TextChanged(sender As Object, e As EventArgs) Handles BillFormatComboBox.TextChanged
        _hasPendingTaskThree = True
        If BillFormatComboBox.Text.Contains("MM") OrElse BillFormatComboBox.Text.Contains("MMM") Then
            BillSeqResetMonthlyCheck.Enabled = True
        Else
            BillSeqResetMonthlyCheck.Enabled = False
            BillSeqResetMonthlyCheck.Checked = False
        End If
        If Trim(BillSequenceTextBox.Text) = "" Then
            BillSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(BillFormatComboBox.Text), BillSeqResetMonthlyCheck.Checked)
        Else
            BillSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(BillSequenceTextBox.Text), Trim(BillFormatComboBox.Text), BillSeqResetMonthlyCheck.Checked)
        End If

    End Sub
    ''' <summary>
    ''' Applies the same rules to the purchase-invoice controls. This handler also runs when
    ''' LoadSettings3 assigns the stored PerformaInv format.
    ''' </summary>
    Private Sub PurchaseInvoiceNoFormatCombo_TextChanged(sender As Object, e As EventArgs) Handles PurchaseInvoiceNoFormatCombo.TextChanged
        _hasPendingTaskThree = True
        If PurchaseInvoiceNoFormatCombo.Text.Contains("MM") OrElse PurchaseInvoiceNoFormatCombo.Text.Contains("MMM") Then
            PurchaseInvoiceSeqResetMonthlyCheck.Enabled = True
        Else
            PurchaseInvoiceSeqResetMonthlyCheck.Enabled = False
            PurchaseInvoiceSeqResetMonthlyCheck.Checked = False
        End If
        If Trim(PurchaseInvoiceSeqTextBox.Text) = "" Then
            PurchaseInvoiceIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(PurchaseInvoiceNoFormatCombo.Text), PurchaseInvoiceSeqResetMonthlyCheck.Checked)
        Else
            PurchaseInvoiceIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(PurchaseInvoiceSeqTextBox.Text), Trim(PurchaseInvoiceNoFormatCombo.Text), PurchaseInvoiceSeqResetMonthlyCheck.Checked)
        End If

    End Sub
    ''' <summary>
    ''' Applies the same rules to the quotation controls.
    ''' </summary>
    Private Sub QuotationNoFormatCombo_TextChanged(sender As Object, e As EventArgs) Handles QuotationNoFormatCombo.TextChanged
        _hasPendingTaskThree = True
        If QuotationNoFormatCombo.Text.Contains("MM") OrElse QuotationNoFormatCombo.Text.Contains("MMM") Then
            QuotationSeqResetMonthlyCheck.Enabled = True
        Else
            QuotationSeqResetMonthlyCheck.Enabled = False
            QuotationSeqResetMonthlyCheck.Checked = False
        End If
        If Trim(QuotationSeqTextBox.Text) = "" Then
            QuotationIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(QuotationNoFormatCombo.Text), QuotationSeqResetMonthlyCheck.Checked)
        Else
            QuotationIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(QuotationSeqTextBox.Text), Trim(QuotationNoFormatCombo.Text), QuotationSeqResetMonthlyCheck.Checked)
        End If

    End Sub
    ''' <summary>
    ''' Applies the same rules to the invoice controls. For example, "INV/MM/" enables the reset
    ''' box, and an empty format disables it.
    ''' </summary>
    Private Sub InvoiceNoFormatCombo_TextChanged(sender As Object, e As EventArgs) Handles InvoiceNoFormatCombo.TextChanged
        _hasPendingTaskThree = True
        If InvoiceNoFormatCombo.Text.Contains("MM") OrElse InvoiceNoFormatCombo.Text.Contains("MMM") Then
            InvoiceSeqResetMonthlyCheck.Enabled = True
        Else
            InvoiceSeqResetMonthlyCheck.Enabled = False
            InvoiceSeqResetMonthlyCheck.Checked = False
        End If
        If Trim(InvoiceSeqTextBox.Text) = "" Then
            InvoiceIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(InvoiceNoFormatCombo.Text), InvoiceSeqResetMonthlyCheck.Checked)
        Else
            InvoiceIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(InvoiceSeqTextBox.Text), Trim(InvoiceNoFormatCombo.Text), InvoiceSeqResetMonthlyCheck.Checked)
        End If

    End Sub
    ''' <summary>
    ''' Applies the same rules to the delivery-challan controls, whose reset checkbox is
    ''' ResetSeqMonthlyCheckBox.
    ''' </summary>
    Private Sub DeliveryChallanNoFormatCombo_TextChanged(sender As Object, e As EventArgs) Handles DeliveryChallanNoFormatCombo.TextChanged
        _hasPendingTaskThree = True
        If DeliveryChallanNoFormatCombo.Text.Contains("MM") OrElse DeliveryChallanNoFormatCombo.Text.Contains("MMM") Then
            ResetSeqMonthlyCheckBox.Enabled = True
        Else
            ResetSeqMonthlyCheckBox.Enabled = False
            ResetSeqMonthlyCheckBox.Checked = False
        End If
        If Trim(DeliveryChallanSeqTextBox.Text) = "" Then
            DeliveryChallanIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(DeliveryChallanNoFormatCombo.Text), ResetSeqMonthlyCheckBox.Checked)
        Else
            DeliveryChallanIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(DeliveryChallanSeqTextBox.Text), Trim(DeliveryChallanNoFormatCombo.Text), ResetSeqMonthlyCheckBox.Checked)
        End If

    End Sub

    ''' <summary>
    ''' Applies the same rules to the sale-return controls, the last of the nine format handlers.
    ''' </summary>
    Private Sub SaleReturnNoFormatCombo_TextChanged(sender As Object, e As EventArgs) Handles SaleReturnNoFormatCombo.TextChanged
        _hasPendingTaskThree = True
        If SaleReturnNoFormatCombo.Text.Contains("MM") OrElse SaleReturnNoFormatCombo.Text.Contains("MMM") Then
            SaleReturnSeqResetMonthlyCheck.Enabled = True
        Else
            SaleReturnSeqResetMonthlyCheck.Enabled = False
            SaleReturnSeqResetMonthlyCheck.Checked = False
        End If
        If Trim(SaleReturnSeqTextBox.Text) = "" Then
            SaleReturnIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(SaleReturnNoFormatCombo.Text), SaleReturnSeqResetMonthlyCheck.Checked)
        Else
            SaleReturnIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(SaleReturnSeqTextBox.Text), Trim(SaleReturnNoFormatCombo.Text), SaleReturnSeqResetMonthlyCheck.Checked)
        End If

    End Sub

    ''' <summary>
    ''' A sequence edit only refreshes the sample. The checkbox's Enabled state depends on the
    ''' format alone and is not changed here. A box emptied by Backspace previews sequence "1".
    ''' </summary>
    Private Sub SaleOrderSeqTextBox_TextChanged(sender As Object, e As EventArgs) Handles SaleOrderSeqTextBox.TextChanged
        _hasPendingTaskThree = True
        If Trim(SaleOrderSeqTextBox.Text) = "" Then
            SaleOrderIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(SaleOrderFormatComboBox.Text), SaleOrderSeqResetMonthlyCheckBox.Checked)
        Else
            SaleOrderIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(SaleOrderSeqTextBox.Text), Trim(SaleOrderFormatComboBox.Text), SaleOrderSeqResetMonthlyCheckBox.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the receipt sample from the current sequence, format and reset state, and marks
    ''' the form as changed.
    ''' </summary>
    Private Sub ReceiptSeqTextBox_TextChanged(sender As Object, e As EventArgs) Handles ReceiptSeqTextBox.TextChanged
        _hasPendingTaskThree = True
        If Trim(ReceiptSeqTextBox.Text) = "" Then
            ReceiptIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(ReceiptNoFormatCombo.Text), ReceiptSeqResetMonthlyCheck.Checked)
        Else
            ReceiptIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(ReceiptSeqTextBox.Text), Trim(ReceiptNoFormatCombo.Text), ReceiptSeqResetMonthlyCheck.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the Gst invoice sample, substituting "1" when the sequence is blank.
    ''' </summary>
    Private Sub GstInvoiceSequenceTextBox_TextChanged(sender As Object, e As EventArgs) Handles GstInvoiceSequenceTextBox.TextChanged
        _hasPendingTaskThree = True
        If Trim(GstInvoiceSequenceTextBox.Text) = "" Then
            GstInvoiceSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(GstInvoiceFormatComboBox.Text), GstInvoiceResetMonthlyCheckBox.Checked)
        Else
            GstInvoiceSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(GstInvoiceSequenceTextBox.Text), Trim(GstInvoiceFormatComboBox.Text), GstInvoiceResetMonthlyCheckBox.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the purchase-invoice sample. This also runs when LoadSettings3 assigns the loaded
    ''' PerformaInvSeq.
    ''' </summary>
    Private Sub PurchaseInvoiceSeqTextBox_TextChanged(sender As Object, e As EventArgs) Handles PurchaseInvoiceSeqTextBox.TextChanged
        _hasPendingTaskThree = True
        If Trim(PurchaseInvoiceSeqTextBox.Text) = "" Then
            PurchaseInvoiceIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(PurchaseInvoiceNoFormatCombo.Text), PurchaseInvoiceSeqResetMonthlyCheck.Checked)
        Else
            PurchaseInvoiceIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(PurchaseInvoiceSeqTextBox.Text), Trim(PurchaseInvoiceNoFormatCombo.Text), PurchaseInvoiceSeqResetMonthlyCheck.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the quotation sample from the trimmed sequence and format.
    ''' </summary>
    Private Sub QuotationSeqTextBox_TextChanged(sender As Object, e As EventArgs) Handles QuotationSeqTextBox.TextChanged
        _hasPendingTaskThree = True
        If Trim(QuotationSeqTextBox.Text) = "" Then
            QuotationIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(QuotationNoFormatCombo.Text), QuotationSeqResetMonthlyCheck.Checked)
        Else
            QuotationIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(QuotationSeqTextBox.Text), Trim(QuotationNoFormatCombo.Text), QuotationSeqResetMonthlyCheck.Checked)
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the invoice sample, substituting "1" for a blank sequence.
    ''' </summary>
    Private Sub InvoiceSeqTextBox_TextChanged(sender As Object, e As EventArgs) Handles InvoiceSeqTextBox.TextChanged
        _hasPendingTaskThree = True
        If Trim(InvoiceSeqTextBox.Text) = "" Then
            InvoiceIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(InvoiceNoFormatCombo.Text), InvoiceSeqResetMonthlyCheck.Checked)
        Else
            InvoiceIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(InvoiceSeqTextBox.Text), Trim(InvoiceNoFormatCombo.Text), InvoiceSeqResetMonthlyCheck.Checked)
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the bill sample from BillSequenceTextBox and BillFormatComboBox.
    ''' </summary>
    Private Sub BillSequenceTextBox_TextChanged(sender As Object, e As EventArgs) Handles BillSequenceTextBox.TextChanged
        _hasPendingTaskThree = True
        If Trim(BillSequenceTextBox.Text) = "" Then
            BillSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(BillFormatComboBox.Text), BillSeqResetMonthlyCheck.Checked)
        Else
            BillSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(BillSequenceTextBox.Text), Trim(BillFormatComboBox.Text), BillSeqResetMonthlyCheck.Checked)
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the sale-return sample, substituting "1" for a blank sequence.
    ''' </summary>
    Private Sub SaleReturnSeqTextBox_TextChanged(sender As Object, e As EventArgs) Handles SaleReturnSeqTextBox.TextChanged
        _hasPendingTaskThree = True
        If Trim(SaleReturnSeqTextBox.Text) = "" Then
            SaleReturnIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(SaleReturnNoFormatCombo.Text), SaleReturnSeqResetMonthlyCheck.Checked)
        Else
            SaleReturnIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(SaleReturnSeqTextBox.Text), Trim(SaleReturnNoFormatCombo.Text), SaleReturnSeqResetMonthlyCheck.Checked)
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the delivery-challan sample, reading the reset state from ResetSeqMonthlyCheckBox.
    ''' </summary>
    Private Sub DeliveryChallanSeqTextBox_TextChanged(sender As Object, e As EventArgs) Handles DeliveryChallanSeqTextBox.TextChanged
        _hasPendingTaskThree = True
        If Trim(DeliveryChallanSeqTextBox.Text) = "" Then
            DeliveryChallanIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt("1", Trim(DeliveryChallanNoFormatCombo.Text), ResetSeqMonthlyCheckBox.Checked)
        Else
            DeliveryChallanIdSampleLabel.Text = TemplateFormatter.ExpandTemplateAlt(Trim(DeliveryChallanSeqTextBox.Text), Trim(DeliveryChallanNoFormatCombo.Text), ResetSeqMonthlyCheckBox.Checked)
        End If
    End Sub
End Class
