' Runs the dashboard form's lifecycle. The load, shown and timer events each pass the form and
' their event arguments to NumericTypes.Execute. ApplyEditionSettings turns an edition number into
' a version label and feature flags, and InitializeDashboard shows or hides menus, search options
' and settings according to the current user's rights. When the form closes, it closes the shared
' connection, logs the logout and reads the backup settings through a new connection, then either
' opens the backup progress form or ends the application. A suspend event disconnects the
' attendance device, and activation refreshes two panels whose forms are visible.
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Data.SqlServerCe
Imports zkemkeeper

Partial Public Class DashboardForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that handlers elsewhere in the partial class can
    ''' bind to them with Handles clauses.
    ''' </summary>
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents OutstandingAmountLabel As System.Windows.Forms.Label
    Friend WithEvents OutstandingTitleLabel As System.Windows.Forms.Label
    Friend WithEvents VitalsLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents StaffPanel As System.Windows.Forms.Panel
    Friend WithEvents StaffDetailPanel As System.Windows.Forms.Panel
    Friend WithEvents StaffPresentLabel As System.Windows.Forms.Label
    Friend WithEvents StaffTitleLabel As System.Windows.Forms.Label
    Friend WithEvents OpenQuotationPanel As System.Windows.Forms.Panel
    Friend WithEvents UnpaidPurchasesPanel As System.Windows.Forms.Panel
    Friend WithEvents OpenQuotationLabel As System.Windows.Forms.Label
    Friend WithEvents OpenQuotationTitleLabel As System.Windows.Forms.Label
    Friend WithEvents UnpaidPanel As System.Windows.Forms.Panel
    Friend WithEvents UnpaidDetailPanel As System.Windows.Forms.Panel
    Friend WithEvents UnpaidPurchasesLabel As System.Windows.Forms.Label
    Friend WithEvents UnpaidTitleLabel As System.Windows.Forms.Label
    Friend WithEvents OverdueInvoicePanel As System.Windows.Forms.Panel
    Friend WithEvents OverdueDetailPanel As System.Windows.Forms.Panel
    Friend WithEvents OverdueActionPanel As System.Windows.Forms.Panel
    Friend WithEvents UnpaidInvoiceLabel As System.Windows.Forms.Label
    Friend WithEvents UnpaidInvoiceTitleLabel As System.Windows.Forms.Label
    Friend WithEvents InsightsPanel As System.Windows.Forms.Panel
    Friend WithEvents InsightsDetailPanel As System.Windows.Forms.Panel
    Friend WithEvents OverdueInvoiceLabel As System.Windows.Forms.Label
    Friend WithEvents OverdueInvoiceTitleLabel As System.Windows.Forms.Label
    Friend WithEvents QuickInfoPanel As System.Windows.Forms.Panel
    Friend WithEvents SearchTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents QuickAmountPanel As System.Windows.Forms.Panel
    Friend WithEvents QuickAmountPaidLabel As System.Windows.Forms.Label
    Friend WithEvents QuickAmountTitleLabel As System.Windows.Forms.Label
    Friend WithEvents RecentInsightsTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents InsightsChartPanel As System.Windows.Forms.Panel
    Friend WithEvents RecentActivityPanel As System.Windows.Forms.Panel
    Friend WithEvents RecentActivityTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RefreshRecentActivityButton As System.Windows.Forms.PictureBox
    Friend WithEvents RefreshInsightsButton As System.Windows.Forms.PictureBox
    Friend WithEvents RefreshQuickInfoButton As System.Windows.Forms.PictureBox
    Friend WithEvents HelpIconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents InsightsAccessDeniedPanel As System.Windows.Forms.Panel
    Friend WithEvents QuickInfoSearchTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RefreshVitalStatsButton As System.Windows.Forms.PictureBox
    Friend WithEvents VitalStatsAccessDeniedPanel As System.Windows.Forms.Panel
    Friend WithEvents VitalStatsIconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents InsightsDateFilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RecentActivityDateFilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents QuickInfoAccessDeniedPanel As System.Windows.Forms.Panel
    Friend WithEvents QuickInfoIconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents SharingButton As System.Windows.Forms.PictureBox
    Friend WithEvents SupportButton As System.Windows.Forms.PictureBox
    Friend WithEvents FooterSharingButton As System.Windows.Forms.Button

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Puts the form, sender and event args into one object array and passes it with a numeric
        ' code to NumericTypes.Execute, so the load work runs there and not in this class.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2712062)
    End Sub
    Private Sub ApplyEditionSettings()
        ' The edition number in Defaults.MaxRetries picks the case, and a value outside 1 to 6
        ' matches no case, leaving the version label and every flag untouched. The cases come in
        ' three groups with identical flags: 4 (Lite) and 1 (Silver), 5 (Business) and 2 (Gold),
        ' and 6 (Professional) and 3 (Diamond). For example, 2 sets the label to "Version x Gold",
        ' shows due date, cess, expiry, MRP and warranty, and hides customer PO, place of supply
        ' and batch number.
        Select Case Defaults.MaxRetries
            Case 6
                ' Professional (6) and Diamond (3) do not assign _hasBusinessFeatures,
                ' RewardPointsEnabled, ShowTax, PrintHeader or ManufacturingEnabled. They keep their
                ' earlier values.
                _lblversion.Text = String.Format("Version {0}", My.Application.Info.Version) & " Professional"
                Defaults.ShowCustomerPo = True
                Defaults.ShowPlaceOfSupply = True
                Defaults.ShowDueDate = True
                Defaults.ShowCess = True
                Defaults.ShowBatchNo = True
                Defaults.ShowExpiry = True
                Defaults.ShowMrp = True
                Defaults.ShowWarranty = True
                Defaults.ShowIrn = True
            Case 5
                _lblversion.Text = String.Format("Version {0}", My.Application.Info.Version) & " Business"
                Defaults.ShowCustomerPo = False
                Defaults.ShowPlaceOfSupply = False
                Defaults.ShowDueDate = True
                Defaults.ShowCess = True
                Defaults.ShowBatchNo = False
                Defaults.ShowExpiry = True
                Defaults.ShowMrp = True
                Defaults.ShowWarranty = True
                _hasBusinessFeatures = False
                RewardPointsEnabled = False
                Defaults.ShowIrn = True
            ' Lite clears every optional column and is, with Silver, the only edition that also
            ' turns off tax display, print header and manufacturing.
            Case 4
                _lblversion.Text = String.Format("Version {0}", My.Application.Info.Version) & " Lite"
                Defaults.ShowCustomerPo = False
                Defaults.ShowPlaceOfSupply = False
                Defaults.ShowDueDate = False
                Defaults.ShowCess = False
                Defaults.ShowBatchNo = False
                Defaults.ShowExpiry = False
                Defaults.ShowMrp = False
                Defaults.ShowWarranty = False
                _hasBusinessFeatures = False
                RewardPointsEnabled = False
                Defaults.ShowTax = False
                Defaults.PrintHeader = False
                ManufacturingEnabled = False
                ' ShowIrn is set to True in every one of the six editions.
                Defaults.ShowIrn = True
            Case 3
                _lblversion.Text = String.Format("Version {0}", My.Application.Info.Version) & " Diamond"
                Defaults.ShowCustomerPo = True
                Defaults.ShowPlaceOfSupply = True
                Defaults.ShowDueDate = True
                Defaults.ShowCess = True
                Defaults.ShowBatchNo = True
                Defaults.ShowExpiry = True
                Defaults.ShowMrp = True
                Defaults.ShowWarranty = True
                Defaults.ShowIrn = True
            Case 2
                _lblversion.Text = String.Format("Version {0}", My.Application.Info.Version) & " Gold"
                Defaults.ShowCustomerPo = False
                Defaults.ShowPlaceOfSupply = False
                Defaults.ShowDueDate = True
                Defaults.ShowCess = True
                Defaults.ShowBatchNo = False
                Defaults.ShowExpiry = True
                Defaults.ShowMrp = True
                Defaults.ShowWarranty = True
                _hasBusinessFeatures = False
                RewardPointsEnabled = False
                Defaults.ShowIrn = True
            Case 1
                _lblversion.Text = String.Format("Version {0}", My.Application.Info.Version) & " Silver"
                Defaults.ShowCustomerPo = False
                Defaults.ShowPlaceOfSupply = False
                Defaults.ShowDueDate = False
                Defaults.ShowCess = False
                Defaults.ShowBatchNo = False
                Defaults.ShowExpiry = False
                Defaults.ShowMrp = False
                Defaults.ShowWarranty = False
                _hasBusinessFeatures = False
                RewardPointsEnabled = False
                Defaults.ShowTax = False
                Defaults.PrintHeader = False
                ManufacturingEnabled = False
                Defaults.ShowIrn = True
        End Select
    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The shown event goes through the same NumericTypes.Execute path as load, with a
        ' different numeric code.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2867961)
    End Sub

    Private Sub OnFormClosing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The form-level connection is closed only if it is open, so closing the form twice does
        ' not fail here.
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If

        ' The logout is logged before the backup check, so it is recorded whether the form then
        ' exits or opens the backup form.
        DatabaseLogging.LogEvent("User '" & Defaults.CompanyName & "' logged out successfully", "Security", "Login")

        Dim smartBackup As Boolean = False
        Dim primaryPath As String = String.Empty
        Dim secondaryPath As String = String.Empty
        Dim query As String = "Select SmartBackup, BackupPPath, BackupSPath from AppSettings"
        ' A separate connection built from _connectionString reads the settings, because
        ' _connection has just been closed.
        Using conn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, conn)
                conn.Open()
                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    ' Only the first row of AppSettings is read. If there is no row, smartBackup
                    ' stays False and both paths stay empty, so closing goes straight to exit or
                    ' restart.
                    If reader.Read Then
                        ' A DBNull SmartBackup counts as False and a DBNull path counts as empty,
                        ' so an incomplete settings row never triggers the backup form.
                        If reader("SmartBackup") IsNot DBNull.Value Then
                            If CBool(reader("SmartBackup")) = True Then
                                smartBackup = True
                            End If
                        End If
                        If reader("BackupPPath") IsNot DBNull.Value Then
                            primaryPath = reader("BackupPPath").ToString
                        End If
                        If reader("BackupSPath") IsNot DBNull.Value Then
                            secondaryPath = reader("BackupSPath").ToString
                        End If
                    End If
                End Using
            End Using
        End Using
        If smartBackup = True Then
            ' One configured path is enough. For example, with SmartBackup True, an empty primary
            ' path and a set secondary path, the backup form still opens.
            If primaryPath <> String.Empty OrElse secondaryPath <> String.Empty Then
                ' The backup form is shown before its mode is set to "Manual". Exit Sub skips
                ' Application.Exit and Restart, so the process keeps running while that form is open.
                My.Forms.BackupProgressForm.Show()
                My.Forms.BackupProgressForm._backupMode = "Manual"
                Exit Sub
            End If
        End If
        ' While a report preview is flagged open, the flag is cleared and the application restarts
        ' instead of exiting. Mono's Application.Exit raises Closing on every open form again,
        ' this one included, so the handler is detached first.
        RemoveHandler Me.Closing, AddressOf OnFormClosing
        ' _isReportPreviewOpen decides between ending the process and starting a new instance.
        If _isReportPreviewOpen = False Then
            Application.Exit()
        Else
            _isReportPreviewOpen = False
            Application.Restart()
        End If

    End Sub
    ''' <summary>
    ''' On a suspend request, the attendance device is disconnected only when _isDeviceConnected is
    ''' True. The flag itself is left as it is, and resume and other power modes do nothing here.
    ''' </summary>
    Private Sub OnPowerModeChanged(sender As Object, e As PowerModeChangedEventArgs)
        If e.Mode = PowerModes.Suspend Then
            If _isDeviceConnected = True Then
                _attendanceDevice.Disconnect()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each panel is toggled only when its form is visible and its image control is enabled. Both
    ''' operands of And are evaluated every time.
    ''' </summary>
    Private Sub OnFormActivated(sender As Object, e As EventArgs) Handles Me.Activated
        If ReminderViewForm.Visible And ImageViewReminders.Enabled = True Then
            TogglePanel()
        End If
        If QuickSaleForm.Visible And OneClickImage.Enabled = True Then
            ToggleSecondPanel()
        End If
    End Sub
    ''' <summary>
    ''' Repeats the second check of OnFormActivated so that other code can refresh the quick sale
    ''' panel without activating the form.
    ''' </summary>
    Friend Sub RefreshInsightsIfVisible()
        If QuickSaleForm.Visible And OneClickImage.Enabled = True Then
            ToggleSecondPanel()
        End If
    End Sub
    Private Sub TimeTimer_Tick(sender As Object, e As EventArgs) Handles TimeTimer.Tick
        ' Each tick of TimeTimer is handed to NumericTypes.Execute with its own numeric code.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 7476153)
    End Sub

    Private Sub ReadLayoutHeight()
        Dim layoutHeight As Integer
        layoutHeight = Me.Height
    End Sub
    ''' <summary>
    ''' Calls every Apply visibility method first, then adjusts the dashboard controls according to
    ''' admin status and UserRights. Items are added or removed only after a Contains check, so
    ''' calling this again does not duplicate or fail on combo entries.
    ''' </summary>
    Friend Sub InitializeDashboard()
        ApplySalesMenuVisibility()
        ApplyOnlineStoreVisibility()
        ApplyPurchaseMenuVisibility()
        ApplyStockAdjustmentVisibility()
        ApplyAccountVisibility()
        ApplyManufacturingVisibility()
        ApplyCustomerVisibility()
        ApplyStaffVisibility()
        ApplyReportVisibility()
        ApplyImportVisibility()
        ApplyMenuPermissions()
        ApplyExpenseVisibility()
        ' Non-admin users still see ContentPanel, but the three quick totals are masked as the
        ' currency symbol followed by " xxxxx", and the preview toggle is shown with the open-eye
        ' icon and disabled so the masking cannot be lifted.
        If HasAdminRights = False Then
            ContentPanel.Visible = True
            _lblquicktotalsale.Text = Defaults.CurrencySymbol & " xxxxx"
            _lblquickinvcount.Text = Defaults.CurrencySymbol & " xxxxx"
            _lblquickamtrec.Text = Defaults.CurrencySymbol & " xxxxx"
            PreviewPictureBox.Image = ImageResources.IconEyeOpen24
            PreviewPictureBox.Enabled = False
        End If
        ' "Search in Tag" is offered when the user may view either invoices or purchase bills.
        If UserRights.IsAllowed("invoice", "View") = True OrElse UserRights.IsAllowed("purchase_bill", "View") = True Then
            If SearchTypeComboBox.Items.Contains("Search in Tag") = False Then
                SearchTypeComboBox.Items.Add("Search in Tag")
            End If
        Else
            If SearchTypeComboBox.Items.Contains("Search in Tag") = True Then
                SearchTypeComboBox.Items.Remove("Search in Tag")
            End If
        End If
        ' Button01 is enabled when the user may add either a supplier payment or a staff payment.
        If UserRights.IsAllowed("supplier_payment", "Add") = True OrElse UserRights.IsAllowed("staff_payment", "Add") = True Then
            Button01.Enabled = True
        Else
            Button01.Enabled = False
        End If
        ' Stock and invoice search share one rule: both are offered if the user may view invoices
        ' or the stock availability report, and both are removed otherwise.
        If UserRights.IsAllowed("invoice", "View") = True OrElse UserRights.IsAllowed("stock_availabiity_report", "View") = True Then
            If SearchTypeComboBox.Items.Contains("Search in Stock") = False Then
                SearchTypeComboBox.Items.Add("Search in Stock")
            End If
            If SearchTypeComboBox.Items.Contains("Search in Invoice") = False Then
                SearchTypeComboBox.Items.Add("Search in Invoice")
            End If
            ' Selecting index 0 needs at least one item in the list. Which option ends up selected
            ' depends on the order in which items were added.
            SearchTypeComboBox.SelectedIndex = 0
        Else
            If SearchTypeComboBox.Items.Contains("Search in Stock") = True Then
                SearchTypeComboBox.Items.Remove("Search in Stock")
            End If
            If SearchTypeComboBox.Items.Contains("Search in Invoice") = True Then
                SearchTypeComboBox.Items.Remove("Search in Invoice")
            End If
            SearchTypeComboBox.SelectedIndex = 0
        End If
        ' Settings are visible and enabled only when IsRestrictedMode is True and IsViewOnlyMode
        ' is False. In every other combination, both the menu item and ImageSettings are hidden or
        ' disabled.
        If UserRights.IsRestrictedMode = True Then
            If UserRights.IsViewOnlyMode = False Then
                SettingsMenuItem.Visible = True
                ImageSettings.Enabled = True
            Else
                SettingsMenuItem.Visible = False
                ImageSettings.Enabled = False
            End If
        Else
            SettingsMenuItem.Visible = False
            ImageSettings.Enabled = False
        End If

        ' The report tab visibility is applied last, after all the menu and search changes above.
        ApplyReportTabVisibility()
    End Sub
End Class
