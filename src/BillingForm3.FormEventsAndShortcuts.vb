' Handles the billing window's form-level events and keyboard input. Showing the form maximizes
' it, and closing it asks the dashboard to refresh its invoice summary. Double-clicking the first
' grid column opens a modal item editor, after which totals are recalculated. Alt-key shortcuts
' open history, table and reservation views. The discount box accepts only digits with at most two
' decimal places, and it triggers recalculation once a subtotal exists.
Partial Public Class BillingForm3
    Inherits System.Windows.Forms.Form

    Private Sub MaximizeWhenShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
    Private Sub RefreshDashboardOnClose(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.DashboardForm.RefreshInvoiceSummary()
    End Sub

    Private Sub OpenDetailOnCellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ParticularsGrid.CellDoubleClick
        ' Acts only when none of the five listed forms is showing and the click is in the first
        ' column. The clicked row index is stored in OrderCount before the modal editor opens, and
        ' totals are recomputed after it closes.
        If (My.Forms.PaymentForm.Visible = False AndAlso My.Forms.KotHistoryForm.Visible = False AndAlso
            My.Forms.ReservationSearchForm.Visible = False AndAlso My.Forms.ClosureReportForm.Visible = False AndAlso
            My.Forms.SaleHistoryForm.Visible = False) AndAlso e.ColumnIndex = 0 Then
            OrderCount = ParticularsGrid.CurrentCell.RowIndex
            Dim viewOrder As EditRestroItemForm = New EditRestroItemForm
            viewOrder._isDarkTheme = _darkMode
            viewOrder._orderType = _orderType
            viewOrder._tableId = CStr(Me.TableComboBox.SelectedValue)
            viewOrder.ShowDialog()
            RecalculateTotals()
            ParticularsGrid.ClearSelection()
        End If
    End Sub
    Private Sub HandleShortcutKeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = (Keys.H) And e.Modifiers = Keys.Alt Then
            ShowSaleHistoryIfPermitted()
            e.Handled = True
        ElseIf e.KeyCode = (Keys.K) And e.Modifiers = Keys.Alt Then
            ShowKotHistory()
            e.Handled = True
        ElseIf e.KeyCode = (Keys.D) And e.Modifiers = Keys.Alt Then
            OpenIfNoPendingTables()
            e.Handled = True
        ElseIf e.KeyCode = (Keys.T) And e.Modifiers = Keys.Alt Then
            ShowTableStatus()
            e.Handled = True
        ElseIf e.KeyCode = (Keys.R) And e.Modifiers = Keys.Alt Then
            ShowReservations()
            e.Handled = True
        ElseIf e.KeyCode = (Keys.F4) And e.Modifiers = Keys.Alt Then
            ConfirmCloseIfIdle()
            ' Closing raises FormClosing, which refreshes the dashboard's invoice summary.
            Me.Close()
            e.Handled = True
        End If
    End Sub
    Private Sub RefreshIfAmountSet(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiscountAllTextBox.TextChanged
        ' Skipped while the subtotal is zero or less, so editing the discount on an empty bill
        ' does nothing.
        If _subTotal > 0 Then
            RecalculateTotals()
        End If
    End Sub
    Private Sub ValidateDecimalKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountAllTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If (DiscountAllTextBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If
        ' Blocks a third decimal digit. With text "12.50" the point is at index 2 and 5 - 2 = 3,
        ' so a digit typed after the point is rejected, while "12.5" gives 2 and is allowed.
        If DiscountAllTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso DiscountAllTextBox.SelectionStart > DiscountAllTextBox.Text.IndexOf(".") AndAlso (DiscountAllTextBox.Text.Length - DiscountAllTextBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub
    Private Sub DispatchLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPrinterStatus.Tick
        ' Each timer tick forwards the form, sender and event arguments to NumericTypes.Execute.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub
End Class
