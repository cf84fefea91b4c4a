''' <summary>
''' A menu form that sends the user to one ledger report. The client, supplier and staff buttons
''' each check a View right, set SearchLedgerForm.Category and open that search form. The cash
''' button opens a separate cash book report instead. This form closes once a report opens.
''' </summary>
Public Class LedgerSelectForm

    Private Sub btncancel_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub btnclientledger_Click(sender As Object, e As EventArgs) Handles ClientButton.Click
        ' When the right is missing, the alert is shown and this form stays open, so the user can
        ' pick another ledger.
        If UserRights.IsAllowed("customer_ledger_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Set before Show so the search form has its ledger type when it opens.
        SearchLedgerForm.Category = "CLIENT"
        ' DashboardForm is passed as the owner because this form closes on the next line and must
        ' not own the search form.
        SearchLedgerForm.Show(DashboardForm)
        Me.Close()
    End Sub
    Private Sub btnsupplierledger_Click(sender As Object, e As EventArgs) Handles SupplierButton.Click
        If UserRights.IsAllowed("supplier_ledger_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        SearchLedgerForm.Category = "SUPPLIER"
        SearchLedgerForm.Show(DashboardForm)
        Me.Close()
    End Sub
    Private Sub btnstaffLedger_Click(sender As Object, e As EventArgs) Handles StaffButton.Click
        If UserRights.IsAllowed("staff_ledger_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        SearchLedgerForm.Category = "STAFF"
        SearchLedgerForm.Show(DashboardForm)
        Me.Close()
    End Sub
    Private Sub btncashledger_Click(sender As Object, e As EventArgs) Handles CashButton.Click
        ' The cash book is checked under its own right and opens its own report, so no Category is
        ' set.
        If UserRights.IsAllowed("cash_book", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        CashBookReportForm.Show(DashboardForm)
        CashBookReportForm.Focus()
        Me.Close()
    End Sub

    Private Sub LedgerSelectForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            ' Marking the key as handled stops Escape from being processed further after this form
            ' closes.
            e.Handled = True
        End If
    End Sub
End Class
