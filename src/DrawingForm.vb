''' <summary>
''' Records a new drawings entry for one capital account in CapitalAcRegister, or edits an existing
''' one. When _drawingId is set before the form loads, the load handler fills the controls from that
''' row; otherwise the form starts blank. Saving follows these steps: it checks the amount, then the
''' user's Add or Update right and an optional confirmation, then maps the chosen pay mode to its
''' stored text, then runs an INSERT or UPDATE inside a transaction. The key handlers add Escape to
''' close, Ctrl+S to save, and a filter that keeps the amount to digits with at most two decimals.
''' </summary>
Public Class DrawingForm
    Dim dbc As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' DataReader and the save handler share this connection. Each opens it for its own work and
    ''' closes it afterwards, so it stays closed between calls.
    ''' </summary>
    Dim exe As New SqlServerCe.SqlCeConnection(dbc)
    ''' <summary>
    ''' Empty means a new entry. Any other value is the Id of the row to load and update, and it
    ''' must be set before Load for that row to be read.
    ''' </summary>
    Friend _drawingId As String = String.Empty
    ''' <summary>
    ''' Shown in the confirmation prompts and stored as both CapitalAcId and CapitalAcName when a
    ''' row is inserted.
    ''' </summary>
    Friend _accountName As String = String.Empty

    Private Sub FormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Holding View on global_date_lock disables the picker, so the date stays at its default
        ' or, when editing, at the stored date.
        If (UserRights.IsAllowed("global_date_lock", "View")) Then
            DatePicker.Enabled = False
        End If
        DatePicker.Focus()
        PayModeCombo.SelectedIndex = 0
        ' Bank names are appended after the fixed pay modes, so a saved mode that is a bank name
        ' can be found again when an entry is loaded.
        BankCollection()
        CurrencyLabel.Text = Defaults.CurrencySymbol
        ' Runs after BankCollection so that the pay mode lookup can match bank items.
        If Not _drawingId = String.Empty Then
            DataReader()
        End If
    End Sub
    Private Sub BankCollection()
        Dim dtable As DataTable = BillingData.LoadLookupTable("bank")
        ' Takes the first column of each lookup row as the item text, then reselects the first
        ' item.
        For i As Integer = 0 To dtable.Rows.Count - 1
            PayModeCombo.Items.Add(dtable.Rows(i)(0).ToString)
        Next
        PayModeCombo.SelectedIndex = 0
    End Sub
    Private Sub DataReader()
        exe.Open()
        Dim query As String = "Select * from CapitalAcRegister where Id = @Id"
        Dim cmddr As New SqlServerCe.SqlCeCommand(query, exe)
        cmddr.Parameters.AddWithValue("Id", _drawingId)
        Dim rdr As SqlServerCe.SqlCeDataReader = cmddr.ExecuteReader
        ' Only the first matching row is used; if no row matches, the controls keep their
        ' defaults. Null columns are skipped one by one.
        If rdr.Read Then
            If Not rdr("TranDate") Is DBNull.Value Then
                DatePicker.Value = CDate(rdr("TranDate"))
            End If
            If Not rdr("Amount") Is DBNull.Value Then
                AmountBox.Text = AppUtilities.FormatAmount(CDec(rdr("Amount")))
            End If
            If Not rdr("Remarks") Is DBNull.Value Then
                RemarksBox.Text = rdr("Remarks").ToString
            End If
            If Not rdr("PayMode") Is DBNull.Value Then
                Dim savedMode As String = rdr("PayMode")
                ' "Card Payment" is stored as "Card", so map it back to the list item.
                If savedMode = "Card" Then savedMode = "Card Payment"
                ' FindStringExact returns -1 when no item matches, which leaves nothing selected.
                PayModeCombo.SelectedIndex = PayModeCombo.FindStringExact(savedMode)
            End If
        End If
        rdr.Close()
        exe.Close()
        DatePicker.Focus()
    End Sub
    Private Sub btnsaved_click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A blank or whitespace-only amount stops the save, shows the error icon and moves focus
        ' to the amount box.
        If Trim(AmountBox.Text) = "" Then
            If Trim(AmountBox.Text) = "" Then
                AmountErrorIcon.Visible = True
                AmountBox.Focus()
            Else
                AmountErrorIcon.Visible = False
            End If
            ' The message appears only when dashboard confirmations are on; the save stops either
            ' way.
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Exit Sub
        End If
        AmountErrorIcon.Visible = False

        ' An empty id means insert, so the Add right is checked; otherwise the Update right is
        ' checked.
        If _drawingId = String.Empty Then
            If Not UserRights.IsAllowed("capital_account", "Add") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If My.Forms.DashboardForm.ConfirmActions Then
                Dim answer As DialogResult = MessageBox.Show(String.Format("Are you sure to add drawing to this account '{0}' ?", _accountName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If answer = DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            If Not UserRights.IsAllowed("capital_account", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If My.Forms.DashboardForm.ConfirmActions Then
                Dim answer As DialogResult = MessageBox.Show(String.Format("Are you sure to update drawing of this account '{0}' ?", _accountName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If answer = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        Dim paymode As String = String.Empty

        ' Only "Card Payment" changes, to "Card", which reverses the mapping in DataReader. Bank
        ' names and any other items are stored exactly as shown.
        Select Case PayModeCombo.SelectedItem
            Case "Cash"
                paymode = "Cash"
            Case "Cheque"
                paymode = "Cheque"
            Case "Card Payment"
                paymode = "Card"
            Case "Mobile Wallet"
                paymode = "Mobile Wallet"
            Case "Demand Draft"
                paymode = "Demand Draft"
            Case "Bank Transfer"
                paymode = "Bank Transfer"
            Case Else
                paymode = PayModeCombo.SelectedItem.ToString
        End Select

        exe.Open()
        Dim RB As SqlServerCe.SqlCeTransaction
        RB = exe.BeginTransaction

        Dim query As String = String.Empty

        If _drawingId = String.Empty Then
            query &= "INSERT INTO CapitalAcRegister (CapitalAcId, CapitalAcName, TranDate, TranType, Amount, PayMode, Remarks, CreatedBy, CreatedOn) "
            query &= "VALUES (@CapitalAcId, @CapitalAcName, @TranDate, @TranType, @Amount, @PayMode, @Remarks, @CreatedBy, @CreatedOn)"
        Else
            query &= "UPDATE CapitalAcRegister SET TranDate = @TranDate, Amount = @Amount, PayMode = @PayMode, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        End If

        Using cmdexe As New SqlServerCe.SqlCeCommand()
            With cmdexe
                .Transaction = RB
                .Connection = exe
                .CommandType = CommandType.Text
                .CommandText = query

                ' Both statements get the same parameter set. @Id appears only in the UPDATE, and
                ' @CapitalAcId, @CapitalAcName and @TranType appear only in the INSERT.
                .Parameters.AddWithValue("@Id", _drawingId)
                .Parameters.AddWithValue("@CapitalAcId", _accountName)
                .Parameters.AddWithValue("@CapitalAcName", _accountName)
                ' Only the date part is stored, so the time is always midnight.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@TranType", "Drawings")
                ' Val reads the leading number, so "1250.50" becomes 1250.5.
                .Parameters.AddWithValue("@Amount", Val(AmountBox.Text))
                .Parameters.AddWithValue("@Remarks", RemarksBox.Text)
                .Parameters.AddWithValue("@PayMode", paymode)
                ' Fills CreatedBy on insert or UpdatedBy on update; the same holds for the time
                ' below.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' A failed statement is rolled back before the connection closes. If the
                        ' rollback itself throws, that error is logged and shown instead, and the
                        ' method returns.
                        RB.Rollback()
                    Catch RB_Ex As Exception
                        DatabaseLogging.LogEvent(RB_Ex.ToString.Substring(0, 250), "Error", "CDraw 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If exe.State = ConnectionState.Open Then
                        exe.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Only the first 250 characters of the exception text go to the log.
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CDraw 1 Save")
                    Exit Sub
                End Try
            End With
        End Using
        ' Reached only when the statement succeeded. Immediate mode writes the change to the
        ' database file at once.
        RB.Commit(SqlServerCe.CommitMode.Immediate)
        If exe.State = ConnectionState.Open Then
            exe.Close()
        End If
        ' Setting OK tells a caller that showed this form as a dialog that a row was saved.
        Me.DialogResult = DialogResult.OK
        If _drawingId = String.Empty Then
            MessageBox.Show(String.Format("Drawing Amount Added Successfully!!", _accountName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(String.Format("Drawing Amount Updated Successfully!!", _accountName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.Close()
    End Sub

    Private Sub DrawingForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
        ' Goes through PerformClick, so Ctrl+S runs the same checks as the button.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountBox.KeyPress
        ' Allows digits, control keys such as Backspace, and the dot; every other key is dropped.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        ' A second dot is refused.
        If AmountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If AmountBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                Dim textLength As Integer = AmountBox.Text.Length
                Dim dotIndex As Integer = AmountBox.Text.IndexOf(".")
                ' With two decimals already typed, any further digit is refused. For example,
                ' "12.34" has length 5 and the dot at index 2, giving 3. The test uses the whole
                ' text, not the caret position, so a digit before the dot is refused then as well.
                If (textLength - dotIndex) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
End Class
