' Records or edits one depreciation entry for an asset account in the AssetRegister table of a
' local SQL Server Compact database. The caller sets the three Friend fields before the form
' loads; an empty register id means a new row is added, otherwise the existing row is loaded into
' the date picker and amount box and later updated. Saving checks the amount, the user's add or
' update right and an optional confirmation, then runs one INSERT or UPDATE inside a transaction
' on the form's shared connection. Key handlers limit the amount to digits with at most one dot,
' and map Escape and Ctrl+S.
Imports System.Data.SqlServerCe

Public Class AssetDepreciateForm
    ''' <summary>
    ''' One connection per form instance; loadData and SaveButton_Click each open it and close it
    ''' again, so neither may run while the other holds it open.
    ''' </summary>
    Dim connstring As String = BillingData.GetConnectionString()
    Dim connection As New SqlCeConnection(connstring)
    ''' <summary>
    ''' Empty selects add mode and non-empty selects edit mode; it is read in the Load handler, so
    ''' it must be assigned before the form is shown.
    ''' </summary>
    Friend _assetRegisterId As String = String.Empty
    Friend _assetAccountId As String = String.Empty
    Friend _assetAccountName As String = String.Empty

    Private Sub AssetDepreciateForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user who holds the View right on global_date_lock gets a read-only date, so the stored
        ' or default date is what gets saved.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If

        DatePicker.Focus()
        Me.Text = "Asset Depreciate - " + _assetAccountName
        CurrencyLabel.Text = Defaults.CurrencySymbol
        If _assetRegisterId <> String.Empty Then
            loadData()
        End If
    End Sub


    Private Sub loadData()
        connection.Open()
        Dim com As String = "Select * from AssetRegister where Id = @Id"
        Dim cmd As New SqlCeCommand(com, connection)
        cmd.Parameters.AddWithValue("Id", _assetRegisterId)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        If dr.Read() Then
            ' A NULL column leaves the control at its default value rather than failing the
            ' conversion.
            If dr("TranDate") IsNot DBNull.Value Then DatePicker.Value = CDate(dr("TranDate"))
            If dr("Amount") IsNot DBNull.Value Then AmountTextBox.Text = AppUtilities.FormatAmount(CDec(dr("Amount")))
        End If
        dr.Close()
        connection.Close()
        DatePicker.Focus()
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' In this mode the form closes and shows a notice, and nothing is written.
        If AccessControl.IsAdminMode = True Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' With an empty amount nothing is saved. The warning box appears only when
        ' DashboardForm.ConfirmActions is set; otherwise only the error icon shows.
        If (Trim(AmountTextBox.Text) = "") Then
            If (Trim(AmountTextBox.Text) = "") Then
                ErrorAmountPictureBox.Visible = True
                AmountTextBox.Focus()
            Else
                ErrorAmountPictureBox.Visible = False
            End If
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        Else
            ErrorAmountPictureBox.Visible = False
            ' The right needed depends on the mode: Add for a new row, Update for an existing one.
            If _assetRegisterId = String.Empty Then
                If UserRights.IsAllowed("asset_account", "Add") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                Else
                    ' The Yes/No prompt appears only when ConfirmActions is on; answering No
                    ' returns before the connection is opened.
                    If My.Forms.DashboardForm.ConfirmActions AndAlso MessageBox.Show(String.Format("Are you sure to add depreciation for asset account '{0}' ?", _assetAccountId), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Return
                    End If
                End If
            Else
                If UserRights.IsAllowed("asset_account", "Update") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                Else
                    If My.Forms.DashboardForm.ConfirmActions AndAlso MessageBox.Show(String.Format("Are you sure to update depreciation for asset account '{0}' ?", _assetAccountId), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Return
                    End If
                End If

            End If
            connection.Open()

            ' The transaction wraps the single statement, so a failed write is rolled back before
            ' the connection is closed.
            Dim tr As SqlCeTransaction = connection.BeginTransaction()
            Dim stritemsave As String = String.Empty
            If _assetRegisterId = String.Empty Then
                stritemsave = "INSERT INTO AssetRegister (AssetAcId, AssetAcName, TranDate, TranType, RefNo, FullName, Qty, PayMode, Amount, CreatedBy, CreatedOn) "
                stritemsave += "VALUES (@AssetAcId, @AssetAcName, @TranDate, @TranType, @RefNo, @FullName, @Qty, @PayMode, @Amount, @CreatedBy, @CreatedOn)"
            Else
                ' The UPDATE touches only the date and amount, and reuses the @CreatedBy and
                ' @CreatedOn values for the UpdatedBy and UpdatedOn columns.
                stritemsave = "UPDATE AssetRegister SET TranDate = @TranDate, Amount = @Amount, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            End If
            Using cmd = New SqlCeCommand
                cmd.Transaction = tr
                cmd.Connection = connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = stritemsave
                With cmd
                    ' Every parameter is added whichever statement was chosen; each statement
                    ' refers only to the names in its own text.
                    .Parameters.AddWithValue("@Id", _assetRegisterId)
                    .Parameters.AddWithValue("@AssetAcId", _assetAccountId)
                    .Parameters.AddWithValue("@AssetAcName", _assetAccountName)
                    ' .Date drops the time of day, so an entry made at 15:40 is stored at midnight
                    ' of that day.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@TranType", "Depreciate")
                    .Parameters.AddWithValue("@RefNo", DBNull.Value)
                    .Parameters.AddWithValue("@FullName", DBNull.Value)
                    .Parameters.AddWithValue("@Qty", DBNull.Value)
                    .Parameters.AddWithValue("@PayMode", DBNull.Value)
                    ' Val reads the leading numeric part of the text, so "12.50" gives 12.5; the
                    ' key filter below keeps other characters out of the box.
                    .Parameters.AddWithValue("@Amount", Val(AmountTextBox.Text))
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        cmd.ExecuteNonQuery()
                    Catch tex As Exception
                        ' If the rollback itself throws, the rollback error is logged instead of
                        ' the original one, and the method exits.
                        Try
                            tr.Rollback()
                        Catch ex As Exception
                            If connection.State = ConnectionState.Open Then connection.Close()
                            ' Only the first 250 characters of the exception text go to the log.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "AssetDep 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If connection.State = ConnectionState.Open Then
                            connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        DatabaseLogging.LogEvent(tex.ToString.Substring(0, 250), "Error", "AssetDep 1 Save")
                        Exit Sub
                    End Try
                End With
            End Using

            ' CommitMode.Immediate makes SQL Server Compact flush the change to the database file
            ' at commit rather than later.
            tr.Commit(CommitMode.Immediate)

            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
            ' Setting DialogResult to OK tells a caller that showed the form modally that a row
            ' was written.
            Me.DialogResult = DialogResult.OK
            If _assetRegisterId = String.Empty Then
                MessageBox.Show(String.Format("Asset Account '{0}' Depreciation Added Successfully!!", _assetAccountId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(String.Format("Asset Account '{0}' Depreciation Updated Successfully!!", _assetAccountId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub AmountTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Digits, control keys such as Backspace, and the dot pass through; any other key is
        ' swallowed.
        If Not (Char.IsNumber(e.KeyChar)) AndAlso Not (Char.IsControl(e.KeyChar)) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        ' A second dot is refused, so "12.5" cannot become "12.5.".
        If (AmountTextBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If
        If (AmountTextBox.Text.Contains(".")) AndAlso (Char.IsNumber(e.KeyChar)) Then

            ' Blocks a third decimal digit. For "12.34" the length is 5 and the dot is at index 2,
            ' so 5 - 2 = 3 and the digit is refused. It is refused only when the caret is after the
            ' dot and no text is selected.
            If AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") AndAlso AmountTextBox.SelectionLength = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape discards the form without saving. Ctrl+S runs the same checks as the Save button;
    ''' e.Modifiers must equal Control exactly, so Ctrl+Shift+S does nothing.
    ''' </summary>
    Private Sub AssetDepreciateForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

End Class
