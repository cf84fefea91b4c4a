' Adds a new tax payment row, or edits an existing one, in TaxPayRegister, with the payment split
' into CGST, SGST and IGST amounts. The caller sets _recordId, _taxAccountId and _taxAccountName
' before the form loads. Load fills the pay-mode list and, for an existing record, copies the
' stored row into the controls. Keystrokes in the amount boxes are filtered, and any change to a
' tax box recomputes the total. Save checks the inputs and user rights, then runs an INSERT or
' UPDATE inside a transaction, sets DialogResult to OK and closes.
Imports System.Data.SqlServerCe

Public Class PaymentForm

    ''' <summary>
    ''' One connection is shared by FillData and the save handler; each opens it and closes it again
    ''' before returning normally.
    ''' </summary>
    Dim constr As String = BillingData.GetConnectionString()
    Dim con As New SqlCeConnection(constr)

    ''' <summary>
    ''' An empty value means a new payment; any other value is the Id of the row to load and then
    ''' update.
    ''' </summary>
    Friend _recordId As String = String.Empty
    ''' <summary>
    ''' The account id and name are written only by the INSERT; an update leaves the stored account
    ''' unchanged, and the name also appears in the window title.
    ''' </summary>
    Friend _taxAccountId As String = String.Empty
    Friend _taxAccountName As String = String.Empty

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub frmtaxpayaddpayment_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' A user holding the View right on global_date_lock cannot change the date, so it keeps
        ' the picker's initial value or the stored date.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DatePicker.Enabled = False
        End If
        DatePicker.Focus()
        PayModeComboBox.SelectedIndex = 0
        Me.Text = "Tax Payment - " & _taxAccountName
        ' LoadData runs before FillData so that the stored pay mode can be matched against items
        ' already in the list.
        LoadData()
        CurrencyLabel.Text = Defaults.CurrencySymbol
        If Not _recordId = String.Empty Then
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Appends the first column of each "bank" lookup row to the pay-mode list without clearing it,
    ''' then selects the first entry.
    ''' </summary>
    Private Sub LoadData()
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")
        For i = 0 To dt.Rows.Count - 1
            PayModeComboBox.Items.Add(dt.Rows(i)(0).ToString())
        Next
        PayModeComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Reads the row whose Id is _recordId; if no row matches, or a column is null, the matching
    ''' control keeps its current value.
    ''' </summary>
    Private Sub FillData()
        con.Open()
        Dim sql As String
        sql = "Select * from TaxPayRegister where Id = @Id"
        Dim cmd As New SqlCeCommand(sql, con)
        cmd.Parameters.AddWithValue("Id", _recordId)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()

        If (dr.Read()) Then

            If Not dr.Item("TranDate") Is DBNull.Value Then
                DatePicker.Value = CDate(dr.Item("TranDate"))
            End If

            If Not dr.Item("RefNo") Is DBNull.Value Then
                RefNoTextBox.Text = dr.Item("RefNo").ToString()
            End If

            ' Each tax box assignment fires TextChanged, which recomputes AmountTextBox from the
            ' three boxes.
            If Not dr.Item("CGSTAmt") Is DBNull.Value Then
                CgstTextBox.Text = dr.Item("CGSTAmt").ToString()
            End If

            If Not dr.Item("SGSTAmt") Is DBNull.Value Then
                SgstTextBox.Text = dr.Item("SGSTAmt").ToString()
            End If

            If Not dr.Item("IGSTAmt") Is DBNull.Value Then
                IgstTextBox.Text = dr.Item("IGSTAmt").ToString()
            End If

            If Not dr.Item("Remarks") Is DBNull.Value Then
                RemarksTextBox.Text = dr.Item("Remarks").ToString()
            End If

            ' Amount is filled after the tax boxes so that the stored, formatted total replaces
            ' the sum recomputed by their TextChanged events.
            If Not dr.Item("Amount") Is DBNull.Value Then
                AmountTextBox.Text = AppUtilities.FormatAmount(CDec(dr.Item("Amount")))
            End If


            If Not dr.Item("PayMode") Is DBNull.Value Then
                ' FindStringExact returns -1 when the stored mode is not in the list, which leaves
                ' nothing selected; the save handler then asks for a pay mode.
                PayModeComboBox.SelectedIndex = PayModeComboBox.FindStringExact(dr.Item("PayMode"))
            End If

        End If
        dr.Close()
        con.Close()

        DatePicker.Focus()

    End Sub

    ''' <summary>
    ''' Saves only when the amount is filled, all three tax boxes are filled, the user holds the
    ''' right for the operation, and any confirmation is accepted; every failed check exits without
    ''' touching the database.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A blank amount shows the error icon and moves focus to the box; the save steps sit in
        ' the Else branch, so nothing is written either way.
        If Trim(AmountTextBox.Text) = "" Then

            If Trim(AmountTextBox.Text) = "" Then
                AmountErrorPicture.Visible = True
                AmountTextBox.Focus()
            Else
                AmountErrorPicture.Visible = False
            End If

            ' The warning dialog appears only when ConfirmActions is True; otherwise the error
            ' icon is the only feedback.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            AmountErrorPicture.Visible = False
            ' Every tax box must hold some text, so a tax that was not paid must be entered as 0.
            If Trim(IgstTextBox.Text) = "" OrElse Trim(SgstTextBox.Text) = "" OrElse Trim(CgstTextBox.Text) = "" Then
                MessageBox.Show("Please enter values of CGST, SGST and IGST tax paid amount!!" & System.Environment.NewLine & "You need to enter '0', in case there is no payment for particular tax.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' A new record needs the Add right and an existing one the Update right; the yes/no
            ' prompt appears only when ConfirmActions is True.
            If _recordId = String.Empty Then
                If Not UserRights.IsAllowed("account_tax_payment", "Add") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show(String.Format("Are you sure to add payment for GST?", _taxAccountName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            Else
                If Not UserRights.IsAllowed("account_tax_payment", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show(String.Format("Are you sure to update payment for GST?", _taxAccountName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If

            ' Maps the displayed mode to its stored text: "Card Payment" is stored as "Card", and
            ' any other entry, including lookup values, is stored as shown. If nothing is
            ' selected, the method exits before the connection opens.
            Dim PayMode As String = String.Empty
            Select Case PayModeComboBox.SelectedItem
                Case "Cash"
                    PayMode = "Cash"
                Case "Cheque"
                    PayMode = "Cheque"
                Case "Card Payment"
                    PayMode = "Card"
                Case "Mobile Wallet"
                    PayMode = "Mobile Wallet"
                Case "Demand Draft"
                    PayMode = "Demand Draft"
                Case "Bank Transfer"
                    PayMode = "Bank Transfer"
                Case Else
                    If PayModeComboBox.SelectedItem Is Nothing Then
                        MessageBox.Show("Please select a pay mode!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    PayMode = PayModeComboBox.SelectedItem.ToString()
            End Select

            con.Open()

            Dim trans As SqlCeTransaction = con.BeginTransaction()

            Dim strQuery As String = String.Empty

            ' The UPDATE writes the @CreatedBy and @CreatedOn values into UpdatedBy and UpdatedOn,
            ' and does not change TaxAcId or TaxAcName.
            If _recordId = String.Empty Then
                strQuery += "INSERT INTO TaxPayRegister (TaxAcId, TaxAcName, TranDate, RefNo, CGSTAmt, SGSTAmt, IGSTAmt, PayMode, Amount, Remarks, CreatedBy, CreatedOn) "
                strQuery += "VALUES (@TaxAcId, @TaxAcName, @TranDate, @RefNo, @CGSTAmt, @SGSTAmt, @IGSTAmt, @PayMode, @Amount, @Remarks, @CreatedBy, @CreatedOn)"
            Else
                strQuery += "UPDATE TaxPayRegister SET TranDate = @TranDate, RefNo = @RefNo, CGSTAmt = @CGSTAmt, SGSTAmt = @SGSTAmt, IGSTAmt = @IGSTAmt, PayMode = @PayMode, Amount = @Amount, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            End If

            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = trans
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = strQuery
                    ' Every parameter is added for both statements; the INSERT text does not use
                    ' @Id, and the UPDATE text does not use @TaxAcId or @TaxAcName.
                    .Parameters.AddWithValue("@Id", _recordId)
                    .Parameters.AddWithValue("@TaxAcId", _taxAccountId)
                    .Parameters.AddWithValue("@TaxAcName", _taxAccountName)
                    ' Only the date part is stored, so the time of day is always midnight.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@RefNo", Trim(RefNoTextBox.Text))
                    ' Tax amounts are sent as trimmed strings, while Amount goes through Val,
                    ' which reads the leading number, so "1250.50" becomes 1250.5.
                    .Parameters.AddWithValue("@CGSTAmt", Trim(CgstTextBox.Text))
                    .Parameters.AddWithValue("@SGSTAmt", Trim(SgstTextBox.Text))
                    .Parameters.AddWithValue("@IGSTAmt", Trim(IgstTextBox.Text))
                    .Parameters.AddWithValue("@PayMode", PayMode)
                    .Parameters.AddWithValue("@Amount", Val(AmountTextBox.Text))
                    .Parameters.AddWithValue("@Remarks", Trim(RemarksTextBox.Text))
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString().Substring(0, 250), "Error", "Tax Pay 1 RB")
                            If con.State = ConnectionState.Open Then
                                con.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If con.State = ConnectionState.Open Then
                            con.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Tax Pay 1 Save")
                        Exit Sub
                    End Try

                End With
            End Using

            ' Immediate mode flushes the commit to the database file before the call returns.
            trans.Commit(CommitMode.Immediate)

            If con.State = ConnectionState.Open Then
                con.Close()
            End If

            ' An OK result tells the caller that a row was written; every early exit above leaves
            ' DialogResult unset.
            Me.DialogResult = Windows.Forms.DialogResult.OK

            If _recordId = String.Empty Then
                MessageBox.Show(String.Format("Tax Payment Added Successfully!!", _taxAccountId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(String.Format("Tax Payment Updated Successfully!!", _taxAccountId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Escape closes without saving. Ctrl+S runs the same path as the Save button, with all its
    ''' checks; Modifiers must equal Control exactly, so Ctrl+Shift+S is ignored.
    ''' </summary>
    Private Sub frmtaxpayaddpayment_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys such as Backspace, and a single decimal point. The two-decimal
    ''' limit looks at the whole text, not at the caret: with "12.34", Length 5 minus IndexOf 2
    ''' gives 3, so any further digit is blocked, even before the point.
    ''' </summary>
    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ((AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".")) = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same input rules as the amount box.
    ''' </summary>
    Private Sub CGST_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CgstTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If CgstTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If CgstTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ((CgstTextBox.Text.Length - CgstTextBox.Text.IndexOf(".")) = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same input rules as the amount box.
    ''' </summary>
    Private Sub txtigst_KeyPress(sender As Object, e As KeyPressEventArgs) Handles IgstTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If IgstTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If IgstTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ((IgstTextBox.Text.Length - IgstTextBox.Text.IndexOf(".")) = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same input rules as the amount box.
    ''' </summary>
    Private Sub txtsgst_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SgstTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If SgstTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If SgstTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ((SgstTextBox.Text.Length - SgstTextBox.Text.IndexOf(".")) = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each tax box change recomputes the total, so the amount box follows the latest edit to any
    ''' tax field.
    ''' </summary>
    Private Sub txtcgst_TextChanged(sender As Object, e As EventArgs) Handles CgstTextBox.TextChanged
        TotalAmount()
    End Sub

    Private Sub txtsgst_TextChanged(sender As Object, e As EventArgs) Handles SgstTextBox.TextChanged
        TotalAmount()
    End Sub

    Private Sub txtigst_TextChanged(sender As Object, e As EventArgs) Handles IgstTextBox.TextChanged
        TotalAmount()
    End Sub

    ''' <summary>
    ''' Val treats a blank or non-numeric box as 0, so "100", "100" and "" give 200. The Double
    ''' result is converted to text unformatted, so 200.5 appears as "200.5".
    ''' </summary>
    Private Sub TotalAmount()
        AmountTextBox.Text = Val(CgstTextBox.Text) + Val(SgstTextBox.Text) + Val(IgstTextBox.Text)
    End Sub

End Class
