' Edits one online store discount coupon in a local SQL Server Compact table, either inserting a
' new row or updating an existing one. The caller sets _couponId before the form loads to edit a
' coupon, or leaves it empty to add one, and sets _subscriptionPlan to control whether saving is
' allowed. On load, fillrecords copies the stored row into the controls. While the user types, the
' radio, check box and key handlers keep the controls consistent. The save handler then checks
' required fields, user rights and confirmation, and writes every field in one parameterized
' statement inside a transaction.
Imports System.Data.SqlServerCe

Public Class CouponForm
    'db connectivity variables
    Dim connstr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection per form instance is shared by fillrecords and the save handler. Each opens
    ''' it and closes it again, so it must be closed before the other method runs.
    ''' </summary>
    Dim conn As New SqlCeConnection(connstr)

    ''' <summary>
    ''' An empty value means a new coupon. Any other value is the Id of the row to load and later
    ''' update. Load, save and the success messages all branch on it.
    ''' </summary>
    Friend _couponId As String = String.Empty
    ''' <summary>
    ''' The save handler refuses plans 0 and 1. Because the default is 0, a caller that never sets
    ''' this cannot save.
    ''' </summary>
    Friend _subscriptionPlan As Integer = 0


    'Main Form Load
    Private Sub frmcreatediscount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Icon
        Me.Icon = Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)

        'signs
        signs()

        'Default Radio Button Selection
        PercentRadioButton.Checked = True

        ' This runs after Percent is made the default. A stored AMOUNT type therefore flips the
        ' radio buttons inside fillrecords, and their handlers clear the value boxes before the
        ' stored values are filled in.
        If Not _couponId = String.Empty Then
            fillrecords(_couponId)
        End If
    End Sub

    'Currency Signs
    Private Sub signs()
        ' The third label sits beside the discount value box and is shown or hidden by the two
        ' radio handlers. The other two are always visible.
        CurrencySign1Label.Text = Defaults.CurrencySymbol
        CurrencySign2Label.Text = Defaults.CurrencySymbol
        CurrencySign3Label.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' Percent mode clears the value and allows three characters, enough for "100". It moves the
    ''' box left so the percent sign fits, and re-enables the max discount box, which is only
    ''' editable in this mode.
    ''' </summary>
    Private Sub rbpercent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PercentRadioButton.CheckedChanged
        If PercentRadioButton.Checked = True Then
            'prepare values
            DiscountValueBox.Text = ""
            DiscountUnitLabel.Text = "Percent"
            DiscountValueBox.MaxLength = 3
            DiscountValueBox.Location = New Point(152, 58)
            PercentSignLabel.Visible = True
            CurrencySign3Label.Visible = False
            DiscountValueBox.Width = 244

            'unlock the max discount 
            MaxDiscountBox.Text = ""
            MaxDiscountBox.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Amount mode allows five characters, e.g. "99999" or "12.50", and shifts the box right so it
    ''' sits after the currency sign. The max discount box is cleared and disabled, so an amount
    ''' coupon is saved with a null MaxDiscount.
    ''' </summary>
    Private Sub rbfixed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmountRadioButton.CheckedChanged
        If AmountRadioButton.Checked = True Then
            'prepare values
            PercentSignLabel.Visible = False
            CurrencySign3Label.Visible = True
            DiscountValueBox.Text = ""
            DiscountUnitLabel.Text = "Amount"
            DiscountValueBox.MaxLength = 5
            DiscountValueBox.Width = 214
            DiscountValueBox.Location = New Point(181, 58)


            'lock and reset the max discount
            MaxDiscountBox.Text = ""
            MaxDiscountBox.Enabled = False
        End If
    End Sub

    'Function to fill the form
    Private Sub fillrecords(ByVal Id As String)
        ' If no row matches, whether because the Id is missing or the row is marked deleted, the
        ' controls keep their defaults and the code box stays editable. The reader and the
        ' connection are closed either way.
        conn.Open()

        ' Rows flagged as deleted are never loaded for editing.
        Dim sslquery As String = "Select * from OnlineStoreCoupons WHERE Deleted = 0 and Id = @Id"

        Dim slcmd As SqlCeCommand = New SqlCeCommand(sslquery, conn)
        slcmd.Parameters.AddWithValue("Id", Id)
        Dim sldr As SqlCeDataReader = slcmd.ExecuteReader()
        If sldr.Read Then
            ' The code cannot be changed while editing, but the save still writes CouponCode from
            ' this box, so the existing code is rewritten unchanged.
            CouponCodeBox.Enabled = False

            If Not sldr("CouponCode") Is DBNull.Value Then
                CouponCodeBox.Text = sldr("CouponCode").ToString
            End If
            If Not sldr("FirstTime") Is DBNull.Value Then
                If CBool(sldr("FirstTime")) Then
                    FirstTimeCheckBox.Checked = True
                Else
                    FirstTimeCheckBox.Checked = False
                End If
            Else
                FirstTimeCheckBox.Checked = False
            End If

            If Not sldr("PerCustomerLimit") Is DBNull.Value Then
                PerCustomerLimitBox.Text = sldr("PerCustomerLimit").ToString
            End If
            If Not sldr("UsageLimit") Is DBNull.Value Then
                UsageLimitBox.Text = sldr("UsageLimit").ToString
            End If
            If Not sldr("ExpiryDate") Is DBNull.Value Then
                ' The value goes through its string form and CDate, so it is parsed with the
                ' current culture's date format.
                ExpiryDatePicker.Value = CDate(sldr("ExpiryDate").ToString)
                ExpiryDateCheckBox.Checked = True
                ExpiryDatePicker.Enabled = True
            Else
                ExpiryDateCheckBox.Checked = False
                ExpiryDatePicker.Enabled = False
            End If

            ' The type must be set before DiscountValue and MaxDiscount below, because the radio
            ' handlers clear those boxes. Any unknown or null type falls back to percent.
            If Not sldr("DiscountType") Is DBNull.Value Then
                Select Case sldr("DiscountType").ToString
                    Case "PERCENT"
                        PercentRadioButton.Checked = True
                    Case "AMOUNT"
                        AmountRadioButton.Checked = True
                    Case Else
                        PercentRadioButton.Checked = True
                End Select
            Else
                PercentRadioButton.Checked = True
            End If

            If Not sldr("DiscountValue") Is DBNull.Value Then
                DiscountValueBox.Text = sldr("DiscountValue").ToString
            End If
            If Not sldr("MinOrderValue") Is DBNull.Value Then
                MinOrderValueBox.Text = sldr("MinOrderValue").ToString
            End If
            If Not sldr("MaxDiscount") Is DBNull.Value Then
                MaxDiscountBox.Text = sldr("MaxDiscount").ToString
            End If

            ' True checks Yes and false checks No. The paired check box handlers then uncheck the
            ' other box. A null value counts as Yes.
            If Not sldr("ShowCoupon") Is DBNull.Value Then
                If CBool(sldr("ShowCoupon")) Then
                    ShowYesCheckBox.Checked = True
                Else
                    ShowNoCheckBox.Checked = True
                End If
            Else
                ShowYesCheckBox.Checked = True
            End If

            ' Any text other than ENABLED, for example DISABLED, unchecks the box. A null status
            ' counts as enabled.
            If Not sldr("Status") Is DBNull.Value Then
                If sldr("Status").ToString = "ENABLED" Then
                    EnabledCheckBox.Checked = True
                Else
                    EnabledCheckBox.Checked = False
                End If
            Else
                EnabledCheckBox.Checked = True
            End If

        End If
        sldr.Close()

        conn.Close()

        CouponCodeBox.Focus()
    End Sub

    'to take numeric values only
    Private Sub txtcustomerlimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PerCustomerLimitBox.KeyPress
        ' Digits, control keys such as Backspace, and "." get through, and every other key is
        ' swallowed. The same filter is used on all five numeric boxes, limits included, and it
        ' does not stop a second dot from being typed.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True

    End Sub
    Private Sub txtdiscountvalue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountValueBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True
    End Sub
    Private Sub txtmaxdiscount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaxDiscountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True
    End Sub
    Private Sub txtminordervalue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MinOrderValueBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True
    End Sub
    Private Sub txtusagelimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UsageLimitBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then e.Handled = True
    End Sub

    Private Sub frmcreatediscount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form without setting DialogResult. Ctrl+S runs the same path as
        ' clicking Save. Because Modifiers must equal Control exactly, Ctrl+Shift+S is ignored.
        If e.KeyCode = Keys.Escape Then
            ' The owner gets focus back only when the form was shown with one.
            If Not Me.Owner Is Nothing Then
                Owner.Focus()
            End If
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub chkexpirydate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpiryDateCheckBox.CheckedChanged
        ' The picker can only be changed while the box is checked, and the save reads the date
        ' only in that case.
        If ExpiryDateCheckBox.Checked = True Then
            ExpiryDatePicker.Enabled = True
        Else
            ExpiryDatePicker.Enabled = False
        End If
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Blocked plans stop here, before any validation icons change.
        If _subscriptionPlan = 0 Or _subscriptionPlan = 1 Then
            MessageBox.Show("This feature is not available in your subscription!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        'Validations
        If Trim(CouponCodeBox.Text) = "" OrElse Trim(DiscountValueBox.Text) = "" OrElse Trim(UsageLimitBox.Text) = "" OrElse Trim(MinOrderValueBox.Text) = "" Then
            If Trim(CouponCodeBox.Text) = "" Then
                ErrorCodeIcon.Visible = True
            Else
                ErrorCodeIcon.Visible = False
            End If

            If Trim(DiscountValueBox.Text) = "" Then
                ErrorDiscountValueIcon.Visible = True
            Else
                ErrorDiscountValueIcon.Visible = False
            End If

            If Trim(UsageLimitBox.Text) = "" Then
                ErrorUsageLimitIcon.Visible = True
            Else
                ErrorUsageLimitIcon.Visible = False
            End If
            If Trim(MinOrderValueBox.Text) = "" Then
                ErrorMinOrderValueIcon.Visible = True
            Else
                ErrorMinOrderValueIcon.Visible = False
            End If
            ' The message appears only when ConfirmActions is on. In every case nothing is saved,
            ' because the save code lives in the Else branch.
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            ErrorMinOrderValueIcon.Visible = False
            ErrorUsageLimitIcon.Visible = False
            ErrorCodeIcon.Visible = False
            ErrorDiscountValueIcon.Visible = False

            ' Editing needs the Update right on "online_store_offer" and adding needs the Add
            ' right. The yes/no confirmation is asked only when ConfirmActions is on, and
            ' answering No leaves the form open.
            If Not _couponId = String.Empty Then
                If Not UserRights.IsAllowed("online_store_offer", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    If My.Forms.DashboardForm.ConfirmActions Then
                        If MessageBox.Show(String.Format("Are you sure to update discount coupon '{0}'?", Trim(CouponCodeBox.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            Else
                If Not UserRights.IsAllowed("online_store_offer", "Add") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    If My.Forms.DashboardForm.ConfirmActions Then
                        If MessageBox.Show(String.Format("Are you sure to add discount coupon '{0}'?", Trim(CouponCodeBox.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            End If


            'Validation Part
            Dim code As String = Trim(CouponCodeBox.Text).ToUpper
            ' All values are trimmed text and are passed to the database as strings, leaving
            ' conversion to the column types. Only the code is uppercased.
            Dim perlimit As String = Trim(PerCustomerLimitBox.Text)
            Dim totlimit As String = Trim(UsageLimitBox.Text)
            Dim distype As String = String.Empty
            Dim disval As String = Trim(DiscountValueBox.Text)
            Dim minorder As String = Trim(MinOrderValueBox.Text)
            Dim maxdis As String = Trim(MaxDiscountBox.Text)
            Dim status As String = String.Empty

            Dim ftime As Boolean = False
            Dim expire As Boolean = False
            Dim showcoupon As Boolean = False

            'Radio Values 
            If ShowYesCheckBox.Checked Then
                showcoupon = True
            End If
            ' The two show check boxes can both be unchecked. In that case showcoupon stays False,
            ' the same as choosing No.
            If ShowNoCheckBox.Checked Then
                showcoupon = False
            End If

            If ExpiryDateCheckBox.Checked Then
                expire = True
            End If

            If FirstTimeCheckBox.Checked Then
                ftime = True
            End If

            If PercentRadioButton.Checked = True Then
                distype = "PERCENT"
            Else
                distype = "AMOUNT"
            End If

            If EnabledCheckBox.Checked Then
                status = "ENABLED"
            Else
                status = "DISABLED"
            End If

            ' The single statement runs in a transaction, so a failure can be rolled back before
            ' the connection is closed.
            conn.Open()
            Dim trns As SqlCeTransaction = conn.BeginTransaction

            Dim stblquery As String = String.Empty

            ' Both statements use the same parameter names, and the UPDATE maps @CreatedBy and
            ' @CreatedOn onto UpdatedBy and UpdatedOn, so one parameter list serves both. @Id is
            ' always added but is referenced only by the UPDATE.
            If Not _couponId = String.Empty Then
                stblquery = stblquery & "Update OnlineStoreCoupons set CouponCode = @CouponCode, FirstTime = @FirstTime, PerCustomerLimit = @PerCustomerLimit, UsageLimit = @UsageLimit, ExpiryDate = @ExpiryDate, DiscountType = @DiscountType, DiscountValue = @DiscountValue, "
                stblquery = stblquery & "MinOrderValue = @MinOrderValue, MaxDiscount = @MaxDiscount, ShowCoupon = @ShowCoupon, Status = @Status, Sync = @Sync, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
            Else
                stblquery = stblquery & "INSERT INTO OnlineStoreCoupons (CouponCode, FirstTime, PerCustomerLimit, UsageLimit, ExpiryDate, DiscountType, DiscountValue, MinOrderValue, MaxDiscount, ShowCoupon, Status, Sync, CreatedBy, CreatedOn) "
                stblquery = stblquery & "VALUES (@CouponCode, @FirstTime, @PerCustomerLimit, @UsageLimit, @ExpiryDate, @DiscountType, @DiscountValue, @MinOrderValue, @MaxDiscount, @ShowCoupon, @Status, @Sync, @CreatedBy, @CreatedOn)"
            End If

            Using stblCmd As New SqlCeCommand
                With stblCmd
                    .Transaction = trns
                    .Connection = conn
                    .CommandType = CommandType.Text
                    .CommandText = stblquery
                    .Parameters.AddWithValue("@Id", _couponId)
                    .Parameters.AddWithValue("@CouponCode", code)
                    If ftime = True Then
                        .Parameters.AddWithValue("@FirstTime", True)
                    Else
                        .Parameters.AddWithValue("@FirstTime", False)
                    End If
                    ' A blank limit becomes null rather than an empty string. Usage limit cannot
                    ' be blank here, since validation already required it.
                    If perlimit = "" Then
                        .Parameters.AddWithValue("@PerCustomerLimit", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@PerCustomerLimit", perlimit)
                    End If
                    If totlimit = "" Then
                        .Parameters.AddWithValue("@UsageLimit", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@UsageLimit", totlimit)
                    End If
                    If expire = True Then
                        ' .Date drops the time of day, so the expiry is stored at midnight of the
                        ' chosen day.
                        .Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = ExpiryDatePicker.Value.Date
                    Else
                        .Parameters.AddWithValue("@ExpiryDate", DBNull.Value)
                    End If
                    .Parameters.AddWithValue("@DiscountType", distype)
                    .Parameters.AddWithValue("@DiscountValue", disval)
                    If minorder = "" Then
                        .Parameters.AddWithValue("@MinOrderValue", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MinOrderValue", minorder)
                    End If
                    If maxdis = "" Then
                        .Parameters.AddWithValue("@MaxDiscount", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MaxDiscount", maxdis)
                    End If
                    .Parameters.AddWithValue("@ShowCoupon", showcoupon)
                    .Parameters.AddWithValue("@Status", status)
                    ' Every add and every update writes Sync as True, whatever the previous value
                    ' was.
                    .Parameters.AddWithValue("@Sync", True)
                    ' The creator or updater is recorded as the company name from Defaults, not as
                    ' an individual user.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                ' On failure the transaction is rolled back, the connection is closed, a message
                ' is shown and the error is logged. If the rollback itself fails, only the
                ' rollback error is logged before exiting.
                Try
                    stblCmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trns.Rollback()
                    Catch rError As Exception
                        DatabaseLogging.LogEvent(rError.ToString.Substring(0, 250), "Error", "OS Coupon Save RB")
                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OS Coupon Save")
                    Exit Sub
                End Try
            End Using
            ' Commit is reached only after ExecuteNonQuery succeeds. Immediate mode flushes the
            ' change to the database file at once.
            trns.Commit(CommitMode.Immediate)
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

            If _couponId = String.Empty Then
                MessageBox.Show(String.Format("New Store Discount Coupon '{0}' Added Successfully !!", code), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DatabaseLogging.LogEvent(String.Format("'{0}' store discount coupon added successfully", code), "User", "OS Coupon Save")
            Else
                MessageBox.Show(String.Format("Store Discount Coupon '{0}' Updated Successfully !!", code), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DatabaseLogging.LogEvent(String.Format("'{0}' store discount coupon updated successfully", code), "User", "OS Coupon Save")
            End If

            ' OK tells a caller that used ShowDialog that a row was written. The failure and
            ' Escape paths never set it.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub


    Private Sub txtcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CouponCodeBox.KeyPress
        ' Letters, digits, "." and Backspace are allowed. Lowercase letters pass this check but
        ' are replaced just below.
        If Not Char.IsLetter(e.KeyChar) And Not e.KeyChar = "."c And Not e.KeyChar = ControlChars.Back And Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
        ' A lowercase key is inserted as its uppercase form at the caret through SelectedText, and
        ' the original key is suppressed. Typing "a" therefore gives "A".
        If Char.IsLower(e.KeyChar) = True Then
            CouponCodeBox.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' These two handlers make the pair act like radio buttons while still allowing both to be
    ''' unchecked.
    ''' </summary>
    Private Sub chkshowyes_CheckedChanged(sender As Object, e As EventArgs) Handles ShowYesCheckBox.CheckedChanged
        If ShowYesCheckBox.Checked Then
            ShowNoCheckBox.Checked = False
        End If
    End Sub

    Private Sub chkshowno_CheckedChanged(sender As Object, e As EventArgs) Handles ShowNoCheckBox.CheckedChanged
        If ShowNoCheckBox.Checked Then
            ShowYesCheckBox.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' A first-time coupon forces a per-customer limit of 1 and locks the box. Unchecking unlocks
    ''' it but keeps the "1". On load, FirstTime is set before PerCustomerLimit, so the stored limit
    ''' replaces this "1".
    ''' </summary>
    Private Sub chkfirsttime_CheckedChanged(sender As Object, e As EventArgs) Handles FirstTimeCheckBox.CheckedChanged
        If (FirstTimeCheckBox.Checked = True) Then
            PerCustomerLimitBox.Text = "1"
            PerCustomerLimitBox.Enabled = False
        Else
            PerCustomerLimitBox.Enabled = True
        End If

    End Sub
End Class
