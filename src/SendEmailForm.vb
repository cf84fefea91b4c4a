' Composes and sends one HTML email over SMTP, using account settings read from the EmailSetup
' table into the Access_* fields. On load the settings are read and the form closes if sending is
' not active. The caller then uses ShowForRecipient to store the module, entity id and attachment,
' to look up the recipient for clients and employees, and to fill the subject and message
' template. The send button validates the fields, builds the message and SMTP client from the
' shared fields, logs the outcome and, for clients, writes the used address back. Both query
' methods share con, opening and closing it within a single call.
Imports System.Data.SqlServerCe
Imports System.Net
Imports System.Net.Mail

Public Class SendEmailForm

    ''' <summary>
    ''' Read once per form instance when the fields initialise. The single connection is opened by
    ''' each query method and must be closed again before the next query, because opening an already
    ''' open connection throws.
    ''' </summary>
    Dim constr As String = BillingData.GetConnectionString()
    Dim con As New SqlCeConnection(constr)
    ''' <summary>
    ''' Set only when ShowForRecipient gets both a path and a name. The path and name are joined
    ''' with a backslash both to open the file and to attach it, so the path is expected without a
    ''' trailing separator.
    ''' </summary>
    Dim attach_path As String = String.Empty
    Dim attach_name As String = String.Empty
    ''' <summary>
    ''' Despite its name, this holds the recipient's display name (FullName or EmpName), not an
    ''' address. It feeds {name} substitution and the window title.
    ''' </summary>
    Dim em_address As String = String.Empty
    ''' <summary>
    ''' Kept from ShowForRecipient so the send handler can log the communication and, for CLIENT,
    ''' update the client record.
    ''' </summary>
    Dim module_name As String = String.Empty
    Dim entry_id As String = String.Empty
    ''' <summary>
    ''' Filled by get_email_info. If EmailSetup has no row, these keep their empty or False
    ''' defaults. The port stays a string until it is converted at send time.
    ''' </summary>
    Dim Access_MailFrom As String = String.Empty
    Dim Access_SmtpServer As String = String.Empty
    Dim Access_smtpPort As String = String.Empty
    Dim Access_MailLogin As String = String.Empty
    Dim Access_MailPassword As String = String.Empty
    Dim Access_Active As Boolean = False
    Dim Access_use_default_ssl As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Settings must be read before the active check. A missing row or a null Active column both
    ''' leave Access_Active False, so the form closes and the warning follows.
    ''' </summary>
    Private Sub frmsendemail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        get_email_info()

        If Access_Active = False Then
            Me.Close()
            MessageBox.Show("Email Not Active!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Only the first row of EmailSetup is used. A null text column leaves its field unchanged. A
    ''' null Active or SSL column counts as False, and otherwise CBool converts the stored value.
    ''' </summary>
    Private Sub get_email_info()
        con.Open()
        Dim upd As String = "select EmailAddress, SMTPOut, Port, UserName, Password, Active, SSL from EmailSetup"
        Dim cmd As New SqlCeCommand(upd, con)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            If dr.Item("EmailAddress") IsNot DBNull.Value Then
                Access_MailFrom = dr.Item("EmailAddress").ToString
            End If
            If dr.Item("SMTPOut") IsNot DBNull.Value Then
                Access_SmtpServer = dr.Item("SMTPOut").ToString
            End If
            If dr.Item("Port") IsNot DBNull.Value Then
                Access_smtpPort = dr.Item("Port").ToString
            End If
            If dr.Item("UserName") IsNot DBNull.Value Then
                Access_MailLogin = dr.Item("UserName").ToString
            End If
            If dr.Item("Password") IsNot DBNull.Value Then
                Access_MailPassword = dr.Item("Password").ToString
            End If
            If dr.Item("Active") IsNot DBNull.Value Then
                If CBool(dr.Item("Active")) Then
                    Access_Active = True
                Else
                    Access_Active = False
                End If
            Else
                Access_Active = False
            End If
            If dr.Item("SSL") IsNot DBNull.Value Then
                If CBool(dr.Item("SSL")) Then
                    Access_use_default_ssl = True
                Else
                    Access_use_default_ssl = False
                End If
            Else
                Access_use_default_ssl = False
            End If
        End If
        dr.Close()
        con.Close()
    End Sub
    ''' <summary>
    ''' Resets the recipient state before each use, because the form's fields persist between calls.
    ''' When either the file name or the path is empty, the link is hidden and the attachment fields
    ''' keep whatever they already held.
    ''' </summary>
    Public Sub ShowForRecipient(ByVal custid As String, ByVal modul As String, ByVal FilePath As String, FileName As String,
                                ByVal Emarial_In_Message As String, ByVal Emarial_In_Subject As String, ByVal DocNum As String)

        em_address = String.Empty
        SendToTextBox.Text = ""
        module_name = modul
        entry_id = custid
        If FileName <> String.Empty And FilePath <> String.Empty Then
            AttachmentLink.Text = FileName
            attach_path = FilePath
            attach_name = FileName
        Else
            AttachmentLink.Visible = False
        End If

        ' The lookup runs only when both the id and the module are given. load_details also
        ' ignores modules other than CLIENT and EMPLOYEE, so em_address stays empty for those.
        If custid <> "" And modul <> "" Then
            load_details(custid, modul)
        End If
        ' The subject and template are applied only when a message is passed; otherwise subject,
        ' message and CC are cleared. Example for CLIENT with FullName "A" and DocNum "INV5":
        ' "Dear {name}, re {docno}" becomes "Dear A, re INV5". For EMPLOYEE only {name} is
        ' replaced, so any {docno} remains in the text.
        If Emarial_In_Message <> "" Then
            SubjectTextBox.Text = Emarial_In_Subject
            MessageTextBox.Text = BillingData.GetEmailTemplateFormat(Emarial_In_Message)

            Select Case modul
                Case "CLIENT"
                    MessageTextBox.Text = MessageTextBox.Text.Replace("{name}", em_address)
                    MessageTextBox.Text = MessageTextBox.Text.Replace("{docno}", DocNum)
                    Me.Text = em_address & " - Send Email"
                Case "EMPLOYEE"
                    MessageTextBox.Text = MessageTextBox.Text.Replace("{name}", em_address)
                    Me.Text = em_address & " - Send Email"
                ' For other modules the To box is cleared, so the user must type the address.
                Case Else
                    Me.Text = "Send Email"
                    SendToTextBox.Text = ""
                    If em_address.ToUpper = "CASH" Then
                        MessageTextBox.Text = MessageTextBox.Text.Replace("{name}", "Sir/Madam")
                        MessageTextBox.Text = MessageTextBox.Text.Replace("{docno}", DocNum)
                    Else
                        MessageTextBox.Text = MessageTextBox.Text.Replace("{name}", em_address)
                        MessageTextBox.Text = MessageTextBox.Text.Replace("{docno}", DocNum)
                    End If
            End Select
        Else
            Me.Text = "Send Email"
            SubjectTextBox.Text = ""
            MessageTextBox.Text = ""
            CcTextBox.Text = ""
        End If

        SendToTextBox.Focus()
    End Sub
    ''' <summary>
    ''' Looks up the display name and email for the entity, with the id passed as a parameter rather
    ''' than concatenated. If no row matches, both the name and the To box are cleared. The Finally
    ''' block closes the shared connection even when the query or reader throws.
    ''' </summary>
    Private Sub load_details(ByVal entity_id As String, module_name As String)
        If module_name <> "CLIENT" AndAlso module_name <> "EMPLOYEE" Then Exit Sub
        con.Open()
        Try
            Using cmd As New SqlCeCommand
                With cmd
                    .Connection = con
                    .CommandType = CommandType.Text
                    If module_name = "CLIENT" Then
                        .CommandText = "Select ClientId, FullName, EmailId from ClientRegister where ClientId = @id"
                    End If
                    If module_name = "EMPLOYEE" Then
                        .CommandText = "Select EMailId, EmpName from EmployeeRegister where EmpId = @id"
                    End If
                    .Parameters.AddWithValue("@id", entity_id)
                End With
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        If module_name = "CLIENT" Then
                            If dr.Item("FullName") IsNot DBNull.Value Then
                                em_address = dr.Item("FullName").ToString
                            Else
                                em_address = String.Empty
                            End If
                            If dr.Item("EmailId") IsNot DBNull.Value Then
                                SendToTextBox.Text = dr.Item("EmailId").ToString
                            Else
                                SendToTextBox.Text = ""
                            End If
                        End If
                        If module_name = "EMPLOYEE" Then
                            If dr.Item("EmailId") IsNot DBNull.Value Then
                                SendToTextBox.Text = dr.Item("EmailId").ToString
                            Else
                                SendToTextBox.Text = ""
                            End If
                            If dr.Item("EmpName") IsNot DBNull.Value Then
                                em_address = dr.Item("EmpName").ToString
                            Else
                                em_address = String.Empty
                            End If
                        End If
                    Else
                        em_address = String.Empty
                        SendToTextBox.Text = ""
                    End If
                End Using
            End Using
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Opens the attachment with the program Windows associates with its file type.
    ''' </summary>
    Private Sub linkAttachment_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AttachmentLink.LinkClicked
        Process.Start(attach_path & "\" & attach_name)
    End Sub
    Private Sub frmsendemail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Closes the form on Escape and marks the key handled.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Runs the steps in order: permission check, required fields, confirmation, address format,
    ''' network check, send, then logging. Each early exit leaves the form open with the user's
    ''' input intact.
    ''' </summary>
    Private Sub btnsend_Click(sender As Object, e As EventArgs) Handles SendButton.Click
        If UserRights.IsAllowed("global_allow_email", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        CcErrorIcon.Visible = False
        SendToErrorIcon.Visible = False
        ' CC is optional and is not part of the required check. Each empty required field gets its
        ' own error icon before the single warning.
        If Trim(SendToTextBox.Text) = "" OrElse Trim(SubjectTextBox.Text) = "" OrElse Trim(MessageTextBox.Text) = "" Then
            If Trim(SendToTextBox.Text) = "" Then
                SendToErrorIcon.Visible = True
            Else
                SendToErrorIcon.Visible = False
            End If
            If Trim(SubjectTextBox.Text) = "" Then
                SubjectErrorIcon.Visible = True
            Else
                SubjectErrorIcon.Visible = False
            End If
            If Trim(MessageTextBox.Text) = "" Then
                MessageErrorIcon.Visible = True
            Else
                MessageErrorIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            SendToErrorIcon.Visible = False
            CcErrorIcon.Visible = False
            SubjectErrorIcon.Visible = False
            MessageErrorIcon.Visible = False
        End If

        If MessageBox.Show("Are you sure to send email?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' The MailAddress object is discarded; constructing it only tests the format, since a
            ' malformed address makes the constructor throw.
            Dim ReceiverAddress As New MailAddress(Trim(SendToTextBox.Text))
        Catch ex As Exception
            MessageBox.Show("Invalid Email Address Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            SendToErrorIcon.Visible = True
            Exit Sub
        End Try
        ' CC is validated only when filled in. MailAddress accepts one address, so a list of
        ' several CC addresses fails this check.
        If Trim(CcTextBox.Text) <> "" Then
            Try
                Dim CcReceipient As New MailAddress(Trim(CcTextBox.Text))
            Catch ex As Exception
                MessageBox.Show("Invalid CC Email Address Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                CcErrorIcon.Visible = True
                Exit Sub
            End Try
        End If
        Dim ReportEmail As String = Trim(SendToTextBox.Text)
        Dim CC As String = Trim(CcTextBox.Text)
        Dim Subject As String = Trim(SubjectTextBox.Text)
        Dim msg As String = Trim(MessageTextBox.Text)
        ' The body is sent as HTML, so typed line breaks are turned into <br/>. For example, "Hi"
        ' CRLF "Thanks" becomes "Hi<br/>Thanks". The logged text carries the same tags.
        msg = msg.Replace(vbCrLf, "<br/>")
        Me.Cursor = Cursors.WaitCursor
        ' Sending is attempted only when the availability check returns True. Otherwise the cursor
        ' is reset and the user is told to retry.
        Dim Access_Network_Status As Boolean = AppUtilities.IsInternetAvailable()
        If Access_Network_Status = True Then
            Try
                Using SendMsg As New System.Net.Mail.MailMessage(Access_MailFrom, ReportEmail)
                    If CC <> "" Then
                        SendMsg.CC.Add(CC)
                    End If
                    SendMsg.Subject = Subject
                    ' When the flag is on, a link footer is appended after three HTML line breaks.
                    If Defaults.UseBoldFont = True Then
                        SendMsg.Body = msg & "<br/><br/><br/><a href=" & AppInfo.ProductUrl & ">Created and sent using" & AppInfo.ProductName & "</a>"
                    Else
                        SendMsg.Body = msg
                    End If

                    SendMsg.IsBodyHtml = True
                    ' The file is read from disk at send time. A missing or locked file throws
                    ' inside the Try and is reported as a failed send.
                    If attach_name <> "" And attach_path <> "" Then
                        Dim data As New System.Net.Mail.Attachment(attach_path & "\" & attach_name)
                        SendMsg.Attachments.Add(data)
                    End If
                    ' Host and SSL come from the stored settings. Disposing the client at the end
                    ' of the Using block releases its connection.
                    Using smptObj As New System.Net.Mail.SmtpClient With
                               {
                                 .Host = Access_SmtpServer,
                                 .EnableSsl = Access_use_default_ssl
                                 }
                    Dim basicAut As New NetworkCredential(Access_MailLogin, Access_MailPassword)

                    ' The stored login is sent, not the Windows account.
                    smptObj.UseDefaultCredentials = False
                    smptObj.Credentials = basicAut
                    ' CInt throws on an empty or non-numeric stored port, for example when no Port
                    ' value was saved. The Catch below treats this as a failed send.
                    smptObj.Port = CInt(Access_smtpPort)

                    smptObj.Send(SendMsg)
                    End Using
                End Using
                Me.Cursor = Cursors.WaitCursor
                ' A success is logged only when both the module and the entity id are known. A
                ' failure is logged in the Catch whether or not they are set.
                If entry_id <> "" And module_name <> "" Then
                    DatabaseLogging.LogCommunication(module_name, entry_id, "EMAIL", ReportEmail, msg, "SUCCESS")
                End If

                MessageBox.Show(String.Format("Email Sent Successfully"), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' For clients, the address actually used is written back to the client record,
                ' with empty strings for the other values.
                If module_name = "CLIENT" Then
                    ClientRegisterStore.UpdateClientDetails(entry_id, String.Empty, ReportEmail, String.Empty)
                End If
                ' The form closes only after a successful send. On failure it stays open so the
                ' user can correct the details and retry.
                Me.Close()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                DatabaseLogging.LogCommunication(module_name, entry_id, "EMAIL", ReportEmail, msg, "FAILED")
                MessageBox.Show("Something Wrong Happened!! Try Again" + Environment.NewLine + Environment.NewLine + "Possible reasons :" + Environment.NewLine + "1. Internet connectivity issues." + Environment.NewLine + "2. Incorrect email account details." + Environment.NewLine + "3. Third party settings disabled in email account.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        Else
            Me.Cursor = Cursors.Default
            MessageBox.Show("Internet Connection Not Available!! Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub
End Class
