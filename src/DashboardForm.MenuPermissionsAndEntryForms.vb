' Wires the dashboard's menus to the screens they open, and decides which Master menu entries the
' current user may see. ApplyMenuPermissions reads UserRights and BusinessType, sets the Visible
' flag of every Master entry, and collects in one flag whether any entry is shown, which then
' decides the parent menu. Most click handlers first call HasOtherOpenForms, which scans
' Application.OpenForms. They then show their screen's default instance, owned by the dashboard,
' unless that screen is already visible. Some handlers also check a right first, set the shared
' DocumentType or GstSearchForm._reportType, log the click through LogMenuClick, or query the
' OnlineStore table before choosing a screen.
Imports System.Data.SqlServerCe

Partial Public Class DashboardForm
    Inherits Form

    ''' <summary>
    ''' Every entry is set in both branches, never left as it was. Running this again after the
    ''' rights or the business type change therefore leaves no entry visible from an earlier run.
    ''' </summary>
    Private Sub ApplyMenuPermissions()
        ' anyVisible is a local that starts False on every call. The code below only ever sets it
        ' to True and never back to False, so it ends True exactly when at least one of the
        ' branches that sets it was taken.
        Dim anyVisible As Boolean
        ' Each visibility rule below reads the current answer from UserRights.IsAllowed, so
        ' calling this method again after a login or a rights change gives a result based only on
        ' the new rights.
        anyVisible = False
        ' Both item entry menus hang on the single Add right, so they are always shown or hidden
        ' together.
        If Not UserRights.IsAllowed("item_master", "Add") Then
            ' Example: a user with item_master View but not Add arrives here. Both entry menus are
            ' hidden, yet the View branch below still shows MenuItem18 and sets anyVisible, so the
            ' Master menu stays visible.
            MenuItem16.Visible = False
            MenuItem17.Visible = False
        Else
            MenuItem16.Visible = True
            MenuItem17.Visible = True
            ' This one assignment counts both item entry menus toward the Master menu, because
            ' they share one condition.
            anyVisible = True
        End If
        ' Item list visibility depends on the View right alone, separate from the Add right that
        ' controls the entry menus.
        If Not UserRights.IsAllowed("item_master", "View") Then
            ' MenuItem18 opens ItemSearchForm, which two handlers without a Handles clause also
            ' show. Hiding this entry therefore affects only this menu path to the item list.
            MenuItem18.Visible = False
        Else
            MenuItem18.Visible = True
            anyVisible = True
        End If
        ' The discount Add and View rights are each read twice: once here for the child entry, and
        ' again in the OrElse test for TwentySeventhMenuItem below. A change to either right
        ' string has to be made in both places.
        If Not UserRights.IsAllowed("discount_schemes_master", "Add") Then
            MenuItem012.Visible = False
        Else
            ' MenuItem012 opens AddDiscountSchemeForm and MenuItem022 opens
            ' DiscountSchemeSearchForm, so Add governs creating schemes and View governs listing
            ' them.
            MenuItem012.Visible = True
        End If
        If Not UserRights.IsAllowed("discount_schemes_master", "View") Then
            MenuItem022.Visible = False
        Else
            MenuItem022.Visible = True
        End If
        ' TwentySeventhMenuItem holds MenuItem012 and MenuItem022, so it is shown when either
        ' discount right is granted. As with MenuItem10, anyVisible is set here rather than by the
        ' two children.
        If UserRights.IsAllowed("discount_schemes_master", "Add") OrElse UserRights.IsAllowed("discount_schemes_master", "View") Then
            ' Example: a user holding only discount_schemes_master View still gets
            ' TwentySeventhMenuItem and MenuItem022. MenuItem012 stays hidden, because its own Add
            ' test failed above.
            TwentySeventhMenuItem.Visible = True
            anyVisible = True
        Else
            TwentySeventhMenuItem.Visible = False
        End If
        ' Brand, group and bank entries stand alone with no parent condition, so each one sets
        ' anyVisible directly when its View right is granted. None of the three is tied to an Add
        ' right anywhere in this file.
        If Not UserRights.IsAllowed("brand_master", "View") Then
            BrandMasterMenuItem.Visible = False
        Else
            BrandMasterMenuItem.Visible = True
            anyVisible = True
        End If
        If Not UserRights.IsAllowed("group_master", "View") Then
            GroupMasterMenuItem.Visible = False
        Else
            GroupMasterMenuItem.Visible = True
            anyVisible = True
        End If
        If Not UserRights.IsAllowed("bank_master", "View") Then
            ' MenuItem20 opens BankAccountForm, the same screen that MenuItem062_Click opens. Only
            ' MenuItem20's visibility is decided here.
            MenuItem20.Visible = False
        Else
            MenuItem20.Visible = True
            ' A user whose only Master right is bank_master View still ends with the Master menu
            ' shown, through this single assignment.
            anyVisible = True
        End If
        ' Recipe, kitchen and table entries exist only for the "Restaurant" business type. The
        ' match is exact. Any other value takes the Else branch and hides all four entries,
        ' whatever rights the user holds.
        If BusinessType = "Restaurant" Then
            ' Inside the restaurant branch the recipe entries split by right, as the item entries
            ' do. TwentiethMenuItem opens SearchRecipesForm and follows View, while
            ' NineteenthMenuItem opens AddRecipeForm and follows Add.
            If Not UserRights.IsAllowed("recipe_master", "View") Then
                TwentiethMenuItem.Visible = False
            Else
                TwentiethMenuItem.Visible = True
                anyVisible = True
            End If
            ' Kitchen and table entries below have only a View test. No restaurant entry has a
            ' parent test of its own, so each one sets anyVisible itself.
            If Not UserRights.IsAllowed("recipe_master", "Add") Then
                NineteenthMenuItem.Visible = False
            Else
                NineteenthMenuItem.Visible = True
                anyVisible = True
            End If
            If Not UserRights.IsAllowed("kitchen_master", "View") Then
                TwentyFirstMenuItem.Visible = False
            Else
                TwentyFirstMenuItem.Visible = True
                anyVisible = True
            End If
            If Not UserRights.IsAllowed("table_master", "View") Then
                TwentySecondMenuItem.Visible = False
            Else
                TwentySecondMenuItem.Visible = True
                anyVisible = True
            End If
        Else
            ' None of these four assignments sets anyVisible. For any business type other than
            ' Restaurant, the restaurant entries can therefore never keep MasterMenuItem visible.
            TwentiethMenuItem.Visible = False
            NineteenthMenuItem.Visible = False
            TwentyFirstMenuItem.Visible = False
            TwentySecondMenuItem.Visible = False
        End If
        ' The six entries below MenuItem10 follow their own View rights. Their combined effect on
        ' the parent is worked out further down.
        If Not UserRights.IsAllowed("unit_master", "View") Then
            ' Example: a user with holiday_master View as the only right in this group sees
            ' MenuItem13 alone under MenuItem10. The combined test further down then keeps
            ' MenuItem10, and through anyVisible the Master menu, visible.
            MenuItem11.Visible = False
        Else
            MenuItem11.Visible = True
        End If
        ' MenuItem12 opens ExpenseMasterForm. The expense entries under FourteenthMenuItem2 and
        ' FifteenthMenuItem2 are handled elsewhere and do not depend on this right here.
        If Not UserRights.IsAllowed("expense_master", "View") Then
            MenuItem12.Visible = False
        Else
            MenuItem12.Visible = True
        End If
        If Not UserRights.IsAllowed("holiday_master", "View") Then
            MenuItem13.Visible = False
        Else
            MenuItem13.Visible = True
        End If
        ' Department and designation entries follow the same one-right rule as the others in this
        ' group. Their screens, DepartmentMasterForm and DesignationMasterForm, check no right
        ' when opened.
        If Not UserRights.IsAllowed("department_master", "View") Then
            MenuItem14.Visible = False
        Else
            MenuItem14.Visible = True
        End If
        If Not UserRights.IsAllowed("designation_master", "View") Then
            MenuItem15.Visible = False
        Else
            MenuItem15.Visible = True
        End If
        ' MenuItem35 is the last child of MenuItem10, and location_master View is the last term of
        ' the parent's OrElse chain.
        If Not UserRights.IsAllowed("location_master", "View") Then
            MenuItem35.Visible = False
        Else
            MenuItem35.Visible = True
        End If
        ' MenuItem10 is the parent of the six entries set just above, and it stays visible while
        ' any one of them is allowed. Those six do not set anyVisible themselves, so this line
        ' alone counts them toward MasterMenuItem. A new child added under MenuItem10 has to be
        ' added to this condition as well.
        If UserRights.IsAllowed("unit_master", "View") OrElse UserRights.IsAllowed("expense_master", "View") OrElse UserRights.IsAllowed("holiday_master", "View") OrElse UserRights.IsAllowed("department_master", "View") OrElse UserRights.IsAllowed("designation_master", "View") OrElse UserRights.IsAllowed("location_master", "View") Then
            ' OrElse stops at the first granted right. With unit_master View granted, the
            ' remaining five rights are not asked about for this line.
            MenuItem10.Visible = True
            anyVisible = True
        Else
            MenuItem10.Visible = False
        End If
        ' MasterMenuItem is shown only when at least one entry beneath it is visible, so a user
        ' with no master rights never sees an empty Master menu. A new entry added above must set
        ' anyVisible when it is shown, or the whole menu can stay hidden even though that entry is
        ' allowed.
        If anyVisible = True Then
            ' Example: when a user's only Master right is discount_schemes_master View,
            ' TwentySeventhMenuItem is the sole place that set anyVisible, and that is enough to
            ' show the menu here.
            MasterMenuItem.Visible = True
        Else
            MasterMenuItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Every menu handler calls this first, so a screen opens only when no window other than the
    ''' dashboard and toast messages is open. That keeps one working screen at a time. When no other
    ''' form is open the loop matches nothing and the result is False. A window that closed itself
    ''' in its own Load stays listed, disposed, under Mono; it is not counted.
    ''' </summary>
    Public Function HasOtherOpenForms() As Boolean
        ' The loop returns on the first form that qualifies, so it makes at most one pass over the
        ' open forms. Example: with the dashboard, a toast and ProductEntryForm open, the
        ' dashboard and the toast fail the Name test, and ProductEntryForm makes the function
        ' return True.
        For Each ofrm As Form In Application.OpenForms
            ' Forms are matched by their Name property, not by type or by reference. The dashboard
            ' is left out only while its Name stays "frmdashboard", and toast pop-ups only while
            ' theirs stays "ToastMessage". If either Name changes, this returns True whenever that
            ' form is open, and every menu handler below then does nothing.
            If ofrm.Name <> "frmdashboard" And ofrm.Name <> "ToastMessage" And Not ofrm.IsDisposed Then
                ' VB's And does not short-circuit, so all three tests are evaluated for each form
                ' before the combined result is checked.
                Return True
            End If
        Next
        ' False is reached when every open form is the dashboard, a toast or already disposed.
        ' Every caller treats False as permission to open its own screen.
        Return False
    End Function

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only when attached with AddHandler or called
    ''' directly. Unlike OnGstr3bMenuClickAlt, it does not call LogMenuClick.
    ''' </summary>
    Private Sub OnGstr3bMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            ' The guard tests Gstr3bForm while MainWindow is the window that opens. Both GSTR3B
            ' handlers follow this same pattern.
            If GstrReportForm.Visible = False Then
                ' Show runs before _reportType is assigned on the next line. Anything
                ' GstSearchForm does during Show, such as its Load, cannot rely on the value this
                ' click sets.
                GstSearchForm.Show(Me)
                GstSearchForm._reportType = "GSTR3B"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Show(Me) makes the dashboard the owner of the opened screen, so the screen stays in front of
    ''' the dashboard and closes with it. The Visible check stops a repeated click from calling Show
    ''' again on a screen that is already showing. The same instance is reused on each click.
    ''' </summary>
    Private Sub ShowProductEntryForm(ByVal sender As Object, ByVal e As EventArgs)
        ' With no Handles clause, this runs only when attached elsewhere or called directly. It
        ' applies the same two guards as MenuItem16_Click: no other window open, then the screen
        ' not already visible.
        If HasOtherOpenForms() = False Then
            If ProductEntryForm.Visible = False Then
                ' ProductEntryForm here is the My.Forms default instance. Once that instance has
                ' been closed and disposed, the next access creates a new one, so a reopened
                ' screen starts with fresh state.
                ProductEntryForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ShowItemSearchForm, MenuItem18_Click and OnBwzxThirdMenuClick all show the same
    ''' ItemSearchForm with identical guards. A change to how the item list opens has to be made in
    ''' all three.
    ''' </summary>
    Private Sub ShowItemSearchForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If ItemSearchForm.Visible = False Then
                ItemSearchForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This opens the same screen as the handler above, bound to MenuItem16. Keep the two in step.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem16.Click
        If HasOtherOpenForms() = False Then
            If ProductEntryForm.Visible = False Then
                ' No item_master Add right is checked at click time. The handler relies on
                ' ApplyMenuPermissions having hidden MenuItem16 from users who lack that right.
                ProductEntryForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem17 shares the item_master Add right with MenuItem16 in ApplyMenuPermissions,
    ''' although it opens ServiceMasterForm instead of ProductEntryForm.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem17.Click
        If HasOtherOpenForms() = False Then
            If ServiceMasterForm.Visible = False Then
                ServiceMasterForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem18.Click
        If HasOtherOpenForms() = False Then
            ' A second click while ItemSearchForm is on screen fails the Visible test and does
            ' nothing, which leaves the open list as it is.
            If ItemSearchForm.Visible = False Then
                ItemSearchForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem022 is shown only with discount_schemes_master View. This handler does not ask for
    ''' that right again.
    ''' </summary>
    Private Sub MenuItem022_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem022.Click
        If HasOtherOpenForms() = False Then
            If DiscountSchemeSearchForm.Visible = False Then
                DiscountSchemeSearchForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem012_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem012.Click
        If HasOtherOpenForms() = False Then
            ' AddDiscountSchemeForm is reached only through MenuItem012 in this file, and that
            ' entry is visible only with discount_schemes_master Add.
            If AddDiscountSchemeForm.Visible = False Then
                AddDiscountSchemeForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This opens the same screen as the MenuItem17 handler. Keep the two in step.
    ''' </summary>
    Private Sub ShowServiceMasterForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If ServiceMasterForm.Visible = False Then
                ServiceMasterForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The four restaurant handlers below do not test BusinessType themselves. For other business
    ''' types their menu items are hidden by ApplyMenuPermissions, and that hiding is the only gate.
    ''' </summary>
    Private Sub NineteenthMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NineteenthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If AddRecipeForm.Visible = False Then
                AddRecipeForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub TwentiethMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TwentiethMenuItem.Click
        If HasOtherOpenForms() = False Then
            If SearchRecipesForm.Visible = False Then
                SearchRecipesForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' KitchenMasterForm and TableMasterForm open with no right checked here. Their menu entries
    ''' follow kitchen_master View and table_master View.
    ''' </summary>
    Private Sub TwentyFirstMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TwentyFirstMenuItem.Click
        If HasOtherOpenForms() = False Then
            If KitchenMasterForm.Visible = False Then
                KitchenMasterForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub TwentySecondMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TwentySecondMenuItem.Click
        If HasOtherOpenForms() = False Then
            If TableMasterForm.Visible = False Then
                TableMasterForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem20 and MenuItem062 show the same BankAccountForm instance. A click on either one
    ''' while the other's screen is open does nothing.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem20.Click
        If HasOtherOpenForms() = False Then
            If BankAccountForm.Visible = False Then
                BankAccountForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' BrandMasterForm and GroupMasterForm open with no right checked at click time. Only the View
    ''' rights that decide their menu visibility stand in front of them.
    ''' </summary>
    Private Sub BrandMasterMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrandMasterMenuItem.Click
        If HasOtherOpenForms() = False Then
            If BrandMasterForm.Visible = False Then
                BrandMasterForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub GroupMasterMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GroupMasterMenuItem.Click
        If HasOtherOpenForms() = False Then
            If GroupMasterForm.Visible = False Then
                GroupMasterForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem11 through MenuItem15 and MenuItem35 are the six children of MenuItem10, and each
    ''' opens its own master screen with the shared two-step guard.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem11.Click
        If HasOtherOpenForms() = False Then
            If UnitMasterForm.Visible = False Then
                UnitMasterForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem12.Click
        If HasOtherOpenForms() = False Then
            If ExpenseMasterForm.Visible = False Then
                ExpenseMasterForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' LocationMasterForm is listed out of numeric order among the MenuItem10 children but behaves
    ''' exactly like its siblings.
    ''' </summary>
    Private Sub MenuItem35_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem35.Click
        If HasOtherOpenForms() = False Then
            If LocationMasterForm.Visible = False Then
                LocationMasterForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem13.Click
        If HasOtherOpenForms() = False Then
            If HolidayMasterForm.Visible = False Then
                HolidayMasterForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem14.Click
        If HasOtherOpenForms() = False Then
            If DepartmentMasterForm.Visible = False Then
                DepartmentMasterForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem15.Click
        If HasOtherOpenForms() = False Then
            If DesignationMasterForm.Visible = False Then
                DesignationMasterForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    Private Sub ToolsMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ToolsForm.Visible = False Then
                ToolsForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub UtilitiesMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UtilitiesMenuItem.Click
        If HasOtherOpenForms() = False Then
            If UtilitiesForm.Visible = False Then
                UtilitiesForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ImportMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ImportForm.Visible = False Then
                ImportForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ExportMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ExportForm.Visible = False Then
                ExportForm.Show(Me)
            End If
        End If
    End Sub
#End If

    ''' <summary>
    ''' OnBwzxThirdMenuClick has no Handles clause and is the third path to ItemSearchForm, behaving
    ''' exactly like MenuItem18_Click once it is attached.
    ''' </summary>
    Private Sub OnBwzxThirdMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If ItemSearchForm.Visible = False Then
                ItemSearchForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnLowStockReportClick(ByVal sender As Object, ByVal e As EventArgs)
        ' The right is checked before the open-window check. A user without the right gets no
        ' response whether or not other windows are open.
        If UserRights.IsAllowed("low_level_stock_report", "View") Then
            If HasOtherOpenForms() = False Then
                If LowLevelStockForm.Visible = False Then
                    ' IsAllowed is asked again on every click, so this gate follows whatever
                    ' UserRights reports at that moment, independent of the menu visibility set
                    ' earlier.
                    LowLevelStockForm.Show(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The invoice View right is required. Without it the click does nothing and shows no message.
    ''' The restaurant business type uses its own invoice list.
    ''' </summary>
    Private Sub OnUnpaidInvoiceClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Example: a restaurant user with invoice View and no other window open sets DocumentType
        ' to "UNPAID INVOICE" and opens SaleHistoryForm. Any other business type opens
        ' InvoiceListForm with the same title.
        If UserRights.IsAllowed("invoice", "View") Then
            If HasOtherOpenForms() = False Then
                If BusinessType = "Restaurant" Then
                    If SaleHistoryForm.Visible = False Then
                        ' DocumentType is set before Show, so the title is already in place when
                        ' the list starts up. Both invoice lists and the purchase list share this
                        ' one field, and nothing here clears it afterwards.
                        DocumentType = "UNPAID INVOICE"
                        SaleHistoryForm.Show(Me)
                    End If
                Else
                    If InvoiceListForm.Visible = False Then
                        ' The Visible test comes before this assignment. A click while the list is
                        ' already showing therefore leaves the title it was opened with unchanged.
                        DocumentType = "UNPAID INVOICE"
                        InvoiceListForm.Show(Me)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This matches the unpaid handler except for the title, which is the only thing telling the
    ''' shared list which view was requested.
    ''' </summary>
    Private Sub OnOverdueInvoiceClick(ByVal sender As Object, ByVal e As EventArgs)
        If UserRights.IsAllowed("invoice", "View") Then
            If HasOtherOpenForms() = False Then
                If BusinessType = "Restaurant" Then
                    ' The overdue path mirrors the unpaid path branch for branch. A new business
                    ' type that needs its own list has to be added to both handlers and to
                    ' OnInvoiceListClick.
                    If SaleHistoryForm.Visible = False Then
                        DocumentType = "OVERDUE INVOICE"
                        SaleHistoryForm.Show(Me)
                    End If
                Else
                    If InvoiceListForm.Visible = False Then
                        DocumentType = "OVERDUE INVOICE"
                        InvoiceListForm.Show(Me)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The purchase_bill View right gates the unpaid purchase view. The plain purchase bill list
    ''' handler further down checks no right and leaves DocumentType as it is.
    ''' </summary>
    Private Sub OnUnpaidPurchaseClick(ByVal sender As Object, ByVal e As EventArgs)
        ' SearchPurchasesForm is the same instance that MenuItem51_Click opens. Only this path
        ' requires purchase_bill View and sets a title.
        If UserRights.IsAllowed("purchase_bill", "View") Then
            If HasOtherOpenForms() = False Then
                If SearchPurchasesForm.Visible = False Then
                    DocumentType = "UNPAID PURCHASE"
                    SearchPurchasesForm.Show(Me)
                End If
            End If
        End If
    End Sub

#If False Then
    Private Sub ReceiptMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReceiptMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ReceiptForm.Visible = False Then
                ReceiptForm.Show(Me)
            End If
        End If
    End Sub
#End If

    ''' <summary>
    ''' ShowPaymentForm has no Handles clause, so it runs when attached with AddHandler or called
    ''' directly. It checks no payment right before opening PaymentForm.
    ''' </summary>
    Private Sub ShowPaymentForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If PaymentForm.Visible = False Then
                PaymentForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    Private Sub AccountMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AccountMenuItem.Click
        If HasOtherOpenForms() = False Then
            If AccountForm.Visible = False Then
                AccountForm.Show(Me)
            End If
        End If
    End Sub
#End If

    ''' <summary>
    ''' The staff account and staff search handlers check no right at click time. They differ only
    ''' in which form they show.
    ''' </summary>
    Private Sub AddStaffMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddStaffMenuItem.Click
        If HasOtherOpenForms() = False Then
            If StaffAccountForm.Visible = False Then
                StaffAccountForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub SearchStaffMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchStaffMenuItem.Click
        If HasOtherOpenForms() = False Then
            If StaffSearchForm.Visible = False Then
                StaffSearchForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    Private Sub ContraMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContraMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ContraForm.Visible = False Then
                ContraForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ContraListMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContraListMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ContraList.Visible = False Then
                ContraList.Show(Me)
            End If
        End If
    End Sub

    Private Sub JournalMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles JournalMenuItem.Click
        If HasOtherOpenForms() = False Then
            If JournalForm.Visible = False Then
                JournalForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub JournalListMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles JournalListMenuItem.Click
        If HasOtherOpenForms() = False Then
            If JournalList.Visible = False Then
                JournalList.Show(Me)
            End If
        End If
    End Sub
#End If

    ''' <summary>
    ''' FourteenthMenuItem2 opens IndirectExpenseForm and FifteenthMenuItem2 opens
    ''' GstExpenseSearchForm. Neither handler looks at an expense right here.
    ''' </summary>
    Private Sub FourteenthMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FourteenthMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If IndirectExpenseForm.Visible = False Then
                IndirectExpenseForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub FifteenthMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FifteenthMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If GstExpenseSearchForm.Visible = False Then
                GstExpenseSearchForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ShowAccountsForm and FifthMenuItem2_Click both open AccountsForm, and ShowSupplierSearchForm
    ''' and SixthMenuItem2_Click both open SupplierSearchForm. Each pair has to be kept in step.
    ''' </summary>
    Private Sub ShowAccountsForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If AccountsForm.Visible = False Then
                AccountsForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ShowSupplierSearchForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If SupplierSearchForm.Visible = False Then
                SupplierSearchForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub FifthMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FifthMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If AccountsForm.Visible = False Then
                AccountsForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub SixthMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SixthMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If SupplierSearchForm.Visible = False Then
                SupplierSearchForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub TwentyFirstMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TwentyFirstMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If frmsearchsuppcreditnote.Visible = False Then
                frmsearchsuppcreditnote.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ShowSearchCustomersForm and SearchClientsMenuItem_Click show the same SearchCustomersForm.
    ''' The menu-bound one is SearchClientsMenuItem_Click.
    ''' </summary>
    Private Sub ShowSearchCustomersForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If SearchCustomersForm.Visible = False Then
                SearchCustomersForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ShowCustomerPaymentForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If CustomerPaymentForm.Visible = False Then
                CustomerPaymentForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    Private Sub CustomerPaymentListMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CustomerPaymentListMenuItem.Click
        If HasOtherOpenForms() = False Then
            If CustomerPaymentList.Visible = False Then
                CustomerPaymentList.Show(Me)
            End If
        End If
    End Sub
#End If

    ''' <summary>
    ''' MenuItem50 opens purchase entry and MenuItem51 the purchase list. Neither checks
    ''' purchase_bill rights, unlike OnUnpaidPurchaseClick.
    ''' </summary>
    Private Sub MenuItem50_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem50.Click
        If HasOtherOpenForms() = False Then
            If PurchaseEntryForm.Visible = False Then
                PurchaseEntryForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem51_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem51.Click
        If HasOtherOpenForms() = False Then
            ' Example: after OnUnpaidPurchaseClick has set "UNPAID PURCHASE", opening the list
            ' here still finds that string in DocumentType, because this handler does not assign
            ' it.
            If SearchPurchasesForm.Visible = False Then
                SearchPurchasesForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ThirdMenuItem2_Click and ShowPurchaseOrderForm both open PurchaseOrderForm.
    ''' FourthMenuItem2_Click and ShowPurchaseOrderSearchForm both open PurchaseOrderSearchForm.
    ''' </summary>
    Private Sub ThirdMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ThirdMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If PurchaseOrderForm.Visible = False Then
                PurchaseOrderForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub FourthMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FourthMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If PurchaseOrderSearchForm.Visible = False Then
                PurchaseOrderSearchForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ShowPurchaseOrderForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If PurchaseOrderForm.Visible = False Then
                PurchaseOrderForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ShowPurchaseOrderSearchForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If PurchaseOrderSearchForm.Visible = False Then
                PurchaseOrderSearchForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' PurchaseReturnForm is shown by four handlers: this one, ShowPurchaseReturnForm2,
    ''' FirstMenuItem2_Click and OnBxbmThirdMenuClick. All share the same guards, so any change
    ''' belongs in all four.
    ''' </summary>
    Private Sub ShowPurchaseReturnForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If PurchaseReturnForm.Visible = False Then
                PurchaseReturnForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    Private Sub PurchaseSerialListMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PurchaseSerialListMenuItem.Click
        If HasOtherOpenForms() = False Then
            If PurchaseSerialList.Visible = False Then
                PurchaseSerialList.Show(Me)
            End If
        End If
    End Sub
#End If

    Private Sub ShowPurchaseReturnForm2(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If PurchaseReturnForm.Visible = False Then
                PurchaseReturnForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' PurchaseReturnSearchForm is likewise shown by three handlers: this one,
    ''' SecondMenuItem2_Click and OnBxafThirdMenuClick.
    ''' </summary>
    Private Sub ShowPurchaseReturnSearchForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If PurchaseReturnSearchForm.Visible = False Then
                PurchaseReturnSearchForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub FirstMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FirstMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If PurchaseReturnForm.Visible = False Then
                PurchaseReturnForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub SecondMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SecondMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If PurchaseReturnSearchForm.Visible = False Then
                PurchaseReturnSearchForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    Private Sub StockTransferMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StockTransferMenuItem.Click
        If HasOtherOpenForms() = False Then
            If StockTransferForm.Visible = False Then
                StockTransferForm.Show(Me)
            End If
        End If
    End Sub
#End If

    Private Sub OnBxbmThirdMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If PurchaseReturnForm.Visible = False Then
                PurchaseReturnForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnBxafThirdMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If PurchaseReturnSearchForm.Visible = False Then
                PurchaseReturnSearchForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' NewClientMenuItem opens CustomerAccountForm, and SearchClientsMenuItem opens the customer
    ''' list that ShowSearchCustomersForm also shows.
    ''' </summary>
    Private Sub NewClientMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewClientMenuItem.Click
        If HasOtherOpenForms() = False Then
            If CustomerAccountForm.Visible = False Then
                CustomerAccountForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub SearchClientsMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchClientsMenuItem.Click
        If HasOtherOpenForms() = False Then
            If SearchCustomersForm.Visible = False Then
                SearchCustomersForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem43 and MenuItem44 form the credit note entry and list pair, and each opens its own
    ''' screen with no right check.
    ''' </summary>
    Private Sub MenuItem43_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem43.Click
        If HasOtherOpenForms() = False Then
            If CreditNoteForm.Visible = False Then
                CreditNoteForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem44.Click
        If HasOtherOpenForms() = False Then
            If CreditNoteSearchForm.Visible = False Then
                CreditNoteSearchForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem322 and MenuItem332 form the quotation entry and search pair, with the usual guards
    ''' and no right check.
    ''' </summary>
    Private Sub MenuItem322_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem322.Click
        If HasOtherOpenForms() = False Then
            If QuotationForm.Visible = False Then
                QuotationForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem332_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem332.Click
        If HasOtherOpenForms() = False Then
            If SearchQuotationForm.Visible = False Then
                SearchQuotationForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ShowCashBookReportForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If CashBookReportForm.Visible = False Then
                CashBookReportForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the second path to BankAccountForm, next to MenuItem20. Its visibility is not set in
    ''' ApplyMenuPermissions.
    ''' </summary>
    Private Sub MenuItem062_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem062.Click
        If HasOtherOpenForms() = False Then
            If BankAccountForm.Visible = False Then
                BankAccountForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ShowStockReportForm has no Handles clause, so it runs when attached with AddHandler or
    ''' called directly, and it checks no stock report right.
    ''' </summary>
    Private Sub ShowStockReportForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If StockReportForm.Visible = False Then
                StockReportForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    Private Sub CacheRefresherMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CacheRefresherMenuItem.Click
        If HasOtherOpenForms() = False Then
            If CacheRefresher.Visible = False Then
                CacheRefresher.Show(Me)
            End If
        End If
    End Sub
#End If

    Private Sub ShowLedgerReportForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If LedgerReportForm.Visible = False Then
                LedgerReportForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    Private Sub DayBookMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DayBookMenuItem.Click
        If HasOtherOpenForms() = False Then
            If DayBookForm.Visible = False Then
                DayBookForm.Show(Me)
            End If
        End If
    End Sub
#End If

    Private Sub ShowProfitLossSummaryForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If ProfitLossSummaryForm.Visible = False Then
                ProfitLossSummaryForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ShowSalesReportForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            ' When SalesReportForm is already visible nothing is shown and nothing is logged, so
            ' the log records only clicks that actually opened the report.
            If SalesReportForm.Visible = False Then
                SalesReportForm.Show(Me)
                ' The sales report click is logged only after the form is shown. The same
                ' ToolStripMenuItem cast rule applies as for the GST handlers.
                LogMenuClick(DirectCast(sender, ToolStripMenuItem))
            End If
        End If
    End Sub

    Private Sub ShowPurchaseReportForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If PurchaseReportForm.Visible = False Then
                PurchaseReportForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The proforma invoice and sale order pairs (MenuItem39 and 40, then 41 and 42) follow the
    ''' plain pattern with no right check.
    ''' </summary>
    Private Sub MenuItem39_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem39.Click
        If HasOtherOpenForms() = False Then
            If ProformaInvoiceForm.Visible = False Then
                ProformaInvoiceForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem40_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem40.Click
        If HasOtherOpenForms() = False Then
            If ProformaInvoiceSearchForm.Visible = False Then
                ProformaInvoiceSearchForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem41_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem41.Click
        If HasOtherOpenForms() = False Then
            If SaleOrderForm.Visible = False Then
                SaleOrderForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem42_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem42.Click
        If HasOtherOpenForms() = False Then
            If SaleOrderSearchForm.Visible = False Then
                SaleOrderSearchForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' DebitNoteForm and SearchDebitNoteForm here are separate forms from SupplierDebitNoteForm and
    ''' SearchDebitNotesForm further down. The list names differ by a single letter.
    ''' </summary>
    Private Sub MenuItem45_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem45.Click
        If HasOtherOpenForms() = False Then
            If DebitNoteForm.Visible = False Then
                DebitNoteForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem46_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem46.Click
        If HasOtherOpenForms() = False Then
            If SearchDebitNoteForm.Visible = False Then
                SearchDebitNoteForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    Private Sub JobCardMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles JobCardMenuItem.Click
        If HasOtherOpenForms() = False Then
            If JobCardBuilder.Visible = False Then
                JobCardBuilder.Show(Me)
            End If
        End If
    End Sub

    Private Sub JobCardListMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles JobCardListMenuItem.Click
        If HasOtherOpenForms() = False Then
            If JobCardList.Visible = False Then
                JobCardList.Show(Me)
            End If
        End If
    End Sub
#End If

    ''' <summary>
    ''' MenuItem37 and MenuItem38 form the delivery note entry and search pair.
    ''' </summary>
    Private Sub MenuItem37_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem37.Click
        If HasOtherOpenForms() = False Then
            If DeliveryNoteForm.Visible = False Then
                DeliveryNoteForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem38_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem38.Click
        If HasOtherOpenForms() = False Then
            If DeliveryNoteSearchForm.Visible = False Then
                DeliveryNoteSearchForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler checks no user right and does not set DocumentType, unlike the unpaid and
    ''' overdue handlers that open the same lists.
    ''' </summary>
    Private Sub OnInvoiceListClick(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If BusinessType = "Restaurant" Then
                If SaleHistoryForm.Visible = False Then
                    ' Example: after OnUnpaidInvoiceClick set "UNPAID INVOICE" and the list was
                    ' closed, opening it here still leaves that title in DocumentType, because
                    ' this handler never resets it.
                    SaleHistoryForm.Show(Me)
                End If
            Else
                If InvoiceListForm.Visible = False Then
                    InvoiceListForm.Show(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem47 and MenuItem48 form the sale return entry and search pair, and neither checks an
    ''' invoice right.
    ''' </summary>
    Private Sub MenuItem47_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem47.Click
        If HasOtherOpenForms() = False Then
            If SaleReturnForm.Visible = False Then
                SaleReturnForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub MenuItem48_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem48.Click
        If HasOtherOpenForms() = False Then
            If SearchSaleReturnsForm.Visible = False Then
                SearchSaleReturnsForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    ''' <summary>
    ''' One report window serves every GST return, and ReportType picks which return it shows.
    ''' ReportType is assigned only after Show returns, so code that runs inside Show, such as a
    ''' first Load, sees the value left from the previous call.
    ''' </summary>
    Private Sub OnGstr1MenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles Gstr1MenuItem.Click
        If HasOtherOpenForms() = False Then
            If Gstr1Form.Visible = False Then
                GstSearchForm.Show(Me)
                GstSearchForm._reportType = "GSTR1"
                ' DirectCast needs the sender to be a ToolStripMenuItem. Wiring this handler to
                ' any other kind of control raises InvalidCastException here. The click is logged
                ' only when the window was actually shown.
                LogMenuClick(DirectCast(sender, ToolStripMenuItem))
            End If
        End If
    End Sub
#End If

    ''' <summary>
    ''' OnGstr3bMenuClickAlt is bound to MenuItem122 and logs the click. OnGstr3bMenuClick opens the
    ''' same GSTR3B view but does not log it.
    ''' </summary>
    Private Sub OnGstr3bMenuClickAlt(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem122.Click
        If HasOtherOpenForms() = False Then
            ' The Visible guard tests GstrReportForm while the window shown is GstSearchForm. A
            ' visible GstSearchForm does not stop this branch; only HasOtherOpenForms above can.
            If GstrReportForm.Visible = False Then
                GstSearchForm.Show(Me)
                GstSearchForm._reportType = "GSTR3B"
                LogMenuClick(DirectCast(sender, ToolStripMenuItem))
            End If
        End If
    End Sub

    ''' <summary>
    ''' These three handlers, the GSTR1 one and the two GSTR3B ones share MainWindow. The strings
    ''' set in ReportType must match what MainWindow expects, character for character.
    ''' </summary>
    Private Sub OnGstSaleCompatibleClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem142.Click
        If HasOtherOpenForms() = False Then
            ' Example: with nothing else open and GstSalesReportForm hidden, GstSearchForm is
            ' shown, then receives "GSTSALECOMPATIBLE", and then the menu item is logged.
            If GstSalesReportForm.Visible = False Then
                GstSearchForm.Show(Me)
                GstSearchForm._reportType = "GSTSALECOMPATIBLE"
                LogMenuClick(DirectCast(sender, ToolStripMenuItem))
            End If
        End If
    End Sub

    Private Sub OnGstPurchaseCompatibleClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem152.Click
        If HasOtherOpenForms() = False Then
            ' Each GST handler tests a different report form's Visible flag but opens the one
            ' GstSearchForm, so only _reportType tells the views apart afterward.
            If GstPurchaseReportForm.Visible = False Then
                GstSearchForm.Show(Me)
                GstSearchForm._reportType = "GSTPURCHASECOMPATIBLE"
                LogMenuClick(DirectCast(sender, ToolStripMenuItem))
            End If
        End If
    End Sub

    Private Sub OnGstExpenseCompatibleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TwentySeventhMenuItem2.Click
        If HasOtherOpenForms() = False Then
            ' IndirectExpenseReport is the form whose visibility gates the expense-compatible
            ' view; the window actually opened is still GstSearchForm.
            If IndirectExpenseReport.Visible = False Then
                GstSearchForm.Show(Me)
                GstSearchForm._reportType = "GSTEXPENSECOMPATIBLE"
                LogMenuClick(DirectCast(sender, ToolStripMenuItem))
            End If
        End If
    End Sub

    ''' <summary>
    ''' ShowBalanceSheetForm has no Handles clause and checks no right before showing
    ''' BalanceSheetForm.
    ''' </summary>
    Private Sub ShowBalanceSheetForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If BalanceSheetForm.Visible = False Then
                BalanceSheetForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    Private Sub ShowTrialBalanceForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If TrialBalanceForm.Visible = False Then
                TrialBalanceForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ShowTaxReportForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If TaxReportForm.Visible = False Then
                TaxReportForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ShowAuditLogForm(ByVal sender As Object, ByVal e As EventArgs)
        If HasOtherOpenForms() = False Then
            If AuditLogForm.Visible = False Then
                AuditLogForm.Show(Me)
            End If
        End If
    End Sub
#End If

    ''' <summary>
    ''' The online store entry takes one of three routes. Admin mode opens the sample store page.
    ''' Otherwise an existing OnlineStore row opens the store dashboard, and no row opens the sample
    ''' store page, each behind the same plan check.
    ''' </summary>
    Private Sub OnOnlineStoreClick(ByVal sender As Object, ByVal e As EventArgs) Handles ThirteenthMenuItem.Click
        ' Example: a non-admin with an OnlineStore row on Business edition (Defaults.MaxRetries 5)
        ' has ShowIrn True and ShowBatchNo False from ApplyEditionSettings, so the upgrade message
        ' appears and no store form opens.
        If HasOtherOpenForms() = False Then
            ' In admin mode the database query and the plan check below are skipped entirely.
            If AccessControl.IsAdminMode = False Then
                ' Only whether the OnlineStore table has at least one row matters. A row means the
                ' store is already set up. No column value is read.
                Dim sql As String = "Select * from OnlineStore"
                ' _connectionString must hold a usable SQL Server Compact connection string before
                ' this handler runs. Nothing here catches an exception from Open or ExecuteReader,
                ' so one would leave the click handler.
                Using sqlConnection1 As New SqlCeConnection(_connectionString)
                    Using cmd As New SqlCeCommand(sql, sqlConnection1)
                        ' Open is called inside the Using, so the connection is still disposed
                        ' when ExecuteReader throws.
                        sqlConnection1.Open()
                        ' The reader is only advanced once. A second row in OnlineStore changes
                        ' nothing here.
                        Using reader As SqlCeDataReader = cmd.ExecuteReader()
                            ' Across ApplyEditionSettings, editions 5, 2, 4 and 1 set ShowBatchNo
                            ' False and ShowIrn True and fail the plan check on either branch.
                            ' Editions 6 and 3 set both True and pass.
                            If reader.Read() Then
                                ' The plan check: when ShowIrn is on, ShowBatchNo must also be on,
                                ' or the upgrade message shows and no online store form opens.
                                ' When ShowIrn is off, no plan check applies.
                                If Defaults.ShowIrn = True Then
                                    If Defaults.ShowBatchNo = False Then
                                        MessageBox.Show("This feature is not included in your current subscription plan. Please upgrade to access this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        ' Exit Sub from inside the Using blocks still disposes the
                                        ' reader, command and connection.
                                        Exit Sub
                                    Else
                                        ' Once the plan check passes, both ShowIrn branches end in
                                        ' the same Visible test and Show, so the row-found path
                                        ' lands on OnlineStoreForm.
                                        If OnlineStoreForm.Visible = False Then
                                            OnlineStoreForm.Show(Me)
                                        End If
                                    End If
                                Else
                                    If OnlineStoreForm.Visible = False Then
                                        OnlineStoreForm.Show(Me)
                                    End If
                                End If
                            Else
                                ' This is the same plan check as on the row-found branch, placed
                                ' in front of the sample store page. Both copies have to change together.
                                If Defaults.ShowIrn = True Then
                                    If Defaults.ShowBatchNo = False Then
                                        MessageBox.Show("This feature is not included in your current subscription plan. Please upgrade to access this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Exit Sub
                                    Else
                                        If SampleOnlineStoreForm.Visible = False Then
                                            SampleOnlineStoreForm.Show(Me)
                                        End If
                                    End If
                                Else
                                    If SampleOnlineStoreForm.Visible = False Then
                                        SampleOnlineStoreForm.Show(Me)
                                    End If
                                End If
                            End If
                        End Using
                    End Using
                End Using
            Else
                ' The admin route skips the OnlineStore lookup and the plan check, so an admin
                ' gets the sample store page even when a store row exists.
                If SampleOnlineStoreForm.Visible = False Then
                    SampleOnlineStoreForm.Show(Me)
                End If
            End If
        End If
    End Sub


    ' The menu items below have no other handler; each opens its own screen.
    Private Sub OnSupplierDebitNoteMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles TwentySecondMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If SupplierDebitNoteForm.Visible = False Then
                SupplierDebitNoteForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' SearchDebitNotesForm is separate from SearchDebitNoteForm used by MenuItem46, even though
    ''' the two names differ by one letter.
    ''' </summary>
    Private Sub OnSupplierDebitNoteListMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles TwentyThirdMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If SearchDebitNotesForm.Visible = False Then
                SearchDebitNotesForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnSupplierCreditNoteMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles TwentiethMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If SupplierCreditNoteForm.Visible = False Then
                SupplierCreditNoteForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The customer loan pair (MenuItem172 and MenuItem182) checks no right here, and neither do
    ''' the stock adjustment and reconcile handlers that follow.
    ''' </summary>
    Private Sub OnCustomerLoanMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem172.Click
        If HasOtherOpenForms() = False Then
            If CustomerLoanForm.Visible = False Then
                CustomerLoanForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnCustomerLoanListMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem182.Click
        If HasOtherOpenForms() = False Then
            If SearchCustomerLoansForm.Visible = False Then
                SearchCustomerLoansForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnStockAdjustmentMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem202.Click
        If HasOtherOpenForms() = False Then
            If StockAdjustmentForm.Visible = False Then
                StockAdjustmentForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem212 opens the stock adjustment list and MenuItem232 the physical stock reconcile
    ''' screen. Neither consults ApplyStockAdjustmentVisibility at click time.
    ''' </summary>
    Private Sub OnStockAdjustmentListMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem212.Click
        If HasOtherOpenForms() = False Then
            If StockAdjustmentSearchForm.Visible = False Then
                StockAdjustmentSearchForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnStockReconcileMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem232.Click
        If HasOtherOpenForms() = False Then
            If PhysicalStockReconcileForm.Visible = False Then
                PhysicalStockReconcileForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Assembled items (NinthMenuItem2 and TenthMenuItem2) and bills of material (EleventhMenuItem2
    ''' and TwelfthMenuItem2) come in add and list pairs. ManufacturingEnabled, which
    ''' ApplyEditionSettings sets, is not consulted in these handlers.
    ''' </summary>
    Private Sub OnAssembledItemMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles NinthMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If AssembledItemForm.Visible = False Then
                AssembledItemForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnAssembledItemListMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles TenthMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If AssembledSearchForm.Visible = False Then
                AssembledSearchForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnBillOfMaterialMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles EleventhMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If BillOfMaterialForm.Visible = False Then
                BillOfMaterialForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnBillOfMaterialListMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles TwelfthMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If BomSearchForm.Visible = False Then
                BomSearchForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Capital, asset and loan account handlers each open a distinct account screen and check no
    ''' right here.
    ''' </summary>
    Private Sub OnCapitalAccountMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem072.Click
        If HasOtherOpenForms() = False Then
            If CapitalAccountForm.Visible = False Then
                CapitalAccountForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnAssetAccountMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem082.Click
        If HasOtherOpenForms() = False Then
            If AssetAccountForm.Visible = False Then
                AssetAccountForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnLoanAccountMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem092.Click
        If HasOtherOpenForms() = False Then
            If LoanAccountForm.Visible = False Then
                LoanAccountForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Other income and tax payment screens open through the plain two-step guard, with no right or
    ''' edition test.
    ''' </summary>
    Private Sub OnOtherIncomeMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem242.Click
        If HasOtherOpenForms() = False Then
            If OtherIncomeForm.Visible = False Then
                OtherIncomeForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnTaxPaymentMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles NineteenthMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If TaxPaymentForm.Visible = False Then
                TaxPaymentForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The import handlers check no import right at click time, so only their menu visibility, set
    ''' elsewhere, stands in front of them.
    ''' </summary>
    Private Sub OnImportProductsMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem04.Click
        If HasOtherOpenForms() = False Then
            If ImportProductForm.Visible = False Then
                ImportProductForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnImportCustomersMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem05.Click
        If HasOtherOpenForms() = False Then
            If ImportCustomersForm.Visible = False Then
                ImportCustomersForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reminders and SMS sending open their own screens. The reminder panel that OnFormActivated
    ''' refreshes is a different window.
    ''' </summary>
    Private Sub OnRemindersMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles RemindersMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ReminderListForm.Visible = False Then
                ReminderListForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnSendSmsMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles SendSmsMenuItem.Click
        If HasOtherOpenForms() = False Then
            If SmsSenderForm.Visible = False Then
                SmsSenderForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem07 opens BarcodeForm and TwentyFourthMenuItem opens ItemVariantForm, both with the
    ''' shared guards only.
    ''' </summary>
    Private Sub OnBarcodeMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem07.Click
        If HasOtherOpenForms() = False Then
            If BarcodeForm.Visible = False Then
                BarcodeForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnItemVariantMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles TwentyFourthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ItemVariantForm.Visible = False Then
                ItemVariantForm.Show(Me)
            End If
        End If
    End Sub

    ' The Help menu and the Help button's menu share their items (the layout's CellContextMenu).
    Private Sub OnSendFeedbackMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem23.Click
        If HasOtherOpenForms() = False Then
            If FeedbackForm.Visible = False Then
                FeedbackForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnLicenseDetailsMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem24.Click
        If HasOtherOpenForms() = False Then
            If LicenseDetailsForm.Visible = False Then
                LicenseDetailsForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnSuggestFeatureMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem25.Click
        If HasOtherOpenForms() = False Then
            If SuggestFeatureForm.Visible = False Then
                SuggestFeatureForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnAboutUsMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem26.Click
        If HasOtherOpenForms() = False Then
            If AboutForm.Visible = False Then
                AboutForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' RemoteSupportForm opens like any other screen, so the remote support entry is also blocked
    ''' while another window is open.
    ''' </summary>
    Private Sub OnStartAnydeskMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem29.Click
        If HasOtherOpenForms() = False Then
            If RemoteSupportForm.Visible = False Then
                RemoteSupportForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnLicenseActivationMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem33.Click
        If HasOtherOpenForms() = False Then
            If LicenseActivationForm.Visible = False Then
                ' Opened from the running program, closing it must not end the program.
                LicenseActivationForm._suppressExit = True
                ' _suppressExit is set before Show, so it is already True while
                ' LicenseActivationForm runs its startup code. Nothing here sets it back
                ' afterward.
                LicenseActivationForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnAddCashTransferMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles AddCashTransferMenuItem.Click
        If HasOtherOpenForms() = False Then
            If CashTransferForm.Visible = False Then
                CashTransferForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem01 opens the cash transfer list that pairs with AddCashTransferMenuItem above.
    ''' </summary>
    Private Sub OnSearchCashTransfersMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem01.Click
        If HasOtherOpenForms() = False Then
            If CashTransferSearchForm.Visible = False Then
                CashTransferSearchForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each settings item opens what the settings window's own link or page for that setting opens,
    ''' under the settings image's right.
    ''' </summary>
    Private Sub OnSettingsMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles CompanyInformationMenuItem.Click, InvoiceSetupMenuItem.Click, PosManagementMenuItem.Click, SmsMenuItem.Click, EmailServerMenuItem.Click, AttendanceMachineSetupMenuItem.Click
        ' When another window is open the click is ignored before any rights test, so no
        ' access-denied message appears in that case.
        If HasOtherOpenForms() = False Then
            ' Only IsRestrictedMode is tested here. InitializeDashboard also requires
            ' IsViewOnlyMode to be False before it shows SettingsMenuItem, so a restricted,
            ' view-only user is treated differently by the two.
            If Not UserRights.IsRestrictedMode Then
                ' Return after the message means no settings form is chosen or shown for a user
                ' outside restricted mode.
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            Dim settingsForm As Form
            ' Select Case True takes the first Case whose expression is True, and each one
            ' compares sender by reference. Example: a click on SmsMenuItem fails the first three
            ' tests and selects SmsManagerForm.
            Select Case True
                Case sender Is CompanyInformationMenuItem : settingsForm = CompanyInfoForm
                Case sender Is InvoiceSetupMenuItem : settingsForm = HeaderPrintSetupForm
                Case sender Is PosManagementMenuItem : settingsForm = PosManagerForm
                Case sender Is SmsMenuItem : settingsForm = SmsManagerForm
                Case sender Is EmailServerMenuItem : settingsForm = EmailManagerForm
                ' AttendanceMachineSetupMenuItem has no Case of its own and reaches
                ' DeviceManagementForm through Case Else, as any other sender attached to this
                ' handler would.
                Case Else : settingsForm = DeviceManagementForm
            End Select
            ' settingsForm is declared As Form, so one Visible test and one Show(Me) serve all six
            ' settings screens.
            If settingsForm.Visible = False Then
                settingsForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OnDatabaseManagementMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseManagementMenuItem.Click
        ' No HasOtherOpenForms guard runs here. What happens next depends on
        ' CheckPermissionBeforeOpen, which receives the same sender and e.
        CheckPermissionBeforeOpen(sender, e)
        ' The backup action runs only if PrintSettingsForm is visible right after that call
        ' returns. PerformClick then raises BackupToolStripMenuItem's Click as if the user had
        ' chosen it.
        If PrintSettingsForm.Visible Then PrintSettingsForm.BackupToolStripMenuItem.PerformClick()
    End Sub
End Class
