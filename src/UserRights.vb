' Keeps a per-user permission table for the billing screens. Initialize builds RightsTable's
' columns and adds one all-denied row per action. LoadUserRights then overlays one user's stored
' flags, read from the UACRights table. IsAllowed answers view, add, update and delete questions
' for an action key. Initialize must run before the other two, because both read columns that
' DefineColumns creates. The set of rows depends on dashboard and Defaults settings at the moment
' LoadDefaultRights runs, and two mode flags make IsAllowed ignore the table entirely.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Module UserRights
    ''' <summary>
    ''' Module-wide connection to the local database. LoadUserRights opens and closes it around its
    ''' single query, so it must be closed whenever that method starts, since opening an already
    ''' open connection throws.
    ''' </summary>
    Private connection As New SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
    ''' <summary>
    ''' Starts as an empty table and is replaced by LoadDefaultRights with a snapshot of the
    ''' all-denied defaults. LoadUserRights changes RightsTable only, so this still holds the
    ''' defaults after a user is loaded.
    ''' </summary>
    Friend RightsTemplate As New DataTable

    ''' <summary>
    ''' The live rights, with one row per action key. LoadUserRights updates it and IsAllowed reads
    ''' it.
    ''' </summary>
    Friend RightsTable As New DataTable

    ''' <summary>
    ''' Text for callers to show when IsAllowed returns False; nothing in this module displays it.
    ''' </summary>
    Friend AccessDeniedMessage As String =
        "Oops!! It seems that you do not have sufficient rights to execute this command!!"

    ''' <summary>
    ''' Checked only when IsViewOnlyMode is off. When set, IsAllowed grants any button for any key
    ''' except the two it lists, without reading RightsTable.
    ''' </summary>
    Friend IsRestrictedMode As Boolean = False
    ''' <summary>
    ''' Checked before IsRestrictedMode. When set, IsAllowed grants only View, and refuses even that
    ''' for three keys.
    ''' </summary>
    Friend IsViewOnlyMode As Boolean = False

    ''' <summary>
    ''' Must be called only once. A second call re-adds the same column names, which
    ''' DataColumnCollection rejects with a duplicate name error.
    ''' </summary>
    Public Sub Initialize()

        ' Columns must exist before rows are added, since each Rows.Add passes seven values in
        ' column order.
        DefineColumns()
        LoadDefaultRights()

    End Sub

    ''' <summary>
    ''' Column order matters, because every Rows.Add call in LoadDefaultRights supplies Category,
    ''' PageName, ActionName and then the four flags by position. Only ActionName and the four flags
    ''' are read by this module.
    ''' </summary>
    Public Sub DefineColumns()
        RightsTable.Columns.Add("Category", GetType(String))
        RightsTable.Columns.Add("PageName", GetType(String))
        RightsTable.Columns.Add("ActionName", GetType(String))
        RightsTable.Columns.Add("AllowView", GetType(Boolean))
        RightsTable.Columns.Add("AllowAdd", GetType(Boolean))
        RightsTable.Columns.Add("AllowUpdate", GetType(Boolean))
        RightsTable.Columns.Add("AllowDelete", GetType(Boolean))
    End Sub

    ''' <summary>
    ''' Adds one row per action with all four flags False, so an action is denied until
    ''' LoadUserRights finds a stored row for it. ActionName is the key that stored rows and
    ''' IsAllowed callers match exactly, so a key's spelling cannot change here without changing
    ''' theirs.
    ''' </summary>
    Public Sub LoadDefaultRights()
        RightsTable.Rows.Add("Sale", "Invoice", "invoice", False, False, False, False)
        RightsTable.Rows.Add("Sale", "Quotation", "quotation", False, False, False, False)
        RightsTable.Rows.Add("Sale", "Proforma invoice", "proforma_invoice", False, False, False, False)
        RightsTable.Rows.Add("Sale", "Delivery note", "delivery_note", False, False, False, False)
        RightsTable.Rows.Add("Sale", "Sale credit note", "sale_credit_note", False, False, False, False)
        RightsTable.Rows.Add("Sale", "Sale debit note", "sale_debit_note", False, False, False, False)
        RightsTable.Rows.Add("Sale", "Sale order", "sale_order", False, False, False, False)
        RightsTable.Rows.Add("Sale", "Sale return", "sale_return", False, False, False, False)

        RightsTable.Rows.Add("Purchase", "Purchase bill", "purchase_bill", False, False, False, False)
        RightsTable.Rows.Add("Purchase", "Purchase order", "purchase_order", False, False, False, False)
        RightsTable.Rows.Add("Purchase", "Purchase return", "purchase_return", False, False, False, False)
        RightsTable.Rows.Add("Purchase", "Purchase debit note", "purchase_debit_note", False, False, False, False)
        RightsTable.Rows.Add("Purchase", "Purchase credit note", "purchase_credit_note", False, False, False, False)

        RightsTable.Rows.Add("Supplier", "Supplier", "supplier", False, False, False, False)
        RightsTable.Rows.Add("Supplier", "Supplier payment", "supplier_payment", False, False, False, False)
        RightsTable.Rows.Add("Supplier", "Supplier account adjustment", "supplier_account_adj", False, False, False, False)

        RightsTable.Rows.Add("Inventory", "Stock adjustment", "stock_adjustment", False, False, False, False)
        RightsTable.Rows.Add("Inventory", "Physical stock reconcile", "physical_stock_reconcile", False, False, False, False)

        ' Rows in this and the other conditional blocks exist only if the setting holds when this
        ' runs. With the setting off, IsAllowed in normal mode finds no row for these keys and
        ' returns False.
        If My.Forms.DashboardForm.ManufacturingEnabled Then
            RightsTable.Rows.Add("Manufacturing", "Bill of material", "bill_of_material", False, False, False, False)
            RightsTable.Rows.Add("Manufacturing", "Assembled good", "assembled_good", False, False, False, False)
        End If

        RightsTable.Rows.Add("Customer", "Customer", "customer", False, False, False, False)
        RightsTable.Rows.Add("Customer", "Customer payment", "customer_payment", False, False, False, False)
        RightsTable.Rows.Add("Customer", "Customer account adjustment / write-off", "customer_account_adj", False, False, False, False)
        RightsTable.Rows.Add("Customer", "Customer loan", "customer_loan", False, False, False, False)

        RightsTable.Rows.Add("Staff", "Staff", "staff", False, False, False, False)
        RightsTable.Rows.Add("Staff", "Staff attendance", "staff_attendance", False, False, False, False)
        RightsTable.Rows.Add("Staff", "Staff payment", "staff_payment", False, False, False, False)
        RightsTable.Rows.Add("Staff", "Staff account adjustment / write-off", "staff_account_adj", False, False, False, False)
        RightsTable.Rows.Add("Staff", "Setup staff salary", "staff_salary_setup", False, False, False, False)
        RightsTable.Rows.Add("Staff", "Generate staff salary ", "staff_salary_generate", False, False, False, False)
        RightsTable.Rows.Add("Staff", "Reminder Management", "reminder_management_right", False, False, False, False)

        RightsTable.Rows.Add("Expense", "Expense", "expense", False, False, False, False)
        RightsTable.Rows.Add("Expense", "Indirect expense", "indirect_expense", False, False, False, False)



        RightsTable.Rows.Add("Online Order", "Manage online store orders", "online_store_order", False, False, False, False)
        RightsTable.Rows.Add("Online Order", "Online store discount coupons", "online_store_offer", False, False, False, False)
        RightsTable.Rows.Add("Online Order", "Manage online store item, categories and collections", "online_store_item", False, False, False, False)
        RightsTable.Rows.Add("Online Order", "Manage online store settings", "online_store_settings", False, False, False, False)

        RightsTable.Rows.Add("Account", "Bank book", "bank_book", False, False, False, False)
        RightsTable.Rows.Add("Account", "Cash book", "cash_book", False, False, False, False)
        RightsTable.Rows.Add("Account", "Loan account", "loan_account", False, False, False, False)
        RightsTable.Rows.Add("Account", "Asset account", "asset_account", False, False, False, False)
        RightsTable.Rows.Add("Account", "Capital account", "capital_account", False, False, False, False)
        RightsTable.Rows.Add("Account", "Other income account", "other_income_account", False, False, False, False)
        RightsTable.Rows.Add("Account", "Tax payment", "account_tax_payment", False, False, False, False)

        RightsTable.Rows.Add("Master", "Item master", "item_master", False, False, False, False)
        RightsTable.Rows.Add("Master", "Discount schemes master", "discount_schemes_master", False, False, False, False)
        ' Only a BusinessType equal to "Restaurant" adds the kitchen, recipe and table keys.
        If My.Forms.DashboardForm.BusinessType = "Restaurant" Then
            RightsTable.Rows.Add("Master", "Kitchen master", "kitchen_master", False, False, False, False)
            RightsTable.Rows.Add("Master", "Recipe master", "recipe_master", False, False, False, False)
            RightsTable.Rows.Add("Master", "Table master", "table_master", False, False, False, False)
        End If
        RightsTable.Rows.Add("Master", "Brand master", "brand_master", False, False, False, False)
        RightsTable.Rows.Add("Master", "Bank master", "bank_master", False, False, False, False)
        RightsTable.Rows.Add("Master", "Group master", "group_master", False, False, False, False)
        RightsTable.Rows.Add("Master", "Unit master", "unit_master", False, False, False, False)
        RightsTable.Rows.Add("Master", "Expense master", "expense_master", False, False, False, False)
        RightsTable.Rows.Add("Master", "Holiday master", "holiday_master", False, False, False, False)
        RightsTable.Rows.Add("Master", "Department master", "department_master", False, False, False, False)
        RightsTable.Rows.Add("Master", "Designation master", "designation_master", False, False, False, False)
        RightsTable.Rows.Add("Master", "Location master", "location_master", False, False, False, False)

        RightsTable.Rows.Add("Report", "Cash book report", "cash_book_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Business book report", "business_book_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Payment paid report", "payment_paid_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Payment received report", "payment_received_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Daily summary report", "daily_summary_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Input output tax report", "input_output_tax_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Profit loss summary report", "profit_loss_summary_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Chart of accounts report", "chart_of_account_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Balance sheet report", "balance_sheet_report", False, False, False, False)

        RightsTable.Rows.Add("Report", "Item register report", "item_register_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Stock summary report", "stock_summary_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Low level stock report", "low_level_stock_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Stock availability report", "stock_availabiity_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Stock adjustment report", "stock_adjustment_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Consumable stock report", "consumable_stock_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Fast moving item report", "fast_moving_items_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Item not moving report", "item_not_moving_report", False, False, False, False)
        ' The three batch and expiry report keys depend on Defaults.ShowUnitColumn at the time
        ' this runs.
        If Defaults.ShowUnitColumn Then
            RightsTable.Rows.Add("Report", "Near expiry item report", "near_expiry_item_report", False, False, False, False)
            RightsTable.Rows.Add("Report", "Expired item report", "expired_item_batchwise_report", False, False, False, False)
            RightsTable.Rows.Add("Report", "Available batch report", "available_batch_report", False, False, False, False)
        End If
        If Defaults.ShowQrCode Then
            RightsTable.Rows.Add("Report", "Near expiry warranty report", "near_expiry_warranty_report", False, False, False,
                         False)
        End If
        ' The serial report key is added only when the serial label setting equals "Serial No";
        ' any other label text leaves it out.
        If Defaults.SerialLabel = "Serial No" Then
            RightsTable.Rows.Add("Report", "Available serial report", "available_serial_report", False, False, False, False)
        End If

        RightsTable.Rows.Add("Report", "Item list report", "item_list_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Sale ageing report", "sale_ageing_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Itemwise sale report", "itemwise_sale_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Invoicewise sale report", "invoicewise_sale_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Invoicewise profit margin report", "invoicewise_profit_margin_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Itemwise profit margin report", "itemwise_profit_margin_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Customerwise profit margin report", "customerwise_profit_margin_report", False, False, False, False)

        RightsTable.Rows.Add("Report", "Invoicewise sale summary report", "invoicewise_sale_summary_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Customerwise sale summary report", "customerwise_sale_summary_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Itemwise sale summary report", "itemwise_sale_summary_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Active recurring report", "active_recurring_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Customer amount due report", "customer_amount_due_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Customer payment history report", "customer_payment_history_report", False, False,
                     False, False)
        RightsTable.Rows.Add("Report", "Customer account balances report", "customer_account_balances_report", False, False,
                     False, False)
        RightsTable.Rows.Add("Report", "Purchase ageing report", "purchase_ageing_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Billwise purchase report", "billwise_purchase_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Itemwise purchase report", "itemwise_purchase_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Billwise purchase summary report", "billwise_purchase_summary_report", False, False,
                     False, False)
        RightsTable.Rows.Add("Report", "Itemwise purchase summary report", "itemwise_purchase_summary_report", False, False,
                     False, False)
        RightsTable.Rows.Add("Report", "Supplierwise purchase summary report", "supplierwise_purchase_summary_report", False,
                     False, False, False)
        RightsTable.Rows.Add("Report", "Supplier payment history report", "supplier_payment_history_report", False, False,
                     False, False)
        RightsTable.Rows.Add("Report", "Suppplier account balances report", "supplier_account_balances_report", False, False,
                     False, False)
        RightsTable.Rows.Add("Report", "Expense report", "expense_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Indirect expense report", "indirect_expense_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Staff salary report", "staff_salary_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Staff commission report", "staff_commission_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Staff attendance report", "staff_attendance_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Staff payment history report", "staff_payment_history_report", False, False, False, False)
        If My.Forms.DashboardForm.RewardPointsEnabled Then
            RightsTable.Rows.Add("Report", "Earned point report", "earned_point_report", False, False, False, False)
            RightsTable.Rows.Add("Report", "Used point report", "used_point_report", False, False, False, False)
        End If


        ' The TCS keys follow Defaults.ShowTax, while the GST keys below are added regardless of
        ' that setting.
        If Defaults.ShowTax Then
            RightsTable.Rows.Add("Report", "TCS payable report", "tcs_payable_report", False, False, False,
                         False)
            RightsTable.Rows.Add("Report", "TCS receivable report", "tcs_receivable_report", False, False, False,
                         False)
        End If
        RightsTable.Rows.Add("Report", "GSTR 1 report", "gstr1_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "GSTR 3B report", "gstr3b_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "GST sale compatible report", "gst_sale_compatible_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "GST purchase compatible report", "gst_purchase_compatible_report", False, False, False,
                     False)
        RightsTable.Rows.Add("Report", "GST indirect expense compatible report", "gst_compatible_indirect_expense_report",
                     False, False, False, False)

        RightsTable.Rows.Add("Report", "Customer ledger report", "customer_ledger_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Supplier ledger report", "supplier_ledger_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Staff ledger report", "staff_ledger_report", False, False, False, False)
        RightsTable.Rows.Add("Report", "Business analysis report", "business_analysis_report", False, False, False, False)

        ' Misc keys are checked by IsAllowed like any other key, but IsRestrictedMode and
        ' IsViewOnlyMode single out several of them by name.
        RightsTable.Rows.Add("Misc", "Lock date in all transactions", "global_date_lock", False, False, False, False)
        RightsTable.Rows.Add("Misc", "Allow cloud backup restore", "cloud_backup_restore", False, False, False, False)
        RightsTable.Rows.Add("Misc", "Allow to send SMS manually", "global_allow_sms", False, False, False, False)
        RightsTable.Rows.Add("Misc", "Allow to generate and manage e-invoice", "global_allow_einvoice", False, False, False, False)
        RightsTable.Rows.Add("Misc", "Allow to generate and manage e-way bill", "global_allow_ewaybill", False, False, False, False)
        RightsTable.Rows.Add("Misc", "Generate barcode", "generate_barcode", False, False, False, False)
        RightsTable.Rows.Add("Misc", "Allow item bulk import", "item_import", False, False, False, False)
        RightsTable.Rows.Add("Misc", "Allow customer bulk import", "customer_import", False, False, False, False)
        RightsTable.Rows.Add("Misc", "Disable credit sale", "customer_credit_sale", False, False, False, False)

        ' Copy takes the structure and the rows as they are now, all False, before any user's
        ' flags are overlaid.
        RightsTemplate = RightsTable.Copy()

    End Sub

    ''' <summary>
    ''' Overlays the user's stored flags on RightsTable. Actions with no stored row are set back to
    ''' all False, so loading a second user after a first does not carry over flags.
    ''' </summary>
    Public Sub LoadUserRights(ByVal userId As String)

        ' Throws if the shared connection is already open; it is closed again below once Fill
        ' completes.
        connection.Open()

        Dim adapter As New SqlCeDataAdapter
        Dim command As SqlCeCommand

        ' The user id goes in as a parameter rather than being spliced into the text, and rows
        ' come back ordered by Id.
        Dim sql As String = "SELECT * from UACRights where UserId = @UserId order by Id ASC"

        Dim userRightsTable As New DataTable
        command = New SqlCeCommand(sql, connection)
        command.Parameters.AddWithValue("@UserId", userId)
        adapter.SelectCommand = command
        ' Fill loads all of the user's stored rows at once, so the loop below works in memory
        ' without further queries.
        adapter.Fill(userRightsTable)
        adapter.Dispose()
        command.Dispose()
        connection.Close()

        ' rowIndex advances in step with the For Each, so RightsTable.Rows(rowIndex) is the same
        ' row as row. Changing field values during the loop is allowed because no rows are added
        ' or removed.
        Dim rowIndex As Integer = 0
        For Each row As DataRow In RightsTable.Rows
            ' The filter text is built from the action key. Sorting by ID ascending means that
            ' when a user has several stored rows for one action, the lowest Id wins. Example:
            ' rows Id 4 with AllowView True and Id 9 with AllowView False give True.
            Dim filteredRows() As DataRow = userRightsTable.[Select](("ActionName = '" & row("ActionName").ToString & "'"), "ID ASC")
            If filteredRows.Length > 0 Then
                ' Stored flags must be non-null, since CBool on DBNull raises
                ' InvalidCastException.
                RightsTable.Rows(rowIndex)("AllowView") = CBool(filteredRows(0)("AllowView"))
                RightsTable.Rows(rowIndex)("AllowAdd") = CBool(filteredRows(0)("AllowAdd"))
                RightsTable.Rows(rowIndex)("AllowUpdate") = CBool(filteredRows(0)("AllowUpdate"))
                RightsTable.Rows(rowIndex)("AllowDelete") = CBool(filteredRows(0)("AllowDelete"))
            Else
                ' Stored rows whose ActionName has no row in RightsTable are ignored; only keys
                ' built by LoadDefaultRights are ever updated.
                RightsTable.Rows(rowIndex)("AllowView") = False
                RightsTable.Rows(rowIndex)("AllowAdd") = False
                RightsTable.Rows(rowIndex)("AllowUpdate") = False
                RightsTable.Rows(rowIndex)("AllowDelete") = False
            End If
            rowIndex = rowIndex + 1
        Next

    End Sub
    ''' <summary>
    ''' Returns whether a button action is permitted for an action key; pageName is compared with
    ''' ActionName, not PageName. View-only takes precedence over restricted, and either one
    ''' bypasses RightsTable. Example for "invoice" with "Add": view-only gives False, restricted
    ''' gives True, and otherwise the invoice row's AllowAdd decides.
    ''' </summary>
    Public Function IsAllowed(ByVal pageName As String, ByVal btnName As String) As Boolean
        If IsViewOnlyMode Then
            ' Button names are matched exactly, and "View" is the only one view-only mode can
            ' grant.
            Select Case btnName
                Case "View"
                    Select Case pageName
                        ' These three keys stay refused even for View in view-only mode.
                        Case "cloud_backup_restore",
                             "global_allow_sms",
                             "customer_import"
                            Return (False)
                        Case Else
                            Return (True)
                    End Select
                Case Else
                    Return (False)
            End Select
        ElseIf IsRestrictedMode Then
            ' btnName is not consulted here, so Add, Update and Delete are granted for any key
            ' other than these two.
            Select Case pageName
                Case "global_date_lock",
                     "customer_credit_sale"
                    Return (False)
                Case Else
                    Return (True)
            End Select
        Else
            ' Linear scan where the first row with a matching key decides, because each recognised
            ' button case returns immediately.
            For Each row As DataRow In RightsTable.Rows
                If pageName = row("ActionName").ToString Then
                    ' A btnName other than the four listed matches no case, so the scan moves on
                    ' and, with no later row for the key, ends in False.
                    Select Case btnName
                        Case "View"
                            Return (CBool(row("AllowView")))

                        Case "Add"
                            Return (CBool(row("AllowAdd")))

                        Case "Update"
                            Return (CBool(row("AllowUpdate")))

                        Case "Delete"
                            Return (CBool(row("AllowDelete")))

                    End Select
                End If
            Next
            ' Reached for an unknown key, for a key left out by a disabled setting, or for an
            ' unrecognised button name.
            Return (False)
        End If
    End Function

End Module
