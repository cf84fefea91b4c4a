' Lets the user record or edit an asset account's appreciation as a single AssetRegister row,
' holding the transaction date and amount. An empty _assetId means a new row is added; otherwise
' Load reads that row into the controls and Save updates it. Save checks the amount, then user
' rights and an optional confirmation, and only then writes inside a transaction that is committed
' or rolled back. Key handlers add Escape and Ctrl+S shortcuts and limit the amount to digits with
' at most two decimals.
Imports System.Data.SqlServerCe

Public Class AppreciateForm
    Dim cs As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection for the form's lifetime, opened and closed around each read or write instead
    ''' of held open.
    ''' </summary>
    Dim con As New SqlCeConnection(cs)
    ''' <summary>
    ''' Load and Save both branch on this: empty means add mode, non-empty means the Id of the row
    ''' to edit, so it must be set before Load runs.
    ''' </summary>
    Friend _assetId As String = String.Empty
    Friend _assetAccountId As String = String.Empty
    Friend _assetAccountName As String = String.Empty
    Private Sub AppreciateForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' The date picker is disabled when the user holds View rights on the global_date_lock
        ' right.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If
        DatePicker.Focus()
        Me.Text = "Asset Appreciate - " & _assetAccountName
        CurrencyLabel.Text = Defaults.CurrencySymbol
        ' Only edit mode reads stored values; add mode keeps the picker's default date and an
        ' empty amount.
        If _assetId <> String.Empty Then
            GetOldData()
        End If
    End Sub
    Private Sub GetOldData()
        con.Open()
        Dim qry As String = "Select * from AssetRegister where Id = @Id"
        Dim cmd As New SqlCeCommand(qry, con)
        cmd.Parameters.AddWithValue("Id", _assetId)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            ' DBNull checks leave the control's default in place when a column is empty.
            If dr("TranDate") IsNot DBNull.Value Then DatePicker.Value = dr("TranDate")
            If dr("Amount") IsNot DBNull.Value Then AmountTextBox.Text = AppUtilities.FormatAmount(dr("Amount"))
        End If
        dr.Close()
        con.Close()
        DatePicker.Focus()
    End Sub
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' In this mode the form closes and returns before any validation or write.
        If AccessControl.IsAdminMode = True Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' An empty or all-space amount stops the save; the error icon is shown and focus moves to
        ' the amount box.
        If Trim(AmountTextBox.Text) = "" Then


            If Trim(AmountTextBox.Text) = "" Then
                AmountErrorIcon.Visible = True
                AmountTextBox.Focus()
            Else
                AmountErrorIcon.Visible = False

            End If
            ' The warning appears only when ConfirmActions is on; either way nothing is written.
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            AmountErrorIcon.Visible = False
            ' Add and edit each need their own right on asset_account, Add or Update, checked
            ' before any confirmation prompt.
            If _assetId = String.Empty Then
                If UserRights.IsAllowed("asset_account", "Add") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If My.Forms.DashboardForm.ConfirmActions Then
                    If MessageBox.Show(String.Format("Are you sure to add appreciation for asset account '{0}' ?", _assetAccountId), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            Else
                If UserRights.IsAllowed("asset_account", "Update") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If My.Forms.DashboardForm.ConfirmActions Then
                    If MessageBox.Show(String.Format("Are you sure to update appreciation for asset account '{0}' ?", _assetAccountId), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
            con.Open()
            ' Everything after this point runs inside one transaction, so a failed statement
            ' leaves no partial row.
            Dim tr As SqlCeTransaction = con.BeginTransaction
            Dim vQuery As String = String.Empty
            If _assetId = String.Empty Then
                vQuery += "INSERT INTO AssetRegister (AssetAcId, AssetAcName, TranDate, TranType, RefNo, FullName, Qty, PayMode, Amount, CreatedBy, CreatedOn) "
                vQuery += "VALUES (@AssetAcId, @AssetAcName, @TranDate, @TranType, @RefNo, @FullName, @Qty, @PayMode, @Amount, @CreatedBy, @CreatedOn)"
            Else
                ' The update reuses the @CreatedBy and @CreatedOn values for UpdatedBy and
                ' UpdatedOn and leaves the creation columns untouched.
                vQuery += "UPDATE AssetRegister SET TranDate = @TranDate, Amount = @Amount, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            End If
            Using cmd = New SqlCeCommand()
                With cmd
                    .Transaction = tr
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = vQuery
                    ' Both statements use this one parameter set; each statement references only
                    ' the names it needs.
                    .Parameters.AddWithValue("@Id", _assetId)
                    .Parameters.AddWithValue("@AssetAcId", _assetAccountId)
                    .Parameters.AddWithValue("@AssetAcName", _assetAccountName)
                    ' .Date drops the time of day, so only the calendar date is stored.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@TranType", "Appreciate")
                    .Parameters.AddWithValue("@RefNo", DBNull.Value)
                    .Parameters.AddWithValue("@FullName", DBNull.Value)
                    .Parameters.AddWithValue("@Qty", DBNull.Value)
                    .Parameters.AddWithValue("@PayMode", DBNull.Value)
                    ' Val reads the leading numeric part of the text, for example "1250.75"
                    ' becomes 1250.75; the key filter below keeps the text to digits and one dot.
                    .Parameters.AddWithValue("@Amount", Val(AmountTextBox.Text))
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        ' On failure the transaction is rolled back and the connection closed
                        ' before the error is logged and shown; if the rollback itself fails, that
                        ' error is logged in place of the first one.
                        Try
                            tr.Rollback()
                        Catch ex2 As Exception
                            If con.State = ConnectionState.Open Then con.Close()
                            DatabaseLogging.LogEvent(ex2.ToString().Substring(0, 250), "Error", "AssetApp 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If con.State = ConnectionState.Open Then con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "AssetApp 1 Save")
                        Exit Sub
                    End Try
                End With
            End Using
            ' Reached only after ExecuteNonQuery succeeded, because every failure path exits
            ' before this.
            tr.Commit(CommitMode.Immediate)
            If con.State = ConnectionState.Open Then con.Close()
            ' Setting DialogResult to OK tells a caller that opened the form with ShowDialog that
            ' the save succeeded.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            If _assetId = String.Empty Then
                MessageBox.Show(String.Format("Asset Account '{0}' Appreciation Added Successfully!!", _assetAccountId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(String.Format("Asset Account '{0}' Appreciation Updated Successfully!!", _assetAccountId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub AppreciateForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub AmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Only digits, control keys such as Backspace, and the dot get through.
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        ' Only one decimal point is allowed.
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If AmountTextBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) = True Then
            ' Caps the amount at two decimals: with "12.34" the length is 5 and the dot is at
            ' index 2, so 5 - 2 = 3 and further digits after the dot are refused. Typing before
            ' the dot, or over a selection, is still allowed.
            If (AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3) AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") AndAlso AmountTextBox.SelectionLength = 0 Then e.Handled = True
        End If
    End Sub
End Class
