' Loads and saves the per-event SMS notification switches for the settings form, and switches
' between four tab panels. LoadNotificationSettings reads one CommConfig row per event into the
' checkboxes and template links while their CheckedChanged handlers are detached. Once the
' handlers are back, each toggle passes its own event key to SaveEventEnabled, which updates or
' inserts the matching row. The three template links open SmsTemplatesForm with the same event
' keys. Both database methods open and close the shared _connection themselves, so it must be
' closed whenever either one is called.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when SmsBackgroundWorker finishes and swaps the loading image for the balance label.
    ''' RunWorkerCompleted is raised on the thread that started the worker, so the labels can be set
    ''' directly when that thread is the UI thread. _totalAmount is formatted with two decimals and
    ''' Indian digit grouping, so 123456.5 shows as 1,23,456.50.
    ''' </summary>
    Private Sub BackgroundWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SmsBackgroundWorker.RunWorkerCompleted
        SmsBalanceLabel.Text = _totalAmount.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        SmsBalanceLabel.Visible = True
        SmsLoadingImage.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the fifteen checkboxes and three template links from CommConfig, one query per event.
    ''' The defaults are the same for every event. A missing row or a NULL Enabled means checked,
    ''' and a missing row or a NULL TemplateType means "Short Style". If several rows match an
    ''' event, only the first one read is used.
    ''' </summary>
    Private Sub LoadNotificationSettings()
        ' The toggle handlers are detached first because setting Checked below raises
        ' CheckedChanged. Without this, each assignment would call SaveEventEnabled and write the
        ' loaded value straight back, and that call's own Open on the already open _connection
        ' would throw.
        RemoveHandler SendInvoiceCheck.CheckedChanged, AddressOf OnInvoiceGeneratedToggled
        RemoveHandler SendInvoiceDueCheck.CheckedChanged, AddressOf OnInvoiceDueToggled
        RemoveHandler SendCustomerBalanceCheck.CheckedChanged, AddressOf OnLedgerBalanceToggled
        RemoveHandler SendProformaCheck.CheckedChanged, AddressOf OnProformaGeneratedToggled
        RemoveHandler SendDeliveryCheck.CheckedChanged, AddressOf OnDeliveryNoteGeneratedToggled
        RemoveHandler SendQuotationCheck.CheckedChanged, AddressOf OnQuotationGeneratedToggled
        RemoveHandler SendSaleOrderCheck.CheckedChanged, AddressOf OnSaleOrderGeneratedToggled
        RemoveHandler SendPayrecCheck.CheckedChanged, AddressOf OnPaymentReceivedToggled
        RemoveHandler SendPointsEarnedCheck.CheckedChanged, AddressOf OnRewardPointEarnedToggled
        RemoveHandler SendStaffSalaryCheck.CheckedChanged, AddressOf OnSalaryGenerateToggled
        RemoveHandler SendStaffOnboardCheck.CheckedChanged, AddressOf OnStaffRegistrationToggled

        RemoveHandler SendStaffBirthdayCheck.CheckedChanged, AddressOf OnStaffBirthdayToggled
        RemoveHandler SendAnnivCheck.CheckedChanged, AddressOf OnStaffAnniversaryToggled
        RemoveHandler SendCustomerBirthdayCheck.CheckedChanged, AddressOf OnCustomerBirthdayToggled
        RemoveHandler SendCustomerAnnivCheck.CheckedChanged, AddressOf OnCustomerAnniversaryToggled

        ' One open connection serves all fifteen queries. It must be closed on entry, because
        ' calling Open on an already open connection throws.
        _connection.Open()

        Dim sql As String
        Dim command As SqlCeCommand
        Dim dbReader As SqlCeDataReader

        ' The event key strings must match those used by the toggle handlers and the template
        ' links. Otherwise a setting is saved under one key and read under another.
        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "invoice.generated")
        dbReader = command.ExecuteReader()
        ' Read returns False when the event has no row yet, which leads to the defaults in the
        ' Else branch.
        If dbReader.Read() Then
            ' The stored TemplateType becomes the link text, and that text is handed to
            ' SmsTemplatesForm as the current style when the link is clicked.
            If dbReader("TemplateType") IsNot DBNull.Value Then
                SendInvoiceEventLink.Text = dbReader("TemplateType").ToString()
            Else
                SendInvoiceEventLink.Text = "Short Style"
            End If
            If dbReader("Enabled") IsNot DBNull.Value Then
                ' Only a stored flag that converts to False unchecks the box. Both NULL and a
                ' missing row count as enabled.
                If CBool(dbReader("Enabled")) Then
                    SendInvoiceCheck.Checked = True
                Else
                    SendInvoiceCheck.Checked = False
                End If
            Else
                ' A NULL Enabled is treated exactly like a missing row: the event is shown as on.
                SendInvoiceCheck.Checked = True
            End If
        Else
            SendInvoiceCheck.Checked = True
            SendInvoiceEventLink.Text = "Short Style"
        End If
        ' Each reader is closed before dbReader and command are reassigned for the next event.
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "invoice.due")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then
            If dbReader("TemplateType") IsNot DBNull.Value Then
                SendInvoiceDueEventLink.Text = dbReader("TemplateType").ToString()
            Else
                SendInvoiceDueEventLink.Text = "Short Style"
            End If
            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendInvoiceDueCheck.Checked = True
                Else
                    SendInvoiceDueCheck.Checked = False
                End If
            Else
                SendInvoiceDueCheck.Checked = True
            End If
        Else
            SendInvoiceDueCheck.Checked = True
            SendInvoiceDueEventLink.Text = "Short Style"
        End If
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "customer.ledgerbalance")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then
            If dbReader("TemplateType") IsNot DBNull.Value Then
                SendCustomerBalanceEventLink.Text = dbReader("TemplateType").ToString()
            Else
                SendCustomerBalanceEventLink.Text = "Short Style"
            End If
            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendCustomerBalanceCheck.Checked = True
                Else
                    SendCustomerBalanceCheck.Checked = False
                End If
            Else
                SendCustomerBalanceCheck.Checked = True
            End If
        Else
            SendCustomerBalanceCheck.Checked = True
            SendCustomerBalanceEventLink.Text = "Short Style"
        End If
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "proforma.generated")
        dbReader = command.ExecuteReader()
        ' From proforma onward only Enabled is read. These events have no template link on this
        ' form, so the selected TemplateType column goes unused.
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendProformaCheck.Checked = True
                Else
                    SendProformaCheck.Checked = False
                End If
            Else
                SendProformaCheck.Checked = True
            End If
        Else
            SendProformaCheck.Checked = True

        End If
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "deliverynote.generated")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendDeliveryCheck.Checked = True
                Else
                    SendDeliveryCheck.Checked = False
                End If
            Else
                SendDeliveryCheck.Checked = True
            End If
        Else
            SendDeliveryCheck.Checked = True

        End If
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "quotation.generated")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendQuotationCheck.Checked = True
                Else
                    SendQuotationCheck.Checked = False
                End If
            Else
                SendQuotationCheck.Checked = True
            End If
        Else
            SendQuotationCheck.Checked = True

        End If
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "saleorder.generated")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendSaleOrderCheck.Checked = True
                Else
                    SendSaleOrderCheck.Checked = False
                End If
            Else
                SendSaleOrderCheck.Checked = True
            End If
        Else
            SendSaleOrderCheck.Checked = True

        End If
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "payment.received")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendPayrecCheck.Checked = True
                Else
                    SendPayrecCheck.Checked = False
                End If
            Else
                SendPayrecCheck.Checked = True
            End If
        Else
            SendPayrecCheck.Checked = True

        End If
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "rewardprogram.pointearned")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendPointsEarnedCheck.Checked = True
                Else
                    SendPointsEarnedCheck.Checked = False
                End If
            Else
                SendPointsEarnedCheck.Checked = True
            End If
        Else
            SendPointsEarnedCheck.Checked = True

        End If
        dbReader.Close()
        'staff
        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "staff.salarygenerate")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendStaffSalaryCheck.Checked = True
                Else
                    SendStaffSalaryCheck.Checked = False
                End If
            Else
                SendStaffSalaryCheck.Checked = True
            End If
        Else
            SendStaffSalaryCheck.Checked = True

        End If
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "staff.registration")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendStaffOnboardCheck.Checked = True
                Else
                    SendStaffOnboardCheck.Checked = False
                End If
            Else
                SendStaffOnboardCheck.Checked = True
            End If
        Else
            SendStaffOnboardCheck.Checked = True

        End If
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "staff.birthday")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendStaffBirthdayCheck.Checked = True
                Else
                    SendStaffBirthdayCheck.Checked = False
                End If
            Else
                SendStaffBirthdayCheck.Checked = True
            End If
        Else
            SendStaffBirthdayCheck.Checked = True

        End If
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "staff.anniv")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendAnnivCheck.Checked = True
                Else
                    SendAnnivCheck.Checked = False
                End If
            Else
                SendAnnivCheck.Checked = True
            End If
        Else
            SendAnnivCheck.Checked = True

        End If
        dbReader.Close()
        'customer
        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "customer.birthday")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendCustomerBirthdayCheck.Checked = True
                Else
                    SendCustomerBirthdayCheck.Checked = False
                End If
            Else
                SendCustomerBirthdayCheck.Checked = True
            End If
        Else
            SendCustomerBirthdayCheck.Checked = True

        End If
        dbReader.Close()

        sql = "Select Enabled, TemplateType from CommConfig where ChannelType = @ChannelType and EventType = @EventType"
        command = New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("ChannelType", "SMS")
        command.Parameters.AddWithValue("EventType", "customer.anniv")
        dbReader = command.ExecuteReader()
        If dbReader.Read() Then

            If dbReader("Enabled") IsNot DBNull.Value Then
                If CBool(dbReader("Enabled")) Then
                    SendCustomerAnnivCheck.Checked = True
                Else
                    SendCustomerAnnivCheck.Checked = False
                End If
            Else
                SendCustomerAnnivCheck.Checked = True
            End If
        Else
            SendCustomerAnnivCheck.Checked = True

        End If
        dbReader.Close()

        ' The connection is closed before the handlers return, so a later user toggle can open it
        ' again inside SaveEventEnabled.
        _connection.Close()

        ' Reattaching last means only changes the user makes from here on reach SaveEventEnabled.
        ' The Handles clauses already wire each handler once, and every handler is removed and
        ' re-added exactly once here. An extra AddHandler would save each toggle twice.
        AddHandler SendInvoiceCheck.CheckedChanged, AddressOf OnInvoiceGeneratedToggled
        AddHandler SendInvoiceDueCheck.CheckedChanged, AddressOf OnInvoiceDueToggled
        AddHandler SendCustomerBalanceCheck.CheckedChanged, AddressOf OnLedgerBalanceToggled
        AddHandler SendProformaCheck.CheckedChanged, AddressOf OnProformaGeneratedToggled
        AddHandler SendDeliveryCheck.CheckedChanged, AddressOf OnDeliveryNoteGeneratedToggled
        AddHandler SendQuotationCheck.CheckedChanged, AddressOf OnQuotationGeneratedToggled
        AddHandler SendSaleOrderCheck.CheckedChanged, AddressOf OnSaleOrderGeneratedToggled
        AddHandler SendPayrecCheck.CheckedChanged, AddressOf OnPaymentReceivedToggled
        AddHandler SendPointsEarnedCheck.CheckedChanged, AddressOf OnRewardPointEarnedToggled
        AddHandler SendStaffSalaryCheck.CheckedChanged, AddressOf OnSalaryGenerateToggled
        AddHandler SendStaffOnboardCheck.CheckedChanged, AddressOf OnStaffRegistrationToggled

        AddHandler SendStaffBirthdayCheck.CheckedChanged, AddressOf OnStaffBirthdayToggled
        AddHandler SendAnnivCheck.CheckedChanged, AddressOf OnStaffAnniversaryToggled
        AddHandler SendCustomerBirthdayCheck.CheckedChanged, AddressOf OnCustomerBirthdayToggled
        AddHandler SendCustomerAnnivCheck.CheckedChanged, AddressOf OnCustomerAnniversaryToggled
    End Sub

    ''' <summary>
    ''' Opens SmsTemplatesForm for invoice.generated, passing the link's current style. The link
    ''' text changes only when the dialog returns OK. The form is disposed explicitly because a form
    ''' shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub EditInvoiceGeneratedTemplate(sender As Object, e As EventArgs) Handles SendInvoiceEventLink.Click
        Dim frm As New SmsTemplatesForm
        frm.EventType = "invoice.generated"
        frm.TemplateStyle = SendInvoiceEventLink.Text
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            SendInvoiceEventLink.Text = frm.TemplateStyle
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as EditInvoiceGeneratedTemplate, for the invoice.due event and its link.
    ''' </summary>
    Private Sub EditInvoiceDueTemplate(sender As Object, e As EventArgs) Handles SendInvoiceDueEventLink.Click
        Dim frm As New SmsTemplatesForm
        frm.EventType = "invoice.due"
        frm.TemplateStyle = SendInvoiceDueEventLink.Text
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            SendInvoiceDueEventLink.Text = frm.TemplateStyle
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern again, for the customer.ledgerbalance event and its link.
    ''' </summary>
    Private Sub EditLedgerBalanceTemplate(sender As Object, e As EventArgs) Handles SendCustomerBalanceEventLink.Click
        Dim frm As New SmsTemplatesForm
        frm.EventType = "customer.ledgerbalance"
        frm.TemplateStyle = SendCustomerBalanceEventLink.Text
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            SendCustomerBalanceEventLink.Text = frm.TemplateStyle
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Each toggle handler writes only its own event's flag as soon as the box changes. It uses the
    ''' same event key that LoadNotificationSettings reads for that box.
    ''' </summary>
    Private Sub OnInvoiceGeneratedToggled(sender As Object, e As EventArgs) Handles SendInvoiceCheck.CheckedChanged
        SaveEventEnabled("invoice.generated", SendInvoiceCheck.Checked)
    End Sub

    Private Sub OnInvoiceDueToggled(sender As Object, e As EventArgs) Handles SendInvoiceDueCheck.CheckedChanged
        SaveEventEnabled("invoice.due", SendInvoiceDueCheck.Checked)
    End Sub

    Private Sub OnLedgerBalanceToggled(sender As Object, e As EventArgs) Handles SendCustomerBalanceCheck.CheckedChanged
        SaveEventEnabled("customer.ledgerbalance", SendCustomerBalanceCheck.Checked)
    End Sub

    Private Sub OnProformaGeneratedToggled(sender As Object, e As EventArgs) Handles SendProformaCheck.CheckedChanged
        SaveEventEnabled("proforma.generated", SendProformaCheck.Checked)
    End Sub

    Private Sub OnDeliveryNoteGeneratedToggled(sender As Object, e As EventArgs) Handles SendDeliveryCheck.CheckedChanged
        SaveEventEnabled("deliverynote.generated", SendDeliveryCheck.Checked)
    End Sub

    Private Sub OnQuotationGeneratedToggled(sender As Object, e As EventArgs) Handles SendQuotationCheck.CheckedChanged
        SaveEventEnabled("quotation.generated", SendQuotationCheck.Checked)
    End Sub

    Private Sub OnSaleOrderGeneratedToggled(sender As Object, e As EventArgs) Handles SendSaleOrderCheck.CheckedChanged
        SaveEventEnabled("saleorder.generated", SendSaleOrderCheck.Checked)
    End Sub

    Private Sub OnPaymentReceivedToggled(sender As Object, e As EventArgs) Handles SendPayrecCheck.CheckedChanged
        SaveEventEnabled("payment.received", SendPayrecCheck.Checked)
    End Sub

    Private Sub OnRewardPointEarnedToggled(sender As Object, e As EventArgs) Handles SendPointsEarnedCheck.CheckedChanged
        SaveEventEnabled("rewardprogram.pointearned", SendPointsEarnedCheck.Checked)
    End Sub

    Private Sub OnSalaryGenerateToggled(sender As Object, e As EventArgs) Handles SendStaffSalaryCheck.CheckedChanged
        SaveEventEnabled("staff.salarygenerate", SendStaffSalaryCheck.Checked)
    End Sub

    Private Sub OnStaffRegistrationToggled(sender As Object, e As EventArgs) Handles SendStaffOnboardCheck.CheckedChanged
        SaveEventEnabled("staff.registration", SendStaffOnboardCheck.Checked)
    End Sub

    Private Sub OnStaffBirthdayToggled(sender As Object, e As EventArgs) Handles SendStaffBirthdayCheck.CheckedChanged
        SaveEventEnabled("staff.birthday", SendStaffBirthdayCheck.Checked)
    End Sub

    Private Sub OnStaffAnniversaryToggled(sender As Object, e As EventArgs) Handles SendAnnivCheck.CheckedChanged
        SaveEventEnabled("staff.anniv", SendAnnivCheck.Checked)
    End Sub

    Private Sub OnCustomerBirthdayToggled(sender As Object, e As EventArgs) Handles SendCustomerBirthdayCheck.CheckedChanged
        SaveEventEnabled("customer.birthday", SendCustomerBirthdayCheck.Checked)
    End Sub

    Private Sub OnCustomerAnniversaryToggled(sender As Object, e As EventArgs) Handles SendCustomerAnnivCheck.CheckedChanged
        SaveEventEnabled("customer.anniv", SendCustomerAnnivCheck.Checked)
    End Sub

    ''' <summary>
    ''' Writes one event's Enabled flag for the SMS channel as an upsert: an UPDATE first, then an
    ''' INSERT only if no row matched. Both statements run in one transaction on _connection, which
    ''' must be closed on entry. On any error the transaction is rolled back, the connection is
    ''' closed and a message is shown, and nothing is committed.
    ''' </summary>
    Private Sub SaveEventEnabled(ByVal eventtype As String, ByVal enabled As Boolean)

        _connection.Open()
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()

        Dim sql As String
        ' ChannelType is written into the SQL as the literal 'SMS', and the INSERT below uses the
        ' same literal. This keeps both statements on the same channel that
        ' LoadNotificationSettings queries.
        sql = "Update CommConfig SET Enabled = @Enabled where ChannelType = 'SMS' and EventType = @EventType"
        Using command As New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = _connection
            command.CommandType = CommandType.Text
            command.CommandText = sql
            With command
                .Parameters.AddWithValue("@Enabled", enabled)
                .Parameters.AddWithValue("@EventType", eventtype)
            End With
            Try
                ' ExecuteNonQuery returns the number of rows changed, so 0 means the event has no
                ' row yet. The INSERT reuses the same command and its @EventType and @Enabled
                ' parameters, changing only CommandText. It gives the new row the "Short Style"
                ' template, the same default that LoadNotificationSettings shows.
                If command.ExecuteNonQuery() = 0 Then
                    command.CommandText = "Insert into CommConfig (ChannelType, EventType, Enabled, TemplateType) values ('SMS', @EventType, @Enabled, 'Short Style')"
                    command.ExecuteNonQuery()
                End If
            Catch ex As System.Exception
                ' If Rollback itself fails, the connection is closed and the method returns at
                ' once, skipping the State check below.
                Try
                    transaction.Rollback()
                Catch ex2 As System.Exception
                    _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                ' The rollback succeeded here. The connection is closed if still open, and the
                ' method returns before reaching Commit.
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End Try
        End Using
        ' Commit is reached only when neither statement threw, because every error path exits
        ' first. CommitMode.Immediate flushes the change to the database file before the method
        ' returns.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If

    End Sub

    ''' <summary>
    ''' Keeps the characters that Char.IsDigit accepts, in their original order; for example, "a1-b2
    ''' 3" gives "123". An empty string gives "", and a Nothing argument throws when the loop
    ''' starts. Char.IsDigit also accepts decimal digits from other Unicode scripts, not only 0 to
    ''' 9.
    ''' </summary>
    Public Function ExtractDigits(ByVal s As String) As String
        Dim result As String = ""
        For Each c As Char In s
            If Char.IsDigit(c) Then result = result & c
        Next
        Return result
    End Function

    ''' <summary>
    ''' Encrypts text with AES and returns the ciphertext as Base64. The key and IV are derived only
    ''' from the password and the constant salt array below. The same password and text therefore
    ''' always produce the same output, and decrypting needs the same password, salt, text encoding
    ''' and derivation order.
    ''' </summary>
    Public Function EncryptText(ByVal plainText As String, ByVal password As String) As String
        ' Encoding.Unicode is UTF-16 little-endian, so decrypted bytes must be decoded the same
        ' way to get the text back.
        Dim bytesToBe As Byte() = Encoding.Unicode.GetBytes(plainText)
        Using aesAlg As Aes = Aes.Create()
            Dim pdb As New Rfc2898DeriveBytes(password, New Byte() {&H0, &H1, &H2, &H3, &H4, &H5,
         &H6, &H7, &H8, &H9,
         &HA, &HB,
         &HC})
            ' Key and IV come from one derived byte stream: the first 32 bytes become the key
            ' (AES-256) and the next 16 become the IV. Swapping these two lines would change both
            ' values.
            aesAlg.Key = pdb.GetBytes(32)
            aesAlg.IV = pdb.GetBytes(16)
            Using ms As New MemoryStream()
                Using cs As New CryptoStream(ms, aesAlg.CreateEncryptor(),
             CryptoStreamMode.Write)
                    cs.Write(bytesToBe, 0, bytesToBe.Length)
                    ' Closing the CryptoStream writes the final padded block into ms, so reading
                    ' ms before this would lose the last block. The close also closes ms, but
                    ' ToArray still works on a closed MemoryStream.
                    cs.Close()
                End Using
                ' The parameter is reused to hold the Base64 result. Because it is passed ByVal,
                ' the caller's variable is unaffected.
                plainText = Convert.ToBase64String(ms.ToArray())
            End Using
        End Using
        Return plainText
    End Function

    ''' <summary>
    ''' Shows SmsPreferencesForm modally and disposes it afterwards. Nothing is read back from it
    ''' here.
    ''' </summary>
    Private Sub ShowSmsPreferencesDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SmsPreferencesLink.LinkClicked
        Dim frm As New SmsPreferencesForm
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Delegates to ShowFirstTab, which can also be called directly without a click.
    ''' </summary>
    Private Sub OnFirstTabLinkClicked(sender As Object, e As EventArgs) Handles SmsSaleLabel.Click
        ShowFirstTab()
    End Sub
    ''' <summary>
    ''' Each tab method follows the same order. It hides every panel, marks the chosen label teal
    ''' and underlined, marks the other three gray and regular, then docks the chosen panel to fill
    ''' and shows it. Hiding first leaves exactly one of the four panels visible.
    ''' </summary>
    Private Sub ShowFirstTab()
        HideAllTabs()
        ' All four tab methods build both fonts from SmsSaleLabel's font, so its family and size
        ' set the look of every label. Only the style is replaced, so it does not matter that this
        ' label's own font was changed by an earlier click.
        Dim f1 As Font = SmsSaleLabel.Font
        Dim y1 As Font = New Font(f1, FontStyle.Underline)
        Dim z1 As Font = New Font(f1, FontStyle.Regular)
        SmsSaleLabel.ForeColor = Color.Teal
        SmsSaleLabel.Font = y1

        SmsStaffLabel.ForeColor = Color.Gray
        SmsStaffLabel.Font = z1
        SmsCrmLabel.ForeColor = Color.Gray
        SmsCrmLabel.Font = z1
        SmsMiscLabel.ForeColor = Color.Gray
        SmsMiscLabel.Font = z1

        SmsSalePanel.Dock = DockStyle.Fill
        SmsSalePanel.Visible = True
    End Sub

    ''' <summary>
    ''' Same steps as ShowFirstTab, for the staff label and SmsStaffPanel.
    ''' </summary>
    Private Sub OnSecondTabLinkClicked(sender As Object, e As EventArgs) Handles SmsStaffLabel.Click
        HideAllTabs()
        Dim f1 As Font = SmsSaleLabel.Font
        Dim y1 As Font = New Font(f1, FontStyle.Underline)
        Dim z1 As Font = New Font(f1, FontStyle.Regular)
        SmsStaffLabel.ForeColor = Color.Teal
        SmsStaffLabel.Font = y1
        SmsSaleLabel.ForeColor = Color.Gray
        SmsSaleLabel.Font = z1
        SmsCrmLabel.ForeColor = Color.Gray
        SmsCrmLabel.Font = z1
        SmsMiscLabel.ForeColor = Color.Gray
        SmsMiscLabel.Font = z1
        SmsStaffPanel.Dock = DockStyle.Fill
        SmsStaffPanel.Visible = True
    End Sub
    ''' <summary>
    ''' The CRM label selects SmsCustomerPanel, even though the label and panel names differ.
    ''' Otherwise the steps are the same.
    ''' </summary>
    Private Sub OnThirdTabLinkClicked(sender As Object, e As EventArgs) Handles SmsCrmLabel.Click
        HideAllTabs()
        Dim f1 As Font = SmsSaleLabel.Font
        Dim y1 As Font = New Font(f1, FontStyle.Underline)
        Dim z1 As Font = New Font(f1, FontStyle.Regular)
        SmsCrmLabel.ForeColor = Color.Teal
        SmsCrmLabel.Font = y1
        SmsSaleLabel.ForeColor = Color.Gray
        SmsSaleLabel.Font = z1
        SmsStaffLabel.ForeColor = Color.Gray
        SmsStaffLabel.Font = z1
        SmsMiscLabel.ForeColor = Color.Gray
        SmsMiscLabel.Font = z1
        SmsCustomerPanel.Dock = DockStyle.Fill
        SmsCustomerPanel.Visible = True
    End Sub

    ''' <summary>
    ''' Same steps, for the misc label and SmsMiscPanel.
    ''' </summary>
    Private Sub OnFourthTabLinkClicked(sender As Object, e As EventArgs) Handles SmsMiscLabel.Click
        HideAllTabs()
        Dim f1 As Font = SmsSaleLabel.Font
        Dim y1 As Font = New Font(f1, FontStyle.Underline)
        Dim z1 As Font = New Font(f1, FontStyle.Regular)
        SmsMiscLabel.ForeColor = Color.Teal
        SmsMiscLabel.Font = y1
        SmsSaleLabel.ForeColor = Color.Gray
        SmsSaleLabel.Font = z1
        SmsStaffLabel.ForeColor = Color.Gray
        SmsStaffLabel.Font = z1
        SmsCrmLabel.ForeColor = Color.Gray
        SmsCrmLabel.Font = z1
        SmsMiscPanel.Dock = DockStyle.Fill
        SmsMiscPanel.Visible = True
    End Sub
    ''' <summary>
    ''' Hides all four panels. A new tab panel must be added here, or it would stay visible
    ''' alongside the next panel shown.
    ''' </summary>
    Private Sub HideAllTabs()
        SmsSalePanel.Visible = False
        SmsStaffPanel.Visible = False
        SmsCustomerPanel.Visible = False
        SmsMiscPanel.Visible = False
    End Sub


End Class
