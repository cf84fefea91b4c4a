' Sends one SMS text to a deduplicated set of mobile numbers, drawn from active clients, active
' staff, sale invoices and a typed or pasted custom list. On Shown, LoadWorker fills the three
' source tables in the background while LoadStatusTimer copies their running counts into the
' labels. Btnsend_Click checks the feature, licence and rights, merges the checked sources into
' SendSmsTable and starts SendWorker, which sends in parallel and counts successes in SendCount
' for SendStatusTimer to display. Closing while either worker runs is deferred: FormClosing
' cancels the close, and each worker's completion handler calls Close again.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Threading

Public Class SmsSenderForm
    Private ReadOnly DatabaseConnectionString As String = BillingData.GetConnectionString()
    Private ReadOnly DatabaseConnection As New SqlCeConnection(DatabaseConnectionString)
    ''' <summary>
    ''' Set when the user tries to close while a worker is running, so that worker's completion
    ''' handler finishes the close instead of showing its usual result.
    ''' </summary>
    Dim IsFormClosing As Boolean = False
    ''' <summary>
    ''' The three counts are held as strings and read back through Val. Before any load they are
    ''' empty, so the labels show "()" and Val gives 0, leaving the colour unchanged.
    ''' </summary>
    Dim ClientNumberCount As String = String.Empty
    Dim StaffNumberCount As String = String.Empty
    Dim InvoiceorSalesNumberCount As String = String.Empty
    Dim ActiveMessageId As Integer = 0
    Dim ActiveEncodedMessage As String = String.Empty
    Dim SendCount As Integer = 0
    Private ClientNumbers As New DataTable()
    Private StaffNumbers As New DataTable()
    Private InvoiceOrSalesNumbers As New DataTable()
    ''' <summary>
    ''' Rebuilt on every send as the merged list of distinct numbers. SendWorker iterates it and
    ''' both timers read its row count.
    ''' </summary>
    Private SendSmsTable As New DataTable()
    Dim DLT_Template_ID As String = String.Empty
    ''' <summary>
    ''' Set by the print preview before ShowDialog for one document's SMS: the message template
    ''' type, the customer's name and number, the document total, narration and number, and the
    ''' customer's account balance. SMSDocType and SMSDocModuleId name the document. All stay empty
    ''' for a custom SMS.
    ''' </summary>
    Friend SMSTitle, SMSName, SMSContact, SMSDocTotal, SMSNarration, SMSDocType, SMSDocModuleId, SMSDocNo, SMSDocModuleDueAmount As String
    ''' <summary>
    ''' Runs before Shown, so the columns exist before LoadWorker fills the tables. The custom list
    ''' is prefilled only when the print preview supplied a contact.
    ''' </summary>
    Private Sub frmsendsms_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ManageColumns()
        ' A document's SMS goes to its customer's number as a custom list, with the template's
        ' message filled in the same way as the print preview's WhatsApp message.
        If SMSContact <> String.Empty Then
            CustomListCheckBox.Checked = True
            CustomListTextBox.Text = SMSContact
            ' Both empty-string arguments leave those tokens of the template unfilled by the
            ' document's values. Recounting afterwards makes the valid/invalid labels match the
            ' prefilled number.
            MessageTextBox.Text = SmsService.ReplaceTemplateTokens(SmsService.GetMessageFormat(SMSTitle), SMSName, SMSDocTotal, SMSNarration, SMSDocNo, SMSDocModuleDueAmount, String.Empty, String.Empty)
            TemplateIdTextBox.Text = SmsService.GetDltTemplateId(SMSTitle)
            CustomNumberListCount()
        End If
    End Sub
    ''' <summary>
    ''' Each table gets one MobileNo string column. Adding rows by a single value relies on this
    ''' being the only column.
    ''' </summary>
    Private Sub ManageColumns()
        ClientNumbers.Columns.Add("MobileNo", GetType(String))
        StaffNumbers.Columns.Add("MobileNo", GetType(String))
        InvoiceOrSalesNumbers.Columns.Add("MobileNo", GetType(String))
        SendSmsTable.Columns.Add("MobileNo", GetType(String))
    End Sub
    Private Sub Frmsendcustomsms_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Load runs once the window is visible, so the form appears at once and the counts fill in
        ' as rows are read.
        If LoadWorker.IsBusy <> True Then
            LoadStatusTimer.Enabled = True
            LoadWorker.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' No ReportProgress is used. Progress reaches the UI only because LoadStatusTimer reads the
    ''' count fields these methods update.
    ''' </summary>
    Private Sub BackgroundWorkerLoadNumbers_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork
        Try
            LoadClientNumbers()
            LoadEmployeeNumbers()
            LoadInvoiceNumbers()
        Catch ex As Exception
            ' Rethrowing ends the worker with the exception, which arrives in RunWorkerCompleted
            ' as e.Error and triggers the warning there. Loaders that already finished keep their
            ' rows.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Runs a final label refresh after the timer stops, so the labels show the finished counts
    ''' even if the last timer tick came before the last row.
    ''' </summary>
    Private Sub BackgroundWorkerLoadNumbers_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ClientCountLabel.Text = "(" & ClientNumberCount & ")"
        If Val(ClientNumberCount) > 0 Then
            ClientCountLabel.ForeColor = Color.Green
        End If

        StaffCountLabel.Text = "(" & StaffNumberCount & ")"
        If Val(StaffNumberCount) > 0 Then
            StaffCountLabel.ForeColor = Color.Green
        End If

        InvoiceCountLabel.Text = "(" & InvoiceorSalesNumberCount & ")"
        If Val(InvoiceorSalesNumberCount) > 0 Then
            InvoiceCountLabel.ForeColor = Color.Green
        End If

        LoadStatusTimer.Enabled = False
        ' A close requested during loading was cancelled in FormClosing. By now the worker is no
        ' longer busy, so this Close goes through.
        If IsFormClosing Then
            Me.Close()
        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show("Mobile Number(s) Not Fully Loaded!!" & Environment.NewLine & e.Error.Message, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Fires while loading, showing partial counts as each loader adds rows. A label turns green
    ''' once its count is above zero and stays green.
    ''' </summary>
    Private Sub Timerload_Tick(sender As Object, e As EventArgs) Handles LoadStatusTimer.Tick
        ClientCountLabel.Text = "(" & ClientNumberCount & ")"
        If Val(ClientNumberCount) > 0 Then
            ClientCountLabel.ForeColor = Color.Green
        End If

        StaffCountLabel.Text = "(" & StaffNumberCount & ")"
        If Val(StaffNumberCount) > 0 Then
            StaffCountLabel.ForeColor = Color.Green
        End If

        InvoiceCountLabel.Text = "(" & InvoiceorSalesNumberCount & ")"
        If Val(InvoiceorSalesNumberCount) > 0 Then
            InvoiceCountLabel.ForeColor = Color.Green
        End If
    End Sub
    ''' <summary>
    ''' Reads active, non-deleted clients with a non-blank number into a temporary table. Each valid
    ''' number is then added to ClientNumbers only if not already present.
    ''' </summary>
    Private Sub LoadClientNumbers()
        Dim ClientNumbersList As New DataTable
        Using SQLConnection As New SqlCeConnection(DatabaseConnectionString)
            Using SQLCommand As New SqlCeCommand("Select MobileNo from ClientRegister where Status = 'ACTIVE' and Deleted = 0 and Not MobileNo = '' and Not MobileNo IS NULL", SQLConnection)
                Using SqlAdapter As New SqlCeDataAdapter(SQLCommand)
                    SqlAdapter.Fill(ClientNumbersList)
                End Using
            End Using
        End Using

        For Each Item As DataRow In ClientNumbersList.Rows
            If AppUtilities.IsValidMobileNumber(Item("MobileNo").ToString()) Then
                ' Select returns the matching rows. FirstOrDefault gives Nothing when there is
                ' none, and IndexOf then returns -1, so only a new number is added. For example,
                ' two clients sharing one number add a single row.
                Dim TempRow = ClientNumbers.Rows.IndexOf(ClientNumbers.Select(String.Format("MobileNo = {0}", Item("MobileNo").ToString())).FirstOrDefault)
                If TempRow < 0 Then
                    ClientNumbers.Rows.Add(Item("MobileNo").ToString)
                End If
                ' Updated on every valid row so the timer shows the count growing during the load.
                ' The assignment after the loop also sets it when no row is valid.
                ClientNumberCount = ClientNumbers.Rows.Count
            End If
        Next
        ClientNumberCount = ClientNumbers.Rows.Count
    End Sub
    ''' <summary>
    ''' Same flow as the client loader, but reads ContactNo from active staff and stores it under
    ''' the MobileNo column.
    ''' </summary>
    Private Sub LoadEmployeeNumbers()
        Dim EmployeeNumberList As New DataTable
        Using SQLConnection As New SqlCeConnection(DatabaseConnectionString)
            Using SQLCommand As New SqlCeCommand("Select ContactNo from EmployeeRegister where Status = 'ACTIVE' and Deleted = 0 and Not ContactNo = '' and Not ContactNo IS NULL", SQLConnection)
                Using SqlAdapter As New SqlCeDataAdapter(SQLCommand)
                    SqlAdapter.Fill(EmployeeNumberList)
                End Using
            End Using
        End Using

        For Each Item As DataRow In EmployeeNumberList.Rows
            If AppUtilities.IsValidMobileNumber(Item("ContactNo").ToString()) Then
                Dim TempRow = StaffNumbers.Rows.IndexOf(StaffNumbers.Select(String.Format("MobileNo = {0}", Item("ContactNo").ToString())).FirstOrDefault)
                If TempRow < 0 Then
                    StaffNumbers.Rows.Add(Item("ContactNo").ToString)
                End If
                StaffNumberCount = StaffNumbers.Rows.Count
            End If
        Next
        StaffNumberCount = StaffNumbers.Rows.Count
    End Sub
    ''' <summary>
    ''' Same flow again over all non-deleted sale invoices, with no status filter. A customer billed
    ''' many times adds one row.
    ''' </summary>
    Private Sub LoadInvoiceNumbers()
        Dim InvoiceNumberList As New DataTable
        Using SQLConnection As New SqlCeConnection(DatabaseConnectionString)
            Using SQLCommand As New SqlCeCommand("Select MobileNo from SaleInvoices where Deleted = 0 and Not MobileNo = '' and Not MobileNo IS NULL", SQLConnection)
                Using SqlAdapter As New SqlCeDataAdapter(SQLCommand)
                    SqlAdapter.Fill(InvoiceNumberList)
                End Using
            End Using
        End Using

        For Each Item As DataRow In InvoiceNumberList.Rows
            If AppUtilities.IsValidMobileNumber(Item("MobileNo").ToString()) Then
                Dim TempRow = InvoiceOrSalesNumbers.Rows.IndexOf(InvoiceOrSalesNumbers.Select(String.Format("MobileNo = {0}", Item("MobileNo").ToString())).FirstOrDefault)
                If TempRow < 0 Then
                    InvoiceOrSalesNumbers.Rows.Add(Item("MobileNo").ToString)
                End If
                InvoiceorSalesNumberCount = InvoiceOrSalesNumbers.Rows.Count
            End If
        Next
        InvoiceorSalesNumberCount = InvoiceOrSalesNumbers.Rows.Count
    End Sub
    Private Sub Txtcustomlist_KeyDown(sender As Object, e As KeyEventArgs) Handles CustomListTextBox.KeyDown
        ' The digit test uses only the key code, so a top-row digit passes even with Shift held.
        ' The other keys must equal KeyData exactly, so any of them pressed with a modifier is
        ' suppressed, as is every other key.
        If Char.IsDigit(Chr(e.KeyValue)) OrElse e.KeyData = Keys.Delete OrElse e.KeyData = Keys.Back OrElse e.KeyData = Keys.Enter OrElse e.KeyData = Keys.NumPad0 OrElse e.KeyData = Keys.NumPad1 OrElse e.KeyData = Keys.NumPad2 OrElse e.KeyData = Keys.NumPad3 OrElse e.KeyData = Keys.NumPad4 OrElse e.KeyData = Keys.NumPad5 OrElse e.KeyData = Keys.NumPad6 OrElse e.KeyData = Keys.NumPad7 OrElse e.KeyData = Keys.NumPad8 OrElse e.KeyData = Keys.NumPad9 OrElse e.KeyData = Keys.Up OrElse e.KeyData = Keys.Down OrElse e.KeyData = Keys.Left OrElse e.KeyData = Keys.Right OrElse e.KeyData = Keys.Home OrElse e.KeyData = Keys.End Then
            ' Digits alone do not recount. Only these editing and navigation keys, focus loss or
            ' Paste recount. The recount runs in KeyDown, before the key's own edit is applied.
            If e.KeyData = Keys.Enter OrElse e.KeyData = Keys.Back OrElse e.KeyData = Keys.Delete OrElse e.KeyData = Keys.Up OrElse e.KeyData = Keys.Down Then
                CustomNumberListCount()
            End If
        Else
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub Txtcustomlist_LostFocus(sender As Object, e As EventArgs) Handles CustomListTextBox.LostFocus
        CustomNumberListCount()
    End Sub
    Private Sub Btnpaste_Click(sender As Object, e As EventArgs) Handles PasteButton.Click
        ' Clipboard text is appended directly, with no line break added. If the box ends in "111"
        ' without a newline and "222" is pasted, that line becomes "111222". The clipboard is then
        ' emptied.
        CustomListTextBox.Text = CustomListTextBox.Text & Clipboard.GetText
        Clipboard.Clear()
        CustomNumberListCount()
    End Sub
    ''' <summary>
    ''' Counts every line of the custom list, blank ones included, against
    ''' AppUtilities.IsValidMobileNumber. Repeated numbers count each time here, although sending
    ''' keeps one copy. Three lines with two passing give "Valid Number Count : 2" and "Invalid
    ''' Number Count : 1".
    ''' </summary>
    Private Sub CustomNumberListCount()
        Dim ValidCount As Integer = 0
        Dim InValidCount As Integer = 0
        For Each item As String In CustomListTextBox.Lines
            If AppUtilities.IsValidMobileNumber(item) Then
                ValidCount = ValidCount + 1
            Else
                InValidCount = InValidCount + 1
            End If
        Next
        ValidCountLabel.Text = "Valid Number Count : " & ValidCount.ToString
        InvalidCountLabel.Text = "Invalid Number Count : " & InValidCount.ToString
    End Sub
    Private Sub Txtmsg_TextChanged(sender As Object, e As EventArgs) Handles MessageTextBox.TextChanged
        ' Counts characters of the string. 159 is the limit shown for one message: 159 characters
        ' display green with a count of 1, and 160 turn red with a count of 2. The label never
        ' shows more than 2 whatever the length.
        Dim msgcount As Integer = MessageTextBox.Text.Count
        If msgcount > 159 Then
            CharCountLabel.ForeColor = Color.Red
        Else
            CharCountLabel.ForeColor = Color.Green
        End If

        CharCountLabel.Text = msgcount.ToString & " char(s)"
        If msgcount <= 159 Then
            MessageCountLabel.Text = "Message Count : 1"
        Else
            MessageCountLabel.Text = "Message Count : 2"
        End If
    End Sub
    ''' <summary>
    ''' The checks run in order: feature enabled, licence active, user right, non-empty message.
    ''' Then the worker-busy check, list building and the empty-list check, then the user's
    ''' confirmation, then the internet check. The first failure shows its message and stops.
    ''' </summary>
    Private Sub Btnsend_Click(sender As Object, e As EventArgs) Handles SendButton.Click
        If My.Forms.DashboardForm.SmsEnabled = False Then
            MessageBox.Show("SMS Feature Not Available!!" & Environment.NewLine & Environment.NewLine & "You need to contact vendor to purchase this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If DashboardForm.IsLicensed = False Then
            MessageBox.Show("SMS Feature Not Active!!" & Environment.NewLine & Environment.NewLine & "You need to activate this feature in SMS Management.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If UserRights.IsAllowed("global_allow_sms", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If Trim(MessageTextBox.Text) = "" Then
            MessageBox.Show("Enter valid message to send!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' A blank template ID is sent as an empty string, and trimming keeps stray spaces from
        ' being sent.
        If Trim(TemplateIdTextBox.Text) <> "" Then
            DLT_Template_ID = Trim(TemplateIdTextBox.Text)
        Else
            DLT_Template_ID = String.Empty
        End If
        Dim SendCount As Integer = 0
        If SendWorker.IsBusy = True Then
            MessageBox.Show("SMS Server Busy!! Please Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Clearing first means numbers from an earlier send do not carry over when a source is
        ' unchecked.
        SendSmsTable.Clear()
        Try
            ' Sources merge in the order clients, invoices, staff, custom. The same lookup as in
            ' the loaders keeps one row per number, so a client who is also on an invoice is sent
            ' one SMS.
            If ClientsCheckBox.Checked = True Then
                For Each item As DataRow In ClientNumbers.Rows
                    Dim TempRow = SendSmsTable.Rows.IndexOf(SendSmsTable.Select(String.Format("MobileNo = {0}", item("MobileNo").ToString())).FirstOrDefault)
                    If TempRow < 0 Then
                        SendSmsTable.Rows.Add(item("MobileNo").ToString)
                    End If
                    SendCount = SendCount + 1
                Next
            End If
            If InvoicesCheckBox.Checked = True Then
                For Each item As DataRow In InvoiceOrSalesNumbers.Rows
                    Dim TempRow = SendSmsTable.Rows.IndexOf(SendSmsTable.Select(String.Format("MobileNo = {0}", item("MobileNo").ToString())).FirstOrDefault)
                    If TempRow < 0 Then
                        SendSmsTable.Rows.Add(item("MobileNo").ToString)
                    End If
                    SendCount = SendCount + 1
                Next
            End If
            If StaffCheckBox.Checked = True Then
                For Each item As DataRow In StaffNumbers.Rows
                    Dim TempRow = SendSmsTable.Rows.IndexOf(SendSmsTable.Select(String.Format("MobileNo = {0}", item("MobileNo").ToString())).FirstOrDefault)
                    If TempRow < 0 Then
                        SendSmsTable.Rows.Add(item("MobileNo").ToString)
                    End If
                    SendCount = SendCount + 1
                Next
            End If
            If CustomListCheckBox.Checked = True Then
                ' Custom lines are validated here because the textbox accepts anything pasted. The
                ' value is quoted with single quotes doubled so it is read as text in the Select
                ' filter.
                For Each item As String In CustomListTextBox.Lines
                    If Not AppUtilities.IsValidMobileNumber(item) Then Continue For
                    Dim TempRow = SendSmsTable.Rows.IndexOf(SendSmsTable.Select(String.Format("MobileNo = '{0}'", item.Replace("'", "''"))).FirstOrDefault)
                    If TempRow < 0 Then
                        SendSmsTable.Rows.Add(item.ToString)
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Unable to prepare mobile number list!!" & Environment.NewLine & ex.Message, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End Try
        SendCount = 0
        If SendSmsTable.Rows.Count <= 0 Then
            MessageBox.Show("Mobile Number(s) Not Available!!" & Environment.NewLine & "Please select or enter valid mobile number list", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' The count shown is the number of distinct numbers about to be sent. Answering No returns
        ' before the internet check and before any send.
        Dim Confirmation As Integer = MessageBox.Show("Are you sure to send " & SendSmsTable.Rows.Count.ToString & " SMS'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Confirmation = DialogResult.No Then Return
        ActiveEncodedMessage = Trim(MessageTextBox.Text)
        ' Only the ampersand is rewritten, so "A&B" becomes "A%26B". Every other character passes
        ' to the gateway as typed, after trimming.
        ActiveEncodedMessage = ActiveEncodedMessage.Replace("&", "%26")
        If AppUtilities.IsInternetAvailable() = False Then
            MessageBox.Show("Internet Connection Not Available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Busy is checked again because the user may have taken time over the confirmation dialog.
        ' The progress panel fills the form and the timer starts showing "0 / n" before the worker
        ' runs.
        If SendWorker.IsBusy <> True Then
            SendCountLabel.Text = "0 / " & SendSmsTable.Rows.Count.ToString
            SendProgressPanel.Dock = DockStyle.Fill
            SendProgressPanel.Visible = True
            SendStatusTimer.Enabled = True
            SendWorker.RunWorkerAsync()
        Else
            MessageBox.Show("SMS Server Busy!! Please Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Sends on the calling thread with the same parallel loop as SendWorker. The form does not
    ''' repaint until every send returns, then shows the success count and hides the panel.
    ''' </summary>
    Private Sub SendCustomSMS()
        SendCountLabel.Text = "0 / " & SendSmsTable.Rows.Count.ToString
        SendProgressPanel.Dock = DockStyle.Fill
        SendProgressPanel.Visible = True
        SendStatusTimer.Enabled = True
        SendCount = 0
        Parallel.ForEach(SendSmsTable.AsEnumerable(), Sub(dataRow)
                                                          If SmsService.SendSmsViaGateway(CStr(dataRow.Item("MobileNo")), ActiveEncodedMessage, DLT_Template_ID) = True Then Interlocked.Increment(SendCount)
                                                      End Sub)
        MessageBox.Show(SendCount.ToString & " SMS Sent Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        SendStatusTimer.Enabled = False
        SendProgressPanel.Visible = False
    End Sub
    ''' <summary>
    ''' Sends to every row concurrently. Each successful gateway call increments the shared
    ''' SendCount atomically, and SendStatusTimer reads it for progress.
    ''' </summary>
    Private Sub BackgroundWorkerSend_DoWork(sender As Object, e As DoWorkEventArgs) Handles SendWorker.DoWork
        SendCount = 0
        Parallel.ForEach(SendSmsTable.AsEnumerable(), Sub(dataRow, loopState)
                                                          ' Cancellation is checked once per row before its
                                                          ' send. Stop prevents new iterations, but sends
                                                          ' already running still finish and may still add to
                                                          ' SendCount.
                                                          If SendWorker.CancellationPending Then
                                                              loopState.Stop()
                                                              Return
                                                          End If
                                                          If SmsService.SendSmsViaGateway(CStr(dataRow.Item("MobileNo")), ActiveEncodedMessage, DLT_Template_ID) = True Then Interlocked.Increment(SendCount)
                                                      End Sub)
        ' Marking the result cancelled makes the completion handler report the count as sent
        ' before cancelling.
        If SendWorker.CancellationPending Then e.Cancel = True
    End Sub
    Private Sub BackgroundWorkerSend_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SendWorker.RunWorkerCompleted
        ' If the user closed during sending, the close is finished here without a result message.
        ' The worker is no longer busy, so FormClosing lets it through.
        If IsFormClosing Then
            SendStatusTimer.Enabled = False
            Me.Close()
            Return
        End If
        If e.Cancelled Then
            MessageBox.Show(SendCount.ToString & " SMS Sent Before Cancel!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(SendCount.ToString & " SMS Sent Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        SendStatusTimer.Enabled = False
        SendProgressPanel.Visible = False
        SendButton.Enabled = True
    End Sub
    ''' <summary>
    ''' Hides the progress panel immediately. The worker keeps going until its rows in progress
    ''' return, and only then does the completion handler report how many were sent.
    ''' </summary>
    Private Sub btncancel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CancelLink.LinkClicked
        Dim Confirmation As Integer = MessageBox.Show("Are you sure to cancel this process?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Confirmation = DialogResult.No Then
            Exit Sub
        End If
        SendWorker.CancelAsync()
        SendProgressPanel.Visible = False
    End Sub
    ''' <summary>
    ''' Shows successes so far against the total. Failed sends are not counted, so the first figure
    ''' can end below the second.
    ''' </summary>
    Private Sub TimerStatus_Tick(sender As Object, e As EventArgs) Handles SendStatusTimer.Tick
        SendCountLabel.Text = SendCount.ToString & " / " & SendSmsTable.Rows.Count.ToString
    End Sub
    ''' <summary>
    ''' While a worker runs, the close is cancelled and the form disabled to block further input.
    ''' The worker is asked to cancel, and IsFormClosing makes its completion handler call Close
    ''' again once it has stopped.
    ''' </summary>
    Private Sub Frmsendcustomsms_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If SendWorker.IsBusy = True Then
            IsFormClosing = True
            If SendWorker.IsBusy = True Then
                SendWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
        If LoadWorker.IsBusy = True Then
            IsFormClosing = True
            If LoadWorker.IsBusy = True Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Escape goes through the same FormClosing path, so it cannot close the form mid-send. It only
    ''' starts the deferred close.
    ''' </summary>
    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
