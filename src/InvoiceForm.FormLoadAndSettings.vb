' Sets up the invoice form when it opens, either blank or filled from an existing document.
' ApplyInvoiceSettings first configures controls from Defaults and DashboardForm flags, binds the
' lookup lists and builds the _itemsTable and TaxRows schemas. OnFormLoad then reads
' DashboardForm's hand-off values and picks one of three paths: a fresh invoice, a conversion or
' clone of another document, or reopening a saved invoice. The handlers share _clientName,
' _documentNumber, _clientAddress and _isCashSale. The Shown handler runs after Load and applies
' print settings.
Imports System.ComponentModel

Partial Public Class InvoiceForm
    Inherits Form

    ''' <summary>
    ''' Declared WithEvents so handlers elsewhere in the class can bind to them with Handles
    ''' clauses; the three sale-price items get their captions from the price-level names in
    ''' ApplyInvoiceSettings.
    ''' </summary>
    Friend WithEvents PrintMenuItem As ToolStripMenuItem
    Friend WithEvents CancelMenuItem As ToolStripMenuItem
    Friend WithEvents MainMenuStrip As MenuStrip
    Friend WithEvents GeneralMenuItem As ToolStripMenuItem
    Friend WithEvents SalePrice1MenuItem As ToolStripMenuItem
    Friend WithEvents SalePrice2MenuItem As ToolStripMenuItem
    Friend WithEvents SalePrice3MenuItem As ToolStripMenuItem
    Friend WithEvents EWayBillMenuItem As ToolStripMenuItem
    Friend WithEvents GenerateEWayBillMenuItem As ToolStripMenuItem
    Friend WithEvents PrintEWayBillMenuItem As ToolStripMenuItem
    Friend WithEvents CancelEWayBillMenuItem As ToolStripMenuItem
    Friend WithEvents EInvoiceMenuItem As ToolStripMenuItem
    Friend WithEvents GenerateEInvoiceMenuItem As ToolStripMenuItem
    Friend WithEvents PrintDownloadMenuItem As ToolStripMenuItem
    Friend WithEvents CancelActionMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Grid and column fields are WithEvents for the same reason; ApplyColumnLayout runs at the end
    ''' of ApplyInvoiceSettings.
    ''' </summary>
    Friend WithEvents SchemesGrid As DataGridView
    Friend WithEvents SchemeColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
    Friend WithEvents ExtraTextColumn As DataGridViewTextBoxColumn
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents SessionColumn As DataGridViewTextBoxColumn
    Friend WithEvents HsnColumn As DataGridViewTextBoxColumn
    Friend WithEvents SerialTagColumn As DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents UomColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As DataGridViewTextBoxColumn
    Friend WithEvents GridDiscountAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents GstRateColumn As DataGridViewTextBoxColumn
    Friend WithEvents TaxAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As DataGridViewTextBoxColumn
    Friend WithEvents NetPriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountAfterTaxColumn As DataGridViewTextBoxColumn

    Friend WithEvents GstDataImageBox As PictureBox
    Friend WithEvents GstinWorker As BackgroundWorker

    ''' <summary>
    ''' Reads the hand-off values left in DashboardForm by the opening screen and clears each one
    ''' after reading. The next form opened therefore starts clean. An empty DocumentNumber means a
    ''' new invoice; otherwise the number is loaded or converted.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gives the window the same icon as the running executable.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user for whom the "global_date_lock" right reports View allowed cannot change the
        ' invoice date.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            InvoiceDatePicker.Enabled = False
        End If
        ' Layout stays suspended through settings, loading and the GSTIN badge check, so the many
        ' control changes are laid out once at ResumeLayout.
        Me.SuspendLayout()
        ' Must run before GenerateInvoiceNumber, because it sets CurrentVoucherId from
        ' DefaultInvoiceType. It must also run before any loader, because it defines the
        ' _itemsTable and TaxRows columns.
        ApplyInvoiceSettings()

        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then
            ' CallerForm carries a label for where the request came from, such as "Convert
            ' Quotation". It is copied into _clientName and cleared on the dashboard.
            If My.Forms.DashboardForm.CallerForm <> String.Empty Then
                _clientName = My.Forms.DashboardForm.CallerForm
                My.Forms.DashboardForm.CallerForm = String.Empty
            End If

            ' Prefills delivery terms with the auto-saved text only when the dashboard asks for
            ' it.
            If My.Forms.DashboardForm.AutoFillDeliveryTerms = True Then
                DeliveryTermsBox.Text = BillingData.GetAutoSavedDelTerms("")
            End If

            ' Numbers the new invoice for the current voucher type, e.g. "GST" when
            ' DefaultInvoiceType was "GST".
            GenerateInvoiceNumber(CurrentVoucherId)
            ApplyTaxModeLayout()

            ' SelectedId is taken into _clientAddress and cleared on the dashboard. Client details
            ' are loaded only when a value was actually passed.
            _clientAddress = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty
            If _clientAddress <> String.Empty Then
                LoadClientDetails(_clientAddress)
            End If

            ' A new invoice keeps _isCashSale False and shows the Cancel button; both loading
            ' paths below set _isCashSale True instead.
            _isCashSale = False
            CancelButton.Visible = True
        Else
            If My.Forms.DashboardForm.CallerForm <> String.Empty Then
                _clientName = My.Forms.DashboardForm.CallerForm
                My.Forms.DashboardForm.CallerForm = String.Empty
            End If

            ' Clearing the dashboard's DocumentNumber after copying it means the next invoice form
            ' opens blank instead of reloading this number.
            _documentNumber = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty

            ' Exact, case-sensitive string match. Any other label, including an empty one, falls
            ' to the Else branch and opens the number as a saved invoice through LoadInvoice.
            If _clientName = "Delivery Note Merged Invoice" OrElse _clientName = "Convert Online Order" OrElse _clientName = "Convert Delivery Note" OrElse _clientName = "Convert Quotation" OrElse _clientName = "Convert Proforma Invoice" OrElse _clientName = "Invoice Clone" OrElse _clientName = "Convert Sale Order" Then

                ' HideSummaryPanel is detached while the loader fills the client GSTIN, so that
                ' programmatic text change does not trigger it; it is reattached straight after.
                RemoveHandler ClientGstinTextBox.TextChanged, AddressOf HideSummaryPanel
                ' Example: "Convert Quotation" with number Q-12 calls LoadQuotation("Q-12"). After
                ' that, _documentNumber and _clientName are emptied, so the form keeps the copied
                ' contents but not the source number or label.
                Select Case _clientName
                    Case "Convert Online Order"
                        LoadOnlineOrder(_documentNumber)
                    Case "Convert Quotation"
                        LoadQuotation(_documentNumber)
                    Case "Convert Proforma Invoice"
                        LoadPerformaInvoice(_documentNumber)
                    Case "Convert Sale Order"
                        LoadSaleOrder(_documentNumber)
                    Case "Invoice Clone"
                        LoadSaleInvoice(_documentNumber)
                    Case "Convert Delivery Note"
                        LoadDeliveryNote(_documentNumber)
                    Case "Delivery Note Merged Invoice"
                        LoadDeliveryNotes(_documentNumber)
                End Select
                AddHandler ClientGstinTextBox.TextChanged, AddressOf HideSummaryPanel

                _documentNumber = String.Empty
                _clientName = String.Empty
                _isCashSale = True
            Else
                RemoveHandler ClientGstinTextBox.TextChanged, AddressOf HideSummaryPanel
                LoadInvoice(_documentNumber)
                AddHandler ClientGstinTextBox.TextChanged, AddressOf HideSummaryPanel
                _isCashSale = True
            End If
        End If

        ' The verified badge is updated only for a non-blank GSTIN; with a blank one it keeps
        ' whatever visibility it already had.
        If Trim(ClientGstinTextBox.Text) <> "" Then
            If DatabaseChecks.IsGstinVerified(Trim(ClientGstinTextBox.Text)) = True Then
                GstVerifiedImage.Visible = True
            Else
                GstVerifiedImage.Visible = False
            End If
        End If

        Me.ResumeLayout()

        ' In admin mode without the "barcode.scan" role, the code box becomes read-only and a
        ' tooltip explains why.
        If AccessControl.IsAdminMode AndAlso AccessControl.IsRoleValid("barcode.scan") = False Then
            CodeTextBox.ReadOnly = True
            HintProvider.SetToolTip(CodeTextBox, "This feature is not available in the Lite Edition.")
        End If

    End Sub
    ''' <summary>
    ''' Applies configuration to the controls: price entry, tabs, captions, tax-type defaults,
    ''' customer type and lookup bindings. It finishes by defining the data table schemas and laying
    ''' out the grid.
    ''' </summary>
    Private Sub ApplyInvoiceSettings()
        If Defaults.ShowRate = True Then
            SalePriceTextBox.ReadOnly = False
            SalePriceCalcButton.Visible = True
        Else
            SalePriceCalcButton.Visible = False
            SalePriceTextBox.ReadOnly = True
        End If
        ' Removing before the conditional add keeps the reward tab from appearing twice, and puts
        ' it last when shown.
        MainTabControl.TabPages.Remove(RewardTab)
        If My.Forms.DashboardForm.RewardPointsEnabled Then
            MainTabControl.TabPages.Add(RewardTab)
        End If
        ' An empty price-level name falls back to a default caption, e.g. a blank level 1 name
        ' shows "General".
        If My.Forms.DashboardForm.UsePriceCategory Then
            If My.Forms.DashboardForm.PriceLevel1Name = "" Then
                SalePrice1MenuItem.Text = "General"
            Else
                SalePrice1MenuItem.Text = My.Forms.DashboardForm.PriceLevel1Name
            End If
            If My.Forms.DashboardForm.PriceLevel2Name = "" Then
                SalePrice2MenuItem.Text = "Sale Price 2"
            Else
                SalePrice2MenuItem.Text = My.Forms.DashboardForm.PriceLevel2Name
            End If
            If My.Forms.DashboardForm.PriceLevel3Name = "" Then
                SalePrice3MenuItem.Text = "Sale Price 3"
            Else
                SalePrice3MenuItem.Text = My.Forms.DashboardForm.PriceLevel3Name
            End If
            UpdatePriceLabel()
        End If
        If Defaults.ShowTax Then
            PaymentLabel.Visible = True
            TcsCombo.Visible = True
        Else
            PaymentLabel.Visible = False
            TcsCombo.Visible = False
        End If
        ' The configured label sets both on-screen captions and SerialNoLabel; any value other
        ' than the three listed gives "Serial No." and "S/N :".
        Select Case Defaults.SerialLabel
            Case "Part No"
                TaggingTextLabel.Text = "Part No."
                SerialNumberCaption.Text = "Part No."
                SerialNoLabel = "Part No. :"
            Case "Barcode"
                TaggingTextLabel.Text = "Barcode"
                SerialNumberCaption.Text = "Barcode"
                SerialNoLabel = "Barcode :"
            Case "Batch No"
                TaggingTextLabel.Text = "Batch No."
                SerialNumberCaption.Text = "Batch No."
                SerialNoLabel = "Batch No. :"
            Case Else
                TaggingTextLabel.Text = "Serial No."
                SerialNumberCaption.Text = "Serial No."
                SerialNoLabel = "S/N :"
        End Select
        If Defaults.ShowSerialColumn = False Then
            SerialNumberBox.Visible = False
            SerialNumberCaption.Visible = False
        End If

        If My.Forms.DashboardForm.IsInvoiceSaved Then
            Text = "Invoice"
        Else
            Text = "Unsaved Invoice"
        End If

        TotalQtyLabel.Text = "Total Qty.: 0"
        MobileMandatoryLabel.Visible = False
        ClientCombo.Visible = False
        ClientBox.Text = ""
        ClientBox.Visible = True

        _rowIndex = My.Forms.DashboardForm.DefaultTaxMethod
        ' Both date pickers are capped at the value AppUtilities.AddDaysTo returns for the current
        ' time and 365.
        InvoiceDatePicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)
        PoDatePicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)

        ' Index mapping in TypeComboBox: 0 is "Non GST", 1 is "GST", 2 is "Bill of Supply".
        ' OnTaxTypeChanged is detached while the index is set, so only CurrentVoucherId and the
        ' selection change here.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
                CurrentVoucherId = "GST"
                TypeComboBox.SelectedIndex = 1
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
            Case "Bill of Supply"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
                CurrentVoucherId = "Bill of Supply"
                TypeComboBox.SelectedIndex = 2
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
            Case Else
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
                CurrentVoucherId = "Non GST"
                TypeComboBox.SelectedIndex = 0
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
        End Select

        If My.Forms.DashboardForm.GstCessEnabled Then
            CessBox.Enabled = True
            CessBox.TabStop = True
        Else
            CessBox.Enabled = False
            CessBox.TabStop = False
        End If
        If My.Forms.DashboardForm.ItemTaxEditable Then
            ItemTaxBox.Enabled = True
            ItemTaxBox.TabStop = True
        Else
            ItemTaxBox.Enabled = False
            ItemTaxBox.TabStop = False
        End If
        ' Both branches focus StateComboBox; only the Enabled state of the type combo differs.
        If My.Forms.DashboardForm.AllowInvoiceTypeChange = False Then
            TypeComboBox.Enabled = False
            StateComboBox.Focus()
        Else
            TypeComboBox.Enabled = True
            StateComboBox.Focus()
        End If
        ' Customer type 1 selects the second bill-to entry. Anything else selects the first and
        ' prefills the client as "CASH".
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            BillToComboBox.SelectedIndex = 1
        Else
            BillToComboBox.SelectedIndex = 0
            ClientBox.Text = "CASH"
        End If
        If My.Forms.DashboardForm.AllowCustomerTypeChange = True Then
            BillToComboBox.Enabled = True
        Else
            BillToComboBox.Enabled = False
        End If
        ' Fills the lookup lists before the default selections below, which index into bound
        ' combos. TCS rates are bound only when tax display is on, matching TcsCombo's visibility.
        LoadProductLookup()
        BindStateNames()
        BindClients()
        BindUnits()
        BindEmployees()
        BindCessRates()
        BindIgstRates()
        If Defaults.ShowTax Then
            BindTcsRates()
        End If
        BindBanks()

        PaymentModeBox.SelectedIndex = 0
        PaymentModeBox2.SelectedIndex = 0
        ReferenceCombo.SelectedIndex = 0
        If My.Forms.DashboardForm.RewardPointsEnabled Then
            LoadRewardSettings()
        End If

        ' The state combo text is set from Defaults.SmtpHost only when that setting is non-empty.
        ' OnStateSelectionChanged is detached meanwhile so its logic does not run.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateSelectionChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateSelectionChanged
        End If
        ' DataTable.Columns.Add throws on a duplicate name, so these two definitions may run only
        ' once for each table instance. Keep ApplyInvoiceSettings to one call per form.
        DefineItemsTableColumns()
        DefineTaxRowsColumns()
        RunStartupCheck2()

        ' With auto-generation off, the grid shows only its designer columns, bound to _itemsTable
        ' fields by name.
        ItemsGridView.AutoGenerateColumns = False
        ItemsGridView.RowTemplate.MinimumHeight = 30
        ItemsGridView.RowTemplate.Height = 30
        ' Any search setting other than "Item Code" defaults to searching by item tag.
        If My.Forms.DashboardForm.DefaultItemSearchBy = "Item Code" Then
            TagTypeBox.SelectedItem = "Item Code"
        Else
            TagTypeBox.SelectedItem = "Item Tag"
        End If

        ApplyColumnLayout()
        UpdateButtonStates()
    End Sub
    ''' <summary>
    ''' Shown fires after Load once the window is visible. Focusing StateComboBox again here takes
    ''' effect even if the earlier Focus call during Load did not.
    ''' </summary>
    Private Sub InvoiceForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        _currency = Defaults.InvoiceTemplate
        LoadPrintSettings()
        StateComboBox.Focus()
    End Sub

    Private Sub DefineItemsTableColumns()
        ' Schema of the item rows. SalePrice, FinalSalePrice, MRP and NetPrice are Decimal, while
        ' quantities, totals, rates and tax amounts are stored as strings. Code reading those
        ' columns must convert them before doing arithmetic.
        _itemsTable.Columns.Add("Id", GetType(Integer))
        _itemsTable.Columns.Add("ItemId", GetType(Integer))
        _itemsTable.Columns.Add("ItemName", GetType(String))
        _itemsTable.Columns.Add("UoM", GetType(String))
        _itemsTable.Columns.Add("Qty", GetType(String))
        _itemsTable.Columns.Add("SalePrice", GetType(Decimal))
        _itemsTable.Columns.Add("TotalPrice", GetType(String))
        _itemsTable.Columns.Add("CgstRate", GetType(String))
        _itemsTable.Columns.Add("SgstRate", GetType(String))
        _itemsTable.Columns.Add("IgstRate", GetType(String))
        _itemsTable.Columns.Add("DiscountPercent", GetType(String))
        _itemsTable.Columns.Add("Description", GetType(String))
        _itemsTable.Columns.Add("ItemNameDescription", GetType(String))
        _itemsTable.Columns.Add("SerialNo", GetType(String))
        _itemsTable.Columns.Add("FinalSalePrice", GetType(Decimal))
        _itemsTable.Columns.Add("MRP", GetType(Decimal))
        _itemsTable.Columns.Add("ExpiryDate", GetType(String))
        _itemsTable.Columns.Add("CessRate", GetType(String))
        _itemsTable.Columns.Add("NetPrice", GetType(Decimal))
        _itemsTable.Columns.Add("UIUoM", GetType(String))
        _itemsTable.Columns.Add("UIQty", GetType(String))
        _itemsTable.Columns.Add("HSN", GetType(String))
        _itemsTable.Columns.Add("DiscountinAmt", GetType(String))
        _itemsTable.Columns.Add("TaxAmt", GetType(String))
        _itemsTable.Columns.Add("AmtAfterTax", GetType(String))
    End Sub

    Private Sub DefineTaxRowsColumns()
        ' One row per tax line, with its type, GST percent, display text and a Decimal amount.
        TaxRows.Columns.Add("Type", GetType(String))
        TaxRows.Columns.Add("GstPercent", GetType(String))
        TaxRows.Columns.Add("Text", GetType(String))
        TaxRows.Columns.Add("Amount", GetType(Decimal))
    End Sub
End Class
