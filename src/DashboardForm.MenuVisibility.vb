' Hides or shows dashboard tab pages, flyout menu entries and shortcut buttons based on the
' current user's rights, read through UserRights.IsAllowed with a right name and an action such as
' "Add" or "View". A few business settings also take part: BusinessType, CompanyCode,
' ManufacturingEnabled, RewardPointsEnabled and several Defaults fields. Most sections follow one
' pattern: the Add right drives the record item, the View right drives the list item, and the
' group item stays visible when either right is granted. A local needToShow flag (showGroupButton
' for expenses) records whether any group stayed visible, and that flag then decides the top-level
' flyout entry for the area. The sales, purchase and customer methods all edit the shared
' SearchTypeComboBox and each resets its selection to the first entry, so running any of them
' drops the user's current search choice.
Partial Public Class DashboardForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Show or hide the dashboard tab pages
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyReportTabVisibility()

        ' Tab pages are removed from and added back to the TabPages collection rather than hidden.
        ' The Contains guards mean each call only acts when a page's presence differs from the
        ' right, so repeated calls after a rights change don't stack pages.
        If UserRights.IsAllowed("customer_amount_due_report", "View") = False Then
            If TabControl1.TabPages.Contains(AmountDueTab) = True Then
                TabControl1.TabPages.Remove(AmountDueTab)
            End If
        Else
            If TabControl1.TabPages.Contains(AmountDueTab) = False Then
                ' TabPages.Add appends to the end of the collection, so a page restored after
                ' removal appears after the pages already there, not in its designer position. The
                ' order of these five blocks therefore decides the order of restored tabs.
                TabControl1.TabPages.Add(AmountDueTab)
            End If
        End If

        ' FirstTabPage follows the supplier account balances report right, whatever its name
        ' suggests. A user lacking that View right loses this tab even when every other report
        ' right is granted.
        If UserRights.IsAllowed("supplier_account_balances_report", "View") = False Then
            If TabControl1.TabPages.Contains(FirstTabPage) = True Then
                TabControl1.TabPages.Remove(FirstTabPage)
            End If
        Else
            If TabControl1.TabPages.Contains(FirstTabPage) = False Then
                TabControl1.TabPages.Add(FirstTabPage)
            End If
        End If

        'Payment Received
        If UserRights.IsAllowed("payment_received_report", "View") = False Then
            If TabControl1.TabPages.Contains(TabPageAmtRec) = True Then
                TabControl1.TabPages.Remove(TabPageAmtRec)
            End If
        Else
            If TabControl1.TabPages.Contains(TabPageAmtRec) = False Then
                TabControl1.TabPages.Add(TabPageAmtRec)
            End If
        End If

        ' SecondTabPage is tied to the payment paid report right in the same remove-or-add way.
        If UserRights.IsAllowed("payment_paid_report", "View") = False Then
            If TabControl1.TabPages.Contains(SecondTabPage) = True Then
                TabControl1.TabPages.Remove(SecondTabPage)
            End If
        Else
            If TabControl1.TabPages.Contains(SecondTabPage) = False Then
                TabControl1.TabPages.Add(SecondTabPage)
            End If
        End If

        ' AlertsTab is gated by the plain customer View right, not a report right. It therefore
        ' appears and disappears together with the client search item and the "Search in Customer"
        ' option set in ApplyCustomerVisibility.
        If UserRights.IsAllowed("customer", "View") = False Then
            If TabControl1.TabPages.Contains(AlertsTab) = True Then
                TabControl1.TabPages.Remove(AlertsTab)
            End If
        Else
            If TabControl1.TabPages.Contains(AlertsTab) = False Then
                TabControl1.TabPages.Add(AlertsTab)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Show or hide tab Sales in flyout menu
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplySalesMenuVisibility()
        ' Starts false and is only set to true when a document group below stays visible. If the
        ' user has neither Add nor View on any sales document, it stays false and the whole Sales
        ' flyout entry is hidden at the end.
        Dim needToShow As Boolean = False

        ''invoice
        If UserRights.IsAllowed("invoice", "Add") = False Then
            'hide record button
            MenuItem262.Visible = False
            ' Without the invoice Add right, the one-click image and the invoice shortcut are
            ' disabled rather than hidden, so they stay on screen but can't be clicked.
            OneClickImage.Enabled = False
            InvoiceButton.Enabled = False
        Else
            'show record button
            MenuItem262.Visible = True

            'don't apply for restaurant
            If BusinessType = "Restaurant" Then
                ' Even with the Add right, restaurant businesses keep the one-click image
                ' disabled; only MenuItem262 and InvoiceButton follow the right for them.
                OneClickImage.Enabled = False
            Else
                OneClickImage.Enabled = True
            End If

            InvoiceButton.Enabled = True
        End If
        ' The invoice View right both shows the list item and decides whether "Search in Invoice"
        ' is offered in the search type combo.
        If UserRights.IsAllowed("invoice", "View") = False Then
            'hide list button
            MenuItem272.Visible = False

            ' The Contains guard means a missing option is never removed and an existing one is
            ' never added again, so the combo holds at most one copy of each option however often
            ' this runs.
            If SearchTypeComboBox.Items.Contains("Search in Invoice") = True Then
                SearchTypeComboBox.Items.Remove("Search in Invoice")
            End If
            ' Setting index 0 needs the combo to hold at least one item, since SelectedIndex 0 on
            ' an empty ComboBox raises ArgumentOutOfRangeException. It also discards whatever
            ' search type the user had chosen.
            SearchTypeComboBox.SelectedIndex = 0
        Else
            'show list button
            MenuItem272.Visible = True

            ' Items.Add appends, so a re-granted option appears after the existing ones rather
            ' than in its earlier slot.
            If SearchTypeComboBox.Items.Contains("Search in Invoice") = False Then SearchTypeComboBox.Items.Add("Search in Invoice")
            SearchTypeComboBox.SelectedIndex = 0

        End If
        ' The group survives if either right is held. Example: with Add denied and View granted,
        ' MenuItem262 is hidden, InvoiceButton is disabled, MenuItem272 is shown, MenuItem252
        ' stays and needToShow becomes true, so SaleMenuItem is shown at the end.
        If UserRights.IsAllowed("invoice", "Add") = False AndAlso UserRights.IsAllowed("invoice", "View") = False Then
            'hide group button
            MenuItem252.Visible = False
        Else
            'show group button
            MenuItem252.Visible = True
            needToShow = True
        End If

        ''quotation
        If UserRights.IsAllowed("quotation", "Add") = False Then
            'hide new 
            MenuItem322.Visible = False
            ' QuotationButton follows the quotation Add right just as InvoiceButton follows the
            ' invoice one, with no restaurant exception.
            QuotationButton.Enabled = False
        Else
            'show new
            MenuItem322.Visible = True
            QuotationButton.Enabled = True
        End If
        If UserRights.IsAllowed("quotation", "View") = False Then
            'hide list
            MenuItem332.Visible = False
        Else
            'show list
            MenuItem332.Visible = True
        End If

        ' Same either-right rule as invoices: quotation View alone is enough to keep this group
        ' and the Sales entry visible.
        If UserRights.IsAllowed("quotation", "Add") = False AndAlso UserRights.IsAllowed("quotation", "View") = False Then
            'hide group button
            MenuItem282.Visible = False
        Else
            'show group button
            MenuItem282.Visible = True
            needToShow = True
        End If

        ''sale return
        If UserRights.IsAllowed("sale_return", "Add") = False Then
            'hide record button
            MenuItem47.Visible = False
        Else
            'show record button
            MenuItem47.Visible = True
        End If
        If UserRights.IsAllowed("sale_return", "View") = False Then
            'hide list button
            MenuItem48.Visible = False
        Else
            'show list button
            MenuItem48.Visible = True
        End If

        ' Sale returns have no shortcut button, so their rights affect only flyout items.
        If UserRights.IsAllowed("sale_return", "Add") = False AndAlso UserRights.IsAllowed("sale_return", "View") = False Then
            'hide group button
            MenuItem362.Visible = False
        Else
            'show group button
            MenuItem362.Visible = True
            needToShow = True
        End If


        ''proforma_invoice
        If UserRights.IsAllowed("proforma_invoice", "Add") = False Then
            'hide new 
            MenuItem39.Visible = False
        Else
            'show new
            MenuItem39.Visible = True
        End If
        If UserRights.IsAllowed("proforma_invoice", "View") = False Then
            'hide list
            MenuItem40.Visible = False
        Else
            'show list
            MenuItem40.Visible = True
        End If

        ' For restaurants the proforma group is hidden whatever the rights, and needToShow is left
        ' as it was. Proforma rights alone therefore can't make the Sales entry appear. The child
        ' items above are still set from the rights but sit under a hidden group.
        If BusinessType = "Restaurant" Then
            MenuItem302.Visible = False
        Else
            If (UserRights.IsAllowed("proforma_invoice", "Add") = False AndAlso UserRights.IsAllowed("proforma_invoice", "View") = False) Then
                'hide group button
                MenuItem302.Visible = False
            Else
                'show group button
                MenuItem302.Visible = True
                needToShow = True
            End If
        End If


        ''sale_credit_note
        If UserRights.IsAllowed("sale_credit_note", "Add") = False Then
            'hide record button
            MenuItem43.Visible = False
        Else
            'show record button
            MenuItem43.Visible = True
        End If
        If UserRights.IsAllowed("sale_credit_note", "View") = False Then
            'hide list button
            MenuItem44.Visible = False
        Else
            'show list button
            MenuItem44.Visible = True
        End If

        ' Credit note group: shown, and counted toward needToShow, when the user may add or view
        ' sale credit notes.
        If UserRights.IsAllowed("sale_credit_note", "Add") = False AndAlso UserRights.IsAllowed("sale_credit_note", "View") = False Then
            'hide group button
            MenuItem342.Visible = False
        Else
            'show group button
            MenuItem342.Visible = True
            needToShow = True
        End If

        ''sale_debit_note
        If UserRights.IsAllowed("sale_debit_note", "Add") = False Then
            'hide record button
            MenuItem45.Visible = False
        Else
            'show record button
            MenuItem45.Visible = True
        End If
        If UserRights.IsAllowed("sale_debit_note", "View") = False Then
            'hide list button
            MenuItem46.Visible = False
        Else
            'show list button
            MenuItem46.Visible = True
        End If

        ' Debit notes use the same record, list and group layout as credit notes, with their own
        ' right name.
        If UserRights.IsAllowed("sale_debit_note", "Add") = False AndAlso UserRights.IsAllowed("sale_debit_note", "View") = False Then
            'hide group button
            MenuItem352.Visible = False
        Else
            'show group button
            MenuItem352.Visible = True
            needToShow = True
        End If


        ''Delivery Note
        If UserRights.IsAllowed("delivery_note", "Add") = False Then
            'hide record button
            MenuItem37.Visible = False
        Else
            'show record button
            MenuItem37.Visible = True
        End If
        If UserRights.IsAllowed("delivery_note", "View") = False Then
            'hide list button
            MenuItem38.Visible = False
        Else
            'show list button
            MenuItem38.Visible = True
        End If

        ' As with proforma invoices, restaurants never see the delivery note group, and delivery
        ' note rights then add nothing to needToShow.
        If BusinessType = "Restaurant" Then
            MenuItem292.Visible = False
        Else
            If UserRights.IsAllowed("delivery_note", "Add") = False AndAlso UserRights.IsAllowed("delivery_note", "View") = False Then
                'hide group button
                MenuItem292.Visible = False
            Else
                'show group button
                MenuItem292.Visible = True
                needToShow = True
            End If
        End If

        ''sale_order
        If UserRights.IsAllowed("sale_order", "Add") = False Then
            MenuItem41.Visible = False
        Else
            MenuItem41.Visible = True
        End If
        If UserRights.IsAllowed("sale_order", "View") = False Then
            MenuItem42.Visible = False
        Else
            MenuItem42.Visible = True
        End If

        ' Sale orders are the third group suppressed for restaurants. For a restaurant user whose
        ' only sales rights are on sale orders, needToShow stays false and the Sales entry is
        ' hidden.
        If BusinessType = "Restaurant" Then
            MenuItem312.Visible = False
        Else
            If UserRights.IsAllowed("sale_order", "Add") = False AndAlso UserRights.IsAllowed("sale_order", "View") = False Then
                'hide group button
                MenuItem312.Visible = False
            Else
                'show group button
                MenuItem312.Visible = True
                needToShow = True
            End If
        End If

        ''Fly Bar
        If needToShow = True Then
            ' The Sales entry reflects whether any of the eight document groups stayed visible.
            ' For restaurants only five can count: invoice, quotation, sale return, credit note
            ' and debit note.
            SaleMenuItem.Visible = True
        Else
            SaleMenuItem.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Shows the online store entry only when CompanyCode equals "COMP001" and the user holds the
    ''' online store order View right.
    ''' </summary>
    Private Sub ApplyOnlineStoreVisibility()
        ' Admin mode returns before any check, so for an admin this method leaves
        ' ThirteenthMenuItem in whatever state it already had.
        If AccessControl.IsAdminMode = True Then
            Exit Sub
        End If

        ' Any other company code hides the entry and returns before the rights check, so the
        ' online store right has no effect for that company.
        If CompanyCode <> "COMP001" Then
            ThirteenthMenuItem.Visible = False
            Exit Sub
        End If

        ' Only the View action is checked here; there is no Add or group handling for the online
        ' store.
        If UserRights.IsAllowed("online_store_order", "View") = True Then
            ThirteenthMenuItem.Visible = True
        Else
            ThirteenthMenuItem.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Show or hide tab Purchase in flyout menu
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyPurchaseMenuVisibility()
        ' Records whether any purchase group stayed visible, the supplier group included, and
        ' drives PurchaseMenuItem at the end.
        Dim needToShow As Boolean = False

        ''purchase bill
        If UserRights.IsAllowed("purchase_bill", "Add") = False Then
            'hide record button
            MenuItem50.Visible = False
            ' AddPurchaseButton is enabled or disabled, never hidden, in step with the purchase
            ' bill Add right.
            AddPurchaseButton.Enabled = False
        Else
            'show record button
            MenuItem50.Visible = True
            AddPurchaseButton.Enabled = True
        End If

        If UserRights.IsAllowed("purchase_bill", "View") = False Then
            'hide list button
            MenuItem51.Visible = False
        Else
            'show list button
            MenuItem51.Visible = True
        End If

        ' Example: a user with purchase bill View only sees MenuItem51 but not MenuItem50; the
        ' group MenuItem49 stays and needToShow becomes true.
        If UserRights.IsAllowed("purchase_bill", "Add") = False AndAlso UserRights.IsAllowed("purchase_bill", "View") = False Then
            'hide group button
            MenuItem49.Visible = False
        Else
            'show group button
            MenuItem49.Visible = True
            needToShow = True
        End If

        ''purchase order
        If UserRights.IsAllowed("purchase_order", "Add") = False Then
            'hide record button
            ThirdMenuItem2.Visible = False
        Else
            'show record button
            ThirdMenuItem2.Visible = True
        End If
        If UserRights.IsAllowed("purchase_order", "View") = False Then
            'hide list button
            FourthMenuItem2.Visible = False
        Else
            'show list button
            FourthMenuItem2.Visible = True
        End If

        ' Purchase orders, and the returns, debit notes and credit notes below, reuse the record,
        ' list and group pattern with their own right names and no shortcut buttons.
        If UserRights.IsAllowed("purchase_order", "Add") = False AndAlso UserRights.IsAllowed("purchase_order", "View") = False Then
            'hide group button
            MenuItem53.Visible = False
        Else
            'show group button
            MenuItem53.Visible = True
            needToShow = True
        End If


        ''purchase_return
        If UserRights.IsAllowed("purchase_return", "Add") = False Then
            'hide record button
            FirstMenuItem2.Visible = False
        Else
            'show record button
            FirstMenuItem2.Visible = True
        End If
        If UserRights.IsAllowed("purchase_return", "View") = False Then
            'hide list button
            SecondMenuItem2.Visible = False
        Else
            'show list button
            SecondMenuItem2.Visible = True
        End If

        If UserRights.IsAllowed("purchase_return", "Add") = False AndAlso UserRights.IsAllowed("purchase_return", "View") = False Then
            'hide group button
            MenuItem52.Visible = False
        Else
            'show group button
            MenuItem52.Visible = True
            needToShow = True
        End If

        ''purchase_debit_note
        If UserRights.IsAllowed("purchase_debit_note", "Add") = False Then
            'hide record button
            TwentySecondMenuItem2.Visible = False
        Else
            'show record button
            TwentySecondMenuItem2.Visible = True
        End If
        If UserRights.IsAllowed("purchase_debit_note", "View") = False Then
            'hide list button
            TwentyThirdMenuItem2.Visible = False
        Else
            'show list button
            TwentyThirdMenuItem2.Visible = True
        End If

        ' Purchase debit note group: kept when either right is granted, which also sets
        ' needToShow.
        If UserRights.IsAllowed("purchase_debit_note", "Add") = False AndAlso UserRights.IsAllowed("purchase_debit_note", "View") = False Then
            'hide group button
            MenuItem55.Visible = False
        Else
            'show group button
            MenuItem55.Visible = True
            needToShow = True
        End If


        ''purchase_credit_note
        If UserRights.IsAllowed("purchase_credit_note", "Add") = False Then
            'hide record button
            TwentiethMenuItem2.Visible = False
        Else
            'show record button
            TwentiethMenuItem2.Visible = True
        End If
        If UserRights.IsAllowed("purchase_credit_note", "View") = False Then
            'hide list button
            TwentyFirstMenuItem2.Visible = False
        Else
            'show list button
            TwentyFirstMenuItem2.Visible = True
        End If

        ' Purchase credit note group, same either-right rule as the debit notes above.
        If UserRights.IsAllowed("purchase_credit_note", "Add") = False AndAlso UserRights.IsAllowed("purchase_credit_note", "View") = False Then
            'hide group button
            MenuItem56.Visible = False
        Else
            'show group button
            MenuItem56.Visible = True
            needToShow = True
        End If


        ' Supplier rights live in the purchase flyout: Add controls FifthMenuItem2 and View
        ' controls SixthMenuItem2 below.
        If UserRights.IsAllowed("supplier", "Add") = False Then
            FifthMenuItem2.Visible = False
        Else
            FifthMenuItem2.Visible = True
        End If

        ' Like the invoice and customer sections, supplier View also adds or removes "Search in
        ' Supplier" in the shared search combo and then resets the selection to the first item.
        If UserRights.IsAllowed("supplier", "View") = False Then
            SixthMenuItem2.Visible = False

            If SearchTypeComboBox.Items.Contains("Search in Supplier") = True Then
                SearchTypeComboBox.Items.Remove("Search in Supplier")
            End If
            SearchTypeComboBox.SelectedIndex = 0
        Else
            SixthMenuItem2.Visible = True

            If SearchTypeComboBox.Items.Contains("Search in Supplier") = False Then SearchTypeComboBox.Items.Add("Search in Supplier")
            SearchTypeComboBox.SelectedIndex = 0

        End If

        ' The supplier group counts toward PurchaseMenuItem too, so a user whose only
        ' purchase-area right is supplier View still sees the Purchase entry.
        If UserRights.IsAllowed("supplier", "Add") = False AndAlso UserRights.IsAllowed("supplier", "View") = False Then
            MenuItem54.Visible = False
        Else
            MenuItem54.Visible = True
            needToShow = True
        End If

        If needToShow = True Then
            ' PurchaseMenuItem is visible when any of the six groups stayed visible: bills,
            ' orders, returns, debit notes, credit notes or suppliers.
            PurchaseMenuItem.Visible = True
        Else
            PurchaseMenuItem.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Show or hide tab Product in flyout menu
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyStockAdjustmentVisibility()

        ' Each stock adjustment right drives one item. The physical stock reconcile item below
        ' needs either of its own two rights.
        If UserRights.IsAllowed("stock_adjustment", "Add") = False Then
            MenuItem202.Visible = False
        Else
            MenuItem202.Visible = True
        End If

        If UserRights.IsAllowed("stock_adjustment", "View") = False Then
            MenuItem212.Visible = False
        Else
            MenuItem212.Visible = True
        End If

        ' The separator is only hidden here and never set visible in this method, so it stays
        ' hidden on later calls even if rights are granted. Both rights calls run because And does
        ' not short-circuit.
        If UserRights.IsAllowed("stock_adjustment", "Add") = False And UserRights.IsAllowed("stock_adjustment", "View") = False Then
            MenuSeparator22.Visible = False
        End If

        ' The reconcile item has no separate list and record items; either its View or its Add
        ' right is enough to show it.
        If UserRights.IsAllowed("physical_stock_reconcile", "View") = True OrElse UserRights.IsAllowed("physical_stock_reconcile", "Add") = True Then
            MenuItem232.Visible = True
        Else
            MenuItem232.Visible = False
        End If

        ' The parent MenuItem192 stays visible when any of the four rights is held; only a user
        ' lacking all of them loses the whole group.
        If UserRights.IsAllowed("stock_adjustment", "Add") = False AndAlso UserRights.IsAllowed("stock_adjustment", "View") = False AndAlso UserRights.IsAllowed("physical_stock_reconcile", "View") = False AndAlso UserRights.IsAllowed("physical_stock_reconcile", "Add") = False Then
            MenuItem192.Visible = False
        Else
            MenuItem192.Visible = True
        End If


    End Sub

    Private Sub ApplyManufacturingVisibility()
        ' With manufacturing off, the parent and all six child items are hidden and the method
        ' returns before any rights check, so assembled good and bill of material rights have no
        ' effect.
        If ManufacturingEnabled = False Then
            MenuItem30.Visible = False
            NinthMenuItem2.Visible = False
            TenthMenuItem2.Visible = False
            SeventhMenuItem2.Visible = False
            EleventhMenuItem2.Visible = False
            TwelfthMenuItem2.Visible = False
            EighthMenuItem2.Visible = False
            Exit Sub
        End If

        ' Set when either the assembled good group or the bill of material group stays visible,
        ' and then decides MenuItem30.
        Dim needToShow As Boolean = False

        If UserRights.IsAllowed("assembled_good", "Add") = False Then
            NinthMenuItem2.Visible = False
        Else
            NinthMenuItem2.Visible = True
        End If
        If UserRights.IsAllowed("assembled_good", "View") = False Then
            TenthMenuItem2.Visible = False
        Else
            TenthMenuItem2.Visible = True
        End If
        ' Assembled goods group: kept if the user may add or view assembled goods.
        If UserRights.IsAllowed("assembled_good", "Add") = False AndAlso UserRights.IsAllowed("assembled_good", "View") = False Then
            SeventhMenuItem2.Visible = False
        Else
            SeventhMenuItem2.Visible = True
            needToShow = True
        End If

        If UserRights.IsAllowed("bill_of_material", "Add") = False Then
            EleventhMenuItem2.Visible = False
        Else
            EleventhMenuItem2.Visible = True
        End If
        If UserRights.IsAllowed("bill_of_material", "View") = False Then
            TwelfthMenuItem2.Visible = False
        Else
            TwelfthMenuItem2.Visible = True
        End If
        ' Bill of material group, same either-right rule. Example: bill_of_material View alone
        ' shows TwelfthMenuItem2 and EighthMenuItem2 and, through needToShow, MenuItem30.
        If UserRights.IsAllowed("bill_of_material", "Add") = False AndAlso UserRights.IsAllowed("bill_of_material", "View") = False Then
            EighthMenuItem2.Visible = False
        Else
            EighthMenuItem2.Visible = True
            needToShow = True
        End If

        If needToShow = True Then
            MenuItem30.Visible = True
        Else
            MenuItem30.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Show or hide tab Accounting in flyout menu
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyAccountVisibility()

        ' Accounting items depend only on View rights; no Add right is consulted in this method.
        If UserRights.IsAllowed("bank_book", "View") = False Then
            MenuItem062.Visible = False
        Else
            MenuItem062.Visible = True
        End If

        If UserRights.IsAllowed("loan_account", "View") = False Then
            MenuItem092.Visible = False
        Else
            MenuItem092.Visible = True
        End If

        If UserRights.IsAllowed("asset_account", "View") = False Then
            MenuItem082.Visible = False
        Else
            MenuItem082.Visible = True
        End If

        If UserRights.IsAllowed("capital_account", "View") = False Then
            MenuItem072.Visible = False
        Else
            MenuItem072.Visible = True
        End If

        If UserRights.IsAllowed("other_income_account", "View") = False Then
            MenuItem242.Visible = False
        Else
            MenuItem242.Visible = True
        End If

        ' The tax payment item belongs to the same accounting group even though its item name
        ' differs in style from the others.
        If UserRights.IsAllowed("account_tax_payment", "View") = False Then
            NineteenthMenuItem2.Visible = False
        Else
            NineteenthMenuItem2.Visible = True
        End If


        ' The accounting parent is hidden only when all six View rights are denied. Any single one
        ' keeps it: for example, account_tax_payment View alone leaves MenuItem19 and
        ' NineteenthMenuItem2 visible.
        If UserRights.IsAllowed("bank_book", "View") = False AndAlso UserRights.IsAllowed("loan_account", "View") = False AndAlso UserRights.IsAllowed("asset_account", "View") = False AndAlso UserRights.IsAllowed("capital_account", "View") = False AndAlso UserRights.IsAllowed("other_income_account", "View") = False AndAlso UserRights.IsAllowed("account_tax_payment", "View") = False Then
            MenuItem19.Visible = False
        Else
            MenuItem19.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Show or hide tab Indirect Expense in flyout menu
    ''' </summary>
    Private Sub ApplyExpenseVisibility()
        ' Plays the role of needToShow for the expense area: set when either the expense group or
        ' the indirect expense group stays visible.
        Dim showGroupButton As Boolean = False

        If UserRights.IsAllowed("expense", "Add") = False Then
            SeventeenthMenuItem2.Visible = False
            ' AddExpenseButton mirrors the expense Add right by being enabled or disabled; it
            ' stays on screen either way.
            AddExpenseButton.Enabled = False
        Else
            SeventeenthMenuItem2.Visible = True
            AddExpenseButton.Enabled = True
        End If
        If UserRights.IsAllowed("expense", "View") = False Then
            EighteenthMenuItem2.Visible = False
        Else
            EighteenthMenuItem2.Visible = True
        End If
        If UserRights.IsAllowed("expense", "Add") = False AndAlso UserRights.IsAllowed("expense", "View") = False Then
            SixteenthMenuItem2.Visible = False
        Else
            SixteenthMenuItem2.Visible = True
            showGroupButton = True
        End If

        If UserRights.IsAllowed("indirect_expense", "Add") = False Then
            FourteenthMenuItem2.Visible = False
        Else
            FourteenthMenuItem2.Visible = True
        End If
        If UserRights.IsAllowed("indirect_expense", "View") = False Then
            FifteenthMenuItem2.Visible = False
        Else
            FifteenthMenuItem2.Visible = True
        End If

        ' Indirect expenses have no shortcut button; their group alone can keep ExpenseMenuItem
        ' visible.
        If UserRights.IsAllowed("indirect_expense", "Add") = False AndAlso UserRights.IsAllowed("indirect_expense", "View") = False Then
            ThirteenthMenuItem2.Visible = False
        Else
            ThirteenthMenuItem2.Visible = True
            showGroupButton = True
        End If


        If showGroupButton = True Then
            ExpenseMenuItem.Visible = True
        Else
            ExpenseMenuItem.Visible = False
        End If


    End Sub
    ''' <summary>
    ''' Show or not contact users
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyCustomerVisibility()


        ' Customer Add drives both the new-client menu item and the AddClientButton shortcut.
        If UserRights.IsAllowed("customer", "Add") = False Then
            NewClientMenuItem.Visible = False
            AddClientButton.Enabled = False
        Else
            NewClientMenuItem.Visible = True
            AddClientButton.Enabled = True
        End If
        ' Customer View controls the client search item and the "Search in Customer" option, then
        ' resets the combo selection as the sales and purchase methods do.
        If UserRights.IsAllowed("customer", "View") = False Then
            SearchClientsMenuItem.Visible = False

            If SearchTypeComboBox.Items.Contains("Search in Customer") = True Then
                SearchTypeComboBox.Items.Remove("Search in Customer")
            End If
            SearchTypeComboBox.SelectedIndex = 0

        Else
            SearchClientsMenuItem.Visible = True

            If SearchTypeComboBox.Items.Contains("Search in Customer") = False Then SearchTypeComboBox.Items.Add("Search in Customer")
            SearchTypeComboBox.SelectedIndex = 0

        End If

        ' Reads back the Visible values just set, so it must stay after those two blocks. Like
        ' MenuSeparator22, this separator is only hidden here and never shown again by a later
        ' call.
        If NewClientMenuItem.Visible = False And SearchClientsMenuItem.Visible = False Then
            MenuSeparator16.Visible = False
        End If


        If UserRights.IsAllowed("customer_loan", "Add") = False Then
            MenuItem172.Visible = False
        Else
            MenuItem172.Visible = True
        End If
        If UserRights.IsAllowed("customer_loan", "View") = False Then
            MenuItem182.Visible = False
        Else
            MenuItem182.Visible = True
        End If

        ' ClientMenuItem stays visible when any of the four customer and customer loan rights is
        ' held, so loan rights alone keep the client group.
        If UserRights.IsAllowed("customer", "Add") = False AndAlso UserRights.IsAllowed("customer", "View") = False AndAlso UserRights.IsAllowed("customer_loan", "Add") = False AndAlso UserRights.IsAllowed("customer_loan", "View") = False Then
            ClientMenuItem.Visible = False
        Else
            ClientMenuItem.Visible = True
        End If

        ' Button02 follows the customer payment Add right, independently of the menu rights above.
        If UserRights.IsAllowed("customer_payment", "Add") = True Then
            Button02.Enabled = True
        Else
            Button02.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Show or not staffs and staff payment
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyStaffVisibility()

        ' Staff section: Add shows AddStaffMenuItem, View shows SearchStaffMenuItem, and
        ' StaffSecondMenuItem stays if either is granted. No flag or shortcut button is involved.
        If UserRights.IsAllowed("staff", "Add") = False Then
            AddStaffMenuItem.Visible = False
        Else
            AddStaffMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("staff", "View") = False Then
            SearchStaffMenuItem.Visible = False
        Else
            SearchStaffMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("staff", "Add") = False AndAlso UserRights.IsAllowed("staff", "View") = False Then
            StaffSecondMenuItem.Visible = False
        Else
            StaffSecondMenuItem.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Show or hide tab Report in flyout menu
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyReportVisibility()
        ' Set by each report subgroup that stays visible (accounts, inventory, sales, customers,
        ' purchases, suppliers, expenses, staff, points, TCS and GST), and finally decides
        ' ReportToolStripMenuItem.
        Dim needToShow As Boolean = False

        '-------financial reports----------
        If UserRights.IsAllowed("cash_book_report", "View") = False Then
            ' Each financial report maps one View right to one item; the subgroup test after this
            ' block checks the same eight rights again.
            CashBookMenuItem.Visible = False
        Else
            CashBookMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("business_book_report", "View") = False Then
            MenuItem31.Visible = False
        Else
            MenuItem31.Visible = True
        End If
        If UserRights.IsAllowed("payment_paid_report", "View") = False Then
            TwentySixthMenuItem.Visible = False
        Else
            TwentySixthMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("payment_received_report", "View") = False Then
            PaymentRegisterMenuItem.Visible = False
            ' The payment received right also enables ImagePaymentSummary, the only shortcut in
            ' this method. The same right controls TabPageAmtRec in ApplyReportTabVisibility.
            ImagePaymentSummary.Enabled = False
        Else
            PaymentRegisterMenuItem.Visible = True
            ImagePaymentSummary.Enabled = True
        End If
        If UserRights.IsAllowed("daily_summary_report", "View") = False Then
            DailySummaryMenuItem.Visible = False
        Else
            DailySummaryMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("input_output_tax_report", "View") = False Then
            MenuItem06.Visible = False
        Else
            MenuItem06.Visible = True
        End If
        If UserRights.IsAllowed("profit_loss_summary_report", "View") = False Then
            ProfitLossSummaryMenuItem.Visible = False
        Else
            ProfitLossSummaryMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("chart_of_account_report", "View") = False Then
            TwentyNinthMenuItem.Visible = False
        Else
            TwentyNinthMenuItem.Visible = True
        End If

        ' AccountsMenuItem is shown if any of the eight financial report rights is granted, which
        ' also sets needToShow.
        If UserRights.IsAllowed("chart_of_account_report", "View") = True OrElse UserRights.IsAllowed("cash_book_report", "View") = True OrElse UserRights.IsAllowed("business_book_report", "View") = True OrElse UserRights.IsAllowed("payment_paid_report", "View") = True OrElse UserRights.IsAllowed("payment_received_report", "View") = True OrElse UserRights.IsAllowed("daily_summary_report", "View") = True OrElse UserRights.IsAllowed("input_output_tax_report", "View") = True OrElse UserRights.IsAllowed("profit_loss_summary_report", "View") = True Then
            AccountsMenuItem.Visible = True
            needToShow = True
        Else
            AccountsMenuItem.Visible = False
        End If


        '-------stock reports----------
        If UserRights.IsAllowed("item_register_report", "View") = False Then
            StockRegisterToolStripMenuItem.Visible = False
        Else
            StockRegisterToolStripMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("low_level_stock_report", "View") = False Then
            CriticalLevelToolStripMenuItem.Visible = False
        Else
            CriticalLevelToolStripMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("stock_availabiity_report", "View") = False Then
            StockAvailabilityToolStripMenuItem.Visible = False
        Else
            StockAvailabilityToolStripMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("stock_adjustment_report", "View") = False Then
            StockAdjustmentsToolStripMenuItem.Visible = False
        Else
            StockAdjustmentsToolStripMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("consumable_stock_report", "View") = False Then
            MaterialStockToolStripMenuItem.Visible = False
        Else
            MaterialStockToolStripMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("fast_moving_items_report", "View") = False Then
            FastMovingMenuItem.Visible = False
        Else
            FastMovingMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("item_not_moving_report", "View") = False Then
            NotMovingMenuItem.Visible = False
        Else
            NotMovingMenuItem.Visible = True
        End If

        ' Batch-related reports appear only when Defaults.ShowUnitColumn is true; otherwise all
        ' three are hidden whatever the rights.
        If Defaults.ShowUnitColumn = True Then
            If UserRights.IsAllowed("near_expiry_item_report", "View") = False Then
                MenuItem08.Visible = False
            Else
                MenuItem08.Visible = True
            End If

            If UserRights.IsAllowed("expired_item_batchwise_report", "View") = False Then
                MenuItem09.Visible = False
            Else
                MenuItem09.Visible = True
            End If

            If UserRights.IsAllowed("available_batch_report", "View") = False Then
                EleventhMenuItem.Visible = False
            Else
                EleventhMenuItem.Visible = True
            End If

        Else
            MenuItem08.Visible = False
            MenuItem09.Visible = False
            EleventhMenuItem.Visible = False
        End If

        ' The serial report item needs Defaults.SerialLabel to equal "Serial No"; any other label
        ' hides it whatever the right.
        If Defaults.SerialLabel = "Serial No" Then
            If UserRights.IsAllowed("available_serial_report", "View") = False Then
                TwelfthMenuItem.Visible = False
            Else
                TwelfthMenuItem.Visible = True
            End If
        Else
            TwelfthMenuItem.Visible = False
        End If

        If UserRights.IsAllowed("item_list_report", "View") = False Then
            ItemListToolStripMenuItem.Visible = False
        Else
            ItemListToolStripMenuItem.Visible = True
        End If

        ' Batch report rights count toward the inventory group only under the same ShowUnitColumn
        ' condition used above. A batch right alone therefore doesn't keep the group when that
        ' setting is off.
        If UserRights.IsAllowed("item_register_report", "View") = True OrElse UserRights.IsAllowed("low_level_stock_report", "View") = True OrElse UserRights.IsAllowed("stock_availabiity_report", "View") = True OrElse UserRights.IsAllowed("stock_adjustment_report", "View") = True OrElse UserRights.IsAllowed("consumable_stock_report", "View") = True OrElse UserRights.IsAllowed("fast_moving_items_report", "View") = True OrElse UserRights.IsAllowed("item_not_moving_report", "View") = True OrElse (Defaults.ShowUnitColumn = True AndAlso (UserRights.IsAllowed("near_expiry_item_report", "View") = True OrElse UserRights.IsAllowed("expired_item_batchwise_report", "View") = True OrElse UserRights.IsAllowed("available_batch_report", "View") = True)) OrElse UserRights.IsAllowed("available_serial_report", "View") = True OrElse UserRights.IsAllowed("item_list_report", "View") = True Then
            InventoryToolStripMenuItem.Visible = True
            needToShow = True
        Else
            InventoryToolStripMenuItem.Visible = False
        End If

        '-------sale reports----------
        If UserRights.IsAllowed("sale_ageing_report", "View") = False Then
            FirstMenuItem.Visible = False
        Else
            FirstMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("itemwise_sale_report", "View") = False Then
            ItemwiseSalesMenuItem.Visible = False
        Else
            ItemwiseSalesMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("invoicewise_sale_report", "View") = False Then
            SearchSalesMenuItem.Visible = False
        Else
            SearchSalesMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("invoicewise_profit_margin_report", "View") = False Then
            FourteenthMenuItem.Visible = False
        Else
            FourteenthMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("itemwise_profit_margin_report", "View") = False Then
            StockSaleProfitMenuItem.Visible = False
        Else
            StockSaleProfitMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("customerwise_profit_margin_report", "View") = False Then
            FifteenthMenuItem.Visible = False
        Else
            FifteenthMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("invoicewise_sale_summary_report", "View") = False Then
            SixthMenuItem.Visible = False
        Else
            SixthMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("customerwise_sale_summary_report", "View") = False Then
            FourthMenuItem.Visible = False
        Else
            FourthMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("itemwise_sale_summary_report", "View") = False Then
            FifthMenuItem.Visible = False
        Else
            FifthMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("active_recurring_report", "View") = False Then
            TwentyFifthMenuItem.Visible = False
        Else
            TwentyFifthMenuItem.Visible = True
        End If

        ' The warranty report needs Defaults.ShowQrCode as well as its View right; the sales group
        ' test below applies the same pairing.
        If Defaults.ShowQrCode = True Then
            If UserRights.IsAllowed("near_expiry_warranty_report", "View") = False Then
                TwentyThirdMenuItem.Visible = False
            Else
                TwentyThirdMenuItem.Visible = True
            End If
        Else
            TwentyThirdMenuItem.Visible = False
        End If

        If UserRights.IsAllowed("gst_sale_compatible_report", "View") = False Then
            ' The gst_sale_compatible_report right is used twice: here for SecondMenuItem under
            ' sales, and again for MenuItem142 under GST reports. One grant shows both items.
            SecondMenuItem.Visible = False
        Else
            SecondMenuItem.Visible = True
        End If

        ' Example: with ShowQrCode off, a user whose only sales report right is
        ' near_expiry_warranty_report sees neither TwentyThirdMenuItem nor SAlesToolStripMenuItem,
        ' and needToShow is left as earlier groups set it.
        If (Defaults.ShowQrCode = True AndAlso UserRights.IsAllowed("near_expiry_warranty_report", "View") = True) OrElse UserRights.IsAllowed("sale_ageing_report", "View") = True OrElse UserRights.IsAllowed("itemwise_sale_report", "View") = True OrElse UserRights.IsAllowed("invoicewise_sale_report", "View") = True OrElse UserRights.IsAllowed("invoicewise_profit_margin_report", "View") = True OrElse UserRights.IsAllowed("itemwise_profit_margin_report", "View") = True OrElse UserRights.IsAllowed("customerwise_profit_margin_report", "View") = True OrElse UserRights.IsAllowed("invoicewise_sale_summary_report", "View") = True OrElse UserRights.IsAllowed("customerwise_sale_summary_report", "View") = True OrElse UserRights.IsAllowed("itemwise_sale_summary_report", "View") = True OrElse UserRights.IsAllowed("active_recurring_report", "View") = True OrElse UserRights.IsAllowed("gst_sale_compatible_report", "View") = True Then
            SAlesToolStripMenuItem.Visible = True
            needToShow = True
        Else
            SAlesToolStripMenuItem.Visible = False
        End If

        '-------customer reports----------
        If UserRights.IsAllowed("customer_amount_due_report", "View") = False Then
            ' The amount due right also decides AmountDueTab in ApplyReportTabVisibility, so the
            ' menu item and the dashboard tab move together.
            AmountDueMenuItem.Visible = False
        Else
            AmountDueMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("customer_payment_history_report", "View") = False Then
            PaymentHistoryMenuItem2.Visible = False
        Else
            PaymentHistoryMenuItem2.Visible = True
        End If

        If UserRights.IsAllowed("customer_account_balances_report", "View") = False Then
            MenuItem34.Visible = False
        Else
            MenuItem34.Visible = True
        End If
        ' The customer report group needs any one of its three report rights.
        If UserRights.IsAllowed("customer_amount_due_report", "View") = True OrElse UserRights.IsAllowed("customer_payment_history_report", "View") = True OrElse UserRights.IsAllowed("customer_account_balances_report", "View") = True Then
            ClientsMenuItem.Visible = True
            needToShow = True
        Else
            ClientsMenuItem.Visible = False
        End If

        '-------purchase reports----------
        If UserRights.IsAllowed("purchase_ageing_report", "View") = False Then
            TenthMenuItem.Visible = False
        Else
            TenthMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("billwise_purchase_report", "View") = False Then
            SearchPurchasesToolStripMenuItem.Visible = False
        Else
            SearchPurchasesToolStripMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("itemwise_purchase_report", "View") = False Then
            ItemwisePurchasesMenuItem.Visible = False
        Else
            ItemwisePurchasesMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("billwise_purchase_summary_report", "View") = False Then
            SeventhMenuItem.Visible = False
        Else
            SeventhMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("itemwise_purchase_summary_report", "View") = False Then
            EighthMenuItem.Visible = False
        Else
            EighthMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("supplierwise_purchase_summary_report", "View") = False Then
            NinthMenuItem.Visible = False
        Else
            NinthMenuItem.Visible = True
        End If
        If UserRights.IsAllowed("gst_purchase_compatible_report", "View") = False Then
            ' Like the sales GST report, gst_purchase_compatible_report shows ThirdMenuItem here
            ' and MenuItem152 under GST reports.
            ThirdMenuItem.Visible = False
        Else
            ThirdMenuItem.Visible = True
        End If

        ' Purchases group: any of the seven purchase report rights keeps it and sets needToShow.
        If UserRights.IsAllowed("purchase_ageing_report", "View") = True OrElse UserRights.IsAllowed("billwise_purchase_report", "View") = True OrElse UserRights.IsAllowed("itemwise_purchase_report", "View") = True OrElse UserRights.IsAllowed("billwise_purchase_summary_report", "View") = True OrElse UserRights.IsAllowed("itemwise_purchase_summary_report", "View") = True OrElse UserRights.IsAllowed("supplierwise_purchase_summary_report", "View") = True OrElse UserRights.IsAllowed("gst_purchase_compatible_report", "View") = True Then
            PurchasesToolStripMenuItem.Visible = True
            needToShow = True
        Else
            PurchasesToolStripMenuItem.Visible = False
        End If

        '-------supplier reports----------
        If UserRights.IsAllowed("supplier_payment_history_report", "View") = False Then
            PaymentHistoryMenuItem.Visible = False
        Else
            PaymentHistoryMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("supplier_account_balances_report", "View") = False Then
            ' The supplier account balances right also decides FirstTabPage on the dashboard.
            SupplierAccountMenuItem.Visible = False
        Else
            SupplierAccountMenuItem.Visible = True
        End If

        ' The supplier report group is shown with either the payment history right or the account
        ' balances right.
        If UserRights.IsAllowed("supplier_payment_history_report", "View") = True OrElse UserRights.IsAllowed("supplier_account_balances_report", "View") = True Then
            SupplierMenuItem.Visible = True
            needToShow = True
        Else
            SupplierMenuItem.Visible = False
        End If

        '-------expense reports----------
        If UserRights.IsAllowed("expense_report", "View") = False Then
            SearchExpensesToolStripMenuItem.Visible = False
        Else
            SearchExpensesToolStripMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("indirect_expense_report", "View") = False Then
            TwentySixthMenuItem2.Visible = False
        Else
            TwentySixthMenuItem2.Visible = True
        End If

        ' Expense report group: either the expense report right or the indirect expense report
        ' right.
        If UserRights.IsAllowed("expense_report", "View") = True OrElse UserRights.IsAllowed("indirect_expense_report", "View") = True Then
            ExpensesToolStripMenuItem.Visible = True
            needToShow = True
        Else
            ExpensesToolStripMenuItem.Visible = False
        End If

        '-------staff reports----------
        If UserRights.IsAllowed("staff_salary_report", "View") = False Then
            MonthlySalaryMenuItem.Visible = False
        Else
            MonthlySalaryMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("staff_commission_report", "View") = False Then
            CommissionsMenuItem.Visible = False
        Else
            CommissionsMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("staff_attendance_report", "View") = False Then
            SearchAttendanceMenuItem.Visible = False
        Else
            SearchAttendanceMenuItem.Visible = True
        End If

        If UserRights.IsAllowed("staff_payment_history_report", "View") = False Then
            MenuItem36.Visible = False
        Else
            MenuItem36.Visible = True
        End If

        ' Staff reports group: any of the salary, commission, attendance or payment history
        ' rights.
        If UserRights.IsAllowed("staff_salary_report", "View") = True OrElse UserRights.IsAllowed("staff_commission_report", "View") = True OrElse UserRights.IsAllowed("staff_attendance_report", "View") = True OrElse UserRights.IsAllowed("staff_payment_history_report", "View") = True Then
            StaffMenuItem.Visible = True
            needToShow = True
        Else
            StaffMenuItem.Visible = False
        End If

        '-------customer points----------
        If RewardPointsEnabled = True Then
            ' Point reports are evaluated only when reward points are enabled; otherwise the
            ' branch below hides the group and both reports and leaves needToShow unchanged.
            If UserRights.IsAllowed("earned_point_report", "View") = False Then
                SeventeenthMenuItem.Visible = False
            Else
                SeventeenthMenuItem.Visible = True
            End If

            If UserRights.IsAllowed("used_point_report", "View") = False Then
                EighteenthMenuItem.Visible = False
            Else
                EighteenthMenuItem.Visible = True
            End If

            '-------membership reports----------
            If UserRights.IsAllowed("earned_point_report", "View") = True OrElse UserRights.IsAllowed("used_point_report", "View") = True Then
                ' A user holding either point report right keeps the points group and counts
                ' toward the Report entry.
                SixteenthMenuItem.Visible = True
                needToShow = True
            Else
                SixteenthMenuItem.Visible = False
            End If
        Else
            SixteenthMenuItem.Visible = False
            SeventeenthMenuItem.Visible = False
            EighteenthMenuItem.Visible = False
        End If

        '-------TCS reports----------
        If Defaults.ShowTax = True Then
            ' When Defaults.ShowTax is false, only the group item MenuItem032 is hidden. Its two
            ' children aren't set in that case and keep whatever visibility they had.
            If UserRights.IsAllowed("tcs_payable_report", "View") = False Then
                MenuItem042.Visible = False
            Else
                MenuItem042.Visible = True
            End If

            If UserRights.IsAllowed("tcs_receivable_report", "View") = False Then
                MenuItem052.Visible = False
            Else
                MenuItem052.Visible = True
            End If

            If UserRights.IsAllowed("tcs_payable_report", "View") = True OrElse UserRights.IsAllowed("tcs_receivable_report", "View") = True Then
                MenuItem032.Visible = True
                needToShow = True
            Else
                MenuItem032.Visible = False
            End If
        Else
            MenuItem032.Visible = False
        End If

        '-------GST reports----------
        Dim gstReportGroupButton As Boolean = False
        ' The GST area has two levels: gstReportGroupButton records whether the inner
        ' compatible-report group MenuItem132 stayed visible, so the outer group can reuse the
        ' result.
        If UserRights.IsAllowed("gst_sale_compatible_report", "View") = False Then
            MenuItem142.Visible = False
        Else
            MenuItem142.Visible = True
        End If

        If UserRights.IsAllowed("gst_purchase_compatible_report", "View") = False Then
            MenuItem152.Visible = False
        Else
            MenuItem152.Visible = True
        End If

        If UserRights.IsAllowed("gst_compatible_indirect_expense_report", "View") = False Then
            TwentySeventhMenuItem2.Visible = False
        Else
            TwentySeventhMenuItem2.Visible = True
        End If

        ' Inner GST-compatible group: any of the three compatible report rights shows MenuItem132.
        ' It doesn't touch needToShow directly.
        If UserRights.IsAllowed("gst_sale_compatible_report", "View") = True OrElse UserRights.IsAllowed("gst_purchase_compatible_report", "View") = True OrElse UserRights.IsAllowed("gst_compatible_indirect_expense_report", "View") = True Then
            MenuItem132.Visible = True
            gstReportGroupButton = True
        Else
            MenuItem132.Visible = False
        End If

        If UserRights.IsAllowed("gstr1_report", "View") = False Then
            MenuItem112.Visible = False
        Else
            MenuItem112.Visible = True
        End If

        If UserRights.IsAllowed("gstr3b_report", "View") = False Then
            MenuItem122.Visible = False
        Else
            MenuItem122.Visible = True
        End If

        ' The outer GST group MenuItem102 shows when the inner group is visible or either GSTR
        ' report is allowed. Example: gstr3b_report View alone shows MenuItem122 and MenuItem102
        ' while MenuItem132 stays hidden.
        If gstReportGroupButton = True OrElse UserRights.IsAllowed("gstr1_report", "View") OrElse UserRights.IsAllowed("gstr3b_report", "View") Then
            MenuItem102.Visible = True
            needToShow = True
        Else
            MenuItem102.Visible = False
        End If

        '-------group report----------
        If needToShow = True Then
            ' The Report entry is shown when at least one of the eleven subgroups set needToShow.
            ReportToolStripMenuItem.Visible = True
        Else
            ReportToolStripMenuItem.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Sets several tool items, each from a single right. Restaurant businesses lose the barcode
    ''' item and the import group regardless of rights.
    ''' </summary>
    Private Sub ApplyImportVisibility()

        ' Reminders and SMS are keyed by the rights reminder_management_right and
        ' global_allow_sms, each checked only for View.
        If UserRights.IsAllowed("reminder_management_right", "View") = True Then
            RemindersMenuItem.Visible = True
        Else
            RemindersMenuItem.Visible = False
        End If

        If UserRights.IsAllowed("global_allow_sms", "View") = True Then
            SendSmsMenuItem.Visible = True
        Else
            SendSmsMenuItem.Visible = False
        End If

        ' Restaurants never get the barcode item; other businesses need the generate_barcode View
        ' right.
        If BusinessType = "Restaurant" Then
            MenuItem07.Visible = False
        Else
            If UserRights.IsAllowed("generate_barcode", "View") = True Then
                MenuItem07.Visible = True
            Else
                MenuItem07.Visible = False
            End If

        End If

        ' This item follows the item_master Add right, the only Add check in this method.
        If UserRights.IsAllowed("item_master", "Add") = True Then
            TwentyFourthMenuItem.Visible = True
        Else
            TwentyFourthMenuItem.Visible = False
        End If

        ' The two import items are set before the restaurant exit below, so they still follow
        ' their rights for restaurants even though their group MenuItem03 is then hidden.
        If UserRights.IsAllowed("item_import", "View") = True Then
            MenuItem04.Visible = True
        Else
            MenuItem04.Visible = False
        End If

        If UserRights.IsAllowed("customer_import", "View") = True Then
            MenuItem05.Visible = True
        Else
            MenuItem05.Visible = False
        End If

        If BusinessType = "Restaurant" Then
            ' For restaurants the import group is hidden and the method ends. Since this is the
            ' last step, returning here skips only the group's own rights check.
            MenuItem03.Visible = False
            Exit Sub
        End If

        ' The import group shows if either import right is held.
        If UserRights.IsAllowed("item_import", "View") = True OrElse UserRights.IsAllowed("customer_import", "View") = True Then
            MenuItem03.Visible = True
        Else
            MenuItem03.Visible = False
        End If
    End Sub

End Class
