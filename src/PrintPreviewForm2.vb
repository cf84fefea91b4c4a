' Shows a rendered PDF preview of one stored business document and lets the user print, export,
' email, SMS or WhatsApp it. On load it takes the document id and type left on the dashboard form,
' looks up the document number and party name, runs the type's prepare call, and renders the
' chosen report template into PDF bytes that the viewer displays. The template, print-type,
' acknowledgement and header-edit controls each repeat that render and reload the viewer, and the
' action icons stay disabled while a render is pending or has failed. The last rendered bytes are
' shared state: export and email write them to disk, while printing sends the viewer's loaded
' document to the selected printer. Setting a template as default writes its name to the settings
' table and to Defaults.
Imports DevExpress.Pdf
Imports Microsoft.Reporting.WinForms
Imports DevExpress.XtraPdfViewer
Imports System.Drawing.Printing
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Globalization

Public Class PrintPreviewForm2

    ''' <summary>
    ''' The same connection string feeds the shared connection below and every short-lived
    ''' connection opened in CreateLocalReportSource.
    ''' </summary>
    Dim qryPath As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection used only by FetchDocumentData and SetDefaultLink. FetchDocumentData opens
    ''' it and closes it in each of its branches before leaving, so it is closed between calls.
    ''' </summary>
    Dim outconn As SqlCeConnection = New SqlCeConnection(qryPath)
    Dim _PublishMode As String = String.Empty
    Dim _PrintType As String = "Original"
    ''' <summary>
    ''' Upper-case type key such as "CREDIT NOTE" that every Select Case in the class branches on.
    ''' An unmatched key maps to "Invoice" for the label and header, reads SaleInvoices in
    ''' FetchDocumentData, and triggers no prepare, render or email call.
    ''' </summary>
    Friend _documentType As String = String.Empty
    Friend _printMode As String = String.Empty
    Dim cmdText As String = String.Empty
    Dim res As String = String.Empty
    Private _Username As String = String.Empty
    Dim _checked As Boolean = False
    Friend _clientName As String = String.Empty
    ''' <summary>
    ''' Filled by FetchDocumentData when the column is not null. It is then used in the window
    ''' caption, as the base of the PDF file name and as the number passed to the email and SMS
    ''' forms.
    ''' </summary>
    Friend _documentNumber As String = String.Empty
    ''' <summary>
    ''' Left empty for online sale orders, purchase-side documents and indirect expenses, because
    ''' their queries read no account column. An empty value makes the email and messaging paths
    ''' pass an empty DocType instead of "CLIENT".
    ''' </summary>
    Friend _accountId As String = String.Empty
    Friend _savedFilePath As String = String.Empty
    ''' <summary>
    ''' Fallback used when the type matches no case in GetDocumentTitle. Every path through that
    ''' method then cleans the name and appends ".pdf".
    ''' </summary>
    Friend _fileName As String = "Document"
    Friend _gstSummary As String = String.Empty
    ''' <summary>
    ''' True until CreateLocalReportSource finishes a render, and set back to True if a render
    ''' throws. SetPrintControlsVisibility enables the five action icons from the inverse of this
    ''' flag.
    ''' </summary>
    Dim _previewPending As Boolean = True
    Friend _documentLabel As String = String.Empty
    ''' <summary>
    ''' _taxMode, _taxRate, _gstSummary, _companyName, _totalAmount and _documentNote are read in
    ''' this class but never assigned here. _taxMode selects the grid type and is sent as the
    ''' DocType report parameter, and _taxRate is parsed with CDbl. Its default string "0" parses to
    ''' 0, which counts as the 0-or-1 tax-rate case.
    ''' </summary>
    Friend _taxMode As String = String.Empty
    Friend _taxRate As String = CStr(0)
    ''' <summary>
    ''' Position in TemplateCombo, from 0 to 16. The same numbering selects the report in
    ''' CreateLocalReportSource and is mapped back to a template name in SetDefaultLink.
    ''' </summary>
    Dim _SelectedPrintTemplateIndex As Integer = 0
    ''' <summary>
    ''' Only cleared here. After the header setup dialog closes, a True value makes EditInfoLink
    ''' re-save the setup and re-render.
    ''' </summary>
    Friend _reopenPreview As Boolean = False
    ''' <summary>
    ''' String copy of the template index that is currently stored as the default. The template
    ''' handler compares it with the live index to decide whether to show the "set as default"
    ''' panel.
    ''' </summary>
    Dim _SavedPrintTemplateIndex As String = String.Empty
    Friend _companyName As String = String.Empty
    Friend _totalAmount As Decimal = 0
    Friend _documentNote As String = String.Empty
    ''' <summary>
    ''' Replaced with a new stream over the rendered bytes on each successful render, and handed to
    ''' PdfViewer.LoadDocument after each render call.
    ''' </summary>
    Dim _DocMemoryStream As MemoryStream = New MemoryStream()
    Dim dtparticularsoutput As DataTable = New DataTable()
    Dim dtpossettingsoutput As DataTable = New DataTable()
    Dim dtSubtotalsoutput As DataTable = New DataTable()
    Dim dtDocMainData As DataTable = New DataTable()
    Dim dtDocTmpSetup As DataTable = New DataTable()
    ''' <summary>
    ''' Points at one of InvoicePrinter2's report objects after a render. Its data sources are
    ''' cleared before they are re-added because the same object can be picked again on a later
    ''' render.
    ''' </summary>
    Dim rep As LocalReport = New LocalReport()
    ''' <summary>
    ''' Bytes of the last successful render. Export and email write exactly these bytes. They stay
    ''' Nothing if no render has succeeded.
    ''' </summary>
    Dim _ByteArray As Byte() = Nothing

    ''' <summary>
    ''' Load follows a fixed order: take and clear the session values, label the type, bind the
    ''' printers, preset the combos with their handlers detached, fetch the title data, disable the
    ''' actions, prepare and render, then re-enable the actions. Rendering before the template index
    ''' is set, or enabling before rendering, would show the wrong template or allow actions on an
    ''' empty document.
    ''' </summary>
    Private Sub PrintPreviewForm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Paired with ResumeLayout near the end of this handler, so the many visibility and
        ' caption changes made during load are laid out once.
        Me.SuspendLayout()
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' _printMode receives the document id from DashboardForm.DocumentNumber. It is used as the
        ' Id in FetchDocumentData and in the prepare calls. Both session values are cleared so a
        ' later opening of the form cannot reuse them.
        _printMode = My.Forms.DashboardForm.DocumentNumber
        _documentType = My.Forms.DashboardForm.DocumentType
        My.Forms.DashboardForm.DocumentNumber = String.Empty
        My.Forms.DashboardForm.DocumentType = String.Empty

        ' The human label feeds SaveDocumentSetup and the "Delivery Note" checks in
        ' CreateLocalReportSource. BILL OF SUPPLY and unknown types both become "Invoice", and
        ' ONLINE SALE ORDER shares "Sale Order".
        Select Case _documentType
            Case "QUOTATION"
                _documentLabel = "Quotation"
            Case "PROFORMA INVOICE"
                _documentLabel = "Proforma Invoice"
            Case "INVOICE"
                _documentLabel = "Invoice"
            Case "BILL OF SUPPLY"
                _documentLabel = "Invoice"
            Case "DELIVERY NOTE"
                _documentLabel = "Delivery Note"
            Case "PURCHASE ORDER"
                _documentLabel = "Purchase Order"
            Case "PURCHASE"
                _documentLabel = "Purchase Bill"
            Case "INDIRECT EXPENSE"
                _documentLabel = "Indirect Expense"
            Case "SALE RETURN"
                _documentLabel = "Sale Return"
            Case "CREDIT NOTE"
                _documentLabel = "Credit Note"
            Case "DEBIT NOTE"
                _documentLabel = "Debit Note"
            Case "PURCHASE RETURN"
                _documentLabel = "Purchase Return"
            Case "SALE ORDER"
                _documentLabel = "Sale Order"
            Case "ONLINE SALE ORDER"
                _documentLabel = "Sale Order"
            Case Else
                _documentLabel = "Invoice"
        End Select

        ' Printers are bound first so that the printer list is populated before the user can reach
        ' the print icon.
        Call PreFetchPrinters()

        ' The handler is detached while the index is preset. Otherwise the preset could trigger a
        ' render before the document has been prepared.
        RemoveHandler Me.PrintTypeCombo.SelectedIndexChanged, AddressOf Me.PrintTypeCombo_SelectedIndexChanged
        Me.PrintTypeCombo.SelectedIndex = 0
        AddHandler Me.PrintTypeCombo.SelectedIndexChanged, AddressOf Me.PrintTypeCombo_SelectedIndexChanged

        ' Must run before the template combo is preset, because it computes
        ' _SelectedPrintTemplateIndex from the stored default template name.
        Call SetTemplateDropDown()

        RemoveHandler Me.TemplateCombo.SelectedIndexChanged, AddressOf Me.TemplateCombo_SelectedIndexChanged
        ' Set with the handler detached. This also keeps the handler's own guard, which skips an
        ' index equal to _SelectedPrintTemplateIndex, from re-rendering here. The saved copy
        ' becomes the baseline that later selections are compared with.
        Me.TemplateCombo.SelectedIndex = _SelectedPrintTemplateIndex
        _SavedPrintTemplateIndex = CStr(_SelectedPrintTemplateIndex)
        AddHandler Me.TemplateCombo.SelectedIndexChanged, AddressOf Me.TemplateCombo_SelectedIndexChanged

        ' Runs FetchDocumentData, so the number, party name and account id exist before the
        ' caption and file name are built.
        Call GetDocumentTitle()

        ' The action icons stay off until the render below succeeds, so nothing can be printed or
        ' exported from an empty viewer.
        Call DisablePrintControls()

        Dim previewFailed As Boolean = False

        ' Each branch calls the type's prepare method in "PREVIEW" mode. When it returns True, the
        ' branch saves the document setup with the "Classic" style, renders the selected template
        ' and loads the PDF. INVOICE and BILL OF SUPPLY share PrepareInvoiceDocument. A type with
        ' no branch renders nothing and leaves previewFailed False, so no error shows, but
        ' _previewPending stays True and the icons remain disabled.
        Select Case _documentType
            Case "QUOTATION"
                If OrderDocumentBuilder.PrepareQuotationDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "PROFORMA INVOICE"
                If OrderDocumentBuilder.PrepareProformaDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "SALE ORDER"
                If OrderDocumentBuilder.PrepareSaleOrderDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "ONLINE SALE ORDER"
                If OrderDocumentBuilder.PrepareOrderDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "INVOICE"
                If OrderDocumentBuilder.PrepareInvoiceDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "BILL OF SUPPLY"
                If OrderDocumentBuilder.PrepareInvoiceDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "DELIVERY NOTE"
                If OrderDocumentBuilder.PrepareDeliveryNoteDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "PURCHASE ORDER"
                If OrderDocumentBuilder.PreparePurchaseOrderDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "PURCHASE"
                If OrderDocumentBuilder.PreparePurchaseDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "INDIRECT EXPENSE"
                If OrderDocumentBuilder.PrepareExpenseDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "PURCHASE RETURN"
                If OrderDocumentBuilder.PreparePurchaseReturnDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "SALE RETURN"
                If OrderDocumentBuilder.PrepareSaleReturnDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "CREDIT NOTE"
                If OrderDocumentBuilder.PrepareCreditNoteDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
            Case "DEBIT NOTE"
                If OrderDocumentBuilder.PrepareDebitNoteDocument(_printMode, "PREVIEW") Then
                    InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
                    CreateLocalReportSource(_SelectedPrintTemplateIndex)
                    Me.PdfViewer.LoadDocument(_DocMemoryStream)
                Else
                    previewFailed = True
                End If
        End Select

        ' Only a False return from a prepare call sets this flag. A render exception is reported
        ' inside CreateLocalReportSource instead and leaves the form open with the actions
        ' disabled.
        If previewFailed Then
            MessageBox.Show("Oops!! Something went wrong while generating preview. Try again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If

        Me.ResumeLayout()

        ' Runs after rendering, so each icon's enabled state reflects whether this render set
        ' _previewPending to False.
        Call SetPrintControlsVisibility()

    End Sub

    ''' <summary>
    ''' Maps the stored default template name to a combo index in the same order that SetDefaultLink
    ''' uses in reverse. An unknown name falls back to 0. For indices 2 to 6 and 10 on INVOICE or
    ''' BILL OF SUPPLY it also shows the acknowledgement box, matching the rule in the template
    ''' handler. For example, "A4 Trend 3" gives index 4, and for an invoice the box appears. This
    ''' method never hides the box.
    ''' </summary>
    Private Sub SetTemplateDropDown()

        Select Case Defaults.InvoiceTemplate
            Case "A4 Pro 1"
                _SelectedPrintTemplateIndex = 0
                Return
            Case "A4 Pro 2"
                _SelectedPrintTemplateIndex = 1
                Return
            Case "A4 Trend 1"
                _SelectedPrintTemplateIndex = 2
                If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then Me.AcknowledgementCheck.Visible = True
                Return
            Case "A4 Trend 2"
                _SelectedPrintTemplateIndex = 3
                If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then Me.AcknowledgementCheck.Visible = True
                Return
            Case "A4 Trend 3"
                _SelectedPrintTemplateIndex = 4
                If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then Me.AcknowledgementCheck.Visible = True
                Return
            Case "A4 Trend 4"
                _SelectedPrintTemplateIndex = 5
                If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then Me.AcknowledgementCheck.Visible = True
                Return
            Case "A4 Trend 5"
                _SelectedPrintTemplateIndex = 6
                If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then Me.AcknowledgementCheck.Visible = True
                Return
            Case "A4 Trend 6"
                _SelectedPrintTemplateIndex = 7
                Return
            Case "A4 Classic 1"
                _SelectedPrintTemplateIndex = 8
                Return
            Case "A4 Classic 2"
                _SelectedPrintTemplateIndex = 9
                Return
            Case "A4 Classic 3"
                _SelectedPrintTemplateIndex = 10
                If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then Me.AcknowledgementCheck.Visible = True
                Return
            Case "A4 Classic 4"
                _SelectedPrintTemplateIndex = 11
                Return
            Case "A5 Classic 1"
                _SelectedPrintTemplateIndex = 12
                Return
            Case "A5 Classic 2"
                _SelectedPrintTemplateIndex = 13
                Return
            Case "A5 Classic 3"
                _SelectedPrintTemplateIndex = 14
                Return
            Case "A5 Classic 4"
                _SelectedPrintTemplateIndex = 15
                Return
            Case "A5 Classic 5"
                _SelectedPrintTemplateIndex = 16
                Return
            Case Else
                _SelectedPrintTemplateIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' Icons are enabled for every type once the last render has succeeded. Types not listed keep
    ''' their designer visibility: WhatsApp shown, SMS hidden.
    ''' </summary>
    Private Sub SetPrintControlsVisibility()
        ' All five icons follow the same flag, so one failed render disables every action until a
        ' later render succeeds.
        Me.PrintIcon.Enabled = Not _previewPending
        Me.ExportIcon.Enabled = Not _previewPending
        Me.EmailIcon.Enabled = Not _previewPending
        Me.WhatsAppIcon.Enabled = Not _previewPending
        Me.SmsIcon.Enabled = Not _previewPending

        ' ONLINE SALE ORDER is the only type this method hides the messaging icons for. The two
        ' other listed groups both show them.
        Select Case _documentType
            Case "QUOTATION", "PROFORMA INVOICE", "SALE ORDER"
                Me.WhatsAppIcon.Visible = True
                Me.SmsIcon.Visible = True
            Case "ONLINE SALE ORDER"
                Me.WhatsAppIcon.Visible = False
                Me.SmsIcon.Visible = False
            Case "INVOICE", "BILL OF SUPPLY", "DELIVERY NOTE"
                Me.WhatsAppIcon.Visible = True
                Me.SmsIcon.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' Called before every re-render and again when a render throws. It does not change
    ''' _previewPending, so SetPrintControlsVisibility later restores the icons from that flag.
    ''' </summary>
    Private Sub DisablePrintControls()
        Me.PrintIcon.Enabled = False
        Me.ExportIcon.Enabled = False
        Me.EmailIcon.Enabled = False
        Me.WhatsAppIcon.Enabled = False
        Me.SmsIcon.Enabled = False
    End Sub

    ''' <summary>
    ''' A fixed 85 percent custom zoom is applied once the form is visible. That value equals
    ''' ZoomTrack position 5 in the scroll handler.
    ''' </summary>
    Private Sub PrintPreviewForm2_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Me.PdfViewer.ZoomMode = PdfZoomMode.Custom
        Me.PdfViewer.ZoomFactor = 85.0F
    End Sub

    ''' <summary>
    ''' Fetches the document's number and party, then per type sets the caption and the file-name
    ''' base. The base is the document number when one was found, otherwise a per-type word.
    ''' Print-type controls are shown only for INVOICE and BILL OF SUPPLY, and only when the
    ''' dashboard's ShowPrintType is on. CreateLocalReportSource checks whether that label is
    ''' visible before adding a copy tag to the report.
    ''' </summary>
    Private Sub GetDocumentTitle()

        FetchDocumentData(_printMode)

        Select Case _documentType
            Case "CREDIT NOTE"
                Me.Text = _clientName & " (Credit Note No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "Credit Note"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
            Case "DEBIT NOTE"
                Me.Text = _clientName & " (Debit Note No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "DEbit Note"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
            Case "QUOTATION"
                Me.Text = _clientName & " (Quotation No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "Quotation"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
            Case "PROFORMA INVOICE"
                Me.Text = _clientName & " (Proforma Invoice No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "ProformaInvoice"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
            Case "SALE ORDER"
                Me.Text = _clientName & " (Order No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "SaleOrder"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
            Case "ONLINE SALE ORDER"
                Me.Text = _clientName & " (Order No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "OnlineSaleOrder"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
            Case "INVOICE"
                Me.Text = _clientName & " (Invoice No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "Invoice"
                End If
                If My.Forms.DashboardForm.ShowPrintType Then
                    Me.PrintTypeLabel.Visible = True
                    Me.PrintTypeCombo.Visible = True
                    Me.PrintTypeCombo.SelectedIndex = 0
                Else
                    Me.PrintTypeLabel.Visible = False
                    Me.PrintTypeCombo.Visible = False
                End If
            Case "BILL OF SUPPLY"
                Me.Text = _clientName & " (Bill No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "Bill"
                End If
                If My.Forms.DashboardForm.ShowPrintType Then
                    Me.PrintTypeLabel.Visible = True
                    Me.PrintTypeCombo.Visible = True
                    Me.PrintTypeCombo.SelectedIndex = 0
                Else
                    Me.PrintTypeLabel.Visible = False
                    Me.PrintTypeCombo.Visible = False
                End If
            Case "DELIVERY NOTE"
                Me.Text = _clientName & " (Delivery Note No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "DeliveryNote"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
            Case "PURCHASE ORDER"
                Me.Text = _clientName & " (Purchase Order No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "PurchaseOrder"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
            Case "PURCHASE"
                Me.Text = _clientName & " (Purchase Bill No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "PurchaseBill"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
            Case "INDIRECT EXPENSE"
                ' The indirect-expense caption has no number because FetchDocumentData always
                ' clears _documentNumber for this type.
                Me.Text = _clientName & " - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "IndirectExpense"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
            Case "SALE RETURN"
                Me.Text = _clientName & " (Sale Return No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "SaleReturn"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
            Case "PURCHASE RETURN"
                Me.Text = _clientName & " (Purchase Return No. : " & _documentNumber & ") - Document Print / Export / Email"
                If _documentNumber <> String.Empty Then
                    _fileName = _documentNumber
                Else
                    _fileName = "PurchaseReturn"
                End If
                Me.PrintTypeLabel.Visible = False
                Me.PrintTypeCombo.Visible = False
        End Select

        ' Whichever base was chosen, including the "Document" default for unmatched types, is
        ' passed through AppUtilities.RemoveNonAlphanumeric before the extension is added. The
        ' export and email file names both come from this value.
        _fileName = AppUtilities.RemoveNonAlphanumeric(_fileName) & ".pdf"
    End Sub

    ''' <summary>
    ''' An empty id skips the lookup and leaves the fields at their earlier values. Otherwise one
    ''' branch per type reads that type's register by id with a parameterised query. Each non-null
    ''' column is copied into the fields, and a missing row or null column leaves the field
    ''' unchanged. The Case Else branch covers INVOICE, BILL OF SUPPLY and any unknown type through
    ''' SaleInvoices. Only that branch clears _accountId when its column is null.
    ''' </summary>
    Private Sub FetchDocumentData(ByVal DocId As String)
        If Not DocId = "" Then
            outconn.Open()

            Select Case _documentType
                Case "QUOTATION"
                    Dim qs As String = "select QuotationNo, ClientName, AccountId from QuotationRegister where Id = @Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        If Not qdr.Item("QuotationNo") Is DBNull.Value Then
                            _documentNumber = qdr.Item("QuotationNo").ToString()
                        End If
                        If Not qdr.Item("ClientName") Is DBNull.Value Then
                            _clientName = qdr.Item("ClientName").ToString()
                        End If
                        If Not qdr.Item("AccountId") Is DBNull.Value Then
                            _accountId = qdr.Item("AccountId").ToString()
                        End If
                    End If
                    qdr.Close()
                    outconn.Close()
                    Exit Sub
                Case "PROFORMA INVOICE"
                    Dim qs As String = "Select PerformaInvNo, ClientName, AccountId from PerformaInvoiceRegister where Id = @Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        If Not qdr.Item("PerformaInvNo") Is DBNull.Value Then
                            _documentNumber = qdr.Item("PerformaInvNo").ToString()
                        End If
                        If Not qdr.Item("ClientName") Is DBNull.Value Then
                            _clientName = qdr.Item("ClientName").ToString()
                        End If
                        If Not qdr.Item("AccountId") Is DBNull.Value Then
                            _accountId = qdr.Item("AccountId").ToString()
                        End If
                    End If
                    qdr.Close()
                    outconn.Close()
                    Exit Sub
                Case "SALE ORDER"
                    Dim qs As String = "Select OrderNo, ClientName, AccountId from SaleOrderRegister where Id = @Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        If Not qdr.Item("OrderNo") Is DBNull.Value Then
                            _documentNumber = qdr.Item("OrderNo").ToString()
                        End If
                        If Not qdr.Item("ClientName") Is DBNull.Value Then
                            _clientName = qdr.Item("ClientName").ToString()
                        End If
                        If Not qdr.Item("AccountId") Is DBNull.Value Then
                            _accountId = qdr.Item("AccountId").ToString()
                        End If
                    End If
                    qdr.Close()
                    outconn.Close()
                    Exit Sub
                Case "ONLINE SALE ORDER"
                    ' Online orders are matched on OrderId, not Id, and no account column is read,
                    ' so _accountId stays as it was.
                    Dim qs As String = "Select OrderId, ClientName from OnlineOrders where OrderId = @Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        If Not qdr.Item("OrderId") Is DBNull.Value Then
                            _documentNumber = qdr.Item("OrderId").ToString()
                        End If
                        If Not qdr.Item("ClientName") Is DBNull.Value Then
                            _clientName = qdr.Item("ClientName").ToString()
                        End If
                    End If
                    qdr.Close()
                    outconn.Close()
                    Exit Sub
                Case "DELIVERY NOTE"
                    Dim qs As String = "Select NoteNo, ClientName, AccountId from DeliveryNoteRegister where Id = @Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        If Not qdr.Item("NoteNo") Is DBNull.Value Then
                            _documentNumber = qdr.Item("NoteNo").ToString()
                        End If
                        If Not qdr.Item("ClientName") Is DBNull.Value Then
                            _clientName = qdr.Item("ClientName").ToString()
                        End If
                        If Not qdr.Item("AccountId") Is DBNull.Value Then
                            _accountId = qdr.Item("AccountId").ToString()
                        End If
                    End If
                    qdr.Close()
                    outconn.Close()
                    Exit Sub
                Case "CREDIT NOTE", "DEBIT NOTE"
                    ' The table name is built into the text, but it can only be one of two fixed
                    ' literals chosen by the type. The id still goes in as a parameter.
                    Dim qs As String = "Select NoteNo, ClientName, AccountId from " & If(_documentType = "CREDIT NOTE", "CreditNotes", "DebitNotes") & " where Id = @Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        If Not qdr.Item("NoteNo") Is DBNull.Value Then
                            _documentNumber = qdr.Item("NoteNo").ToString()
                        End If
                        If Not qdr.Item("ClientName") Is DBNull.Value Then
                            _clientName = qdr.Item("ClientName").ToString()
                        End If
                        If Not qdr.Item("AccountId") Is DBNull.Value Then
                            _accountId = qdr.Item("AccountId").ToString()
                        End If
                    End If
                    qdr.Close()
                    outconn.Close()
                    Exit Sub
                Case "PURCHASE ORDER"
                    Dim qs As String = "Select OrderNo, SupplierName from PurchaseOrders where Id = @Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        If Not qdr.Item("OrderNo") Is DBNull.Value Then
                            _documentNumber = qdr.Item("OrderNo").ToString()
                        End If
                        If Not qdr.Item("SupplierName") Is DBNull.Value Then
                            _clientName = qdr.Item("SupplierName").ToString()
                        End If
                    End If
                    qdr.Close()
                    outconn.Close()
                    Exit Sub
                Case "PURCHASE"
                    ' Implicit inner join: a purchase row whose SupplierId has no matching
                    ' supplier returns no row, and both fields keep their earlier values.
                    Dim qs As String = "Select P.PBillNo, S.CompanyName from ProductPurchases P, SupplierRegister S where P.Id = @Id and P.SupplierId = S.Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        If Not qdr.Item("PBillNo") Is DBNull.Value Then
                            _documentNumber = qdr.Item("PBillNo").ToString()
                        End If
                        If Not qdr.Item("CompanyName") Is DBNull.Value Then
                            _clientName = qdr.Item("CompanyName").ToString()
                        End If
                    End If
                    qdr.Close()
                    outconn.Close()
                    Exit Sub
                Case "INDIRECT EXPENSE"
                    Dim qs As String = "Select SupplierName from IndirectExpenses where Id = @Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        _documentNumber = String.Empty
                        If Not qdr.Item("SupplierName") Is DBNull.Value Then
                            _clientName = qdr.Item("SupplierName").ToString()
                        End If
                    End If
                    qdr.Close()
                    outconn.Close()
                    Exit Sub
                Case "SALE RETURN"
                    Dim qs As String = "Select ReturnNo, ClientName, AccountId from SaleReturns where Id = @Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        If Not qdr.Item("ReturnNo") Is DBNull.Value Then
                            _documentNumber = qdr.Item("ReturnNo").ToString()
                        End If
                        If Not qdr.Item("ClientName") Is DBNull.Value Then
                            _clientName = qdr.Item("ClientName").ToString()
                        End If
                        If Not qdr.Item("AccountId") Is DBNull.Value Then
                            _accountId = qdr.Item("AccountId").ToString()
                        End If
                    End If
                    qdr.Close()
                    outconn.Close()
                    Exit Sub
                Case "PURCHASE RETURN"
                    ' Two-step lookup. The return row supplies the supplier id, and a second query
                    ' on SupplierRegister turns it into a company name. If the first read finds no
                    ' row, the second query runs with an empty id.
                    Dim SupplierAccountId As String = String.Empty
                    Dim qs As String = "Select ReturnId, SupplierId from ProductPurchaseReturns where Id = @Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        If Not qdr.Item("ReturnId") Is DBNull.Value Then
                            _documentNumber = qdr.Item("ReturnId").ToString()
                        End If
                        If Not qdr.Item("SupplierId") Is DBNull.Value Then
                            SupplierAccountId = qdr.Item("SupplierId").ToString()
                        End If
                    End If
                    qdr.Close()

                    qs = "Select CompanyName from SupplierRegister where Id = @Id"
                    Dim qcmd2 As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd2.Parameters.AddWithValue("Id", SupplierAccountId)

                    Dim qdr2 As SqlCeDataReader = qcmd2.ExecuteReader()

                    If qdr2.Read() Then
                        If Not qdr2.Item("CompanyName") Is DBNull.Value Then
                            _clientName = qdr2.Item("CompanyName").ToString()
                        End If
                    End If
                    qdr2.Close()

                    outconn.Close()
                    Exit Sub
                Case Else
                    Dim qs As String = "Select InvoiceNo, ClientName, AccountId from SaleInvoices where Id = @Id"
                    Dim qcmd As SqlCeCommand = New SqlCeCommand(qs, outconn)
                    qcmd.Parameters.AddWithValue("Id", DocId)

                    Dim qdr As SqlCeDataReader = qcmd.ExecuteReader()

                    If qdr.Read() Then
                        If Not qdr.Item("InvoiceNo") Is DBNull.Value Then
                            _documentNumber = qdr.Item("InvoiceNo").ToString()
                        End If
                        If Not qdr.Item("ClientName") Is DBNull.Value Then
                            _clientName = qdr.Item("ClientName").ToString()
                        End If
                        If Not qdr.Item("AccountId") Is DBNull.Value Then
                            _accountId = qdr.Item("AccountId").ToString()
                        Else
                            _accountId = String.Empty
                        End If
                    End If
                    qdr.Close()
                    outconn.Close()
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Binds the combo to the "Printers" column of BillingData.PrinterTable, loading that table
    ''' first when BillingData is not ready. The two branches differ only in that load. A printer
    ''' name saved on the dashboard is selected by value. With no saved name, the first printer is
    ''' chosen if the list has any entries.
    ''' </summary>
    Private Sub PreFetchPrinters()
        If BillingData.IsReady = True Then
            Me.PrinterCombo.ValueMember = "Printers"
            Me.PrinterCombo.DisplayMember = "Printers"
            Me.PrinterCombo.DataSource = BillingData.PrinterTable

            If My.Forms.DashboardForm.InvoicePrinterName = String.Empty Then
                If Me.PrinterCombo.Items.Count > 0 Then Me.PrinterCombo.SelectedIndex = 0
            Else
                Me.PrinterCombo.SelectedValue = My.Forms.DashboardForm.InvoicePrinterName
            End If
        Else
            BillingData.LoadPrinters()

            Me.PrinterCombo.ValueMember = "Printers"
            Me.PrinterCombo.DisplayMember = "Printers"
            Me.PrinterCombo.DataSource = BillingData.PrinterTable

            If My.Forms.DashboardForm.InvoicePrinterName = String.Empty Then
                If Me.PrinterCombo.Items.Count > 0 Then Me.PrinterCombo.SelectedIndex = 0
            Else
                Me.PrinterCombo.SelectedValue = My.Forms.DashboardForm.InvoicePrinterName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-reads the five working tables each time, each on its own disposable connection, so the
    ''' report always reflects the tables as they are at call time. It then picks the report for the
    ''' template index, attaches the data sources and parameters, and renders a PDF into _ByteArray
    ''' and _DocMemoryStream. In this class the load path and EditInfoLink run SaveDocumentSetup
    ''' just before calling it, while the other handlers reuse the tables as they stand.
    ''' </summary>
    Private Sub CreateLocalReportSource(ByVal templateIndex As Integer)
        Dim qs As String = "Select * from TmpDocumentParticulars"
        Using conn As New SqlCeConnection(qryPath)
            Using cmd As New SqlCeCommand(qs, conn)
                Using sda As New SqlCeDataAdapter(cmd)
                    dtparticularsoutput = New DataTable()
                    sda.Fill(dtparticularsoutput)
                End Using
            End Using
        End Using

        qs = "Select * from PoSSettings"
        Using conn As New SqlCeConnection(qryPath)
            Using cmd As New SqlCeCommand(qs, conn)
                Using sda As New SqlCeDataAdapter(cmd)
                    dtpossettingsoutput = New DataTable()
                    sda.Fill(dtpossettingsoutput)
                End Using
            End Using
        End Using

        qs = "Select * from TmpDocumentSubTotals"
        Using conn As New SqlCeConnection(qryPath)
            Using cmd As New SqlCeCommand(qs, conn)
                Using sda As New SqlCeDataAdapter(cmd)
                    dtSubtotalsoutput = New DataTable()
                    sda.Fill(dtSubtotalsoutput)
                End Using
            End Using
        End Using

        qs = "Select * from TmpDocuments"
        Using conn As New SqlCeConnection(qryPath)
            Using cmd As New SqlCeCommand(qs, conn)
                Using sda As New SqlCeDataAdapter(cmd)
                    dtDocMainData = New DataTable()
                    sda.Fill(dtDocMainData)
                End Using
            End Using
        End Using

        qs = "Select * from TmpDocumentSetup"
        Using conn As New SqlCeConnection(qryPath)
            Using cmd As New SqlCeCommand(qs, conn)
                Using sda As New SqlCeDataAdapter(cmd)
                    dtDocTmpSetup = New DataTable()
                    sda.Fill(dtDocTmpSetup)
                End Using
            End Using
        End Using

        Dim _AttachTaxGrid As Boolean = False
        Try
            ' Templates 0, 1, 4, 5, 6 and 10 take the tax grid, which means the InvoicePrinter2
            ' summary tables plus the GSTSummary parameter. An index outside 0 to 16 matches no
            ' case and leaves rep as the previous render's report, or the initial empty
            ' LocalReport.
            Select Case templateIndex
                Case 0
                    rep = InvoicePrinter2.Rpta4Pro1Report
                    _AttachTaxGrid = True
                Case 1
                    rep = InvoicePrinter2.Rpta4Pro2Report
                    _AttachTaxGrid = True
                Case 2
                    rep = InvoicePrinter2.Rpta4Web1Report
                Case 3
                    rep = InvoicePrinter2.Rpta4Web2Report
                Case 4
                    rep = InvoicePrinter2.Rpta4Web3Report
                    _AttachTaxGrid = True
                Case 5
                    rep = InvoicePrinter2.Rpta4Web4Report
                    _AttachTaxGrid = True
                Case 6
                    rep = InvoicePrinter2.Rpta4Web5Report
                    _AttachTaxGrid = True
                Case 7
                    rep = InvoicePrinter2.Rpta4Web6Report
                Case 8
                    rep = InvoicePrinter2.Rpta4ClassicReport
                Case 9
                    rep = InvoicePrinter2.Rpta4Classic2Report
                Case 10
                    rep = InvoicePrinter2.Rpta4Web7Report
                    _AttachTaxGrid = True
                Case 11
                    rep = InvoicePrinter2.Rpta4Classic3Report
                Case 12
                    rep = InvoicePrinter2.Rpta5ClassicReport
                Case 13
                    rep = InvoicePrinter2.Rpta5Classic2Report
                Case 14
                    rep = InvoicePrinter2.Rpta5Classic3Report
                Case 15
                    rep = InvoicePrinter2.Rpta5Classic4Report
                Case 16
                    rep = InvoicePrinter2.Rpta5Classic5Report
            End Select

            ' For a delivery note with prices hidden on the dashboard, the delivery-note report
            ' replaces whatever template was selected. The template picker is hidden because
            ' changing it would have no effect. The acknowledgement box is shown at a fixed
            ' position.
            If Not My.Forms.DashboardForm.ShowDeliveryPrice And _documentLabel = "Delivery Note" Then
                rep = InvoicePrinter2.DeliveryNoteReport
                _AttachTaxGrid = True
                Me.TemplateCombo.Visible = False
                Me.TemplatesLabel.Visible = False
                Me.AcknowledgementCheck.Visible = True
                Me.AcknowledgementCheck.Location = New Point(43, 185)
            End If

            ' Clearing first matters because rep can be the same shared report object as on the
            ' previous render. Re-adding without a clear would stack duplicate names. The data
            ' source names must match those the report definitions expect.
            rep.DataSources.Clear()
            rep.DataSources.Add(New ReportDataSource("Particulars", dtparticularsoutput))
            rep.DataSources.Add(New ReportDataSource("PoSSettings", dtpossettingsoutput))
            rep.DataSources.Add(New ReportDataSource("MainData", dtDocMainData))
            rep.DataSources.Add(New ReportDataSource("Setup", dtDocTmpSetup))
            rep.DataSources.Add(New ReportDataSource("DataSet1", InvoicePrinter2._logoSignatureTable))
            ' With the tax grid, SubTotals comes from InvoicePrinter2's summary table. Without it,
            ' SubTotals comes from the TmpDocumentSubTotals rows read above, and no GSTSummary
            ' source is attached.
            If _AttachTaxGrid Then
                rep.DataSources.Add(New ReportDataSource("SubTotals", InvoicePrinter2._totalSummaryTable))
                rep.DataSources.Add(New ReportDataSource("GSTSummary", InvoicePrinter2._gstSummaryTable))
            Else
                rep.DataSources.Add(New ReportDataSource("SubTotals", dtSubtotalsoutput))
            End If

            ' These values come from settings: the item font, the tax mode, the GST summary text
            ' and Defaults values for the branding, signatory and terms-tag parameters. CStr turns
            ' the Boolean UseBoldFont into "True" or "False" for the report.
            Dim ItemFont As ReportParameter = New ReportParameter("ItemFontName", Defaults.FontFamily)
            Dim DocTypeParam As ReportParameter = New ReportParameter("DocType", _taxMode)
            Dim PGSTSumm As ReportParameter = New ReportParameter("GSTSummary", _gstSummary)
            Dim ShowBranding As ReportParameter = New ReportParameter("ShowBranding", CStr(Defaults.UseBoldFont))
            Dim SignatoryParam As ReportParameter = New ReportParameter("Signatory", Defaults.LicenseKey)
            Dim TermsTagParam As ReportParameter = New ReportParameter("TermsTag", Defaults.DeliveryTermsLabel)

            Dim myPrintType As String = String.Empty

            ' The copy tag is added only while the print-type label is visible, that is, for
            ' invoices with ShowPrintType on. An item named "Duplicate" would give "(Duplicate
            ' Copy)", while "Extra Copy" gives an empty tag.
            If Me.PrintTypeLabel.Visible Then
                If Not PrintTypeCombo.SelectedItem = "Extra Copy" Then myPrintType = "(" & PrintTypeCombo.SelectedItem & " Copy)" Else myPrintType = String.Empty
            End If

            Dim GridType As String = String.Empty

            ' The grid type depends on the tax mode, the tax rate, SendEmails and, for delivery
            ' notes, ShowDeliveryPrice. A GST document with a rate of 0 or 1 uses TAX or TAXMRP,
            ' and any other rate falls to BASIC or MRP, as do Non GST and Bill of Supply.
            ' SendEmails picks the MRP variant. For example, GST with _taxRate "18" and SendEmails
            ' False gives "BASIC". An unlisted tax mode leaves GridType empty.
            If _documentLabel = "Delivery Note" Then
                Select Case _taxMode
                    Case "Non GST"
                        ' Delivery notes with prices hidden ignore SendEmails: they get "TAX" for
                        ' GST rates 0 or 1 and "MRP" otherwise.
                        If My.Forms.DashboardForm.ShowDeliveryPrice Then
                            If Defaults.SendEmails Then
                                GridType = "MRP"
                            Else
                                GridType = "BASIC"
                            End If
                        Else
                            GridType = "MRP"
                        End If
                    Case "GST"
                        If CDbl(_taxRate) = 1 OrElse CDbl(_taxRate) = 0 Then
                            If My.Forms.DashboardForm.ShowDeliveryPrice Then
                                If Defaults.SendEmails Then
                                    GridType = "TAXMRP"
                                Else
                                    GridType = "TAX"
                                End If
                            Else
                                GridType = "TAX"
                            End If
                        Else
                            If My.Forms.DashboardForm.ShowDeliveryPrice Then
                                If Defaults.SendEmails Then
                                    GridType = "MRP"
                                Else
                                    GridType = "BASIC"
                                End If
                            Else
                                GridType = "MRP"
                            End If
                        End If
                    Case "Bill of Supply"
                        If My.Forms.DashboardForm.ShowDeliveryPrice Then
                            If Defaults.SendEmails Then
                                GridType = "MRP"
                            Else
                                GridType = "BASIC"
                            End If
                        Else
                            GridType = "MRP"
                        End If
                End Select
            Else
                Select Case _taxMode
                    Case "Non GST"
                        If Defaults.SendEmails Then
                            GridType = "MRP"
                        Else
                            GridType = "BASIC"
                        End If
                    Case "GST"
                        If CDbl(_taxRate) = 1 OrElse CDbl(_taxRate) = 0 Then
                            If Defaults.SendEmails Then
                                GridType = "TAXMRP"
                            Else
                                GridType = "TAX"
                            End If
                        Else
                            If Defaults.SendEmails Then
                                GridType = "MRP"
                            Else
                                GridType = "BASIC"
                            End If
                        End If
                    Case "Bill of Supply"
                        If Defaults.SendEmails Then
                            GridType = "MRP"
                        Else
                            GridType = "BASIC"
                        End If
                End Select
            End If

            ' The checkbox value is sent even when the box is hidden, so a tick left on from an
            ' earlier template still reaches the report.
            Dim PrintAck As Boolean = False
            If Me.AcknowledgementCheck.Checked Then
                PrintAck = True
            Else
                PrintAck = False
            End If

            Dim PrintTypeParam As ReportParameter = New ReportParameter("PrintType", myPrintType)
            Dim GridTypeParam As ReportParameter = New ReportParameter("GridType", GridType)
            Dim PrintAckParam As ReportParameter = New ReportParameter("PrintAcknowledgement", CStr(PrintAck))

            ' The bounds 7 and 8 declare arrays of eight and nine elements. Only the nine-element
            ' set carries the GSTSummary parameter, and it is used exactly when the GSTSummary
            ' data source was attached above.
            Dim p1() As ReportParameter = New ReportParameter(7) {ShowBranding, SignatoryParam, PrintTypeParam, PrintAckParam, GridTypeParam, DocTypeParam, ItemFont, TermsTagParam}
            Dim p2() As ReportParameter = New ReportParameter(8) {ShowBranding, SignatoryParam, PrintTypeParam, PrintAckParam, GridTypeParam, PGSTSumm, DocTypeParam, ItemFont, TermsTagParam}

            If _AttachTaxGrid Then
                rep.SetParameters(p2)
            Else
                rep.SetParameters(p1)
            End If

            ' The bytes are stored twice: as _ByteArray for export and email, and wrapped in a new
            ' stream for the viewer. _previewPending turns False only after Render returns, so any
            ' exception leaves the actions disabled.
            Dim DataDefStreamDocType As Byte()
            DataDefStreamDocType = rep.Render("PDF")
            _ByteArray = DataDefStreamDocType
            _DocMemoryStream = New MemoryStream(DataDefStreamDocType)
            DataDefStreamDocType = Nothing

            _previewPending = False
        Catch ex As Exception
            _previewPending = True
            DisablePrintControls()
            MessageBox.Show("Something Wrong Happened While Generating Preview!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Event to load document preview on template selection
    ''' </summary>
    Private Sub TemplateCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TemplateCombo.SelectedIndexChanged
        ' The guard skips events that do not change the index, such as the preset done during
        ' load. Each real change recomputes the acknowledgement box, re-shows the print type for
        ' invoices, and re-renders with the actions disabled.
        If Me.TemplateCombo.SelectedIndex <> _SelectedPrintTemplateIndex Then
            _SelectedPrintTemplateIndex = Me.TemplateCombo.SelectedIndex
            ' The acknowledgement box is shown only for indices 2 to 6 and 10, and only for
            ' INVOICE or BILL OF SUPPLY. Any other index hides it.
            Select Case _SelectedPrintTemplateIndex
                Case 2
                    If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then
                        Me.AcknowledgementCheck.Visible = True
                    End If
                Case 3
                    If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then
                        Me.AcknowledgementCheck.Visible = True
                    End If
                Case 4
                    If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then
                        Me.AcknowledgementCheck.Visible = True
                    End If
                Case 5
                    If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then
                        Me.AcknowledgementCheck.Visible = True
                    End If
                Case 6
                    If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then
                        Me.AcknowledgementCheck.Visible = True
                    End If
                Case 10
                    If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then
                        Me.AcknowledgementCheck.Visible = True
                    End If
                Case Else
                    Me.AcknowledgementCheck.Visible = False
            End Select

            ' PrintTypeCombo is reset to its first item, so a template change always starts from
            ' the first copy type.
            If My.Forms.DashboardForm.ShowPrintType Then
                If _documentType = "INVOICE" OrElse _documentType = "BILL OF SUPPLY" Then
                    Me.PrintTypeLabel.Visible = True
                    Me.PrintTypeCombo.Visible = True
                    Me.PrintTypeCombo.SelectedIndex = 0
                End If
            End If

            DisablePrintControls()

            CreateLocalReportSource(_SelectedPrintTemplateIndex)
            Me.PdfViewer.LoadDocument(_DocMemoryStream)

            SetPrintControlsVisibility()

            ' Focus moves to the print icon, so Enter prints straight after a template change.
            Me.PrintIcon.Focus()

            ' The panel offering to save the template as default appears only while the live index
            ' differs from the stored one. With a stored "4", choosing 8 shows it and choosing 4
            ' again hides it.
            If CDbl(_SavedPrintTemplateIndex) <> _SelectedPrintTemplateIndex Then
                Me.DefaultPanel.Visible = True
            Else
                Me.DefaultPanel.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Event to export and save the document
    ''' </summary>
    Private Sub ExportIcon_Click(sender As Object, e As EventArgs) Handles ExportIcon.Click
        ' Writes the last successful render's bytes, not the viewer's document. FileMode.Create
        ' replaces an existing file. If no render has succeeded, _ByteArray is Nothing, and
        ' reading its length throws into the error message below.
        Try
            Dim SaveFileDialog1 As SaveFileDialog = New SaveFileDialog()
            SaveFileDialog1.FileName = _fileName
            SaveFileDialog1.Filter = "PDF (*.pdf)|*.pdf|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Using Writer As FileStream = New FileStream(SaveFileDialog1.FileName, FileMode.Create)
                    Writer.Write(_ByteArray, 0, _ByteArray.Length)
                End Using
                MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Event to generate email with document
    ''' </summary>
    Private Sub EmailIcon_Click(sender As Object, e As EventArgs) Handles EmailIcon.Click
        ' Two dashboard flags gate email: the feature must be available and then active. Each
        ' failure shows its own notice and returns.
        If My.Forms.DashboardForm.EmailFeatureAvailable = False Then MessageBox.Show("Email Feature Not Available!!" & Environment.NewLine & Environment.NewLine & "You need to contact vendor to purchase this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information) : Return
        If Not My.Forms.DashboardForm.EmailFeatureActive Then MessageBox.Show("Email Feature Not Active!!" & Environment.NewLine & Environment.NewLine & "You need to activate this feature in Email Management.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information) : Return
        ' Nothing happens while the email form is already open. Otherwise a fixed subfolder of the
        ' user's temp path is deleted and recreated, so it holds only this document's PDF when the
        ' email form reads the folder.
        If My.Forms.SendEmailForm.Visible = False Then
            Dim mypath As String = String.Empty
            mypath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")
            If (System.IO.Directory.Exists(mypath) = False) Then
                System.IO.Directory.CreateDirectory(mypath)
            Else
                System.IO.Directory.Delete(mypath, True)
                System.IO.Directory.CreateDirectory(mypath)
            End If
            ' The PDF is written from _ByteArray under the cleaned _fileName, and the folder and
            ' file name are passed on separately to the email form.
            _savedFilePath = mypath & "\" & _fileName
            Dim DocType As String
            Using Writer As FileStream = New FileStream(_savedFilePath, FileMode.Create)
                Writer.Write(_ByteArray, 0, _ByteArray.Length)
            End Using

            If Not _savedFilePath = String.Empty Then
                DocType = String.Empty
                ' "CLIENT" is sent only when an account id was found. Purchase-side types and
                ' indirect expenses pass empty recipient arguments whatever _accountId holds.
                If Not _accountId = String.Empty Then
                    DocType = "CLIENT"
                End If

                ' Each case passes a subject word and a type label to the email form. BILL OF
                ' SUPPLY uses "Invoice" for the first and "Bill of Supply" for the second.
                ' Purchase, purchase-return and expense emails carry no document number. SALE
                ' ORDER and ONLINE SALE ORDER have no case, so the form opens without
                ' ShowForRecipient being called.
                Select Case _documentType
                    Case "CREDIT NOTE"
                        My.Forms.SendEmailForm.ShowForRecipient(_accountId, DocType, mypath, _fileName, "Credit Note", "Credit Note", _documentNumber)
                    Case "DEBIT NOTE"
                        My.Forms.SendEmailForm.ShowForRecipient(_accountId, DocType, mypath, _fileName, "Debit Note", "Debit Note", _documentNumber)
                    Case "QUOTATION"
                        My.Forms.SendEmailForm.ShowForRecipient(_accountId, DocType, mypath, _fileName, "Quotation", "Quotation", _documentNumber)
                    Case "PROFORMA INVOICE"
                        My.Forms.SendEmailForm.ShowForRecipient(_accountId, DocType, mypath, _fileName, "Proforma Invoice", "Proforma Invoice", _documentNumber)
                    Case "INVOICE"
                        My.Forms.SendEmailForm.ShowForRecipient(_accountId, DocType, mypath, _fileName, "Invoice", "Invoice", _documentNumber)
                    Case "BILL OF SUPPLY"
                        My.Forms.SendEmailForm.ShowForRecipient(_accountId, DocType, mypath, _fileName, "Invoice", "Bill of Supply", _documentNumber)
                    Case "DELIVERY NOTE"
                        My.Forms.SendEmailForm.ShowForRecipient(_accountId, DocType, mypath, _fileName, "Delivery Note", "Delivery Note", _documentNumber)
                    Case "PURCHASE ORDER"
                        My.Forms.SendEmailForm.ShowForRecipient(String.Empty, String.Empty, mypath, _fileName, "Purchase Order", "Purchase Order", _documentNumber)
                    Case "PURCHASE"
                        My.Forms.SendEmailForm.ShowForRecipient(String.Empty, String.Empty, mypath, _fileName, "Purchase", "Purchase Bill", String.Empty)
                    Case "PURCHASE RETURN"
                        My.Forms.SendEmailForm.ShowForRecipient(String.Empty, String.Empty, mypath, _fileName, "Purchase Return", "Purchase Return", String.Empty)
                    Case "SALE RETURN"
                        My.Forms.SendEmailForm.ShowForRecipient(_accountId, DocType, mypath, _fileName, "Sale Return", "Sale Return", _documentNumber)
                    Case "INDIRECT EXPENSE"
                        My.Forms.SendEmailForm.ShowForRecipient(String.Empty, String.Empty, mypath, _fileName, "Indirect Expense", "Indirect Expense", String.Empty)
                End Select

                My.Forms.SendEmailForm.ShowDialog()
            End If
        End If

    End Sub

    ''' <summary>
    ''' SMS and WhatsApp share Messaging. Only the action word passed differs.
    ''' </summary>
    Private Sub SmsIcon_Click(sender As Object, e As EventArgs) Handles SmsIcon.Click
        Messaging("SMS")
    End Sub

    ''' <summary>
    ''' Builds the shared message inputs. The amount becomes "Rs " +
    ''' AppUtilities.FormatAmount(_totalAmount) + "/-", a "Cash" or "CASH" party is greeted as
    ''' "Sir/Madam", and the title is set for five sales types. Any other type sends an empty title.
    ''' _companyName is passed in the contact position, so SendWhatsAppMsg uses it as the phone
    ''' number.
    ''' </summary>
    Private Sub Messaging(ByVal _message As String)
        Dim DocType As String = String.Empty
        If Not _accountId = String.Empty Then
            DocType = "CLIENT"
        End If
        Dim _NetAmount As String = "Rs " & AppUtilities.FormatAmount(_totalAmount) & "/-"
        Dim recipientName As String = _clientName
        Dim msg As String = String.Empty
        If _clientName = "Cash" OrElse _clientName = "CASH" Then
            recipientName = "Sir/Madam"
        End If
        Select Case _documentType
            Case "QUOTATION"
                msg = "Quotation Generated"
            Case "PROFORMA INVOICE"
                msg = "Proforma Invoice Generated"
            Case "INVOICE"
                msg = "Invoice Generated"
            Case "BILL OF SUPPLY"
                msg = "Invoice Generated"
            Case "DELIVERY NOTE"
                msg = "Delivery Note Generated"
        End Select

        SendWhatsAppMsg(msg, _message, recipientName, _companyName, _NetAmount, _documentNote, DocType, _accountId)
    End Sub

    ''' <summary>
    ''' Handles the two action words from Messaging, "SMS" and "WHATSAPP". Both include the client
    ''' balance from BillingData.GetAccountBalance, formatted "N2" under en-IN, which groups digits
    ''' in the Indian style: 123456.5 gives "1,23,456.50".
    ''' </summary>
    Private Sub SendWhatsAppMsg(ByVal _doctitle As String, ByVal _actionmsg As String, ByVal _name As String, ByVal _contact As String, ByVal _doctotal As String, ByVal _narration As String, ByVal _doctype As String, ByVal _docmoduleid As String)
        ' For SMS, every value is copied onto the shared sender form before its modal dialog
        ' opens. The form reads them when shown, so they must be set first.
        If _actionmsg = "SMS" Then
            My.Forms.SmsSenderForm.SMSTitle = _doctitle
            My.Forms.SmsSenderForm.SMSName = _name
            My.Forms.SmsSenderForm.SMSContact = _contact
            My.Forms.SmsSenderForm.SMSDocTotal = _doctotal
            My.Forms.SmsSenderForm.SMSNarration = _narration
            My.Forms.SmsSenderForm.SMSDocType = _doctype
            My.Forms.SmsSenderForm.SMSDocModuleId = _docmoduleid
            My.Forms.SmsSenderForm.SMSDocNo = _documentNumber
            My.Forms.SmsSenderForm.SMSDocModuleDueAmount = BillingData.GetAccountBalance(_accountId, "CLIENT").ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            My.Forms.SmsSenderForm.ShowDialog()
        End If

        ' For WhatsApp, the template for the title has its tokens filled, then the whole text is
        ' percent-encoded with Uri.EscapeDataString so it can go in a query string. The optional
        ' signature starts with three already-encoded CR LF pairs. The send page is opened in the
        ' default browser with the phone value prefixed by 91.
        If _actionmsg = "WHATSAPP" Then
            Dim urltext As String = String.Empty
            urltext = SmsService.GetMessageFormat(_doctitle)
            urltext = SmsService.ReplaceTemplateTokens(urltext, _name, _doctotal, _narration, _documentNumber, BillingData.GetAccountBalance(_accountId, "CLIENT").ToString("N2", CultureInfo.GetCultureInfo("en-IN")), String.Empty, String.Empty)
            urltext = Uri.EscapeDataString(urltext)
            If Defaults.UseBoldFont Then
                urltext = urltext & "%0D%0A%0D%0A%0D%0ACreated and sent using " & AppInfo.ProductName
            End If
            System.Diagnostics.Process.Start("https://web.whatsapp.com/send?phone=91" & _contact & "&text=" & urltext)
        End If
    End Sub

    ''' <summary>
    ''' Only the WhatsApp path needs a connection check. SMS goes straight to its sender form
    ''' without one.
    ''' </summary>
    Private Sub WhatsAppIcon_Click(sender As Object, e As EventArgs) Handles WhatsAppIcon.Click
        If AppUtilities.IsInternetAvailable() Then
            Messaging("WHATSAPP")
        Else
            MessageBox.Show("Internet Connection Not Available!! Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub EditInfoLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles EditInfoLink.LinkClicked
        ' Editing header info proceeds only when IsRestrictedMode is True and IsViewOnlyMode is
        ' False. Either failed check shows UserRights.AccessDeniedMessage and returns.
        If Not UserRights.IsRestrictedMode Then MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Return
        If UserRights.IsViewOnlyMode Then MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Return
        ' The header setup form is told which document heading to edit, following the same label
        ' mapping as load. BILL OF SUPPLY and unknown types use "Invoice".
        Select Case _documentType
            Case "QUOTATION"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Quotation"
            Case "PROFORMA INVOICE"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Proforma Invoice"
            Case "SALE ORDER"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Sale Order"
            Case "INVOICE"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Invoice"
            Case "BILL OF SUPPLY"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Invoice"
            Case "DELIVERY NOTE"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Delivery Note"
            Case "PURCHASE ORDER"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Purchase Order"
            Case "PURCHASE"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Purchase Bill"
            Case "SALE RETURN"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Sale Return"
            Case "PURCHASE RETURN"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Purchase Return"
            Case "CREDIT NOTE"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Credit Note"
            Case "DEBIT NOTE"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Debit Note"
            Case "INDIRECT EXPENSE"
                My.Forms.HeaderPrintSetupForm.HeaderText = "Indirect Expense"
            Case Else
                My.Forms.HeaderPrintSetupForm.HeaderText = "Invoice"
        End Select
        ' The dashboard's session DocumentType, cleared during load, is set to "PRINT PREVIEW"
        ' before the dialog opens, in a shared value the rest of the app can read.
        My.Forms.DashboardForm.DocumentType = "PRINT PREVIEW"
        My.Forms.HeaderPrintSetupForm.ShowDialog()
        ' After the modal dialog closes, a True _reopenPreview re-saves the document setup and
        ' re-renders the same template, so edited header text appears. The flag is cleared so the
        ' next dialog starts from False.
        If _reopenPreview Then
            InvoicePrinter2.SaveDocumentSetup(_taxMode, _documentLabel, "Classic")
            CreateLocalReportSource(_SelectedPrintTemplateIndex)
            Me.PdfViewer.LoadDocument(_DocMemoryStream)
            _reopenPreview = False
        End If
    End Sub

    ''' <summary>
    ''' Trackbar positions 0 to 9 step the zoom by 5 percent from 60 to 105, and position 10 jumps
    ''' to 115. A value outside 0 to 10 leaves the zoom unchanged.
    ''' </summary>
    Private Sub ZoomTrack_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles ZoomTrack.Scroll
        Select Case ZoomTrack.Value
            Case 0
                Me.PdfViewer.ZoomFactor = 60.0F
            Case 1
                Me.PdfViewer.ZoomFactor = 65.0F
            Case 2
                Me.PdfViewer.ZoomFactor = 70.0F
            Case 3
                Me.PdfViewer.ZoomFactor = 75.0F
            Case 4
                Me.PdfViewer.ZoomFactor = 80.0F
            Case 5
                Me.PdfViewer.ZoomFactor = 85.0F
            Case 6
                Me.PdfViewer.ZoomFactor = 90.0F
            Case 7
                Me.PdfViewer.ZoomFactor = 95.0F
            Case 8
                Me.PdfViewer.ZoomFactor = 100.0F
            Case 9
                Me.PdfViewer.ZoomFactor = 105.0F
            Case 10
                Me.PdfViewer.ZoomFactor = 115.0F
        End Select
    End Sub

    ''' <summary>
    ''' Escape closes the form, and the key is marked handled so it goes no further.
    ''' </summary>
    Private Sub PrintPreviewForm2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub PrintTypeCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PrintTypeCombo.SelectedIndexChanged
        ' Each change disables the actions, re-renders and reloads the viewer, then re-enables the
        ' actions if the render succeeded.
        DisablePrintControls()

        CreateLocalReportSource(_SelectedPrintTemplateIndex)
        Me.PdfViewer.LoadDocument(_DocMemoryStream)

        SetPrintControlsVisibility()

        Me.PrintIcon.Focus()
    End Sub

    ''' <summary>
    ''' The checkbox state is read into the PrintAcknowledgement parameter, so each toggle needs a
    ''' full re-render to show or hide the acknowledgement.
    ''' </summary>
    Private Sub AcknowledgementCheck_CheckedChanged(sender As Object, e As EventArgs) Handles AcknowledgementCheck.CheckedChanged
        DisablePrintControls()

        CreateLocalReportSource(_SelectedPrintTemplateIndex)
        Me.PdfViewer.LoadDocument(_DocMemoryStream)

        SetPrintControlsVisibility()
    End Sub

    Private Sub PrintIcon_Click(sender As Object, e As EventArgs) Handles PrintIcon.Click

        PrintSelectedTemplate()

    End Sub

    ''' <summary>
    ''' Prints the document currently loaded in the viewer, portrait, to the printer chosen in the
    ''' combo, with the copy count taken from CopiesBox through Convert.ToInt16. An empty dashboard
    ''' PrintScale prints at actual size. Otherwise Val reads the leading number as a custom scale:
    ''' "90" gives 90, and text with no leading digits gives 0.
    ''' </summary>
    Private Sub PrintSelectedTemplate()

        Dim m_printerSettings As New PrinterSettings()
        m_printerSettings.PrinterName = CStr(Me.PrinterCombo.SelectedValue)
        Dim m_printSettings As New PdfPrinterSettings(m_printerSettings)
        m_printSettings.Settings.Copies = Convert.ToInt16(Me.CopiesBox.Value)
        m_printSettings.PageOrientation = PdfPrintPageOrientation.Portrait
        If My.Forms.DashboardForm.PrintScale = String.Empty Then
            m_printSettings.ScaleMode = PdfPrintScaleMode.ActualSize
        Else
            m_printSettings.ScaleMode = PdfPrintScaleMode.CustomScale
            m_printSettings.Scale = Val(My.Forms.DashboardForm.PrintScale)
        End If
        Me.PdfViewer.Print(m_printSettings)
    End Sub

    ''' <summary>
    ''' EVENT TO SET DEFAULT PRINT TEMPLATE
    ''' </summary>
    Private Sub SetDefaultLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SetDefaultLink.LinkClicked
        ' Only an explicit Yes continues. The index is mapped back to the template name that
        ' SetTemplateDropDown reads, and an index outside 0 to 16 returns without writing
        ' anything.
        Dim dResult As DialogResult
        dResult = MessageBox.Show(String.Format("Are you sure to set this template as default for document printing?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dResult = System.Windows.Forms.DialogResult.No Then
            Return
        Else
            Dim templateName As String = String.Empty
            Dim transaction As SqlCeTransaction
            Dim str_query As String

            Select Case _SelectedPrintTemplateIndex
                Case "0"
                    templateName = "A4 Pro 1"
                Case "1"
                    templateName = "A4 Pro 2"
                Case "2"
                    templateName = "A4 Trend 1"
                Case "3"
                    templateName = "A4 Trend 2"
                Case "4"
                    templateName = "A4 Trend 3"
                Case "5"
                    templateName = "A4 Trend 4"
                Case "6"
                    templateName = "A4 Trend 5"
                Case "7"
                    templateName = "A4 Trend 6"
                Case "8"
                    templateName = "A4 Classic 1"
                Case "9"
                    templateName = "A4 Classic 2"
                Case "10"
                    templateName = "A4 Classic 3"
                Case "11"
                    templateName = "A4 Classic 4"
                Case "12"
                    templateName = "A5 Classic 1"
                Case "13"
                    templateName = "A5 Classic 2"
                Case "14"
                    templateName = "A5 Classic 3"
                Case "15"
                    templateName = "A5 Classic 4"
                Case "16"
                    templateName = "A5 Classic 5"
                Case Else
                    Return
            End Select

            ' The update has no WHERE clause, so it sets PrintInvType on every AppSettings row
            ' inside one transaction. A failed update is rolled back, logged with the first 250
            ' characters of the exception text and reported.
            outconn.Open()
            transaction = outconn.BeginTransaction()
            str_query = "Update AppSettings SET PrintInvType = @PrintInvType"
            Using cmd = New SqlCeCommand()
                cmd.Transaction = transaction
                cmd.Connection = outconn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = str_query
                cmd.Parameters.AddWithValue("@PrintInvType", templateName)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Set Def 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If outconn.State = ConnectionState.Open Then
                        outconn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Set Def 1")
                    Return
                End Try
            End Using
            ' CommitMode.Immediate makes SQL Server Compact flush the change to the database file
            ' at commit instead of deferring it.
            transaction.Commit(CommitMode.Immediate)
            If outconn.State = ConnectionState.Open Then
                outconn.Close()
            End If
            ' After the commit, the in-memory state is updated too: the panel is hidden, the saved
            ' index matches the live one, and Defaults.InvoiceTemplate holds the new name for the
            ' next time this form opens.
            Me.DefaultPanel.Visible = False
            _SavedPrintTemplateIndex = CStr(_SelectedPrintTemplateIndex)
            Defaults.InvoiceTemplate = templateName
            MessageBox.Show(String.Format("Default Template Updated Successfully!!", String.Empty), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
