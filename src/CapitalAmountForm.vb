' A dialog that adds or edits one "Capital Introduced" row in the CapitalAcRegister table for a
' capital account. On load it fills the payment-mode list from the "bank" lookup table. When
' _capitalId is set, it also copies that row's date, amount, remarks and pay mode into the
' controls. Saving checks the amount and the user's Add or Update right, optionally asks for
' confirmation, and runs an INSERT or UPDATE inside a transaction on the form's single connection.
' A successful save sets DialogResult to OK and closes the form.
Imports System.Data.SqlServerCe

Public Class CapitalAmountForm

    Dim connstr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' filldata and save_Click share this one connection, and each opens and closes it around its
    ''' own work.
    ''' </summary>
    Dim connection As New SqlCeConnection(connstr)
    ''Used to Show Specific AccountRegister data
    Friend _capitalId As String = String.Empty
    ''' <summary>
    ''' Shown in the confirmation and success messages, and stored as both CapitalAcId and
    ''' CapitalAcName when a row is inserted.
    ''' </summary>
    Friend _capitalAccountName As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form9_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user with View right on global_date_lock cannot change the date. It then stays at the
        ' picker's default for a new entry, or at the date that filldata sets for an edit.
        If UserRights.IsAllowed("global_date_lock", "View") Then DatePicker.Enabled = False
        DatePicker.Focus()
        PayModeComboBox.SelectedIndex = 0

        ' The list must be filled before filldata runs, because filldata selects the stored pay
        ' mode by finding its text among these items.
        filllist1()
        CurrencyLabel.Text = Defaults.CurrencySymbol

        If _capitalId <> String.Empty Then
            filldata()
        End If
    End Sub

    Private Sub filllist1()
        ' Items are appended from the first column of each lookup row, and index 0 is then
        ' selected as the default pay mode.
        Dim dt1 As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To dt1.Rows.Count - 1
            PayModeComboBox.Items.Add(dt1.Rows(i).Item(0).ToString())
        Next
        PayModeComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' This method is used to show Update AccountRegister data 
    ''' </summary>
    Private Sub filldata()
        connection.Open()
        Dim selqr As String = "Select * from CapitalAcRegister where Id = @Id"
        Dim cmd As New SqlCeCommand(selqr, connection)
        cmd.Parameters.AddWithValue("Id", _capitalId)
        Dim drd As SqlCeDataReader = cmd.ExecuteReader
        ' When no row has the given Id, the controls keep their defaults. Each column is copied
        ' only when it is not NULL.
        If drd.Read() Then
            If drd("TranDate") IsNot DBNull.Value Then
                DatePicker.Value = CDate(drd("TranDate"))
            End If
            If drd("Amount") IsNot DBNull.Value Then
                AmountTextBox.Text = AppUtilities.FormatAmount(CDec(drd("Amount")))
            End If
            If drd("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = drd("Remarks").ToString
            End If
            If drd("PayMode") IsNot DBNull.Value Then
                Dim storedPayMode As String = CStr(drd("PayMode"))
                ' "Card Payment" is stored as "Card", so map it back to the list item.
                If storedPayMode = "Card" Then storedPayMode = "Card Payment"
                ' If no list item matches the text exactly, FindStringExact gives -1, which leaves
                ' no pay mode selected.
                PayModeComboBox.SelectedIndex = PayModeComboBox.FindStringExact(storedPayMode)
            End If
        End If
        drd.Close()
        connection.Close()

        DatePicker.Focus()
    End Sub

    Private Sub save_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' In admin mode the form closes and saving stops before any validation or database work.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' An empty or all-space amount shows the error icon and focuses the box. The warning
        ' message appears only when ConfirmActions is on, and in either case nothing is saved.
        If Trim(AmountTextBox.Text) = "" Then
            If Trim(AmountTextBox.Text) = "" Then
                ErrorAmtIcon.Visible = True
                AmountTextBox.Focus()
            Else
                ErrorAmtIcon.Visible = False
            End If
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            ErrorAmtIcon.Visible = False

            ' An empty _capitalId is checked against the "Add" right; an edit is checked against
            ' "Update". The confirmation prompt appears only when ConfirmActions is on.
            If _capitalId = String.Empty Then
                If Not UserRights.IsAllowed("capital_account", "Add") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    If My.Forms.DashboardForm.ConfirmActions Then
                        If MessageBox.Show(String.Format("Are you sure to add capital amount to this account '{0}' ?", _capitalAccountName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
                    End If
                End If
            Else
                If Not UserRights.IsAllowed("capital_account", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    If My.Forms.DashboardForm.ConfirmActions Then
                        If MessageBox.Show(String.Format("Are you sure to update capital amount of this account '{0}' ?", _capitalAccountName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
                    End If
                End If
            End If

            ' Converts the list text to the stored text. Only "Card Payment" differs, being stored
            ' as "Card", which filldata maps back. Any other item, including lookup entries, is
            ' stored as shown.
            Dim PModeDesc As String = String.Empty
            Select Case PayModeComboBox.SelectedItem
                Case "Cash"
                    PModeDesc = "Cash"
                Case "Cheque"
                    PModeDesc = "Cheque"
                Case "Card Payment"
                    PModeDesc = "Card"
                Case "Mobile Wallet"
                    PModeDesc = "Mobile Wallet"
                Case "Demand Draft"
                    PModeDesc = "Demand Draft"
                Case "Bank Transfer"
                    PModeDesc = "Bank Transfer"
                Case Else
                    PModeDesc = PayModeComboBox.SelectedItem.ToString
            End Select

            connection.Open()
            Dim tran As SqlCeTransaction = connection.BeginTransaction()

            Dim qr As String = String.Empty
            If _capitalId = String.Empty Then
                qr &= "INSERT INTO CapitalAcRegister (CapitalAcId, CapitalAcName, TranDate, TranType, Amount, PayMode, Remarks, CreatedBy, CreatedOn) "
                qr &= "VALUES (@CapitalAcId, @CapitalAcName, @TranDate, @TranType, @Amount, @PayMode, @Remarks, @CreatedBy, @CreatedOn)"
            Else
                ' An update changes only the date, amount, pay mode and remarks. It writes the
                ' @CreatedBy and @CreatedOn values into UpdatedBy and UpdatedOn, and leaves the
                ' account name columns as inserted.
                qr &= "UPDATE CapitalAcRegister SET TranDate = @TranDate, Amount = @Amount, PayMode = @PayMode, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            End If

            Using sqlCommand As New SqlCeCommand()
                With sqlCommand
                    .Transaction = tran
                    .Connection = connection
                    .CommandType = CommandType.Text
                    .CommandText = qr
                    With .Parameters
                        ' Every parameter is added for both statements, though each statement
                        ' refers only to the names in its own text.
                        .AddWithValue("@Id", _capitalId)
                        .AddWithValue("@CapitalAcId", _capitalAccountName)
                        .AddWithValue("@CapitalAcName", _capitalAccountName)
                        ' .Date drops the time of day, so TranDate holds midnight of the chosen
                        ' day.
                        .Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .AddWithValue("@TranType", "Capital Introduced")
                        ' Val reads the leading number of the text as a Double; for example
                        ' "1250.50" gives 1250.5.
                        .AddWithValue("@Amount", Val(AmountTextBox.Text))
                        .AddWithValue("@Remarks", RemarksTextBox.Text)
                        .AddWithValue("@PayMode", PModeDesc)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' Unlike TranDate, the audit timestamp keeps the current time of day.
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failed statement is rolled back. If the rollback itself fails, that
                        ' error is logged, a message is shown, and the routine exits at once.
                        Try
                            tran.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "CAdd 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If connection.State = ConnectionState.Open Then connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CAdd 1 Save")
                        Exit Sub
                    End Try
                End With
            End Using

            ' CommitMode.Immediate makes the commit write its changes straight to the database
            ' file.
            tran.Commit(CommitMode.Immediate)
            If connection.State = ConnectionState.Open Then connection.Close()

            ' Tells the code that opened the form that a row was written. The success message is
            ' then shown before the form closes.
            Me.DialogResult = DialogResult.OK

            If _capitalId = String.Empty Then
                MessageBox.Show(String.Format("Capital Account '{0}' Amount Saved Successfully!!", _capitalAccountName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(String.Format("Capital Account '{0}' Amount Updated Successfully!!", _capitalAccountName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Me.Close()
        End If
    End Sub

    Private Sub Form9_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub txtamount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Only digits, control keys such as Backspace, and the dot pass this first filter.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
            Exit Sub
        End If
        ' A second dot is rejected once the text already contains one.
        If AmountTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        ' Allows at most two digits after the decimal point. With "12.34", the length is 5 and the
        ' dot is at index 2, so 5 - 2 = 3 and further digits after the dot are rejected.
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then
            ' Digits typed left of the dot are still accepted, because only a caret after the dot
            ' is blocked. For example, with the caret at index 1 in "12.34", a digit can still be
            ' inserted.
            e.Handled = True
        End If
    End Sub

End Class
