' Loads and saves two SMS settings, a company name and an API route, as rows of the AppConfig
' table keyed by ConfigType. On load, one shared connection reads each row into the form and notes
' whether it exists. On save, each value is updated or inserted depending on that note, and both
' writes run in one transaction. After the commit, the values are copied into Defaults. A key
' filter limits what can be typed into the company name.
Imports System.Data.SqlServerCe
Public Class SmsPreferencesForm
    ''' <summary>
    ''' The connection is created once with the form and reused by both methods; each opens it on
    ''' entry and closes it before returning.
    ''' </summary>
    Private csp As String = BillingData.GetConnectionString()
    Private selectcon As SqlCeConnection = New SqlCeConnection(csp)
    ''' <summary>
    ''' True when an AppConfig row for this ConfigType already exists. Save then issues UPDATE
    ''' instead of INSERT.
    ''' </summary>
    Private hasCompanyName As Boolean = False
    Private hasApiRoute As Boolean = False
    Private Sub SmsPreferencesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        Call loadsettings()
    End Sub
    ''' <summary>
    ''' Runs two single-row queries one after the other on the same open connection. Each reader is
    ''' closed before the next command runs, because the connection is reused.
    ''' </summary>
    Private Sub loadsettings()
        selectcon.Open()
        Dim sql As String = "Select ConfigValue from AppConfig where ConfigType = 'SMS COMPANY NAME'"
        Dim selectcmld As SqlCeCommand = New SqlCeCommand(sql, selectcon)
        Dim readercld As SqlCeDataReader = selectcmld.ExecuteReader()
        ' Only the first matching row is read. A row whose ConfigValue is DBNull still counts as
        ' existing but leaves the text box unchanged.
        If readercld.Read() Then
            hasCompanyName = True
            If readercld("ConfigValue") IsNot DBNull.Value Then
                CompanyNameTextBox.Text = readercld("ConfigValue").ToString()
            End If
        Else
            CompanyNameTextBox.Text = ""
            hasCompanyName = False
        End If
        readercld.Close()

        sql = "Select ConfigValue from AppConfig where ConfigType = 'SMS API ROUTE'"
        selectcmld = New SqlCeCommand(sql, selectcon)
        readercld = selectcmld.ExecuteReader()
        If readercld.Read() Then
            hasApiRoute = True
            If readercld("ConfigValue") IsNot DBNull.Value Then
                RouteComboBox.SelectedItem = readercld("ConfigValue").ToString()
            End If
        Else
            ' With no stored route, the first list entry is preselected, so the combo box must
            ' hold at least one item here.
            RouteComboBox.SelectedIndex = 0
            hasApiRoute = False
        End If
        readercld.Close()

        selectcon.Close()
    End Sub
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim confirmation = MessageBox.Show("Are you sure to save SMS preferences?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Any answer other than No, not only Yes, continues with the save.
        If Not confirmation = DialogResult.No Then
            Dim cname As String = Trim(CompanyNameTextBox.Text)
            ' SelectedItem is Nothing when no entry is chosen, which the check below rejects.
            Dim api As String = RouteComboBox.SelectedItem
            If (cname = "") Then
                MessageBox.Show("Company name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                CompanyNameTextBox.Focus()
                Exit Sub
            End If
            If api Is Nothing Then
                MessageBox.Show("Route is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                RouteComboBox.Focus()
                Exit Sub
            End If

            ' Both writes share this transaction, so the company name is kept only if the route
            ' write also succeeds.
            selectcon.Open()
            Dim companydetailstran As SqlCeTransaction
            companydetailstran = selectcon.BeginTransaction()

            Dim sqlCommand As String = String.Empty
            sqlCommand = String.Empty
            ' The flag set by loadsettings decides the statement. Both forms bind the same two
            ' parameters, so one parameter block serves either.
            If hasCompanyName Then
                sqlCommand = sqlCommand + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlCommand = sqlCommand + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = companydetailstran
                    .Connection = selectcon
                    .CommandType = System.Data.CommandType.Text
                    .CommandText = sqlCommand
                    .Parameters.AddWithValue("@ConfigValue", cname)
                    .Parameters.AddWithValue("@ConfigType", "SMS COMPANY NAME")

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' On a failed write the transaction is rolled back and the connection
                        ' closed before logging. The sub then exits, so nothing from this save is
                        ' committed and the flags and Defaults stay as they were.
                        Try
                            companydetailstran.Rollback()
                        Catch exc As Exception
                            If selectcon.State = ConnectionState.Open Then selectcon.Close()
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "SMS Pref 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If selectcon.State = ConnectionState.Open Then selectcon.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SMS Pref 1")
                        Exit Sub
                    End Try
                End With
            End Using

            ' The route uses the same choice between update and insert and the same failure
            ' handling. A failure here also discards the company name written above.
            sqlCommand = String.Empty
            If hasApiRoute Then
                sqlCommand = sqlCommand + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlCommand = sqlCommand + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd2 As New SqlCeCommand()
                With cmd2
                    .Transaction = companydetailstran
                    .Connection = selectcon
                    .CommandType = System.Data.CommandType.Text
                    .CommandText = sqlCommand
                    .Parameters.AddWithValue("@ConfigValue", api)
                    .Parameters.AddWithValue("@ConfigType", "SMS API ROUTE")

                    Try
                        cmd2.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            companydetailstran.Rollback()
                        Catch exc As Exception
                            If selectcon.State = ConnectionState.Open Then selectcon.Close()
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "SMS Pref 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If selectcon.State = ConnectionState.Open Then selectcon.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SMS Pref 2")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Immediate commit mode flushes the changes to the database file at once rather than
            ' deferring the write.
            companydetailstran.Commit(CommitMode.Immediate)
            If selectcon.State = ConnectionState.Open Then selectcon.Close()
            ' Both rows now exist. A later save from this same form therefore updates them instead
            ' of inserting duplicates.
            hasApiRoute = True
            hasCompanyName = True
            ' The saved values are handed to Defaults only after a successful commit.
            Defaults.ShipToName = cname
            Defaults.VendorCode = api
        End If
    End Sub

    Private Sub CompanyNameTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CompanyNameTextBox.KeyPress
        ' Letters, digits, whitespace and control keys such as Backspace pass through; any other
        ' character is swallowed by marking the key handled. For example, typing "&" is ignored.
        If Not Char.IsLetter(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) _
     AndAlso Not Char.IsWhiteSpace(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
End Class
