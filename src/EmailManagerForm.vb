' Runs a three-panel email manager: SMTP gateway settings, stored message templates per type, and
' a list of sent emails, switched through the navigation menu. Reads go through the shared field
' connection cn, which each read method opens and closes itself. Each save first probes the table
' with cn to choose UPDATE or INSERT, closes cn, then writes on a separate connection inside a
' transaction. The sent-email list is filled on a BackgroundWorker that reads its date bounds from
' fields set on the UI thread and returns its rows in another field.
Imports System.Data.SqlServerCe

Public Class EmailManagerForm

    ''' <summary>
    ''' Connection string shared by cn, the save methods and the background worker, so each of them
    ''' can open its own connection to the same database.
    ''' </summary>
    Dim DbPath As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by the read methods and the save probes, each of which opens it and closes it again
    ''' before returning, so only one of them can use it at a time.
    ''' </summary>
    Dim cn As New SqlCeConnection(DbPath)
    ''' <summary>
    ''' The gateway combo is set to index 0 before ShowTheme loads the stored setup; if the change
    ''' handler fired after loading, case 0 would blank the SMTP and port boxes just filled.
    ''' </summary>
    Private Sub EmailManagerForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        NavigationMenu.Renderer = New ToolStripProfessionalRenderer(New CustomColorTable())
        GatewayComboBox.SelectedIndex = 0
        ShowTheme()
    End Sub

    ''' <summary>
    ''' Same panel switch as clicking the Gateway item, except SentEmailMenuItem keeps its designer
    ''' colors, since nothing else has restyled it yet at load time.
    ''' </summary>
    Private Sub ShowTheme()
        GatewayMenuItem.BackColor = Color.WhiteSmoke
        GatewayMenuItem.ForeColor = Color.Black
        TemplatesPanel.Visible = False
        SentEmailPanel.Visible = False
        GatewayPanel.Dock = DockStyle.Fill
        GatewayPanel.Visible = True

        TemplatesMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        TemplatesMenuItem.ForeColor = Color.White
        ShowEmailSetup()
    End Sub

    ''' <summary>
    ''' The selected item takes the WhiteSmoke/Black style and the others the shared FromArgb(8, 53,
    ''' 81)/White style. The setup is then reloaded from the database, so unsaved edits on the
    ''' gateway panel are replaced.
    ''' </summary>
    Private Sub gatewayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GatewayMenuItem.Click
        GatewayMenuItem.BackColor = Color.WhiteSmoke
        GatewayMenuItem.ForeColor = Color.Black
        TemplatesPanel.Visible = False
        SentEmailPanel.Visible = False
        GatewayPanel.Dock = DockStyle.Fill
        GatewayPanel.Visible = True

        TemplatesMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        TemplatesMenuItem.ForeColor = Color.White
        SentEmailMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SentEmailMenuItem.ForeColor = Color.White

        ShowEmailSetup()
    End Sub

    ''' <summary>
    ''' Resetting the template combo to index 0 goes through its change handler, which clears the
    ''' template text. That happens only when the index actually changes.
    ''' </summary>
    Private Sub TemplatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TemplatesMenuItem.Click
        TemplatesMenuItem.BackColor = Color.WhiteSmoke
        TemplatesMenuItem.ForeColor = Color.Black
        GatewayPanel.Visible = False
        SentEmailPanel.Visible = False
        TemplatesPanel.Dock = DockStyle.Fill
        TemplatesPanel.Visible = True

        GatewayMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        GatewayMenuItem.ForeColor = Color.White
        SentEmailMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        SentEmailMenuItem.ForeColor = Color.White
        TemplateTypeComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' ShowSentEmail resets the date pickers to the current month and starts a fresh query each
    ''' time this panel is opened.
    ''' </summary>
    Private Sub SentEmailMenuItem_Click(sender As Object, e As EventArgs) Handles SentEmailMenuItem.Click
        SentEmailMenuItem.BackColor = Color.WhiteSmoke
        SentEmailMenuItem.ForeColor = Color.Black
        GatewayPanel.Visible = False
        TemplatesPanel.Visible = False
        SentEmailPanel.Dock = DockStyle.Fill
        SentEmailPanel.Visible = True

        GatewayMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        GatewayMenuItem.ForeColor = Color.White
        TemplatesMenuItem.BackColor = Color.FromArgb(8, 53, 81)
        TemplatesMenuItem.ForeColor = Color.White

        ShowSentEmail()
    End Sub

    ''' <summary>
    ''' Only the first EmailSetup row is read; if the table is empty or a column is NULL, the
    ''' matching box keeps whatever text it already had.
    ''' </summary>
    Private Sub ShowEmailSetup()
        cn.Open()
        Dim fetch As String = "Select EmailAddress, SMTPOut, UserName, Password, Port, Active, SSL from EmailSetup"
        Dim cmd As New SqlCeCommand(fetch, cn)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        If dr.Read Then
            If (dr("SMTPOut") IsNot DBNull.Value) Then
                SmtpTextBox.Text = dr("SMTPOut").ToString
            End If

            ' The gateway handler is detached while the combo is set from the stored host;
            ' otherwise its presets would overwrite the stored SMTP, port and SSL values. Example:
            ' "smtp.gmail.com" selects 1, "smtp.mail.yahoo.com" selects 2, and any other host
            ' selects 3.
            RemoveHandler GatewayComboBox.SelectedIndexChanged, AddressOf cmbgateway_SelectedIndexChanged
            If SmtpTextBox.Text.Contains("gmail") Then
                GatewayComboBox.SelectedIndex = 1
            End If
            If SmtpTextBox.Text.Contains("yahoo") Then
                GatewayComboBox.SelectedIndex = 2
            End If
            ' A host containing both words ends on index 2, because this third test fails and the
            ' yahoo test ran last.
            If Not SmtpTextBox.Text.Contains("yahoo") And Not SmtpTextBox.Text.Contains("gmail") Then
                GatewayComboBox.SelectedIndex = 3
            End If
            AddHandler GatewayComboBox.SelectedIndexChanged, AddressOf cmbgateway_SelectedIndexChanged

            If (dr("EmailAddress") IsNot DBNull.Value) Then
                EmailTextBox.Text = dr("EmailAddress").ToString
            End If

            If (dr("UserName") IsNot DBNull.Value) Then
                UsernameTextBox.Text = dr("UserName").ToString
            End If

            If (dr("Password") IsNot DBNull.Value) Then
                PasswordTextBox.Text = dr("Password").ToString
            End If

            If (dr("Port") IsNot DBNull.Value) Then
                PortTextBox.Text = dr("Port").ToString
            End If

            ' A NULL Active or SSL value leaves the checkbox unchecked, the same as a stored
            ' False.
            If (dr("Active") IsNot DBNull.Value) Then
                If CBool(dr("Active")) Then
                    ActiveCheckBox.Checked = True
                Else
                    ActiveCheckBox.Checked = False
                End If
            Else
                ActiveCheckBox.Checked = False
            End If

            If (dr("SSL") IsNot DBNull.Value) Then
                If CBool(dr("SSL")) Then
                    SslCheckBox.Checked = True
                Else
                    SslCheckBox.Checked = False
                End If
            Else
                SslCheckBox.Checked = False
            End If
        End If
        dr.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Setting Handled discards the keystroke. Only characters for which Char.IsNumber is true and
    ''' control keys such as Backspace reach the port box.
    ''' </summary>
    Private Sub txtsmptpport_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PortTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the gateway settings as a single row. The steps are rights check, required-field
    ''' check, confirmation, probe for an existing row, then a transactional write.
    ''' </summary>
    Private Sub btnloginsave_Click(sender As Object, e As EventArgs) Handles SaveGatewayButton.Click
        ' When IsRestrictedMode is False, the user sees the access-denied message and nothing is
        ' validated or saved.
        If UserRights.IsRestrictedMode = False Then

            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The five fields are checked after trimming, and each one's error icon is set on its own,
        ' so every empty field is flagged at once rather than only the first.
        If Trim(EmailTextBox.Text) = "" OrElse Trim(UsernameTextBox.Text) = "" OrElse Trim(PasswordTextBox.Text) = "" OrElse Trim(SmtpTextBox.Text) = "" OrElse Trim(PortTextBox.Text) = "" Then
            If Trim(EmailTextBox.Text) = "" Then
                EmailErrorIcon.Visible = True
            Else
                EmailErrorIcon.Visible = False
            End If
            If Trim(UsernameTextBox.Text) = "" Then
                UsernameErrorIcon.Visible = True
            Else
                UsernameErrorIcon.Visible = False
            End If
            If Trim(PasswordTextBox.Text) = "" Then
                PasswordErrorIcon.Visible = True
            Else
                PasswordErrorIcon.Visible = False
            End If
            If Trim(SmtpTextBox.Text) = "" Then
                SmtpErrorIcon.Visible = True
            Else
                SmtpErrorIcon.Visible = False
            End If
            If Trim(PortTextBox.Text) = "" Then
                PortErrorIcon.Visible = True
            Else
                PortErrorIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            EmailErrorIcon.Visible = False
            UsernameErrorIcon.Visible = False
            PasswordErrorIcon.Visible = False
            SmtpErrorIcon.Visible = False
            PortErrorIcon.Visible = False
        End If


        Dim confirmationsave As DialogResult = MessageBox.Show("Are you sure to save email setup?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If confirmationsave = DialogResult.No Then
            Exit Sub
        End If

        ' The address is trimmed and lowercased, and the other values are only trimmed; the port
        ' is kept as text and sent to the database as a string parameter.
        Dim emailadd As String = Trim(EmailTextBox.Text).ToLower()
        Dim username As String = Trim(UsernameTextBox.Text)
        Dim password As String = Trim(PasswordTextBox.Text)
        Dim smtpout As String = Trim(SmtpTextBox.Text)
        Dim port As String = Trim(PortTextBox.Text)
        Dim ssl As Boolean = False
        Dim activ As Boolean = False

        If ActiveCheckBox.Checked = True Then
            activ = True
        Else
            activ = False
        End If

        If SslCheckBox.Checked = True Then
            ssl = True
        Else
            ssl = False
        End If

        ' The probe only checks whether any row exists. If one does, the UPDATE below has no WHERE
        ' clause and rewrites every row in EmailSetup; if none does, one row is inserted.
        Dim sql As String = String.Empty
        cn.Open()
        Dim fetch As String = "select Port from EmailSetup"
        Dim cmd As New SqlCeCommand(fetch, cn)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        If dr.Read Then
            ' The UPDATE reuses the @CreatedBy and @CreatedOn parameters for its UpdatedBy and
            ' UpdatedOn columns, so both statement forms bind the same parameter set.
            sql += "Update EmailSetup set EmailAddress = @EmailAddress, SMTPOut = @SMTPOut, Port = @Port, " &
                "UserName = @UserName, Password = @Password, SSL = @SSL, Active = @Active, Sync=@Sync, " &
                "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn"
        Else
            sql += "INSERT INTO EmailSetup (EmailAddress, SMTPOut, Port, UserName, Password, SSL, Active, Sync, CreatedBy, CreatedOn) "
            sql += "VALUES (@EmailAddress, @SMTPOut, @Port, @UserName, @Password, @SSL, @Active, @Sync, @CreatedBy, @CreatedOn)"
        End If
        dr.Close()
        ' The probe connection is closed before the write connection opens, so only the
        ' transaction below touches the table during the save.
        cn.Close()

        ' Using disposes the connection and command even when Exit Sub leaves from inside the Try.
        Using objconn As New SqlCeConnection(DbPath)
            objconn.Open()
            Dim objtrans As SqlCeTransaction = objconn.BeginTransaction()
            Using objcmd As New SqlCeCommand
                objcmd.Transaction = objtrans
                objcmd.Connection = objconn
                objcmd.CommandType = CommandType.Text
                objcmd.CommandText = sql
                With objcmd
                    .Parameters.AddWithValue("@EmailAddress", emailadd)
                    .Parameters.AddWithValue("@SMTPOut", smtpout)
                    .Parameters.AddWithValue("@Port", port)
                    .Parameters.AddWithValue("@UserName", username)
                    .Parameters.AddWithValue("@Password", password)
                    .Parameters.AddWithValue("@Active", activ)
                    .Parameters.AddWithValue("@SSL", ssl)
                    ' Sync is set to True on every save, whether the row is inserted or updated.
                    .Parameters.AddWithValue("@Sync", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    objcmd.ExecuteNonQuery()
                    ' CommitMode.Immediate flushes the change to the database file before the call
                    ' returns, so the dashboard reload below reads the saved values.
                    objtrans.Commit(CommitMode.Immediate)
                    objconn.Close()
                    ' The dashboard refreshes its own copy of the email setup only after a
                    ' successful commit.
                    DashboardForm.LoadEmailSetup()

                    MessageBox.Show("Email Setup Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent("Email Setup Saved Successfully", "User", "Email Setup Save")
                    Exit Sub
                Catch ex As Exception
                    ' If the rollback itself throws, that error is logged and the method exits,
                    ' and the original exception is not logged.
                    Try
                        objtrans.Rollback()
                    Catch exrb As Exception
                        DatabaseLogging.LogEvent(exrb.ToString.Substring(0, 250), "Error", "Email Setup RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    objconn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Email Setup Save")
                    Exit Sub
                End Try
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' The text box is cleared first, so the placeholder at index 0, or a type with no stored
    ''' template, leaves an empty editor.
    ''' </summary>
    Private Sub cmbtemplatetype_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TemplateTypeComboBox.SelectedIndexChanged
        MessageTemplateTextBox.Text = ""

        If TemplateTypeComboBox.SelectedIndex > 0 Then
            ShowEmailTemplate(TemplateTypeComboBox.SelectedItem.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Loads the first non-deleted template of the given type. AutoSendCheckBox keeps its previous
    ''' state when no row is found or AutoSend is NULL.
    ''' </summary>
    Private Sub ShowEmailTemplate(ByVal emailtemptype As String)
        cn.Open()
        Dim fetch As String = "Select MsgFormat, AutoSend from EmailTemplates where Type = @Type and Deleted = 0"
        Dim cmd As New SqlCeCommand(fetch, cn)
        cmd.Parameters.AddWithValue("Type", emailtemptype)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        If dr.Read Then
            If (dr("MsgFormat") IsNot DBNull.Value) Then
                MessageTemplateTextBox.Text = dr("MsgFormat").ToString
            End If

            If (dr("AutoSend") IsNot DBNull.Value) Then
                If CBool(dr("AutoSend")) Then
                    AutoSendCheckBox.Checked = True
                Else
                    AutoSendCheckBox.Checked = False
                End If
            End If
        End If
        dr.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Shows the characters left out of 750 and a preview with the placeholders filled in. Example:
    ''' a 20-character text shows "730", and "Dear {name}, {docno}" previews as "Dear John Doe,
    ''' INV-001".
    ''' </summary>
    Private Sub txtmsgtemplate_TextChanged(sender As Object, e As EventArgs) Handles MessageTemplateTextBox.TextChanged
        CountLabel.Text = CStr(750 - MessageTemplateTextBox.Text.Length)
        SampleLabel.Text = MessageTemplateTextBox.Text.Replace("{name}", "John Doe")
        SampleLabel.Text = SampleLabel.Text.Replace("{docno}", "INV-001")
    End Sub

    ''' <summary>
    ''' Saves the template text and AutoSend flag for the selected type, following the same rights,
    ''' validation, confirmation, probe and transaction sequence as the gateway save.
    ''' </summary>
    Private Sub btnsavetemplates_Click(sender As Object, e As EventArgs) Handles SaveTemplatesButton.Click


        If UserRights.IsRestrictedMode = False Then

            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Index 0 is treated as "no type chosen"; it and an empty trimmed template each set their
        ' own error icon.
        If TemplateTypeComboBox.SelectedIndex = 0 OrElse Trim(MessageTemplateTextBox.Text) = "" Then
            If TemplateTypeComboBox.SelectedIndex = 0 Then
                ErrorTypeIcon.Visible = True
            Else
                ErrorTypeIcon.Visible = False
            End If
            If Trim(MessageTemplateTextBox.Text) = "" Then
                ErrorTemplatesIcon.Visible = True
            Else
                ErrorTemplatesIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ErrorTypeIcon.Visible = False
            ErrorTemplatesIcon.Visible = False
        End If

        Dim templatetype As String = TemplateTypeComboBox.SelectedItem.ToString
        Dim msgformat As String = Trim(MessageTemplateTextBox.Text)
        Dim confirmationsave As DialogResult = MessageBox.Show(String.Format("Are you sure to save '{0}' email template?", templatetype), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If confirmationsave = DialogResult.No Then
            Exit Sub
        End If

        Dim sql As String = String.Empty
        cn.Open()
        ' This probe ignores the Deleted column, so an existing row of this Type is updated in
        ' place whether it is marked deleted or not. The UPDATE does not change Deleted.
        Dim fetch As String = "Select MsgFormat from EmailTemplates where Type = @Type"
        Dim cmd As New SqlCeCommand(fetch, cn)
        cmd.Parameters.AddWithValue("Type", templatetype)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        If dr.Read Then
            sql += "Update EmailTemplates set MsgFormat = @MsgFormat, AutoSend = @AutoSend, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Type = @Type"
        Else
            sql += "INSERT INTO EmailTemplates (Type, MsgFormat, AutoSend, CreatedBy, CreatedOn) "
            sql += "VALUES (@Type, @MsgFormat, @AutoSend, @CreatedBy, @CreatedOn)"
        End If
        dr.Close()
        cn.Close()
        Using objconn As New SqlCeConnection(DbPath)
            objconn.Open()
            Dim objtrans As SqlCeTransaction = objconn.BeginTransaction()
            Using objcmd As New SqlCeCommand
                objcmd.Transaction = objtrans
                objcmd.Connection = objconn
                objcmd.CommandType = CommandType.Text
                objcmd.CommandText = sql
                With objcmd
                    .Parameters.AddWithValue("@Type", templatetype)
                    .Parameters.AddWithValue("@MsgFormat", msgformat)
                    .Parameters.AddWithValue("@AutoSend", AutoSendCheckBox.Checked)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    objcmd.ExecuteNonQuery()
                    ' As in the gateway save, the commit is flushed immediately; on failure the
                    ' rollback path logs either the rollback error or the original error, but not
                    ' both.
                    objtrans.Commit(CommitMode.Immediate)
                    objconn.Close()
                    MessageBox.Show(String.Format("'{0}' Email Template Saved Successfully", templatetype), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("'{0}' email template saved successfully", templatetype), "User", "Email Template Save")
                    Exit Sub
                Catch ex As Exception
                    Try
                        objtrans.Rollback()
                    Catch exrb As Exception
                        DatabaseLogging.LogEvent(exrb.ToString.Substring(0, 250), "Error", "Email Template RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    objconn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Email Template Save")
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Escape gives focus back to the dashboard before closing. Form-level KeyDown sees keys typed
    ''' in child controls only when the form's KeyPreview is enabled.
    ''' </summary>
    Private Sub frmEmailMamanger_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Presets for the gateway choices. Indexes 1 and 2 fill a host, port 587 and SSL on. Indexes 0
    ''' and 3 blank the host and port but leave the SSL checkbox as it was.
    ''' </summary>
    Private Sub cmbgateway_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GatewayComboBox.SelectedIndexChanged
        Select Case GatewayComboBox.SelectedIndex
            Case 0
                SmtpTextBox.Text = ""
                PortTextBox.Text = ""
            Case 1
                SmtpTextBox.Text = "smtp.gmail.com"
                PortTextBox.Text = "587"
                SslCheckBox.Checked = True
            Case 2
                SmtpTextBox.Text = "smtp.mail.yahoo.com"
                PortTextBox.Text = "587"
                SslCheckBox.Checked = True
            Case 3
                SmtpTextBox.Text = ""
                PortTextBox.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' The picker values are copied into fields because DoWork runs off the UI thread and reads
    ''' those fields instead of the controls. If the worker is still busy, the pickers have already
    ''' been reset to this month but no new query runs.
    ''' </summary>
    Private Sub ShowSentEmail()
        SentFromPicker.Value = AppUtilities.GetFirstDayOfMonth(Now)
        SentToPicker.Value = AppUtilities.GetLastDayOfMonth(Now)

        dtpsentfromfromdate = SentFromPicker.Value
        dtpsentfromtodate = SentToPicker.Value
        If Not SentEmailWorker.IsBusy Then
            SentEmailWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Written on the UI thread just before RunWorkerAsync and read in DoWork; the worker's result
    ''' table is read back in RunWorkerCompleted.
    ''' </summary>
    Private dtpsentfromfromdate As DateTime
    Private dtpsentfromtodate As DateTime
    Private dtbemailfetch As DataTable
    ''' <summary>
    ''' The local cn shadows the form's shared connection, so the worker uses its own connection and
    ''' never touches the one the UI-thread read methods open and close.
    ''' </summary>
    Private Sub BackgroundWorkerSentEmail_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SentEmailWorker.DoWork
        Using cn As New SqlCeConnection(DbPath)
            ' Rows come back newest-inserted first because they are ordered by Id descending, not
            ' by SendOn.
            Using cmd As New SqlCeCommand("SELECT SendTo, SendOn, Content, Status from CommunicationHistory where Type = 'EMAIL' and SendOn >= @From and SendOn <= @To Order By Id Desc", cn)
                With cmd
                    ' .Date drops the time of day from both picker values, so each bound is
                    ' midnight of the chosen day.
                    .Parameters.AddWithValue("@From", dtpsentfromfromdate.Date)
                    .Parameters.AddWithValue("@To", dtpsentfromtodate.Date)
                End With
                Using ad As New SqlCeDataAdapter(cmd)
                    dtbemailfetch = New DataTable()
                    ad.Fill(dtbemailfetch)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. An empty result hides the grid and shows the no-records
    ''' image instead.
    ''' </summary>
    Private Sub BackgroundWorkerCommHis_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SentEmailWorker.RunWorkerCompleted
        If dtbemailfetch.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            CommunicationHistoryGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            CommunicationHistoryGrid.Visible = True
        End If
        ' The row height is set before DataSource is assigned, so rows created by the binding use
        ' it. ClearSelection stops the first row from appearing selected.
        CommunicationHistoryGrid.RowTemplate.Height = 35
        CommunicationHistoryGrid.DataSource = dtbemailfetch
        CommunicationHistoryGrid.ClearSelection()

    End Sub

    ''' <summary>
    ''' Writes the 1-based display position into the first cell of each painted row, so the
    ''' numbering follows the grid's current row order. The value is written only when it differs,
    ''' so once the number is in place later repaints do not write it again.
    ''' </summary>
    Private Sub DataGridViewCommHis_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles CommunicationHistoryGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(CommunicationHistoryGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(CommunicationHistoryGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then CommunicationHistoryGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Unlike ShowSentEmail, this keeps the user's chosen dates and only copies them into the
    ''' worker's fields before starting the query.
    ''' </summary>
    Private Sub btnsentsearch_Click(sender As Object, e As EventArgs) Handles SentSearchButton.Click
        dtpsentfromfromdate = SentFromPicker.Value
        dtpsentfromtodate = SentToPicker.Value
        If Not SentEmailWorker.IsBusy Then
            SentEmailWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
End Class
