' Records a single stock adjustment, a debit or credit of one product's quantity with an amount,
' and once it is saved lets the user attach serial, part, barcode or batch numbers to it. Load
' either starts a blank entry or, when the dashboard's DocumentNumber carries an adjustment id,
' fills the form through Editlodinformation. Product lookup by combo, typed name, suggestion list
' or product code runs through AutoFillItemInfo or AutoFillItembxInfo, which set unit, price,
' quantity and balance. btnSave writes StockAdjustments, ItemRegister and the Trackers counter in
' one transaction on the shared connection, then stores the new id in accountid; the serials tab
' refuses to work until that happens. The serial insert, the grid refresh and the delete all read
' accountid, accountType, accountProductID and accountTrackerID, so those fields must be set by a
' save or a load before the serial code runs.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class StockAdjustmentForm
    ''' <summary>
    ''' Read once when the form is built; the shared connection below and the separate connection in
    ''' RefreshSerialsGrid both use this string.
    ''' </summary>
    Private connStr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection shared by every database method in the form. Each method opens it and closes
    ''' it again on its normal path, so these open/close pairs must never nest: opening an already
    ''' open SqlCeConnection raises an exception.
    ''' </summary>
    Private conn As New SqlCeConnection(connStr)
    ''' <summary>
    ''' Empty means the form holds a new, unsaved adjustment; otherwise it is the StockAdjustments
    ''' Id. btnSave chooses INSERT or UPDATE from it, the serials tab rejects entry while it is
    ''' empty, and serial rows are stored and listed under it.
    ''' </summary>
    Private accountid As String = String.Empty
    ''' <summary>
    ''' Name, product Id and stock tracker number of the adjustment on screen. The tracker number is
    ''' copied into every StockSerials row so those rows tie back to this adjustment's ItemRegister
    ''' entry.
    ''' </summary>
    Private accountProductName As String = String.Empty
    Private accountProductID As String = String.Empty
    Private accountTrackerID As String = String.Empty
    ''' <summary>
    ''' Set after a new adjustment is inserted. The closing handler combines it with updatedsave to
    ''' pick the message it sends to the search form.
    ''' </summary>
    Private UPDATESTATUS As Boolean = False
    ''' <summary>
    ''' Set after an adjustment update and after any serial is added or deleted; read only by the
    ''' closing handler.
    ''' </summary>
    Private updatedsave As Boolean = False
    ''' <summary>
    ''' Id of the serial row last clicked in the grid, taken from cell 1 by the click handler and
    ''' used by the delete menu.
    ''' </summary>
    Dim editSerialID As String = String.Empty
    ''' <summary>
    ''' Set to True while the form is closing so that Leave handlers fired during close skip their
    ''' database lookups and prompts.
    ''' </summary>
    Dim bIsAppDataRead As Boolean = False
    Private DELETEDFOREVER As Boolean = False
    Private bCellEdit As Boolean = False
    ''' <summary>
    ''' Either "STOCK ADJUSTMENT DEBIT" or "STOCK ADJUSTMENT CREDIT". It is written into
    ''' StockSerials.AccountType and used as a filter by the grid query and by IsSerialAvailable, so
    ''' it must match the saved debit/credit choice before serials are added or listed.
    ''' </summary>
    Private accountType As String = String.Empty
    ''' <summary>
    ''' Second and third sale prices chosen in the price catalog dialog; an empty string is stored
    ''' as NULL when a serial is inserted.
    ''' </summary>
    Dim editSalePrice2 As String = String.Empty
    Dim editSalePrice3 As String = String.Empty
    ''' <summary>
    ''' Expiry the user chose for the serial being entered, kept as a date string and parsed with
    ''' CDate when it is saved or compared.
    ''' </summary>
    Dim editExpiryDate As String = String.Empty
    ''' <summary>
    ''' Batch quantity entered in the expiry dialog; empty means NULL in the StockSerials insert.
    ''' </summary>
    Dim editQty As String = String.Empty
    ''' <summary>
    ''' Expiry already recorded for the batch number now typed, filled by the serial text handler;
    ''' the serial save rejects a chosen expiry that differs from it.
    ''' </summary>
    Dim editExpDate As String = String.Empty
    ''' <summary>
    ''' Guards RefreshSerialsGrid so that its optional columns are added once per form instance.
    ''' </summary>
    Dim hasdgvproductItems As Boolean = False
    Private dtItems As DataTable = New DataTable
    ''' <summary>
    ''' Maps each product name as shown to its lower-case form, so that typed text can be matched
    ''' case-insensitively by substring without lowering every name on each keystroke.
    ''' </summary>
    Dim productNamesAutoCompleteCollection As Dictionary(Of String, String) = New Dictionary(Of String, String)()
    ''' <summary>
    ''' Set when the suggestion list is shown or given focus, so that the name box's Leave handler
    ''' does not collapse the list while focus is moving into it.
    ''' </summary>
    Dim bitemfill As Boolean = False
    ''' <summary>
    ''' True only when the item lookup returned at least one row; ProductNamePopulate filters
    ''' suggestions only when it is set.
    ''' </summary>
    Dim bcmbfirstfill As Boolean = False
    Dim editSerialNo As String = String.Empty

#Region "Form Interactions"

    ''' <summary>
    ''' get_Items runs before any text is placed in the item name box, because the TextChanged
    ''' handler reads the suggestion dictionary that get_Items fills. SuspendLayout and ResumeLayout
    ''' bracket all caption and visibility changes so the form lays out once.
    ''' </summary>
    Private Sub frmstockadjustment_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user whose rights include View on global_date_lock cannot change the adjustment date.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            AdjustmentDatePicker.Enabled = False
        End If

        Me.SuspendLayout()

        hide_image_permission()

        get_Items()

        ' With price categories the sale price box is narrowed to make room for the catalog image,
        ' which opens the dialog for the extra price levels.
        If My.Forms.DashboardForm.UsePriceCategory = True Then
            SalePriceTextBox.Width = 72
            CatalogImage.Visible = True
        End If

        ' The expiry button exists only when the unit column setting is on; the batch expiry and
        ' quantity checks in the serial save depend on values it sets.
        If Defaults.ShowUnitColumn = True Then
            ExpiryButton.Visible = True
            ExpiryButton.Text = "Set Expiry Date"
        End If

        ' The dashboard's DocumentNumber passes the adjustment id from the opener. Empty means a
        ' new entry. A non-empty value is cleared at once so a form opened later does not reload
        ' the same record.
        If My.Forms.DashboardForm.DocumentNumber = String.Empty Then

            ' New entries start with the serials tab disabled, because serials need a saved
            ' adjustment id.
            StockAdjustmentTakeoff()

            AdjustmentReasonComboBox.Text = "Stock Takeoff"

        Else
            accountid = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            Editlodinformation(accountid)
        End If
        DebitRadioButton.Focus()

        'change serial number captions
        Select Case Defaults.SerialLabel
            Case "Part No"
                SerialsTab.Text = "Part Numbers"
                SerialNoLabel.Text = "Part No."
                ExistingSerialsGroup.Text = "Existing Part Number(s)"
                AddSerialGroup.Text = "Add Part Number"
                SerialNumberColumn.HeaderText = "Part Number"
            Case "Barcode"
                SerialsTab.Text = "Barcode"
                SerialNoLabel.Text = "Barcode"
                ExistingSerialsGroup.Text = "Existing Barcode(s)"
                AddSerialGroup.Text = "Add Barcode"
                SerialNumberColumn.HeaderText = "Barcode"
            Case "Batch No"
                SerialsTab.Text = "Batch Numbers"
                SerialNoLabel.Text = "Batch No."
                ExistingSerialsGroup.Text = "Existing Batch Number(s)"
                AddSerialGroup.Text = "Add Batch Number"
                SerialNumberColumn.HeaderText = "Batch Number"
            Case Else
                SerialsTab.Text = "Serial Numbers"
                SerialNoLabel.Text = "Serial No."
                ExistingSerialsGroup.Text = "Existing Serial Number(s)"
                AddSerialGroup.Text = "Add Serial Number"
                SerialNumberColumn.HeaderText = "Serial Number"
        End Select

        ' IMEI inputs appear only for the exact "Serial No" label with IMEI tracking on, which is
        ' the same condition RefreshSerialsGrid uses to add the IMEI columns.
        If Defaults.SerialLabel = "Serial No" AndAlso My.Forms.DashboardForm.ImeiTrackingEnabled Then
            Imei1Label.Visible = True
            Imei2Label.Visible = True
            Imei1TextBox.Visible = True
            Imei2TextBox.Visible = True
        End If

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Puts the configured currency symbol on all five amount and price labels.
    ''' </summary>
    Private Sub hide_image_permission()
        AmountCurrencyLabel.Text = Defaults.CurrencySymbol
        ItemPriceCurrencyLabel.Text = Defaults.CurrencySymbol
        MinSalePriceCurrencyLabel.Text = Defaults.CurrencySymbol
        SalePriceCurrencyLabel.Text = Defaults.CurrencySymbol
        MrpCurrencyLabel.Text = Defaults.CurrencySymbol
    End Sub


    ''' <summary>
    ''' Disables the serials tab; used for a new entry and after a reset.
    ''' </summary>
    Private Sub StockAdjustmentTakeoff()
        SerialsTab.Enabled = False
    End Sub
    ''' <summary>
    ''' Re-enables the serials tab once a new adjustment has been saved and has an id.
    ''' </summary>
    Private Sub StockAdjustmentTakeonone()
        SerialsTab.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads one adjustment by its Id, joined to ProductMaster for name and unit, into the form's
    ''' fields and state. Every column is checked for DBNull first, so a NULL leaves that control as
    ''' it was.
    ''' </summary>
    Private Sub Editlodinformation(ByVal proID As String)


        conn.Open()

        Dim query1 As String = "Select S.TranDate, S.AdjustType, S.AdjustReason, S.ProductId, S.Qty, S.Amount, S.Remarks, P.ProductName, P.UoM, S.StockTrackerId" &
                               " from StockAdjustments S, ProductMaster P where S.Id = @Id and S.ProductId = P.Id"
        Dim cmd As New SqlCeCommand(query1, conn)
        cmd.Parameters.AddWithValue("@Id", proID)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()


        If reader.Read() = True Then

            If Not reader("TranDate") Is DBNull.Value Then
                AdjustmentDatePicker.Value = reader("TranDate")
            End If

            ' Any stored type other than "DEBIT" counts as a credit. A NULL type unchecks the
            ' debit button but still sets accountType to debit, so serial rows are read and
            ' written under the debit type.
            If Not reader("AdjustType") Is DBNull.Value Then
                If reader("AdjustType").ToString = "DEBIT" Then
                    DebitRadioButton.Checked = True
                    accountType = "STOCK ADJUSTMENT DEBIT"
                Else
                    CreditRadioButton.Checked = True
                    accountType = "STOCK ADJUSTMENT CREDIT"
                End If
            Else
                DebitRadioButton.Checked = False
                accountType = "STOCK ADJUSTMENT DEBIT"
            End If


            If Not reader("AdjustReason") Is DBNull.Value Then
                AdjustmentReasonComboBox.Text = reader("AdjustReason").ToString
            End If

            If Not reader("ProductId") Is DBNull.Value Then
                accountProductID = reader("ProductId").ToString
            End If

            If Not reader("ProductName") Is DBNull.Value Then
                ' The TextChanged handler is detached while the loaded name is set, so loading a
                ' record does not pop up the suggestion list; it is attached again straight after.
                RemoveHandler ItemNameTextBox.TextChanged, AddressOf ProductNamePopulate
                ItemNameTextBox.Text = reader("ProductName").ToString

                AddHandler ItemNameTextBox.TextChanged, AddressOf ProductNamePopulate
                accountProductName = reader("ProductName").ToString
            End If

            If Not reader("Qty") Is DBNull.Value Then
                ' Val reads the leading number of the stored text and FormatAmount formats it for
                ' display.
                QuantityTextBox.Text = AppUtilities.FormatAmount(Val(reader("Qty").ToString))
            End If

            If Not reader("Amount") Is DBNull.Value Then
                AmountTextBox.Text = AppUtilities.FormatAmount(Val(reader("Amount").ToString))
            End If

            ' Unit price is derived as amount divided by quantity, rounded to two places: amount
            ' 250 and quantity 3 give 83.33. A zero in either box gives "0", so there is never a
            ' division by zero.
            If Val(Trim(AmountTextBox.Text)) = 0 Or Val(Trim(QuantityTextBox.Text)) = 0 Then
                UnitPriceTextBox.Text = "0"
            Else
                UnitPriceTextBox.Text = Math.Round(Val(Trim(AmountTextBox.Text)) / Val(Trim(QuantityTextBox.Text)), 2)
            End If

            If Not reader("UoM") Is DBNull.Value Then
                UnitLabel.Text = reader("UoM").ToString
            End If

            If Not reader("Remarks") Is DBNull.Value Then
                RemarksTextBox.Text = reader("Remarks").ToString
            End If

            ' The stored tracker number is kept so that serials added while editing carry the same
            ' StockTrackerId as the original record.
            If Not reader("StockTrackerId") Is DBNull.Value Then
                accountTrackerID = reader("StockTrackerId").ToString
            End If

            Me.Text = accountProductName & " - " & "Stock Adjustment"
        End If

        ' In edit mode the product combo and code box are disabled, so the product of a loaded
        ' adjustment cannot be changed through them.
        ProductNameComboBox.Enabled = False
        ItemCodeTextBox.Enabled = False

        reader.Close()
        conn.Close()


        ' The balance is fetched only after the reader and connection are closed.
        BalancePanel.Visible = True
        BalanceLabel.Text = "Stock Balance : " + AppUtilities.FormatAmount(BillingData.GetItemStockBalance(accountProductID))
    End Sub

    ''' <summary>
    ''' Typing in the combo clears quantity and unit so they never describe a product chosen
    ''' earlier.
    ''' </summary>
    Private Sub cmbproductname_TextUpdate(sender As Object, e As EventArgs) Handles ProductNameComboBox.TextUpdate
        If ProductNameComboBox.Text = "" Then Exit Sub
        QuantityTextBox.Text = ""
        UnitLabel.Text = ""

        If ProductNameComboBox.SelectedValue Is Nothing OrElse String.IsNullOrEmpty(ProductNameComboBox.SelectedValue.ToString) Then
            If ProductNameComboBox.SelectedIndex <> -1 Then
                AutoFillItembxInfo(ProductNameComboBox.SelectedValue.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the product combo. A known name fills the item fields. An unknown
    ''' name asks whether to create the product; with the Add right, ProductEntryForm opens, with
    ''' the name passed through the dashboard's DocumentNumber and DocumentType "Product". The
    ''' product form reports success by setting DocumentType to "Product Added" and DocumentNumber
    ''' to the final name.
    ''' </summary>
    Private Sub cmbproductname_Leave(sender As Object, e As EventArgs) Handles ProductNameComboBox.Leave

        ' Skipped during close, when a Leave event can still fire.
        If bIsAppDataRead = True Then Exit Sub

        If Not Trim(ProductNameComboBox.Text) = "" Then
            ProductNameComboBox.Text = AppUtilities.ToTitleCase(Trim(ProductNameComboBox.Text))
            'check product exist in db
            If DatabaseChecks.ProductNameExists(Trim(ProductNameComboBox.Text)) = True Then
                AutoFillItemInfo(Trim(ProductNameComboBox.Text))
            Else
                If MessageBox.Show(String.Format("You entered a new item name '{0}' which does not exist in database. Do you like to add new item?", Trim(ProductNameComboBox.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    ProductNameComboBox.Text = ""
                    ProductNameComboBox.Focus()
                Else
                    If UserRights.IsAllowed("stock_adjustment", "Add") = True Then
                        My.Forms.DashboardForm.DocumentType = "Product"
                        My.Forms.DashboardForm.DocumentNumber = Trim(ProductNameComboBox.Text)
                        Dim productForm As New ProductEntryForm
                        productForm.ShowDialog()


                        If My.Forms.DashboardForm.DocumentType = "Product Added" Then
                            ProductNameComboBox.Text = My.Forms.DashboardForm.DocumentNumber
                            My.Forms.DashboardForm.DocumentNumber = String.Empty
                            My.Forms.DashboardForm.DocumentType = String.Empty
                        End If

                        If My.Forms.DashboardForm.DocumentType = "Product Added" Then
                            ProductNameComboBox.Text = My.Forms.DashboardForm.DocumentNumber
                            My.Forms.DashboardForm.DocumentNumber = String.Empty
                            My.Forms.DashboardForm.DocumentType = String.Empty
                        End If

                        ' The product is checked again after the dialog; if it still does not
                        ' exist because the user cancelled, the combo is cleared and refocused.
                        If DatabaseChecks.ProductNameExists(Trim(ProductNameComboBox.Text)) = True Then
                            Dim uname As String = Trim(ProductNameComboBox.Text)
                            ProductNameComboBox.Text = uname
                            AutoFillItemInfo(Trim(ProductNameComboBox.Text))
                        Else
                            ProductNameComboBox.Text = ""
                            ProductNameComboBox.Focus()
                        End If
                    Else
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProductNameComboBox.Text = ""
                        ProductNameComboBox.Focus()
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' SelectedValue holds the product Id, so a list selection fills the item fields by Id instead
    ''' of by name.
    ''' </summary>
    Private Sub cmbproductname_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProductNameComboBox.SelectedIndexChanged
        If ProductNameComboBox.Text = "" Then Exit Sub

        QuantityTextBox.Text = ""
        UnitLabel.Text = ""

        If ProductNameComboBox.SelectedIndex <> -1 Then
            AutoFillItembxInfo(ProductNameComboBox.SelectedValue.ToString)
        End If

    End Sub

    ''' <summary>
    ''' Looks up a non-deleted product by Id, even though the parameter is called pname. It sets
    ''' accountProductID, the unit and the purchase price, then defaults quantity to 1 and amount to
    ''' quantity times price; a purchase price of 40 gives amount 40.
    ''' </summary>
    Private Sub AutoFillItembxInfo(pname As String)

        conn.Open()
        Dim query12 As String = "select UoM, Id, PurchasePrice from ProductMaster where Id = @Id and Deleted = 0"
        Dim cmd As New SqlCeCommand(query12, conn)
        cmd.Parameters.AddWithValue("Id", pname)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()

        ' If no row matches, accountProductID keeps its earlier value, and quantity and amount are
        ' still recomputed from the price already in the box.
        If reader.Read() = True Then

            If Not reader("Id") Is DBNull.Value Then
                accountProductID = reader("Id").ToString
            End If

            If Not reader("UoM") Is DBNull.Value Then
                UnitLabel.Text = reader("UoM").ToString
            Else
                UnitLabel.Text = ""
            End If

            If Not reader("PurchasePrice") Is DBNull.Value Then
                UnitPriceTextBox.Text = reader("PurchasePrice").ToString
            Else
                UnitPriceTextBox.Text = ""
            End If

        End If

        reader.Close()
        conn.Close()

        QuantityTextBox.Text = "1"
        AmountTextBox.Text = Math.Round(Val(Trim(QuantityTextBox.Text)) * Val(Trim(UnitPriceTextBox.Text)), 2)

        BalanceLabel.Text = "Stock Balance : " + AppUtilities.FormatAmount(BillingData.GetItemStockBalance(accountProductID))

    End Sub

    ''' <summary>
    ''' Same fill as AutoFillItembxInfo, but it looks the product up by exact ProductName and also
    ''' shows the balance panel. Only the first row read is used if names repeat.
    ''' </summary>
    Private Sub AutoFillItemInfo(pname As String)
        conn.Open()
        Dim query12 As String = "select Id, UoM, PurchasePrice from ProductMaster where ProductName = @Name and Deleted = 0"
        Dim cmd As New SqlCeCommand(query12, conn)
        cmd.Parameters.AddWithValue("Name", pname)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()

        If reader.Read() = True Then

            If Not reader("Id") Is DBNull.Value Then
                accountProductID = reader("Id").ToString
            End If

            If Not reader("UoM") Is DBNull.Value Then
                UnitLabel.Text = reader("UoM").ToString
            Else
                UnitLabel.Text = ""
            End If

            If Not reader("PurchasePrice") Is DBNull.Value Then
                UnitPriceTextBox.Text = reader("PurchasePrice").ToString
            Else
                UnitPriceTextBox.Text = ""
            End If

        End If

        reader.Close()
        conn.Close()

        ' Quantity resets to 1 on every product change. Amount is recomputed here because the
        ' TextChanged handlers only recalculate while the user has focus in a box.
        QuantityTextBox.Text = "1"
        AmountTextBox.Text = Math.Round(Val(Trim(QuantityTextBox.Text)) * Val(Trim(UnitPriceTextBox.Text)), 2)
        BalancePanel.Visible = True
        BalanceLabel.Text = "Stock Balance : " + AppUtilities.FormatAmount(BillingData.GetItemStockBalance(accountProductID))
    End Sub

    ''' <summary>
    ''' Save keeps the record on screen; Save and New below clears the form afterwards.
    ''' </summary>
    Private Sub savebtn_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        btnSave("Save")
    End Sub

    Private Sub savenewbin_Click(sender As Object, e As EventArgs) Handles SaveNewButton.Click
        btnSave("SaveNew")
    End Sub

    ''' <summary>
    ''' Saves the adjustment as an insert or an update, depending on accountid. It checks rights,
    ''' required fields, confirmation, product and amount first. It then writes StockAdjustments,
    ''' then ItemRegister, then the Trackers counter for a new record, or serial account types for
    ''' an edit, all in one transaction. On failure at any step the transaction is rolled back, the
    ''' connection is closed and the first 250 characters of the error are logged.
    ''' </summary>
    Private Sub btnSave(buttonName As String)

        ' A new record needs the Add right; an existing one needs Update.
        If accountid = String.Empty Then
            'create access
            If UserRights.IsAllowed("stock_adjustment", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            'edit access
            If UserRights.IsAllowed("stock_adjustment", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' Each error icon shows the state of its own field, so the user sees every missing field
        ' at once, not just the first.
        If Trim(ItemNameTextBox.Text) = "" OrElse Trim(QuantityTextBox.Text) = "" OrElse Trim(AmountTextBox.Text) = "" Then

            If Trim(ItemNameTextBox.Text) = "" Then
                ProductErrorIcon.Visible = True
            Else
                ProductErrorIcon.Visible = False
            End If

            If Trim(QuantityTextBox.Text) = "" Then
                QuantityErrorIcon.Visible = True
            Else
                QuantityErrorIcon.Visible = False
            End If

            If Trim(AmountTextBox.Text) = "" Then
                AmountErrorIcon.Visible = True
            Else
                AmountErrorIcon.Visible = False
            End If

            ' The message box appears only with confirmations on; otherwise the icons alone signal
            ' the problem.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            Exit Sub
        Else

            ProductErrorIcon.Visible = False
            QuantityErrorIcon.Visible = False
            AmountErrorIcon.Visible = False

            If accountid = String.Empty Then

                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show(String.Format("Are you sure to save stock adjustment for '{0}'?", Trim(ItemNameTextBox.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                        Exit Sub
                    End If
                End If
            Else

                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show(String.Format("Are you sure to update stock adjustment for '{0}'?", Trim(ItemNameTextBox.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                        Exit Sub
                    End If
                End If

            End If

            Dim adjustType As String = String.Empty
            Dim adjustReason = Trim(AdjustmentReasonComboBox.Text)
            ' The product Id is resolved again from the name text, not taken from
            ' accountProductID, so the saved product is whatever name is in the box; no match
            ' gives Nothing and stops the save.
            Dim prodNameCode = BillingData.GetProductIdByName(Trim(ItemNameTextBox.Text))
            Dim quantity = Trim(QuantityTextBox.Text)
            ' CDec parses the amount text, which the check above has already required to be
            ' non-empty.
            Dim amount As Decimal = CDec(AmountTextBox.Text)
            Dim remarks = Trim(RemarksTextBox.Text)
            Dim adjId As Integer
            Dim stocktrackenumber As String = String.Empty
            Dim ID As String = String.Empty

            If prodNameCode = Nothing Then
                MessageBox.Show("Invalid Product Name!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If DebitRadioButton.Checked = True Then
                adjustType = "DEBIT"
            Else
                adjustType = "CREDIT"
            End If

            ' Negative amounts are refused; zero is allowed.
            If amount < 0 Then
                AmountErrorIcon.Visible = True
                AmountTextBox.Focus()
                MessageBox.Show("Enter Valid Amount!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            AmountErrorIcon.Visible = False

            Dim query9 As String = String.Empty

            conn.Open()

            ' Every command below sets this transaction, so the adjustment, ledger row and counter
            ' update are committed or rolled back together.
            Dim trns As SqlCeTransaction = conn.BeginTransaction

            ' The next tracker number is the current Trackers.StockTrackId plus one, or 1 when the
            ' value is NULL or the table has no row: a stored 41 gives 42. It is read inside the
            ' same transaction that later writes it back.
            If accountid = String.Empty Then

                Using command As SqlCeCommand = New SqlCeCommand()
                    command.Transaction = trns
                    command.Connection = conn
                    command.CommandType = CommandType.Text
                    command.CommandText = "Select StockTrackId from Trackers"
                    Using reader As SqlCeDataReader = command.ExecuteReader()
                        If (reader.Read()) Then
                            If Not reader("StockTrackId") Is DBNull.Value Then
                                stocktrackenumber = CInt(reader("StockTrackId")) + 1
                            Else
                                stocktrackenumber = "1"
                            End If
                        Else
                            stocktrackenumber = "1"
                        End If
                    End Using
                End Using
            End If

            ' The UPDATE leaves StockTrackerId, CreatedBy and CreatedOn unchanged and reuses the
            ' @CreatedBy and @CreatedOn values for the UpdatedBy and UpdatedOn columns.
            If accountid = String.Empty Then
                query9 = query9 & "INSERT INTO StockAdjustments (TranDate, AdjustType, AdjustReason, ProductId, Qty, Amount, Remarks, StockTrackerId, CreatedBy, CreatedOn) "
                query9 = query9 & "VALUES (@TranDate, @AdjustType, @AdjustReason, @ProductId, @Qty, @Amount, @Remarks, @StockTrackerId, @CreatedBy, @CreatedOn)"
            Else
                query9 = query9 & "Update StockAdjustments set TranDate = @TranDate, AdjustType = @AdjustType, AdjustReason = @AdjustReason, ProductId = @ProductId, Qty = @Qty, Amount = @Amount, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
            End If

            Using command As SqlCeCommand = New SqlCeCommand()
                command.Transaction = trns
                command.Connection = conn
                command.CommandType = CommandType.Text
                command.CommandText = query9
                ' One parameter set serves both statements, so @Id is added even when the INSERT
                ' text does not use it.
                command.Parameters.AddWithValue("@Id", accountid)
                ' Only the date part of the picker is stored.
                command.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = AdjustmentDatePicker.Value.Date
                command.Parameters.AddWithValue("@AdjustType", adjustType)
                command.Parameters.AddWithValue("@AdjustReason", adjustReason)
                command.Parameters.AddWithValue("@ProductId", prodNameCode)
                command.Parameters.AddWithValue("@Qty", quantity)
                command.Parameters.AddWithValue("@Amount", amount)
                command.Parameters.AddWithValue("@Remarks", remarks)
                command.Parameters.AddWithValue("@StockTrackerId", stocktrackenumber)
                command.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                command.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    command.ExecuteNonQuery()

                    ' After an insert, @@IDENTITY on the same connection and transaction returns
                    ' the new StockAdjustments Id. After an update, the stored tracker number is
                    ' read back, so the ItemRegister and StockSerials updates below target the
                    ' record's own tracker.
                    If accountid = String.Empty Then
                        command.CommandText = "Select @@IDENTITY"
                        adjId = Convert.ToInt32(command.ExecuteScalar())
                        ID = adjId.ToString()
                    Else
                        ' accountid is converted to Integer here; it holds the numeric Id loaded
                        ' or saved earlier.
                        adjId = accountid
                        command.CommandText = "Select StockTrackerId from StockAdjustments where Id = @Id"
                        stocktrackenumber = Convert.ToString(command.ExecuteScalar())
                    End If

                Catch ex As Exception
                    Try
                        trns.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Stock Adj Save 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If conn.State = ConnectionState.Open Then conn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Stock Adj Save 1")
                    Exit Sub
                End Try
            End Using

            ' Ledger description embeds the reason: reason "Damaged" gives "Stock Adjustment
            ' (Damaged)".
            Dim Desc As String = "Stock Adjustment (" + adjustReason + ")"

            Dim query121 As String = String.Empty

            ' On edit the ledger row is found by tracker number, type and TranId. Its TranDate is
            ' not in the SET list, so a changed adjustment date does not reach ItemRegister.
            If accountid = String.Empty Then
                query121 = query121 & "INSERT INTO ItemRegister (Type, TranId, TranDate, ItemId, Description, DrQty, CrQty, StockTrackerId, CreatedBy, CreatedOn) "
                query121 = query121 & "VALUES (@Type, @TranId, @TranDate, @ItemId, @Description, @DrQty, @CrQty, @StockTrackerId, @CreatedBy, @CreatedOn)"
            Else
                query121 = query121 & "UPDATE ItemRegister SET ItemId = @ItemId, Description = @Description, CrQty = @CrQty, DrQty = @DrQty, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE StockTrackerId = @StockTrackerId and Type = @Type and TranId = @TranId"
            End If

            Using command As SqlCeCommand = New SqlCeCommand()
                command.Transaction = trns
                command.Connection = conn
                command.CommandType = CommandType.Text
                command.CommandText = query121
                command.Parameters.AddWithValue("@Type", "STOCK ADJUSTMENT")
                command.Parameters.AddWithValue("@TranId", adjId)
                command.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = AdjustmentDatePicker.Value.Date
                command.Parameters.AddWithValue("@ItemId", prodNameCode)
                command.Parameters.AddWithValue("@Description", Desc)

                ' A debit puts the quantity in DrQty and a credit in CrQty, with the other column
                ' NULL; switching the type on edit moves the quantity across.
                If adjustType = "DEBIT" Then
                    command.Parameters.AddWithValue("@DrQty", quantity)
                    command.Parameters.AddWithValue("@CrQty", DBNull.Value)
                Else
                    command.Parameters.AddWithValue("@CrQty", quantity)
                    command.Parameters.AddWithValue("@DrQty", DBNull.Value)
                End If

                command.Parameters.AddWithValue("@StockTrackerId", stocktrackenumber)
                command.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                command.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trns.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Stock Adj Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If conn.State = ConnectionState.Open Then conn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Stock Adj Save 2")
                    Exit Sub
                End Try
            End Using

            Dim query12 = String.Empty

            ' Only a new adjustment advances the counter. Because this runs in the same
            ' transaction, a failure earlier or here leaves the counter unchanged.
            If accountid = String.Empty Then
                'create if new trackid
                query12 = query12 & "Update Trackers SET StockTrackId = @StockTrackId"

                Using command As SqlCeCommand = New SqlCeCommand()
                    command.Transaction = trns
                    command.Connection = conn
                    command.CommandType = CommandType.Text
                    command.CommandText = query12
                    command.Parameters.AddWithValue("@StockTrackId", stocktrackenumber)
                    Try
                        command.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trns.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Stock Adj Save 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If conn.State = ConnectionState.Open Then conn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Stock Adj Save 3")
                        Exit Sub
                    End Try
                End Using
            End If

            Dim acctype As String = String.Empty

            If DebitRadioButton.Checked = True Then
                acctype = "STOCK ADJUSTMENT DEBIT"
            Else
                acctype = "STOCK ADJUSTMENT CREDIT"
            End If

            query12 = String.Empty

            ' On edit, existing serial rows take the current debit or credit type. Without this, a
            ' type switch would hide them from the grid and the availability check, which both
            ' filter by AccountType.
            If accountid <> String.Empty Then
                query12 = query12 & "Update StockSerials SET AccountType = @AccountType WHERE StockTrackerId = @StockTrackerId"

                Using command As SqlCeCommand = New SqlCeCommand()
                    command.Transaction = trns
                    command.Connection = conn
                    command.CommandType = CommandType.Text
                    command.CommandText = query12
                    command.Parameters.AddWithValue("@StockTrackerId", stocktrackenumber)
                    command.Parameters.AddWithValue("@AccountType", acctype)
                    Try
                        command.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trns.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Stock Adj Save 4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If conn.State = ConnectionState.Open Then conn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Stock Adj Save 4")
                        Exit Sub
                    End Try
                End Using

            End If

            ' Immediate commit mode flushes the changes to the database file before returning.
            trns.Commit(CommitMode.Immediate)

            If conn.State = ConnectionState.Open Then conn.Close()

            ' accountType is refreshed after commit, so later serial inserts and grid queries use
            ' the type just saved.
            If DebitRadioButton.Checked = True Then
                accountType = "STOCK ADJUSTMENT DEBIT"
            Else
                accountType = "STOCK ADJUSTMENT CREDIT"
            End If

            ' A first save stores the new id, product and tracker in form state, marks
            ' UPDATESTATUS and opens the serials tab, so the form now behaves as an edit of that
            ' record.
            If accountid = String.Empty Then

                accountProductID = prodNameCode
                accountProductName = Trim(ItemNameTextBox.Text)
                accountid = ID
                accountTrackerID = stocktrackenumber
                UPDATESTATUS = True
                StockAdjustmentTakeonone()
                Me.Text = Trim(ItemNameTextBox.Text) & " - Stock Adjustment"
                BalanceLabel.Text = "Stock Balance : " & BillingData.GetItemStockBalance(accountProductID)

                MessageBox.Show(String.Format("'{0}' Stock Adjustment Saved Successfully", accountProductName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DatabaseLogging.LogEvent(String.Format("'{0}' stock adjustment saved successfully", accountProductName), "User", "Stock Adjustment Save")
            Else
                updatedsave = True
                BalanceLabel.Text = "Stock Balance : " & BillingData.GetItemStockBalance(accountProductID)
                MessageBox.Show(String.Format("'{0}' Stock Adjustment Updated Successfully", accountProductName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DatabaseLogging.LogEvent(String.Format("'{0}' stock adjustment updated successfully", accountProductName), "User", "Stock Adjustment Save")
            End If

            ' Save and New resets the form only after a successful save; every failure path exits
            ' before this point.
            If buttonName = "SaveNew" Then
                btcanceladj()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns the form to a blank new entry. Clearing accountid and accountTrackerID makes the
    ''' next save an INSERT with a fresh tracker number, and the serials tab is disabled again. The
    ''' product code box is re-enabled, but the product combo is left as it is.
    ''' </summary>
    Private Sub btcanceladj()

        Me.Text = "Unsaved Stock Adjustment"
        ItemCodeTextBox.Enabled = True
        BalancePanel.Visible = False
        BalanceLabel.Text = "Current Stock Balance : 0"
        AdjustmentDatePicker.Value = Now.Date
        DebitRadioButton.Focus()
        AdjustmentReasonComboBox.Text = ""
        ItemNameTextBox.Text = ""
        ItemCodeTextBox.Text = ""
        QuantityTextBox.Text = ""
        AmountTextBox.Text = ""
        RemarksTextBox.Text = ""
        AdjustmentDatePicker.Focus()

        accountid = String.Empty
        StockAdjustmentTakeoff()
        AdjustmentReasonComboBox.Text = "Stock Takeoff"
        UnitPriceTextBox.Text = ""
        UnitLabel.Visible = False
        MrpTextBox.Text = ""
        SalePriceTextBox.Text = ""
        MinSalePriceTextBox.Text = ""
        SerialNoTextBox.Text = ""

        Imei1TextBox.Text = ""
        Imei2TextBox.Text = ""

        accountProductName = String.Empty
        accountProductID = String.Empty
        accountTrackerID = String.Empty
        UPDATESTATUS = False
        updatedsave = False

        ' The expiry button is hidden again after a reset when the unit column is on.
        If Defaults.ShowUnitColumn = True Then
            ExpiryButton.Visible = False
        End If


    End Sub

#End Region

#Region "Add Serail Numbers"


    ''' <summary>
    ''' Runs whenever the serials tab gains focus. The grid is refreshed first, which for an unsaved
    ''' entry queries with an empty account id, and then the user is sent back to the main tab.
    ''' </summary>
    Private Sub opentabserial(sender As Object, e As EventArgs) Handles SerialsTab.Enter

        RefreshSerialsGrid()


        SerialNoTextBox.Focus()

        If accountid = String.Empty Then
            MessageBox.Show("Oops!! You need to first save adjustment before adding " + SerialsTab.Text.ToLower + ".", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            MainTabControl.SelectTab("TabPage1")
        End If
    End Sub

    ''' <summary>
    ''' Adds one serial, part, barcode or batch number to the saved adjustment. In admin mode the
    ''' inventory.identifiers role is required as well as the Add right. The insert carries the
    ''' adjustment's account type, id, product and tracker number together with any prices, expiry,
    ''' quantity and IMEI values entered.
    ''' </summary>
    Private Sub SearchSerailNo_Click(sender As Object, e As EventArgs) Handles SerialSaveButton.Click

        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("inventory.identifiers") = False Then
                MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        'check create access
        If UserRights.IsAllowed("stock_adjustment", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Trim(SerialNoTextBox.Text) = "" Then

            If Trim(SerialNoTextBox.Text) = "" Then
                SerialNoErrorIcon.Visible = True
            Else
                SerialNoErrorIcon.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            Exit Sub
        End If

        SerialNoErrorIcon.Visible = False

        ' Serials are stored in upper case, so "ab12" and "AB12" count as the same number in the
        ' availability check.
        Dim accseriaNumber As String = Trim(SerialNoTextBox.Text).ToUpper
        Dim salePrice = Trim(SalePriceTextBox.Text)
        Dim minSalePrice = Trim(MinSalePriceTextBox.Text)
        Dim mrp = Trim(MrpTextBox.Text)
        Dim imei1 = Trim(Imei1TextBox.Text).ToUpper
        Dim imei2 = Trim(Imei2TextBox.Text).ToUpper

        ' IsSerialAvailable is asked with product, number and account type; False means the number
        ' is already taken and nothing is inserted.
        Dim sVal = DatabaseChecks.IsSerialAvailable(accountProductID, accseriaNumber, accountType)
        If sVal = False Then
            MessageBox.Show("Number Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A batch whose expiry is already recorded, held in editExpDate, may not be saved with a
        ' different expiry.
        If editExpiryDate <> String.Empty And editExpDate <> String.Empty Then
            If CDate(editExpiryDate) <> CDate(editExpDate) Then
                MessageBox.Show("Selected expiry date is different from previously entered date '" & Format(CDate(editExpDate), "dd-MMM-yyyy") & "' for this batch number!! Please correct the issue.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' An expiry without a quantity is refused; the batch quantity must be given in the expiry
        ' dialog too.
        If editExpiryDate <> String.Empty And editQty = String.Empty Then
            MessageBox.Show("Please enter quantity of this batch number first!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim SerialSaveMessage As String = String.Empty

        ' The confirmation wording follows the serial label; for batches with the unit column on,
        ' it warns when expiry or quantity is missing.
        Select Case Defaults.SerialLabel
            Case "Part No"
                SerialSaveMessage = String.Format("Are you sure to save Part No. '{0}' of '{1}'?", accseriaNumber, accountProductName)
            Case "Barcode"
                SerialSaveMessage = String.Format("Are you sure to save Serial No. '{0}' of '{1}'?", accseriaNumber, accountProductName)
            Case "Batch No"
                If Defaults.ShowUnitColumn = True Then
                    If editExpiryDate = String.Empty OrElse editQty = String.Empty Then
                        SerialSaveMessage = String.Format("Are you sure to save Batch No. '{0}' of '{1}' without entering its expiry date?", accseriaNumber, accountProductName)
                    Else
                        SerialSaveMessage = String.Format("Are you sure to save Batch No. '{0}' of '{1}'?", accseriaNumber, accountProductName)
                    End If
                Else
                    SerialSaveMessage = String.Format("Are you sure to save Batch No. '{0}' of '{1}'?", accseriaNumber, accountProductName)
                End If
            Case Else
                SerialSaveMessage = String.Format("Are you sure to save Serial No. '{0}' of '{1}'?", accseriaNumber, accountProductName)
        End Select

        If My.Forms.DashboardForm.ConfirmActions = True Then
            If MessageBox.Show(SerialSaveMessage, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                SerialNoTextBox.Focus()
                Exit Sub
            End If
        End If

        conn.Open()

        'insert into serials db updated trnsc
        Dim trns As SqlCeTransaction = conn.BeginTransaction

        Dim query9 As String = String.Empty

        query9 = query9 & "INSERT INTO StockSerials (AccountType, AccountId, ProductId, SerialNo, StockTrackerId, MinSalePrice, SalePrice, SalePrice2, SalePrice3, ExpiryDate, MRP, Qty, IMEI1, IMEI2, CreatedBy, CreatedOn)"
        query9 = query9 & " VALUES (@AccountType, @AccountId, @ProductId, @SerialNo, @StockTrackerId, @MinSalePrice, @SalePrice, @SalePrice2, @SalePrice3, @ExpiryDate, @MRP, @Qty, @IMEI1, @IMEI2, @CreatedBy, @CreatedOn)"

        Using command As SqlCeCommand = New SqlCeCommand()
            command.Transaction = trns
            command.Connection = conn
            command.CommandType = CommandType.Text
            command.CommandText = query9
            command.Parameters.AddWithValue("@AccountType", accountType)
            command.Parameters.AddWithValue("@AccountId", accountid)
            command.Parameters.AddWithValue("@ProductId", accountProductID)
            command.Parameters.AddWithValue("@SerialNo", accseriaNumber)

            ' Each optional value that is empty becomes NULL instead of an empty string.
            If salePrice = "" Then
                command.Parameters.AddWithValue("@SalePrice", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@SalePrice", salePrice)
            End If

            If editSalePrice2 = "" Then
                command.Parameters.AddWithValue("@SalePrice2", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@SalePrice2", editSalePrice2)
            End If

            If editSalePrice3 = "" Then
                command.Parameters.AddWithValue("@SalePrice3", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@SalePrice3", editSalePrice3)
            End If

            If minSalePrice = "" Then
                command.Parameters.AddWithValue("@MinSalePrice", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@MinSalePrice", minSalePrice)
            End If

            If mrp = "" Then
                command.Parameters.AddWithValue("@MRP", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@MRP", mrp)
            End If

            If editExpiryDate = String.Empty Then
                command.Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
            Else
                ' The expiry string is parsed with CDate, which uses the current culture, the same
                ' way it was formatted when set.
                command.Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(editExpiryDate)
            End If


            If editQty = String.Empty Then
                command.Parameters.AddWithValue("@Qty", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@Qty", editQty)
            End If

            If imei1 = String.Empty Then
                command.Parameters.AddWithValue("@IMEI1", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@IMEI1", imei1)
            End If

            If imei2 = String.Empty Then
                command.Parameters.AddWithValue("@IMEI2", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@IMEI2", imei2)
            End If
            ' accountTrackerID links the serial to the adjustment's ItemRegister entry; it is set
            ' by a load or a first save.
            command.Parameters.AddWithValue("@StockTrackerId", accountTrackerID)
            command.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
            command.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trns.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Stock Adj Serial Save RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If conn.State = ConnectionState.Open Then conn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Stock Adj Serial Save")
                Exit Sub
            End Try

        End Using

        trns.Commit(CommitMode.Immediate)

        If conn.State = ConnectionState.Open Then conn.Close()

        ' The grid is reloaded from the database so it shows the committed row.
        RefreshSerialsGrid()


        updatedsave = True

        Dim SerialSaveMessage1 As String = String.Empty

        ' All four labels produce the same success wording.
        Select Case Defaults.SerialLabel
            Case "Part No"
                SerialSaveMessage1 = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", accountProductName, accseriaNumber)
            Case "Barcode"
                SerialSaveMessage1 = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", accountProductName, accseriaNumber)
            Case "Batch No"
                SerialSaveMessage1 = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", accountProductName, accseriaNumber)
            Case Else
                SerialSaveMessage1 = String.Format("'{0}' Product Serial No.'{1}' Successfully Added", accountProductName, accseriaNumber)
        End Select

        MessageBox.Show(SerialSaveMessage1, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(SerialSaveMessage1, "User", "Stock Adj Serial Save")
        Imei1TextBox.Text = ""
        Imei2TextBox.Text = ""
        SerialNoTextBox.Text = ""
        SerialNoTextBox.Focus()

        ' Per-serial edit state is cleared so the next number starts without the previous expiry,
        ' quantity or extra prices.
        ExpiryButton.Text = "Set Expiry Date"
        editExpiryDate = String.Empty
        editSalePrice2 = String.Empty
        editSalePrice3 = String.Empty
        editQty = String.Empty
        editExpDate = String.Empty

    End Sub

    ''' <summary>
    ''' Lists the non-deleted serials of the current adjustment and account type, newest first. The
    ''' query and the column layout depend on three settings: unit column, price category and IMEI
    ''' tracking. Five combinations get their own column set; any other combination uses the base
    ''' query.
    ''' </summary>
    Public Sub RefreshSerialsGrid()

        'get available serials of product from db
        Dim quer As String = "SELECT SS.Id, SS.SerialNo, SS.SalePrice, SS.MinSalePrice, SS.MRP" &
                            " from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"

        ' Unit column only: expiry date and quantity are added.
        If Defaults.ShowUnitColumn = True And My.Forms.DashboardForm.UsePriceCategory = False And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then

            quer = "SELECT SS.Id, SS.SerialNo, SS.SalePrice, SS.MinSalePrice, SS.MRP, SS.ExpiryDate, SS.Qty" &
                            " from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"
        End If

        ' Price category only: the second and third sale prices are added.
        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then

            quer = "SELECT SS.Id, SS.SerialNo, SS.SalePrice, SS.SalePrice2, SS.SalePrice3, SS.MinSalePrice, SS.MRP" &
                        " from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"

        End If

        ' Unit column with price category: both price levels plus expiry and quantity.
        If Defaults.ShowUnitColumn = True And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then

            quer = "SELECT SS.Id, SS.SerialNo, SS.SalePrice, SS.SalePrice2, SS.SalePrice3, SS.MinSalePrice, SS.MRP, SS.ExpiryDate, SS.Qty" &
                            " from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"

        End If

        ' IMEI tracking only: product name and both IMEI values are added.
        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = False And My.Forms.DashboardForm.ImeiTrackingEnabled = True Then

            quer = "SELECT SS.Id, PM.ProductName, SS.SerialNo, SS.IMEI1, SS.IMEI2, SS.SalePrice, SS.MinSalePrice, SS.MRP" &
                        " from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"

        End If

        ' IMEI tracking with price category: product name, IMEIs and the extra price levels.
        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = True Then

            quer = "SELECT SS.Id, PM.ProductName, SS.SerialNo, SS.IMEI1, SS.IMEI2, SS.SalePrice, SS.SalePrice2, SS.SalePrice3, SS.MinSalePrice, SS.MRP" &
                        " from StockSerials SS, ProductMaster PM WHERE SS.ProductId = PM.Id and SS.AccountId = @AccountId and SS.AccountType = @AccountType and SS.Deleted = 0 ORDER BY SS.Id DESC"

        End If

        Dim addressCtr1 As DataTable = New DataTable()

        ' A separate connection is used, so the refresh never collides with the shared connection;
        ' the adapter opens and closes it during Fill.
        Using connection2 As SqlCeConnection = New SqlCeConnection(connStr)
            Using command As SqlCeCommand = New SqlCeCommand(quer, connection2)
                command.Parameters.AddWithValue("AccountId", accountid)
                command.Parameters.AddWithValue("AccountType", accountType)
                Using adapter As SqlCeDataAdapter = New SqlCeDataAdapter(command)
                    addressCtr1 = New DataTable()
                    adapter.Fill(addressCtr1)
                End Using
            End Using
        End Using

        ' The optional unbound-to-designer columns are created once per form; later refreshes only
        ' rebind data.
        If hasdgvproductItems = False Then


            If My.Forms.DashboardForm.UsePriceCategory = True Then

                SerialsGrid.ScrollBars = ScrollBars.Both

                ' A configured price level name becomes the column header; without one a generic
                ' header is used.
                If My.Forms.DashboardForm.PriceLevel2Name = String.Empty Then
                    If SerialsGrid.Columns.Contains("Sale Price 2") = False Then
                        Dim column49 As New DataGridViewTextBoxColumn()
                        column49.DataPropertyName = "SalePrice2"
                        column49.HeaderText = "Sale Price 2"
                        column49.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        column49.Width = 125
                        column49.Name = "colsaleprice2"
                        SerialsGrid.Columns.Add(column49)
                    End If
                Else
                    If SerialsGrid.Columns.Contains(My.Forms.DashboardForm.PriceLevel2Name) = False Then
                        Dim column49 As New DataGridViewTextBoxColumn()
                        column49.DataPropertyName = "SalePrice2"
                        column49.HeaderText = My.Forms.DashboardForm.PriceLevel2Name
                        column49.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        column49.Width = 125
                        column49.Name = "colsaleprice2"
                        SerialsGrid.Columns.Add(column49)
                    End If
                End If


                If My.Forms.DashboardForm.PriceLevel3Name = String.Empty Then
                    If SerialsGrid.Columns.Contains("Sale Price 3") = False Then
                        Dim column50 As New DataGridViewTextBoxColumn()
                        column50.DataPropertyName = "SalePrice3"
                        column50.HeaderText = "Sale Price 3"
                        column50.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        column50.Width = 125
                        column50.Name = "colsaleprice3"
                        SerialsGrid.Columns.Add(column50)
                    End If
                Else
                    If SerialsGrid.Columns.Contains(My.Forms.DashboardForm.PriceLevel3Name) = False Then
                        Dim column50 As New DataGridViewTextBoxColumn()
                        column50.DataPropertyName = "SalePrice3"
                        column50.HeaderText = My.Forms.DashboardForm.PriceLevel3Name
                        column50.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        column50.Width = 125
                        column50.Name = "colsaleprice3"
                        SerialsGrid.Columns.Add(column50)
                    End If
                End If


            End If

            ' Expiry and quantity columns appear whenever the unit column setting is on; the
            ' expiry cells are formatted as day-month-year.
            If Defaults.ShowUnitColumn = True Then

                SerialsGrid.ScrollBars = ScrollBars.Both

                If SerialsGrid.Columns.Contains("Expiry Date") = False Then
                    Dim column123 As New DataGridViewTextBoxColumn()
                    column123.DataPropertyName = "ExpiryDate"
                    column123.HeaderText = "Expriy Date"
                    column123.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    column123.Width = 125
                    column123.Name = "colexpirydate"
                    column123.DefaultCellStyle.Format = "dd-MMM-yyyy"
                    SerialsGrid.Columns.Add(column123)
                End If

                If SerialsGrid.Columns.Contains("Quantity") = False Then
                    Dim column124 As New DataGridViewTextBoxColumn()
                    column124.DataPropertyName = "Qty"
                    column124.HeaderText = "Quantity"
                    column124.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    column124.Width = 125
                    column124.Name = "colexpiryqty"
                    SerialsGrid.Columns.Add(column124)
                End If

            End If

            ' IMEI columns use the same condition as the IMEI inputs in Load.
            If Defaults.SerialLabel = "Serial No" AndAlso My.Forms.DashboardForm.ImeiTrackingEnabled Then

                If SerialsGrid.Columns.Contains("IMEI1") = False Then
                    Dim column120 As New DataGridViewTextBoxColumn()
                    column120.DataPropertyName = "IMEI1"
                    column120.HeaderText = "IMEI1"
                    column120.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    column120.Width = 100
                    column120.Name = "colimei1"
                    SerialsGrid.Columns.Add(column120)
                End If

                If SerialsGrid.Columns.Contains("IMEI2") = False Then
                    Dim column121 As New DataGridViewTextBoxColumn()
                    column121.DataPropertyName = "IMEI2"
                    column121.HeaderText = "IMEI2"
                    column121.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    column121.Width = 100
                    column121.Name = "colimei2"
                    SerialsGrid.Columns.Add(column121)
                End If

            End If

            hasdgvproductItems = True

        End If

        SerialsGrid.RowTemplate.Height = 30

        ' Rebinding replaces the previous rows with the new table; selection is cleared so no row
        ' looks picked.
        SerialsGrid.DataSource = addressCtr1
        SerialsGrid.ClearSelection()

        ' The column at index 1 is hidden from view; the click handler still reads its value as
        ' the row Id.
        SerialsGrid.Columns(1).Visible = False

        ' For each setting combination the columns are reordered by DisplayIndex and resized; the
        ' combinations match the query branches above, so every column named here exists in that
        ' layout.
        If Defaults.ShowUnitColumn = True And My.Forms.DashboardForm.UsePriceCategory = False And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then

            SerialsGrid.Columns("SerialNumber").DisplayIndex = 1
            SerialsGrid.Columns("SalePrice").DisplayIndex = 3
            SerialsGrid.Columns("MinSalePrice").DisplayIndex = 4
            SerialsGrid.Columns("MRP").DisplayIndex = 5
            SerialsGrid.Columns("colexpirydate").DisplayIndex = 6
            SerialsGrid.Columns("colexpiryqty").DisplayIndex = 7

            SerialsGrid.Columns("SNo").Width = 65
            SerialsGrid.Columns("SerialNumber").Width = 125
            SerialsGrid.Columns("SalePrice").Width = 125
            SerialsGrid.Columns("MinSalePrice").Width = 125
            SerialsGrid.Columns("MRP").Width = 125
            SerialsGrid.Columns("colexpirydate").Width = 125
            SerialsGrid.Columns("colexpiryqty").Width = 125

            SerialsGrid.Columns("colexpiryqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End If

        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then

            SerialsGrid.Columns("SerialNumber").DisplayIndex = 1
            SerialsGrid.Columns("SalePrice").DisplayIndex = 3
            SerialsGrid.Columns("colsaleprice2").DisplayIndex = 4
            SerialsGrid.Columns("colsaleprice3").DisplayIndex = 5
            SerialsGrid.Columns("MinSalePrice").DisplayIndex = 6
            SerialsGrid.Columns("MRP").DisplayIndex = 7

            SerialsGrid.Columns("SNo").Width = 65
            SerialsGrid.Columns("SerialNumber").Width = 125
            SerialsGrid.Columns("SalePrice").Width = 125
            SerialsGrid.Columns("MinSalePrice").Width = 125
            SerialsGrid.Columns("MRP").Width = 125
            SerialsGrid.Columns("colsaleprice2").Width = 125
            SerialsGrid.Columns("colsaleprice3").Width = 125

        End If

        If Defaults.ShowUnitColumn = True And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = False Then

            SerialsGrid.Columns("SerialNumber").DisplayIndex = 1
            SerialsGrid.Columns("SalePrice").DisplayIndex = 3
            SerialsGrid.Columns("colsaleprice2").DisplayIndex = 4
            SerialsGrid.Columns("colsaleprice3").DisplayIndex = 5
            SerialsGrid.Columns("MinSalePrice").DisplayIndex = 6
            SerialsGrid.Columns("MRP").DisplayIndex = 7
            SerialsGrid.Columns("colexpirydate").DisplayIndex = 8
            SerialsGrid.Columns("colexpiryqty").DisplayIndex = 9

            SerialsGrid.Columns("SNo").Width = 55
            SerialsGrid.Columns("SerialNumber").Width = 110
            SerialsGrid.Columns("SalePrice").Width = 100
            SerialsGrid.Columns("MinSalePrice").Width = 110
            SerialsGrid.Columns("MRP").Width = 100
            SerialsGrid.Columns("colexpirydate").Width = 100
            SerialsGrid.Columns("colexpiryqty").Width = 90
            SerialsGrid.Columns("colsaleprice2").Width = 125
            SerialsGrid.Columns("colsaleprice3").Width = 125

            SerialsGrid.Columns("colexpiryqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End If

        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = False And My.Forms.DashboardForm.ImeiTrackingEnabled = True Then

            SerialsGrid.Columns("SerialNumber").DisplayIndex = 1
            SerialsGrid.Columns("colimei1").DisplayIndex = 3
            SerialsGrid.Columns("colimei2").DisplayIndex = 4
            SerialsGrid.Columns("SalePrice").DisplayIndex = 5
            SerialsGrid.Columns("MinSalePrice").DisplayIndex = 6
            SerialsGrid.Columns("MRP").DisplayIndex = 7

            SerialsGrid.Columns("SNo").Width = 65
            SerialsGrid.Columns("SerialNumber").Width = 125
            SerialsGrid.Columns("SalePrice").Width = 125
            SerialsGrid.Columns("MinSalePrice").Width = 125
            SerialsGrid.Columns("MRP").Width = 125
            SerialsGrid.Columns("colimei1").Width = 125
            SerialsGrid.Columns("colimei2").Width = 125

        End If


        If Defaults.ShowUnitColumn = False And My.Forms.DashboardForm.UsePriceCategory = True And My.Forms.DashboardForm.ImeiTrackingEnabled = True Then

            SerialsGrid.Columns("SerialNumber").DisplayIndex = 1
            SerialsGrid.Columns("colimei1").DisplayIndex = 3
            SerialsGrid.Columns("colimei2").DisplayIndex = 4
            SerialsGrid.Columns("SalePrice").DisplayIndex = 5
            SerialsGrid.Columns("colsaleprice2").DisplayIndex = 6
            SerialsGrid.Columns("colsaleprice3").DisplayIndex = 7
            SerialsGrid.Columns("MinSalePrice").DisplayIndex = 8
            SerialsGrid.Columns("MRP").DisplayIndex = 9

            SerialsGrid.Columns("SNo").Width = 55
            SerialsGrid.Columns("SerialNumber").Width = 110
            SerialsGrid.Columns("SalePrice").Width = 100
            SerialsGrid.Columns("MinSalePrice").Width = 110
            SerialsGrid.Columns("MRP").Width = 90
            SerialsGrid.Columns("colimei1").Width = 95
            SerialsGrid.Columns("colimei2").Width = 95
            SerialsGrid.Columns("colsaleprice2").Width = 125
            SerialsGrid.Columns("colsaleprice3").Width = 125

        End If


        ' An empty result hides the grid and shows the no-records image instead.
        If (addressCtr1.Rows.Count) > 0 Then
            NoRecordsImage.Visible = False
        Else
            NoRecordsImage.Visible = True
            SerialsGrid.Visible = False
            Exit Sub
        End If

        SerialsGrid.Visible = True
    End Sub

    ''' <summary>
    ''' Clears the selection again after binding completes, because binding can select the first
    ''' row.
    ''' </summary>
    Private Sub DataGridViewSerials_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles SerialsGrid.DataBindingComplete
        SerialsGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Writes a 1-based row number into the first cell before each row is painted: row index 0
    ''' shows 1, index 4 shows 5. The value is set only when it differs, so an unchanged row is not
    ''' written on every paint.
    ''' </summary>
    Private Sub DataGridViewSerials_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles SerialsGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(SerialsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(SerialsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then SerialsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' A click on a data row opens the row menu near the mouse, offset from the form's location by
    ''' 5 and 23 pixels. It records the row's Id from cell 1 and its number from cell 2 for the
    ''' delete item.
    ''' </summary>
    Private Sub DataGridViewSerials_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles SerialsGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim X As Integer = MousePosition.X - Me.Location.X - 5
            Dim Y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim menuLocation As New Point(X, Y)
            RowContextMenu.Show(Me, menuLocation)

            editSerialID = SerialsGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            editSerialNo = SerialsGrid.Rows(e.RowIndex).Cells(2).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Soft-deletes the clicked serial by setting Deleted, which the grid query filters out. It
    ''' needs the Delete right and the confirmation, and, when the dashboard has an approval code, a
    ''' passcode dialog returning OK. OrElse means that dialog is shown only when a code is set.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        'check delete access
        If UserRights.IsAllowed("stock_adjustment", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim cmm As String = String.Empty

        Select Case Defaults.SerialLabel
            Case "Part No"
                cmm = String.Format("Are you sure to delete Part No. '{0}' of '{1}'?", editSerialNo, accountProductName)
            Case "Barcode"
                cmm = String.Format("Are you sure to delete Barcode '{0}' of '{1}'?", editSerialNo, accountProductName)
            Case "Batch No"
                cmm = String.Format("Are you sure to delete Batch No. '{0}' of '{1}'?", editSerialNo, accountProductName)
            Case Else

                cmm = String.Format("Are you sure to delete Serial No. '{0}' of '{1}'?", editSerialNo, accountProductName)
        End Select

        If My.Forms.DashboardForm.ConfirmActions = True Then

            If MessageBox.Show(cmm, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

        End If

        If My.Forms.DashboardForm.ApprovalCode = String.Empty OrElse New PasscodeForm().ShowDialog() = DialogResult.OK Then
            conn.Open()

            Dim trns As SqlCeTransaction = conn.BeginTransaction

            Dim query9 As String = String.Empty

            query9 = query9 & "UPDATE StockSerials SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
            query9 = query9 & "WHERE Id = @Id"

            Using command As SqlCeCommand = New SqlCeCommand()
                command.Transaction = trns
                command.Connection = conn
                command.CommandType = CommandType.Text
                command.CommandText = query9
                command.Parameters.AddWithValue("@Id", editSerialID)
                ' Deleted is set True, not removed, so the row remains in StockSerials with
                ' UpdatedBy and UpdatedOn stamped.
                command.Parameters.AddWithValue("@Deleted", True)
                command.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                command.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trns.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Stock Serial Del RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If conn.State = ConnectionState.Open Then conn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Stock Serial Del")
                    Exit Sub
                End Try

            End Using

            trns.Commit(CommitMode.Immediate)

            If conn.State = ConnectionState.Open Then conn.Close()

            RefreshSerialsGrid()


            updatedsave = True
            Dim SerialSaveMessage As String = String.Empty
            Select Case Defaults.SerialLabel
                Case "Part No"
                    SerialSaveMessage = String.Format("'{0}' Product Part No.'{1}' Deleted Successfully", accountProductName, editSerialNo)
                Case "Barcode"
                    SerialSaveMessage = String.Format("'{0}' Product Barcode No.'{1}' Deleted Successfully", accountProductName, editSerialNo)
                Case "Batch No"
                    SerialSaveMessage = String.Format("'{0}' Product Batch No.'{1}' Deleted Successfully", accountProductName, editSerialNo)
                Case Else
                    SerialSaveMessage = String.Format("'{0}' Product Serial No.'{1}' Deleted Successfully", accountProductName, editSerialNo)
            End Select
            MessageBox.Show(SerialSaveMessage, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DatabaseLogging.LogEvent(SerialSaveMessage, "User", "Stock Serial Del")

        End If
    End Sub

    ''' <summary>
    ''' Lets through digits, control keys and one dot, and at most two decimals. The third decimal
    ''' is blocked by length: "12.34" has length 5 and the dot at index 2, and 5 - 2 = 3 stops any
    ''' further digit wherever the caret is.
    ''' </summary>
    Private Sub onlyDigits(sender As Object, e As KeyPressEventArgs) Handles MinSalePriceTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If MinSalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If MinSalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True AndAlso MinSalePriceTextBox.Text.Length - MinSalePriceTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same two-decimal filter for the MRP box.
    ''' </summary>
    Private Sub onlyDigits1(sender As Object, e As KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If MrpTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True AndAlso MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal filter for the sale price box.
    ''' </summary>
    Private Sub onlyDigits2(sender As Object, e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If SalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True AndAlso SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' With decimal quantities on, one dot and up to three decimals are allowed (length minus dot
    ''' index of 4 blocks the next digit); otherwise only digits and control keys are accepted.
    ''' </summary>
    Private Sub onlyDigits3(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then

            If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Exit Sub
            End If

            If QuantityTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If QuantityTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True AndAlso QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".") = 4 Then
                e.Handled = True
                Exit Sub
            End If
        Else
            If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Amount allows two decimals, but the limit applies only when the caret is after the dot, so
    ''' digits can still be typed into the whole-number part of "12.34".
    ''' </summary>
    Private Sub onlyDigits4(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If


        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") AndAlso AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Escape closes the form, first focusing the search form when that form is the owner. Ctrl+S
    ''' presses the save button that belongs to the active tab, chosen by tab name.
    ''' </summary>
    Private Sub frmstockadjustment_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then

            If Not Me.Owner Is Nothing Then
                If Me.Owner.Name = "frmsearchstockadjustments" Then
                    My.Forms.StockAdjustmentSearchForm.Focus()
                End If
            End If

            Me.Close()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control And MainTabControl.SelectedTab.Name = "TabPage1" Then
            SaveButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control And MainTabControl.SelectedTab.Name = "TabSerials" Then
            SerialSaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Upper-cases the number when the box loses focus, matching how it is stored.
    ''' </summary>
    Private Sub txtserialno_LostFocus(sender As Object, e As EventArgs) Handles SerialNoTextBox.LostFocus
        SerialNoTextBox.Text = SerialNoTextBox.Text.ToUpper
    End Sub

    ''' <summary>
    ''' Closing first sets bIsAppDataRead so Leave handlers that fire during close do nothing. When
    ''' the owner is the search form, it reports by flag: both set gives "added and updated", only
    ''' UPDATESTATUS gives "added", only updatedsave gives "updated", neither sends nothing. The
    ''' same messages are used in both branches.
    ''' </summary>
    Private Sub ChangeScheduleForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        bIsAppDataRead = True

        If accountid = String.Empty Then
            If Not Me.Owner Is Nothing Then
                If Me.Owner.Name = "frmsearchstockadjustments" Then
                    If updatedsave = True And UPDATESTATUS = True Then
                        My.Forms.StockAdjustmentSearchForm.ShowMessage(String.Format("Stock adjustment of '{0}' added and updated successfully!!", accountProductName))
                        My.Forms.StockAdjustmentSearchForm.RefreshAndFocusSearch()
                    End If

                    If updatedsave = False And UPDATESTATUS = True Then
                        My.Forms.StockAdjustmentSearchForm.ShowMessage(String.Format("Stock adjustment of '{0}' added successfully!!", accountProductName))
                        My.Forms.StockAdjustmentSearchForm.RefreshAndFocusSearch()
                    End If

                    If updatedsave = True And UPDATESTATUS = False Then
                        My.Forms.StockAdjustmentSearchForm.ShowMessage(String.Format("Stock adjustment of '{0}' updated successfully!!", accountProductName))
                        My.Forms.StockAdjustmentSearchForm.RefreshAndFocusSearch()
                    End If

                End If
            End If
        Else
            If Not Me.Owner Is Nothing Then
                If Me.Owner.Name = "frmsearchstockadjustments" Then
                    If updatedsave = True And UPDATESTATUS = True Then
                        My.Forms.StockAdjustmentSearchForm.ShowMessage(String.Format("Stock adjustment of '{0}' added and updated successfully!!", accountProductName))
                        My.Forms.StockAdjustmentSearchForm.RefreshAndFocusSearch()
                    End If

                    If updatedsave = False And UPDATESTATUS = True Then
                        My.Forms.StockAdjustmentSearchForm.ShowMessage(String.Format("Stock adjustment of '{0}' added successfully!!", accountProductName))
                        My.Forms.StockAdjustmentSearchForm.RefreshAndFocusSearch()
                    End If

                    If updatedsave = True And UPDATESTATUS = False Then
                        My.Forms.StockAdjustmentSearchForm.ShowMessage(String.Format("Stock adjustment of '{0}' updated successfully!!", accountProductName))
                        My.Forms.StockAdjustmentSearchForm.RefreshAndFocusSearch()
                    End If
                End If
            End If
        End If

        bIsAppDataRead = True

        MyBase.Dispose()
    End Sub


#End Region

#Region "Items Events And Subs"

    ''' <summary>
    ''' The reason is title-cased on leave, so the same reason is stored with one consistent casing.
    ''' </summary>
    Private Sub minimizecmbreason(sender As Object, e As EventArgs) Handles AdjustmentReasonComboBox.Leave
        AdjustmentReasonComboBox.Text = AppUtilities.ToTitleCase(Trim(AdjustmentReasonComboBox.Text))
    End Sub

    ''' <summary>
    ''' An empty quantity becomes 1 when the box gains focus.
    ''' </summary>
    Private Sub minpasduplicatesaleqty(sender As Object, e As EventArgs) Handles QuantityTextBox.GotFocus
        If Trim(QuantityTextBox.Text) = "" Then
            QuantityTextBox.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' Inserts a serial like the serial save button, but without the admin role check, the
    ''' confirmation prompt, the expiry consistency checks or IMEI values. After a commit it reloads
    ''' the grid and logs the addition without a message box.
    ''' </summary>
    Private Sub btnSave1()


        If UserRights.IsAllowed("stock_adjustment", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If Trim(SerialNoTextBox.Text) = "" Then

            If Trim(SerialNoTextBox.Text) = "" Then
                SerialNoErrorIcon.Visible = True
            Else
                SerialNoErrorIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        SerialNoErrorIcon.Visible = False

        Dim accseriaNumber As String = Trim(SerialNoTextBox.Text).ToUpper
        Dim salePrice = Trim(SalePriceTextBox.Text)
        Dim minSalePrice = Trim(MinSalePriceTextBox.Text)
        Dim mrp = Trim(MrpTextBox.Text)

        Dim sVal = DatabaseChecks.IsSerialAvailable(accountProductID, accseriaNumber, accountType)
        If sVal = False Then
            MessageBox.Show("Serial Number Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        conn.Open()

        'insert into serials db updated trnsc
        Dim trns As SqlCeTransaction = conn.BeginTransaction

        Dim query9 As String = String.Empty

        query9 = query9 & "INSERT INTO StockSerials (AccountType, AccountId, ProductId, SerialNo, StockTrackerId, MinSalePrice, SalePrice, SalePrice2, SalePrice3, MRP, Qty, ExpiryDate, CreatedBy, CreatedOn)"
        query9 = query9 & " VALUES (@AccountType, @AccountId, @ProductId, @SerialNo, @StockTrackerId, @MinSalePrice, @SalePrice, @SalePrice2, @SalePrice3, @MRP, @Qty, @ExpiryDate, @CreatedBy, @CreatedOn)"

        Using command As SqlCeCommand = New SqlCeCommand()
            command.Transaction = trns
            command.Connection = conn
            command.CommandType = CommandType.Text
            command.CommandText = query9
            command.Parameters.AddWithValue("@AccountType", accountType)
            command.Parameters.AddWithValue("@AccountId", accountid)
            command.Parameters.AddWithValue("@ProductId", accountProductID)
            command.Parameters.AddWithValue("@SerialNo", accseriaNumber)

            If salePrice = "" Then
                command.Parameters.AddWithValue("@SalePrice", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@SalePrice", salePrice)
            End If

            If editSalePrice2 = "" Then
                command.Parameters.AddWithValue("@SalePrice2", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@SalePrice2", editSalePrice2)
            End If

            If editSalePrice3 = "" Then
                command.Parameters.AddWithValue("@SalePrice3", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@SalePrice3", editSalePrice3)
            End If

            If minSalePrice = "" Then
                command.Parameters.AddWithValue("@MinSalePrice", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@MinSalePrice", minSalePrice)
            End If

            If mrp = "" Then
                command.Parameters.AddWithValue("@MRP", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@MRP", mrp)
            End If

            If editQty = String.Empty Then
                command.Parameters.AddWithValue("@Qty", DBNull.Value)
            Else
                command.Parameters.AddWithValue("@Qty", editQty)
            End If

            If editExpiryDate = String.Empty Then
                command.Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
            Else
                command.Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = CDate(editExpiryDate)
            End If

            command.Parameters.AddWithValue("@StockTrackerId", accountTrackerID)
            command.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
            command.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trns.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Stock Adj Serial Save RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If conn.State = ConnectionState.Open Then conn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Stock Adj Serial Save")
                Exit Sub
            End Try

        End Using

        trns.Commit(CommitMode.Immediate)

        If conn.State = ConnectionState.Open Then conn.Close()

        RefreshSerialsGrid()


        updatedsave = True
        DatabaseLogging.LogEvent(String.Format("'{0}' product serial no. '{1}' successfully added", accountProductName, accseriaNumber), "User", "Stock Adj Serial Save")
        Imei1TextBox.Text = ""
        Imei2TextBox.Text = ""
        SerialNoTextBox.Text = ""
        SerialNoTextBox.Focus()
        ExpiryButton.Text = "Set Expiry Date"
        editExpiryDate = String.Empty

    End Sub

    ''' <summary>
    ''' Leaving the code box with text in it looks the product up by code.
    ''' </summary>
    Private Sub btaddnewproductcode_LostFocus(sender As Object, e As EventArgs) Handles ItemCodeTextBox.Leave
        If Not Trim(ItemCodeTextBox.Text) = "" Then
            NewExpiryNumberAutofill(Trim(ItemCodeTextBox.Text))
        End If
    End Sub

    ''' <summary>
    ''' Finds a product by ProductCode. On a match, ccode is replaced by the Id only as a found
    ''' marker, and the name is filled with the suggestion handler detached, followed by
    ''' AutoFillItemInfo. The code box is cleared whether or not a product was found.
    ''' </summary>
    Private Sub NewExpiryNumberAutofill(ccode As String)

        If ccode = "" Then Exit Sub

        Dim prod_Name As String = String.Empty

        'check product exist in db
        conn.Open()
        Dim query As String = "Select Id, ProductName, PurchasePrice, UoM from ProductMaster where ProductCode = @ProductCode"
        Dim command As New SqlCeCommand(query, conn)
        command.Parameters.AddWithValue("ProductCode", ccode)
        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read() = True Then
            ' The Id read here is used only to tell found from not found; AutoFillItemInfo later
            ' looks the product up again by name.
            ccode = reader("Id")
            If Not reader("ProductName") Is DBNull.Value Then
                prod_Name = reader("ProductName").ToString
            End If
            ItemCodeTextBox.Text = ""
        Else
            ccode = String.Empty
            ItemCodeTextBox.Text = ""
        End If

        reader.Close()
        conn.Close()

        If Not ccode = String.Empty Then
            RemoveHandler ItemNameTextBox.TextChanged, AddressOf ProductNamePopulate
            ItemNameTextBox.Text = prod_Name
            AutoFillItemInfo(Trim(ItemNameTextBox.Text))
            AddHandler ItemNameTextBox.TextChanged, AddressOf ProductNamePopulate
        End If

    End Sub

    ''' <summary>
    ''' Opens the price catalog with the three current sale prices. On OK the first price goes back
    ''' into its box and the other two into editSalePrice2 and editSalePrice3 for the next serial
    ''' insert.
    ''' </summary>
    Private Sub browsepic(sender As Object, e As EventArgs) Handles CatalogImage.Click

        Dim fm As New PriceCatalogForm
        fm.SalePriceBox.Text = Trim(SalePriceTextBox.Text)
        fm.SalePrice2Box.Text = editSalePrice2
        fm.SalePrice3Box.Text = editSalePrice3

        If fm.ShowDialog = DialogResult.OK Then
            SalePriceTextBox.Text = fm.SalePriceBox.Text
            editSalePrice2 = fm.SalePrice2Box.Text
            editSalePrice3 = fm.SalePrice3Box.Text
        End If

        SalePriceTextBox.Focus()

    End Sub

    ''' <summary>
    ''' Opens the expiry dialog preloaded with the current expiry and quantity. On OK the expiry is
    ''' either the picked date, or the picked date plus a number of days, months or years: picking
    ''' "Month" with 6 adds six months. Ignore clears the expiry but leaves the quantity; any other
    ''' result changes nothing.
    ''' </summary>
    Private Sub EditExpiry(sender As Object, e As EventArgs) Handles ExpiryButton.Click

        Dim fm As New SetExpiryDateForm
        If editExpiryDate <> String.Empty Then
            fm.PrintedDatePicker.Value = CDate(editExpiryDate)
        End If

        fm.QuantityBox.Text = editQty
        Dim fmt As DialogResult = fm.ShowDialog()

        If fmt = DialogResult.OK Then

            If fm.ExpiryDateRadio.Checked = True Then
                editExpiryDate = fm.PrintedDatePicker.Value.Date.ToLongDateString
            Else
                If fm.ExpirePeriodTypeBox.SelectedItem.Contains("Day") = True Then
                    editExpiryDate = fm.PrintedDatePicker.Value.Date.AddDays(Val(fm.ExpireAfterTextBox.Text))
                End If

                If fm.ExpirePeriodTypeBox.SelectedItem.Contains("Month") = True Then
                    editExpiryDate = fm.PrintedDatePicker.Value.Date.AddMonths(Val(fm.ExpireAfterTextBox.Text))
                End If

                If fm.ExpirePeriodTypeBox.SelectedItem.Contains("Year") = True Then
                    editExpiryDate = fm.PrintedDatePicker.Value.Date.AddYears(Val(fm.ExpireAfterTextBox.Text))
                End If
            End If

            ' Val keeps only the leading number of the quantity text, so "12abc" becomes 12 and an
            ' empty box becomes 0.
            editQty = Val(fm.QuantityBox.Text)
            ExpiryButton.Text = "Expiry : " & Format(CDate(editExpiryDate), "dd/MMM/yyyy")
        ElseIf fmt = DialogResult.Ignore Then

            editExpiryDate = String.Empty
            ExpiryButton.Text = "Set Expiry Date"

        End If

    End Sub

    ''' <summary>
    ''' With the unit column on, each change to the number looks up an expiry already stored for
    ''' that product and number. A hit fills both editExpiryDate and editExpDate, which arms the
    ''' mismatch check in the serial save. A miss clears both and resets the button.
    ''' </summary>
    Private Sub txtserialno_TextChanged(sender As Object, e As EventArgs) Handles SerialNoTextBox.TextChanged

        If Defaults.ShowUnitColumn = False Then
            Exit Sub
        End If

        If Trim(SerialNoTextBox.Text) = "" Then Exit Sub

        Dim ddate As String = BillingData.GetSerialExpiryDate(accountProductID, Trim(SerialNoTextBox.Text))

        If ddate = String.Empty Then
            ExpiryButton.Text = "Set Expiry Date"
            editExpiryDate = String.Empty
            editExpDate = String.Empty
            Exit Sub
        End If

        ExpiryButton.Text = "Expiry : " & Format(CDate(ddate), "dd/MMM/yyyy")

        editExpiryDate = ddate
        editExpDate = editExpiryDate

    End Sub

    Private Sub setfocusserial(sender As Object, e As EventArgs) Handles SerialNoFocusLabel.Click
        SerialNoTextBox.Focus()
    End Sub

#End Region


#Region "Autocomplete Items List"


    ''' <summary>
    ''' Loads the "allitems" lookup and fills the suggestion dictionary by product name.
    ''' Dictionary.Add raises an exception if two rows share a ProductName, so names in this lookup
    ''' must be unique. AddItem_Click clears the dictionary before calling this again.
    ''' </summary>
    Private Sub get_Items()

        dtItems = BillingData.LoadLookupTable("allitems")

        If dtItems.Rows.Count > 0 Then
            bcmbfirstfill = True
        End If

        For Each dr As DataRow In dtItems.Rows
            productNamesAutoCompleteCollection.Add(dr("ProductName").ToString(), dr("ProductName").ToString().ToLower())
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the suggestion list on each change to the name box, showing every name whose
    ''' lower-case form contains the trimmed lower-case text. Height is 20 pixels per match below
    ''' ten matches and 145 otherwise: 4 matches give 80 pixels, 12 give 145. Empty text collapses
    ''' the list.
    ''' </summary>
    Private Sub ProductNamePopulate(sender As Object, e As EventArgs) Handles ItemNameTextBox.TextChanged
        If Trim(ItemNameTextBox.Text).Count > 0 Then

            ItemSuggestionList.Items.Clear()

            Dim productNames As String

            If bcmbfirstfill = True Then
                productNames = Trim(ItemNameTextBox.Text).ToLower
                ItemSuggestionList.BeginUpdate()
                For Each pname In productNamesAutoCompleteCollection
                    If pname.Value.Contains(productNames) Then
                        ItemSuggestionList.Items.Add(pname.Key)
                    End If
                Next
                ItemSuggestionList.EndUpdate()
                If ItemSuggestionList.Items.Count > 0 Then

                    If ItemSuggestionList.Items.Count < 10 Then
                        ItemSuggestionList.Height = 20 * ItemSuggestionList.Items.Count
                    Else
                        ItemSuggestionList.Height = 145
                    End If

                    ItemSuggestionList.Visible = True

                    bitemfill = True

                Else
                    ItemSuggestionList.Visible = False
                End If
            End If

        Else
            CollapseProductListAutocomplete()

        End If

    End Sub

    Private Sub CollapseProductListAutocomplete()
        ItemSuggestionList.Visible = False
        ItemSuggestionList.Items.Clear()
    End Sub

    ''' <summary>
    ''' Tab moves to quantity and closes the list. Down or Page Down selects the first suggestion
    ''' and Up or Page Up the last; when the list is hidden it is first filled with every product
    ''' name.
    ''' </summary>
    Private Sub ProductItems_Dowm_Up(sender As Object, e As KeyEventArgs) Handles ItemNameTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            QuantityTextBox.Focus()
            CollapseProductListAutocomplete()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Next OrElse e.KeyCode = Keys.Down Then
            If ItemSuggestionList.Visible = True Then
                ItemSuggestionList.SelectedIndex = 0
                bitemfill = True
                ItemSuggestionList.Focus()
                e.Handled = True
            Else
                If productNamesAutoCompleteCollection.Count > 0 Then
                    ItemSuggestionList.Visible = True
                End If

                ItemSuggestionList.BeginUpdate()
                For Each pname In productNamesAutoCompleteCollection
                    ItemSuggestionList.Items.Add(pname.Key)
                Next
                ItemSuggestionList.EndUpdate()
                If ItemSuggestionList.Items.Count > 0 Then

                    If ItemSuggestionList.Items.Count < 10 Then
                        ItemSuggestionList.Height = 20 * ItemSuggestionList.Items.Count
                    Else
                        ItemSuggestionList.Height = 145
                    End If

                    ItemSuggestionList.SelectedIndex = 0
                    bitemfill = True
                    ItemSuggestionList.Focus()
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Prior OrElse e.KeyCode = Keys.Up Then
            If ItemSuggestionList.Visible = True Then
                ItemSuggestionList.SelectedIndex = ItemSuggestionList.Items.Count - 1
                bitemfill = True
                ItemSuggestionList.Focus()
                e.Handled = True
            Else
                If productNamesAutoCompleteCollection.Count > 0 Then
                    ItemSuggestionList.Visible = True
                End If

                ItemSuggestionList.BeginUpdate()
                For Each pname In productNamesAutoCompleteCollection
                    ItemSuggestionList.Items.Add(pname.Key)
                Next
                ItemSuggestionList.EndUpdate()
                If ItemSuggestionList.Items.Count > 0 Then

                    If ItemSuggestionList.Items.Count < 10 Then
                        ItemSuggestionList.Height = 20 * ItemSuggestionList.Items.Count
                    Else
                        ItemSuggestionList.Height = 145
                    End If

                    ItemSuggestionList.SelectedIndex = ItemSuggestionList.Items.Count - 1
                    bitemfill = True
                    ItemSuggestionList.Focus()
                End If
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter copies the selected suggestion into the name box and fills the item fields; Escape
    ''' only closes the list.
    ''' </summary>
    Private Sub AddProductName(sender As Object, e As KeyEventArgs) Handles ItemSuggestionList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemNameTextBox.Text = CStr(ItemSuggestionList.SelectedItem)
            QuantityTextBox.Focus()
            CheckBeforeSelect()
            CollapseProductListAutocomplete()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            CollapseProductListAutocomplete()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A mouse click picks the suggestion the same way, but only when an item is actually selected.
    ''' </summary>
    Private Sub AddProductName1(sender As Object, e As MouseEventArgs) Handles ItemSuggestionList.MouseClick
        If ItemSuggestionList.Items.Count > 0 And ItemSuggestionList.SelectedIndex > -1 Then

            ItemNameTextBox.Text = CStr(ItemSuggestionList.SelectedItem)
            CheckBeforeSelect()
            QuantityTextBox.Focus()
            CollapseProductListAutocomplete()
        End If
    End Sub

    ''' <summary>
    ''' If bitemfill is set, focus has gone to the suggestion list, so the list stays open and the
    ''' flag is reset; otherwise the list is collapsed.
    ''' </summary>
    Private Sub FocusProductName(sender As Object, e As EventArgs) Handles ItemNameTextBox.Leave
        If bitemfill = True Then
            bitemfill = False
        Else
            CollapseProductListAutocomplete()
        End If
    End Sub

    ''' <summary>
    ''' Setting IsInputKey lets the list receive Tab as input instead of the form moving focus on
    ''' its own, so Tab can pick the highlighted suggestion first.
    ''' </summary>
    Private Sub btdg_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemSuggestionList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemNameTextBox.Text = CStr(ItemSuggestionList.SelectedItem)
            CheckBeforeSelect()
            QuantityTextBox.Focus()
            CollapseProductListAutocomplete()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Tab in the name box fills the item fields from the typed name before moving on to quantity.
    ''' </summary>
    Private Sub btdh_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemNameTextBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            CheckBeforeSelect()
            QuantityTextBox.Focus()
            CollapseProductListAutocomplete()
            e.IsInputKey = True
        End If
    End Sub

#End Region

#Region "Add New Items"

    ''' <summary>
    ''' Title-cases the name and fills the item fields when it exists. An unknown name is left as
    ''' typed without a prompt, unlike the combo's Leave handler. It does nothing while the form is
    ''' closing.
    ''' </summary>
    Private Sub CheckBeforeSelect()
        If bIsAppDataRead = True Then Exit Sub

        If ItemNameTextBox.Text <> "" Then
            ItemNameTextBox.Text = AppUtilities.ToTitleCase(Trim(ItemNameTextBox.Text))
            'check product exist in db
            If DatabaseChecks.ProductNameExists(Trim(ItemNameTextBox.Text)) = True Then
                AutoFillItemInfo(Trim(ItemNameTextBox.Text))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the product form for a new product with no preset name. When it reports "Product
    ''' Added", the suggestion dictionary is rebuilt so the new name can be found, and the item
    ''' fields are filled; otherwise the name box is cleared.
    ''' </summary>
    Private Sub AddItem_Click(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AddItemLink.LinkClicked
        My.Forms.DashboardForm.DocumentType = "Product"
        My.Forms.DashboardForm.DocumentNumber = ""
        Dim productForm As New ProductEntryForm
        productForm.ShowDialog()


        If My.Forms.DashboardForm.DocumentType = "Product Added" Then
            ItemNameTextBox.Text = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If

        If DatabaseChecks.ProductNameExists(ItemNameTextBox.Text) = True Then
            Dim uname As String = ItemNameTextBox.Text
            productNamesAutoCompleteCollection.Clear()
            get_Items()
            ItemNameTextBox.Text = uname
            AutoFillItemInfo(ItemNameTextBox.Text)
        Else
            ItemNameTextBox.Text = ""
            ItemNameTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' IMEI values are upper-cased and trimmed on leave, matching how they are stored.
    ''' </summary>
    Private Sub Uppercasevaluepress(sender As Object, e As EventArgs) Handles Imei1TextBox.Leave
        Imei1TextBox.Text = Trim(Imei1TextBox.Text.ToUpper())
    End Sub

    Private Sub Uppercasevaluepress1(sender As Object, e As EventArgs) Handles Imei2TextBox.Leave
        Imei2TextBox.Text = Trim(Imei2TextBox.Text.ToUpper())
    End Sub

    ''' <summary>
    ''' When an expiry is already set, leaving the number box reopens the expiry dialog so date and
    ''' quantity can be confirmed for that batch.
    ''' </summary>
    Private Sub ExpiryDatebtnAfterSerialNo(sender As Object, e As EventArgs) Handles SerialNoTextBox.Leave

        If editExpiryDate <> String.Empty Then
            ExpiryButton.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Same two-decimal key filter as the other price boxes.
    ''' </summary>
    Private Sub priceonlydigits3(sender As Object, e As KeyPressEventArgs) Handles UnitPriceTextBox.KeyPress

        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If UnitPriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If UnitPriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True AndAlso UnitPriceTextBox.Text.Length - UnitPriceTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Amount follows unit price times quantity only while the user is typing in the unit price
    ''' box: price 12.5 with quantity 3 gives 37.5. The Focused check stops the programmatic change
    ''' from bouncing back between the boxes.
    ''' </summary>
    Private Sub Focusproductprice(sender As Object, e As EventArgs) Handles UnitPriceTextBox.TextChanged
        If UnitPriceTextBox.Focused = True Then
            AmountTextBox.Text = Math.Round(Val(Trim(QuantityTextBox.Text)) * Val(Trim(UnitPriceTextBox.Text)), 2)
        End If
    End Sub

    ''' <summary>
    ''' Same recalculation when the user changes the quantity.
    ''' </summary>
    Private Sub Focusqtydown(sender As Object, e As EventArgs) Handles QuantityTextBox.TextChanged
        If QuantityTextBox.Focused = True Then
            AmountTextBox.Text = Math.Round(Val(Trim(QuantityTextBox.Text)) * Val(Trim(UnitPriceTextBox.Text)), 2)
        End If
    End Sub

    ''' <summary>
    ''' Typing an amount recomputes the unit price as amount divided by quantity, rounded to two
    ''' places: 100 over 3 gives 33.33. A zero in either box gives "0" and so avoids division by
    ''' zero.
    ''' </summary>
    Private Sub Focusamountdown(sender As Object, e As EventArgs) Handles AmountTextBox.TextChanged
        If AmountTextBox.Focused = True Then

            If Val(Trim(AmountTextBox.Text)) = 0 Or Val(Trim(QuantityTextBox.Text)) = 0 Then
                UnitPriceTextBox.Text = "0"
            Else
                UnitPriceTextBox.Text = Math.Round(Val(Trim(AmountTextBox.Text)) / Val(Trim(QuantityTextBox.Text)), 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in the code box runs the code lookup at once instead of waiting for focus to leave.
    ''' </summary>
    Private Sub addproductcode(sender As Object, e As KeyEventArgs) Handles ItemCodeTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not Trim(ItemCodeTextBox.Text) = "" Then
                NewExpiryNumberAutofill(Trim(ItemCodeTextBox.Text))
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Home, End, Up and Down are swallowed so those keys cannot change the adjustment date in the
    ''' picker.
    ''' </summary>
    Private Sub disablelistviewsettingitems(sender As Object, e As KeyEventArgs) Handles AdjustmentDatePicker.KeyDown

        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If

    End Sub

#End Region


End Class
