' Records the sale of an asset as an AssetRegister row, or edits an existing one. The caller sets
' _recordId, _assetAccountId and _assetAccountName before the form is shown. On load, the pay-mode
' list is filled from the bank lookup table, and when _recordId is set, FillRecord copies the
' stored row into the controls. SaveButton_Click validates the input, checks the add or update
' right and maps the chosen pay mode to its stored form. It then runs one INSERT or UPDATE in a
' transaction on the shared connection cn and sets DialogResult to OK only after the commit.
Imports System.Data.SqlServerCe

Public Class AssetSaleForm
    Dim strConnString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by FillRecord and SaveButton_Click; each opens it before use and closes it when done.
    ''' </summary>
    Dim cn As New SqlCeConnection(strConnString)

    ''' <summary>
    ''' Empty means a new sale; any other value is the AssetRegister Id to load and update.
    ''' </summary>
    Friend _recordId As String = String.Empty
    Friend _assetAccountId As String = String.Empty

    ''' <summary>
    ''' Shown in the title and written to AssetAcName on insert.
    ''' </summary>
    Friend _assetAccountName As String = String.Empty

    Private Sub AssetSaleForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'If User can add backdate entry then dont disable backdate picker
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            ' The picker is disabled when the global_date_lock View right is granted, so the date
            ' can then only come from the control's default or from a loaded record.
            DatePicker.Enabled = False
        End If
        DatePicker.Focus()
        PayModeComboBox.SelectedIndex = 0
        Me.Text = "Asset Sale - " & _assetAccountName
        ' Runs before FillRecord so a stored pay mode can be matched against the loaded items.
        filldropdowns()

        Me.CurrencyLabel.Text = Defaults.CurrencySymbol

        If _recordId <> String.Empty Then
            FillRecord()
        End If

    End Sub

    Private Sub filldropdowns()

        ' Each lookup row's first column becomes one item, appended after any items already in the
        ' combo box; the first item is then selected as the default.
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To dt.Rows.Count - 1
            PayModeComboBox.Items.Add(dt.Rows(i)(0).ToString())
        Next

        PayModeComboBox.SelectedIndex = 0

    End Sub

    Private Sub FillRecord()

        cn.Open()
        Dim Vidstrselect As String = "Select * from AssetRegister where Id = @Id"
        Dim Vidcmd As New SqlCeCommand(Vidstrselect, cn)
        Vidcmd.Parameters.AddWithValue("Id", _recordId)

        Dim assetReader As SqlCeDataReader = Vidcmd.ExecuteReader
        ' At most one row is read; if none matches, the controls keep their defaults.
        If assetReader.Read Then

            If assetReader("TranDate") IsNot DBNull.Value Then
                DatePicker.Value = CDate(assetReader("TranDate"))
            End If

            If assetReader("RefNo") IsNot DBNull.Value Then
                Me.RefNoTextBox.Text = assetReader("RefNo").ToString()
            End If

            If assetReader("FullName") IsNot DBNull.Value Then
                Me.CustomerNameTextBox.Text = assetReader("FullName").ToString()
            End If

            If assetReader("Amount") IsNot DBNull.Value Then
                Me.AmountTextBox.Text = AppUtilities.FormatAmount(CDec(assetReader("Amount")))
            End If

            If assetReader("PayMode") IsNot DBNull.Value Then
                ' FindStringExact matches the whole item text, ignoring case.
                ' "Card" is the stored form of "Card Payment". A value missing from the list is added
                ' so the record keeps its pay mode.
                Dim storedMode As String = CStr(assetReader("PayMode"))
                If storedMode = "Card" Then storedMode = "Card Payment"
                Dim modeIndex As Integer = Me.PayModeComboBox.FindStringExact(storedMode)
                If modeIndex < 0 Then modeIndex = Me.PayModeComboBox.Items.Add(storedMode)
                Me.PayModeComboBox.SelectedIndex = modeIndex
            End If

        End If
        assetReader.Close()
        cn.Close()

        DatePicker.Focus()

    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        'Not Available In Lite Edition
        If AccessControl.IsAdminMode = True Then
            ' While AccessControl.IsAdminMode is true nothing is saved; the form closes before the
            ' edition message is shown.
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Both required fields are checked together so each error icon reflects its own field;
        ' when both are empty the focus ends on the customer name because it is set last.
        If Trim(AmountTextBox.Text) = "" Or Trim(CustomerNameTextBox.Text) = "" Then
            If Trim(AmountTextBox.Text) = "" Then
                Me.AmountErrorIcon.Visible = True
                Me.AmountTextBox.Focus()
            Else
                Me.AmountErrorIcon.Visible = False
            End If

            If Trim(CustomerNameTextBox.Text) = "" Then
                Me.CustomerErrorIcon.Visible = True
                Me.CustomerNameTextBox.Focus()
            Else
                Me.CustomerErrorIcon.Visible = False
            End If
            ' The warning appears only when the dashboard's ConfirmActions is on; the icons are
            ' shown regardless.
            If My.Forms.DashboardForm.ConfirmActions = True Then MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Me.AmountErrorIcon.Visible = False
            Me.CustomerErrorIcon.Visible = False
        End If

        ' New records need the Add right, existing ones the Update right; answering No to the
        ' confirmation leaves nothing written.
        If _recordId = String.Empty Then
            If UserRights.IsAllowed("asset_account", "Add") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show($"Are you sure to add sale for asset account '{_assetAccountId}' ?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            If UserRights.IsAllowed("asset_account", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show($"Are you sure to update sale for asset account '{_assetAccountId}' ?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        Dim Paymode As String = String.Empty
        ' Maps the displayed item to the stored value: only Card Payment changes (to Card, which
        ' FillRecord turns back); any other item, including ones loaded from the bank lookup, is
        ' stored as shown.
        Select Case Me.PayModeComboBox.SelectedItem
            Case "Cash"
                Paymode = "Cash"
            Case "Cheque"
                Paymode = "Cheque"
            Case "Card Payment"
                Paymode = "Card"
            Case "Mobile Wallet"
                Paymode = "Mobile Wallet"
            Case "Demand Draft"
                Paymode = "Demand Draft"
            Case "Bank Transfer"
                Paymode = "Bank Transfer"
            Case Else
                Paymode = Me.PayModeComboBox.SelectedItem.ToString
        End Select

        cn.Open()
        Dim cmdTransaction As SqlCeTransaction = cn.BeginTransaction()
        Dim strQuery As String = String.Empty

        ' The UPDATE leaves AssetAcId, AssetAcName, TranType and Qty as first inserted and writes
        ' the Updated columns, reusing the @CreatedBy and @CreatedOn values.
        If _recordId = String.Empty Then
            strQuery += "INSERT INTO AssetRegister (AssetAcId, AssetAcName, TranDate, TranType, RefNo, FullName, Qty, PayMode, Amount, CreatedBy, CreatedOn) "
            strQuery += "VALUES (@AssetAcId, @AssetAcName, @TranDate, @TranType, @RefNo, @FullName, @Qty, @PayMode, @Amount, @CreatedBy, @CreatedOn)"
        Else
            strQuery += "UPDATE AssetRegister SET TranDate = @TranDate, RefNo = @RefNo, FullName = @FullName, PayMode = @PayMode, Amount = @Amount, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        End If

        Using sqlCmd As New SqlCeCommand()
            With sqlCmd
                .Transaction = cmdTransaction
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = strQuery

                ' All parameters are added for both statements; @Id is used only by the UPDATE,
                ' and the AssetAc, TranType and Qty ones only by the INSERT.
                .Parameters.AddWithValue("@Id", _recordId)
                .Parameters.AddWithValue("@AssetAcId", _assetAccountId)
                .Parameters.AddWithValue("@AssetAcName", _assetAccountName)
                ' Only the date part is stored, so any time of day from the picker is dropped.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@TranType", "Sale")
                .Parameters.AddWithValue("@RefNo", Trim(Me.RefNoTextBox.Text))
                .Parameters.AddWithValue("@FullName", Trim(Me.CustomerNameTextBox.Text))
                .Parameters.AddWithValue("@Qty", "1")
                .Parameters.AddWithValue("@PayMode", Paymode)
                ' Val reads the leading number from the text, e.g. "1250.50" gives 1250.5.
                .Parameters.AddWithValue("@Amount", Val(Me.AmountTextBox.Text))
                ' The company name from Defaults is recorded as the creator, or as the updater on
                ' an edit.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    ' On failure the transaction is rolled back, the connection closed and the
                    ' error logged with its first 250 characters; a failed rollback gets its own
                    ' log entry and exits before the general message.
                    Try
                        cmdTransaction.Rollback()
                    Catch ex2 As Exception
                        If cn.State = System.Data.ConnectionState.Open Then cn.Close()
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "AssetSale 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If cn.State = System.Data.ConnectionState.Open Then cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "AssetSale 1 Save")
                    Exit Sub
                End Try
            End With
        End Using

        ' CommitMode.Immediate flushes the change to the database file before the form reports
        ' success.
        cmdTransaction.Commit(CommitMode.Immediate)
        If cn.State = System.Data.ConnectionState.Open Then cn.Close()

        ' DialogResult OK tells a caller using ShowDialog that a row was saved; the earlier exits
        ' leave it unset.
        Me.DialogResult = DialogResult.OK
        If _recordId = String.Empty Then
            MessageBox.Show($"Asset Account '{_assetAccountId}' Sale Added Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show($"Asset Account '{_assetAccountId}' Sale Updated Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Me.Close()

    End Sub

    Private Sub AssetSaleForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub AmountTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles AmountTextBox.KeyPress

        ' Only digits, control keys such as backspace, and a dot get through.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True

        ' A second dot is rejected.
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True

        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' Limits input to two decimals: with "12.34" the dot is at index 2 and 5 - 2 = 3, so a
            ' digit typed after the dot with no selection is rejected, while one typed before the
            ' dot or replacing a selection is accepted.
            If AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 AndAlso AmountTextBox.SelectionLength = 0 AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then
                e.Handled = True
            End If
        End If

    End Sub
End Class
