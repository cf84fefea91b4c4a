' A dialog that adds or edits one TaxPayRegister row for a single tax account. Callers set
' _recordId, _taxAccountId and _taxAccountName before showing it; an empty _recordId means a new
' payment, otherwise Load calls editdata to fill the controls from the stored row. Load also fills
' the pay mode list from the bank lookup, which editdata needs so that a saved bank name can be
' found. Save validates the amount, checks rights and optional confirmation, maps the pay mode,
' and runs one INSERT or UPDATE inside a transaction. On success it sets DialogResult to OK and
' closes.
Imports System.Data.SqlServerCe

Public Class TaxPaymentForm2
    ''' <summary>
    ''' editdata and SaveButton_Click share this one connection, and each opens and closes it around
    ''' its own work.
    ''' </summary>
    Dim provider As String = BillingData.GetConnectionString()
    Dim connection As SqlCeConnection = New SqlCeConnection(provider)

    ''' <summary>
    ''' Empty means a new payment. Otherwise it holds the Id of the row to load and update.
    ''' </summary>
    Friend _recordId As String = String.Empty
    Friend _taxAccountId As String = String.Empty
    Friend _taxAccountName As String = String.Empty

    Private Sub TaxPaymentForm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'Check Date Locked or Not
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If
        DatePicker.Focus()

        PayModeCombo.SelectedIndex = 0

        Me.Text = "Tax Payment - " & _taxAccountName

        loadbank()
        CurrencyLabel.Text = Defaults.CurrencySymbol

        ' This runs after loadbank so that FindStringExact in editdata can match a stored bank
        ' name.
        If _recordId <> String.Empty Then
            editdata()
        End If
    End Sub
    Private Sub loadbank()
        ' The first column of each lookup row becomes a combo item, appended after any entries
        ' already in the list.
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")

        For i As Integer = 0 To dt.Rows.Count - 1
            PayModeCombo.Items.Add(dt.Rows(i)(0).ToString)
        Next
        PayModeCombo.SelectedIndex = 0
    End Sub
    Private Sub editdata()
        connection.Open()
        Dim s As String = "Select * from TaxPayRegister where Id = @Id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(s, connection)
        cmd.Parameters.AddWithValue("Id", _recordId)

        Dim rd As SqlCeDataReader = cmd.ExecuteReader()

        ' Only the first matching row is read. If there is none, the controls keep their defaults.
        If rd.Read Then
            If rd("TranDate") IsNot DBNull.Value Then DatePicker.Value = rd("TranDate")
            If rd("RefNo") IsNot DBNull.Value Then RefNoBox.Text = rd("RefNo").ToString
            If rd("Remarks") IsNot DBNull.Value Then RemarksBox.Text = rd("Remarks").ToString
            If rd("Amount") IsNot DBNull.Value Then AmountBox.Text = AppUtilities.FormatAmount(rd("Amount"))
            ' FindStringExact returns -1 when the stored text matches no item, which leaves
            ' nothing selected; Save then asks for a pay mode.
            If rd("PayMode") IsNot DBNull.Value Then PayModeCombo.SelectedIndex = PayModeCombo.FindStringExact(rd("PayMode"))
        End If

        rd.Close()
        connection.Close()

        DatePicker.Focus()
    End Sub
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' In admin mode the form closes and shows a notice without saving anything.
        If AccessControl.IsAdminMode = True Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A blank or whitespace amount shows the error icon, focuses the box and stops the save.
        ' The alert appears only when ConfirmActions is on.
        If Trim(AmountBox.Text) = "" Then
            If Trim(AmountBox.Text) = "" Then
                AmountErrorIcon.Visible = True
                AmountBox.Focus()
            Else
                AmountErrorIcon.Visible = False
            End If
            If DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
            End If
            Exit Sub
        Else
            AmountErrorIcon.Visible = False
        End If

        ' A new record needs the Add right and an existing one needs Update. The Yes/No prompt
        ' appears only when ConfirmActions is on.
        If _recordId = String.Empty Then
            If UserRights.IsAllowed("account_tax_payment", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                If DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show(String.Format("Are you sure to add payment for {0}?", _taxAccountName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    Else
                    End If
                Else
                End If
            End If
        Else
            If UserRights.IsAllowed("account_tax_payment", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                If DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show(String.Format("Are you sure to update payment for {0}?", _taxAccountName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    Else
                    End If
                Else
                End If
            End If
        End If

        ' Only "Card Payment" is stored under a different text ("Card"). Every other item, bank
        ' names included, is stored as shown. With nothing selected, it warns and stops before the
        ' connection opens.
        Dim pm As String = String.Empty
        Select Case PayModeCombo.SelectedItem
            Case "Cash"
                pm = "Cash"
            Case "Cheque"
                pm = "Cheque"
            Case "Card Payment"
                pm = "Card"
            Case "Mobile Wallet"
                pm = "Mobile Wallet"
            Case "Demand Draft"
                pm = "Demand Draft"
            Case "Bank Transfer"
                pm = "Bank Transfer"
            Case Else
                If PayModeCombo.SelectedItem Is Nothing Then
                    MessageBox.Show("Please select a pay mode!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                pm = PayModeCombo.SelectedItem.ToString
        End Select

        connection.Open()

        Dim scope As SqlCeTransaction = connection.BeginTransaction()

        Dim strg As String = String.Empty

        If _recordId = String.Empty Then
            strg += "INSERT INTO TaxPayRegister (TaxAcId, TaxAcName, TranDate, RefNo, PayMode, Amount, Remarks, CreatedBy, CreatedOn) "
            strg += "VALUES (@TaxAcId, @TaxAcName, @TranDate, @RefNo, @PayMode, @Amount, @Remarks, @CreatedBy, @CreatedOn)"
        Else
            ' The update reuses @CreatedBy and @CreatedOn for UpdatedBy and UpdatedOn and leaves
            ' TaxAcId and TaxAcName unchanged.
            strg += "UPDATE TaxPayRegister SET TranDate = @TranDate, RefNo = @RefNo, PayMode = @PayMode, Amount = @Amount, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        End If

        Using cmd As New SqlCeCommand
            cmd.Transaction = scope
            cmd.Connection = connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = strg

            With cmd
                ' Every parameter is added for both statements. The insert ignores @Id, and the
                ' update ignores the two tax account parameters.
                .Parameters.AddWithValue("@Id", _recordId)
                .Parameters.AddWithValue("@TaxAcId", _taxAccountId)
                .Parameters.AddWithValue("@TaxAcName", _taxAccountName)
                ' The time part is dropped, so a payment picked at 14:30 is stored at midnight of
                ' that day.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@RefNo", Trim(RefNoBox.Text))
                .Parameters.AddWithValue("@PayMode", pm)
                ' Val reads the leading numeric part of the text, so "12.5" becomes 12.5. The
                ' KeyPress filter below keeps the box to digits and one dot.
                .Parameters.AddWithValue("@Amount", Val(AmountBox.Text))
                .Parameters.AddWithValue("@Remarks", Trim(RemarksBox.Text))
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                ' Unlike TranDate, this keeps the full local date and time.
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' The rollback is tried first. If it throws, the rollback error is logged and the
                ' save error is not.
                Try
                    scope.Rollback()
                Catch ex2 As Exception
                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                    End If
                    ' Only the first 250 characters of the exception text are logged.
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Tax Pay 1.1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Tax Pay 1.1 Save")
                Exit Sub
            End Try
        End Using

        ' CommitMode.Immediate writes the change to the database file before Commit returns.
        scope.Commit(CommitMode.Immediate)

        If connection.State = ConnectionState.Open Then
            connection.Close()
        End If

        ' OK lets the calling form know that a payment was saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        If _recordId = String.Empty Then
            MessageBox.Show(String.Format("Tax Payment Added Successfully!!", _taxAccountId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(String.Format("Tax Payment Updated Successfully!!", _taxAccountId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Esc closes the form without saving. Ctrl+S runs the same path as the Save button, but only
    ''' when Ctrl is the sole modifier held.
    ''' </summary>
    Private Sub TaxPaymentForm2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If

        If e.KeyCode = Keys.S Then
            If e.Modifiers = Keys.Control Then
                SaveButton.PerformClick()
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The amount box takes only digits, control keys such as Backspace, a single dot, and at most
    ''' two decimals. For "12.34", length 5 minus dot index 2 gives 3, so any further digit is
    ''' refused. The check uses the whole text rather than the caret position.
    ''' </summary>
    Private Sub AmountBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountBox.KeyPress
        If Not (Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = ".") Then
            e.Handled = True
        End If

        If AmountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If AmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If AmountBox.Text.Length - AmountBox.Text.IndexOf(".") = 3 Then e.Handled = True
        End If
    End Sub
End Class
