' Loads the reward and redeem settings from AppSettings into this form and keeps two preview
' sentences in step with the earning and redeeming boxes. It writes every field back with one
' UPDATE. On Load the previews are built first and getdata then fills the boxes, and each box
' whose text changes raises its TextChanged handler, so the previews end up showing the loaded
' values. Saving checks a plan flag pair, asks for confirmation, requires four fields, runs the
' UPDATE inside a transaction, then tells the dashboard to reload its settings and closes the
' form.
Imports System.Data.SqlServerCe

Public Class RewardProgramForm
    ''' <summary>
    ''' The connection string is read once, when the form instance is created.
    ''' </summary>
    Dim Conn_String As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' getdata and btnsave_Click share this connection, and each opens it and closes it itself. A
    ''' method must leave it closed, because Open on an already open connection throws.
    ''' </summary>
    Dim cn As New SqlCeConnection(Conn_String)

    Private Sub frmsellersetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        _lblsign1.Text = Defaults.CurrencySymbol
        _lblsign2.Text = Defaults.CurrencySymbol
        _lblsign3.Text = Defaults.CurrencySymbol
        ' At this point the boxes still hold their designer text, and Val turns empty or
        ' non-numeric text into 0. These labels are rebuilt by the TextChanged handlers once
        ' getdata sets the boxes.
        _lblrewardtext.Text = "For every '" & Defaults.CurrencySymbol & " " & Val(_txtrewardgenerateamount.Text) & "' customer will receive '" & Val(_txtrewardgeneratepoint.Text) & "' point(s)"
        _lblredeemtext.Text = "For every '1' point(s) customer can avail '" & Defaults.CurrencySymbol & " " & Val(_txtpointredeemvalue.Text) & "'"
        ' Must run after the labels are set, so that the loaded values overwrite the placeholder
        ' previews through TextChanged.
        getdata()
    End Sub

    Private Sub getdata()
        cn.Open()
        Dim SQL As String = ""
        ' Only the first row returned is read, and btnsave_Click's UPDATE has no WHERE clause, so
        ' reading and saving both treat AppSettings as a single settings row.
        SQL = "Select RewardProgramActive, RewardGeneratePoint, RewardGenerateAmount, RewardMinInvValue, RewardMaxPointsPerInvoice, RewardPointRoundOff, RewardExpirePeriod, RedeemPointValue, RedeemMaxPointPerInvoice, RedeemMinPointPerInvoice, RewardMinPointBalance from AppSettings"
        Dim cmd As New SqlCeCommand(SQL, cn)
        Dim rdr As SqlCeDataReader = cmd.ExecuteReader()

        ' With no row, every box and check box keeps whatever the designer gave it.
        If rdr.Read Then
            ' A NULL flag shows as unchecked, and a non-null value goes through CBool, so any
            ' non-zero value checks the box.
            If (rdr("RewardProgramActive") IsNot DBNull.Value) Then
                If CBool(rdr("RewardProgramActive")) Then
                    _chkactive.Checked = True
                Else
                    _chkactive.Checked = False
                End If
            Else
                _chkactive.Checked = False
            End If
            ' A NULL column leaves the box untouched rather than clearing it. The same pattern
            ' repeats for each text field below.
            If (rdr("RewardGeneratePoint") IsNot DBNull.Value) Then
                _txtrewardgeneratepoint.Text = rdr("RewardGeneratePoint").ToString()
            End If
            If (rdr("RewardGenerateAmount") IsNot DBNull.Value) Then
                _txtrewardgenerateamount.Text = rdr("RewardGenerateAmount").ToString()
            End If
            If (rdr("RewardMinInvValue") IsNot DBNull.Value) Then
                _txtrewardmininvvalue.Text = rdr("RewardMinInvValue").ToString()
            End If
            If (rdr("RewardMaxPointsPerInvoice") IsNot DBNull.Value) Then
                _txtrewardmaxpointperinv.Text = rdr("RewardMaxPointsPerInvoice").ToString()
            End If
            If (rdr("RewardPointRoundOff") IsNot DBNull.Value) Then
                ' Handled the same way as the active flag: NULL or false leaves the box unchecked.
                If CBool(rdr("RewardPointRoundOff")) Then
                    _chkrewardroundoff.Checked = True
                Else
                    _chkrewardroundoff.Checked = False
                End If
            Else
                _chkrewardroundoff.Checked = False
            End If
            If (rdr("RewardExpirePeriod") IsNot DBNull.Value) Then
                _txtexpireperiod.Text = rdr("RewardExpirePeriod").ToString()
            End If
            If (rdr("RedeemPointValue") IsNot DBNull.Value) Then
                _txtpointredeemvalue.Text = rdr("RedeemPointValue").ToString()
            End If
            If (rdr("RedeemMaxPointPerInvoice") IsNot DBNull.Value) Then
                _txtredeemmaxpointsperinv.Text = rdr("RedeemMaxPointPerInvoice").ToString()
            End If
            If (rdr("RedeemMinPointPerInvoice") IsNot DBNull.Value) Then
                _txtredeemminpointperinv.Text = rdr("RedeemMinPointPerInvoice").ToString()
            End If
            If (rdr("RewardMinPointBalance") IsNot DBNull.Value) Then
                _txtpointminbalance.Text = rdr("RewardMinPointBalance").ToString()
            End If
        End If
        ' The reader is closed before the connection it reads from.
        rdr.Close()
        cn.Close()
    End Sub

    Private Sub txtrewardgenerateamount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtrewardgenerateamount.KeyPress
        ' Digits and control keys such as Backspace get through. Setting Handled to True drops any
        ' other key before it reaches the box. The same filter guards the other whole-number boxes
        ' below.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub


    Private Sub txtrewardmaxpointperinv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtrewardmaxpointperinv.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub txtrewardmininvvalue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtrewardmininvvalue.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub txtexpireperiod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtexpireperiod.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub txtpointredeemvalue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtpointredeemvalue.KeyPress
        ' This box also takes a decimal point, since the redeem value is a currency amount per
        ' point.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        'only allow one decimal point
        If _txtpointredeemvalue.Text.Contains(".") And e.KeyChar = "." Then
            ' A second point is refused when the text already contains one.
            e.Handled = True
        End If
        If _txtpointredeemvalue.Text.Contains(".") AndAlso (Char.IsNumber(e.KeyChar)) Then
            ' The count runs from the point to the end of the text. For "12.34", Length 5 minus
            ' IndexOf 2 gives 3, so once two decimals are present a further digit is refused. This
            ' caps the value at two decimal places.
            Dim decCount As Integer = _txtpointredeemvalue.Text.Length - _txtpointredeemvalue.Text.IndexOf(".")
            If decCount = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtredeemmaxpointsperinv_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtredeemmaxpointsperinv.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub txtredeemminpointperinv_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtredeemminpointperinv.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub txtpointminbalance_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtpointminbalance.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub txtrewardgeneratepoint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtrewardgeneratepoint.KeyPress
        ' The point count is the other box that accepts a fraction, under the same one-point,
        ' two-decimal rule as the redeem value.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        'only allow one decimal point
        If _txtrewardgeneratepoint.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If _txtrewardgeneratepoint.Text.Contains(".") AndAlso (Char.IsNumber(e.KeyChar)) Then
            ' Same arithmetic as the redeem value: "1.5" gives 3 − 1 = 2, so one more digit is
            ' allowed, and "1.50" gives 3, so none are.
            Dim decCount As Integer = _txtrewardgeneratepoint.Text.Length - _txtrewardgeneratepoint.Text.IndexOf(".")
            If decCount = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub program_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without saving. Handled stops the key from going any further.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnsave.Click
        ' When ShowIrn is on and ShowPlaceOfSupply is off, saving is refused before the
        ' confirmation is even shown.
        If Defaults.ShowIrn AndAlso Not Defaults.ShowPlaceOfSupply Then
            MessageBox.Show("This feature is not included in your current subscription plan. Please upgrade to access this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to save program setup?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' All three markers are hidden first, so after this pass only the fields that are still
        ' missing show one.
        Me.ErrorFormula.Visible = False
        Me.ErrorRedeemValue.Visible = False
        Me.ErrorExpire.Visible = False


        ' Only these four boxes are required. The other five may be empty and are then saved as
        ' empty strings.
        If Trim(_txtrewardgeneratepoint.Text) = "" OrElse Trim(_txtrewardgenerateamount.Text) = "" OrElse Trim(_txtpointredeemvalue.Text) = "" OrElse Trim(_txtexpireperiod.Text) = "" Then
            ' Each marker reflects its own group of fields, so several can show at once alongside
            ' the single message box.
            If Trim(_txtrewardgeneratepoint.Text) = "" OrElse Trim(_txtrewardgenerateamount.Text) = "" Then
                Me.ErrorFormula.Visible = True
            Else
                Me.ErrorFormula.Visible = False
            End If

            If Trim(_txtpointredeemvalue.Text) = "" Then
                Me.ErrorRedeemValue.Visible = True
            Else
                Me.ErrorRedeemValue.Visible = False
            End If

            If Trim(_txtexpireperiod.Text) = "" Then
                Me.ErrorExpire.Visible = True
            Else
                Me.ErrorExpire.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End If

        Dim bactive As Boolean = False
        Dim bint_roundoff As Boolean = False

        ' Every value is trimmed and passed as a string, so AddWithValue types these parameters as
        ' text. Only the two flags go as Booleans.
        Dim srewardgeneratepoint As String = Trim(_txtrewardgeneratepoint.Text)
        Dim srewardgenerateamount As String = Trim(_txtrewardgenerateamount.Text)
        Dim srewardmininvvalue As String = Trim(_txtrewardmininvvalue.Text)
        Dim srewardmaxpointsperinv As String = Trim(_txtrewardmaxpointperinv.Text)
        Dim sexpireperiod As String = Trim(_txtexpireperiod.Text)
        Dim spointredeemvalue As String = Trim(_txtpointredeemvalue.Text)
        Dim sredeemmaxpointsperinv As String = Trim(_txtredeemmaxpointsperinv.Text)
        Dim sredeemminpointperinv As String = Trim(_txtredeemminpointperinv.Text)
        Dim sminpointbalance As String = Trim(_txtpointminbalance.Text)

        If _chkactive.Checked = True Then
            bactive = True
        End If
        If _chkrewardroundoff.Checked = True Then
            bint_roundoff = True
        End If
        Dim sql As String = String.Empty

        ' The connection is opened only after validation passes, so the early exits above never
        ' leave it open.
        cn.Open()
        ' The UPDATE is the only command in the transaction. It is committed only after
        ' ExecuteNonQuery succeeds.
        Dim tran As SqlCeTransaction = cn.BeginTransaction 'For transaction to either complete all or if any failure to roll back 

        ' The pieces are joined with no spaces, so each one ends with a comma to keep the SQL
        ' valid. With no WHERE clause, every AppSettings row receives these values.
        sql = "UPDATE APPSETTINGS SET RewardProgramActive = @RewardProgramActive, RewardGeneratePoint = @RewardGeneratePoint, RewardGenerateAmount = @RewardGenerateAmount,"
        sql = sql + "RewardMinInvValue = @RewardMinInvValue, RewardMaxPointsPerInvoice = @RewardMaxPointsPerInvoice, RewardPointRoundOff = @RewardPointRoundOff,"
        sql = sql + "RewardExpirePeriod = @RewardExpirePeriod, RedeemPointValue = @RedeemPointValue, RedeemMaxPointPerInvoice = @RedeemMaxPointPerInvoice,"
        sql = sql + "RedeemMinPointPerInvoice = @RedeemMinPointPerInvoice, RewardMinPointBalance = @RewardMinPointBalance"

        Using command As New SqlCeCommand()
            command.Transaction = tran
            command.Connection = cn
            command.CommandType = CommandType.Text

            command.CommandText = sql

            With command
                ' Each name must match a placeholder in the SQL above.
                .Parameters.AddWithValue("@RewardProgramActive", bactive)
                .Parameters.AddWithValue("@RewardGeneratePoint", srewardgeneratepoint)
                .Parameters.AddWithValue("@RewardGenerateAmount", srewardgenerateamount)
                .Parameters.AddWithValue("@RewardMinInvValue", srewardmininvvalue)
                .Parameters.AddWithValue("@RewardMaxPointsPerInvoice", srewardmaxpointsperinv)
                .Parameters.AddWithValue("@RewardPointRoundOff", bint_roundoff)
                .Parameters.AddWithValue("@RewardExpirePeriod", sexpireperiod)
                .Parameters.AddWithValue("@RedeemPointValue", spointredeemvalue)
                .Parameters.AddWithValue("@RedeemMaxPointPerInvoice", sredeemmaxpointsperinv)
                .Parameters.AddWithValue("@RedeemMinPointPerInvoice", sredeemminpointperinv)
                .Parameters.AddWithValue("@RewardMinPointBalance", sminpointbalance)
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' On failure, the update is rolled back before the user is told. If the
                        ' rollback itself throws, that error is logged instead and the method
                        ' returns at once.
                        tran.Rollback()
                    Catch ex1 As Exception
                        ' Only the first 250 characters of the exception text are logged.
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Program Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' Closing here returns the shared connection to the closed state getdata
                    ' expects the next time the form is loaded.
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Program Save")
                    Exit Sub
                End Try
            End With
        End Using
        ' CommitMode.Immediate writes the change to the database file during the commit rather
        ' than deferring the flush.
        tran.Commit(CommitMode.Immediate)
        If cn.State = ConnectionState.Open Then
            cn.Close()
        End If

        MessageBox.Show(String.Format("Program Setup Saved Successfully", String.Empty), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("Program saved successfully", String.Empty), "User", "Program Save")
        ' The dashboard's default instance reloads its settings, so the values just saved take
        ' effect without a restart.
        My.Forms.DashboardForm.LoadSettings()
        Me.Close()
    End Sub
    ''' <summary>
    ''' This handler and txtrewardgeneratepoint_TextChanged build the same text, so the preview follows whichever
    ''' box changes. Val reads the leading number and gives 0 for empty text. For example, 100 and 2
    ''' show "For every 'Rs. 100' customer will receive '2' point(s)".
    ''' </summary>
    Private Sub txtrewardgenerateamount_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtrewardgenerateamount.TextChanged
        _lblrewardtext.Text = "For every '" & Defaults.CurrencySymbol & " " & Val(_txtrewardgenerateamount.Text) & "' customer will receive '" & Val(_txtrewardgeneratepoint.Text) & "' point(s)"
    End Sub
    Private Sub txtrewardgeneratepoint_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtrewardgeneratepoint.TextChanged
        _lblrewardtext.Text = "For every '" & Defaults.CurrencySymbol & " " & Val(_txtrewardgenerateamount.Text) & "' customer will receive '" & Val(_txtrewardgeneratepoint.Text) & "' point(s)"
    End Sub
    Private Sub txtpointredeemvalue_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _txtpointredeemvalue.TextChanged
        ' One point is always the unit here. For a redeem value of 0.5 the label reads "For every
        ' '1' point(s) customer can avail '' followed by the currency symbol and 0.5, and an empty
        ' box shows 0.
        _lblredeemtext.Text = "For every '1' point(s) customer can avail '" & Defaults.CurrencySymbol & " " & Val(_txtpointredeemvalue.Text) & "'"
    End Sub
End Class
