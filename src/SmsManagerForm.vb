' Lets the user maintain the SMS gateway settings, check the remaining SMS balance, view queued
' and sent messages, and edit message templates, all stored in a SQL Server Compact database. A
' custom menu strip acts as tabs: each menu handler highlights its own item, hides the other four
' panels, docks its panel to fill the form and then loads that page's data. Gateway settings and
' templates are read and written synchronously on the UI thread through the shared SMSConn
' connection. The queue and sent lists are filled by BackgroundWorkers into the dt and dt1 fields
' and bound to their grids only in the completion handlers. The BalanceApi field links saving and
' balance checks, since a successful save updates it straight away.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Net
Imports Newtonsoft.Json.Linq

Public Class SmsManagerForm

    ''' <summary>
    ''' Filled by SmsQueueWorker on a background thread and bound to QueueGrid only in its
    ''' completion handler. Each run replaces it with a new table, so the grid never shows
    ''' half-merged results.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Plays the same role for the sent-SMS history as dt does for the queue, filled by
    ''' SendSmsWorker and bound to SentGrid.
    ''' </summary>
    Dim dt1 As New DataTable
    ''' <summary>
    ''' Date range read by SendSmsWorker's DoWork. It must be assigned on the UI thread before the
    ''' worker starts, which LoadSentWorker does every time.
    ''' </summary>
    Dim FromDate, ToDate As Date
    ''' <summary>
    ''' Holds the last parsed balance response and is read only straight after a successful parse.
    ''' </summary>
    Dim BalanceJson As JObject

    ''' <summary>
    ''' On load the sent-SMS pickers start at a window from AppUtilities.AddDaysTo(Now, -30) up to
    ''' now, and the Gateway page is shown first.
    ''' </summary>
    Private Sub frmsmsmanager_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        MenuStrip.Renderer = New ToolStripProfessionalRenderer(New CustomColorTable())
        FromDate = AppUtilities.AddDaysTo(Now(), -30)
        ToDate = Now()

        SentFromPicker.Value = FromDate
        SentToPicker.Value = ToDate

        SetupNow()

    End Sub

    ''' <summary>
    ''' Mirrors GatewayToolStripMenuItem_Click exactly. It marks Gateway as the active item, hides
    ''' the other panels, docks the gateway panel and reloads the stored settings, so both places
    ''' must be changed together.
    ''' </summary>
    Private Sub SetupNow()

        GatewayMenuItem.BackColor = Color.WhiteSmoke
        GatewayMenuItem.ForeColor = Color.Black
        BalanceCheckPanel.Visible = False
        QueuePanel.Visible = False
        SentSmsPanel.Visible = False
        TemplatesPanel.Visible = False
        GatewayPanel.Dock = DockStyle.Fill
        GatewayPanel.Visible = True

        ' The dark colour (8, 53, 81) with white text marks inactive menu items, and WhiteSmoke
        ' with black text marks the active one. Every menu handler repeats this scheme.
        BalanceMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        BalanceMenuItem.ForeColor = Color.White
        SmsQueueMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SmsQueueMenuItem.ForeColor = Color.White
        SentSmsMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SentSmsMenuItem.ForeColor = Color.White
        TemplatesMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        TemplatesMenuItem.ForeColor = Color.White

        LoadGatewaySetup()

    End Sub

    ''' <summary>
    ''' These initialisers run when the form is constructed, before Load. SMSConn is shared by
    ''' LoadGatewaySetup, the template loaders and the existence checks in both save handlers. Each
    ''' of them opens it and closes it before returning, so none may run while another still holds
    ''' it open.
    ''' </summary>
    Private SMSConstr As String = BillingData.GetConnectionString()
    Private SMSConn As New SqlCeConnection(SMSConstr)
    ''' <summary>
    ''' Cached balance URL. It stays empty until LoadGatewaySetup finds a non-null value or a save
    ''' succeeds, and GetSmsBalance refuses to make a request while it is empty.
    ''' </summary>
    Dim BalanceApi As String = String.Empty

    ''' <summary>
    ''' Reads only the first row SMSManager returns. If there is no row, or a column is null, the
    ''' matching control keeps whatever it already showed.
    ''' </summary>
    Private Sub LoadGatewaySetup()

        SMSConn.Open()

        Dim SqlQuery = "Select * from SMSManager"
        Dim reader = New SqlCeCommand(SqlQuery, SMSConn).ExecuteReader

        If reader.Read Then

            If reader("SMSApi") IsNot DBNull.Value Then
                SmsApiText.Text = reader("SMSApi").ToString
            End If

            If reader("BalanceApi") IsNot DBNull.Value Then
                BalanceApi = reader("BalanceApi").ToString
                BalanceApiText.Text = reader("BalanceApi").ToString
            End If

            ' CBool turns the stored flag into the checkbox state. A null flag leaves the checkbox
            ' as it was.
            If reader("SMSEnabled") IsNot DBNull.Value Then
                If CBool(reader("SMSEnabled")) Then
                    SmsEnabledCheck.Checked = True
                Else
                    SmsEnabledCheck.Checked = False
                End If
            End If

            If reader("QueueEnabled") IsNot DBNull.Value Then
                If CBool(reader("QueueEnabled")) Then
                    QueueAllowedCheck.Checked = True
                Else
                    QueueAllowedCheck.Checked = False
                End If
            End If

        End If

        reader.Close()
        SMSConn.Close()

    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread and touches no controls. The data adapter opens and closes the
    ''' connection itself during Fill, and rows come newest first because of the descending Id
    ''' order.
    ''' </summary>
    Private Sub SMSWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SmsQueueWorker.DoWork
        Using SqlConn As New SqlCeConnection(SMSConstr)
            Using SMSCmd As New SqlCeCommand("SELECT MobileNo, Msg from SMSQueue Order By Id Desc", SqlConn)
                Using SqlAdpt As New SqlCeDataAdapter(SMSCmd)
                    dt = New DataTable
                    SqlAdpt.Fill(dt)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread. Any exception thrown in DoWork arrives here as e.Error; in that
    ''' case the grid keeps its previous binding.
    ''' </summary>
    Private Sub SMSWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SmsQueueWorker.RunWorkerCompleted

        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The row height is set before binding so that the rows created from the new table take
        ' the template height.
        QueueGrid.RowTemplate.Height = 35
        QueueGrid.DataSource = dt
        QueueGrid.ClearSelection()

        ' An empty result swaps the grid for the placeholder picture, so the user sees the picture
        ' rather than an empty grid.
        If QueueGrid.Rows.Count < 1 Then
            QueueGrid.Visible = False
            NoSmsQueuePicture.Visible = True
        Else
            QueueGrid.Visible = True
            NoSmsQueuePicture.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' RunWorkerAsync throws InvalidOperationException while the worker is still running. A
    ''' repeated menu click therefore gets a message instead of starting a second run.
    ''' </summary>
    Private Sub LoadSMSWorker()
        If Not SmsQueueWorker.IsBusy Then

            SmsQueueWorker.RunWorkerAsync()

        Else

            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Writes a 1-based row number into the first cell as each row is painted, so row index 0 shows
    ''' 1 and index 4 shows 5. The cell is written only when its value differs, so an already
    ''' numbered row is not rewritten on every repaint.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles QueueGrid.RowPrePaint

        If e.RowIndex >= 0 AndAlso Not Equals(QueueGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then

            If Not Equals(Me.QueueGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then Me.QueueGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1

        End If


    End Sub

    ''' <summary>
    ''' Pressing Escape closes the form and marks the key as handled.
    ''' </summary>
    Private Sub frmsmstemplate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Drops the form's references to both result tables when the form closes.
    ''' </summary>
    Private Sub frmsmsmanager_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        dt = Nothing
        dt1 = Nothing

    End Sub

    ''' <summary>
    ''' Saves the gateway settings in this order: access check, required-field check, confirmation,
    ''' placeholder check, then an UPDATE or INSERT chosen by whether any SMSManager row exists. The
    ''' write runs in a transaction on its own connection.
    ''' </summary>
    Private Sub btnsmssave_Click(sender As Object, e As EventArgs) Handles SaveSmsButton.Click

        ' When AccessControl.IsAdminMode is True, the method stops here before any validation or
        ' database access.
        If AccessControl.IsAdminMode Then
            MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' Both fields are checked separately, so every empty field shows its own error marker in
        ' one pass before the single warning.
        If Trim(SmsApiText.Text) = "" OrElse Trim(BalanceApiText.Text) = "" Then

            If Trim(SmsApiText.Text) = "" Then
                SmsApiErrorPicture.Visible = True
            Else
                SmsApiErrorPicture.Visible = False
            End If

            If Trim(BalanceApiText.Text) = "" Then
                BalanceApiErrorPicture.Visible = True
            Else
                BalanceApiErrorPicture.Visible = False
            End If

            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return

        Else

            SmsApiErrorPicture.Visible = False
            BalanceApiErrorPicture.Visible = False

        End If

        If MessageBox.Show("Are you sure to save SMS API?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else

            Dim SMSApi As String = Trim(SmsApiText.Text)
            Dim BalanceApi As String = Trim(BalanceApiText.Text)
            Dim SMSEnabled As Boolean = False
            Dim QueueEnabled As Boolean = False

            If SmsEnabledCheck.Checked = True Then : SMSEnabled = True : Else : SMSEnabled = False : End If
            If QueueAllowedCheck.Checked = True Then : QueueEnabled = True : Else : QueueEnabled = False : End If

            ' The send URL must contain both placeholders. For example,
            ' "...?to={mobile}&text={message}" passes, but a URL with only {mobile} is rejected
            ' and the send field gets focus.
            If SMSApi.Contains("{mobile}") = False OrElse SMSApi.Contains("{message}") = False Then
                MessageBox.Show("Invalid SMS API Detected!! Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                SmsApiText.Focus()
                Exit Sub
            End If

            Dim SqlQuery As String = String.Empty

            ' This read only decides between UPDATE and INSERT. The connection is closed again
            ' before the write opens its own connection.
            SMSConn.Open()

            Dim SelectQuery = "Select SMSApi from SMSManager"
            Dim ck1 = New SqlCeCommand(SelectQuery, SMSConn).ExecuteReader

            If ck1.Read Then
                ' This UPDATE has no WHERE clause, so it applies to every SMSManager row. It
                ' reuses @CreatedBy and @CreatedOn for the Updated columns, so one parameter set
                ' serves both statements.
                SqlQuery += "Update SMSManager set SMSApi = @SMSApi, BalanceApi = @BalanceApi, QueueEnabled = @QueueEnabled, SMSEnabled = @SMSEnabled, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn"
            Else
                SqlQuery += "INSERT INTO SMSManager (SMSApi, BalanceApi, QueueEnabled, SMSEnabled, CreatedBy, CreatedOn) "
                SqlQuery += "VALUES (@SMSApi, @BalanceApi, @QueueEnabled, @SMSEnabled, @CreatedBy, @CreatedOn)"
            End If

            ck1.Close()
            SMSConn.Close()

            Using connn As New SqlCeConnection(SMSConstr)

                connn.Open()
                Dim Tran As SqlCeTransaction
                Tran = connn.BeginTransaction

                Using cmd As New SqlCeCommand
                    cmd.Transaction = Tran
                    cmd.Connection = connn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = SqlQuery

                    With cmd
                        .Parameters.AddWithValue("@SMSApi", SMSApi)
                        .Parameters.AddWithValue("@BalanceApi", BalanceApi)
                        .Parameters.AddWithValue("@QueueEnabled", QueueEnabled)
                        .Parameters.AddWithValue("@SMSEnabled", SMSEnabled)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' The timestamp parameter is given an explicit DateTime type rather than
                        ' the type AddWithValue would infer.
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    End With

                    Try

                        cmd.ExecuteNonQuery()
                        ' CommitMode.Immediate makes SQL Server Compact flush the change to the
                        ' database file before Commit returns.
                        Tran.Commit(CommitMode.Immediate)
                        connn.Close()

                        ' The local BalanceApi hides the field, so Me is needed here. Updating the
                        ' field lets the next balance check use the new URL without reloading the
                        ' form.
                        Me.BalanceApi = BalanceApi
                        ' Tells the dashboard to reread the SMS setup so the new settings take
                        ' effect there too.
                        My.Forms.DashboardForm.LoadSmsSetup()
                        DatabaseLogging.LogEvent("SMS gateway setup successfully", "User", "SMS Gateway Save")
                        MessageBox.Show("SMS Gateway Setup Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)


                    Catch ex As Exception

                        ' The rollback is wrapped on its own. If it fails, only the rollback error
                        ' is logged and the method exits, and the original error is not logged.
                        Try
                            Tran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "SMS Gateway Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        connn.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SMS Gateway Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub

                    End Try

                End Using

            End Using

        End If

    End Sub

    ''' <summary>
    ''' The search button reloads the sent list for the range currently in the pickers.
    ''' </summary>
    Private Sub btnsentsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SentSearchButton.Click

        FromDate = SentFromPicker.Value
        ToDate = SentToPicker.Value

        LoadSentWorker()

    End Sub

    ''' <summary>
    ''' Both ends of the date range are inclusive. The values come from the FromDate and ToDate
    ''' fields, including whatever time of day the picker values carry.
    ''' </summary>
    Private Sub SendSMSWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles SendSmsWorker.DoWork
        Using SqlConn As New SqlCeConnection(SMSConstr)
            Using SMSCmd As New SqlCeCommand("Select MobileNo, Msg from SentSMS where TranDate >= @FromDate and TranDate <= @ToDate Order By Id Desc", SqlConn)

                With SMSCmd
                    .Parameters.AddWithValue("@FromDate", FromDate)
                    .Parameters.AddWithValue("@ToDate", ToDate)
                End With

                Using SqlAdpt As New SqlCeDataAdapter(SMSCmd)

                    dt1 = New DataTable
                    SqlAdpt.Fill(dt1)

                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Visibility is decided from dt1's row count before binding, so an empty range shows the
    ''' placeholder picture instead of the grid.
    ''' </summary>
    Private Sub SendSmsWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SendSmsWorker.RunWorkerCompleted

        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If dt1.Rows.Count > 0 Then
            SentGrid.Visible = True
            NoSentSmsPicture.Visible = False
        Else
            SentGrid.Visible = False
            NoSentSmsPicture.Visible = True
        End If

        SentGrid.RowTemplate.Height = 35
        SentGrid.DataSource = dt1
        SentGrid.ClearSelection()

    End Sub

    ''' <summary>
    ''' Copies the picker values into the fields before starting, because DoWork reads only the
    ''' fields. It has the same IsBusy guard as LoadSMSWorker.
    ''' </summary>
    Private Sub LoadSentWorker()

        FromDate = SentFromPicker.Value
        ToDate = SentToPicker.Value

        If Not SendSmsWorker.IsBusy Then

            SendSmsWorker.RunWorkerAsync()

        Else

            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Numbers SentGrid rows exactly as the QueueGrid handler numbers queue rows.
    ''' </summary>
    Private Sub DataGridView2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles SentGrid.RowPrePaint

        If e.RowIndex >= 0 AndAlso Not Equals(SentGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then

            If Not Equals(Me.SentGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then Me.SentGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1

        End If


    End Sub

    ''' <summary>
    ''' Shows the Gateway page and reloads the stored settings, which discards unsaved edits in the
    ''' gateway fields.
    ''' </summary>
    Private Sub GatewayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GatewayMenuItem.Click

        GatewayMenuItem.BackColor = Color.WhiteSmoke
        GatewayMenuItem.ForeColor = Color.Black
        BalanceCheckPanel.Visible = False
        QueuePanel.Visible = False
        SentSmsPanel.Visible = False
        TemplatesPanel.Visible = False
        GatewayPanel.Dock = DockStyle.Fill
        GatewayPanel.Visible = True

        BalanceMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        BalanceMenuItem.ForeColor = Color.White
        SmsQueueMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SmsQueueMenuItem.ForeColor = Color.White
        SentSmsMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SentSmsMenuItem.ForeColor = Color.White
        TemplatesMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        TemplatesMenuItem.ForeColor = Color.White

        LoadGatewaySetup()

    End Sub

    ''' <summary>
    ''' Shows the balance page and then fetches the balance synchronously, so the form does not
    ''' respond until the request finishes or fails.
    ''' </summary>
    Private Sub BalanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalanceMenuItem.Click

        BalanceMenuItem.BackColor = Color.WhiteSmoke
        BalanceMenuItem.ForeColor = Color.Black
        GatewayPanel.Visible = False
        QueuePanel.Visible = False
        SentSmsPanel.Visible = False
        TemplatesPanel.Visible = False
        BalanceCheckPanel.Dock = DockStyle.Fill
        BalanceCheckPanel.Visible = True

        GatewayMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        GatewayMenuItem.ForeColor = Color.White
        SmsQueueMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SmsQueueMenuItem.ForeColor = Color.White
        SentSmsMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SentSmsMenuItem.ForeColor = Color.White
        TemplatesMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        TemplatesMenuItem.ForeColor = Color.White

        GetSmsBalance()

    End Sub

    ''' <summary>
    ''' Shows the queue page and starts a background reload of the queue.
    ''' </summary>
    Private Sub SMSQueueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmsQueueMenuItem.Click

        SmsQueueMenuItem.BackColor = Color.WhiteSmoke
        SmsQueueMenuItem.ForeColor = Color.Black
        GatewayPanel.Visible = False
        BalanceCheckPanel.Visible = False
        SentSmsPanel.Visible = False
        TemplatesPanel.Visible = False
        QueuePanel.Dock = DockStyle.Fill
        QueuePanel.Visible = True

        GatewayMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        GatewayMenuItem.ForeColor = Color.White
        BalanceMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        BalanceMenuItem.ForeColor = Color.White
        SentSmsMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SentSmsMenuItem.ForeColor = Color.White
        TemplatesMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        TemplatesMenuItem.ForeColor = Color.White

        LoadSMSWorker()

    End Sub

    ''' <summary>
    ''' Opening this page resets the pickers to the current calendar month, replacing any earlier
    ''' search range, and then loads that month.
    ''' </summary>
    Private Sub SentSMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SentSmsMenuItem.Click

        SentSmsMenuItem.BackColor = Color.WhiteSmoke
        SentSmsMenuItem.ForeColor = Color.Black
        GatewayPanel.Visible = False
        BalanceCheckPanel.Visible = False
        QueuePanel.Visible = False
        TemplatesPanel.Visible = False
        SentSmsPanel.Dock = DockStyle.Fill
        SentSmsPanel.Visible = True

        GatewayMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        GatewayMenuItem.ForeColor = Color.White
        BalanceMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        BalanceMenuItem.ForeColor = Color.White
        SmsQueueMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SmsQueueMenuItem.ForeColor = Color.White
        TemplatesMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        TemplatesMenuItem.ForeColor = Color.White

        SentFromPicker.Value = AppUtilities.GetFirstDayOfMonth(Now())
        SentToPicker.Value = AppUtilities.GetLastDayOfMonth(Now())

        LoadSentWorker()

    End Sub

    ''' <summary>
    ''' Checks that a balance URL is set and that a ping succeeds, then requests the URL. The
    ''' response body is interpreted by matching a host name inside the URL. Any failure sets the
    ''' balance label to "???" and shows a warning.
    ''' </summary>
    Private Sub GetSmsBalance()

        Me.Cursor = Cursors.WaitCursor

        ' Precondition: a balance URL must have been loaded or saved. Without one, no network call
        ' is made.
        If BalanceApi = String.Empty Then
            SmsBalanceLabel.Text = "???"
            MessageBox.Show("SMS Balance API Not Available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' A failed ping stops the request before any HTTP traffic.
        If HasInternetConnection(False) = False Then
            SmsBalanceLabel.Text = "???"
            MessageBox.Show("Internet Connection Not Available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Try

            Dim balapi As String = BalanceApi
            ' ServicePointManager is process-wide, so this TLS 1.2 setting also applies to every
            ' later WebRequest in the application.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            ' GetResponse throws a WebException for error status codes. Those cases land in the
            ' outer Catch and show "???".
            Dim response As HttpWebResponse = CType(WebRequest.Create(balapi).GetResponse(), HttpWebResponse)
            Dim dataStream As IO.Stream = response.GetResponseStream()
            Dim reader As New IO.StreamReader(dataStream)
            Dim resp As String = reader.ReadToEnd()

            ' Only status 200 is parsed. Other statuses that do not throw go to the Else branch.
            If response.StatusCode = HttpStatusCode.OK Then

                Me.Cursor = Cursors.Default

                response.Close()
                dataStream.Close()
                reader.Close()

                ' The response format is chosen by substring tests on the URL, and the first match
                ' wins. The order of these branches therefore matters if a URL contains more than
                ' one of the tested names.
                If balapi.Contains("bulksmsgateway.in") Then

                    Try
                        BalanceJson = JObject.Parse(resp)
                    Catch bs As Exception
                        SmsBalanceLabel.Text = "???"
                        MessageBox.Show("Error While Requesting SMS Balance!! Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End Try

                    ' If remainingcredits is missing, SelectToken returns Nothing and ToString
                    ' throws. The outer Catch then shows "???".
                    SmsBalanceLabel.Text = BalanceJson.SelectToken("remainingcredits").ToString
                    LastSmsUpdateLabel.Text = "Available Balance"

                ElseIf balapi.Contains("textlocal.in") Then

                    Try
                        BalanceJson = JObject.Parse(resp)
                    Catch bs As Exception
                        SmsBalanceLabel.Text = "???"
                        MessageBox.Show("Error While Requesting SMS Balance!! Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End Try

                    ' Reads a nested value: for example {"balance":{"sms":120}} displays 120. A
                    ' missing level throws and ends in the outer Catch.
                    SmsBalanceLabel.Text = BalanceJson.SelectToken("balance").SelectToken("sms").ToString
                    LastSmsUpdateLabel.Text = "Available Balance"

                ElseIf balapi.Contains("txtguru.in") Then

                    ' This host's body is shown exactly as received, without any parsing.
                    SmsBalanceLabel.Text = resp
                    LastSmsUpdateLabel.Text = "Available Balance"

                Else

                    ' For any other host the raw text is shown with quotes and braces removed and
                    ' commas widened. For example, {"a":1,"b":2} becomes a:1  b:2.
                    SmsBalanceLabel.Text = resp.Replace("""", "")
                    SmsBalanceLabel.Text = SmsBalanceLabel.Text.Replace("{", "")
                    SmsBalanceLabel.Text = SmsBalanceLabel.Text.Replace("}", "")
                    SmsBalanceLabel.Text = SmsBalanceLabel.Text.Replace(",", "  ")
                    ' The font change stays on the label for the rest of this form's lifetime.
                    SmsBalanceLabel.Font = New Font("Segoe UI", 10, FontStyle.Bold)
                    LastSmsUpdateLabel.Text = "Server Response"

                End If

            Else

                ' A non-200 status that did not throw closes the response and warns the user, but
                ' leaves the label unchanged.
                response.Close()
                dataStream.Close()
                reader.Close()
                Me.Cursor = Cursors.Default
                MessageBox.Show("Error While Requesting SMS Balance!! Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If

        Catch ex As Exception
            SmsBalanceLabel.Text = "???"
            MessageBox.Show("Error While Requesting SMS Balance!! Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns True only when the ping to the fixed public address succeeds. Any exception, such as
    ''' having no usable network, gives False.
    ''' </summary>
    Public Function HasInternetConnection(ByVal Attempt As Boolean) As Boolean

        Attempt = False

        Try
            If My.Computer.Network.Ping("8.8.8.8") Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Shows the Templates page and loads the first template type.
    ''' </summary>
    Private Sub TemplatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TemplatesMenuItem.Click

        TemplatesMenuItem.BackColor = Color.WhiteSmoke
        TemplatesMenuItem.ForeColor = Color.Black
        GatewayPanel.Visible = False
        BalanceCheckPanel.Visible = False
        QueuePanel.Visible = False
        SentSmsPanel.Visible = False
        TemplatesPanel.Dock = DockStyle.Fill
        TemplatesPanel.Visible = True

        GatewayMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        GatewayMenuItem.ForeColor = Color.White
        BalanceMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        BalanceMenuItem.ForeColor = Color.White
        SmsQueueMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SmsQueueMenuItem.ForeColor = Color.White
        SentSmsMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SentSmsMenuItem.ForeColor = Color.White

        LoadTemplates()

    End Sub

    ''' <summary>
    ''' Selects the first template type. If the index actually changes, SelectedIndexChanged runs
    ''' synchronously first and loads all three fields through SMSConn; this method then rereads
    ''' MsgFormat and AutoSend. If no row exists, this method leaves the fields as they are.
    ''' </summary>
    Private Sub LoadTemplates()

        TemplateTypeCombo.SelectedIndex = 0
        Dim cmbtext As String = TemplateTypeCombo.SelectedItem.ToString

        SMSConn.Open()
        Dim sQuery = "Select MsgFormat, AutoSend from SMSTemplates where Type = @Type"
        Dim executeQuery As New SqlCeCommand(sQuery, SMSConn)
        executeQuery.Parameters.AddWithValue("Type", cmbtext)
        Dim reader = executeQuery.ExecuteReader

        If reader.Read Then

            If reader("MsgFormat") IsNot DBNull.Value Then
                MessageTemplateText.Text = reader("MsgFormat").ToString
            End If

            If reader("AutoSend") IsNot DBNull.Value Then

                If CBool(reader("AutoSend")) Then
                    AutoSendCheck.Checked = True
                Else
                    AutoSendCheck.Checked = False
                End If

            End If

        End If

        reader.Close()
        SMSConn.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds the preview on every keystroke, using the trimmed template text.
    ''' </summary>
    Private Sub MessageTemplateText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageTemplateText.TextChanged

        SamplePreviewLabel.Text = BuildSamplePreview(Trim(MessageTemplateText.Text))

    End Sub

    ''' <summary>
    ''' Replaces each known placeholder with fixed sample data. For example, "Dear {name}, {amount}
    ''' due on {duedate}" becomes "Dear ABC, " + currency symbol + " 4500/- due on 01-Apr-2021".
    ''' Placeholders it does not know stay literal.
    ''' </summary>
    Public Function BuildSamplePreview(StringName As String) As String

        StringName = StringName.Replace("{name}", "ABC")
        StringName = StringName.Replace("{amount}", Defaults.CurrencySymbol & " 4500/-")
        StringName = StringName.Replace("{duedate}", "01-Apr-2021")
        StringName = StringName.Replace("{docno}", "INV-001")

        StringName = StringName.Replace("{acbal}", Defaults.CurrencySymbol & " 15,000/-")

        StringName = StringName.Replace("{earnedpoint}", "12.00")
        StringName = StringName.Replace("{pointbal}", "250.00")

        Return StringName

    End Function

    ''' <summary>
    ''' Saves the template for the selected type using the same pattern as the gateway save:
    ''' validate, confirm, then update or insert depending on whether the type already exists. The
    ''' write runs in a transaction on its own connection.
    ''' </summary>
    Private Sub btnsavetemplates_Click(sender As Object, e As EventArgs) Handles SaveTemplatesButton.Click

        If Trim(MessageTemplateText.Text) = "" Then
            TemplateErrorPicture.Visible = True
            MessageBox.Show("Please enter all required fields!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            TemplateErrorPicture.Visible = False
        End If

        ' The selected type text is the key that identifies a template row, both for the existence
        ' check and for the UPDATE's WHERE clause.
        Dim typex As String = TemplateTypeCombo.SelectedItem.ToString

        If MessageBox.Show(String.Format("Are you sure to save '{0}' SMS template?", typex), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else

            Dim msgtext As String = Trim(MessageTemplateText.Text)
            Dim dlttemplate As String = Trim(DltTemplateIdText.Text)
            Dim sqlquery = String.Empty

            SMSConn.Open()

            Dim sQuery = "Select MsgFormat from SMSTemplates where Type = @Type"
            Dim executeQuery As New SqlCeCommand(sQuery, SMSConn)
            executeQuery.Parameters.AddWithValue("Type", typex)
            Dim reader = executeQuery.ExecuteReader

            ' One row per Type. An existing type is updated in place, and a new type gets an
            ' inserted row.
            If reader.Read Then
                sqlquery += "Update SMSTemplates Set MsgFormat = @MsgFormat, AutoSend = @AutoSend, DLTTemplateId = @DLTTemplateId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                sqlquery += "where Type = @Type"
            Else
                sqlquery += "INSERT INTO SMSTemplates (Type, MsgFormat, AutoSend, DLTTemplateId, CreatedBy, CreatedOn) "
                sqlquery += "VALUES (@Type, @MsgFormat, @AutoSend, @DLTTemplateId, @CreatedBy, @CreatedOn)"
            End If

            reader.Close()
            SMSConn.Close()

            Using connn As New SqlCeConnection(SMSConstr)

                connn.Open()
                Dim Tran As SqlCeTransaction
                Tran = connn.BeginTransaction

                Using cmd As New SqlCeCommand
                    cmd.Transaction = Tran
                    cmd.Connection = connn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sqlquery

                    With cmd
                        .Parameters.AddWithValue("@Type", typex)
                        .Parameters.AddWithValue("@MsgFormat", msgtext)
                        ' The checkbox state is passed directly as a Boolean.
                        .Parameters.AddWithValue("@AutoSend", AutoSendCheck.Checked)
                        .Parameters.AddWithValue("@DLTTemplateId", dlttemplate)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    End With

                    Try

                        cmd.ExecuteNonQuery()
                        Tran.Commit(CommitMode.Immediate)
                        connn.Close()
                        MessageBox.Show(String.Format("{0} SMS Template Saved Successfully!!", typex), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("{0} SMS Template Saved Successfully!!", typex), "User", "SMS Template Save")

                    Catch ex As Exception
                        ' If the rollback itself fails, only the rollback error is logged before
                        ' the method exits.
                        Try
                            Tran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "SMS Template Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        connn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "SMS Template Save")
                        Exit Sub

                    End Try

                End Using
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Loads the saved template for the chosen type. When no row exists the fields are cleared, so
    ''' text from the previously selected type does not carry over.
    ''' </summary>
    Private Sub cmbtemplatetype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TemplateTypeCombo.SelectedIndexChanged

        Dim cmbtext As String = TemplateTypeCombo.SelectedItem.ToString

        SMSConn.Open()
        Dim sQuery = "Select MsgFormat, AutoSend, DLTTemplateId from SMSTemplates where Type = @Type"
        Dim executeQuery As New SqlCeCommand(sQuery, SMSConn)
        executeQuery.Parameters.AddWithValue("Type", cmbtext)
        Dim reader = executeQuery.ExecuteReader

        If reader.Read Then

            If reader("MsgFormat") IsNot DBNull.Value Then
                MessageTemplateText.Text = reader("MsgFormat").ToString
            End If

            If reader("DLTTemplateId") IsNot DBNull.Value Then
                DltTemplateIdText.Text = reader("DLTTemplateId").ToString
            End If

            If reader("AutoSend") IsNot DBNull.Value Then

                If CBool(reader("AutoSend")) Then
                    AutoSendCheck.Checked = True
                Else
                    AutoSendCheck.Checked = False
                End If

            End If

        Else

            DltTemplateIdText.Text = ""
            MessageTemplateText.Text = ""
            AutoSendCheck.Checked = False

        End If

        reader.Close()
        SMSConn.Close()

    End Sub

    ''' <summary>
    ''' Opens the configuration dialog and copies its URLs into the text boxes only when the result
    ''' is OK. The URLs are stored only when Save is clicked afterwards. The same IsAdminMode check
    ''' as in the gateway save applies here.
    ''' </summary>
    Private Sub DownloadLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DownloadLink.LinkClicked

        If AccessControl.IsAdminMode Then
            MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim frm As New SmsApiConfigForm
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            SmsApiText.Text = frm._sendUrl
            BalanceApiText.Text = frm._balanceUrl
        End If

    End Sub

End Class
